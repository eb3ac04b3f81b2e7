' Runs the toolbar actions on the student selected in one of three division grids: setting the
' condition to Regular, moving the student to division A, B or C, setting group 1 to 3, and
' printing an attendance sheet for a division. Every edit action follows the same path.
' MGral.VieneDe picks the grid and MGral.IRowSelec picks the row whose ApyNom appears in the
' confirmation prompt. The update then goes through MUpD.UpWGral keyed on MEvnevia.IdR, and
' MuestraCursos reloads the grids. So VieneDe, IRowSelec, IdR and, for division moves,
' MEvnevia.IdM must already describe the same student before a button is clicked. Any exception
' ends in MGral.Menbox.
Partial Public Class FArmadoDeCursos
    Inherits System.Windows.Forms.Form

    Private Sub ToolARegular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolARegular.Click
        Try
            ' A VieneDe other than "A", "B" or "C" matches no case, so no prompt is shown and the
            ' update below runs straight away.
            Select Case MGral.VieneDe
                Case "A"
                    ' IRowSelec must be a valid row index of the chosen grid; otherwise Rows()
                    ' throws, the Catch shows the message, and nothing is written.
                    If MsgBox("Se modificará la CONDICIÓN a REGULAR de " & DGDiviA.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará la CONDICIÓN a REGULAR de " & DGDiviB.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará la CONDICIÓN a REGULAR de " & DGDiviC.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select


            ' The update is keyed on MEvnevia.IdR, not on the grid row, so IdR must already point
            ' to the student named in the prompt.
            MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Condicion='Regular'", "WHERE IdR = " & MEvnevia.IdR & "")

            ' The reload runs only when UpWGral returned without throwing, so the grids show the
            ' new condition from the database rather than from an edit made in the grid.
            MuestraCursos()
        Catch ex As Exception
            ' Errors from the prompt, the update and the reload all land here. A failure inside
            ' MuestraCursos is reported even though the row was already changed.
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ' The student's notas row of the subject follows the new division, as with Ctrl+A/B/C.
    Private Sub DivisionEnNotas(ByVal xDiv As String)
        ' The connection is opened first so that MConexiones.CxEvnevia is usable by the command.
        ' The subquery turns IdR into the student's LegajoNro, and IdM then limits the update to
        ' that one subject's row in notas.
        MConexiones.ConectarMy()
        ' The division and both ids are passed as parameters, not joined into the SQL text. If no
        ' reinscripcionanual row has this IdR, the subquery yields NULL, the comparison is never
        ' true, and no notas row changes without any error.
        Dim Cmd As New MySql.Data.MySqlClient.MySqlCommand("UPDATE evnevia.notas SET Division = @Div WHERE IdM = @IdM AND LegajoNro = (SELECT LegajoNro FROM evnevia.reinscripcionanual WHERE IdR = @IdR)", MConexiones.CxEvnevia)
        Cmd.Parameters.AddWithValue("@Div", xDiv)
        Cmd.Parameters.AddWithValue("@IdM", MEvnevia.IdM)
        Cmd.Parameters.AddWithValue("@IdR", MEvnevia.IdR)
        ' ExecuteNonQuery succeeds even when zero rows match, for example when the student has no
        ' notas row for subject IdM yet.
        Cmd.ExecuteNonQuery()
    End Sub

    Private Sub ToolADivA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolADivA.Click
        Try

            Select Case MGral.VieneDe
                Case "A"
                    If MsgBox("Se modificará la DIVISIÓN a 'A' de " & DGDiviA.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará la DIVISIÓN a 'A' de " & DGDiviB.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará la DIVISIÓN a 'A' de " & DGDiviC.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select


            ' The division changes here and in notas, as Ctrl+A/B/C does; the student's group and
            ' standing stay as they were.
            MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Division='A'", "WHERE IdR = " & MEvnevia.IdR & "")
            ' This runs after the reinscripcionanual update. If it throws, the new division is
            ' already stored there but notas keeps the old one, and the Catch reports the error.
            DivisionEnNotas("A")

            MuestraCursos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

    Private Sub ToolADivB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolADivB.Click
        Try

            Select Case MGral.VieneDe
                Case "A"
                    If MsgBox("Se modificará la DIVISIÓN a 'B' de " & DGDiviA.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará la DIVISIÓN a 'B' de " & DGDiviB.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará la DIVISIÓN a 'B' de " & DGDiviC.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select


            ' This is the same two-step move as for division A, with 'B' both in
            ' reinscripcionanual and in notas.
            MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Division='B'", "WHERE IdR = " & MEvnevia.IdR & "")
            DivisionEnNotas("B")

            MuestraCursos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub
    Private Sub ToolADivC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolADivC.Click
        Try

            Select Case MGral.VieneDe
                Case "A"
                    If MsgBox("Se modificará la DIVISIÓN a 'C' de " & DGDiviA.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará la DIVISIÓN a 'C' de " & DGDiviB.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará la DIVISIÓN a 'C' de " & DGDiviC.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select


            ' This is the same two-step move again, with 'C'; the three handlers differ only in
            ' the letter.
            MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Division='C'", "WHERE IdR = " & MEvnevia.IdR & "")
            DivisionEnNotas("C")

            MuestraCursos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' All three group buttons share this routine. xG reaches both the prompt and the SET clause as
    ''' given, so a value of 2 produces Grupo=2, unquoted because the column is numeric, unlike
    ''' Division.
    ''' </summary>
    Private Sub CambiarAGrupo(ByVal xG As Integer)
        Try

            Select Case MGral.VieneDe
                Case "A"
                    If MsgBox("Se modificará el GRUPO a " & xG & " de " & DGDiviA.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", _
                        MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará el GRUPO a " & xG & " de " & DGDiviB.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", _
                        MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará el GRUPO a " & xG & " de " & DGDiviC.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", _
                        MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select


            ' Only reinscripcionanual changes; unlike a division move, notas is not touched when
            ' the group changes.
            MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Grupo=" & xG & "", "WHERE IdR = " & MEvnevia.IdR & "")

            MuestraCursos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ToolAGrupo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAGrupo1.Click
        Try
            ' CambiarAGrupo has its own Try, so its errors are shown there; this outer handler
            ' only catches what escapes the call itself.
            CambiarAGrupo(1)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

    Private Sub ToolAGrupo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAGrupo2.Click
        Try
            CambiarAGrupo(2)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

    Private Sub ToolAGrupo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAGrupo3.Click
        Try
            CambiarAGrupo(3)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

    Private Sub BtnPlanillaAsistencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlanillaAsistencia.Click
        Try
            ' When division A's grid is hidden there are no courses on screen, so nothing is
            ' printed.
            If Not DGDiviA.Visible Then Exit Sub
            ' When B's grid is hidden, only division A can be printed, so no question is asked;
            ' the visibility of C is never checked.
            If Not DGDiviB.Visible Then
                LibroAula(DGDiviA, DGHorA)
            Else
                ' The answer is kept in a local variable, so MGral.VieneDe, which the toolbar
                ' actions above read to choose a grid, stays as it was. Cancelling returns an empty string,
                ' which matches no case, so nothing is printed.
                Dim xDivision As String = InputBox("Indique A - B o bien C para generar el listado correspondiente", "¿Qué División?")

                ' UCase makes "b" equal to "B", but surrounding spaces are kept, so " B" matches
                ' no case and prints nothing. Typing "C" calls LibroAula with DGDiviC whether or
                ' not that grid is visible.
                Select Case UCase(xDivision)
                    Case "A"
                        LibroAula(DGDiviA, DGHorA)
                    Case "B"
                        LibroAula(DGDiviB, DGHorB)
                    Case "C"
                        LibroAula(DGDiviC, DGHorC)

                End Select

            End If

        Catch ex As Exception
            ' Exceptions raised while LibroAula builds the sheet are shown here; the grids and the
            ' database are left as they were.
            MGral.Menbox(ex.Message)
        End Try
    End Sub


End Class
