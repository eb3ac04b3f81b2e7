' Exports two grids picked by a letter, one from the DGHor family and one from the DGDivi family,
' into a new Excel workbook by way of the clipboard. The second grid is pasted directly beneath
' the first. The form fields K and L carry the column and row counts for whichever grid is being
' copied. The other handlers change one student's condition or division after a confirmation. Each
' handler reads the grid letter from VieneDe and the row from IRowSelec, writes through
' MUpD.UpWGral, and then reloads the lists, so those fields and the record keys must already be
' set.
Imports System.Data.OleDb
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Partial Public Class FInscFinales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pastes the DGHor grid for xLista at A2, then pastes the matching DGDivi grid below it, and
    ''' only then makes Excel visible.
    ''' </summary>
    Private Sub PicAExcel(ByVal xLista As String)
        Dim MiDGUno As DataGridView
        Dim DgDos As DataGridView
        Dim LFil As Long
        Try
            ' Any letter other than A, B or C falls back to the A grids.
            MiDGUno = DGHorA
            Select Case UCase(xLista)
                Case "A"
                    MiDGUno = DGHorA
                Case "B"
                    MiDGUno = DGHorB
                Case "C"
                    MiDGUno = DGHorCx
            End Select
            ' A hidden first grid exports nothing, and no Excel instance is started.
            If MiDGUno.Visible = False Then Exit Sub
            Cursor = Cursors.WaitCursor
            With MiDGUno
                ' K ends as the zero-based index of the last visible column. For example, 4
                ' visible columns give K = 3.
                K = 0
                L = 0
                For I As Integer = 0 To .Columns.Count - 1
                    If .Columns.Item(I).Visible Then
                        K += 1
                    End If
                Next
                K -= 1
                ' The extra row is for the header line. For example, 10 rows give L = 11.
                L = .Rows.Count + 1 'Cantidad de filas del DataGrid
                ' Headers are always included so the pasted block starts with the column titles
                ' that L allows for.
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                .SelectAll()
                Clipboard.SetDataObject(TextoDeGrilla(MiDGUno))
            End With
            ' libro and hoja below are both this same Application object, used for the first and
            ' second paste.
            Dim cApp As New Microsoft.Office.Interop.Excel.Application
            Dim libro As Microsoft.Office.Interop.Excel.Application
            Dim hoja As Microsoft.Office.Interop.Excel.Application

            libro = cApp.Application

            libro.Workbooks.Add() 'Agrega una hoja de cálculo tipo planilla Excel
            ' With K = 3 and L = 11, this selects A2 through row 12 in the column MiLetra gives
            ' for 3, covering the header plus 10 data rows.
            libro.Range("A2:" & MiLetra(K) & CStr(L + 1) & "").Select()
            libro.ActiveSheet.Paste() 'esta parte pega los datos que han sido traslados por el comando copy()

            libro.Range("A2:" & MiLetra(K) & CStr(L + 1) & "").Select()
            ' Resets the cell layout of the pasted block so values stay on one line and unmerged.
            Dim SelecD As Object = libro.Selection
            With SelecD
                .WrapText = False
                .Orientation = 0
                .AddIndent = False
                .ShrinkToFit = False
                .MergeCells = False
            End With
            SelecD = Nothing
            libro.Range("A1:" & MiLetra(K) & CStr(L + 2) & "").Select() 'Formato a la Tabla Agregada a Libro Excel
            libro = Nothing
            ' LFil is the first row below the pasted block. With L = 11 the block fills rows 2 to
            ' 12, so LFil = 13. It is saved because K and L are overwritten for the second grid.
            LFil = L + 2
            With MiDGUno
                ' Drops the SelectAll selection so the grid on the form is not left fully
                ' highlighted.
                .ClearSelection()
            End With
            'fin picado A Excel
            DgDos = DGDiviA
            Select Case UCase(xLista)
                Case "A"
                    DgDos = DGDiviA
                Case "B"
                    DgDos = DGDiviB
                Case "C"
                    DgDos = DGDiviC
            End Select
            ' Without a visible second grid, the workbook is shown holding only the first block.
            If DgDos.Visible = False Then
                cApp.Visible = True 'Hace visible el libro Excel
                Exit Sub
            End If
            With DgDos
                ' Recomputes K and L for the second grid, using the same rules as for the first.
                K = 0
                L = 0
                For I As Integer = 0 To .Columns.Count - 1
                    If .Columns.Item(I).Visible Then
                        K += 1
                    End If
                Next
                K -= 1
                L = .Rows.Count + 1
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                .SelectAll()
                Clipboard.SetDataObject(TextoDeGrilla(DgDos))
            End With

            hoja = cApp.Application

            ' Pasting to a single anchor cell lets Excel expand the block to the clipboard's size.
            hoja.Range("A" & CStr(LFil) & ":A" & CStr(LFil) & "").Select()
            hoja.ActiveSheet.Paste() 'esta parte pega los datos que han sido traslados por el comando copy()

            ' With LFil = 13 and L = 6, this selects rows 13 to 20, starting at column A.
            hoja.Range("A" & CStr(LFil) & ":" & MiLetra(K) & CStr(LFil + L + 1) & "").Select()
            Dim SelecDos As Object = hoja.Selection
            With SelecDos
                .WrapText = False
                .Orientation = 0
                .AddIndent = False
                .ShrinkToFit = False
                .MergeCells = False
                ' Autofits every column touched by the second block. The first block shares those
                ' columns when the grids have similar widths.
                .Range("A" & CStr(LFil) & ":" & MiLetra(K) & CStr(LFil + L + 1) & "").EntireColumn.AutoFit()
            End With
            SelecDos = Nothing
            'Formato a la Tabla Agregada a Libro Excel
            hoja.Range("A1").Select()
            ' Visibility is set only at the end, so the user sees the finished workbook.
            hoja.Visible = True 'Hace visible el libro Excel
            hoja = Nothing
            With DgDos
                .ClearSelection()
            End With
            ' The Finally block also restores the cursor after an error that Menbox reports.
            Cursor = Cursors.Default
        Catch ex As Exception
            Menbox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, naming the student in the IRowSelec row of the DGDivi grid given by
    ''' VieneDe. On Yes, it sets Condicion to Libre for the record IdR and reloads the courses. Any
    ''' other VieneDe value skips the prompt and goes straight to the update.
    ''' </summary>
    Private Sub ToolALibre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Select Case VieneDe
                Case "A"
                    If MsgBox("Se modificará la CONDICIÓN a LIBRE de " & DGDiviA.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará la CONDICIÓN a LIBRE de " & DGDiviB.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará la CONDICIÓN a LIBRE de " & DGDiviC.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select
            ' IdR is placed directly into the WHERE text, so it must hold the numeric key of the
            ' chosen row.
            MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Condicion='Libre'", "WHERE IdR = " & IdR & "")
            ' Reloads so the grids show the new condition.
            MuestraCursos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the Libre handler, but it writes Regular.
    ''' </summary>
    Private Sub ToolARegular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Select Case VieneDe
                Case "A"
                    If MsgBox("Se modificará la CONDICIÓN a REGULAR de " & DGDiviA.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará la CONDICIÓN a REGULAR de " & DGDiviB.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará la CONDICIÓN a REGULAR de " & DGDiviC.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select
            MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Condicion='Regular'", "WHERE IdR = " & IdR & "")
            MuestraCursos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the student to division A in the notas table. The row is identified by LegajoNro
    ''' together with IdM, not by IdR.
    ''' </summary>
    Private Sub ToolADivA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolADivA.Click
        Try
            Select Case VieneDe
                Case "A"
                    If MsgBox("Se modificará la DIVISIÓN a 'A' de " & DGDiviA.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará la DIVISIÓN a 'A' de " & DGDiviB.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará la DIVISIÓN a 'A' de " & DGDiviC.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select
            ' Both keys are concatenated into the filter, so only the record matching that student
            ' and that IdM changes.
            MiBool = MUpD.UpWGral("evnevia.notas", "Division='A'", "WHERE LegajoNro = " & LegajoNro & " AND IdM = " & IdM & "")
            ' The lists are rebuilt so the student appears under the new division grid.
            ListadosEnCondicion()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the division A handler, but it writes B.
    ''' </summary>
    Private Sub ToolADivB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolADivB.Click
        Try
            Select Case VieneDe
                Case "A"
                    If MsgBox("Se modificará la DIVISIÓN a 'B' de " & DGDiviA.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará la DIVISIÓN a 'B' de " & DGDiviB.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará la DIVISIÓN a 'B' de " & DGDiviC.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select
            MiBool = MUpD.UpWGral("evnevia.notas", "Division='B'", "WHERE LegajoNro = " & LegajoNro & " AND IdM = " & IdM & "")
            ListadosEnCondicion()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the division A handler, but it writes C.
    ''' </summary>
    Private Sub ToolADivC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolADivC.Click
        Try
            Select Case VieneDe
                Case "A"
                    If MsgBox("Se modificará la DIVISIÓN a 'C' de " & DGDiviA.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "B"
                    If MsgBox("Se modificará la DIVISIÓN a 'C' de " & DGDiviB.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
                Case "C"
                    If MsgBox("Se modificará la DIVISIÓN a 'C' de " & DGDiviC.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            End Select
            MiBool = MUpD.UpWGral("evnevia.notas", "Division='C'", "WHERE LegajoNro = " & LegajoNro & " AND IdM = " & IdM & "")
            ListadosEnCondicion()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

End Class
