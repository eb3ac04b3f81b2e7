' Windows Forms screen that shows a graduate's subject records for one career and prints two
' reports from Excel templates. Choosing a career loads its year count and subject total. Choosing
' a student, either from the combo or by typing a DNI, sets LegajoNro, and PoneSitAca then fills
' up to four grids, one per academic year. Selecting a row in any grid clears the selection in the
' other grids, and TomaMateria loads that record into the detail panel. The shared flag NoJodas is
' raised around programmatic changes so the selection handlers ignore them, and both reports read
' LegajoNro, IdC and QMaterias left by those earlier steps.
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Public Class FEgresadosNotas
    
    ''' <summary>
    ''' The form's KeyPress handler replaces a typed noSimD character with SimD, so whatever control
    ''' receives the key gets SimD instead.
    ''' </summary>
    Private Sub FEgresadosNotas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = noSimD Then
            e.KeyChar = SimD
        End If
    End Sub

    Private Sub FEgresadosNotas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            Me.Top = 0
            ' NoJodas is raised during setup so that binding the combos does not run their
            ' SelectedValueChanged handlers and start loading a career or student before the form
            ' is ready.
            NoJodas = True
            MyDiv = "U"
            LimpiaDatos()
            ArmaFilCarreras()
            ArmaCBAlumnos()
            ArmaCBAproDirecta()
            TomaSituaciones()
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            ' NoJodas is reset here as well, so a failed load does not leave every guarded handler
            ' switched off.
            NoJodas = False
        End Try
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the situation table into the three shared arrays, which TomaMateria and
    ''' CambiaColorYSituacion later index by situation code.
    ''' </summary>
    Private Sub TomaSituaciones()
        Try
            For I As Integer = 0 To 9
                CodsSit(I) = 0
                SituacionTx(I) = ""
                SituacionHabilitacion(I) = ""
            Next
            ' Rows come back ordered by Cod and are stored from slot 1 upward, so a slot number
            ' equals its Cod only while the codes run 1, 2, 3 without gaps; slot 0 is always left
            ' at 0 and "".
            MiBool = SelectSinGridMy("XSit", "SELECT Cod, Habilitacion, Situacion FROM evnevia.secuencia ORDER BY Cod")
            Dim MyI As Integer = 0
            Dim miFila As DataRow
            For Each miFila In GDataSet.Tables("XSit").Rows
                MyI += 1
                CodsSit(MyI) = miFila("Cod")
                SituacionTx(MyI) = miFila("Situacion")
                SituacionHabilitacion(MyI) = miFila("Habilitacion")
            Next
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the screen to "no student": LegajoNro becomes 0 and the name shows "...". All four year
    ''' grids are hidden and unbound, and LimpiaNotasPie empties the detail panel. PoneSitAca calls
    ''' this and then restores the student it was showing.
    ''' </summary>
    Private Sub LimpiaDatos()
        Try
            LegajoNro = 0
            TxAlumnoActivo.Text = "..."
            DG1.Visible = False
            DG1.DataSource = Nothing
            DG2.Visible = False
            DG2.DataSource = Nothing
            DG3.Visible = False
            DG3.DataSource = Nothing
            DG4.Visible = False
            DG4.DataSource = Nothing
            LimpiaNotasPie()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds CBCarreras to all careers sorted by DenomInter, with IdC as the value. If the query
    ''' returns no rows, the combo is left unbound and empty.
    ''' </summary>
    Private Sub ArmaFilCarreras()
        Try
            With CBCarreras
                Dim SQLEle As String
                Dim miTabla As DataTable
                .DataSource = Nothing
                SQLEle = "SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter"
                miTabla = Populate(SQLEle)
                If miTabla.Rows.Count > 0 Then
                    .DataSource = miTabla
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills CBAlumnos with the graduates of the current career, sorted by name, with LegajoNro as
    ''' the value. The NoJodas guard stops the binding from firing CBAlumnos_SelectedValueChanged.
    ''' </summary>
    Private Sub ArmaCBAlumnos()
        Try
            Dim SQLEle As String
            Dim miTabla As DataTable
            NoJodas = True
            With CBAlumnos
                .DataSource = Nothing
                ' Both a visible career name and a nonzero IdC are required. Otherwise the combo
                ' is just left unbound, for example on first load, before any career is chosen.
                If CBCarreras.Text <> "" And IdC <> 0 Then
                    SQLEle = "SELECT LegajoNro, ApyNom FROM evnevia.egresados_datos WHERE IdC = " & IdC & " ORDER BY ApyNom"
                    miTabla = Populate(SQLEle)
                    If miTabla.Rows.Count > 0 Then
                        .DataSource = miTabla
                        .ValueMember = "LegajoNro"
                        .DisplayMember = "ApyNom"
                        LimpiaCombo(CBAlumnos)
                        .DropDownWidth = .Width * 2
                        .SelectedText = ""
                    End If
                End If
            End With
            ' NoJodas is left False on return whatever it was on entry, so a caller that raised it
            ' earlier is no longer guarded after this call.
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds CBOtrosTipo to the list of approval causes ordered by IdCausa. TomaMateria later sets
    ''' its Text from the stored AprobadoPor value rather than selecting by value.
    ''' </summary>
    Private Sub ArmaCBAproDirecta()
        Try
            NoJodas = True
            With CBOtrosTipo
                Dim SQLEle As String
                Dim miTabla As DataTable
                .DataSource = Nothing
                SQLEle = "SELECT IdCausa, Causas FROM evnevia.causasad ORDER BY IdCausa"
                miTabla = Populate(SQLEle)
                If miTabla.Rows.Count > 0 Then
                    .DataSource = miTabla
                    .ValueMember = "IdCausa"
                    .DisplayMember = "Causas"
                    LimpiaCombo(CBOtrosTipo)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the career clears the student and grids, then reloads the career's year count
    ''' (AniosAca) and subject total (QMaterias) before rebuilding the student list.
    ''' </summary>
    Private Sub CBCarreras_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            Dim miFila As DataRow
            Dim MyB As Boolean
            If NoJodas Then Exit Sub
            NoJodas = True
            LimpiaDatos()
            ' IdC is set from the selected value, so later queries in this form (student list, DNI
            ' search, grids, reports) all use this career.
            IdC = CBCarreras.SelectedValue
            AniosAca = 0
            QMaterias = 0
            MiBool = SelectSinGridMy("xQM", "SELECT AniosAca, QMate FROM evnevia.carreras WHERE IdC = " & IdC & "")
            ' If the career has no row, Rows(0) throws; the catch shows the message and releases
            ' NoJodas.
            miFila = GDataSet.Tables("xQM").Rows(0)
            MyB = Not IsDBNull(miFila("AniosAca"))
            ' A null AniosAca or QMate leaves the value at 0. With AniosAca 0, PoneSitAca fills no
            ' grid, and QMaterias 0 is the divisor used in the percentage report.
            If MyB Then AniosAca = miFila("Aniosaca")
            MyB = Not IsDBNull(miFila("QMate"))
            If MyB Then QMaterias = miFila("QMate")
            ArmaCBAlumnos()
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            NoJodas = False
        End Try
    End Sub

    ''' <summary>
    ''' Picking a student stores the legajo and name, loads DNI, origin and register page, then
    ''' rebuilds the year grids and clears the DNI search box.
    ''' </summary>
    Private Sub CBAlumnos_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBAlumnos.SelectedValueChanged
        Try
            Dim miFila As DataRow
            Dim MyB As Boolean
            If NoJodas Then Exit Sub
            LegajoNro = CBAlumnos.SelectedValue
            TxAlumnoActivo.Text = CBAlumnos.Text
            aluDNI = ""
            MiBool = SelectSinGridMy("mDNI", "SELECT DNI,MigradoDe,MatrizLF FROM evnevia.egresados_datos WHERE LegajoNro = " & LegajoNro & "")
            If MiBool Then
                miFila = GDataSet.Tables("mDNI").Rows(0)
                MyB = Not IsDBNull(miFila("DNI"))
                ' A null DNI leaves aluDNI empty but keeps whatever LBDNI already showed for the
                ' previous student.
                If MyB Then
                    aluDNI = miFila("DNI")
                    LBDNI.Text = aluDNI
                End If
                MyB = Not IsDBNull(miFila("MigradoDe"))
                If MyB Then
                    LBOrigen.Text = miFila("MigradoDe")
                Else
                    LBOrigen.Text = ""
                End If
                MyB = Not IsDBNull(miFila("MatrizLF"))
                If MyB Then
                    TxMatrizLibroFolio.Text = miFila("MatrizLF")
                Else
                    TxMatrizLibroFolio.Text = ""
                End If
            End If
            ' PoneSitAca runs even when the detail query failed, because the grids depend only on
            ' LegajoNro and IdC.
            PoneSitAca()
            LimpiaFilAlumnos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the DNI box looks up that DNI within the selected career and makes the
    ''' match the active student, without using the student combo.
    ''' </summary>
    Private Sub TxFilDNI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFilDNI.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' SuppressKeyPress stops the Enter key from also going through KeyPress, so the
                ' single-line text box does not beep.
                e.SuppressKeyPress = True
                If CBCarreras.Text <> "" And IdC <> 0 Then
                    Dim miFila As DataRow
                    ' Backslashes are doubled first and then single quotes, so that the typed text
                    ' stays inside the MySQL string literal; for example, 12'3 is sent as '12''3'.
                    MiBool = SelectSinGridMy("xA", "SELECT LegajoNro, ApyNom, MigradoDe, MatrizLF FROM evnevia.egresados_datos WHERE IdC = " & IdC & " AND DNI = '" & Replace(Replace(TxFilDNI.Text, "\", "\\"), "'", "''") & "'")
                    If Not MiBool Then
                        Menbox("No se encontró el Documento " & TxFilDNI.Text & " en la carrera " & CBCarreras.Text & "")
                    Else
                        ' Only the first matching row is used if the same DNI appears more than
                        ' once in the career.
                        miFila = GDataSet.Tables("xA").Rows(0)
                        If Not IsDBNull(miFila("LegajoNro")) AndAlso Not IsDBNull(miFila("ApyNom")) Then
                            aluDNI = TxFilDNI.Text
                            LBDNI.Text = aluDNI
                            LegajoNro = miFila("LegajoNro")
                            TxAlumnoActivo.Text = miFila("ApyNom")
                            LimpiaCombo(CBAlumnos)
                            If Not IsDBNull(miFila("MigradoDe")) Then
                                LBOrigen.Text = miFila("MigradoDe")
                            Else
                                ' A null origin shows "..." here, whereas the combo path shows an
                                ' empty label.
                                LBOrigen.Text = "..."
                            End If
                            If Not IsDBNull(miFila("MatrizLF")) Then TxMatrizLibroFolio.Text = miFila("MatrizLF") Else TxMatrizLibroFolio.Text = ""
                            PoneSitAca()
                        Else
                            Menbox("Error de registro para el DNI solicitado")
                        End If
                    End If
                Else
                    Menbox("Seleccione carrera")
                End If
                ' The search box is cleared after every Enter, whether the lookup succeeded,
                ' failed or no career was chosen.
                LimpiaFilAlumnos()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the DNI search box with NoJodas raised, so the text change is not treated as user
    ''' input.
    ''' </summary>
    Private Sub LimpiaFilAlumnos()
        Try
            NoJodas = True
            TxFilDNI.Text = ""
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds one grid per academic year for the active student and colours each subject's
    ''' Habilitacion cell by its situation code.
    ''' </summary>
    Private Sub PoneSitAca()
        Try
            Dim MiGridPA As DataGridView
            ' LimpiaDatos resets the legajo to 0 and the name to "...", so both are saved first
            ' and put back after it runs.
            MiBox = TxAlumnoActivo.Text
            L = LegajoNro
            NoJodas = True
            LimpiaDatos()
            LegajoNro = L
            TxAlumnoActivo.Text = MiBox
            ' With no student chosen, all grids stay hidden and the method stops after a prompt.
            If LegajoNro = 0 Then
                Menbox("Elija alumno/a por favor.")
                NoJodas = False
                Exit Sub
            End If
            Dim MyT As Long
            MiGridPA = DG1
            ' Years 1 to 4 map to DG1 to DG4. For a later year, no Case matches and the previous
            ' grid is reused, so with AniosAca 5 the fifth year's data replaces the fourth year's
            ' in DG4.
            For a As Integer = 1 To AniosAca
                Select Case a
                    Case 1
                        MiGridPA = DG1
                    Case 2
                        MiGridPA = DG2
                    Case 3
                        MiGridPA = DG3
                    Case 4
                        MiGridPA = DG4
                End Select
                With MiGridPA
                    .DataSource = Nothing
                    ' Only records whose subject belongs to this career and year are returned,
                    ' because the WHERE tests materias columns even though the joins are LEFT.
                    ' Rows follow materias.Ordenador.
                    .DataSource = Populate("SELECT egresados_notas.IdNotaEgre, egresados_notas.IdM, egresados_notas.AnioCursada, egresados_notas.QMReq, egresados_notas.QMReqAprob, egresados_notas.QMReqCAprob, materias.QImpacta, materias.AnioAca, materias.Nombre, secuencia.Habilitacion, secuencia.Situacion, secuencia.Cod, egresados_notas.LegajoNro FROM (evnevia.egresados_notas LEFT JOIN evnevia.materias ON egresados_notas.IdM = materias.IdM) LEFT JOIN evnevia.secuencia ON egresados_notas.situacion = secuencia.Cod WHERE materias.IdC = " & IdC & " AND materias.AnioAca = " & a & " And egresados_notas.LegajoNro = " & LegajoNro & " ORDER BY materias.Ordenador")
                    If .Rows.Count > 0 Then
                        .Columns("IdNotaEgre").Visible = False
                        .Columns("IdM").Visible = False
                        .Columns("AnioCursada").Visible = False
                        .Columns("LegajoNro").Visible = False
                        .Columns("QMReq").Visible = False
                        .Columns("QMReqAprob").Visible = False
                        .Columns("QMReqCAprob").Visible = False
                        .Columns("QImpacta").Visible = False
                        .Columns("AnioAca").Visible = False
                        .Columns("Situacion").Visible = False
                        .Columns("Cod").Visible = False

                        .Columns("AnioCursada").HeaderText = "Año_L"
                        ' The visible subject column is titled with the year, for example
                        ' "Materias 2º Año" when a is 2.
                        .Columns("Nombre").HeaderText = "Materias " & a & "º Año"
                        .Columns("Habilitacion").HeaderText = "Habilitac."
                        .Columns("Nombre").Width = 250
                        .Columns("Habilitacion").Width = 100

                        .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        For MyT = 0 To .Rows.Count - 1
                            ' Rows with no matching situation code are left in the default
                            ' colours.
                            If IsDBNull(.Rows(CInt(MyT)).Cells("Cod").Value()) Then Continue For
                            MiCod = .Rows(CInt(MyT)).Cells("Cod").Value()
                            MiCodTx = .Rows(CInt(MyT)).Cells("Situacion").Value()
                            With .Rows(CInt(MyT)).Cells("Habilitacion")
                                ' Code 1 is red, codes 2, 3, 4 and 8 are yellow, codes 5 and 6 are
                                ' teal, and code 7 is blue. Any other code keeps the default
                                ' style. CambiaColorYSituacion repeats this mapping, so both must
                                ' be changed together.
                                If MiCod = 1 Then ' NI
                                    .Style.BackColor = Color.Red
                                    .Style.ForeColor = Color.White
                                ElseIf MiCod = 2 Or MiCod = 3 Or MiCod = 4 Or MiCod = 8 Then ' Fecha de final colocada, se anotó a rendir, SC
                                    .Style.BackColor = Color.Yellow
                                    .Style.ForeColor = Color.Black
                                ElseIf MiCod = 5 Or MiCod = 6 Then
                                    .Style.BackColor = Color.Teal
                                    .Style.ForeColor = Color.White
                                ElseIf MiCod = 7 Then
                                    .Style.BackColor = Color.Blue
                                    .Style.ForeColor = Color.White
                                End If
                            End With
                        Next
                    End If
                    ' The grid is shown even when the year has no records, so it appears empty
                    ' rather than hidden.
                    .Visible = True
                End With
            Next
            NoJodas = False
        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The four SelectionChanged handlers keep a single selection across the grids. The newest
    ''' selection clears the others and loads that row into the detail panel.
    ''' </summary>
    Private Sub DG1_SelectionChanged(sender As Object, e As EventArgs) Handles DG1.SelectionChanged
        Try
            Dim MiGrid As DataGridView = DG1
            If NoJodas Then Exit Sub
            If IsNothing(MiGrid.CurrentRow) Then Exit Sub
            NoJodas = True
            ' ClearSelection raises the other grids' SelectionChanged events, which return at once
            ' because NoJodas is raised around these calls.
            DG2.ClearSelection()
            DG3.ClearSelection()
            DG4.ClearSelection()
            NoJodas = False
            ' NoJodas is dropped before TomaMateria because TomaMateria raises and releases the
            ' flag itself.
            TomaMateria(DG1, MiGrid.CurrentRow.Index)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DG2_SelectionChanged(sender As Object, e As EventArgs) Handles DG2.SelectionChanged
        Try
            Dim MiGrid As DataGridView = DG2
            If NoJodas Then Exit Sub
            If IsNothing(MiGrid.CurrentRow) Then Exit Sub
            NoJodas = True
            DG1.ClearSelection()
            DG3.ClearSelection()
            DG4.ClearSelection()
            NoJodas = False
            TomaMateria(DG2, MiGrid.CurrentRow.Index)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DG3_SelectionChanged(sender As Object, e As EventArgs) Handles DG3.SelectionChanged
        Try
            Dim MiGrid As DataGridView = DG3
            If NoJodas Then Exit Sub
            If IsNothing(MiGrid.CurrentRow) Then Exit Sub
            NoJodas = True
            DG1.ClearSelection()
            DG2.ClearSelection()
            DG4.ClearSelection()
            NoJodas = False
            TomaMateria(DG3, MiGrid.CurrentRow.Index)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DG4_SelectionChanged(sender As Object, e As EventArgs) Handles DG4.SelectionChanged
        Try
            Dim MiGrid As DataGridView = DG4
            If NoJodas Then Exit Sub
            If IsNothing(MiGrid.CurrentRow) Then Exit Sub
            NoJodas = True
            DG1.ClearSelection()
            DG2.ClearSelection()
            DG3.ClearSelection()
            NoJodas = False
            TomaMateria(DG4, MiGrid.CurrentRow.Index)
            ' Only the DG4 handler marks its current cell as selected again after TomaMateria has
            ' filled the panel.
            MiGrid.CurrentCell.Selected = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the detail panel for the selected grid row. Identifiers and counts come from the
    ''' grid's hidden columns, and the grades, final exam and situation come from a fresh read of
    ''' the egresados_notas record.
    ''' </summary>
    Private Sub TomaMateria(xGrid As DataGridView, xRow As Long)
        Try
            Dim miFila As DataRow
            Dim MiGrid As DataGridView = xGrid
            NoJodas = True
            ' LimpiaNotasPie collapses the panel's third column to width 0, so it is reopened to
            ' 200 here, after the clear.
            LimpiaNotasPie()
            With TableLayoutPanel1
                .ColumnStyles(2).Width = 200
            End With
            ' These cells exist only because PoneSitAca's query returns them, hidden. Removing a
            ' column from that query breaks these reads.
            TxMateriaActiva.Text = MiGrid.Rows(xRow).Cells("Nombre").Value
            IdNotaEgre = MiGrid.Rows(xRow).Cells("IdNotaEgre").Value
            IdM = MiGrid.Rows(xRow).Cells("IdM").Value
            AnioAca = CLng(MiGrid.Rows(xRow).Cells("AnioAca").Value)
            QMR = MiGrid.Rows(xRow).Cells("QMReq").Value
            QMRap = MiGrid.Rows(xRow).Cells("QMReqAprob").Value
            QMRCURap = MiGrid.Rows(xRow).Cells("QMReqCAprob").Value
            QImpacta = MiGrid.Rows(xRow).Cells("QImpacta").Value
            CodSituacion = MiGrid.Rows(xRow).Cells("Cod").Value
            MiCodTx = MiGrid.Rows(xRow).Cells("Habilitacion").Value
            ' The text from the grid row overwrites the shared situation array entry for this
            ' code, so later lookups by this code show the joined text.
            SituacionTx(CodSituacion) = MiGrid.Rows(xRow).Cells("Situacion").Value
            TxSitAcademica.Text = SituacionTx(CodSituacion)
            MiBool = SelectSinGridMy("CUR", "SELECT Cuatri1, Cuatri1Aprob, Cuatri2, Cuatri2Aprob, AnioCursada, CursadaAprobada, FinalLibro, FinalFolio, FinalFecha, FinalNota, AprobadoPor, AprobadoPorNota, Situacion, NotaDefinitiva FROM evnevia.egresados_notas WHERE IdNotaEgre = " & IdNotaEgre & "")
            ' If the record cannot be read, the panel keeps only the values taken from the grid.
            If Not MiBool Then
                NoJodas = False
                Exit Sub
            End If
            miFila = GDataSet.Tables("CUR").Rows(0)
            If Not IsDBNull(miFila("AnioCursada")) Then
                TxAnioCursada.Text = miFila("AnioCursada")
            End If
            If Not IsDBNull(miFila("Cuatri1")) Then
                TxNotaC1.Text = miFila("Cuatri1")
            End If
            If Not IsDBNull(miFila("Cuatri1Aprob")) Then
                LBC1.Text = miFila("Cuatri1Aprob")
            End If
            If Not IsDBNull(miFila("Cuatri2")) Then
                TxNotaC2.Text = miFila("Cuatri2")
            End If
            If Not IsDBNull(miFila("Cuatri2Aprob")) Then
                LBC2.Text = miFila("Cuatri2Aprob")
            End If
            If Not IsDBNull(miFila("CursadaAprobada")) Then
                ' A non-null CursadaAprobada value is converted to Boolean for the check box.
                CHCursadaAcre.Checked = miFila("CursadaAprobada")
            End If
            If Not IsDBNull(miFila("FinalLibro")) Then
                TxFinalLibro.Text = miFila("FinalLibro")
            End If
            If Not IsDBNull(miFila("FinalFolio")) Then
                TxFinalFolio.Text = miFila("FinalFolio")
            End If
            If Not IsDBNull(miFila("FinalFecha")) Then
                ' The stored final-exam date is turned into display text by FechaMyAFecha before
                ' it goes into the box.
                TxFinalFecha.Text = FechaMyAFecha(miFila("FinalFecha"))
            End If
            If Not IsDBNull(miFila("FinalNota")) Then
                TxFinalNota.Text = miFila("FinalNota")
            End If
            If Not IsDBNull(miFila("AprobadoPor")) Then
                CBOtrosTipo.Text = miFila("AprobadoPor")
            End If
            If Not IsDBNull(miFila("AprobadoPorNota")) Then
                TxOtrosNota.Text = miFila("AprobadoPorNota")
            End If
            ' A situation stored on the record replaces the code taken from the grid, and its text
            ' is looked up in SituacionTx by that code.
            If Not IsDBNull(miFila("Situacion")) Then
                CodSituacion = miFila("Situacion")
                TxSitAcademica.Text = SituacionTx(CodSituacion)
            End If
            If Not IsDBNull(miFila("NotaDefinitiva")) Then
                TxNotaDefinitiva.Text = miFila("NotaDefinitiva")
            End If
            Dim TablaCorrelativas As DataTable
            With CBMRequeridas
                ' Prerequisites are loaded only after the first year. For first-year subjects, the
                ' combo keeps the "Materias Requeridas" caption set by LimpiaNotasPie.
                If AnioAca > 1 Then
                    TablaCorrelativas = Populate("SELECT correlativas.IdMReq, materias.DenomInt FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM = correlativas.IdMReq WHERE correlativas.IdM = " & IdM & " ORDER BY materias.AnioAca, materias.DenomInt")
                    .DataSource = TablaCorrelativas
                    .DisplayMember = "DenomInt"
                    .ValueMember = "IdMReq"
                End If
            End With
            With CBImpactaEn
                ' Dependent subjects are listed only when this subject is not in the career's last
                ' year; AniosAca is the career total loaded on career change.
                If AnioAca < AniosAca Then
                    TablaCorrelativas = Populate("SELECT correlativas.IdM, materias.DenomInt FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM = correlativas.IdM  WHERE correlativas.IdMReq = " & IdM & "  ORDER BY materias.AnioAca, materias.DenomInt")
                    .DataSource = TablaCorrelativas
                    .DisplayMember = "DenomInt"
                    .ValueMember = "IdM"
                End If
            End With
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every detail field to empty or "SC", unbinds both correlative combos and restores
    ''' their captions, and hides the panel's third column by setting its width to 0.
    ''' </summary>
    Private Sub LimpiaNotasPie()
        Try
            TxMateriaActiva.Text = "..."
            TxNotaC1.Text = ""
            LBC1.Text = "SC"
            TxNotaC2.Text = ""
            LBC2.Text = "SC"
            TxAnioCursada.Text = ""
            CHCursadaAcre.Checked = False
            TxFinalLibro.Text = ""
            TxFinalFolio.Text = ""
            TxFinalFecha.Text = ""
            TxFinalNota.Text = ""
            CBOtrosTipo.Text = ""
            TxOtrosNota.Text = ""
            TxSitAcademica.Text = ""
            TxNotaDefinitiva.Text = ""
            With CBMRequeridas
                .DataSource = Nothing
                .Text = "Materias Requeridas"
            End With
            With CBImpactaEn
                .Text = "Impacta en"
                .DataSource = Nothing
            End With
            With TableLayoutPanel1
                .ColumnStyles(2).Width = 0
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each GotFocus handler copies the control's current text into its Tag, keeping the value the
    ''' field had when focus arrived.
    ''' </summary>
    Private Sub TxAnioCursada_GotFocus(sender As Object, e As EventArgs) Handles TxAnioCursada.GotFocus
        Try
            If Not IsDBNull(TxAnioCursada.Text) Then
                TxAnioCursada.Tag = TxAnioCursada.Text
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNotaC1_GotFocus(sender As Object, e As EventArgs) Handles TxNotaC1.GotFocus
        Try
            TxNotaC1.Tag = TxNotaC1.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNotaC2_GotFocus(sender As Object, e As EventArgs) Handles TxNotaC2.GotFocus
        Try
            TxNotaC2.Tag = TxNotaC2.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFinalLibro_GotFocus(sender As Object, e As EventArgs) Handles TxFinalLibro.GotFocus
        Try
            TxFinalLibro.Tag = TxFinalLibro.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFinalFolio_GotFocus(sender As Object, e As EventArgs) Handles TxFinalFolio.GotFocus
        Try
            TxFinalFolio.Tag = TxFinalFolio.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFinalFecha_GotFocus(sender As Object, e As EventArgs) Handles TxFinalFecha.GotFocus
        Try
            TxFinalFecha.Tag = TxFinalFecha.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFinalNota_GotFocus(sender As Object, e As EventArgs) Handles TxFinalNota.GotFocus
        Try
            TxFinalNota.Tag = TxFinalNota.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBOtrosTipo_GotFocus(sender As Object, e As EventArgs) Handles CBOtrosTipo.GotFocus
        Try
            CBOtrosTipo.Tag = CBOtrosTipo.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOtrosNota_GotFocus(sender As Object, e As EventArgs) Handles TxOtrosNota.GotFocus
        Try
            TxOtrosNota.Tag = TxOtrosNota.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxSitAcademica_GotFocus(sender As Object, e As EventArgs) Handles TxSitAcademica.GotFocus
        Try
            TxSitAcademica.Tag = TxSitAcademica.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNotaDefinitiva_GotFocus(sender As Object, e As EventArgs) Handles TxNotaDefinitiva.GotFocus
        Try
            TxNotaDefinitiva.Tag = TxNotaDefinitiva.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the current situation code, shows its text, and recolours the Habilitacion cell of row
    ''' IRowSelec in the grid for the current subject's year, writing the situation's habilitation
    ''' text into it.
    ''' </summary>
    Private Sub CambiaColorYSituacion(XXSit As Integer)
        Try
            CodSituacion = XXSit
            NoJodas = True
            TxSitAcademica.Text = SituacionTx(CodSituacion)
            Dim MiGrid As DataGridView
            MiGrid = DG1
            ' AnioAca 1 to 4 selects DG1 to DG4; for example, AnioAca 3 gives Case 2 and DG3. Any
            ' other year stays on DG1.
            Select Case AnioAca - 1
                Case 0
                    MiGrid = DG1
                Case 1
                    MiGrid = DG2
                Case 2
                    MiGrid = DG3
                Case 3
                    MiGrid = DG4
            End Select

            ' IRowSelec must be a valid row index of the chosen grid, or the indexer throws and
            ' the catch only shows the message.
            With MiGrid.Rows(IRowSelec).Cells("Habilitacion")
                .Value = SituacionHabilitacion(CodSituacion)
                If CodSituacion = 1 Then ' NI
                    .Style.BackColor = Color.Red
                    .Style.ForeColor = Color.White
                ElseIf CodSituacion = 2 Or CodSituacion = 3 Or CodSituacion = 4 Or CodSituacion = 8 Then ' Fecha de final colocada, se anotó a rendir, SC
                    .Style.BackColor = Color.Yellow
                    .Style.ForeColor = Color.Black
                ElseIf CodSituacion = 5 Or CodSituacion = 6 Then
                    .Style.BackColor = Color.Teal
                    .Style.ForeColor = Color.White
                ElseIf CodSituacion = 7 Then
                    .Style.BackColor = Color.Blue
                    .Style.ForeColor = Color.White
                End If
            End With
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Offers two report types in the EMisOptions dialog, hides its other three options, and prints
    ''' the one whose label comes back in xOption.
    ''' </summary>
    Private Sub BtnConstancias_Click(sender As Object, e As EventArgs) Handles BtnConstancias.Click
        Try
            EMisOptions.RB1.Text = "% Materias Aprobadas"
            EMisOptions.RB2.Text = "Analítico Parcial"
            EMisOptions.RB3.Visible = False
            EMisOptions.RB4.Visible = False
            EMisOptions.RB5.Visible = False
            EMisOptions.ShowDialog()
            ' The comparison uses the same label texts assigned to RB1 and RB2 above, so renaming
            ' an option requires changing both places. Closing without a match prints nothing.
            If xOption = "% Materias Aprobadas" Then
                ImprimeConstPorcentaje()
            ElseIf xOption = "Analítico Parcial" Then
                ImprimeAnaParcial()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
#Region "Constancia"
    ''' <summary>
    ''' Prints the percentage report only when the template is present locally or could be
    ''' downloaded.
    ''' </summary>
    Private Sub ImprimeConstPorcentaje()
        Try
            If ChequeaPlantillaConstancia() Then
                ConsMatApro()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the template already exists under MiUbi or the download completes. Any
    ''' download error shows its message and leaves the initial False.
    ''' </summary>
    Private Function ChequeaPlantillaConstancia() As Boolean
        ChequeaPlantillaConstancia = False
        Try
            If Not System.IO.File.Exists("" & MiUbi & "ConstMatApro2018.xltx") Then
                ' The download uses the account in My.Settings, shows no progress dialog, times
                ' out after 30000 ms, and overwrites any partial file.
                My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "ConstMatApro2018.xltx", "" & MiUbi & "ConstMatApro2018.xltx", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If
            Return True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Fills the percentage template for the active student and career, prints it, and closes it
    ''' without saving, so the template file itself is never changed.
    ''' </summary>
    Private Sub ConsMatApro()
        Dim MiEx As Excel.Application = Nothing
        Try
            Dim QMatApro As Long
            ' QMatApro counts this student's records with Situacion 7. For example, with QMaterias
            ' 40 and QMatApro 30, row 8 gets 10 and StrADec2 receives 75 (30*100/40).
            QMatApro = CuantosMy("evnevia.egresados_notas", "IdNotaEgre", "WHERE LegajoNro = " & LegajoNro & " AND Situacion =7")
            ' A new Excel instance is started for each report, and the Finally block hands it to
            ' CierraExcel even when opening, filling or printing fails.
            MiEx = New Excel.Application
            With MiEx.Application
                .Workbooks.Open("" & MiUbi & "ConstMatApro2018.xltx")
                .Cells(2, 2) = TxAlumnoActivo.Text
                .Cells(3, 3) = aluDNI
                .Cells(5, 4) = CBCarreras.Text
                .Cells(6, 4) = QMaterias
                .Cells(7, 4) = QMatApro
                .Cells(8, 4) = QMaterias - QMatApro
                .Cells(9, 6) = StrADec2(((QMatApro * 100) / QMaterias), 2)
                ' The leading apostrophe makes Excel keep the formatted date as text instead of
                ' converting it.
                .Cells(11, 3) = "'" & FechaL(Today) & ""
                .ActiveWorkbook.PrintOut()
                ' Close(0) passes False for SaveChanges, so the filled copy is discarded after
                ' printing.
                .ActiveWorkbook.Close(0)
            End With
        Catch ex As Exception
            ' Errors here are stored in Resul and shown with Menbox.
            Resul = ex.Message
            Menbox(ex.Message)
        Finally
            CierraExcel(MiEx)
        End Try
    End Sub

#End Region
#Region "Parcial"
    ''' <summary>
    ''' Prints the partial transcript only when its template is available locally or could be
    ''' downloaded.
    ''' </summary>
    Private Sub ImprimeAnaParcial()
        Try
            If ChequeaPlantillaAnaPar() Then
                AnaPar()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same check-and-download logic as ChequeaPlantillaConstancia, for the transcript template,
    ''' with the same False result on failure.
    ''' </summary>
    Private Function ChequeaPlantillaAnaPar() As Boolean
        ChequeaPlantillaAnaPar = False
        Try
            If Not System.IO.File.Exists("" & MiUbi & "AnaliticoParcialCUE.xltx") Then
                My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "AnaliticoParcialCUE.xltx", "" & MiUbi & "AnaliticoParcialCUE.xltx", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If
            Return True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the partial transcript. It writes the student heading, then one row per subject with
    ''' a definitive grade above 3, and spells out the average that the template holds in D74. Then
    ''' it prints and closes without saving.
    ''' </summary>
    Private Sub AnaPar()
        Dim MiEx As Excel.Application = Nothing
        Try
            Dim miFila As DataRow
            MiEx = New Excel.Application
            Dim I As Integer = 21
            Dim MyS As String = ""
            Dim MyS2 As String = ""
            Me.Cursor = Cursors.WaitCursor
            With MiEx.Application
                .Workbooks.Open("" & MiUbi & "AnaliticoParcialCUE.xltx")
                ' Assigning one value to a multi-cell range writes it into every cell of the
                ' range.
                .Range("A12:E12").Value = "Conste que " & TxAlumnoActivo.Text & ""
                ' The career's full Denominacion is read here instead of the DenomInter shown in
                ' the combo, and the subject total is QMaterias as loaded on career change.
                .Range("A13", "E15").Value = "D.N.I.  Nº " & LBDNI.Text & "  ha aprobado las Perspectivas y / o Espacios Curriculares que, con las respectivas calificaciones,  que abajo se registran, correspondientes a la carrera de " & SelectValorMy("carre", "SELECT Denominacion FROM evnevia.carreras WHERE IdC = " & IdC & "") & ". Sobre un total de " & QMaterias & " asignaturas."

                ' Only records with NotaDefinitiva above 3 are listed, sorted by year and then
                ' subject name. When none match, MiBool is False and the template prints with just
                ' the heading.
                MiBool = SelectSinGridMy("xAp", "SELECT materias.AnioAca, materias.Nombre, egresados_notas.FinalFecha, egresados_notas.NotaDefinitiva, egresados_notas.AprobadoPor FROM evnevia.egresados_notas LEFT JOIN evnevia.materias ON materias.IdM = egresados_notas.IdM WHERE egresados_notas.LegajoNro = " & LegajoNro & " AND egresados_notas.NotaDefinitiva>3 ORDER BY materias.AnioAca, materias.Nombre")
                If MiBool Then
                    For Each miFila In GDataSet.Tables("xAp").Rows
                        I += 1
                        ' Years 1 to 4 get an ordinal label in column A; any other year leaves the
                        ' cell blank.
                        Select Case miFila("AnioAca")
                            Case 1
                                .Range("A" & I & ":A" & I & "").Value = "1ro."
                            Case 2
                                .Range("A" & I & ":A" & I & "").Value = "2do."
                            Case 3
                                .Range("A" & I & ":A" & I & "").Value = "3ro."
                            Case 4
                                .Range("A" & I & ":A" & I & "").Value = "4to."
                        End Select
                        .Range("B" & I & ":B" & I & "").Value = miFila("Nombre")
                        ' Column C shows the final-exam date when one exists, otherwise the
                        ' approval cause, otherwise nothing.
                        If Not IsDBNull(miFila("FinalFecha")) Then
                            .Range("C" & I & ":C" & I & "").Value = "'" & FechaMyAFecha(miFila("FinalFecha")) & ""
                        ElseIf Not IsDBNull(miFila("AprobadoPor")) Then
                            .Range("C" & I & ":C" & I & "").Value = miFila("AprobadoPor")
                        End If
                        .Range("D" & I & ":D" & I & "").Value = miFila("NotaDefinitiva")
                    Next
                    ' D74 (the average) is read back as text with two decimals. A leading "1" is taken as
                    ' a two-digit whole part. For example, "7,35" gives MyS "7" and MyS2 "35", so
                    ' E74 becomes "SIETE 35/100", and "10,00" gives "10" and "00".
                    MiStr = Format(.Range("D74:D74").Value, "0.00")
                    If Strings.Left(MiStr, 1) = "1" Then
                        MyS = Strings.Left(MiStr, 2)
                        MyS2 = Mid(MiStr, 4, 2)
                    Else
                        MyS = Strings.Left(MiStr, 1)
                        MyS2 = Mid(MiStr, 3, 2)
                    End If
                    ' MyS is text, and each Case compares it as a number. A whole part outside 4
                    ' to 10 matches no Case and leaves E74 as the template had it.
                    Select Case MyS
                        Case 4
                            .Range("E74:E74").Value = "CUATRO " & MyS2 & "/100"
                        Case 5
                            .Range("E74:E74").Value = "CINCO " & MyS2 & "/100"
                        Case 6
                            .Range("E74:E74").Value = "SEIS " & MyS2 & "/100"
                        Case 7
                            .Range("E74:E74").Value = "SIETE " & MyS2 & "/100"
                        Case 8
                            .Range("E74:E74").Value = "OCHO " & MyS2 & "/100"
                        Case 9
                            .Range("E74:E74").Value = "NUEVE " & MyS2 & "/100"
                        Case 10
                            .Range("E74:E74").Value = "DIEZ " & MyS2 & "/100"
                    End Select
                    ' The day is padded to two digits (5 becomes "05"), and the month name comes
                    ' from MesLeter.
                    .Range("A76:A76").Value = "En fe de lo cual se expide el presente certificado, (1). ORIGINAL, sin raspaduras ni enmiendas, en la ciudad de RAMOS MEJIA a los " & Format(DateAndTime.Day(Today), "00") & " días del mes de " & MesLeter(Month(Today)) & " del año " & Year(Today) & ""
                End If
                .ActiveWorkbook.PrintOut()
                .ActiveWorkbook.Close(0)
            End With
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Menbox(ex.Message)
        Finally
            ' The cursor is restored here as well, because an exception skips the reset inside the
            ' Try.
            Me.Cursor = Cursors.Default
            CierraExcel(MiEx)
        End Try
    End Sub
#End Region

End Class
