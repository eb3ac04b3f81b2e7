''' <summary>
''' Shared module of global state and helpers for a Windows Forms program: its Friend fields carry
''' values between forms and routines (dialog prompts and answers, list positions, SQL pieces, the
''' NoJodas handler switch), and database work goes through MUpD, whose queries leave their rows in
''' named tables of GDataSet. At start-up ChequeaMySQLyCarpetas must run before CambioVersion,
''' because it sets CarpetaExtensiones and CarpetaVersiones, which CambioVersion downloads into and
''' copies between. Registro then checks this machine against the equipment table and ends the
''' program if it is not enabled. The remaining routines rewrite name columns into title case, seed
''' yearly load-sequence rows, and offer text, grid, combo and message helpers.
''' </summary>
Module MGral
    Friend QHojas As Decimal = 0
    Friend QIntHpjas As Integer = 1
    Friend QLineas As Integer = 0
    ''' <summary>
    ''' Has 27 slots, but MisLetras fills only indices 0 to 25 with A to Z, so Ls(26) stays Nothing.
    ''' </summary>
    Friend Ls(26) As String
    Friend VoyPor As Long = 0
    Friend MiUni As String = ""
    Friend VieneDe As String
    Friend Contador As Long = 0
    Friend TextoTool As String
    Friend Propietarioa As String
    Friend NombreEquipo As String
    Friend Actualizable As Boolean
    Friend CarpetaExtensiones As String
    ''' <summary>
    ''' PidoInfo stores this value in the String field PideInfoTipo, so it arrives there as the
    ''' number's text (Fec becomes "1"), not the member's name.
    ''' </summary>
    Friend Enum InfoTipos
        Dec
        Fec
        [Str]
        Ent
    End Enum

    Friend Puesto As Integer
    Friend HacerM As Boolean
    Friend RutaFotoOrigen As String
    Friend FotoOrigen As String
    Friend RutaFotoDestino As String = "ftp://files.example/extensiones/Presen/Images/I46/"
    Friend FotoDestino As String
    Friend IRowSelec As Long
    Friend EnEspera As Boolean = False
    Friend QNovedades As Integer = 0
    Friend TabAct As Boolean = False
    Friend ImpresionCiclo As Boolean
    Friend ListadoApertura As String
    Friend VaPorRow As Long
    Friend AutoPass As Boolean
    Friend UltLetras As String
    Friend Continuar As Boolean
    Friend TopLista As Long
    Friend IzqLista As Long
    Friend AnchoLista As Long
    Friend OrigenLista As String
    Friend StringLista As String
    Friend ValueLista As Long
    Friend TxLista As String
    Friend xOption As String
    Friend xTablaACC As String
    Friend TotalCol2 As Integer
    Friend ITE As Long
    Friend txProce As String
    Friend Empresa As String
    Friend MiStr As String
    Friend MiBox As String
    Friend MiBool As Boolean
    Friend MiValor As String
    ''' <summary>
    ''' Menbox always sets this back to False after its message box, so showing a message ends any
    ''' suppression in effect at that moment.
    ''' </summary>
    Friend NoJodas As Boolean
    Friend QZ As Long
    Friend Z As Long
    Friend mihttp As String
    Friend MyLimit As Long
    Friend TxIniStatusLabel As String
    Friend CpoRee As String
    Friend ValRee As String
    Friend Proceso As Integer
    Friend ZSelec As Long
    Friend OrdSel As Long
    Friend S As Long
    Friend MiCampo As String
    Friend MiLeyenda As String
    ''' <summary>
    ''' PidoInfo fills the first four of these before it opens AppMsje and returns PideInfoDevo
    ''' afterwards, so the dialog and its caller exchange values only through these fields.
    ''' </summary>
    Friend PideInfoMje As String
    Friend PideInfoTit As String
    Friend PideInfoDefo As String
    Friend PideInfoDevo As String
    Friend PideInfoTipo As String
    Friend ProcesoTx As String

    Friend CtrolsColor(9) As System.Windows.Forms.Control

    Friend MiFROM As String
    Friend MiSELECT As String
    Friend MiORDER As String
    Friend OpcionPrint As String
    Friend Busco As String

    ''' <summary>
    ''' Reads every id and text value of table xT into GDataSet table "XXX", rewrites each value
    ''' that has a comma as "SURNAME, Title Case Rest", and returns how many updates succeeded;
    ''' values without a comma are left alone. Example: "perez,  juan carlos" becomes "PEREZ, Juan
    ''' Carlos", because Tipotitulo trims the spaces after the comma.
    ''' </summary>
    Friend Function ProcesoApyNom(ByVal xT As String, ByVal xCpoTx As String, ByVal xCpoId As String) As Long
        Dim xRowApynom As System.Data.DataRow

        Dim Novedad As Long = 0
        Dim Apellido As String = ""
        Dim Tipot As String = ""
        Dim AyN As String = ""
        Dim QReg As Long = 0
        Try
            MiBool = MUpD.SelectSinGridMy("XXX", "SELECT " & xCpoId & ", " & xCpoTx & " FROM " & xT & " ORDER BY " & xCpoId & "")

            ' A failed select exits with the function's default result, 0.
            If Not MiBool Then
                Exit Function
            End If
            For Each xRowApynom In GDataSet.Tables("XXX").Rows
                If InStr(xRowApynom(xCpoTx), ",") > 0 Then
                    ' Splits at the first comma only: for "ab,cd,ef" InStr gives 3, Left keeps
                    ' "ab" and Right keeps the last 8 - 3 = 5 characters, "cd,ef".
                    Apellido = UCase(Left(xRowApynom(xCpoTx), InStr(xRowApynom(xCpoTx), ",") - 1))
                    Tipot = Tipotitulo(Right(xRowApynom(xCpoTx), Len(xRowApynom(xCpoTx)) - InStr(xRowApynom(xCpoTx), ",")))
                    AyN = "" & Apellido & ", " & Tipot & ""

                    ' Quotes are doubled so the new value stays one SQL literal; the id is joined
                    ' unquoted, so the id column is matched as a number.
                    MiBool = MUpD.UpWGral(xT, "" & xCpoTx & "='" & Replace(AyN, "'", "''") & "'", "WHERE " & xCpoId & "=" & xRowApynom(xCpoId) & "")
                    If MiBool Then
                        Novedad = Novedad + 1
                    End If

                End If
            Next

        Catch ex As Exception
            ' An error stops the loop, but the count of updates made before it is still returned.
            Menbox(ex.Message)
        End Try
        Return Novedad
    End Function

    ''' <summary>
    ''' Downloads a fresh copy of the executable named MiExe into CarpetaExtensiones, makes sure
    ''' MySql.Data.dll exists in MiUbi and CarpetaVersiones, and compares the copy's file version
    ''' with the running one. When they differ it copies the download into CarpetaVersiones, starts
    ''' it and returns True; equal versions return False. Any exception shows its message and also
    ''' returns True, so callers treat a failure like a version change.
    ''' </summary>
    Friend Function CambioVersion() As Boolean
        Dim VersionInstalada As Object
        Try

            ' The old copy is deleted first so the download always writes a new file.
            If System.IO.File.Exists("" & CarpetaExtensiones & "\" & MiExe & "") Then
                System.IO.File.Delete("" & CarpetaExtensiones & "\" & MiExe & "")
            End If
            My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "" & MiExe & "", "" & CarpetaExtensiones & "\" & MiExe & "", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            If Not System.IO.File.Exists("" & MiUbi & "mysql.data.dll") Then
                My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "MySql.Data.dll", "" & MiUbi & "MySql.Data.dll", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If
            If Not System.IO.File.Exists("" & CarpetaVersiones & "\" & "mysql.data.dll") Then
                My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "MySql.Data.dll", "" & CarpetaVersiones & "\" & "MySql.Data.dll", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If
            VersionInstalada = CreateObject("Scripting.FileSystemObject")
            MiStr = VersionInstalada.GetFileVersion("" & CarpetaExtensiones & "\" & MiExe & "")

            MiBox = VersionInstalada.GetFileVersion(Application.ExecutablePath)

            If MiStr <> MiBox Then

                CambioVersion = True
                System.IO.File.Copy("" & CarpetaExtensiones & "\" & MiExe & "", "" & CarpetaVersiones & "\" & MiExe & "", True)
                AbrirArchivoConExtension("" & CarpetaVersiones & "\" & MiExe & "")

            End If
        Catch ex As Exception
            Menbox(ex.Message)
            Return True

        End Try

    End Function
    ''' <summary>
    ''' Paths are built by plain concatenation, so MiUbi must already end with a path separator; a
    ''' missing folder is created, an existing one is left as it is.
    ''' </summary>
    Friend Sub ChequeaMySQLyCarpetas()
        If Not System.IO.File.Exists("" & MiUbi & "mysql.data.dll") Then
            My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "MySql.Data.dll", "" & MiUbi & "MySql.Data.dll", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
        End If
        CarpetaVersiones = "" & MiUbi & "UltVersion"
        CarpetaExtensiones = "" & MiUbi & "Extensiones"
        If Not System.IO.Directory.Exists(CarpetaVersiones) Then
            System.IO.Directory.CreateDirectory(CarpetaVersiones)
        End If
        If Not System.IO.Directory.Exists(CarpetaExtensiones) Then
            System.IO.Directory.CreateDirectory(CarpetaExtensiones)
        End If
    End Sub
    ''' <summary>
    ''' Looks up this application and machine in dbcassis.appequipos. An enabled row gets its
    ''' version and last-login time updated; a disabled row, or a new machine once it has been
    ''' inserted, gets a message and the program ends with End.
    ''' </summary>
    Friend Sub Registro()
        Dim xRegi1 As DataRow
        Try
            MiBool = MUpD.SelectSinGridMy("REG", "SELECT Idapp, Autenticado FROM dbcassis.appequipos WHERE Aplicacion='" & NombreApp & "' AND NombreEquipo='" & NombreEquipo & "'")
            If Not MiBool Then
                ' The WHERE clause travels inside MiMax's table argument, so the maximum Puesto is
                ' taken per application and owner only.
                Puesto = MUpD.MiMax("dbcassis.appequipos WHERE Aplicacion='" & NombreApp & "' AND Propiedad='" & Propietarioa & "'", "Puesto")
                ' Picking the new number: no rows gives 1; a maximum of 10 ends the program; an
                ' updatable install takes the maximum plus one (3 gives 4); otherwise it takes the
                ' lowest Puesto minus one (a lowest of 1 gives 0).
                If Puesto <= 0 Then
                    Puesto = 1
                Else
                    If Puesto = 10 Then
                        MsgBox("La aplicación " & NombreApp & " ha superado el máximo de puestos (9)." & vbCr & "El/la propietaria/o de la aplicación deberá solicitar AMPLIACIÓN de puestos de trabajo o bien DESHABILITACIÓN de los que hayan quedado en desuso.")
                        End
                    End If
                    If Actualizable Then
                        Puesto = Puesto + 1
                    Else
                        Puesto = CInt(MUpD.SelectValorMy("xxx", "SELECT MIN(Puesto) FROM dbcassis.appequipos WHERE Aplicacion='" & NombreApp & "' AND Propiedad='" & Propietarioa & "'")) - 1
                    End If
                End If
                ' The new Idapp is the maximum over the whole table plus one, and Autenticado goes
                ' in as 0, so the machine stays disabled until its row is enabled in the table.
                MiBool = MUpD.InsGral("dbcassis.appequipos", "Idapp,Aplicacion,Version,Propiedad,Puesto,NombreEquipo,FechaInicio,Ultimo_Ingreso,Autenticado", "" & MUpD.MiMax("dbcassis.appequipos", "Idapp") + 1 & ", '" & NombreApp & "','" & VersionActiva & "','" & Propietarioa & "'," & Puesto & ",'" & NombreEquipo & "','" & QuitaHora(FechaL(Today)) & "','" & Now & "',0")
                MsgBox("La aplicación " & NombreApp & " no está habilitada en el equipo " & NombreEquipo & "." & vbCr & "Se ha registrado su intento de utilización." & vbCr & "El/la propietaria/o de la aplicación deberá solicitar la HABILITACIÓN de este puesto.")
                End
            Else
                xRegi1 = GDataSet.Tables("REG").Rows(0)
                ' Column 1 is Autenticado, used directly as a Boolean: any non-zero value lets the
                ' program continue.
                If xRegi1(1) Then
                    MiBool = MUpD.UpWGral("dbcassis.appequipos", "Version='" & VersionActiva & "',Ultimo_Ingreso = '" & Now & "'", "WHERE Idapp = " & CLng(xRegi1(0)) & "")
                Else
                    'desabilitado
                    MsgBox("La aplicación " & NombreApp & " no está habilitada en el equipo " & NombreEquipo & "." & vbCr & "Se ha registrado su intento de utilización." & vbCr & "El/la propietaria/o de la aplicación deberá solicitar la habilitación de este puesto." & xRegi1(1) & "")
                    End
                End If
            End If
        Catch ex As Exception
            ' After an error only a message is shown and the program goes on running.
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Trims leading and then trailing spaces with the GoTo loops, then capitalises the first
    ''' character of each word and lowercases the rest. A word starts at the beginning and after
    ''' each space. A space, apostrophe, backtick, hyphen or underscore at a word start keeps the
    ''' next character a word start, so "'ana" gives "'Ana" but "juan-pablo" gives "Juan-pablo".
    ''' </summary>
    Friend Function Tipotitulo(ByVal xstr As Object) As String
        Dim Pri As Boolean
        Dim Cadena As String
        Dim p As Integer
        Dim ccc As String
        Dim cd As Integer
        Tipotitulo = xstr

        Try
            ' Nothing or empty text comes back unchanged.
            If Len(xstr) = 0 Then
                Exit Function
            End If
            Pri = False
            GoTo DE_Nuevo1
Inicio:
            ' Reached only when the first character is a space; if it is also the last, the input
            ' was all spaces and "" is returned.
            If Len(xstr) = 1 Then
                Tipotitulo = ""
                Exit Function
            End If
            xstr = Right(xstr, Len(xstr) - 1)
DE_Nuevo1:
            If Left(xstr, 1) = " " Then GoTo Inicio
            GoTo DE_Nuevo2
Inicio1:
            If Len(xstr) = 1 Then
                Tipotitulo = ""
                Exit Function
            End If
            xstr = Left(xstr, Len(xstr) - 1)
DE_Nuevo2:
            If Right(xstr, 1) = " " Then GoTo Inicio1
            Cadena = ""
            cd = 0
            ccc = ""
            For p = 1 To Len(xstr)
                cd = cd + 1
                ccc = Mid(xstr, p, 1)
                ' cd is the position inside the current word, so 1 marks the character to
                ' capitalise.
                If cd = 1 Then
                    If ccc = " " Or ccc = "'" Or ccc = "`" Or ccc = "-" Or ccc = "_" Then
                        cd = 0
                        Cadena = "" & Cadena & "" & ccc & ""
                    Else
                        Cadena = "" & Cadena & "" & UCase(ccc) & ""
                    End If
                Else
                    Cadena = "" & Cadena & "" & LCase(ccc) & ""
                    If ccc = " " Then
                        cd = 0
                    End If
                End If
            Next p
            Tipotitulo = Cadena
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Unlike Tipotitulo it does not trim: it capitalises the first letter of each run of letters
    ''' and lowercases the rest. Letters are A to Z, the characters whose lowercase code is in the
    ''' listed set, and ñ; any other character ends the run, so "o'neil-smith" gives "O'Neil-Smith"
    ''' and "2da" gives "2Da".
    ''' </summary>
    Friend Function Tipotitulo1(ByVal xstr As Object) As String
        Dim Cadena As String
        Dim p As Integer
        Dim ccc As String
        Dim cd As Integer
        Tipotitulo1 = xstr
        Try
            If Len(xstr) = 0 Then
                Exit Function
            End If

            Cadena = ""
            cd = 0
            ccc = ""
            For p = 1 To Len(xstr)
                ccc = Mid(xstr, p, 1)
                If ccc = " " Then
                    cd = 0
                ElseIf Asc(UCase(ccc)) > 64 AndAlso Asc(UCase(ccc)) < 91 Then
                    cd = cd + 1
                ElseIf Asc(LCase(ccc)) = 225 Or Asc(LCase(ccc)) = 233 Or Asc(LCase(ccc)) = 237 Or Asc(LCase(ccc)) = 243 Or Asc(LCase(ccc)) = 250 Or Asc(LCase(ccc)) = 228 Or Asc(LCase(ccc)) = 235 Or Asc(LCase(ccc)) = 239 Or Asc(LCase(ccc)) = 246 Or Asc(LCase(ccc)) = 252 Then
                    cd = cd + 1
                ElseIf ccc = "ñ" Or ccc = "Ñ" Then
                    cd = cd + 1
                ElseIf ccc = "ç" Or ccc = "Ç" Or ccc = "Ç" Then
                Else
                    cd = 0
                End If
                If cd = 1 Then
                    Cadena = "" & Cadena & "" & UCase(Mid(xstr, p, 1)) & ""
                Else
                    Cadena = "" & Cadena & "" & LCase(Mid(xstr, p, 1)) & ""
                End If
            Next p
            Tipotitulo1 = Cadena
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Sets the decimal-separator pair Idioma and NoIdio from the current culture, then picks the
    ''' exam period MesaFinal and its label by comparing today with dates built from AnioLec.
    ''' </summary>
    Friend Sub Test()
        ' This local hides the module's QZ, so the assignment below does not reset the shared
        ' field.
        Dim QZ As Long
        Try
            P1 = 10
            P2 = 4
            P3 = P1 / P2
            ' 10 / 4 is 2.5, and InStr turns it into text with the current culture, so a comma
            ' there means the culture's decimal separator is a comma.
            If InStr(P3, ",") <> 0 Then
                Idioma = ","
                NoIdio = "."
            Else
                Idioma = "."
                NoIdio = ","
            End If
            QZ = 0
            MesaFinal = 0
            MesaFinalTx = ""
            ' Before the first cutoff gives 1, before the second gives 2, anything later gives 3.
            If Today < FechaL("01/04/" & AnioLec & "") Then
                MesaFinal = 1
                MesaFinalTx = "Feb-Mar"
            ElseIf Today < FechaL("01/09/" & AnioLec & "") Then
                MesaFinal = 2
                MesaFinalTx = "Jul-Ago"

            Else
                MesaFinal = 3
                MesaFinalTx = "Nov-Dic"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each current career that has basic data and a curricular structure, adds a
    ''' secuenciacarga row for the current year unless one already exists, so running it again in
    ''' the same year adds nothing.
    ''' </summary>
    Friend Sub SecuenciaCarga()
        Dim VStr As DataRow
        Try
            MiBool = MUpD.SelectSinGridMy("SC", "SELECT IdC, DenomInter FROM evnevia.carreras WHERE Vigente=1 AND DatosBasicos=1 AND EstructuraCurricular=1 ORDER BY IdC")
            If MiBool Then
                For Each VStr In GDataSet.Tables("SC").Rows
                    MiBox = MUpD.SelectValorMy("esta", "SELECT Idsec FROM evnevia.secuenciacarga WHERE IdC = " & VStr("IdC") & " AND Anio=" & Year(Today) & "")
                    ' SelectValorMy answers the text "Nulo" when no row matched; only then is a
                    ' row inserted.
                    If MiBox = "Nulo" Then
                        MiBool = MUpD.InsGral("evnevia.secuenciacarga", "IdC, Carrera, Anio,Usuario,Fecha", "" & VStr("IdC") & ",'" & Replace(VStr("DenomInter").ToString, "'", "''") & "', " & Year(Today) & ",'" & Replace(UserCompleto, "'", "''") & "','" & QuitaHora(FechaL(Today)) & "'")
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Friend Function MiLetra(ByVal XX As Integer) As String 'Esto genera el nombre de las columnas de Excel.
        MiLetra = ""
        ' Covers zero-based columns 0 to 51 only (27 gives "AB"); 52, a negative number or
        ' anything else returns "".
        Select Case XX
            Case 0
                MiLetra = "A"
            Case 1
                MiLetra = "B"
            Case 2
                MiLetra = "C"
            Case 3
                MiLetra = "D"
            Case 4
                MiLetra = "E"
            Case 5
                MiLetra = "F"
            Case 6
                MiLetra = "G"
            Case 7
                MiLetra = "H"
            Case 8
                MiLetra = "I"
            Case 9
                MiLetra = "J"
            Case 10
                MiLetra = "K"
            Case 11
                MiLetra = "L"
            Case 12
                MiLetra = "M"
            Case 13
                MiLetra = "N"
            Case 14
                MiLetra = "O"
            Case 15
                MiLetra = "P"
            Case 16
                MiLetra = "Q"
            Case 17
                MiLetra = "R"
            Case 18
                MiLetra = "S"
            Case 19
                MiLetra = "T"
            Case 20
                MiLetra = "U"
            Case 21
                MiLetra = "V"
            Case 22
                MiLetra = "W"
            Case 23
                MiLetra = "X"
            Case 24
                MiLetra = "Y"
            Case 25
                MiLetra = "Z"
            Case 26
                MiLetra = "AA"
            Case 27
                MiLetra = "AB"
            Case 28
                MiLetra = "AC"
            Case 29
                MiLetra = "AD"
            Case 30
                MiLetra = "AE"
            Case 31
                MiLetra = "AF"
            Case 32
                MiLetra = "AG"
            Case 33
                MiLetra = "AH"
            Case 34
                MiLetra = "AI"
            Case 35
                MiLetra = "AJ"
            Case 36
                MiLetra = "AK"
            Case 37
                MiLetra = "AL"
            Case 38
                MiLetra = "AM"
            Case 39
                MiLetra = "AN"
            Case 40
                MiLetra = "AO"
            Case 41
                MiLetra = "AP"
            Case 42
                MiLetra = "AQ"
            Case 43
                MiLetra = "AR"
            Case 44
                MiLetra = "AS"
            Case 45
                MiLetra = "AT"
            Case 46
                MiLetra = "AU"
            Case 47
                MiLetra = "AV"
            Case 48
                MiLetra = "AW"
            Case 49
                MiLetra = "AX"
            Case 50
                MiLetra = "AY"
            Case 51
                MiLetra = "AZ"

        End Select
    End Function
    ' The text GetClipboardContent gives on .NET for the grid's selected cells, pasted into Excel by the exports
    ' (Mono's copies the hidden columns too and leaves check boxes empty): the visible columns in display order, their
    ' header text first when ClipboardCopyMode says so, each cell as shown (a check box True or False).
    Friend Function TextoDeGrilla(ByVal DG As DataGridView) As String
        ' Hidden-column cells are dropped first, so they add neither a column nor a row.
        Dim Celdas = DG.SelectedCells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible).ToList()
        ' Columns are ordered by DisplayIndex, so columns the user has reordered paste in the
        ' order they are shown.
        Dim Columnas = Celdas.Select(Function(c) c.OwningColumn).Distinct().OrderBy(Function(c) c.DisplayIndex).ToList()
        ' A row is output if any of its visible cells is selected, with a value for every chosen
        ' column: selecting B1 and C2 gives two lines, each with B and C. Appending "" turns a
        ' Nothing value into empty text.
        Dim Filas = Celdas.Select(Function(c) c.OwningRow).Distinct().OrderBy(Function(r) r.Index).Select(Function(r) String.Join(vbTab, Columnas.Select(Function(c) r.Cells(c.Index).FormattedValue & "")))
        If DG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText Then Filas = Filas.Prepend(String.Join(vbTab, Columnas.Select(Function(c) c.HeaderText)))
        ' Every line, the last one included, ends with CRLF; with no visible selected cells the
        ' result is just CRLF.
        Return String.Join(vbCrLf, Filas) & vbCrLf
    End Function
    ''' <summary>
    ''' Relies on a K declared elsewhere and leaves it at 26 when done.
    ''' </summary>
    Public Sub MisLetras()

        K = 0
        For i As Integer = 65 To 90
            Ls(K) = (Chr(i))
            K = K + 1
        Next
    End Sub
    ''' <summary>
    ''' Sets up to five radio buttons on EMisOptions; an empty text hides its button and unchecks
    ''' it, so a hidden option can never stay selected. Each option is handled on its own, so gaps
    ''' are possible.
    ''' </summary>
    Friend Sub ComponeOpciones(ByVal Op1 As String, ByVal Op2 As String, ByVal Op3 As String, ByVal Op4 As String, ByVal Op5 As String)
        With EMisOptions
            If Op1 <> "" Then
                .RB1.Text = Op1
                .RB1.Visible = True
            Else
                .RB1.Visible = False
                .RB1.Checked = False
            End If

            If Op2 <> "" Then
                .RB2.Text = Op2
                .RB2.Visible = True

            Else
                .RB2.Visible = False
                .RB2.Checked = False
            End If
            If Op3 <> "" Then
                .RB3.Text = Op3
                .RB3.Visible = True

            Else
                .RB3.Visible = False
                .RB3.Checked = False
            End If

            If Op4 <> "" Then
                .RB4.Text = Op4
                .RB4.Visible = True

            Else
                .RB4.Visible = False
                .RB4.Checked = False
            End If
            If Op5 <> "" Then
                .RB5.Text = Op5
                .RB5.Visible = True

            Else
                .RB5.Visible = False
                .RB5.Checked = False
            End If

        End With
    End Sub
    Friend Function PidoInfo(ByVal mPideInfoMje As String, ByVal mPideInfoTit As String, ByVal mPideInfoTipo As InfoTipos, ByVal mPideInfoDefo As String) As String

        PidoInfo = ""
        PideInfoMje = mPideInfoMje
        PideInfoTit = mPideInfoTit
        PideInfoTipo = mPideInfoTipo
        PideInfoDefo = mPideInfoDefo

        ' Blocks until the dialog closes; PideInfoDevo is not cleared here, so the result is
        ' whatever the dialog left in it.
        AppMsje.ShowDialog()
        PidoInfo = PideInfoDevo

    End Function
    ''' <summary>
    ''' Process.Start on a file path opens it with its associated program; on failure the message
    ''' goes to Resul, nothing is shown, and the result is False.
    ''' </summary>
    Friend Function AbrirArchivoConExtension(ByVal mArchi As String) As Boolean
        AbrirArchivoConExtension = False
        Try
            Process.Start(mArchi)
            AbrirArchivoConExtension = True
        Catch ex As Exception
            Resul = ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Doubles every backslash through a "++" marker, so the second pass cannot match backslashes
    ''' it has just added: "C:\a\b" becomes "C:++a++b" and then "C:\\a\\b". Any "++" already in the
    ''' text also turns into "\\".
    ''' </summary>
    Friend Function ConvertDobleBarra(ByVal mRuta As Object) As String
        ConvertDobleBarra = mRuta
        While InStr(ConvertDobleBarra, "\") > 0
            ConvertDobleBarra = Replace(ConvertDobleBarra, "\", "++")

        End While

        While InStr(ConvertDobleBarra, "++") > 0
            ConvertDobleBarra = Replace(ConvertDobleBarra, "++", "\\")

        End While
    End Function
    ''' <summary>
    ''' The reverse of ConvertDobleBarra: "C:\\a\\b" becomes "C:++a++b" and then "C:\a\b"; any "++"
    ''' already in the text also becomes "\".
    ''' </summary>
    Friend Function ConvertSimpleBarra(ByVal mRuta As Object) As String
        ConvertSimpleBarra = mRuta
        While InStr(ConvertSimpleBarra, "\\") > 0
            ConvertSimpleBarra = Replace(ConvertSimpleBarra, "\\", "++")

        End While

        While InStr(ConvertSimpleBarra, "++") > 0
            ConvertSimpleBarra = Replace(ConvertSimpleBarra, "++", "\")

        End While
    End Function
    ''' <summary>
    ''' Returns True once the box, titled "Mensaje", is closed.
    ''' </summary>
    Friend Function Menbox(ByVal ttxx As String) As Boolean
        Menbox = False
        MsgBox("" & ttxx & "", , "Mensaje")
        NoJodas = False
        Menbox = True
    End Function
    Friend Sub SinSeleccion()
        Menbox("No se encontró una SELECCIÓN. Por favor vuelva a indicar la línea del cuadro.")
    End Sub
    ' Leaves a bound combo with nothing picked, so that any item, the last one picked included, can be picked
    ' again, and runs none of its handlers that NoJodas stops. Under Mono the first -1 on a combo not at its first
    ' row moves the binding to that row and picks it; the second -1 clears it (otherwise it does nothing).
    Friend Sub LimpiaCombo(ByVal Combo As ComboBox)
        ' The earlier value is restored instead of being set to False, so a call made while
        ' handlers are already suppressed keeps them suppressed.
        Dim Antes As Boolean = NoJodas
        NoJodas = True
        Combo.SelectedIndex = -1
        Combo.SelectedIndex = -1
        NoJodas = Antes
    End Sub
    Friend Sub NoNum()
        Menbox("Se esperaba un número")
    End Sub
    ' Quits an Excel instance left hidden by a print, dropping its workbooks unsaved.
    Friend Sub CierraExcel(xEx As Microsoft.Office.Interop.Excel.Application)
        ' Nothing is accepted, so a caller can pass an instance that was never created.
        If xEx Is Nothing Then Exit Sub
        xEx.DisplayAlerts = False
        xEx.Quit()
    End Sub
    Friend Sub NoFecha()
        Menbox("Se esperaba una Fecha")
    End Sub
    ''' <summary>
    ''' Sets Cpo to NULL wherever it holds either of the two placeholder dates; the result is
    ''' MandaCommand's.
    ''' </summary>
    Friend Function EspecialFechas1(ByVal mTbl As String, ByVal Cpo As String) As Boolean
        EspecialFechas1 = False
        If MUpD.MandaCommand("" & mTbl & "", "UPDATE " & mTbl & " SET " & mTbl & "." & Cpo & " = NULL WHERE " & mTbl & "." & Cpo & " = '1900/01/01' OR " & mTbl & "." & Cpo & " = '0000-00-00'") Then
            EspecialFechas1 = True
        End If

    End Function

    ''' <summary>
    ''' Trims the text and returns " CpoBus LIKE '%text%'" with a leading space, or "" for empty or
    ''' all-space text. Example: ("  ana ", "Nombre") gives " Nombre LIKE '%ana%'". The whole text
    ''' is one pattern, and any % or _ in it works as a LIKE wildcard.
    ''' </summary>
    Friend Function PalabrasBusqueda(ByVal xText As String, ByVal CpoBus As String) As String
        PalabrasBusqueda = ""
        Try
            Do While Left(xText, 1) = " "
                xText = Right(xText, Len(xText) - 1)
            Loop

            Do While Right(xText, 1) = " "
                xText = Left(xText, Len(xText) - 1)
            Loop

            If xText <> "" Then
                PalabrasBusqueda = "" & PalabrasBusqueda & " " & CpoBus & " LIKE '%" & Replace(xText, "'", "''") & "%'"
                xText = ""
            End If
        Catch ex As Exception
            PalabrasBusqueda = ""
        End Try

    End Function


End Module
