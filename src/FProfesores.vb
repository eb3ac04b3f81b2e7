' Maintains the list of professors in a grid bound to the evnevia.profesores table. On open, the
' form loads active careers into a combo and loads the professor list. The grid stays read-only
' until a user whose PerfilNro is at least 40 turns editing on. While editing is on, each finished
' cell edit, each added name and each Delete-key removal goes straight to the table through MUpD
' calls, and ArmaProfesores then rebuilds the grid. The shared NoJodas flag must be True around
' any programmatic change to the combo or grid so their change handlers skip database work.
' Clicking the picture pastes the visible grid into a new Excel workbook.
Imports CalriLia.MAritmetico
Imports Excel = Microsoft.Office.Interop.Excel


Public Class FProfesores
    Friend StrCodCarr As String

    Private Sub FProfesores_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Any keystroke equal to noSimD is rewritten to SimD in the event args, so the receiving
        ' handler sees SimD instead.
        If e.KeyChar = noSimD Then e.KeyChar = SimD
    End Sub

    Private Sub FProfesores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            ' NoJodas stays True until both lists are built, so the SelectedValueChanged that
            ' fires when the combo's DataSource is set does not reload the grid partway through
            ' loading.
            NoJodas = True
            LimpiaDatos()
            ' The form starts read-only, and only profiles of 40 or above see the toggle. The
            ' toggle's caption is the mode state that BtnModificar_Click and ArmaProfesores both
            ' read.
            Modificable(False)
            BtnModificar.Visible = False
            If PerfilNro >= 40 Then
                BtnModificar.Text = "Habilitar Modificación"
                BtnModificar.Visible = True
            End If
            ArmaFilCarreras()
            ArmaProfesores()
            NoJodas = False
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub LimpiaDatos()
        Try
            IdP = 0
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub Modificable(ByVal xModificable As Boolean)
        ' StrMiCampo ends up as the inverse of xModificable: True enables the add button and grid
        ' editing, and False disables both.
        Dim StrMiCampo As Boolean = True
        If xModificable Then StrMiCampo = Not StrMiCampo
        If StrMiCampo Then
            BtnAgregarProfesor.Enabled = False
            DGProfesores.ReadOnly = True
        Else
            BtnAgregarProfesor.Enabled = True
            DGProfesores.ReadOnly = False
        End If
    End Sub

    Private Sub BtnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModificar.Click
        Try
            ' The caption strings must match the ones in FProfesores_Load and ArmaProfesores
            ' exactly, or the toggle and the grid's ReadOnly state will disagree.
            If BtnModificar.Text = "Habilitar Modificación" Then
                Modificable(True)
                BtnModificar.Text = "Deshabilitar Modificación"
            Else
                Modificable(False)
                BtnModificar.Text = "Habilitar Modificación"
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ArmaFilCarreras()
        Dim MyTable As DataTable
        Try
            With CBCarreras
                ' The old binding is dropped first. If the query returns no rows, the combo is
                ' left unbound.
                .DataSource = Nothing
                MyTable = MUpD.Populate("SELECT CodCarrera, DenomInter FROM evnevia.carreras WHERE Vigente = 1 ORDER BY IdC")
                If MyTable.Rows.Count > 0 Then
                    .DataSource = MyTable
                    .ValueMember = "CodCarrera"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' The dropdown opens twice as wide as the combo so that long career names fit.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ArmaProfesores()
        Try
            With DGProfesores
                ' The grid is hidden while it is rebound and shown again only when the query
                ' returns rows, so an empty table leaves it hidden. PicAExcel_Click checks that
                ' visibility before exporting.
                .Visible = False
                .DataSource = Nothing
                Dim Filtro As String = ""
                .DataSource = MUpD.Populate("SELECT IdP, Profesor, DNI FROM evnevia.profesores " & Filtro & " ORDER BY Profesor")
                If .Rows.Count > 0 Then
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .RowHeadersVisible = False
                    ' Rebinding means ReadOnly is re-derived here from the button caption:
                    ' "Habilitar" means editing is currently off.
                    If BtnModificar.Text = "Habilitar Modificación" Then
                        .ReadOnly = True
                    Else
                        .ReadOnly = False
                    End If
                    ' IdP is hidden but must stay in the grid, because the UPDATE and DELETE WHERE
                    ' clauses read it from each row.
                    .Columns("IdP").Visible = False
                    .Columns("Profesor").HeaderText = "Profesor/a"
                    .Columns("Profesor").Width = 200
                    .Visible = True
                End If
            End With
        Catch ex As Exception
            NoJodas = False
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a value into text for a single-quoted SQL literal. DBNull and Nothing become an empty
    ''' string, and backslashes and single quotes are doubled, so O'Neil becomes O''Neil. The caller
    ''' adds the surrounding quotes.
    ''' </summary>
    Private Function TextoSql(ByVal xValor As Object) As String
        Dim StrValor As String = ""
        If Not IsDBNull(xValor) Then StrValor = CStr(xValor)
        If StrValor Is Nothing Then StrValor = ""
        Return StrValor.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub BtnAgregarProfesor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAgregarProfesor.Click
        Try
            ' InputBox returns an empty string when cancelled, so the check two lines down exits
            ' on both cancel and blank input.
            MiStr = InputBox("Por favor, ingrese Apellido seguido de 'coma' y un espacio. Por último el o los Nombres." & vbCr & "Estilo Mayúscula-Minúscula." & vbCr & vbCr & "Desde el grid podrá completar otros datos.", "Agregar Profesor")
            If IsDBNull(MiStr) Then Exit Sub
            If MiStr = "" Then Exit Sub
            ' Only the Profesor column is inserted; the prompt tells the user to fill other fields
            ' from the grid. The grid reloads only when InsGral reports success.
            MiBool = MUpD.InsGral("evnevia.profesores", "Profesor", "'" & TextoSql(MiStr) & "'")
            If MiBool Then ArmaProfesores()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBCarreras_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            If NoJodas Then Exit Sub
            With CBCarreras
                ' The selected career code is stored in the shared CodCarrera before the professor
                ' list is rebuilt.
                CodCarrera = .SelectedValue
                ArmaProfesores()
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnQuitarFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuitarFiltro.Click
        Try
            ' Clearing the combo text would otherwise fire SelectedValueChanged, so it is wrapped
            ' in NoJodas before one explicit reload.
            NoJodas = True
            CBCarreras.Text = ""
            NoJodas = False
            ArmaProfesores()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub PicAExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAExcel.Click
        Dim DGEditado As DataGridView
        Try
            Cursor = Cursors.WaitCursor

            If DGProfesores.Visible Then
                DGEditado = DGProfesores
                With DGEditado
                    ' K counts the visible columns and is then reduced by one before being passed
                    ' to MiLetra for the last column. L is the row count plus one for the header
                    ' row. For example, with 10 rows, L is 11 and the range ends at row 12:
                    ' headers in row 2 and data in rows 3 to 12.
                    K = 0 : L = 0
                    For MiI As Integer = 0 To .Columns.Count - 1
                        If .Columns(MiI).Visible Then K = K + 1
                    Next
                    K = K - 1
                    L = .Rows.Count + 1
                    ' Including header text makes the first pasted row hold the column headers.
                    .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                    .SelectAll()
                    Clipboard.SetDataObject(TextoDeGrilla(DGEditado))
                End With
                Dim xlApp As Excel.Application
                Dim xlAplicacion As Excel.Application
                xlApp = New Excel.Application
                xlAplicacion = xlApp.Application
                xlAplicacion.Workbooks.Add()
                ' The paste starts at A2, leaving row 1 empty. The same range is selected again
                ' after pasting so the formatting below applies to exactly the pasted block.
                xlAplicacion.Range("A2:" & MiLetra(K) & "" & L + 1 & "").Select()
                xlAplicacion.ActiveSheet.Paste()
                xlAplicacion.Range("A2:" & MiLetra(K) & "" & L + 1 & "").Select()
                Dim xRange As Object : xRange = xlAplicacion.Selection
                xRange.WrapText = False
                xRange.Orientation = 0
                xRange.AddIndent = False
                xRange.ShrinkToFit = False
                xRange.MergeCells = False
                xRange.Range("A2:" & MiLetra(K) & "" & L + 1 & "").EntireColumn.AutoFit()
                ' Boolean columns arrive as TRUE or FALSE text. FALSE is blanked and TRUE becomes
                ' SÍ.
                xRange.Replace(What:="FALSE", Replacement:="", MatchCase:=False, SearchFormat:=False, ReplaceFormat:=False)
                xRange.Replace(What:="TRUE", Replacement:="SÍ", MatchCase:=False, SearchFormat:=False, ReplaceFormat:=False)
                xRange = Nothing

                xlAplicacion.Range("A1").Select()
                ' Excel is made visible and left open for the user. Only the references are
                ' released.
                xlAplicacion.Visible = True
                xlAplicacion = Nothing
                DGEditado = DGProfesores
                DGEditado.ClearSelection()
            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            Resul = ex.Message
            MGral.Menbox(ex.Message)
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DGProfesores_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGProfesores.CellEndEdit
        Try
            If NoJodas Then Exit Sub
            Dim DGEditado As DataGridView
            DGEditado = DGProfesores
            With DGEditado
                ' Columns 0 to 2 match the SELECT list and are written as quoted text. Any column
                ' from index 3 onward is stored as 1 or 0 according to its boolean value. The
                ' column's Name is used as the SQL field name, and the row's hidden IdP selects
                ' the record.
                If .CurrentCell.ColumnIndex < 3 Then
                    MiBool = MUpD.UpWGral("evnevia.profesores", "" & .Columns(.CurrentCell.ColumnIndex).Name & " = '" & TextoSql(.CurrentCell.Value) & _
                                                  "'", "WHERE IdP =" & .Rows(e.RowIndex).Cells("IdP").Value & "")
                ElseIf .CurrentCell.Value = True Then
                    MiBool = MUpD.UpWGral("evnevia.profesores", "" & .Columns(.CurrentCell.ColumnIndex).Name & " = 1", "WHERE IdP =" & .Rows(e.RowIndex).Cells("IdP").Value & "")
                Else
                    MiBool = MUpD.UpWGral("evnevia.profesores", "" & .Columns(.CurrentCell.ColumnIndex).Name & " = 0", "WHERE IdP =" & .Rows(e.RowIndex).Cells("IdP").Value & "")
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGProfesores_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGProfesores.KeyDown
        Try
            Dim DGEditado As DataGridView
            DGEditado = DGProfesores
            With DGEditado
                ' Delete acts only while the grid is editable, so the key is ignored in read-only
                ' mode. After confirmation, the record is removed by IdP and the grid is rebuilt
                ' from the table.
                If e.KeyCode = Keys.Delete AndAlso Not .ReadOnly Then
                    If MsgBox("Se quitará de la lista " & .Rows(.CurrentRow.Index).Cells("Profesor").Value & ". ¿Desea continuar?", MsgBoxStyle.Critical + vbYesNo, "Consulta") <> vbYes Then Exit Sub
                    MiBool = MUpD.EliW("evnevia.profesores", "WHERE IdP = " & .Rows(.CurrentRow.Index).Cells("IdP").Value & "")
                    ArmaProfesores()
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
End Class
