' Collects the applicants of one career (IdC) and CohorteIngreso into evnevia.ingresantes, and
' then turns the ticked ones into evnevia.alumnos records with new legajo numbers. Applicants are
' either typed one at a time, with Enter moving from DNI to division, surname, names and the add
' button, or read in bulk from an Excel workbook. Choosing a career sets the shared IdC, Carrera
' and Divisiones; adds, deletes, tick-all and imports write to the database and then
' ArmaAspirantes re-reads the grid, while grid edits are saved cell by cell without a reload.
' Typed entries (Chequeos) and imported rows (ChequeaDNIDeExcel) pass the same three DNI checks in
' the same order: ChequeaDNI, a lookup in evnevia.ingresantes, then ChequeaDniIdC. The import
' first copies the sheet into arrays and closes Excel, then validates and inserts each row,
' gathering the report shown in FMensaje; the conversion to students runs on backgroundWorker1
' while the form is disabled.
Imports Excel = Microsoft.Office.Interop.Excel
''' <summary>
''' Builds the list of applicants in evnevia.ingresantes for the chosen IdC and CohorteIngreso, one
''' by one or from Excel. Ticked applicants then become rows in evnevia.alumnos.
''' </summary>
Public Class FAlumnosNuevaCohorte
    ''' <summary>
    ''' Full import report, built at the end of BtnTomarMiListado_Click from TotalExcel, the
    ''' inserted count, the division tally and the four lists below.
    ''' </summary>
    Friend ResultadoExcel As String
    Friend TotalExcel As String = ""
    ''' <summary>
    ''' Each text field and its Q counter form a pair filled by ChequeaDNIDeExcel, one line and one
    ''' count per rejected or flagged DNI. All pairs are reset at the start of each import, so a
    ''' second import does not add to the first report.
    ''' </summary>
    Friend YaEnCarrera As String = ""
    Friend QYaEnCarrera As Integer = 0
    Friend Repetidos As String = ""
    Friend QRepetidos As Integer = 0
    Friend NoDNI As String = ""
    Friend QNoDNI As Integer = 0
    Friend ReviseOtraCarrera As String = ""
    Friend QReviseOtraCarrera As Integer = 0
    ' The IdIng of the last right-clicked applicant, the one ToolEliminar names.
    Private IdIngEliminar As Long
    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' When this handler receives a keystroke equal to noSimD, it rewrites it as SimD, so the
    ''' focused control gets SimD instead.
    ''' </summary>
    Private Sub FAlumnosNuevaCohorte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            If e.KeyChar = noSimD Then
                e.KeyChar = SimD
            End If
        Catch EX As Exception
            Menbox(EX.Message)
        End Try
    End Sub
    ''' <summary>
    ''' NoJodas is raised before ArmaCarreras so that binding data into CBCarreras does not run the
    ''' career handler before the user picks one. IdC is set to 0 so that LimpiaUnoAUno shows
    ''' division "A" and every button guard refuses to act until a career is chosen.
    ''' </summary>
    Private Sub FAlumnosNuevaCohorte_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            NoJodas = True
            ToolStrip1.Visible = False
            IdC = 0
            LBCohorte.Text = CohorteIngreso
            LBEnLista.Text = "En lista: ..."
            ArmaCarreras()
            LimpiaUnoAUno()
            NoJodas = False
        Catch EX As Exception
            Menbox(EX.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists only careers that are current, have validated basic data and curriculum structure, and
    ''' have AnioFin = 0; Label10 shows this rule to the user. If the query returns no rows, the
    ''' combo is left with no data source.
    ''' </summary>
    Private Sub ArmaCarreras()
        Try
            With CBCarreras
                .DataSource = Nothing
                Dim TXCarreras As DataTable
                TXCarreras = Populate("SELECT IdC, DenomInter FROM evnevia.carreras WHERE Vigente=1 AND DatosBasicos=1 AND EstructuraCurricular=1 AND AnioFin=0 ORDER BY DenomInter")
                If TXCarreras.Rows.Count > 0 Then
                    .DataSource = TXCarreras
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' Twice the combo width, so long career names fit in the open list.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Ignored while NoJodas is True. Otherwise it sets the shared IdC and Carrera that all later
    ''' queries and inserts use, then reloads the list. If the Divisiones conversion throws, the
    ''' Catch shows the message and Divisiones keeps the value from the previous career.
    ''' </summary>
    Private Sub CBCarreras_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            If NoJodas = True Then Exit Sub
            IdC = CBCarreras.SelectedValue
            Carrera = CBCarreras.Text
            LBCarrera.Text = CBCarreras.Text
            LBEnLista.Text = "En lista: ..."
            ArmaAspirantes()
            ' Divisiones is the number of first-year divisions for the current calendar year. It
            ' decides whether divisions are derived or fixed to "A". It is read after the list, so a
            ' career with no divisiones row this year still shows its own applicants.
            Divisiones = CInt(SelectValorMy("xDiv", "SELECT Divisiones FROM evnevia.divisiones WHERE IdC = " & IdC & " AND AnioAca=1 AND AnioLec=" & Year(Today) & ""))
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Readies the entry boxes for the next applicant. Once a career is chosen, the division is not
    ''' cleared: it goes to xDivLegajo together with Divisiones and the division last used. Before a
    ''' career is chosen (IdC 0), the division is fixed to "A".
    ''' </summary>
    Private Sub LimpiaUnoAUno()
        LBTodoBien.Visible = False
        LBCoincidenciaNOAdmitida.Visible = False
        TxDNI.Text = ""
        If IdC <> 0 Then
            TxDivision.Text = xDivLegajo(Divisiones, TxDivision.Text)
        Else
            TxDivision.Text = "A"
        End If

        TxApellido.Text = ""
        TxNombres.Text = ""
    End Sub
    ''' <summary>
    ''' Reloads the grid for the current IdC and CohorteIngreso. The grid is hidden while it is
    ''' rebound and then shown again. Only Division and Ingresalo can be edited, and each edit is
    ''' saved by DGAspirantes_CellEndEdit.
    ''' </summary>
    Private Sub ArmaAspirantes()
        Try
            With DGAspirantes
                .Visible = False
                .DataSource = Nothing
                ' IdIng must stay the first selected column: CellEndEdit and CellMouseDown read
                ' the row key as Cells(0).
                .DataSource = Populate("SELECT IdIng, IdC, Cohorte, DNI, Apellido, Nombres, Division, Ingresalo FROM evnevia.ingresantes WHERE IdC = " & IdC & " AND Cohorte = " & CohorteIngreso & " ORDER BY Apellido, Nombres")
                .Columns("DNI").ReadOnly = True
                .Columns("Apellido").ReadOnly = True
                .Columns("Nombres").ReadOnly = True
                .Columns("Division").ReadOnly = False
                .Columns("Ingresalo").ReadOnly = False
                .Columns("IdIng").Visible = False
                .Columns("IdC").Visible = False
                .Columns("Cohorte").Visible = False
                .Columns("DNI").Width = 60
                .Columns("Apellido").Width = 110
                .Columns("Nombres").Width = 180
                .Columns("Division").Width = 45
                .Columns("Ingresalo").Width = 65
                .Columns("Ingresalo").HeaderText = "Ingresálo/a"
                .Columns("Division").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' The count comes from the bound rows, so it changes only when this method runs
                ' again.
                LBEnLista.Text = "En lista: " & .Rows.Count & ""
                .Visible = True
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter is suppressed so the text box gets no newline. An empty DNI leaves focus where it is;
    ''' otherwise the checks run and focus moves to the division.
    ''' </summary>
    Private Sub TxDNI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxDNI.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                If TxDNI.Text = "" Then Exit Sub
                Chequeos()
                TxDivision.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears both labels, then runs three checks and leaves its result in the labels. The red
    ''' LBCoincidenciaNOAdmitida blocks BtnIntegrar, and the teal LBTodoBien is only shown to the
    ''' user.
    ''' </summary>
    Private Sub Chequeos()
        Try
            LBCoincidenciaNOAdmitida.Visible = False
            LBTodoBien.Visible = False
            If TxDNI.Text = "" Then Exit Sub
            Dim RES As String = ChequeaDNI(TxDNI.Text)
            ' ChequeaDNI signals a repaired DNI with "Corregido." and leaves the repaired text in
            ' MiBox, which the next branch copies back into the box.
            MiStr = ChequeaDNI(TxDNI.Text)
            ' After "No válido." the box is emptied and both labels stay hidden, so BtnIntegrar
            ' goes on to stop at "Complete DNI.".
            If MiStr = "No válido." Then
                NoJodas = True
                TxDNI.Text = ""
                NoJodas = False
                Exit Sub
            ElseIf MiStr = "Corregido." Then
                NoJodas = True
                TxDNI.Text = MiBox
                NoJodas = False
            End If
            ' Any answer other than "Nulo" counts as already listed. The lookup is limited to the
            ' current IdC and CohorteIngreso, so the same DNI may still be listed under another
            ' career or cohort.
            If SelectValorMy("qqq", "SELECT IdIng FROM evnevia.ingresantes WHERE DNI='" & EscapaTexto(TxDNI.Text) & "' AND Cohorte = " & CohorteIngreso & " AND IdC = " & IdC & "") <> "Nulo" Then
                Menbox("El DNI " & TxDNI.Text & " ya se encuentra en el listado")
                LBCoincidenciaNOAdmitida.Visible = True
                Exit Sub
            End If
            ' "Existe" shows the red label too, and BtnIntegrar refuses while that label is
            ' visible. "No existe" shows the teal label, and any other answer shows neither.
            MiStr = ChequeaDniIdC(IdC, TxDNI.Text, Carrera)
            If MiStr = "Existe" Then
                LBCoincidenciaNOAdmitida.Visible = True
            ElseIf MiStr = "No existe" Then
                LBTodoBien.Visible = True
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The check ignores case, but the text is not upper-cased, so a typed "b" passes and stays
    ''' lower case. Any other value is replaced with "A" before focus moves to the surname.
    ''' </summary>
    Private Sub TxDivision_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxDivision.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                If UCase(TxDivision.Text) <> "A" AndAlso UCase(TxDivision.Text) <> "B" AndAlso UCase(TxDivision.Text) <> "C" Then
                    NoJodas = True
                    Menbox("Valores permitidos 'A' - 'B' - 'C'")
                    TxDivision.Text = "A"
                    NoJodas = False
                End If
                TxApellido.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The surname is upper-cased when the user leaves it with Enter, even if it is empty, and
    ''' focus then moves to the names box.
    ''' </summary>
    Private Sub TxApellido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxApellido.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                If TxApellido.Text <> "" Then
                    NoJodas = True
                    TxApellido.Text = UCase(TxApellido.Text)
                    NoJodas = False
                End If
                TxNombres.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Non-empty names are passed through Tipotitulo, and focus moves to BtnIntegrar so that Enter
    ''' again adds the applicant.
    ''' </summary>
    Private Sub TxNombres_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxNombres.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                If TxNombres.Text <> "" Then
                    NoJodas = True
                    TxNombres.Text = Tipotitulo(TxNombres.Text)
                    NoJodas = False
                End If
                BtnIntegrar.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The guards run in order: career, duplicate check, then each required field, so only the
    ''' first problem found is reported.
    ''' </summary>
    Private Sub BtnIntegrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIntegrar.Click
        Try
            If CBCarreras.Text = "" Then
                Menbox("SELECCIONE carrera")
                Exit Sub
            Else
                Carrera = CBCarreras.Text
            End If
            If IdC = 0 Then
                Menbox("SELECCIONE carrera")
                Exit Sub
            End If
            ' Chequeos runs again so that a DNI typed without pressing Enter is still corrected
            ' and checked for duplicates before saving.
            Chequeos()
            If LBCoincidenciaNOAdmitida.Visible = True Then
                Menbox("No se admiten duplicados")
                Exit Sub
            End If
            If TxDNI.Text = "" Then
                Menbox("Complete DNI.")
                Exit Sub
            End If
            If TxApellido.Text = "" Then
                Menbox("Complete apellido.")
                Exit Sub
            End If
            If TxNombres.Text = "" Then
                Menbox("Complete nombres.")
                Exit Sub
            End If
            If TxDivision.Text = "" Then
                Menbox("Complete división.")
                Exit Sub
            End If
            If UCase(TxDivision.Text) <> "A" AndAlso UCase(TxDivision.Text) <> "B" AndAlso UCase(TxDivision.Text) <> "C" Then
                Menbox("Valores permitidos 'A' - 'B' - 'C'")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Apostrophes become backticks before escaping, so a surname typed as O'Neil is stored
            ' as O`NEIL (it was upper-cased at Enter).
            MiBool = InsGral("evnevia.ingresantes", "IdC,DNI,Apellido,Nombres,Cohorte,Division", "" & IdC & ",'" & EscapaTexto(Replace(TxDNI.Text, "'", "`")) & "','" & EscapaTexto(Replace(TxApellido.Text, "'", "`")) & "', '" & EscapaTexto(Replace(TxNombres.Text, "'", "`")) & "'," & CohorteIngreso & ",'" & EscapaTexto(Replace(TxDivision.Text, "'", "`")) & "'")
            If MiBool = False Then
                Menbox("Error al ingresar el aspirante")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            NoJodas = True
            ' With the career set, LimpiaUnoAUno works out the next division from the one just
            ' saved, ready for the next applicant.
            LimpiaUnoAUno()
            LBTodoBien.Visible = False
            LBCoincidenciaNOAdmitida.Visible = False
            NoJodas = False
            ArmaAspirantes()
            TxDNI.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Menbox(ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Each finished cell edit is written straight to evnevia.ingresantes for the row's IdIng
    ''' (Cells(0)). A DBNull in the tick cell makes the Boolean conversion throw, and the Catch
    ''' reports it.
    ''' </summary>
    Private Sub DGAspirantes_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGAspirantes.CellEndEdit
        Try
            With DGAspirantes
                If .Columns(e.ColumnIndex).Name = "Ingresalo" Then
                    Dim xIngresar As Boolean = .CurrentCell.Value
                    If xIngresar = True Then
                        MiBool = UpWGral("evnevia.ingresantes", "Ingresalo=1", "WHERE IdIng = " & .Rows(e.RowIndex).Cells(0).Value & "")
                    Else
                        MiBool = UpWGral("evnevia.ingresantes", "Ingresalo=0", "WHERE IdIng = " & .Rows(e.RowIndex).Cells(0).Value & "")
                    End If
                End If
                ' Division text typed in the grid is saved as typed; the A/B/C check used for the
                ' text box is not applied here.
                If .Columns(e.ColumnIndex).Name = "Division" Then
                    MiBool = UpWGral("evnevia.ingresantes", "Division='" & EscapaTexto(.CurrentCell.Value) & "'", "WHERE IdIng = " & .Rows(e.RowIndex).Cells(0).Value & "")
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DGAspirantes_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGAspirantes.CellMouseDown
        Try
            With DGAspirantes
                If (e.Button = Windows.Forms.MouseButtons.Right) Then
                    ' IdIngEliminar keeps the IdIng of the right-clicked row, and ToolEliminar_Click
                    ' deletes by it. A right-click on the header row gives RowIndex -1 and ends in the
                    ' Catch.
                    IdIngEliminar = .Rows(e.RowIndex).Cells(0).Value
                    ' The menu caption names the row's DNI, surname and names, so the user can see
                    ' which applicant ToolEliminar will remove.
                    ToolEliminar.Text = "Eliminar " & .Rows(e.RowIndex).Cells("DNI").Value & "-" & .Rows(e.RowIndex).Cells("Apellido").Value & ", " & .Rows(e.RowIndex).Cells("Nombres").Value & ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the row saved by the last right-click and reloads the grid. Before any right-click,
    ''' IdIngEliminar holds 0.
    ''' </summary>
    Private Sub ToolEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolEliminar.Click
        Try
            MiBool = EliW("evnevia.ingresantes", "WHERE IdIng = " & IdIngEliminar & "")
            ArmaAspirantes()

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works in two phases. It first reads up to 1000 sheet rows (rows 2 to 1001) into arrays and
    ''' closes Excel, then checks and inserts each stored row. Array index i holds sheet row i + 2,
    ''' and VoyPor is the last filled index, or -1 when nothing was read.
    ''' </summary>
    Private Sub BtnTomarMiListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTomarMiListado.Click
        Try
            If CBCarreras.Text = "" Then
                Menbox("SELECCIONE carrera")
                Exit Sub
            End If
            If IdC = 0 Then
                Menbox("SELECCIONE carrera")
                Exit Sub
            End If
            If MsgBox("Se abrirá un cuadro de diálogo para que busque el archivo de Excel. El sistema leerá en la Hoja1 las columnas A-B-C desde la fila 2 hasta que alguna de las tres celdas esté vacía." & _
             "¿Desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Antes de continuar") <> MsgBoxResult.Yes Then Exit Sub
            MiStr = ""
            With OpenFileDialog1
                If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                If IsDBNull(.FileName) Then Exit Sub
                MiStr = .FileName
            End With
            Dim MatDNI(999) As String
            Dim MatApe(999) As String
            Dim MatNom(999) As String
            Dim MatDiv(999) As String
            Dim xDNI As String = ""
            Dim xApe As String = ""
            Dim xNom As String = ""
            Dim xLetra As String = ""
            VoyPor = -1
            Dim xFila As Long
            Dim xApp As Excel.Application
            Dim xlibro As Excel.Workbook
            Dim xHoja As Excel.Worksheet
            xApp = New Excel.Application
            ' The Finally closes the workbook without saving and quits Excel even when reading
            ' throws; the exception then goes on to the outer Catch.
            Try
                xlibro = xApp.Workbooks.Open(MiStr)
                xHoja = xApp.ActiveSheet
                Me.Cursor = Cursors.WaitCursor
                For xFila = 2 To 1001
                    ' An empty cell gives Nothing, which VB's = treats as equal to "", so the
                    ' first row with A, B or C empty ends the read. For example, with data in rows
                    ' 2 to 4 and B5 empty, VoyPor ends at 2 and three records are reported.
                    xDNI = xApp.Range("A" & xFila & ":A" & xFila & "").Value
                    xApe = xApp.Range("B" & xFila & ":B" & xFila & "").Value
                    xNom = xApp.Range("C" & xFila & ":C" & xFila & "").Value
                    If xDNI = "" Or xApe = "" Or xNom = "" Then Exit For
                    'Integración a Visual Basic
                    VoyPor += 1
                    MatDNI(VoyPor) = xDNI
                    MatApe(VoyPor) = xApe
                    MatNom(VoyPor) = xNom
                    'Para que recuerde la dvisión anterior, en el mismo divisional
                    If Divisiones > 1 Then
                        If xApp.Range("D" & xFila & ":D" & xFila & "").Value = "A" Or xApp.Range("D" & xFila & ":D" & xFila & "").Value = "B" Or xApp.Range("D" & xFila & ":D" & xFila & "").Value = "C" Then
                            MatDiv(VoyPor) = xApp.Range("D" & xFila & ":D" & xFila & "").Value
                        Else
                            MatDiv(VoyPor) = xDivLegajo(Divisiones, xLetra)
                        End If
                    Else
                        MatDiv(VoyPor) = "A"
                    End If
                    xLetra = MatDiv(VoyPor)

                Next
            Finally
                If xlibro IsNot Nothing Then xlibro.Close(False)
                xApp.Quit()
            End Try
            Me.Cursor = Cursors.Default
            xApp = Nothing
            If VoyPor = -1 Then
                Menbox("No se ha leído ningún registro.")
                Exit Sub
            End If
            If MsgBox("Se han leído " & VoyPor + 1 & " registros. Si acepta se analizará uno a uno y se integrarán los que no provoquen duplicaciones o inconsistencias." & _
               "¿Desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "CONSULTA") <> MsgBoxResult.Yes Then Exit Sub
            ' The report fields and counters are reset here, after the user confirms, so that only
            ' this import's results are listed.
            TotalExcel = "Total en su listado: " & VoyPor + 1 & "." & vbCr
            YaEnCarrera = ""
            Repetidos = ""
            NoDNI = ""
            ReviseOtraCarrera = ""
            QYaEnCarrera = 0
            QRepetidos = 0
            QNoDNI = 0
            QReviseOtraCarrera = 0
            Dim xA As Integer = 0
            Dim xB As Integer = 0
            Dim xC As Integer = 0
            Dim xVacio As Integer = 0
            Me.Cursor = Cursors.WaitCursor
            L = 0
            ResultadoExcel = ""
            ' ChequeaDNIDeExcel places the accepted DNI, already corrected if needed, in the
            ' shared DNI, and the insert uses that value rather than MatDNI(Z).
            For Z As Long = 0 To VoyPor
                DNI = ""
                Apellido = ""
                Nombres = ""
                If ChequeaDNIDeExcel(MatDNI(Z)) = True Then
                    Apellido = UCase(Replace(MatApe(Z), "'", "`", 1, -1, CompareMethod.Binary))
                    Nombres = Tipotitulo(Replace(MatNom(Z), "'", "`", 1, -1, CompareMethod.Binary))
                    MiBool = InsGral("evnevia.ingresantes", "IdC,DNI,Apellido,Nombres,Cohorte,Division", "" & IdC & ",'" & EscapaTexto(DNI) & "','" & EscapaTexto(Apellido) & "', '" & EscapaTexto(Nombres) & "'," & CohorteIngreso & ",'" & EscapaTexto(MatDiv(Z)) & "'")
                    ' A failed insert stops the loop. The rows inserted before it stay in the
                    ' table, and no report is built.
                    If MiBool = False Then
                        Menbox("Error al ingresar el aspirante " & DNI & "")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    L += 1
                    ' Tallies inserted rows by division. Values other than "", "A", "B" and "C"
                    ' fall in no bucket.
                    Select Case MatDiv(Z)
                        Case ""
                            xVacio += 1
                        Case "A"
                            xA += 1
                        Case "B"
                            xB += 1
                        Case "C"
                            xC += 1
                    End Select
                End If
            Next
            ' xLetra is reused here to hold the division summary text.
            xLetra = "Divisiones:" & vbCr & "En A: " & xA & vbCr & "En B: " & xB & vbCr & "En C: " & xC & vbCr & "En blanco: " & xVacio & vbCr
            YaEnCarrera = "Alumnos YA registrados en la carrera (no agregados): " & QYaEnCarrera & vbCr & YaEnCarrera & vbCr
            Repetidos = "Repeticiones (no agregadas): " & QRepetidos & vbCr & Repetidos & vbCr
            NoDNI = "DNI con formato inadecuado (no agregados): " & QNoDNI & vbCr & NoDNI & vbCr
            ReviseOtraCarrera = "Alumnos Registrados en otra carrera (a revisar): " & QReviseOtraCarrera & vbCr & ReviseOtraCarrera & vbCr
            ResultadoExcel = "" & TotalExcel & "Se han ingresado " & L & " aspirantes." & vbCr & xLetra & vbCr & NoDNI & "" & Repetidos & "" & YaEnCarrera & "" & ReviseOtraCarrera & ""
            ArmaAspirantes()
            ' ResultadoExcel keeps vbCr; only the copy given to FMensaje uses vbLf.
            ' BtnInformeMigracion can reopen FMensaje later with the same text.
            FMensaje.RichTextBox1.Text = Replace(ResultadoExcel, vbCr, vbLf)
            Me.Cursor = Cursors.Default
            AbreResultados()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the row may be inserted. It then sets the shared DNI to the DNI as
    ''' checked. Because each accepted row is inserted before the next one is checked, a DNI that
    ''' appears twice in the sheet is inserted once and its second copy lands in Repetidos.
    ''' </summary>
    Private Function ChequeaDNIDeExcel(ByVal xDNI As String) As Boolean
        ChequeaDNIDeExcel = False
        ' Resul is cleared first and read again only after ChequeaDniIdC returns, so text from an
        ' earlier row is not reused unless it is filled again.
        Resul = ""
        Try
            MiStr = ChequeaDNI(xDNI)
            If MiStr = "No válido." Then
                NoDNI = "" & NoDNI & "El DNI " & xDNI & " no es válido." & vbCr
                QNoDNI += 1
                Exit Function
            ElseIf MiStr = "Corregido." Then
                xDNI = MiBox
            End If
            If SelectValorMy("qqq", "SELECT IdIng FROM evnevia.ingresantes WHERE DNI='" & EscapaTexto(xDNI) & "' AND Cohorte = " & CohorteIngreso & " AND IdC = " & IdC & "") <> "Nulo" Then
                Repetidos = "" & Repetidos & "DNI " & xDNI & " repetido en su listado." & vbCr
                QRepetidos += 1
                Exit Function
            End If
            MiStr = ChequeaDniIdC(IdC, xDNI, Carrera)
            If MiStr = "Existe" Then
                YaEnCarrera = "" & YaEnCarrera & "" & Resul & "." & vbCr
                QYaEnCarrera += 1
                Exit Function
            ElseIf MiStr = "En otra carrera" Then
                ReviseOtraCarrera = "" & ReviseOtraCarrera & "" & Resul & "." & vbCr
                QReviseOtraCarrera += 1
            End If
            DNI = xDNI
            ChequeaDNIDeExcel = True
        Catch ex As Exception
            ChequeaDNIDeExcel = False
            Menbox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into "". The result is escaped so that it can sit
    ''' inside a quoted MySQL string literal.
    ''' </summary>
    Private Function EscapaTexto(ByVal valor As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(valor))
    End Function
    ''' <summary>
    ''' ProcesoTx tells DoWork which job to run, and ZSelec sets the progress bar's maximum. The
    ''' form is disabled while the loop pumps messages with DoEvents until the worker ends, so
    ''' ProgressChanged can still repaint. The Finally re-enables the form and resets the cursor on
    ''' every exit, the early guard exits included.
    ''' </summary>
    Private Sub BtnIngresarACarrera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIngresarACarrera.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If CBCarreras.Text = "" Then
                Menbox("SELECCIONE carrera")
                Exit Sub
            Else
                Carrera = CBCarreras.Text
            End If
            If IdC = 0 Then
                Menbox("SELECCIONE carrera")
                Exit Sub
            End If
            If DGAspirantes.Rows.Count < 1 Then
                Menbox("Listado vacío")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ZSelec = DGAspirantes.Rows.Count
            ToolStrip1.Visible = True
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Maximum = ZSelec
            ProcesoTx = "IngresaACarrera"
            OrdSel = 0
            Me.Enabled = False
            backgroundWorker1.RunWorkerAsync()
            While backgroundWorker1.IsBusy
                Application.DoEvents()
            End While
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Menbox(ex.Message)
            Me.Cursor = Cursors.Default
        Finally
            Me.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Numbering example: for IdC 7 with no students yet, the base is 107 * 100000 + 1 = 10700001.
    ''' The first accepted row raises it to 10700002, which gives IdLegajo 2 and a LegajoCarrera of
    ''' CodCarrera followed by "00002".
    ''' </summary>
    Private Sub backgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles backgroundWorker1.DoWork
        Dim xDivision As String
        ' This local K hides the shared K (MAritmetico).
        Dim K As Long
        Dim RegsAsignados As Long
        Dim xCodCarrera As String
        Try
            OrdSel = 0
            If ProcesoTx = "IngresaACarrera" Then
                xCodCarrera = SelectValorMy("sqeq", "SELECT CodCarrera FROM evnevia.carreras WHERE IdC = " & IdC & "")
                ' LegajoNro continues from the highest number already in evnevia.alumnos for this
                ' programme. When MiMax gives 0, it starts from a base of (IdC + 100) * 100000 +
                ' 1.
                LegajoNro = MiMax("evnevia.alumnos WHERE IdC = " & IdC & "", "LegajoNro")
                If LegajoNro = 0 Then
                    LegajoNro = ((IdC + 100) * 100000) + 1
                End If
                VoyPor = 0
                xDivision = ""
                With DGAspirantes
                    ' Every grid row advances OrdSel and the progress bar, ticked or not, so the
                    ' bar ends at ZSelec.
                    For K = 0 To .Rows.Count - 1
                        OrdSel += 1
                        TextoTool = "Aspirante: " & OrdSel & " de " & ZSelec & ""
                        backgroundWorker1.ReportProgress(OrdSel)
                        ' Only rows whose Ingresalo cell is True become students. Unticked rows
                        ' stay in evnevia.ingresantes.
                        If .Rows(K).Cells("Ingresalo").Value = True Then
                            'Valida antes de grabar.
                            DNI = .Rows(K).Cells("DNI").Value
                            ' A DNI already in evnevia.alumnos for this programme is skipped with
                            ' a message. It gets no number and is not counted.
                            If SelectValorMy("qaq", "SELECT IdAlum FROM evnevia.alumnos WHERE DNI = '" & EscapaTexto(DNI) & "' AND IdC = " & IdC & "") <> "Nulo" Then
                                Menbox("El DNI " & DNI & " ya fue ingresado.")
                            Else
                                ' LegajoNro is raised before the insert, so a failed insert still
                                ' uses up that number. VoyPor counts every row that reached the
                                ' insert, failed or not, and the final message reports that count.
                                LegajoNro += 1
                                RegsAsignados = LegajoNro - ((IdC + 100) * 100000)
                                LegajoCarrera = "" & xCodCarrera & "" & Strings.Right(LegajoNro, 5) & ""
                                ' An empty (DBNull) division is stored as "A".
                                If IsDBNull(.Rows(K).Cells("Division").Value) = False Then
                                    xDivision = .Rows(K).Cells("Division").Value
                                Else
                                    xDivision = "A"
                                End If
                                ApyNom = "" & .Rows(K).Cells("Apellido").Value & ", " & .Rows(K).Cells("Nombres").Value & ""
                                MiBool = InsGral("evnevia.alumnos", "IdC,DNI,LegajoNro,ApyNom,IdLegajo,LegajoCarrera,Cohorte,DivLegajo", "" & IdC & ",'" & EscapaTexto(DNI) & "'," & LegajoNro & ",'" & EscapaTexto(ApyNom) & "'," & RegsAsignados & ",'" & EscapaTexto(LegajoCarrera) & "'," & CohorteIngreso & ",'" & EscapaTexto(xDivision) & "'")
                                If MiBool = True Then
                                    ' CreaNotasIngresante runs only after the evnevia.alumnos row
                                    ' was inserted; if it fails, the message tells the user that
                                    ' the legajo exists without its subjects.
                                    Dim MiBoolNota As Boolean = CreaNotasIngresante(IdC, LegajoNro, xDivision)
                                    If MiBoolNota = False Then
                                        Menbox("Error al cargar las materias a cursar por el alumno " & .Rows(K).Cells("Apellido").Value & ", " & .Rows(K).Cells("Nombres").Value & ". NO se generó la currícula, sí el legajo.")
                                        Me.Cursor = Cursors.Default
                                    End If
                                Else
                                    Menbox("Error al ingresar el alumno " & .Rows(K).Cells("Apellido").Value & ", " & .Rows(K).Cells("Nombres").Value & ". NO se generó el legajo ni la currícula.")
                                    Me.Cursor = Cursors.Default
                                End If
                                VoyPor += 1
                            End If
                        End If
                    Next
                End With
                Menbox("Se han ingresado en la carrera de " & Carrera & " " & VoyPor & " legajos.")
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and reads the shared OrdSel and TextoTool set by DoWork, not
    ''' e.ProgressPercentage.
    ''' </summary>
    Private Sub backgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles backgroundWorker1.ProgressChanged
        Try
            ToolStripProgressBar1.Value = OrdSel
            ToolStripLabel1.Text = TextoTool
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the list from the database, for example after changes made elsewhere, once a career
    ''' is chosen.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            If IdC = 0 Then
                Menbox("Seleccione Carrera")
                Exit Sub
            End If
            ArmaAspirantes()
        Catch EX As Exception
            Menbox(EX.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Explains to the user the filter that ArmaCarreras applies to the career list.
    ''' </summary>
    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        Menbox("En esta lista aparecen las carreras VIGENTES con año última cohorte igual a cero, con DATOS BÁSICOS convalidados y Estructura Curricular convalidada." & _
       vbCr & "Abra 'Carreras'>'Configuración de Datos Básicos' y/o 'Materias'>'Datos Constantes' para observar la situación de la carrera buscada.")
    End Sub

    ''' <summary>
    ''' K ends as the index of the last visible column and L as the data rows plus one header row.
    ''' For example, with 5 visible columns and 30 rows, K = 4 and L = 31, so the paste range runs
    ''' from A2 to row 32 in the column that MiLetra gives for 4.
    ''' </summary>
    Private Sub PicAExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAExcel.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            With DGAspirantes
                K = 0
                L = 0
                For I As Integer = 0 To .Columns.Count - 1
                    If .Columns(I).Visible = True Then K += 1
                Next
                K -= 1
                L = .Rows.Count + 1
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                .SelectAll()
                Clipboard.SetDataObject(TextoDeGrilla(DGAspirantes))
            End With

            ' A new Excel instance gets the copied grid. It is left open and visible for the user,
            ' and only this reference is released.
            Dim appExcel As New Excel.Application
            With appExcel.Application
                .Workbooks.Add()
                .Range("A2:" & MiLetra(K) & "" & L + 1 & "").Select()
                .ActiveSheet.Paste()
                .Range("A2:" & MiLetra(K) & "" & L + 1 & "").Select()
                With .Selection
                    .WrapText = False
                    .Orientation = 0
                    .AddIndent = False
                    .ShrinkToFit = False
                    .MergeCells = False
                End With
                .Range("A2:" & MiLetra(K) & "" & L + 1 & "").EntireColumn.AutoFit()
                If DGAspirantes.Name = "DGConceptosYValores" Then
                    .Selection.Replace(What:="FALSE", Replacement:="", MatchCase:=False, SearchFormat:=False, ReplaceFormat:=False)
                    .Selection.Replace(What:="TRUE", Replacement:="SÍ", MatchCase:=False, SearchFormat:=False, ReplaceFormat:=False)
                End If

                .Range("A1").Select()
                .Visible = True
            End With
            appExcel = Nothing
            With DGAspirantes
                .ClearSelection()
            End With
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Ingresalo = 1 on every database row for the current career and cohort, including rows
    ''' not shown in the grid, then reloads so the ticks appear.
    ''' </summary>
    Private Sub BtnTildarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTildarTodos.Click
        Try
            MiBool = UpWGral("evnevia.ingresantes", "Ingresalo=1", "WHERE IdC = " & IdC & " AND Cohorte = " & CohorteIngreso & "")
            ArmaAspirantes()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnInformeMigracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInformeMigracion.Click
        AbreResultados()
    End Sub
    ''' <summary>
    ''' Shows FMensaje modally with whatever report text it last received.
    ''' </summary>
    Private Sub AbreResultados()
        FMensaje.ShowDialog()
    End Sub
End Class
