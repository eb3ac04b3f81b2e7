' Shows read-only reports on careers, subjects, students and graduates from the evnevia MySQL
' schema, and can export the visible grid to a new Excel workbook through the clipboard. Each
' report button first calls LimpiaGrids, which hides both grids. It then either fills a grid row
' by row from a table that MUpD.SelectSinGridMy leaves in MConexiones.GDataSet, or binds DGGral to
' a DataTable from MUpD.Populate, and puts a summary in LBRegistros. The career combo writes the
' chosen IdC into the shared MEvnevia.IdC, which the per-career reports need to be non-zero.
' MGral.NoJodas mutes that handler while the combo is being loaded.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Public Class FInformes

    ''' <summary>
    ''' Swaps the typed character MAritmetico.noSimD for MAritmetico.SimD before the key is
    ''' processed further.
    ''' </summary>
    Private Sub FInformes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = MAritmetico.noSimD Then
            e.KeyChar = MAritmetico.SimD
        End If
    End Sub

    ''' <summary>
    ''' Sets MGral.NoJodas while the combo is bound, so the binding's SelectedValueChanged events do
    ''' not write into MEvnevia.IdC. The flag is cleared on both the normal path and the error path,
    ''' so the combo handler is not left muted.
    ''' </summary>
    Private Sub FInformes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.Resources.books
            MGral.NoJodas = True
            ' Zero means no career is chosen yet. BtnInactivos and BtnPosiblesEgresados refuse to
            ' run until the combo sets a real IdC.
            MEvnevia.IdC = 0
            ArmaFilCarreras()
            LimpiaGrids()
            MGral.NoJodas = False
        Catch ex As Exception
            MGral.Menbox(ex.Message)
            MGral.NoJodas = False
        End Try
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Binds CBCarreras to every career ordered by name, using IdC as the value and DenomInter as
    ''' the text. If the query returns no rows, the combo is left unbound.
    ''' </summary>
    Private Sub ArmaFilCarreras()
        Try
            Dim MDT As DataTable
            With CBCarreras
                ' Unbinding first lets the method run again on a combo that is already bound,
                ' without mixing the old and new data sources.
                .DataSource = Nothing
                MDT = MUpD.Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
                If MDT.Rows.Count > 0 Then
                    .DataSource = MDT
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    .Text = ""
                    ' Only the drop-down list is widened, to twice the control's width, so long
                    ' career names show in full without resizing the form.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets both grids before a report. DGConceptosYValores keeps its predefined cConceptos,
    ''' cValores and cTilde columns and loses only its rows. DGGral loses its data source and every
    ''' column, because each report either binds new columns or builds its own.
    ''' </summary>
    Private Sub LimpiaGrids()
        Try
            With DGConceptosYValores
                .Visible = False
                ' Rows are removed one at a time from the front until none remain, because that
                ' grid is filled by hand rather than bound.
                Do While .Rows.Count > 0
                    .Rows.RemoveAt(0)
                Loop
            End With
            With DGGral
                .Visible = False
                .DataSource = Nothing
                .Columns.Clear()
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every career with its Vigente flag shown in the check column, and counts how many are
    ''' current.
    ''' </summary>
    Private Sub BtnCarrerasTodas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCarrerasTodas.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            LimpiaGrids()
            LBRegistros.Text = "..."
            ' On success the rows are read back from MConexiones.GDataSet under the same table
            ' name, "cv", that is passed as the first argument.
            MGral.MiBool = MUpD.SelectSinGridMy("cv", "SELECT IdC, DenomInter, Vigente FROM evnevia.carreras ORDER BY IdC")
            If MGral.MiBool = True Then
                Dim Miq As Int32
                With DGConceptosYValores
                    Miq = 0
                    For Each MiDRC As DataRow In MConexiones.GDataSet.Tables("cv").Rows
                        .Rows.Add(1)
                        .Rows(.Rows.Count() - 1).Cells("cConceptos").Value = MiDRC.Item("DenomInter")
                        .Rows(.Rows.Count() - 1).Cells("cTilde").Value = MiDRC.Item("Vigente")
                        ' Miq counts only the rows flagged Vigente. For example, 12 careers with 9
                        ' current produce "Carreras: 12 - Vigentes: 9".
                        If MiDRC.Item("Vigente") = True Then
                            Miq += 1
                        End If
                    Next
                    .Columns("cConceptos").Visible = True
                    ' The same grid serves every hand-filled report, so each report sets which of
                    ' the three fixed columns are visible and what their headers say.
                    .Columns("cValores").Visible = False
                    .Columns("cTilde").Visible = True
                    .Columns("cConceptos").HeaderText = "Carreras"
                    .Columns("cTilde").HeaderText = "Vigente"
                    .Columns("cTilde").Width = 60
                    LBRegistros.Text = "Carreras: " & .Rows.Count() & " - Vigentes: " & Miq & ""
                    .Dock = DockStyle.Fill
                    .Visible = True
                End With
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the subjects of each current career. Because of the LEFT JOIN, a current career with
    ''' no subjects still appears, with 0.
    ''' </summary>
    Private Sub BtnMateriasXCarrera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnMateriasXCarrera.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            LimpiaGrids()
            LBRegistros.Text = "..."
            MGral.MiBool = MUpD.SelectSinGridMy("QM", "SELECT carreras.IdC, carreras.DenomInter, COUNT(materias.IdM) AS QMaterias FROM evnevia.carreras LEFT JOIN evnevia.materias ON materias.IdC=carreras.IdC WHERE carreras.Vigente=1 GROUP BY carreras.IdC, carreras.DenomInter ORDER BY carreras.IdC")
            If MGral.MiBool = True Then
                Dim MiQ As Int32 = 0
                With DGConceptosYValores
                    For Each MRow As DataRow In MConexiones.GDataSet.Tables("QM").Rows
                        .Rows.Add(1)
                        .Rows(.Rows.Count() - 1).Cells("cConceptos").Value = MRow.Item("DenomInter")
                        .Rows(.Rows.Count() - 1).Cells("cValores").Value = MRow.Item("QMaterias")
                        ' The running sum gives the total shown in the label. For example, careers
                        ' with 20, 0 and 15 subjects give "Total Materias: 35".
                        MiQ += MRow.Item("QMaterias")
                    Next
                    .Columns("cConceptos").Visible = True
                    .Columns("cValores").Visible = True
                    .Columns("cTilde").Visible = False
                    .Columns("cConceptos").HeaderText = "Carreras"
                    .Columns("cValores").HeaderText = "Materias"
                    LBRegistros.Text = "Total Materias: " & MiQ & ""
                    .Dock = DockStyle.Fill
                    .Visible = True
                End With
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the students in every career, current or not. The LEFT JOIN keeps careers with no
    ''' students, showing 0.
    ''' </summary>
    Private Sub BtnAlumnosXCarrera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAlumnosXCarrera.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            LimpiaGrids()
            LBRegistros.Text = "..."
            MGral.MiBool = MUpD.SelectSinGridMy("QAxC", "SELECT carreras.IdC, carreras.DenomInter, COUNT(alumnos.IdAlum) AS QAlumnos FROM evnevia.carreras LEFT JOIN evnevia.alumnos ON alumnos.IdC=carreras.IdC GROUP BY carreras.IdC, carreras.DenomInter ORDER BY carreras.IdC")
            If MGral.MiBool = True Then
                Dim MiQ As Int32 = 0
                With DGConceptosYValores
                    For Each MRow As DataRow In MConexiones.GDataSet.Tables("QAxC").Rows
                        .Rows.Add(1)
                        .Rows(.Rows.Count() - 1).Cells("cConceptos").Value = MRow.Item("DenomInter")
                        .Rows(.Rows.Count() - 1).Cells("cValores").Value = MRow.Item("QAlumnos")
                        MiQ += MRow.Item("QAlumnos")
                    Next
                    .Columns("cConceptos").Visible = True
                    .Columns("cValores").Visible = True
                    .Columns("cTilde").Visible = False
                    .Columns("cConceptos").HeaderText = "Carreras"
                    .Columns("cValores").HeaderText = "Alumnos"
                    LBRegistros.Text = "Total Alumnos: " & MiQ & ""
                    .Dock = DockStyle.Fill
                    .Visible = True
                End With
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the students whose DNI appears in more than one student record, one grid row per
    ''' record. It highlights records that repeat the career of the first record with that DNI.
    ''' </summary>
    Private Sub BtnAlumnosDosCarreras_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAlumnosDosCarreras.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' LimpiaGrids also removes the columns this report adds to DGGral, so a later report
            ' or a repeat click starts from an empty grid.
            LimpiaGrids()
            LBRegistros.Text = "..."
            ' The first query returns only the DNI and how many records share it. The per-record
            ' details come from a second query for each DNI inside the loop below.
            MGral.MiBool = MUpD.SelectSinGridMy("Qdni2", "SELECT alumnos.DNI, COUNT(alumnos.IdAlum) AS QAlumnos FROM evnevia.alumnos GROUP BY alumnos.DNI HAVING COUNT(alumnos.IdAlum) >1 ORDER BY alumnos.DNI")
            If MGral.MiBool = True Then
                Dim MiQ As Int32 = 0
                Dim MiDNI As String = ""
                Dim MiNom As String = ""
                Dim MiCarr As String = ""
                Dim MiLeg As Int64 = 0
                Dim MiQAlumnos As Int32 = 0
                ' DGGral has no columns at this point, so the report builds its six text columns
                ' by name before adding any rows.
                With DGGral
                    Dim ColX As New DataGridViewTextBoxColumn
                    .Columns.Add(ColX)
                    .Columns(.Columns.Count - 1).Name = "DNI"
                    Dim ColD As New DataGridViewTextBoxColumn
                    .Columns.Add(ColD)
                    .Columns(.Columns.Count - 1).Name = "Alumno"
                    Dim ColC As New DataGridViewTextBoxColumn
                    .Columns.Add(ColC)
                    .Columns(.Columns.Count - 1).Name = "Carrera"
                    Dim ColL As New DataGridViewTextBoxColumn
                    .Columns.Add(ColL)
                    .Columns(.Columns.Count - 1).Name = "Legajo"
                    Dim ColLS As New DataGridViewTextBoxColumn
                    .Columns.Add(ColLS)
                    .Columns(.Columns.Count - 1).Name = "Legajos"
                    Dim ColO As New DataGridViewTextBoxColumn
                    .Columns.Add(ColO)
                    .Columns(.Columns.Count - 1).Name = "Origen"
                    .Columns("DNI").Width = 70
                    .Columns("Alumno").Width = 150
                    .Columns("Carrera").Width = 130
                    .Columns("Legajo").Width = 60
                    .Columns("Legajos").Width = 40
                    .Columns("Origen").Width = 70
                    .Columns("Legajos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .ReadOnly = True
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .RowHeadersVisible = False
                    For Each MiD1 As DataRow In MConexiones.GDataSet.Tables("Qdni2").Rows
                        MiDNI = ""
                        MiQ = 0
                        ' MiQAlumnos counts every duplicated DNI group returned, including a group
                        ' with a null DNI. That group adds no rows to the grid.
                        MiQAlumnos += 1
                        If IsDBNull(MiD1.Item("DNI")) = False Then
                            MiDNI = MiD1.Item("DNI")
                            If IsDBNull(MiD1.Item("QAlumnos")) = False Then
                                MiQ = MiD1.Item("QAlumnos")
                                ' The DNI is placed inside a quoted SQL string. Backslashes are
                                ' doubled and single quotes are doubled first, so the value cannot
                                ' end the literal early. The results are ordered by LegajoNro.
                                MGral.MiBool = MUpD.SelectSinGridMy("xLeg", "SELECT alumnos.DNI, alumnos.ApyNom, alumnos.LegajoNro, carreras.DenomInter, alumnos.MigradoDe FROM evnevia.alumnos LEFT JOIN evnevia.carreras ON carreras.IdC = alumnos.IdC WHERE alumnos.DNI='" & MiDNI.Replace("\", "\\").Replace("'", "''") & "' ORDER BY alumnos.LegajoNro")
                                If MGral.MiBool = True Then
                                    For Each MiDAL As DataRow In MConexiones.GDataSet.Tables("xLeg").Rows
                                        MiNom = ""
                                        MiCarr = ""
                                        ' The details are reset for each record, so a null ApyNom,
                                        ' DenomInter or LegajoNro shows as empty or 0 instead of
                                        ' the previous record's value.
                                        MiLeg = 0
                                        If IsDBNull(MiDAL.Item("ApyNom")) = False Then
                                            MiNom = MiDAL.Item("ApyNom")
                                        End If
                                        If IsDBNull(MiDAL.Item("DenomInter")) = False Then
                                            MiCarr = MiDAL.Item("DenomInter")
                                        End If
                                        If IsDBNull(MiDAL.Item("LegajoNro")) = False Then
                                            MiLeg = MiDAL.Item("LegajoNro")
                                        End If
                                        .Rows.Add(1)
                                        .Rows(.Rows.Count() - 1).Cells("DNI").Value = MiDNI
                                        .Rows(.Rows.Count() - 1).Cells("Alumno").Value = MiNom
                                        .Rows(.Rows.Count() - 1).Cells("Carrera").Value = MiCarr
                                        .Rows(.Rows.Count() - 1).Cells("Legajo").Value = MiLeg
                                        ' Every record with the same DNI shows the same group
                                        ' count, which comes from the first query.
                                        .Rows(.Rows.Count() - 1).Cells("Legajos").Value = MiQ
                                        ' MigradoDe is copied as it is, so a null value shows as
                                        ' an empty cell.
                                        .Rows(.Rows.Count() - 1).Cells("Origen").Value = MiDAL.Item("MigradoDe")
                                    Next
                                End If
                            End If
                        End If
                    Next
                    ' The highlighting pass depends on the rows being grouped by DNI, as the outer
                    ' query ordered them. The first row of each DNI sets the reference career.
                    MiDNI = ""
                    MiCarr = ""
                    Dim MiTexto As String = ""
                    For J As Int64 = 0 To .Rows.Count() - 1
                        If MiDNI <> .Rows(J).Cells("DNI").Value Then
                            MiDNI = .Rows(J).Cells("DNI").Value
                            MiCarr = .Rows(J).Cells("Carrera").Value
                        Else
                            ' A later row is painted red only if its career equals the first row's
                            ' career for that DNI. For example, the careers A, B, A mark the third
                            ' row, but A, B, B mark none.
                            If MiCarr = .Rows(J).Cells("Carrera").Value Then
                                .Rows(J).DefaultCellStyle.BackColor = Color.Red
                            End If
                        End If
                    Next
                    LBRegistros.Text = "Total DNI más de un legajo: " & MiQAlumnos & ""
                    .Dock = DockStyle.Fill
                    .Visible = True
                End With
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the visible grid, headers included, to the clipboard and pastes it into a new Excel
    ''' workbook. DGGral is chosen before DGConceptosYValores. If neither grid is visible, nothing
    ''' is exported.
    ''' </summary>
    Private Sub PicAExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAExcel.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim MiDGV As DataGridView
            If DGGral.Visible = True Then
                MiDGV = DGGral
            ElseIf DGConceptosYValores.Visible = True Then
                MiDGV = DGConceptosYValores
            Else
                Exit Sub
            End If
            With MiDGV
                ' K becomes the number of visible columns minus one, and MGral.MiLetra turns it
                ' into the last column letter of the paste range. L is the data row count plus
                ' one, to allow for the header line.
                MAritmetico.K = 0
                MAritmetico.L = 0
                For J As Int32 = 0 To .Columns.Count() - 1
                    If .Columns(J).Visible = True Then
                        MAritmetico.K += 1
                    End If
                Next
                MAritmetico.K -= 1
                ' The paste starts at A2, so the range ends at row L + 1. For example, 10 data
                ' rows give L = 11 and a range down to row 12, with the header in row 2 and the
                ' data in rows 3 to 12.
                MAritmetico.L = (.Rows.Count() + 1)
                ' The copy mode is set before SelectAll, so the header text is part of what is
                ' selected for copying.
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                .SelectAll()
                Clipboard.SetDataObject(TextoDeGrilla(MiDGV))
            End With
            Dim xlObject As New Excel.Application
            With xlObject.Application
                ' The pasted data goes into the active sheet of the newly added workbook.
                .Workbooks.Add(Type.Missing)
                .Range("A2:" & MGral.MiLetra(MAritmetico.K) & (MAritmetico.L + 1)).Select()
                .ActiveSheet.Paste()
                ' The same range is selected again after pasting, so the formatting, autofit and
                ' text replacements below act on exactly the pasted block.
                .Range("A2:" & MGral.MiLetra(MAritmetico.K) & (MAritmetico.L + 1)).Select()
                With .Selection
                    .WrapText = False
                    .Orientation = 0
                    .AddIndent = False
                    .ShrinkToFit = False
                    .MergeCells = False
                End With
                .Range("A2:" & MGral.MiLetra(MAritmetico.K) & (MAritmetico.L + 1)).EntireColumn.AutoFit()
                ' Only this grid has the check column, whose values paste as TRUE or FALSE. They
                ' are replaced in the selected range with an empty cell or "SÍ".
                If MiDGV.Name = "DGConceptosYValores" Then
                    .Selection.Replace(What:="FALSE", Replacement:="", MatchCase:=False, SearchFormat:=False, ReplaceFormat:=False)
                    .Selection.Replace(What:="TRUE", Replacement:="SÍ", MatchCase:=False, SearchFormat:=False, ReplaceFormat:=False)
                End If
                .Range("A1").Select()
                ' Excel is shown only after the formatting is done.
                .Visible = True
            End With
            With MiDGV
                ' Clears the selection that SelectAll made in the grid for copying.
                .ClearSelection()
            End With
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' Besides showing the error, its text is stored in MConexiones.Resul, and the cursor
            ' is reset because the normal path did not reach its own reset.
            MConexiones.Resul = ex.Message
            MGral.Menbox(ex.Message)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Binds DGGral to the graduate count of each career. The columns are generated from the
    ''' query's aliases because LimpiaGrids removed the old ones. The LEFT JOIN keeps careers with
    ''' no graduates, showing 0.
    ''' </summary>
    Private Sub BtnEgresadosXCarrera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEgresadosXCarrera.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            LimpiaGrids()
            LBRegistros.Text = "..."
            With DGGral
                .Dock = DockStyle.Fill
                .Visible = False
                .DataSource = Nothing
                .DataSource = MUpD.Populate("SELECT carreras.IdC, carreras.DenomInter, COUNT(egresados_datos.IdEgresado) AS Egresados FROM evnevia.carreras LEFT JOIN evnevia.egresados_datos ON egresados_datos.IdC = carreras.IdC GROUP BY carreras.IdC, carreras.DenomInter ORDER BY carreras.IdC")
                .Visible = True
            End With
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the students of the chosen career whose latest year with a final grade above 3 is more
    ''' than six years before the current year. The HAVING keeps only a latest year at or below the
    ''' current year minus seven.
    ''' </summary>
    Private Sub BtnInactivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInactivos.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            LimpiaGrids()
            LBRegistros.Text = "..."
            ' The cursor is restored before the message, because Exit Sub skips the reset at the
            ' end.
            If MEvnevia.IdC = 0 Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                MGral.Menbox("Seleccione Carrera")
                Exit Sub
            End If
            With DGGral
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .Visible = False
                .DataSource = Nothing
                MAritmetico.K = MUpD.CuantosMy("evnevia.materias", "IdM", "WHERE IdC= " & MEvnevia.IdC & "")
                ' The condition on notas in WHERE drops any student with no grade above 3, even
                ' though the join is a LEFT JOIN. QAprob counts only those passing grades.
                .DataSource = MUpD.Populate("SELECT alumnos.IdC, alumnos.LegajoNro, alumnos.Cohorte,alumnos.ApyNom, COUNT(notas.IdCursante) AS QAprob, MAX(notas.AnioCursada) AS MaxAnioCur FROM evnevia.alumnos LEFT JOIN evnevia.notas ON notas.LegajoNro = alumnos.LegajoNro WHERE alumnos.IdC=" & MEvnevia.IdC & " AND notas.NotaDefinitiva>3 GROUP BY alumnos.ApyNom, alumnos.LegajoNro,alumnos.Cohorte HAVING MAX(notas.AnioCursada)<" & (Year(Today) - 6) & " ORDER BY alumnos.ApyNom")
                ' The columns are renamed and sized only when the query returned rows, since the
                ' code looks them up by name.
                If .Rows.Count > 0 Then
                    .Columns("IdC").Visible = False
                    .Columns("QAprob").HeaderText = "Aprobadas"
                    .Columns("MaxAnioCur").HeaderText = "Última Cursada"
                    .Columns("LegajoNro").Width = 100
                    .Columns("Cohorte").Width = 100
                    .Columns("ApyNom").Width = 250
                    .Columns("QAprob").Width = 70
                    .Columns("MaxAnioCur").Width = 100
                    .Columns("Cohorte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("QAprob").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("MaxAnioCur").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                End If
                .Visible = True
                LBRegistros.Text = "Registros: " & .Rows.Count() & ""
            End With
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the students of the chosen career who are close to finishing: those whose number of
    ''' grades above 3 is more than the career's subject count minus two.
    ''' </summary>
    Private Sub BtnPosiblesEgresados_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPosiblesEgresados.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            LimpiaGrids()
            LBRegistros.Text = "..."
            If MEvnevia.IdC = 0 Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                MGral.Menbox("Seleccione Carrera")
                Exit Sub
            End If
            With DGGral
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                .Visible = False
                .DataSource = Nothing
                ' K holds the number of subjects in the career and sets the threshold in the
                ' HAVING clause. For example, 30 subjects give "> 28", so students with 29 or more
                ' passing grades are listed.
                MAritmetico.K = MUpD.CuantosMy("evnevia.materias", "IdM", "WHERE IdC= " & MEvnevia.IdC & "")
                .DataSource = MUpD.Populate("SELECT alumnos.IdC, alumnos.LegajoNro, alumnos.Cohorte,alumnos.ApyNom, COUNT(notas.IdCursante) AS QAprob, MAX(notas.AnioCursada) AS MaxAnioCur FROM evnevia.alumnos LEFT JOIN evnevia.notas ON notas.LegajoNro = alumnos.LegajoNro WHERE alumnos.IdC=" & MEvnevia.IdC & " AND notas.NotaDefinitiva>3 GROUP BY alumnos.ApyNom, alumnos.LegajoNro,alumnos.Cohorte HAVING COUNT(notas.IdCursante)>" & MAritmetico.K - 2 & " ORDER BY alumnos.ApyNom")
                If .Rows.Count > 0 Then
                    .Columns("IdC").Visible = False
                    .Columns("QAprob").HeaderText = "Aprobadas"
                    .Columns("MaxAnioCur").HeaderText = "Última Cursada"
                    .Columns("LegajoNro").Width = 100
                    .Columns("Cohorte").Width = 100
                    .Columns("ApyNom").Width = 250
                    .Columns("QAprob").Width = 70
                    .Columns("MaxAnioCur").Width = 100
                    .Columns("Cohorte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("QAprob").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("MaxAnioCur").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
                .Visible = True
                LBRegistros.Text = "Registros: " & .Rows.Count() & ""
            End With
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds DGGral to the number of inactive students per career, from inactivos_datos. The LEFT
    ''' JOIN keeps careers with none, showing 0.
    ''' </summary>
    Private Sub BtnInactivosXCarrera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInactivosXCarrera.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            LimpiaGrids()
            LBRegistros.Text = "..."
            With DGGral
                .Dock = DockStyle.Fill
                .Visible = False
                .DataSource = Nothing
                .DataSource = MUpD.Populate("SELECT carreras.IdC, carreras.DenomInter, COUNT(inactivos_datos.IdAlum) AS Inactivos FROM evnevia.carreras LEFT JOIN evnevia.inactivos_datos ON inactivos_datos.IdC = carreras.IdC GROUP BY carreras.IdC, carreras.DenomInter ORDER BY carreras.IdC")
                .Visible = True
            End With
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the chosen career's IdC for the per-career reports. While NoJodas is set, during
    ''' loading, this handler does nothing, because SelectedValue is the bound row object rather
    ''' than an IdC until ValueMember is set.
    ''' </summary>
    Private Sub CBCarreras_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            If MGral.NoJodas = True Then
                Exit Sub
            End If
            MEvnevia.IdC = CBCarreras.SelectedValue
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every student with name, DNI, cohort and career, sorted by career and then by name,
    ''' with a numbered position column.
    ''' </summary>
    Private Sub BtnPadron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPadron.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            LimpiaGrids()
            LBRegistros.Text = "..."
            With DGGral
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                .Visible = False
                .DataSource = Nothing
                ' The query returns a constant 0 as Orden only to create the column. The real
                ' numbers are written after binding.
                .DataSource = MUpD.Populate("SELECT 0 AS Orden, alumnos.ApYNom, alumnos.DNI, alumnos.Cohorte, carreras.DenomInter FROM evnevia.alumnos LEFT JOIN evnevia.carreras ON carreras.IdC = alumnos.IdC ORDER BY carreras.DenomInter, alumnos.ApYNom")
                If .Rows.Count > 0 Then
                    ' The column is named as the query spells it (ApYNom): Mono's lookup by name is
                    ' case-sensitive.
                    .Columns("ApYNom").HeaderText = "Apellido Nombres"
                    .Columns("DenomInter").HeaderText = "Carrera"
                    .Columns("Orden").Width = 70
                    .Columns("ApYNom").Width = 200
                    .Columns("DNI").Width = 100
                    .Columns("Cohorte").Width = 100
                    .Columns("DenomInter").Width = 150
                    .Columns("Cohorte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("DNI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("Orden").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' Orden is filled with the 1-based position in the sorted list, so the third
                    ' row shows 3. The grid is shown only when there is at least one row.
                    For I As Int32 = 0 To .Rows.Count() - 1
                        .Rows(I).Cells("Orden").Value = I + 1
                    Next
                    .Visible = True
                End If
                LBRegistros.Text = "Registros: " & .Rows.Count() & ""
            End With
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the grades of one subject for the students re-enrolled in it in a given year and
    ''' group, using fixed values for the subject, year, division and group.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            LimpiaGrids()
            LBRegistros.Text = "..."
            With DGGral
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                .Visible = False
                .DataSource = Nothing
                ' These fixed values overwrite MEvnevia.IdM, AnioLec, Division and Grupo, and they
                ' stay set after this click.
                MEvnevia.IdM = 4050
                MEvnevia.AnioLec = 2018
                MEvnevia.Division = "B"
                MEvnevia.Grupo = 2
                ' The conditions on reinscripcionanual are in WHERE, so only grade rows with a
                ' matching re-enrolment are returned. DGGral stays hidden when there are none.
                .DataSource = MUpD.Populate("SELECT notas.IdCursante, alumnos.ApyNom, alumnos.Cohorte, alumnos.DNI, notas.Cuatri1, notas.Cuatri1Aprob, notas.Cuatri2, notas.Cuatri2Aprob, notas.CursadaAprobada FROM (evnevia.notas LEFT JOIN evnevia.reinscripcionanual ON reinscripcionanual.LegajoNro = notas.LegajoNro) LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro = notas.LegajoNro WHERE notas.IdM = " & MEvnevia.IdM & " AND reinscripcionanual.IdM = " & MEvnevia.IdM & " AND reinscripcionanual.AnioLec = " & MEvnevia.AnioLec & " AND reinscripcionanual.Grupo=" & MEvnevia.Grupo & " ORDER BY alumnos.ApyNom")
                If .Rows.Count > 0 Then
                    .Visible = True
                End If
                LBRegistros.Text = "Registros: " & .Rows.Count() & ""
            End With
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

End Class
