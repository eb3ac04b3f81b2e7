' Computes and stores each student's per-subject situation code in evnevia.notas, and creates the
' notas and correleg rows a new student needs. Codes run from 1 to 8: 7 is a final grade above 3,
' 5, 6 and 8 are approved-cursada states, and 2, 3 and 4 depend on the course year. Grading a
' required subject flows through one of several paths. ProcesaImpactosC and ProcesaImpactosF set
' the correleg flags and then recompute each dependent subject with SitUnaMateUnLeg.
' ProcesaImpactos and ProcesaImpactos3Select count the requirements that are met and hand the
' counts to ActualizaEnImpacto. ProcePaDelante* store counters that ActualizaUnLegajo and
' ActualizaVariosLegajo turn into codes in SQL. Methods share results through named tables in
' MConexiones.GDataSet and the MGral globals MiBool, MiBox and VoyPor, and the grid variants act
' only on rows whose Modif cell is 1.
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Module MNotas
    Friend NewReq As Long
    Friend ReqEli As Long
    Friend nIdCursa(299) As Long
    Friend QMR As Long 'quantoMeRectifican 
    Friend QMRap As Long ' quantosMeRectifican a Aprobar
    Friend QMRCURap As Long ' quantosMeRectifican con CurApro

    ''' <summary>
    ''' Change log written by ProcesaImpactosC and ProcesaImpactosF when ConVoyPor is set. Entries
    ''' go at the index MGral.VoyPor reaches after being incremented, so index 0 is skipped and
    ''' indexes 1 to 99 hold the entries. Modificada keeps the subject, CambiaA its new code and
    ''' AnioMate its academic year.
    ''' </summary>
    Friend Modificada(99) As Long
    Friend CambiaA(99) As Long
    Friend AnioMate(99) As Long

    Friend QImpacta As Long

    Friend IdCursante As Long
    Friend IdNotaEgre As Long


    ''' <summary>
    ''' Escapes text for a single-quoted MySQL literal by doubling backslashes and single quotes,
    ''' e.g. O'Neil\A becomes O''Neil\\A. It is applied only to the text values in
    ''' CreaNotasIngresante; numeric ids in every query are concatenated as they are.
    ''' </summary>
    Private Function SqlTexto(ByVal xTexto As String) As String
        Return Replace(Replace(xTexto, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' First syncs one correleg row (student wLeg, subject wIdM, requirement wIdMReq) with the
    ''' student's notas for the requirement. A final grade above 3 sets both Cursada and Final, and
    ''' an approved cursada sets only Cursada; otherwise the row is left as it is, so flags are
    ''' never cleared here. It then evaluates wIdM with the same rules as SitUnaMateUnLeg, so the
    ''' flags just written already count in its Final &lt;&gt; 1 and Cursada &lt;&gt; 1 checks.
    ''' </summary>
    Friend Function SitUnaMateUnaReqUnLeg(ByVal wLeg As Long, ByVal wIdM As Long, ByVal wIdMReq As Long) As Integer
        Dim rw, rn2 As DataRow
        ' 1 no definido - registro no inicializado - se asigna a modo de Error
        Dim Sit As Integer = 1
        Dim AprobXImpact As Integer
        Dim VariaNota As Integer

        Try

            VariaNota = 0
            AprobXImpact = 0

            ' The correleg id found here is held in MGral.MiBox for the two updates below; the
            ' later SelectValorMy calls overwrite MiBox.
            MGral.MiBox = MUpD.SelectValorMy("xId", "SELECT IdCorreleg FROM evnevia.correleg WHERE LegajoNro= " & wLeg & " AND correleg.IdM=" & wIdM & " AND IdMReq = " & wIdMReq & "")

            MGral.MiBool = MUpD.SelectSinGridMy("dosN", "SELECT NotaDefinitiva, CursadaAprobada FROM evnevia.notas WHERE LegajoNro= " & wLeg & " AND IdM = " & wIdMReq & "")
            If MGral.MiBool Then
                ' Only the first notas row for the student and requirement is read if several
                ' match.
                rn2 = MConexiones.GDataSet.Tables("dosN").Rows(0)
                If Not IsDBNull(rn2("NotaDefinitiva")) AndAlso rn2("NotaDefinitiva") > 3 Then
                    MGral.MiBool = MUpD.UpWGral("evnevia.correleg", "correleg.Cursada = 1, correleg.Final=1", "WHERE correleg.IdCorreleg=" & CLng(MGral.MiBox) & "")
                ElseIf rn2("CursadaAprobada") = True Then
                    MGral.MiBool = MUpD.UpWGral("evnevia.correleg", "correleg.Cursada = 1", "WHERE correleg.IdCorreleg=" & CLng(MGral.MiBox) & "")
                End If
            End If

            ' From here on, the result depends only on the student's notas row for wIdM and the
            ' correleg rows of wIdM.
            MGral.MiBool = MUpD.SelectSinGridMy("esta", "SELECT NotaDefinitiva, CursadaAprobada, CursadaVencida, AnioCursada FROM evnevia.notas WHERE LegajoNro = " & wLeg & " AND IdM = " & wIdM & "")
            If MGral.MiBool Then
                rw = MConexiones.GDataSet.Tables("esta").Rows(0)
                If Not IsDBNull(rw("NotaDefinitiva")) Then
                    ' A final grade of 4 or more decides alone: code 7 is returned before cursada,
                    ' expiry or correlativity flags are looked at.
                    If rw("NotaDefinitiva") > 3 Then
                        Sit = 7
                        Return Sit
                    End If
                End If
                ' With an approved cursada, a vencida flag gives 8 before any correlativity check.
                ' Otherwise the result depends on whether some correleg row of this subject still
                ' lacks Final = 1.
                If rw("CursadaAprobada") = True Then
                    If rw("CursadaVencida") = True Then
                        Sit = 8  ' Definitivamente con Cursada Vencida
                        Return Sit
                    Else
                        MGral.MiBox = MUpD.SelectValorMy("faltacorre", "SELECT IdCorreLeg FROM evnevia.correleg WHERE LegajoNro= " & wLeg & " AND  IdM = " & wIdM & " AND Final <> 1")
                        ' Any value other than the text "Nulo" is taken as a matching correleg
                        ' row. One requirement whose final is still pending is enough for 6
                        ' instead of 5.
                        If MGral.MiBox <> "Nulo" Then
                            Sit = 6 'aprobacion directa con falta de correlativas
                            Return Sit
                        Else
                            Sit = 5     ' Definitiva
                            Return Sit
                        End If
                    End If
                End If
                ' NUEVO 23/11/2016
                MGral.MiBox = MUpD.SelectValorMy("faltacorre", "SELECT IdCorreLeg FROM evnevia.correleg WHERE LegajoNro= " & wLeg & " AND IdM = " & wIdM & " AND Cursada <> 1")
                ' Without an approved cursada, a requirement whose cursada is still missing
                ' (Cursada <> 1) forces 1 before the course year is looked at.
                If MGral.MiBox <> "Nulo" Then
                    Sit = 1
                    Return Sit
                Else
                    ' Year rule, with Y the current year: NULL or 0 gives 2, a year below Y gives
                    ' 4, and Y itself gives 3. For example, a year of Y-1 gives 4. A year above Y
                    ' matches no branch and falls through to the final Return with 1.
                    If IsDBNull(rw("AnioCursada")) Then
                        Sit = 2 '    Inscripta para Cursar
                        Return Sit
                    ElseIf CLng(rw("AnioCursada")) = 0 Then
                        Sit = 2 '    Inscripta para Cursar
                        Return Sit
                    ElseIf CLng(rw("AnioCursada")) < Year(Today) Then
                        Sit = 4 '    Con Cursada Vencida
                        Return Sit
                    ElseIf CLng(rw("AnioCursada")) = Year(Today) Then
                        Sit = 3 '    En Curso
                        Return Sit
                    End If
                End If
            End If

        Catch ex As Exception
            ' The error is only shown; the function still returns Sit, which is 1 at that point.
            MGral.Menbox(ex.Message)
        End Try

        Return Sit

    End Function
    ''' <summary>
    ''' Applies the same code rules as the second half of SitUnaMateUnaReqUnLeg, but only reads
    ''' correleg and never updates it, so its Final and Cursada flags must already be current.
    ''' ProcesaImpactosC and ProcesaImpactosF write them right before calling this.
    ''' </summary>
    Friend Function SitUnaMateUnLeg(ByVal wLeg As Long, ByVal wIdM As Long) As Integer
        Dim rw As DataRow
        ' 1 no definido - registro no inicializado - se asigna a modo de Error
        Dim Sit As Integer = 1
        Try
            ' The table names used here, "esta" and "faltacorre", differ from "xImpac", the table
            ' that ProcesaImpactosC and ProcesaImpactosF iterate while calling this.
            MGral.MiBool = MUpD.SelectSinGridMy("esta", "SELECT NotaDefinitiva, CursadaAprobada, CursadaVencida, AnioCursada FROM evnevia.notas WHERE LegajoNro = " & wLeg & " AND IdM = " & wIdM & "")
            If MGral.MiBool Then
                rw = MConexiones.GDataSet.Tables("esta").Rows(0)
                If Not IsDBNull(rw("NotaDefinitiva")) Then
                    If rw("NotaDefinitiva") > 3 Then
                        Sit = 7
                        Return Sit
                    End If
                End If
                If rw("CursadaAprobada") = True Then
                    If rw("CursadaVencida") = True Then
                        Sit = 8  ' Definitivamente con Cursada Vencida
                        Return Sit
                    Else
                        MGral.MiBox = MUpD.SelectValorMy("faltacorre", "SELECT IdCorreLeg FROM evnevia.correleg WHERE LegajoNro= " & wLeg & " AND  IdM = " & wIdM & " AND Final <> 1")
                        If MGral.MiBox <> "Nulo" Then
                            Sit = 6 'aprobacion directa con falta de correlativas
                            Return Sit
                        Else
                            Sit = 5     ' Definitiva
                            Return Sit
                        End If
                    End If
                End If
                ' NUEVO 23/11/2016
                MGral.MiBox = MUpD.SelectValorMy("faltacorre", "SELECT IdCorreLeg FROM evnevia.correleg WHERE LegajoNro= " & wLeg & " AND IdM = " & wIdM & " AND Cursada <> 1")
                If MGral.MiBox <> "Nulo" Then
                    Sit = 1
                    Return Sit
                Else
                    If IsDBNull(rw("AnioCursada")) Then
                        Sit = 2 '    Inscripta para Cursar
                        Return Sit
                    ElseIf CLng(rw("AnioCursada")) = 0 Then
                        Sit = 2 '    Inscripta para Cursar
                        Return Sit
                    ElseIf CLng(rw("AnioCursada")) < Year(Today) Then
                        Sit = 4 '    Con Cursada Vencida
                        Return Sit
                    ElseIf CLng(rw("AnioCursada")) = Year(Today) Then
                        Sit = 3 '    En Curso
                        Return Sit
                    End If
                End If
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

        ' Reached with 1 on a failed select, a future AnioCursada or a caught exception.
        Return Sit

    End Function
    ''' <summary>
    ''' Propagates a cursada result for subject yIdM. First yCursada (1 approved, 0 not) goes into
    ''' every correleg row where yIdM is a requirement of this student. Then the code of each
    ''' subject that lists yIdM as a requirement is recomputed and stored. The order matters because
    ''' SitUnaMateUnLeg reads the Cursada flags just written.
    ''' </summary>
    Friend Sub ProcesaImpactosC(ByVal yCursada As Integer, ByVal yIdM As Long, ByVal yLeg As Long, ByVal ConVoyPor As Boolean)
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.correleg", "Cursada=" & yCursada & "", "WHERE LegajoNro= " & yLeg & " AND IdMReq=" & yIdM & "")
            ' Dependent subjects come from correlativas; materias only adds AnioAca for the log
            ' arrays.
            MGral.MiBool = MUpD.SelectSinGridMy("xImpac", "SELECT correlativas.IdM, materias.AnioAca FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM=correlativas.IdM WHERE correlativas.IdMReq = " & yIdM & "")
            For Each rw As DataRow In MConexiones.GDataSet.Tables("xImpac").Rows
                ' With ConVoyPor, each recomputed subject is also logged at the incremented
                ' MGral.VoyPor. The counter is not reset here, so successive calls append after
                ' one another.
                If ConVoyPor Then
                    MGral.VoyPor += 1
                    MAritmetico.K = SitUnaMateUnLeg(yLeg, rw("IdM"))
                    MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion = " & MAritmetico.K & "", "WHERE LegajoNro=" & yLeg & " AND IdM = " & rw("IdM") & "")
                    Modificada(MGral.VoyPor) = rw("IdM")
                    CambiaA(MGral.VoyPor) = MAritmetico.K
                    AnioMate(MGral.VoyPor) = rw("AnioAca")
                Else
                    ' Without logging, only notas.Situacion of the dependent subject is written.
                    MAritmetico.K = SitUnaMateUnLeg(yLeg, rw("IdM"))
                    MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion = " & MAritmetico.K & "", "WHERE LegajoNro=" & yLeg & " AND IdM = " & rw("IdM") & "")
                End If
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Final counterpart of ProcesaImpactosC: the Final and Cursada flags are written together, and
    ''' the same pass over dependent subjects follows.
    ''' </summary>
    Friend Sub ProcesaImpactosF(ByVal yFinal As Integer, ByVal yIdM As Long, ByVal yLeg As Long, ByVal ConVoyPor As Boolean)
        Dim xCursada As Integer
        Try
            ' Cursada follows the final: yFinal = 1 writes Final=1 and Cursada=1, while yFinal = 0
            ' writes Final=0 and Cursada=0. A failed final therefore also clears the requirement's
            ' cursada flag for dependents.
            xCursada = 0
            If yFinal = 1 Then
                xCursada = 1
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.correleg", "Final=" & yFinal & ",Cursada=" & xCursada & "", "WHERE LegajoNro= " & yLeg & " AND IdMReq=" & yIdM & "")
            ' Runs after the flag update so that SitUnaMateUnLeg sees the new Final and Cursada
            ' values.
            MGral.MiBool = MUpD.SelectSinGridMy("xImpac", "SELECT correlativas.IdM, materias.AnioAca FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM=correlativas.IdM WHERE correlativas.IdMReq = " & yIdM & "")
            For Each rw As DataRow In MConexiones.GDataSet.Tables("xImpac").Rows
                If ConVoyPor Then
                    MGral.VoyPor += 1
                    MAritmetico.K = SitUnaMateUnLeg(yLeg, rw("IdM"))
                    MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion = " & MAritmetico.K & "", "WHERE LegajoNro=" & yLeg & " AND IdM = " & rw("IdM") & "")
                    Modificada(MGral.VoyPor) = rw("IdM")
                    CambiaA(MGral.VoyPor) = MAritmetico.K
                    AnioMate(MGral.VoyPor) = rw("AnioAca")
                Else
                    MAritmetico.K = SitUnaMateUnLeg(yLeg, rw("IdM"))
                    MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion = " & MAritmetico.K & "", "WHERE LegajoNro=" & yLeg & " AND IdM = " & rw("IdM") & "")
                End If
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Batch version for a grid of students graded in subject xIdMCalificada. Each row whose Modif
    ''' cell is 1 goes to ProcesaImpactosC when CoF is "C", and to ProcesaImpactosF for any other
    ''' CoF, without logging. The whole grid pass repeats once per row of the "QQQ" table, which
    ''' ProcePaDelanteCAprobVariosLegajos and ProcePaDelanteFAprobVariosLegajos fill. With no rows
    ''' there, nothing is processed.
    ''' </summary>
    Friend Sub ProcesaImpactosVariosLegajos(ByVal xIdMCalificada As Long, ByVal xyGrid As System.Windows.Forms.DataGridView, ByVal CoF As String)
        Dim VoyPor As Long
        Dim xSit As Integer
        Try
            VoyPor = 0
            For Each rw As DataRow In MConexiones.GDataSet.Tables("QQQ").Rows
                With xyGrid
                    For Id As Long = 0 To .Rows.Count - 1
                        VoyPor = 0
                        If .Rows(Id).Cells("Modif").Value = 1 Then
                            VoyPor += 1
                            xSit = 0
                            ' xSit is 1 only when CursadaAprobada is True in cursada mode, or
                            ' FinalNota is above 3 in final mode. For example, FinalNota 4 gives 1
                            ' and FinalNota 3 gives 0.
                            If CoF = "C" Then
                                If .Rows(Id).Cells("CursadaAprobada").Value = True Then
                                    xSit = 1
                                End If
                                ' The grid's LegajoNro cell identifies the student whose correleg
                                ' and notas rows are updated.
                                ProcesaImpactosC(xSit, xIdMCalificada, .Rows(Id).Cells("LegajoNro").Value, False)
                            Else
                                If .Rows(Id).Cells("FinalNota").Value > 3 Then
                                    xSit = 1
                                End If
                                ProcesaImpactosF(xSit, xIdMCalificada, .Rows(Id).Cells("LegajoNro").Value, False)
                            End If
                        End If
                    Next
                End With
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same grid pass, repeated over "QQQ", as ProcesaImpactosVariosLegajos. Each modified student
    ''' is recomputed through ProcesaImpactos, which counts the requirements that are met instead of
    ''' reading correleg flags.
    ''' </summary>
    Friend Sub ProcesaImpactosVariosLegajosAnterior(ByVal xIdMCalificada As Long, ByVal xyGrid As System.Windows.Forms.DataGridView)
        Dim VoyPor As Long
        Try
            VoyPor = 0
            For Each rw As DataRow In MConexiones.GDataSet.Tables("QQQ").Rows
                With xyGrid
                    For Id As Long = 0 To .Rows.Count - 1
                        VoyPor = 0
                        If .Rows(Id).Cells("Modif").Value = 1 Then
                            VoyPor += 1
                            MAritmetico.K = .Rows(Id).Cells("LegajoNro").Value
                            ProcesaImpactos(xIdMCalificada, MAritmetico.K)
                        End If
                    Next
                End With
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    'Para ProcesarlosImpactos
    Friend Sub ProcesaImpactos(ByVal xIdMCalificada As Long, ByVal xLegajoNroCalificado As Long)
        ' For each subject that requires xIdMCalificada, counts the requirements this student has:
        ' K1 counts all of them, VariaNota those with a final above 3, and wActivAnt those with a
        ' final above 3 or an approved cursada. Each subject's three counts go to
        ' ActualizaEnImpacto.
        Try
            Dim VariaNota As Integer
            Dim wActivAnt As Integer
            Dim xIdMaterActual As Long
            Dim ListaSalto As Boolean
            Dim K1 As Integer
            Dim Tot1 As Integer

            Tot1 = 0
            VariaNota = 0
            wActivAnt = 0
            xIdMaterActual = 0
            ListaSalto = False
            K1 = 0
            ' The self-join lists every requirement of each dependent subject, and notas adds the
            ' student's grades for it. Filtering notas.LegajoNro in WHERE drops requirements with
            ' no notas row for this student, so they are not counted in K1. ORDER BY keeps each
            ' subject's rows together, which the control break below relies on.
            MGral.MiBool = MUpD.SelectSinGridMy("xImpac", "SELECT correlativas.IdM, correlativas.IdMReq, correlativas_1.IdMReq, notas.IdCursante, notas.LegajoNro, notas.NotaDefinitiva, notas.CursadaAprobada FROM (evnevia.correlativas LEFT JOIN evnevia.correlativas AS correlativas_1 ON correlativas.IdM = correlativas_1.IdM) LEFT JOIN evnevia.notas ON correlativas_1.IdMReq = notas.IdM WHERE correlativas.IdMReq = " & xIdMCalificada & " AND notas.LegajoNro = " & xLegajoNroCalificado & " ORDER BY correlativas.IdM")
            If MGral.MiBool Then
                If MConexiones.GDataSet.Tables("xImpac").Rows.Count > 0 Then
                    Tot1 = MConexiones.GDataSet.Tables("xImpac").Rows.Count
                    MGral.VoyPor = 0
                    For Each rw As DataRow In MConexiones.GDataSet.Tables("xImpac").Rows
                        MGral.VoyPor += 1
                        ' Control break: a new IdM flushes the previous subject's counts and
                        ' restarts them with K1 = 1 for the current row. xIdMaterActual = 0 means
                        ' no subject yet, so the first row flushes nothing.
                        If rw("IdM") <> xIdMaterActual Then
                            If xIdMaterActual <> 0 Then
                                ActualizaEnImpacto(xLegajoNroCalificado, xIdMaterActual, K1, VariaNota, wActivAnt)
                            End If
                            xIdMaterActual = rw("IdM")
                            VariaNota = 0
                            wActivAnt = 0
                            K1 = 1
                        Else
                            K1 += 1
                        End If
                        ListaSalto = False
                        ' A final above 3 counts in both counters. Otherwise, for a failed or NULL
                        ' final, an approved cursada counts only in wActivAnt. Example for one
                        ' subject whose requirements are graded 7, graded 2 with cursada approved,
                        ' and NULL without cursada: K1=3, VariaNota=1, wActivAnt=2.
                        If Not IsDBNull(rw("NotaDefinitiva")) Then
                            If rw("NotaDefinitiva") > 3 Then
                                VariaNota = VariaNota + 1
                                wActivAnt = wActivAnt + 1
                            Else
                                ListaSalto = True
                            End If
                        Else
                            ListaSalto = True
                        End If
                        If ListaSalto Then
                            If Not IsDBNull(rw("CursadaAprobada")) Then
                                If rw("CursadaAprobada") = True Then
                                    wActivAnt = wActivAnt + 1
                                End If
                            End If
                        End If
                        ' The last row has no following subject change, so it flushes its own
                        ' subject. MGral.VoyPor, reset to 0 above, is the row counter compared
                        ' against Tot1.
                        If MGral.VoyPor = Tot1 Then ActualizaEnImpacto(xLegajoNroCalificado, rw("IdM"), K1, VariaNota, wActivAnt)
                    Next
                End If
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes Situacion and the counters QMReqAprob and QMReqCAprob for one student and subject. It
    ''' receives yReq requirements in total, yReqFAprob with an approved final and yReqCAprob with
    ''' an approved final or cursada. The row's own grade and cursada decide first, then whether all
    ''' requirements meet the level the state needs: all finals for 5 or 8, all cursadas for 2, 3 or
    ''' 4. When they do, both counters are copied from the stored QMReq.
    ''' </summary>
    Friend Sub ActualizaEnImpacto(ByVal yLeg As Long, ByVal yIdM As Long, ByVal yReq As Integer, ByVal yReqFAprob As Integer, ByVal yReqCAprob As Integer)
        Dim DTD As DataRow
        Dim xCursadaAprobada As Integer
        Dim xCursadaVencida As Integer
        Try
            ' Only the first matching notas row is read, and every update below targets that row
            ' through its IdCursante.
            MGral.MiBool = MUpD.SelectSinGridMy("LegEnImpac", "SELECT IdCursante,NotaDefinitiva, CursadaAprobada, CursadaVencida, AnioCursada FROM evnevia.notas WHERE LegajoNro = " & yLeg & " AND IdM = " & yIdM & "")
            If MGral.MiBool Then
                DTD = MConexiones.GDataSet.Tables("LegEnImpac").Rows(0)

                ' A passed final forces 7 and marks the cursada approved, definitive and not
                ' expired, whatever the requirement counts are.
                If Not IsDBNull(DTD("NotaDefinitiva")) AndAlso DTD("NotaDefinitiva") > 3 Then
                    MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=QMReq,QMReqCAprob=QMReq,Situacion = 7,CursadaAprobada=1,CursadaVencida=0,CursadaAprobDefi=1", "WHERE notas.IdCursante = " & DTD("IdCursante") & "")
                    Exit Sub
                End If
                If IsDBNull(DTD("CursadaAprobada")) Then
                    xCursadaAprobada = 0
                Else
                    If DTD("CursadaAprobada") = True Then
                        xCursadaAprobada = 1
                    Else
                        xCursadaAprobada = 0
                    End If
                End If
                ' A NULL CursadaAprobada counts as not approved, and the 0/1 integer is used
                ' directly as the condition.
                If xCursadaAprobada Then
                    ' All requirements have an approved final: 8 if the cursada is marked vencida,
                    ' else 5. Example: with yReq=3 and yReqFAprob=3 the result is 5, while
                    ' yReqFAprob=2 leads to 6 and stores 2 and the given yReqCAprob.
                    If yReq = yReqFAprob Then
                        If IsDBNull(DTD("CursadaVencida")) Then
                            xCursadaVencida = 0
                        Else
                            If DTD("CursadaVencida") = True Then
                                xCursadaVencida = 1
                            Else
                                xCursadaVencida = 0
                            End If
                        End If
                        If xCursadaVencida Then
                            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=QMReq,QMReqCAprob=QMReq,Situacion = 8,CursadaAprobDefi=0", "WHERE notas.IdCursante = " & DTD("IdCursante") & "")
                        Else
                            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=QMReq,QMReqCAprob=QMReq,Situacion = 5,CursadaAprobDefi=0,CursadaVencida=0", "WHERE notas.IdCursante = " & DTD("IdCursante") & "")
                        End If

                    Else
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=" & yReqFAprob & ",QMReqCAprob=" & yReqCAprob & ",Situacion = 6,CursadaAprobDefi=0,CursadaVencida=0", "WHERE notas.IdCursante = " & DTD("IdCursante") & "")
                    End If
                Else 'cursada aprobada false
                    ' Without an approved cursada, the course year is used only when every
                    ' requirement has at least its cursada approved. Otherwise the code is 1 and
                    ' the year is cleared.
                    If yReq = yReqCAprob Then
                        If Not IsDBNull(DTD("AnioCursada")) Then
                            ' With Y the current year, a year from 1 to Y-1 gives 4 and Y gives 3.
                            ' Each branch exits so that the fallback to 2 below does not overwrite
                            ' it.
                            If (DTD("AnioCursada") > 0 AndAlso DTD("AnioCursada") < Year(Today)) Then
                                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=" & yReqFAprob & ",QMReqCAprob=QMReq,Situacion = 4,CursadaAprobDefi=0,CursadaVencida=0", "WHERE notas.IdCursante = " & DTD("IdCursante") & "")
                                Exit Sub
                            ElseIf DTD("AnioCursada") = Year(Today) Then
                                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=" & yReqFAprob & ",QMReqCAprob=QMReq,Situacion = 3,CursadaAprobDefi=0,CursadaVencida=0", "WHERE notas.IdCursante = " & DTD("IdCursante") & "")
                                Exit Sub
                            End If
                        End If
                        ' Reached with a NULL, zero or future AnioCursada. The year is reset to 0,
                        ' which matches the AnioCursada = 0 test that ActualizaUnLegajo uses for
                        ' code 2.
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=" & yReqFAprob & ",QMReqCAprob=QMReq,Situacion = 2,CursadaAprobDefi=0,CursadaVencida=0,AnioCursada=0", "WHERE notas.IdCursante = " & DTD("IdCursante") & "")
                    Else
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=" & yReqFAprob & ",QMReqCAprob=" & yReqCAprob & ",Situacion = 1,CursadaAprobDefi=0,CursadaVencida=0,AnioCursada=0", "WHERE notas.IdCursante = " & DTD("IdCursante") & "")
                    End If
                End If
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each subject that requires xIdMCalificada, stores a value in each modified grid
    ''' student's notas row for that subject. The value is the CuantosMy result over the student's
    ''' requirement rows with CursadaAprobada = 1. The subject list is kept in "QQQ", which
    ''' ProcesaImpactosVariosLegajos and its Anterior variant also iterate.
    ''' </summary>
    Friend Sub ProcePaDelanteCAprobVariosLegajos(ByVal xIdMCalificada As Long, ByVal xyGrid As System.Windows.Forms.DataGridView)
        Try
            MGral.MiBool = MUpD.SelectSinGridMy("QQQ", "SELECT correlativas.IdM FROM evnevia.correlativas WHERE correlativas.IdMReq  = " & xIdMCalificada & "")
            For Each rw As DataRow In MConexiones.GDataSet.Tables("QQQ").Rows
                With xyGrid
                    For Id As Long = 0 To .Rows.Count - 1
                        MGral.VoyPor = 0
                        If .Rows(Id).Cells("Modif").Value = 1 Then
                            MGral.VoyPor += 1
                            MAritmetico.K = .Rows(Id).Cells("LegajoNro").Value
                            ' The HAVING clause keeps only the group of the dependent subject
                            ' rw("IdM"). The INNER JOIN means only requirements the student has a
                            ' notas row for can match.
                            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqCAprob=" & MUpD.CuantosMy("evnevia.correlativas INNER JOIN evnevia.notas ON correlativas.IdMReq = notas.IdM", "notas.IdCursante", "WHERE notas.LegajoNro = " & MAritmetico.K & " And notas.CursadaAprobada = 1 GROUP BY correlativas.IdM HAVING correlativas.IdM = " & rw("IdM") & "") & "", "WHERE LegajoNro =" & MAritmetico.K & " AND IdM=" & rw("IdM") & "")
                        End If
                    Next
                End With
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same purpose as ProcesaImpactos, built from nested selects on "xImpac", "xReq" and
    ''' "xSitReq", while ActualizaEnImpacto uses "LegEnImpac", so no level refills a table an outer
    ''' loop iterates. The total ReqFCAprob is the number of correlativas rows, so a requirement
    ''' without a notas row still counts in the total but never as approved.
    ''' </summary>
    Friend Sub ProcesaImpactos3Select(ByVal xIdMCalificada As Long, ByVal xLegajoNroCalificado As Long)
        Dim ReqFCAprob As Integer
        Dim ReqCAprob As Integer
        Dim CantReqFCapro As Integer
        Dim IsAplaz As Boolean
        Dim rw1, rw2, rwXX As DataRow

        Try

            ReqFCAprob = 0
            CantReqFCapro = 0

            ReqCAprob = 0
            IsAplaz = False

            MGral.MiBool = MUpD.SelectSinGridMy("xImpac", "SELECT correlativas.IdM FROM evnevia.correlativas WHERE correlativas.IdMReq  = " & xIdMCalificada & "")
            If MGral.MiBool Then
                If MConexiones.GDataSet.Tables("xImpac").Rows.Count > 0 Then
                    For Each rw1 In MConexiones.GDataSet.Tables("xImpac").Rows
                        ReqFCAprob = 0
                        CantReqFCapro = 0
                        ReqCAprob = 0

                        MGral.MiBool = MUpD.SelectSinGridMy("xReq", "SELECT correlativas.IdMReq FROM evnevia.correlativas WHERE correlativas.IdM  = " & rw1("IdM") & "")
                        If MGral.MiBool Then
                            If MConexiones.GDataSet.Tables("xReq").Rows.Count > 0 Then
                                ' Total requirements of the dependent subject, counted before any
                                ' grade is read.
                                ReqFCAprob = MConexiones.GDataSet.Tables("xReq").Rows.Count
                                For Each rw2 In MConexiones.GDataSet.Tables("xReq").Rows
                                    IsAplaz = False

                                    MGral.MiBool = MUpD.SelectSinGridMy("xSitReq", "SELECT NotaDefinitiva, CursadaAprobada FROM evnevia.notas WHERE LegajoNro = " & xLegajoNroCalificado & " AND IdM = " & rw2("IdMReq") & "")
                                    If MGral.MiBool Then
                                        rwXX = MConexiones.GDataSet.Tables("xSitReq").Rows(0)
                                        If Not IsDBNull(rwXX("NotaDefinitiva")) Then
                                            ' CantReqFCapro counts finals above 3. ReqCAprob
                                            ' counts those too, plus approved cursadas whose final
                                            ' is failed or missing. Example: requirements graded
                                            ' 5, and graded 2 with cursada approved, give
                                            ' ReqFCAprob=2, CantReqFCapro=1 and ReqCAprob=2.
                                            If rwXX("NotaDefinitiva") > 3 Then
                                                CantReqFCapro += 1
                                                ReqCAprob += 1
                                            Else
                                                IsAplaz = True
                                            End If
                                        Else
                                            IsAplaz = True
                                        End If
                                        If IsAplaz Then
                                            If Not IsDBNull(rwXX("CursadaAprobada")) Then
                                                If rwXX("CursadaAprobada") = True Then
                                                    ReqCAprob += 1
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                                ' Called once per dependent subject that has at least one
                                ' requirement row; subjects whose requirement select returns
                                ' nothing are left untouched.
                                ActualizaEnImpacto(xLegajoNroCalificado, rw1("IdM"), ReqFCAprob, CantReqFCapro, ReqCAprob)
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rederives Situacion for all of the student's notas rows in SQL, using only stored columns
    ''' and the counters QMReq, QMReqAprob and QMReqCAprob, so those counters must be current. The
    ''' eight conditions exclude one another, so statement order does not change the result. A row
    ''' matching none, e.g. with a NULL in a compared column or a future AnioCursada, keeps its
    ''' previous code.
    ''' </summary>
    Friend Sub ActualizaUnLegajo(ByVal xLegajoNroCalificado As Long)
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=7", "WHERE NotaDefinitiva > 3 AND LegajoNro =" & xLegajoNroCalificado & "")
            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=8", "WHERE LegajoNro =" & xLegajoNroCalificado & " AND NotaDefinitiva < 4 AND CursadaAprobada = 1 AND CursadaVencida=1")
            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=6", "WHERE LegajoNro =" & xLegajoNroCalificado & " AND NotaDefinitiva < 4 AND CursadaAprobada = 1 AND CursadaVencida<>1 AND QMReq > QMReqAprob")
            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=5", "WHERE LegajoNro =" & xLegajoNroCalificado & " AND NotaDefinitiva < 4 AND CursadaAprobada = 1 AND CursadaVencida<>1 AND QMReq = QMReqAprob")
            ' Code 4 needs a year from 1 to Y-1 and code 2 a year of exactly 0, with Y the current
            ' year. A NULL year is not treated as 0 here, unlike in SitUnaMateUnLeg.
            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=4", "WHERE LegajoNro =" & xLegajoNroCalificado & " AND NotaDefinitiva < 4 AND CursadaAprobada <> 1 AND QMReq = QMReqCAprob AND AnioCursada>0 AND AnioCursada<" & Year(Today) & "")
            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=3", "WHERE LegajoNro =" & xLegajoNroCalificado & " AND NotaDefinitiva < 4 AND CursadaAprobada <> 1 AND QMReq = QMReqCAprob AND AnioCursada=" & Year(Today) & "")
            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=2", "WHERE LegajoNro =" & xLegajoNroCalificado & " AND NotaDefinitiva < 4 AND CursadaAprobada <> 1 AND QMReq = QMReqCAprob AND AnioCursada = 0")
            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=1", "WHERE LegajoNro =" & xLegajoNroCalificado & " AND NotaDefinitiva < 4 AND CursadaAprobada <> 1 AND QMReq > QMReqCAprob")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds subject xIdM to every student in evnevia.alumnos with that IdC. Each notas row gets
    ''' only LegajoNro, IdC and IdM; the other columns take the table defaults, and no correleg rows
    ''' are created.
    ''' </summary>
    Friend Sub CargaNewMatXAlumno(ByVal xIdC As Long, ByVal xIdM As Long)
        Try
            MGral.MiBool = MUpD.MandaCommand("xxx", "INSERT INTO evnevia.notas (LegajoNro,IdC,IdM) SELECT LegajoNro, " & xIdC & " AS IdC, " & xIdM & " AS IdM FROM evnevia.alumnos WHERE alumnos.IdC = " & xIdC & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Creates a new student's rows for every subject with materias.IdC = xIdC. First-year subjects
    ''' start as 2 with AnioCursada = MEvnevia.CohorteIngreso. Later-year subjects start as 2
    ''' without correlativas and as 1 with them. A correleg row is copied from each correlativas row
    ''' of that IdC. First-year subjects also get a convalidated 'Regular' reinscripcionanual entry
    ''' stamped with today's date and MUsuarios.UserCompleto.
    ''' </summary>
    Friend Function CreaNotasIngresante(ByVal xIdC As Long, ByVal xLegajo As Long, ByVal xDiv As String) As Boolean
        Dim Todo As Boolean = False
        Try
            ' Cuatri1Aprob and Cuatri2Aprob start as 'SC', and the division text passes through
            ' SqlTexto.
            MGral.MiBool = MUpD.MandaCommand("anio1", "INSERT INTO evnevia.notas ( Situacion, IdC, LegajoNro, IdM, Cuatri1Aprob, Cuatri2Aprob, AnioCursada, Division ) SELECT 2 AS Sit, materias.IdC, " & xLegajo & " AS Legajo, materias.IdM, 'SC' AS C1A, 'SC' AS C2A, " & MEvnevia.CohorteIngreso & " AS ACursa, '" & SqlTexto(xDiv) & "' AS Division FROM evnevia.materias WHERE materias.IdC = " & xIdC & " AND materias.AnioAca=1")
            ' After the LEFT JOIN, MAX(correlativas.IdCorre) is NULL only for a subject with no
            ' correlativas row. That is what splits code 2 here from code 1 in the next insert.
            MGral.MiBool = MUpD.MandaCommand("anioMayor1SinCorre", "INSERT INTO evnevia.notas ( Situacion, IdC, LegajoNro, IdM, Cuatri1Aprob, Cuatri2Aprob, Division ) SELECT 2 AS Sit, materias.IdC, " & xLegajo & " AS Legajo, materias.IdM, 'SC' AS C1A, 'SC' AS C2A, '" & SqlTexto(xDiv) & "' AS Division FROM evnevia.materias LEFT JOIN evnevia.correlativas ON materias.IdM = correlativas.IdM GROUP BY materias.IdC, materias.IdM, materias.AnioAca HAVING materias.IdC=" & xIdC & " AND materias.AnioAca>1 AND MAX(correlativas.IdCorre) IS NULL")
            MGral.MiBool = MUpD.MandaCommand("anioMayor1ConCorre", "INSERT INTO evnevia.notas ( Situacion, IdC, LegajoNro, IdM, Cuatri1Aprob, Cuatri2Aprob, Division ) SELECT 1 AS Sit, materias.IdC, " & xLegajo & " AS Legajo, materias.IdM, 'SC' AS C1A, 'SC' AS C2A, '" & SqlTexto(xDiv) & "' AS Division FROM evnevia.materias LEFT JOIN evnevia.correlativas ON materias.IdM = correlativas.IdM GROUP BY materias.IdC, materias.IdM, materias.AnioAca HAVING materias.IdC=" & xIdC & " AND materias.AnioAca>1 AND MAX(correlativas.IdCorre) IS NOT NULL")
            ' Cursada and Final are not set, so each new correleg row starts with the table
            ' defaults.
            MGral.MiBool = MUpD.MandaCommand("ACorreLeg", "INSERT INTO evnevia.correleg ( IdC, LegajoNro, IdM, IdMReq ) SELECT correlativas.IdC, " & xLegajo & " AS Legajo, correlativas.IdM, correlativas.IdMReq FROM evnevia.correlativas WHERE correlativas.IdC=" & xIdC & "")

            MGral.MiBool = MUpD.MandaCommand("Reinsanio1", "INSERT INTO evnevia.reinscripcionanual (AnioLec,IdC,LegajoNro,IdM,Condicion,Fecha,Convalidada,Denegada,Observada,Usuario,FechaUser,Division) SELECT " & MEvnevia.CohorteIngreso & " AS AnioLec, materias.IdC," & xLegajo & " AS LegajoNro, materias.IdM, 'Regular' AS Condicion,'" & MFechas.QuitaHora(MFechas.FechaL(Today)) & "' AS Fecha,1 AS Conva,0 AS Dene, 0 AS Obser, '" & SqlTexto(MUsuarios.UserCompleto) & "' AS User,'" & MFechas.QuitaHora(MFechas.FechaL(Today)) & "' AS FeUser,'" & SqlTexto(xDiv) & "' AS Division FROM evnevia.materias WHERE materias.IdC = " & xIdC & " AND materias.AnioAca=1")
            Todo = True
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
        Return Todo
    End Function
    ''' <summary>
    ''' Same first four inserts as CreaNotasIngresante, but without AnioCursada, Division or a
    ''' reinscripcionanual entry. First-year rows therefore start as 2 with the course year left at
    ''' the table default, and True means only that no exception occurred.
    ''' </summary>
    Friend Function CreaNotasAlumno(ByVal xIdC As Long, ByVal xLegajo As Long) As Boolean
        Dim Todo As Boolean = False
        Try
            MGral.MiBool = MUpD.MandaCommand("anio1", "INSERT INTO evnevia.notas ( Situacion, IdC, LegajoNro, IdM, Cuatri1Aprob, Cuatri2Aprob ) SELECT 2 AS Sit, materias.IdC, " & xLegajo & " AS Legajo, materias.IdM, 'SC' AS C1A, 'SC' AS C2A FROM evnevia.materias WHERE materias.IdC = " & xIdC & " AND materias.AnioAca=1")
            MGral.MiBool = MUpD.MandaCommand("anioMayor1SinCorre", "INSERT INTO evnevia.notas ( Situacion, IdC, LegajoNro, IdM, Cuatri1Aprob, Cuatri2Aprob ) SELECT 2 AS Sit, materias.IdC, " & xLegajo & " AS Legajo, materias.IdM, 'SC' AS C1A, 'SC' AS C2A FROM evnevia.materias LEFT JOIN evnevia.correlativas ON materias.IdM = correlativas.IdM GROUP BY materias.IdC, materias.IdM, materias.AnioAca HAVING materias.IdC=" & xIdC & " AND materias.AnioAca>1 AND MAX(correlativas.IdCorre) IS NULL")
            MGral.MiBool = MUpD.MandaCommand("anioMayor1ConCorre", "INSERT INTO evnevia.notas ( Situacion, IdC, LegajoNro, IdM, Cuatri1Aprob, Cuatri2Aprob ) SELECT 1 AS Sit, materias.IdC, " & xLegajo & " AS Legajo, materias.IdM, 'SC' AS C1A, 'SC' AS C2A FROM evnevia.materias LEFT JOIN evnevia.correlativas ON materias.IdM = correlativas.IdM GROUP BY materias.IdC, materias.IdM, materias.AnioAca HAVING materias.IdC=" & xIdC & " AND materias.AnioAca>1 AND MAX(correlativas.IdCorre) IS NOT NULL")
            MGral.MiBool = MUpD.MandaCommand("ACorreLeg", "INSERT INTO evnevia.correleg ( IdC, LegajoNro, IdM, IdMReq ) SELECT correlativas.IdC, " & xLegajo & " AS Legajo, correlativas.IdM, correlativas.IdMReq FROM evnevia.correlativas WHERE correlativas.IdC=" & xIdC & "")
            Todo = True
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
        Return Todo
    End Function

    ''' <summary>
    ''' Single-student form of ProcePaDelanteCAprobVariosLegajos. For each subject requiring
    ''' xIdMCalificada, QMReqCAprob in the student's row becomes the CuantosMy result over that
    ''' subject's requirements with CursadaAprobada = 1.
    ''' </summary>
    Friend Sub ProcePaDelanteCAprob(ByVal xIdMCalificada As Long, ByVal xLegajoNroCalificado As Long)
        Try
            MGral.MiBool = MUpD.SelectSinGridMy("QQQ", "SELECT correlativas.IdM FROM evnevia.correlativas WHERE correlativas.IdMReq  = " & xIdMCalificada & "")
            For Each rw As DataRow In MConexiones.GDataSet.Tables("QQQ").Rows
                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqCAprob=" & MUpD.CuantosMy("evnevia.correlativas INNER JOIN evnevia.notas ON correlativas.IdMReq = notas.IdM", "notas.IdCursante", "WHERE notas.LegajoNro = " & xLegajoNroCalificado & " And notas.CursadaAprobada = 1 GROUP BY correlativas.IdM HAVING correlativas.IdM = " & rw("IdM") & "") & "", "WHERE LegajoNro =" & xLegajoNroCalificado & " AND IdM=" & rw("IdM") & "")
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets QMReqAprob the same way, but picks requirements by Situacion = 7 rather than by grade.
    ''' The requirement's own Situacion must already be updated for a new final to be counted.
    ''' </summary>
    Friend Sub ProcePaDelanteFAprob(ByVal xIdMCalificada As Long, ByVal xLegajoNroCalificado As Long)
        Try
            MGral.MiBool = MUpD.SelectSinGridMy("QQQ", "SELECT correlativas.IdM FROM evnevia.correlativas WHERE correlativas.IdMReq  = " & xIdMCalificada & "")
            For Each rw As DataRow In MConexiones.GDataSet.Tables("QQQ").Rows
                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=" & MUpD.CuantosMy("evnevia.correlativas INNER JOIN evnevia.notas ON correlativas.IdMReq = notas.IdM", "notas.IdCursante", "WHERE notas.LegajoNro = " & xLegajoNroCalificado & " And notas.Situacion = 7 GROUP BY correlativas.IdM HAVING correlativas.IdM = " & rw("IdM") & "") & "", "WHERE LegajoNro =" & xLegajoNroCalificado & " AND IdM=" & rw("IdM") & "")
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Grid form of ProcePaDelanteFAprob, applied to each row whose Modif cell is 1 for every
    ''' subject listed in "QQQ".
    ''' </summary>
    Friend Sub ProcePaDelanteFAprobVariosLegajos(ByVal xIdMCalificada As Long, ByVal xyGrid As System.Windows.Forms.DataGridView)
        Try
            MGral.MiBool = MUpD.SelectSinGridMy("QQQ", "SELECT correlativas.IdM FROM evnevia.correlativas WHERE correlativas.IdMReq  = " & xIdMCalificada & "")
            For Each rw As DataRow In MConexiones.GDataSet.Tables("QQQ").Rows
                With xyGrid
                    For Id As Long = 0 To .Rows.Count - 1
                        MGral.VoyPor = 0
                        If .Rows(Id).Cells("Modif").Value = 1 Then
                            MGral.VoyPor += 1
                            MAritmetico.K = .Rows(Id).Cells("LegajoNro").Value
                            MGral.MiBool = MUpD.UpWGral("evnevia.notas", "QMReqAprob=" & MUpD.CuantosMy("evnevia.correlativas INNER JOIN evnevia.notas ON correlativas.IdMReq = notas.IdM", "notas.IdCursante", "WHERE notas.LegajoNro = " & MAritmetico.K & " And notas.Situacion = 7 GROUP BY correlativas.IdM HAVING correlativas.IdM = " & rw("IdM") & "") & "", "WHERE LegajoNro =" & MAritmetico.K & " AND IdM=" & rw("IdM") & "")
                        End If
                    Next
                End With
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every notas row with AnioCursada before 2012 (a NULL year does not match) and leaves
    ''' the row count in MGral.ZSelec.
    ''' </summary>
    Friend Sub AnioCursadaCheqGral()
        Dim IsCursada As String
        Dim IsCuatr2 As String
        Dim CursadaAprobada As Long
        Dim rw As DataRow

        Dim FinaFe As String

        Dim xLegajo, xIdC, xIdM, xNota, xFinal As Long

        Try
            MGral.MiBool = MUpD.SelectSinGridMy("anioc", "SELECT LegajoNro, IdC, IdM, NotaDefinitiva, FinalNota, FinalFecha, CursadaAprobada, Cuatri1Aprob, Cuatri2Aprob FROM evnevia.notas WHERE AnioCursada<2012")
            If MGral.MiBool Then
                MGral.ZSelec = MConexiones.GDataSet.Tables("anioc").Rows.Count
                For Each rw In MConexiones.GDataSet.Tables("anioc").Rows
                    xLegajo = rw("LegajoNro")
                    xIdC = rw("IdC")
                    xIdM = rw("IdM")
                    xNota = rw("NotaDefinitiva")
                    xFinal = rw("FinalNota")

                    FinaFe = ""
                    ' NULL FinalFecha, Cuatri1Aprob and Cuatri2Aprob become empty strings rather
                    ' than being read.
                    If Not IsDBNull(rw("FinalFecha")) Then
                        FinaFe = MFechas.FechaMyAFecha(rw("FinalFecha"))
                    End If
                    CursadaAprobada = rw("CursadaAprobada")


                    IsCursada = ""
                    If Not IsDBNull(rw("Cuatri1Aprob")) Then
                        IsCursada = rw("Cuatri1Aprob")
                    End If

                    IsCuatr2 = ""
                    If Not IsDBNull(rw("Cuatri2Aprob")) Then
                        IsCuatr2 = rw("Cuatri2Aprob")
                    End If

                Next
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same eight Situacion statements as ActualizaUnLegajo for each grid row whose Modif
    ''' cell is 1, using that row's LegajoNro. It relies in the same way on the stored counters
    ''' already being current.
    ''' </summary>
    Friend Sub ActualizaVariosLegajo(ByVal xwGrid As System.Windows.Forms.DataGridView)
        Try
            With xwGrid
                For Fila As Long = 0 To .Rows.Count - 1
                    If .Rows(Fila).Cells("Modif").Value = 1 Then
                        MAritmetico.K = .Rows(Fila).Cells("LegajoNro").Value

                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=7", "WHERE NotaDefinitiva > 3 AND LegajoNro =" & MAritmetico.K & "")
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=8", "WHERE LegajoNro =" & MAritmetico.K & " AND NotaDefinitiva < 4 AND CursadaAprobada = 1 AND CursadaVencida=1")
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=6", "WHERE LegajoNro =" & MAritmetico.K & " AND NotaDefinitiva < 4 AND CursadaAprobada = 1 AND CursadaVencida<>1 AND QMReq > QMReqAprob")
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=5", "WHERE LegajoNro =" & MAritmetico.K & " AND NotaDefinitiva < 4 AND CursadaAprobada = 1 AND CursadaVencida<>1 AND QMReq = QMReqAprob")
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=4", "WHERE LegajoNro =" & MAritmetico.K & " AND NotaDefinitiva < 4 AND CursadaAprobada <> 1 AND QMReq = QMReqCAprob AND AnioCursada>0 AND AnioCursada<" & Year(Today) & "")
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=3", "WHERE LegajoNro =" & MAritmetico.K & " AND NotaDefinitiva < 4 AND CursadaAprobada <> 1 AND QMReq = QMReqCAprob AND AnioCursada=" & Year(Today) & "")
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=2", "WHERE LegajoNro =" & MAritmetico.K & " AND NotaDefinitiva < 4 AND CursadaAprobada <> 1 AND QMReq = QMReqCAprob AND AnioCursada = 0")
                        MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Situacion=1", "WHERE LegajoNro =" & MAritmetico.K & " AND NotaDefinitiva < 4 AND CursadaAprobada <> 1 AND QMReq > QMReqCAprob")

                    End If
                Next
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Tells whether a cursada from year xAnioCursada has expired; the cut-off moves at the start
    ''' of April. With Y the current year, from April a year below Y-5 is expired, and from January
    ''' to March only a year below Y-6. Example: a cursada from Y-6 counts as expired from April but
    ''' not in March.
    ''' </summary>
    Friend Function CursadaVencida(ByVal xAnioCursada As Long) As Boolean
        Dim IsVencida As Boolean = False
        Try

            If Month(Today) > 3 Then
                If xAnioCursada < (Year(Today) - 5) Then
                    IsVencida = True
                End If
            Else
                If xAnioCursada < (Year(Today) - 6) Then
                    IsVencida = True
                End If
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

        Return IsVencida

    End Function

End Module
