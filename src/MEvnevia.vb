''' <summary>
''' Holds the shared state that the student-record screens read and write, plus helpers that check
''' and normalize enrollment data (email, DNI, name, phones) and compute ages. Validators report
''' each problem through Menbox and return a status string or Boolean. Several leave their cleaned
''' value in the shared MiBox, so the caller must read MiBox right after the call, before another
''' helper overwrites it. Database checks send SQL with literals escaped by SqlTx and treat a "Nulo"
''' result from MUpD.SelectValorMy as "no matching row". CausasAprobacionDirecta fills CAD and CADs,
''' and DNIRegistrado fills ApellidoYNombres, Cohorte and LegajoNro.
''' </summary>
Module MEvnevia
    Friend AlumXCarreSource As New AutoCompleteStringCollection
    Friend Observacion As String
    Friend Alumno, CursoOGrupo As String
    Friend IdD, IdIns As Long
    Friend MesaFinal As Integer
    Friend MesaFinalTx As String
    Friend HsParG, HsParO As Integer
    Friend Par1, Par2 As String
    Friend Pares, Grupo, Grupos As Integer
    Friend Pareja As String
    Friend IdR, IdHor As Long
    Friend Materia, Turno, DiaTx As String
    ''' <summary>
    ''' Declared with upper bound 33, so it has 34 elements, indexes 0 to 33.
    ''' </summary>
    Friend Dias33(33) As Date
    Friend DiaOrd As Integer
    Friend Hora As String
    Friend HoraOrd, Horas As Integer
    Friend DivAnio1, DivAnio2, DivAnio3, DivAnio4 As Integer
    Friend ConEstruCurri As Boolean
    Friend OrdMatriz As Long
    Friend QLegajos As Integer
    ''' <summary>
    ''' ChequeaIdentidad reads this to exclude the record being edited when it looks for other rows
    ''' with the same DNI.
    ''' </summary>
    Friend IdAlum As Long
    Friend aluDNI As String
    Friend IdEgresado, CohorteIngreso As Long
    ''' <summary>
    ''' Upper bound 6 gives seven slots (0 to 6); CursoDiv and Curso below have the same shape.
    ''' </summary>
    Friend CursoAnio(6) As Integer
    Friend CursoDiv(6) As String
    Friend Curso(6) As String
    Friend QMaterias As Long
    Friend LegajoNro As Long
    Friend Apellido, Nombres, ApellidoYNombres, CodCarrera, Carrera As String
    ''' <summary>
    ''' Holds 100 ids, indexes 0 to 99.
    ''' </summary>
    Friend IdCs(99) As Long
    Friend MyCarre As Long
    Friend MyAnio As Long
    Friend MyDiv As String
    Friend Profesor, LegajoCarrera As String
    Friend IdC, IdM, IdCurso, IdAspi, IdSitFono, IdP As Long
    Friend SitFono As String
    ''' <summary>
    ''' CADs is the last filled index of CAD; CausasAprobacionDirecta sets it to -1 when no causes
    ''' are loaded.
    ''' </summary>
    Friend AniosAca, AnioAca, AnioLec, CADs, Cohorte, Llamado, MySit, AnioAsp, CodSituacion As Integer
    Friend CodsSit(9) As Integer
    Friend SituacionTx(9), SituacionHabilitacion(9) As String
    Friend MiCod, Aspirante As Object
    Friend Division As String
    ''' <summary>
    ''' Sized and filled only by CausasAprobacionDirecta, which leaves one spare slot past CADs.
    ''' </summary>
    Friend CAD() As String
    Friend ApyNom, DNI, MiCodTx As String
    Friend Modificar, Agrega, Habi As Boolean
    Friend C1A, C2A As Boolean
    Friend MReq, ReqF, ReqC, SuSit, CantMate, Divisiones As Integer
    Friend mFeFi, mLibro, mFolio, DivisionPor, SuDiv As Object
    Friend FechasCI As Integer
    Friend FeCursoIni() As Long, HechoFeCurIni As Boolean
    Friend MatrizLF As String
    Friend ArchiNom As String

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a single-quoted MySQL
    ''' literal; for example a\b'c becomes a\\b''c.
    ''' </summary>
    Private Function SqlTx(ByVal Valor As String) As String
        SqlTx = Replace(Replace(Valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Picks the next division letter by cycling through the divisions in use. With qDiv = 3 the
    ''' order is "" or C to A, then A to B, then B to C. With qDiv = 2 it is A to B, and B or "" to
    ''' A. Any other qDiv, or a DivAnt outside the listed cases, keeps the default "A".
    ''' </summary>
    Friend Function xDivLegajo(ByVal qDiv As Integer, ByVal DivAnt As String) As String
        xDivLegajo = "A"
        Try
            If qDiv = 1 Then Exit Function
            If qDiv = 2 Then
                If DivAnt = "" Or DivAnt = "B" Then
                    xDivLegajo = "A"
                ElseIf DivAnt = "A" Then
                    xDivLegajo = "B"
                End If
            ElseIf qDiv = 3 Then
                If DivAnt = "" Or DivAnt = "C" Then
                    xDivLegajo = "A"
                ElseIf DivAnt = "A" Then
                    xDivLegajo = "B"
                ElseIf DivAnt = "B" Then
                    xDivLegajo = "C"
                End If
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs the checks in order; the first failure shows its message and returns False, and only
    ''' input that passes every check reaches the database lookup.
    ''' </summary>
    Friend Function ChequeMail(ByVal promail As String, ByVal xDNI As String) As Boolean
        ChequeMail = False
        Try
            If xDNI = "" Then Menbox("Complete Nro. de Documento y vuelva a intentarlo.") : Exit Function
            Dim A As Integer = 0
            Dim C As Integer = 0
            A = InStr(promail, "@")
            If A = 0 Then Menbox("Se esperaba @") : Exit Function
            If A = 1 Then Menbox("Se esperaba identificador previo a @") : Exit Function
            C = InStr(promail, ".com")
            If C = 0 Then Menbox("Se esperaba .com") : Exit Function
            If C < A Then Menbox("Se esperaba .com detrás de @") : Exit Function
            ' Rejects the address when another student row already uses the same Email under a
            ' different DNI. The student's own row, with the same DNI, does not count as a clash.
            MiBox = MUpD.SelectValorMy("hayotro", "SELECT IdAlum FROM evnevia.alumnos WHERE Email = '" & SqlTx(promail) & "' AND DNI <> '" & SqlTx(xDNI) & "'")
            If MiBox <> "Nulo" Then Menbox("Ya está registrado/a " & promail & " con otro Nro. de Documento") : Exit Function
            ChequeMail = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same format checks as ChequeMail, without the DNI requirement and without a
    ''' database lookup.
    ''' </summary>
    Friend Function ChequeaSoloMail(ByVal promail As String) As Boolean
        ChequeaSoloMail = False
        Try
            Dim A As Integer = 0
            Dim C As Integer = 0
            A = InStr(promail, "@")
            If A = 0 Then Menbox("Se esperaba @") : Exit Function
            If A = 1 Then Menbox("Se esperaba identificador previo a @") : Exit Function
            C = InStr(promail, ".com")
            If C = 0 Then Menbox("Se esperaba .com") : Exit Function
            If C < A Then Menbox("Se esperaba .com detrás de @") : Exit Function
            ChequeaSoloMail = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when the DNI is acceptable as typed, "Corregido." when non-digits were dropped,
    ''' and "No válido." when it is too short. The digits-only form goes into MiBox. Empty input
    ''' returns "" with no checks and leaves MiBox untouched.
    ''' </summary>
    Friend Function ChequeaDNI(ByVal xDNI As String) As String
        ChequeaDNI = ""
        Try
            If xDNI <> "" Then
                If Len(xDNI) < 8 Then ChequeaDNI = "No válido." : Menbox("Al menos 8 dígitos.") : Exit Function
                MiBox = "" : Dim z As Integer
                ' Keeps only digit characters. For "12.345.678" the first length test sees 10
                ' characters and passes, the digits give "12345678", and the result is
                ' "Corregido.".
                For z = 1 To Len(xDNI)
                    If IsNumeric(Mid$(xDNI, z, 1)) = True Then MiBox = "" & MiBox & "" & Mid$(xDNI, z, 1) & "" Else ChequeaDNI = "Corregido."
                Next
                ' Length is checked again after stripping, so "1234-567" passes the first test
                ' with 8 characters but fails here with 7 digits.
                If Len(MiBox) < 8 Then ChequeaDNI = "No válido." : Menbox("Al menos 8 dígitos.") : Exit Function
            End If
        Catch ex As Exception
            Menbox(ex.Message)
            ChequeaDNI = ""
        End Try
    End Function

    ''' <summary>
    ''' Expects "SURNAME, Names" with exactly one comma. On success it always returns "Corregido."
    ''' and puts the rebuilt text in MiBox. Empty input returns "" and clears MiBox.
    ''' </summary>
    Friend Function ChequeaApYNom(ByVal xApe As String) As String
        ChequeaApYNom = ""
        Try
            Dim Observa1 As String = "Se espera: 'APELLIDO, Nombres'." & Chr(13) & "Apellido/s mayúscula sostenida." & Chr(13) & "Luego el signo ',' seguido de 1(uno) espacio." & Chr(13) & "Luego el/los nombres en Mayúscula minúscula." & Chr(13) & "Ej: PEREYRA, Inodoro."

            If xApe <> "" Then
                If InStr(xApe, ", ") = 0 Or InStr(xApe, ", ") = 1 Then ChequeaApYNom = "No válido." : Menbox(Observa1) : Exit Function
                If Len(xApe) < 4 Then ChequeaApYNom = "No válido." : Menbox(Observa1) : Exit Function
                Dim y As Integer = 0
                Dim Z As Integer
                For Z = 1 To Len(xApe) Step 1
                    If Mid$(xApe, Z, 1) = "," Then y = y + 1
                Next
                If y <> 1 Then ChequeaApYNom = "No válido." : Menbox(Observa1) : Exit Function
                ' Trims leading and trailing spaces, then collapses runs of spaces, before the
                ' structure is checked again on the cleaned text.
                While Microsoft.VisualBasic.Left(xApe, 1) = " "
                    xApe = Microsoft.VisualBasic.Right(xApe, Microsoft.VisualBasic.Len(xApe) - 1)
                End While
                While Microsoft.VisualBasic.Right(xApe, 1) = " "
                    xApe = Microsoft.VisualBasic.Left(xApe, Microsoft.VisualBasic.Len(xApe) - 1)
                End While
                While InStr(xApe, "  ") > 1
                    xApe = Replace(xApe, "  ", " ")
                End While
                If Len(xApe) < 4 Then ChequeaApYNom = "No válido." : Menbox(Observa1) : Exit Function
                If InStr(xApe, ", ") = 0 Or InStr(xApe, ", ") = 1 Then ChequeaApYNom = "No válido." : Menbox(Observa1) : Exit Function
                ' Requires at least one character after ", ". "AB, " is rejected because ", " sits
                ' at position 3, past the limit of 4 - 2; "AB, c" is accepted.
                If InStr(xApe, ", ") > Len(xApe) - 2 Then ChequeaApYNom = "No válido." : Menbox(Observa1) : Exit Function
                Dim Apellidos, xNombres As String
                K = InStr(xApe, ", ")
                MiBox = ""
                Dim H As Integer
                ' Everything before ", " is upper-cased. The part after ", " is title-cased,
                ' capitalizing only the first character and any character that follows a space.
                For H = 1 To K - 1 Step 1
                    MiBox = "" & MiBox & "" & UCase(Mid$(xApe, H, 1)) & ""
                Next
                xNombres = Microsoft.VisualBasic.Right(xApe, Len(xApe) - (K + 1))
                Apellidos = ""
                Dim Cambiar As Boolean = True
                Dim I As Integer
                For I = 1 To Len(xNombres) Step 1
                    If Cambiar = True Then
                        Apellidos = "" & Apellidos & "" & UCase(Mid$(xNombres, I, 1)) & ""
                    Else
                        Apellidos = "" & Apellidos & "" & LCase(Mid$(xNombres, I, 1)) & ""
                    End If
                    If Mid$(xNombres, I, 1) = " " Then Cambiar = True Else Cambiar = False
                Next
                ' Example: "  perez,  juan CARLOS " is trimmed and collapsed to "perez, juan
                ' CARLOS" and rebuilt as "PEREZ, Juan Carlos".
                MiBox = "" & MiBox & ", " & Apellidos & ""
                ChequeaApYNom = "Corregido."
            Else
                MiBox = ""
            End If
        Catch ex As Exception
            Menbox(ex.Message)
            ChequeaApYNom = ""
        End Try
    End Function

    ''' <summary>
    ''' Follows the same status convention as ChequeaDNI, with a 10-digit minimum, and leaves the
    ''' digits-only number in MiBox. Empty input is rejected here instead of skipped.
    ''' </summary>
    Friend Function ChequeaCelu(ByVal xCelu As String) As String
        ChequeaCelu = ""
        Try
            If xCelu = "" Then ChequeaCelu = "No válido." : Menbox("No se admite vacío.") : Exit Function
            If Len(xCelu) < 10 Then ChequeaCelu = "No válido." : Menbox("Al menos 10 dígitos.") : Exit Function
            Dim Provisi As Integer
            ' The prefix is tested on the raw input, before any non-digits are removed. A bad
            ' prefix shows its message but does not exit, so MiBox is still filled below.
            If Microsoft.VisualBasic.Left(xCelu, 2) = "15" Or Microsoft.VisualBasic.Left(xCelu, 2) = "11" Or Microsoft.VisualBasic.Left(xCelu, 2) = "02" Then Provisi = 0 Else Provisi = 1
            If Provisi <> 0 Then ChequeaCelu = "No válido." : Menbox("Debe comenzar con 15, con 11 o con 02.")
            MiBox = "" : Dim Z As Integer
            For Z = 1 To Len(xCelu)
                If IsNumeric(Mid$(xCelu, Z, 1)) = True Then MiBox = "" & MiBox & "" & Mid$(xCelu, Z, 1) & "" Else ChequeaCelu = "Corregido."
            Next
            If Len(MiBox) < 10 Then ChequeaCelu = "No válido." : Menbox("Al menos 10 dígitos.") : Exit Function
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Requires at least 8 digits and rejects numbers that start with 15 or 11, sending them to the
    ''' mobile field. The digits-only form is left in MiBox.
    ''' </summary>
    Friend Function ChequeaTelefono(ByVal xTele As String) As String
        ChequeaTelefono = ""
        Try
            If xTele = "" Then ChequeaTelefono = "No válido." : Menbox("No se admite vacío.") : Exit Function
            If Len(xTele) < 8 Then ChequeaTelefono = "No válido." : Menbox("Al menos 8 dígitos.") : Exit Function
            MiBox = "" : Dim Z As Integer
            For Z = 1 To Len(xTele)
                If IsNumeric(Mid$(xTele, Z, 1)) = True Then MiBox = "" & MiBox & "" & Mid$(xTele, Z, 1) & "" Else ChequeaTelefono = "Corregido."
            Next
            ' The prefix is taken from the cleaned digits, so "(11) 4555-1234" becomes
            ' "1145551234" and is rejected.
            If Microsoft.VisualBasic.Left(MiBox, 2) = "15" Or Microsoft.VisualBasic.Left(MiBox, 2) = "11" Then ChequeaTelefono = "No válido." : Menbox("Inicial 15 o inicial 11 cargue en Celular.")
            If Len(MiBox) < 8 Then ChequeaTelefono = "No válido." : Menbox("Al menos 8 dígitos.") : Exit Function
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns "Existe" when the DNI is already in this career, "En otra carrera" when it is
    ''' registered elsewhere, or "No existe". The first two outcomes put an explanation in Resul. On
    ''' an exception the default "Existe" is returned.
    ''' </summary>
    Friend Function ChequeaDniIdC(ByVal xIdC As Long, ByVal xDNI As String,
                                  ByVal xCarrera As String) As String
        ChequeaDniIdC = "Existe"
        Try
            MiBox = MUpD.SelectValorMy("hayotro", "SELECT ApyNom FROM evnevia.alumnos WHERE IdC = " & xIdC & " AND DNI = '" & SqlTx(xDNI) & "'")
            If MiBox <> "Nulo" Then Resul = "DNI " & xDNI & " preexistente en " & xCarrera & " como " & MiBox & "" : Exit Function
            ' Uses the career of the first row found for this DNI; MiBox then holds that IdC,
            ' which the two lookups below convert with CLng.
            MiBox = MUpD.SelectValorMy("hayotro2", "SELECT IdC FROM evnevia.alumnos WHERE DNI = '" & SqlTx(xDNI) & "'")
            If MiBox <> "Nulo" Then
                ApellidoYNombres = MUpD.SelectValorMy("mayn", "SELECT ApyNom FROM evnevia.alumnos WHERE IdC = " & CLng(MiBox) & " AND DNI='" & SqlTx(xDNI) & "'")
                Resul = "DNI " & xDNI & " registrado en " & MUpD.SelectValorMy("mIdC", "SELECT DenomInter FROM evnevia.carreras WHERE IdC = " & CLng(MiBox) & "") & ", como " & ApellidoYNombres & ""
                ChequeaDniIdC = "En otra carrera" : Exit Function
            End If
            ChequeaDniIdC = "No existe"
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the identity data may be saved. For a new record (Nuevo) the DNI must
    ''' not exist in any career. For an edit, a clash with other records in the same career is
    ''' refused, and a clash in another career needs the user's confirmation.
    ''' </summary>
    Friend Function ChequeaIdentidad(ByVal Nuevo As Boolean, ByVal xApYNom As String, ByVal xIdC As Long,
 ByVal XCodCarrera As String, ByVal xDNI As String) As Boolean
        ChequeaIdentidad = False
        Try
            If Nuevo = True Then
                ' All three fields are mandatory for a new record; Resul records why the check
                ' stopped.
                If xApYNom = "" Or xIdC = 0 Or xDNI = "" Then Menbox("Apellido y Nombres, Carrera y Nro. de Documento son OBLIGATORIOS") : Resul = "Falta información" : Exit Function
                MiBox = MUpD.SelectValorMy("hayotro", "SELECT ApyNom FROM evnevia.alumnos WHERE " & " IdC = " & xIdC & " AND DNI = '" & SqlTx(xDNI) & "'")
                If MiBox <> "Nulo" Then
                    Menbox("Ya está registrado el Nro. de Documento " & xDNI & ", en la carrera de " & XCodCarrera & ", con el Ap. y Nombres " & xApYNom & "")
                    Exit Function
                End If
                MiBox = MUpD.SelectValorMy("hayotro2", "SELECT ApyNom FROM evnevia.alumnos WHERE DNI = '" & SqlTx(xDNI) & "'")
                If MiBox <> "Nulo" Then
                    ' The message names the career and the name registered under this DNI.
                    ConectarMy()
                    Dim Cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT carreras.DenomInter, alumnos.ApyNom FROM evnevia.alumnos LEFT JOIN evnevia.carreras ON carreras.IdC = alumnos.IdC WHERE alumnos.DNI = @DNI", CxEvnevia)
                    Cmd.Parameters.AddWithValue("@DNI", xDNI)
                    Dim Tbl As New DataTable
                    Call New MySql.Data.MySqlClient.MySqlDataAdapter(Cmd).Fill(Tbl)
                    Menbox("El Nro. de Documento " & xDNI & " es válido, pero está registrado en la carrera de " & Tbl.Rows(0)("DenomInter") & ", con el Ap. y Nombres " & Tbl.Rows(0)("ApyNom") & "")
                    Exit Function
                End If
            Else
                If xDNI = "" Then Menbox("Especifique Nro. Documento, luego Carrera y por último Apellido y Nombres.") : Exit Function
                ' When editing, a DNI with no career and no name is accepted as is; a name without
                ' a career is refused.
                If xIdC = 0 And xApYNom = "" Then
                    ChequeaIdentidad = True
                ElseIf xIdC = 0 Then
                    Menbox("Especifique Nro. Documento, luego Carrera y por último Apellido y Nombres.") : Exit Function
                Else
                    ' Excludes the current record through IdAlum, so re-saving a student with an
                    ' unchanged DNI does not clash with itself.
                    MiBox = MUpD.SelectValorMy("hayotro", "SELECT IdAlum FROM evnevia.alumnos WHERE DNI = '" & SqlTx(xDNI) & "' AND IdC = " & xIdC & " AND IdAlum <> " & IdAlum & "")
                    If MiBox <> "Nulo" Then Menbox("Ya está registrado el Nro. de Documento " & xDNI & " en la carrera de " & XCodCarrera & "") : Exit Function
                    If xApYNom = "" Then
                        ChequeaIdentidad = True
                    Else
                        MiBox = MUpD.SelectValorMy("hayotro", "SELECT IdAlum FROM evnevia.alumnos WHERE DNI = '" & SqlTx(xDNI) & "' AND IdAlum <> " & IdAlum & "")
                        If MiBox <> "Nulo" Then
                            Dim Dr As DataRow
                            ' This listing has no IdAlum filter, so the current record appears
                            ' alongside the others with this DNI.
                            MiBool = MUpD.SelectSinGridMy("otros", "SELECT DNI, ApYNom, LegajoCarrera FROM evnevia.alumnos WHERE DNI = '" & SqlTx(xDNI) & "'")
                            MiStr = ""
                            For Each Dr In GDataSet.Tables("otros").Rows
                                MiStr = "" & MiStr & "DNI: "
                                If IsDBNull(Dr("DNI")) = False Then MiStr = "" & MiStr & "" & Dr("DNI") & ""
                                MiStr = "" & MiStr & " - Apellido y N.: "
                                If IsDBNull(Dr("ApYNom")) = False Then MiStr = "" & MiStr & "" & Dr("ApYNom") & ""
                                MiStr = "" & MiStr & " - LegajoNro: "
                                If IsDBNull(Dr("LegajoCarrera")) = False Then MiStr = "" & MiStr & "" & Dr("LegajoCarrera") & "" & Chr(13) & "" Else MiStr = "" & MiStr & "" & Chr(13) & ""
                            Next
                            ' Any answer other than Yes returns False and cancels the save.
                            If MsgBox("Por favor, chequee esta información antes de continuar..." & Chr(13) & _
                                        "Si se trata de la misma persona en una carrera distinta continúe con 'Sí'." & Chr(13) & Chr(13) & _
                                        "Otros registros con el mismo Nro. de Documento:" & Chr(13) & Chr(13) & MiStr & "", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "NRO. DOCUMENTO ya registrado.") <> MsgBoxResult.Yes Then
                                Exit Function
                            End If
                            ChequeaIdentidad = True
                        End If
                    End If
                End If
            End If
            ' Every path that did not exit earlier ends here as accepted.
            ChequeaIdentidad = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the query succeeds and a row exists for this DNI and career. Values
    ''' from the first row go to ApellidoYNombres, Cohorte and LegajoNro. ApellidoYNombres and
    ''' Cohorte are reset first, and null columns keep those reset values.
    ''' </summary>
    Friend Function DNIRegistrado(ByVal xIdC As Long, ByVal xDNI As String) As Boolean
        DNIRegistrado = False
        Try
            ApellidoYNombres = "" : Cohorte = 0
            MiBool = MUpD.SelectSinGridMy("exis", "SELECT IdAlum, ApyNom, Cohorte, LegajoNro FROM evnevia.alumnos WHERE " & _
                                         "DNI = '" & SqlTx(xDNI) & "' AND  IdC = " & xIdC & "")
            If MiBool = True Then
                If GDataSet.Tables("exis").Rows.Count > 0 Then
                    Dim drV As DataRow = GDataSet.Tables("exis").Rows(0)
                    If IsDBNull(drV("ApyNom")) = False Then ApellidoYNombres = drV("ApyNom")
                    If IsDBNull(drV("Cohorte")) = False Then Cohorte = CInt(drV("Cohorte"))
                    If IsDBNull(drV("LegajoNro")) = False Then LegajoNro = CLng(drV("LegajoNro"))
                    DNIRegistrado = True
                Else
                    DNIRegistrado = False
                End If
                Exit Function
            Else
                DNIRegistrado = False
            End If
        Catch ex As Exception
            DNIRegistrado = False
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Computes completed years from the birth date, which is passed through FechaL like today's
    ''' date. Example: born 15/08/2000 and today 10/08/2024 gives the same month with day 10 &lt;
    ''' 15, so 2024 - 2000 - 1 = 23. Returns 0 if anything throws.
    ''' </summary>
    Friend Function calculaUnaEdad(ByVal FN As String) As Long
        calculaUnaEdad = 0
        Try
            FN = FechaL(FN)
            Dim Anio_Nac As Long = Year(FN)
            Dim mes_Nac As Integer = Month(FN)
            Dim dia_Nac As Integer = Microsoft.VisualBasic.Day(FN)

            Dim anio_Act As Long = Year(FechaL(Today))
            Dim mes_Act As Integer = Month(FechaL(Today))
            Dim dia_Act As Integer = Microsoft.VisualBasic.Day(FechaL(Today))

            If mes_Act > mes_Nac Then
                calculaUnaEdad = anio_Act - Anio_Nac
            ElseIf mes_Act < mes_Nac Then
                calculaUnaEdad = anio_Act - Anio_Nac - 1
            ElseIf mes_Act = mes_Nac Then
                If dia_Act >= dia_Nac Then
                    calculaUnaEdad = anio_Act - Anio_Nac
                ElseIf dia_Act < dia_Nac Then
                    calculaUnaEdad = anio_Act - Anio_Nac - 1
                End If
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Recomputes every student's Edad in SQL with the same month/day rule as calculaUnaEdad. All
    ''' ages are zeroed first, so rows whose NacFecha is empty keep 0.
    ''' </summary>
    Friend Sub ActEdades()
        Try
            MiBool = MUpD.UpWGral("evnevia.alumnos", "Edad = 0", "")
            K = Year(Today)
            Dim M, D As Integer
            ' Today's year, month and day are fixed once, so all four updates use the same
            ' reference date.
            M = Month(Today) : D = Microsoft.VisualBasic.Day(Today)
            ' The four WHERE clauses do not overlap and together cover every birth month/day.
            ' Those born later in the year than today get year difference minus 1, the rest get
            ' the plain difference. On 10 August, a birth on 15 August falls in the second clause
            ' and a March birth in the fourth.
            MiBool = MUpD.UpWGral("evnevia.alumnos", "Edad = (" & K & "-YEAR(alumnos.NacFecha)-1)", "WHERE NacFecha <> '' AND MONTH(NacFecha) > " & M & "")
            MiBool = MUpD.UpWGral("evnevia.alumnos", "Edad = (" & K & "-YEAR(alumnos.NacFecha)-1)", "WHERE NacFecha <> '' AND MONTH(NacFecha) = " & M & " AND DAY(NacFecha) > " & D & "")
            MiBool = MUpD.UpWGral("evnevia.alumnos", "Edad = (" & K & "-YEAR(alumnos.NacFecha))", "WHERE NacFecha <> '' AND MONTH(NacFecha) = " & M & " AND DAY(NacFecha) <= " & D & "")
            MiBool = MUpD.UpWGral("evnevia.alumnos", "Edad = (" & K & "-YEAR(alumnos.NacFecha))", "WHERE NacFecha <> '' AND MONTH(NacFecha) < " & M & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the causes ordered by IdCausa into CAD(0..CADs), storing a null cause as "". If the
    ''' query fails or returns no rows, CAD is not resized and CADs stays -1.
    ''' </summary>
    Friend Sub CausasAprobacionDirecta()
        Try
            CADs = -1
            MiBool = MUpD.SelectSinGridMy("causas", "SELECT Causas FROM evnevia.causasad ORDER BY IdCausa")
            If MiBool = True AndAlso GDataSet.Tables("causas").Rows.Count > 0 Then
                ' ReDim with the row count allocates count + 1 slots, so 3 rows give CAD(0..3)
                ' with CADs ending at 2.
                ReDim CAD(GDataSet.Tables("causas").Rows.Count)
                Dim drC As DataRow
                For Each drC In GDataSet.Tables("causas").Rows
                    CADs = CADs + 1
                    If IsDBNull(drC("Causas")) = False Then
                        CAD(CADs) = drC("Causas")
                    Else
                        CAD(CADs) = ""
                    End If
                Next
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

End Module
