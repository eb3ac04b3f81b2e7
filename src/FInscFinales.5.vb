' Reconciles final-exam enrollments in evnevia.inscripcionfinal on a background worker, and saves
' the LL1/LL2 checkbox flags edited in three division grids. DoWork reads ProcesoTx to pick a
' mode. With "estan" it deletes enrollments whose student has no notas row with Situacion 5 for
' that IdM. With "concondi" it inserts enrollments that are missing for the current AnioLec and
' MesaFinal. Progress is passed through the shared MGral.OrdSel and MGral.TextoTool, which
' ProgressChanged reads on the UI thread. Right-clicks on a grid row store that row's LegajoNro,
' its index and the grid letter in form-level fields.
Imports CalriLia.MGral
Imports CalriLia.MEvnevia
Imports System.ComponentModel


Partial Class FInscFinales
    Inherits System.Windows.Forms.Form

    Private Sub backgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) _
Handles BackgroundWorker1.DoWork
        Try
            ' The counter restarts at 0 on every run; it is shared with ProgressChanged, which
            ' copies it straight into the progress bar.
            MGral.OrdSel = 0
            '1 - Chequeo primero las inscripciones a Finales a Eliminar
            If ProcesoTx = "estan" Then
                For Each Rw As DataRow In MConexiones.GDataSet.Tables("estan").Rows
                    MGral.OrdSel = MGral.OrdSel + 1
                    ' ZSelec is shown as the total, so the 3rd of 40 rows reads "Chequea
                    ' permanencia: 3 de 40".
                    MGral.TextoTool = "Chequea permanencia: " & CStr(MGral.OrdSel) & " de " & CStr(ZSelec) & ""
                    ' The percentage argument is not used by the handler, which reads OrdSel
                    ' itself.
                    BackgroundWorker1.ReportProgress(OrdSel)
                    Dim SinA As Boolean = False

                    ' SelectValorMy's result counts as "no match" when it is DBNull or the string
                    ' "Nulo"; an existing note with Situacion 5 keeps the enrollment.
                    MiBox = SelectValorMy("IdCursante", "SELECT IdCursante FROM evnevia.notas WHERE IdM= " & Rw("IdM") & " AND LegajoNro = " & Rw("LegajoNro") & " AND Situacion = 5")
                    If IsDBNull(MiBox) = True Then
                        SinA = True
                    ElseIf MiBox = "Nulo" Then
                        SinA = True
                    End If

                    If SinA = True Then
                        ' Column 0 of the "estan" row is used as the Idins key of the enrollment
                        ' to delete.
                        MiBool = EliW("evnevia.inscripcionfinal", "WHERE Idins=" & Rw(0) & "")
                    End If
                Next
                '2 - ahora chequeo las nuevas inscripciones a crear
            ElseIf ProcesoTx = "concondi" Then
                For Each Rw As DataRow In MConexiones.GDataSet.Tables("concondi").Rows
                    MGral.OrdSel = MGral.OrdSel + 1
                    MGral.TextoTool = "Chequea integración: " & CStr(MGral.OrdSel) & " de " & CStr(ZSelec) & ""
                    BackgroundWorker1.ReportProgress(OrdSel)
                    Dim SinA As Boolean = False
                    ' Matching on IdM, LegajoNro, AnioLec and Mesa means a rerun finds rows
                    ' inserted earlier and does not add them again.
                    MiBox = SelectValorMy("Idins", "SELECT Idins FROM evnevia.inscripcionfinal WHERE IdM= " & Rw("IdM") & " AND LegajoNro = " & Rw("LegajoNro") & " AND AnioLec = " & AnioLec & " AND Mesa = " & MesaFinal & "")
                    If IsDBNull(MiBox) = True Then
                        SinA = True
                    ElseIf MiBox = "Nulo" Then
                        SinA = True
                    End If

                    If SinA = True Then
                        ' All five values are concatenated into the statement unquoted, so each
                        ' must be numeric.
                        MiBool = InsGral("evnevia.inscripcionfinal", "IdC,IdM,LegajoNro,AnioLec,Mesa", "" & IdC & "," & Rw("IdM") & "," & Rw("LegajoNro") & "," & AnioLec & "," & MesaFinal & "")
                    End If
                Next
            End If

        Catch ex As Exception
            ' An exception ends the loop at that row; rows handled before it stay deleted or
            ' inserted.
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub backgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' A ProgressBar Value must lie between Minimum and Maximum, so the bar's Maximum has to
        ' cover the highest OrdSel reached.
        ToolStripProgressBar1.Value = OrdSel
        ToolStripLabel1.Text = MGral.TextoTool
    End Sub

    Private Sub Deshabilita()
        ' Row 4 of the layout is resized here; Habilita does not set it back.
        TableLayoutPanel1.RowStyles(4).Height = 40
        PEncabezado.Enabled = False
        PFunciones.Enabled = False
        PHorA.Enabled = False
        PHorB.Enabled = False
        PHorCx.Enabled = False
        PLista1.Enabled = False
        PLista2.Enabled = False
        PLista3.Enabled = False
    End Sub

    Private Sub Habilita()
        PEncabezado.Enabled = True
        PFunciones.Enabled = True
        PHorA.Enabled = True
        PHorB.Enabled = True
        PHorCx.Enabled = True
        PLista1.Enabled = True
        PLista2.Enabled = True
        PLista3.Enabled = True
        ' Clears the bar so the next run starts from zero.
        ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Only the LL1 and LL2 columns are saved; True writes 1 and False writes 0 to the column with
    ''' the same name, and any other value writes nothing. Cell 0 of the edited row holds the Idins
    ''' key, and each edit is written to the database at once.
    ''' </summary>
    Private Sub DGDiviA_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGDiviA.CellEndEdit
        Try
            With DGDiviA
                MiStr = .Columns(e.ColumnIndex).Name

                If MiStr = "LL1" Or MiStr = "LL2" Then
                    If .CurrentCell.Value = True Then
                        MiBool = UpWGral("evnevia.inscripcionfinal", "" & MiStr & "=1", "WHERE Idins=" & .Rows(e.RowIndex).Cells(0).Value & "")
                    ElseIf .CurrentCell.Value = False Then
                        MiBool = UpWGral("evnevia.inscripcionfinal", "" & MiStr & "=0", "WHERE Idins=" & .Rows(e.RowIndex).Cells(0).Value & "")
                    End If
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same save rule as the DGDiviA handler, applied to grid B.
    ''' </summary>
    Private Sub DGDiviB_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGDiviB.CellEndEdit
        Try
            With DGDiviB
                MiStr = .Columns(e.ColumnIndex).Name

                If MiStr = "LL1" Or MiStr = "LL2" Then
                    If .CurrentCell.Value = True Then
                        MiBool = UpWGral("evnevia.inscripcionfinal", "" & MiStr & "=1", "WHERE Idins=" & .Rows(e.RowIndex).Cells(0).Value & "")
                    ElseIf .CurrentCell.Value = False Then
                        MiBool = UpWGral("evnevia.inscripcionfinal", "" & MiStr & "=0", "WHERE Idins=" & .Rows(e.RowIndex).Cells(0).Value & "")
                    End If
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same save rule as the DGDiviA handler, applied to grid C.
    ''' </summary>
    Private Sub DGDiviC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGDiviC.CellEndEdit
        Try
            With DGDiviC
                MiStr = .Columns(e.ColumnIndex).Name

                If MiStr = "LL1" Or MiStr = "LL2" Then
                    If .CurrentCell.Value = True Then
                        MiBool = UpWGral("evnevia.inscripcionfinal", "" & MiStr & "=1", "WHERE Idins=" & .Rows(e.RowIndex).Cells(0).Value & "")
                    ElseIf .CurrentCell.Value = False Then
                        MiBool = UpWGral("evnevia.inscripcionfinal", "" & MiStr & "=0", "WHERE Idins=" & .Rows(e.RowIndex).Cells(0).Value & "")
                    End If
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGDiviA_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGDiviA.CellMouseDown
        Try
            With DGDiviA
                ' A right-click on a column header has RowIndex -1 and is ignored.
                If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
                    LegajoNro = .Rows(e.RowIndex).Cells("LegajoNro").Value
                    IRowSelec = e.RowIndex
                    ' The letter records which grid supplied LegajoNro and IRowSelec; each
                    ' right-click on any grid overwrites all three fields.
                    VieneDe = "A"
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGDiviB_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGDiviB.CellMouseDown
        Try
            With DGDiviB
                If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
                    LegajoNro = .Rows(e.RowIndex).Cells("LegajoNro").Value
                    IRowSelec = e.RowIndex
                    ' Marks grid B as the source of the stored row.
                    VieneDe = "B"
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DGDiviC_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGDiviC.CellMouseDown
        Try
            With DGDiviC
                If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
                    LegajoNro = .Rows(e.RowIndex).Cells("LegajoNro").Value
                    IRowSelec = e.RowIndex
                    ' Marks grid C as the source of the stored row.
                    VieneDe = "C"
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub


End Class
