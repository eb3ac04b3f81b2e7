' Validates grades typed into the final-exam and "otros" boxes, and the accreditation type picked
' in CBOtrosTipo, then writes them to evnevia.notas through CambiaNotaDefinitiva or
' ModificaCursada. A rejected entry puts back whatever the box's Tag holds. Each writer clears the
' Modificada/CambiaA arrays and stores the recalculated situation of the current subject in slot 0
' with VoyPor = 0. It then calls ProcesaImpactosF or ProcesaImpactosC, and CambiaColorYSituacion
' repaints the matching grid rows. NoJodas is raised around changes the code makes itself, so the
' combo handler, which returns early while it is True, ignores them.
Imports MySql.Data.MySqlClient
Imports MEvnevia
Imports MFechas
Imports MGral
Imports MSQL
Partial Public Class FAlumnosNotasLMatriz
    Inherits System.Windows.Forms.Form

    Private Sub TxFinalNota_KeyDown(sender As Object, e As KeyEventArgs) Handles TxFinalNota.KeyDown

        Dim wSituacion As Integer

        Try
            If e.KeyCode = Keys.Enter Then
                ' Marks the Enter key as handled so the textbox does not process it further.
                e.SuppressKeyPress = True
                wSituacion = CodSituacion
                If IsNumeric(TxFinalNota.Text) = False Then
                    NoNum()
                    NoJodas = True
                    TxFinalNota.Text = TxFinalNota.Tag
                    NoJodas = False
                    Exit Sub
                Else
                    ' IsNumeric accepts decimals and CInt rounds them, so "10.4" passes as 10
                    ' while "10.6" becomes 11 and is rejected.
                    If CInt(TxFinalNota.Text) > 10 Or CInt(TxFinalNota.Text) < 0 Then
                        Menbox("Valores permitidos de 0 a 10")
                        NoJodas = True
                        TxFinalNota.Text = TxFinalNota.Tag
                        NoJodas = False
                        Exit Sub
                    Else
                        NoJodas = True
                        ' Rewrites the box with the rounded integer, e.g. "7.5" becomes 8, so the
                        ' text matches what gets saved.
                        TxFinalNota.Text = CInt(TxFinalNota.Text)
                        NoJodas = False
                    End If
                End If
                ' Only a passing final (4 to 10) carries over as the definitive grade, so 4 gives
                ' 4 but 3 gives 0.
                If CInt(TxFinalNota.Text) > 3 Then TxNotaDefinitiva.Text = CInt(TxFinalNota.Text) Else TxNotaDefinitiva.Text = 0
                ' With no approval type and a zero "otros" grade, a definitive grade of 0 with a
                ' nonzero final lands in CambiaNotaDefinitiva's partial branch, and a final of 0
                ' resets the row.
                CambiaNotaDefinitiva(CInt(TxFinalNota.Text), CInt(TxNotaDefinitiva.Text), "", 0, LegajoNro, MEvnevia.IdM)
                TxAnioCursada.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub TxOtrosNota_KeyDown(sender As Object, e As KeyEventArgs) Handles TxOtrosNota.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                If IsNumeric(TxOtrosNota.Text) = False Then
                    NoNum()
                    NoJodas = True
                    TxOtrosNota.Text = TxOtrosNota.Tag
                    NoJodas = False
                    Exit Sub
                Else
                    ' This path records approval by other means, so only passing grades 4 to 10
                    ' are accepted.
                    If CInt(TxOtrosNota.Text) > 10 Or CInt(TxOtrosNota.Text) < 4 Then
                        Menbox("Valores permitidos de 4 a 10")
                        NoJodas = True
                        TxOtrosNota.Text = TxOtrosNota.Tag
                        NoJodas = False
                        Exit Sub
                    Else
                        ' With no type chosen, the grade is only tidied on screen and not saved;
                        ' choosing a type in CBOtrosTipo performs the save.
                        If CBOtrosTipo.Text = "" Then
                            Menbox("El valor es aceptable. Cuando haya informado el motivo de la acreditación se guardará el cambio.")
                            NoJodas = True
                            TxOtrosNota.Text = CInt(TxOtrosNota.Text)
                            NoJodas = False
                            Exit Sub
                        ElseIf TxFinalLibro.Text = "" Then
                            Menbox("El Libro no puede ser vacío.")
                            TxFinalLibro.Focus()
                            Exit Sub
                        ElseIf TxFinalFolio.Text = "" Then
                            Menbox("El Folio no puede ser vacío.")
                            TxFinalFolio.Focus()
                            Exit Sub
                        ElseIf IsDate(TxFinalFecha.Text) = False Then
                            Menbox("La fecha no es válida.")
                            TxFinalFecha.Focus()
                            Exit Sub
                        Else
                            NoJodas = True
                            TxOtrosNota.Text = CInt(TxOtrosNota.Text)
                            TxNotaDefinitiva.Text = CInt(TxOtrosNota.Text)
                            NoJodas = False
                            ' Passes 0 as the final-exam grade and the "otros" grade both as
                            ' definitive grade and as AprobadoPorNota.
                            CambiaNotaDefinitiva(0, CInt(TxOtrosNota.Text), CBOtrosTipo.Text, CInt(TxOtrosNota.Text), LegajoNro, IdM)
                            TxAnioCursada.Focus()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub CBOtrosTipo_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBOtrosTipo.SelectedValueChanged
        Try
            ' Skips changes made by code, including the CBOtrosTipo.Text = "" reset further down,
            ' which would otherwise re-enter this handler.
            If NoJodas = True Then Exit Sub
            If CBOtrosTipo.Text <> "Remover Carga Errónea" Then
                If IsNumeric(TxOtrosNota.Text) = False And Not CBOtrosTipo.Text = "Remover Carga Errónea" Then
                    Menbox("El cambio se operará al colocar la calificación.")
                    TxOtrosNota.Focus()
                    Exit Sub
                Else
                    ' Repeats the keydown checks so choosing a type cannot save an out-of-range
                    ' grade or a grade without book, folio and date.
                    If CInt(TxOtrosNota.Text) > 10 Or CInt(TxOtrosNota.Text) < 4 Then
                        Menbox("El valor de la nota no es aceptable.")
                        TxOtrosNota.Focus()
                        Exit Sub
                    ElseIf TxFinalLibro.Text = "" Then
                        Menbox("El Libro no puede ser vacío.")
                        TxFinalLibro.Focus()
                        Exit Sub
                    ElseIf TxFinalFolio.Text = "" Then
                        Menbox("El Folio no puede ser vacío.")
                        TxFinalFolio.Focus()
                        Exit Sub
                    ElseIf IsDate(TxFinalFecha.Text) = False Then
                        Menbox("La fecha no es válida.")
                        TxFinalFecha.Focus()
                        Exit Sub
                    Else
                        NoJodas = True
                        TxNotaDefinitiva.Text = CInt(TxOtrosNota.Text)
                        NoJodas = False
                        CambiaNotaDefinitiva(0, CInt(TxOtrosNota.Text), CBOtrosTipo.Text, CInt(TxOtrosNota.Text), LegajoNro, IdM)
                    End If
                End If
            Else
                ' Selecting the removal option blanks every grade and book field on screen.
                ' Writing zeros then drives CambiaNotaDefinitiva into its full-reset branch.
                NoJodas = True
                TxNotaDefinitiva.Text = 0
                TxOtrosNota.Text = 0
                CBOtrosTipo.Text = ""
                TxFinalLibro.Text = ""
                TxFinalFolio.Text = ""
                TxFinalFecha.Text = ""
                NoJodas = False
                CambiaNotaDefinitiva(0, 0, "", 0, LegajoNro, IdM)
            End If
            TxAnioCursada.Focus()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Picks one of three updates. A definitive grade above 3 stores full approval with book, folio
    ''' and date and sets wActu = 1. Zero final and zero "otros" grades clear every column and null
    ''' FinalFecha. Anything else marks the course approved with CursadaAprobDefi = 0 and leaves the
    ''' book data untouched, e.g. a final of 3 arriving with definitive 0.
    ''' </summary>
    Private Sub CambiaNotaDefinitiva(xNotaFinal As Integer, NotaDefi As Integer, xAprobadoPor As String, xAprobadoPorNota As Integer, wLeg As Long, wIdM As Long)
        Try

            Dim I As Integer
            Dim wActu As Integer

            Cursor = Cursors.WaitCursor
            ' Clears all 100 change slots so CambiaColorYSituacion only sees the single entry
            ' recorded below.
            For I = 0 To 99
                Modificada(I) = 0 : CambiaA(I) = 0
            Next
            wActu = 0
            If NotaDefi > 3 Then
                ' Text values go through MySqlHelper.EscapeString while the integers are
                ' concatenated directly into the statement.
                MiBool = UpWGral("evnevia.notas",
                        "CursadaAprobada=1,AprobadoPor='" & MySqlHelper.EscapeString(xAprobadoPor) & "', AprobadoPorNota=" & xAprobadoPorNota _
                        & ",FinalNota=" & xNotaFinal _
                        & ",NotaDefinitiva=" & NotaDefi _
                        & ",CursadaAprobDefi=1,FinalLibro='" & MySqlHelper.EscapeString(TxFinalLibro.Text) & "',FinalFolio='" & MySqlHelper.EscapeString(TxFinalFolio.Text) _
                        & "',FinalFecha='" & QuitaHora(FechaL(TxFinalFecha.Text)) & "'",
                        "WHERE LegajoNro=" & wLeg & " AND IdM = " & wIdM & "")
                wActu = 1
            Else
                If xNotaFinal = 0 And xAprobadoPorNota = 0 Then
                    MiBool = UpWGral("evnevia.notas",
                            "CursadaAprobada=0,AprobadoPor='', AprobadoPorNota=0,FinalNota=0,NotaDefinitiva=0,CursadaAprobDefi=0,FinalFecha=NULL,FinalLibro='',FinalFolio=''",
                            "WHERE LegajoNro=" & wLeg & " AND IdM = " & wIdM & "")
                Else
                    MiBool = UpWGral("evnevia.notas",
                            "CursadaAprobada=1,AprobadoPor='" & MySqlHelper.EscapeString(xAprobadoPor) & "', AprobadoPorNota=" & xAprobadoPorNota _
                            & ",FinalNota=" & xNotaFinal _
                            & ",NotaDefinitiva=" & NotaDefi _
                            & ",CursadaAprobDefi=0",
                            "WHERE LegajoNro=" & wLeg & " AND IdM = " & wIdM & "")
                End If
            End If
            ' The situation is recomputed only after the grade update above, so it reflects the
            ' new values, and is stored by a separate update.
            K = SitUnaMateUnLeg(wLeg, wIdM)
            MiBool = UpWGral("evnevia.notas", "Situacion=" & K & "",
                    "WHERE LegajoNro=" & wLeg & " AND IdM = " & wIdM & "")
            VoyPor = 0
            ' Slot 0 holds this subject's IdM, its new code and the year AnioAca, which selects
            ' the grid repainted below.
            Modificada(VoyPor) = wIdM : CambiaA(VoyPor) = K : AnioMate(VoyPor) = AnioAca
            ' wActu tells the impact routine whether a definitive approval was just written.
            ProcesaImpactosF(wActu, wIdM, wLeg, True)
            CambiaColorYSituacion()
            Cursor = Cursors.Default
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maps each term value to a status: numeric 0 gives "SC", 1 to 3 gives "D" and above 3 gives
    ''' "A". Non-numeric text is stored as the status with the term grade left at 0. E.g. Tx1 = "7"
    ''' and Tx2 = "SC" give Cuatri1 7 "A" and Cuatri2 0 "SC", so the course is not completed.
    ''' </summary>
    Private Sub ModificaCursada(ByVal Tx1 As String, ByVal Tx2 As String)
        Try

            Dim Cuatri1 As Integer
            Dim Cuatri2 As Integer
            Dim AnioCurs As Long
            Dim Anio2Cu As Integer
            Dim CursAcu1 As String
            Dim CursAcu2 As String
            Dim PorCantidad As Integer
            Dim wSituacion As Integer
            Dim I As Integer

            Cuatri1 = 0
            CursAcu1 = ""
            Cuatri2 = 0
            CursAcu2 = ""
            PorCantidad = 0
            wSituacion = CodSituacion

            If IsNumeric(Tx1) Then
                Cuatri1 = CInt(Tx1)
                If Cuatri1 = 0 Then
                    CursAcu1 = "SC"
                Else
                    If Cuatri1 > 3 Then
                        CursAcu1 = "A"
                    Else
                        CursAcu1 = "D"
                    End If
                End If
            Else
                CursAcu1 = Tx1
            End If
            If IsNumeric(Tx2) Then
                Cuatri2 = CInt(Tx2)
                If Cuatri2 = 0 Then
                    CursAcu2 = "SC"
                Else
                    If Cuatri2 > 3 Then
                        CursAcu2 = "A"
                    Else
                        CursAcu2 = "D"
                    End If
                End If
            Else
                CursAcu2 = Tx2
            End If

            ' The course counts as completed only when both terms are "A". A blank year is stored
            ' as 0 (no year).
            If CursAcu1 = "A" AndAlso CursAcu2 = "A" Then
                PorCantidad = 1
                ' A completed course with an empty year box gets year 0 both on screen and in the
                ' row.
                If IsDBNull(TxAnioCursada.Text) Or TxAnioCursada.Text = "" Then
                    NoJodas = True
                    TxAnioCursada.Text = 0
                    MiBool = UpWGral("evnevia.notas", "AnioCursada=0",
                        "WHERE LegajoNro=" & LegajoNro & " AND IdM = " & IdM & "")
                    NoJodas = False
                End If
                NoJodas = True
                ' The checkbox is set under NoJodas so the change comes only from the computed
                ' term status.
                CHCursadaAcre.Checked = True
                NoJodas = False
            Else
                NoJodas = True
                CHCursadaAcre.Checked = False
                NoJodas = False
            End If
            Cursor = Cursors.WaitCursor
            For I = 0 To 99
                Modificada(I) = 0 : CambiaA(I) = 0
            Next I
            AnioCurs = Val(TxAnioCursada.Text)

            Anio2Cu = 0
            ' The course counts as expired only for a known year more than five below AnioLec.
            ' With AnioLec = L, a year of L−6 is expired, L−5 is not, and 0 never is.
            If AnioCurs > 0 And AnioCurs < AnioLec - 5 Then Anio2Cu = 1
            ' This update and the situation update are keyed by IdCursante, unlike
            ' CambiaNotaDefinitiva, which uses LegajoNro and IdM.
            MiBool = UpWGral("evnevia.notas",
                    "Cuatri1=" & Cuatri1 & ",Cuatri1Aprob='" & MySqlHelper.EscapeString(If(CursAcu1, "")) & "',Cuatri2=" & Cuatri2 & _
                    ",Cuatri2Aprob='" & MySqlHelper.EscapeString(If(CursAcu2, "")) & "',CursadaAprobada=" & PorCantidad & ",CursadaVencida=" & Anio2Cu & "",
                    "WHERE IdCursante=" & IdCursante & "")

            K = SitUnaMateUnLeg(LegajoNro, MEvnevia.IdM)
            MiBool = UpWGral("evnevia.notas", "Situacion=" & K & "", "WHERE IdCursante=" & IdCursante & "")
            VoyPor = 0
            Modificada(VoyPor) = MEvnevia.IdM : CambiaA(VoyPor) = K : AnioMate(VoyPor) = AnioAca
            ' PorCantidad (1 only when both terms are "A") tells the impact routine whether the
            ' course was completed.
            ProcesaImpactosC(PorCantidad, MEvnevia.IdM, LegajoNro, True)
            CambiaColorYSituacion()
            Cursor = Cursors.Default
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the change slots 0 to VoyPor. AnioMate picks one of DG1 to DG4, and slots with any
    ''' other year are skipped.
    ''' </summary>
    Private Sub CambiaColorYSituacion()
        Try
            Dim K As Integer
            Dim I As Integer
            Dim wCuanto As Integer
            Dim xAMate As Long
            Dim wDG As DataGridView
            Dim cellStyle As DataGridViewCell

            wCuanto = VoyPor

            For K = 0 To wCuanto
                xAMate = AnioMate(K)
                If xAMate >= 1 And xAMate <= 4 Then
                    Select Case xAMate
                        Case 1
                            wDG = DG1
                        Case 2
                            wDG = DG2
                        Case 3
                            wDG = DG3
                        Case 4
                            wDG = DG4
                    End Select
                    For I = 0 To wDG.Rows.Count - 1
                        ' Rows are matched on IdM. The new code, its text and its enabling status
                        ' are written to Cod, Situacion and Habilitacion.
                        If wDG.Rows(I).Cells("IdM").Value = Modificada(K) Then
                            wDG.Rows(I).Cells("Cod").Value = CambiaA(K) : wDG.Rows(I).Cells("Situacion").Value = SituacionTx(CambiaA(K))
                            cellStyle = wDG.Rows(I).Cells("Habilitacion")
                            cellStyle.Value = SituacionHabilitacion(CambiaA(K))
                            ' Slot 0 is the subject being edited, so its situation text is also
                            ' shown in TxSitAcademica.
                            If K = 0 Then
                                NoJodas = True
                                TxSitAcademica.Text = SituacionTx(CambiaA(K))
                                NoJodas = False
                            End If
                            ' Code 1 is painted red, codes 2, 3, 4 and 8 yellow, codes 5 and 6
                            ' teal, and code 7 blue. Any other code keeps the cell's previous
                            ' colors.
                            If CambiaA(K) = 1 Then
                                cellStyle.Style.BackColor = Color.Red : cellStyle.Style.ForeColor = Color.White
                            ElseIf CambiaA(K) = 2 Or CambiaA(K) = 3 Or CambiaA(K) = 4 Or CambiaA(K) = 8 Then
                                cellStyle.Style.BackColor = Color.Yellow : cellStyle.Style.ForeColor = Color.Black
                            ElseIf CambiaA(K) = 5 Or CambiaA(K) = 6 Then
                                cellStyle.Style.BackColor = Color.Teal : cellStyle.Style.ForeColor = Color.White
                            ElseIf CambiaA(K) = 7 Then
                                cellStyle.Style.BackColor = Color.Blue : cellStyle.Style.ForeColor = Color.White
                            End If
                        End If
                    Next I
                    wDG = Nothing
                End If
            Next
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
