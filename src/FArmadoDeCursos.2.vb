' Reassigns students between divisions A, B and C, exports a timetable and its division roster to
' Excel, and marks an enrolment as Libre. Ctrl+A/B/C on a division grid rewrites the division of
' the selected LegajoNro in evnevia.reinscripcionanual and evnevia.notas, then MuestraCursos
' redraws the grids. The division count is read from TxDivisiones into the shared
' MEvnevia.Divisiones before any move. The export pastes the DGHor grid first and then the
' matching DGDivi grid directly below it, so the roster's start row depends on the timetable's
' size. MAritmetico.K and L are shared scratch values that each block overwrites.
Imports MySql.Data.MySqlClient

Partial Public Class FArmadoDeCursos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ctrl+B and Ctrl+C move the current row's student out of division A. Ctrl+A matches no
    ''' branch, so it makes no update and only refreshes, and its key press is not suppressed.
    ''' </summary>
    Private Sub DGDiviA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGDiviA.KeyDown

        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            Dim sDiv As String = ""
            ' KeyData holds the key plus its modifiers, so only plain Ctrl+letter matches. For
            ' example, Ctrl+Shift+B falls through, leaves sDiv empty and exits.
            Select Case e.KeyData
                Case Keys.A + Keys.Control
                    sDiv = "A"
                Case Keys.B + Keys.Control
                    sDiv = "B"
                Case Keys.C + Keys.Control
                    sDiv = "C"
            End Select
            ' Exiting inside the Try still runs Finally, so the wait cursor is always restored.
            If sDiv = "" Then Exit Sub
            ' The reset makes non-numeric text in TxDivisiones count as zero, which cancels
            ' silently on the next line.
            MEvnevia.Divisiones = 0
            If IsNumeric(TxDivisiones.Text) Then MEvnevia.Divisiones = CInt(TxDivisiones.Text)
            If MEvnevia.Divisiones = 0 Then Exit Sub
            ' Only grid A refuses when there is a single division, since there is no other
            ' division to move to.
            If MEvnevia.Divisiones = 1 Then MGral.Menbox("Cantidad de divisiones UNA. Se cancela la operación.") : Exit Sub
            If sDiv = "B" Then
                e.SuppressKeyPress = True
                ' The enrolment row is matched by lecture year, IdM and legajo, while the notes
                ' row below is matched without the year. A non-numeric LBAnioLectivo makes CLng
                ' throw, and the Catch shows that message.
                MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Division='B'", "WHERE AnioLec = " & CLng(LBAnioLectivo.Text) & " AND " &
                                     "IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviA.Rows(DGDiviA.CurrentRow.Index).Cells("LegajoNro").Value) & "")
                ' Each UpWGral result overwrites MiBool, so after both calls it holds the result
                ' of the notes update.
                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Division='B'", "WHERE IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviA.Rows(DGDiviA.CurrentRow.Index).Cells("LegajoNro").Value) & "")
            ElseIf sDiv = "C" Then
                e.SuppressKeyPress = True
                ' Division C needs at least three divisions. With TxDivisiones set to 2, the
                ' message reads "es 2" and nothing is updated.
                If MEvnevia.Divisiones < 3 Then MGral.Menbox("Cantidad de divisiones es " & MEvnevia.Divisiones & ". Se cancela la operación.") : Exit Sub
                MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Division='C'", "WHERE AnioLec = " & CLng(LBAnioLectivo.Text) & " AND " &
                                     "IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviA.Rows(DGDiviA.CurrentRow.Index).Cells("LegajoNro").Value) & "")
                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Division='C'", "WHERE IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviA.Rows(DGDiviA.CurrentRow.Index).Cells("LegajoNro").Value) & "")
            End If
            ' The refresh redraws the grids so the moved student appears under the new division.
            MuestraCursos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Grid B handles the same shortcuts: Ctrl+A and Ctrl+C move the student, and Ctrl+B only
    ''' refreshes. Unlike grid A, there is no check for a single division here.
    ''' </summary>
    Private Sub DGDiviB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGDiviB.KeyDown

        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            Dim sDiv As String = ""
            Select Case e.KeyData
                Case Keys.A + Keys.Control
                    sDiv = "A"
                Case Keys.B + Keys.Control
                    sDiv = "B"
                Case Keys.C + Keys.Control
                    sDiv = "C"
            End Select
            If sDiv = "" Then Exit Sub
            MEvnevia.Divisiones = 0
            If IsNumeric(TxDivisiones.Text) Then MEvnevia.Divisiones = CInt(TxDivisiones.Text)
            If MEvnevia.Divisiones = 0 Then Exit Sub
            If sDiv = "A" Then
                e.SuppressKeyPress = True
                MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Division='A'", "WHERE AnioLec = " & CLng(LBAnioLectivo.Text) & " AND " &
                                     "IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviB.Rows(DGDiviB.CurrentRow.Index).Cells("LegajoNro").Value) & "")
                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Division='A'", "WHERE IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviB.Rows(DGDiviB.CurrentRow.Index).Cells("LegajoNro").Value) & "")
            ElseIf sDiv = "C" Then
                e.SuppressKeyPress = True
                If MEvnevia.Divisiones < 3 Then MGral.Menbox("Cantidad de divisiones es " & MEvnevia.Divisiones & ". Se cancela la operación.") : Exit Sub
                MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Division='C'", "WHERE AnioLec = " & CLng(LBAnioLectivo.Text) & " AND " &
                                     "IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviB.Rows(DGDiviB.CurrentRow.Index).Cells("LegajoNro").Value) & "")
                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Division='C'", "WHERE IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviB.Rows(DGDiviB.CurrentRow.Index).Cells("LegajoNro").Value) & "")
            End If
            MuestraCursos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Grid C moves students to A or B. Ctrl+C only refreshes, and only a zero division count
    ''' cancels.
    ''' </summary>
    Private Sub DGDiviC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGDiviC.KeyDown

        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            Dim sDiv As String = ""
            Select Case e.KeyData
                Case Keys.A + Keys.Control
                    sDiv = "A"
                Case Keys.B + Keys.Control
                    sDiv = "B"
                Case Keys.C + Keys.Control
                    sDiv = "C"
            End Select
            If sDiv = "" Then Exit Sub
            MEvnevia.Divisiones = 0
            If IsNumeric(TxDivisiones.Text) Then MEvnevia.Divisiones = CInt(TxDivisiones.Text)
            If MEvnevia.Divisiones = 0 Then Exit Sub
            If sDiv = "A" Then
                e.SuppressKeyPress = True
                MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Division='A'", "WHERE AnioLec = " & CLng(LBAnioLectivo.Text) & " AND " &
                                     "IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviC.Rows(DGDiviC.CurrentRow.Index).Cells("LegajoNro").Value) & "")
                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Division='A'", "WHERE IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviC.Rows(DGDiviC.CurrentRow.Index).Cells("LegajoNro").Value) & "")
            ElseIf sDiv = "B" Then
                e.SuppressKeyPress = True
                MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Division='B'", "WHERE AnioLec = " & CLng(LBAnioLectivo.Text) & " AND " &
                                     "IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviC.Rows(DGDiviC.CurrentRow.Index).Cells("LegajoNro").Value) & "")
                MGral.MiBool = MUpD.UpWGral("evnevia.notas", "Division='B'", "WHERE IdM = " & MEvnevia.IdM & " AND " _
                                     & "LegajoNro = " & CLng(DGDiviC.Rows(DGDiviC.CurrentRow.Index).Cells("LegajoNro").Value) & "")
            End If
            MuestraCursos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
    Private Sub BtnImprimirListado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnImprimirListado.Click

        Try
            ' With grid A hidden, no courses are shown, so nothing is exported.
            If Not DGDiviA.Visible Then Exit Sub
            ' With B hidden there is only one division, so A is used without asking. The answer is
            ' kept in a local variable, so VieneDe, which the toolbar actions read, stays as it was.
            Dim xDivision As String
            If Not DGDiviB.Visible Then
                xDivision = "A"
            Else
                ' A cancelled prompt or any answer other than A, B or C makes PicAExcel fall back
                ' to the division A grids.
                xDivision = InputBox("Indique A - B o bien C para generar el listado correspondiente", "¿Qué División?")
            End If
            PicAExcel(xDivision)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The timetable goes on top starting at row 2, and the roster is pasted right below it. Both
    ''' blocks are sized from counts of visible columns and rows.
    ''' </summary>
    Private Sub PicAExcel(ByVal xLista As String)
        Try
            ' DGHorA is preset so unmatched input still selects a grid.
            Dim DG As DataGridView = DGHorA
            Select Case UCase(xLista)
                Case "A" : DG = DGHorA
                Case "B" : DG = DGHorB
                Case "C" : DG = DGHorC
            End Select
            ' Choosing a division whose timetable grid is hidden, such as C when only two are
            ' shown, exports nothing.
            If Not DG.Visible Then Exit Sub
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            With DG
                ' K becomes the zero-based index of the last visible column and L is the row count
                ' plus one. For example, 5 visible columns and 10 rows give K=4 and L=11.
                MAritmetico.K = 0
                MAritmetico.L = 0
                For J As Integer = 0 To .Columns.Count - 1
                    If .Columns(J).Visible Then MAritmetico.K += 1
                Next J
                MAritmetico.K -= 1
                MAritmetico.L = .Rows.Count + 1
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                .SelectAll()
                ' The clipboard content is replaced by the text from MGral.TextoDeGrilla for this
                ' grid.
                System.Windows.Forms.Clipboard.SetDataObject(MGral.TextoDeGrilla(DG))
            End With

            Dim MiExcel As Microsoft.Office.Interop.Excel.Application
            Dim mihoja As Microsoft.Office.Interop.Excel.Application
            ' Each export starts its own Excel instance. mihoja refers to that same Application
            ' object.
            MiExcel = New Excel.Application
            mihoja = MiExcel.Application
            ' The new workbook becomes active, so ActiveSheet below is its first sheet.
            mihoja.Workbooks.Add()

            ' With K=4 and L=11, the range ends at the letter MiLetra gives for 4, in row 12. The
            ' paste starts at row 2, leaving row 1 empty.
            mihoja.Range("A2:" & MGral.MiLetra(MAritmetico.K) & "" & MAritmetico.L + 1 & "").Select()
            mihoja.ActiveSheet.Paste()
            mihoja.Range("A2:" & MGral.MiLetra(MAritmetico.K) & "" & MAritmetico.L + 1 & "").Select()
            With mihoja.Selection
                .WrapText = False
                .Orientation = 0
                .AddIndent = False
                .ShrinkToFit = False
                .MergeCells = False
            End With
            mihoja.Range("A1:" & MGral.MiLetra(MAritmetico.K) & "" & MAritmetico.L + 2 & "").Select()
            ' The roster starts at the first row after the timetable range, L+2, which is row 13
            ' in the example.
            Dim aExcel As Long = MAritmetico.L + 2
            DG.ClearSelection()

            ' DGDiviA is the default for the same reason as DGHorA above.
            Dim DAP As DataGridView = DGDiviA
            Select Case UCase(xLista)
                Case "A" : DAP = DGDiviA
                Case "B" : DAP = DGDiviB
                Case "C" : DAP = DGDiviC
            End Select
            If Not DAP.Visible Then Exit Sub
            With DAP
                ' K and L are recomputed for the roster, while aExcel keeps the offset taken from
                ' the timetable block.
                MAritmetico.K = 0
                MAritmetico.L = 0
                For J As Integer = 0 To .Columns.Count - 1
                    If .Columns(J).Visible Then MAritmetico.K += 1
                Next J
                MAritmetico.K -= 1
                MAritmetico.L = .Rows.Count + 1
                .ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                .SelectAll()
                System.Windows.Forms.Clipboard.SetDataObject(MGral.TextoDeGrilla(DAP))
            End With
            mihoja = MiExcel.Application
            ' Pasting at a single cell lets Excel size the target from the clipboard contents.
            mihoja.Range("A" & aExcel & ":A" & aExcel & "").Select()
            mihoja.ActiveSheet.Paste()
            mihoja.Range("A" & aExcel & ":" & MGral.MiLetra(MAritmetico.K) & "" & aExcel + MAritmetico.L + 1 & "").Select()

            With mihoja.Selection
                .WrapText = False
                .Orientation = 0
                .AddIndent = False
                .ShrinkToFit = False
                .MergeCells = False
                ' AutoFit widens every column spanned by the roster block, which also covers the
                ' timetable above it.
                .Range("A" & aExcel & ":" & MGral.MiLetra(MAritmetico.K) & "" & aExcel + MAritmetico.L + 1 & "").EntireColumn.AutoFit()
            End With
            mihoja.Range("A1").Select()


            ' The workbook is shown only after both pastes. Clearing the references leaves Excel
            ' open for the user.
            mihoja.Visible = True
            mihoja = Nothing
            MiExcel = Nothing
            ' This removes the full selection that SelectAll left on the roster grid.
            DAP.ClearSelection()
            Me.Cursor = Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)

        End Try
    End Sub

    Private Sub ToolALibre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolALibre.Click
        Try
            ' VieneDe is set by the right-click on a division grid. Any value other than A, B or C
            ' skips the confirmation, and the update still runs.
            Select Case MGral.VieneDe
                Case "A"
                    ' The prompt names the row at MGral.IRowSelec in grid A. Yes continues to the
                    ' update and No leaves without changes.
                    If MsgBox("Se modificará la CONDICIÓN a LIBRE de " & DGDiviA.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") = MsgBoxResult.Yes Then
                    Else
                        Exit Sub
                    End If
                Case "B"
                    If MsgBox("Se modificará la CONDICIÓN a LIBRE de " & DGDiviB.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") = MsgBoxResult.Yes Then
                    Else
                        Exit Sub
                    End If
                Case "C"
                    If MsgBox("Se modificará la CONDICIÓN a LIBRE de " & DGDiviC.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") = MsgBoxResult.Yes Then
                    Else
                        Exit Sub
                    End If
            End Select
            ' The update is keyed only by MEvnevia.IdR, not by the grid row named in the prompt,
            ' so IdR must already identify that same enrolment when this runs.
            MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Condicion='Libre'", "WHERE IdR = " & MEvnevia.IdR & "")
            ' The refresh redraws the grids so the new condition shows.
            MuestraCursos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

End Class
