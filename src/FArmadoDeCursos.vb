' Lets the user pick a career loaded for the current year and one of its subjects, then shows, for
' each of up to three divisions (A, B, C), that subject's annual schedule and the list of students
' enrolled in it. Control runs from Load (fills the career combo), to the career selection (sets
' IdC and rebinds the subject combo), to the subject selection (sets IdM, AnioAca and Divisiones),
' to the "Ver listas" button, which sizes the layout and calls PresentaHorarios and then
' MuestraCursos. The methods share fields such as IdC, IdM, AnioLec, AnioAca and Divisiones. The
' NoJodas flag makes both SelectedValueChanged handlers return at once while combos are being
' rebound. Right-clicking a student row records that row's IdR, its index and its division letter.
Imports MySql.Data.MySqlClient

Partial Public Class FArmadoDeCursos
    Inherits System.Windows.Forms.Form

    Private Sub FArmadoDeCursos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Binding a DataSource to CBCarreras or CBMaterias raises SelectedValueChanged, so
            ' NoJodas is set first to keep those handlers from acting on half-built combos during
            ' setup.
            NoJodas = True
            DGHorA.Visible = False
            DGHorB.Visible = False
            DGHorC.Visible = False

            ' ArmaCarreras filters secuenciacarga by the same Year(Today), so this label always
            ' matches the careers offered.
            LBAnioLectivo.Text = Year(Today)
            ArmaCarreras()

            IdC = 0
            ArmaMaterias()
            CBMaterias.Text = "Materias"

            ' Both buttons stay off until a subject is chosen in CBMaterias_SelectedValueChanged.
            BtnVerListas.Enabled = False
            BtnImprimirListado.Enabled = False

            ' Starts with only the first column at full width, as for a single division.
            ' BtnVerListas_Click resizes the columns once the division count is known.
            With TableLayoutPanel1
                .ColumnStyles(0).Width = 100.0!
                .ColumnStyles(1).Width = 0.0!
                .ColumnStyles(2).Width = 0.0!
            End With

            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills CBCarreras with the careers listed in secuenciacarga for the current year, sorted by
    ''' DenomInter. Because of the LEFT JOIN, a secuenciacarga row with no matching career still
    ''' appears, with an empty DenomInter.
    ''' </summary>
    Private Sub ArmaCarreras()
        Try
            With CBCarreras
                ' Unbinding first discards the previous table, so a query that returns no rows
                ' leaves the combo empty rather than showing stale careers.
                .DataSource = Nothing
                Dim DTCC As DataTable
                DTCC = Populate("SELECT secuenciacarga.IdC, carreras.DenomInter " _
                    & "FROM evnevia.secuenciacarga LEFT JOIN evnevia.carreras " _
                    & "ON carreras.IdC = secuenciacarga.IdC WHERE secuenciacarga.Anio = " _
                    & Year(Today) & " ORDER BY carreras.DenomInter")
                If DTCC.Rows.Count > 0 Then
                    .DataSource = DTCC
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' The list opens twice as wide as the combo so long career names fit. The same
                    ' is done for CBMaterias.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds CBMaterias to the subjects of the career held in IdC, in Ordenador order. NoJodas is
    ''' raised for the whole rebind and lowered on every exit path (early return, normal end and
    ''' Catch), so on return it is always False, whatever it was on entry.
    ''' </summary>
    Private Sub ArmaMaterias()
        Try
            With CBMaterias
                NoJodas = True
                .DataSource = Nothing
                ' IdC = 0 means no career has been chosen, as at form load, so the combo is left
                ' unbound.
                If IdC = 0 Then
                    NoJodas = False
                    Exit Sub
                End If
                Dim DTCC As DataTable
                DTCC = Populate("SELECT IdM, Nombre FROM evnevia.materias WHERE IdC = " & IdC & " ORDER BY Ordenador")
                If DTCC.Rows.Count > 0 Then
                    .DataSource = DTCC
                    .ValueMember = "IdM"
                    .DisplayMember = "Nombre"
                    LimpiaCombo(CBMaterias)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
                NoJodas = False
            End With
        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub 'ArmaMaterias

    ''' <summary>
    ''' Runs only after setup, when NoJodas is False. It stores the chosen career's IdC and text,
    ''' then rebuilds the subject list.
    ''' </summary>
    Private Sub CBCarreras_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            If NoJodas Then Exit Sub
            With CBCarreras
                IdC = CLng(.SelectedValue)
                Carrera = .Text
                ' A new career makes the previous subject choice meaningless, so listing and
                ' printing are blocked until a subject of this career is chosen.
                BtnVerListas.Enabled = False
                BtnImprimirListado.Enabled = False
                ArmaMaterias()
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen subject's data with three single-value queries. AnioAca and Grupos come
    ''' from the subject row. Divisiones is then looked up by career, academic year and AnioLec. For
    ''' example, a subject with AnioAca 2 in the career with IdC 5 reads the divisiones row where
    ''' IdC = 5, AnioAca = 2 and AnioLec equals the current AnioLec field.
    ''' </summary>
    Private Sub CBMaterias_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBMaterias.SelectedValueChanged
        Try
            If NoJodas Then Exit Sub
            With CBMaterias
                IdM = CLng(.SelectedValue)
                Materia = .Text
                AnioAca = CInt(SelectValorMy("xAnio", "SELECT AnioAca FROM evnevia.materias WHERE IdM = " & IdM & ""))
                TxAnioAca.Text = AnioAca
                TxGrupos.Text = SelectValorMy("xg", "SELECT Grupos FROM evnevia.materias WHERE IdM = " & IdM & "")
                ' Divisiones is the count that PresentaHorarios and MuestraCursos test (0, >1,
                ' >2). The text box below gets the same value and drives the column layout.
                Divisiones = CInt(SelectValorMy("xDiv", "SELECT Divisiones FROM evnevia.divisiones WHERE IdC = " & IdC & " AND AnioAca = " & AnioAca & " AND AnioLec = " & AnioLec & ""))
                TxDivisiones.Text = Divisiones

                BtnVerListas.Enabled = True
                BtnImprimirListado.Enabled = True
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' IdM = 0 means no subject has been chosen yet, so nothing is queried.
    ''' </summary>
    Private Sub BtnVerListas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVerListas.Click
        Try
            If IdM = 0 Then Exit Sub

            ' The division count is read back from the text box, so anything non-numeric there
            ' stops the listing before CInt could throw.
            If Not IsNumeric(TxDivisiones.Text) Then
                Menbox("Error en cantidad de divisiones o falta de selección adecuada.")
                Exit Sub
            End If
            ' The labels are reset first so that counts from a previous subject do not stay on
            ' divisions that MuestraCursos will skip this time.
            LBDivA.Text = "Div. A: "
            LBDivB.Text = "Div. B: "
            LBDivC.Text = "Div. C: "

            ' All schedule grids are hidden first, and PresentaHorarios shows again only the ones
            ' it fills.
            DGHorA.Visible = False
            DGHorB.Visible = False
            DGHorC.Visible = False
            With TableLayoutPanel1
                ' Splits the panel width evenly across the divisions in use. The three widths
                ' always add up to 100, as in 34 + 33 + 33. Any count other than 1, 2 or 3 leaves
                ' the widths as they were.
                Select Case CInt(TxDivisiones.Text)
                    Case 1
                        .ColumnStyles(0).Width = 100.0!
                        .ColumnStyles(1).Width = 0.0!
                        .ColumnStyles(2).Width = 0.0!

                    Case 2
                        .ColumnStyles(0).Width = 50.0!
                        .ColumnStyles(1).Width = 50.0!
                        .ColumnStyles(2).Width = 0.0!

                    Case 3
                        .ColumnStyles(0).Width = 34.0!
                        .ColumnStyles(1).Width = 33.0!
                        .ColumnStyles(2).Width = 33.0!
                End Select
            End With

            ' Schedules are filled before the student lists. MuestraCursos is the step that
            ' re-enables the print button.
            PresentaHorarios()
            MuestraCursos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub 'BtnVerListas

    ''' <summary>
    ''' Each division's grid is filled the same way. Its rows are removed, SelectSinGridMy loads the
    ''' matching horarioanual rows into the GDataSet table named HorA, HorB or HorC, and each row is
    ''' copied cell by cell into the grid's designer columns. Division A is filled every time, even
    ''' when Divisiones is 0. Division B is filled only when Divisiones &gt; 1, and C only when it
    ''' is &gt; 2.
    ''' </summary>
    Private Sub PresentaHorarios()
        Try
            With DGHorA
                While .Rows.Count > 0
                    .Rows.RemoveAt(0)
                End While
                MiBool = SelectSinGridMy("HorA", "SELECT Idhor, Grupo, ProfeACargo, Dia, Hora, Horas FROM evnevia.horarioanual" _
                         & " WHERE AnioLec = " & AnioLec & " AND IdC = " & IdC & " AND IdM = " & IdM & " AND Division = 'A'" _
                         & " ORDER BY Grupo")
                Dim DR As DataRow
                For Each DR In GDataSet.Tables("HorA").Rows
                    ' Rows.Add(1) appends one empty row, so Rows.Count - 1 is the index of that
                    ' new row in the cell assignments below.
                    .Rows.Add(1)
                    .Rows(.Rows.Count - 1).Cells("cIdhorA").Value = DR("Idhor")
                    .Rows(.Rows.Count - 1).Cells("cGrupoA").Value = DR("Grupo")
                    .Rows(.Rows.Count - 1).Cells("cProfeA").Value = DR("ProfeACargo")
                    .Rows(.Rows.Count - 1).Cells("cDiaA").Value = DR("Dia")
                    ' The Hora value goes through Hora5 as text instead of being copied as stored.
                    .Rows(.Rows.Count - 1).Cells("cHoraA").Value = Hora5(DR("Hora").ToString)
                    .Rows(.Rows.Count - 1).Cells("cHsA").Value = DR("Horas")
                Next
                DGHorA.Visible = True
            End With

            If Divisiones > 1 Then
                With DGHorB
                    While .Rows.Count > 0
                        .Rows.RemoveAt(0)
                    End While
                    MiBool = SelectSinGridMy("HorB", "SELECT Idhor, Grupo, ProfeACargo, Dia, Hora, Horas FROM evnevia.horarioanual" _
                             & " WHERE AnioLec = " & AnioLec & " AND IdC = " & IdC & " AND IdM = " & IdM & " AND Division = 'B'" _
                             & " ORDER BY Grupo")
                    Dim DR As DataRow
                    For Each DR In GDataSet.Tables("HorB").Rows
                        .Rows.Add(1)
                        .Rows(.Rows.Count - 1).Cells("cIdhorB").Value = DR("Idhor")
                        .Rows(.Rows.Count - 1).Cells("cGrupoB").Value = DR("Grupo")
                        .Rows(.Rows.Count - 1).Cells("cProfeB").Value = DR("ProfeACargo")
                        .Rows(.Rows.Count - 1).Cells("cDiaB").Value = DR("Dia")
                        .Rows(.Rows.Count - 1).Cells("cHoraB").Value = Hora5(DR("Hora").ToString)
                        .Rows(.Rows.Count - 1).Cells("cHsB").Value = DR("Horas")
                    Next
                    DGHorB.Visible = True
                End With
            End If

            If Divisiones > 2 Then
                With DGHorC
                    While .Rows.Count > 0
                        .Rows.RemoveAt(0)
                    End While
                    MiBool = SelectSinGridMy("HorC", "SELECT Idhor, Grupo, ProfeACargo, Dia, Hora, Horas FROM evnevia.horarioanual" _
                             & " WHERE AnioLec = " & AnioLec & " AND IdC = " & IdC & " AND IdM = " & IdM & " AND Division = 'C'" _
                             & " ORDER BY Grupo")
                    Dim DR As DataRow
                    For Each DR In GDataSet.Tables("HorC").Rows
                        .Rows.Add(1)
                        .Rows(.Rows.Count - 1).Cells("cIdhorC").Value = DR("Idhor")
                        .Rows(.Rows.Count - 1).Cells("cGrupoC").Value = DR("Grupo")
                        .Rows(.Rows.Count - 1).Cells("cProfeC").Value = DR("ProfeACargo")
                        .Rows(.Rows.Count - 1).Cells("cDiaC").Value = DR("Dia")
                        .Rows(.Rows.Count - 1).Cells("cHoraC").Value = Hora5(DR("Hora").ToString)
                        .Rows(.Rows.Count - 1).Cells("cHsC").Value = DR("Horas")
                    Next
                    DGHorC.Visible = True
                End With
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the student lists per division from reinscripcionanual joined to alumnos for the
    ''' current AnioLec and IdM. Students are ordered by Condicion descending, then by name. Every
    ''' grid is hidden and unbound first, and it returns with all grids hidden when Divisiones is 0.
    ''' Division B is listed only for Divisiones &gt; 1, and C only for &gt; 2.
    ''' </summary>
    Private Sub MuestraCursos()

        Try
            DGDiviA.Visible = False
            DGDiviA.DataSource = Nothing
            DGDiviB.Visible = False
            DGDiviB.DataSource = Nothing
            DGDiviC.Visible = False
            DGDiviC.DataSource = Nothing
            Dim DIV As String = ""
            If Divisiones = 0 Then Exit Sub
            With DGDiviA
                ' Shown before its columns are set up: Mono makes them anew when a grid is first shown.
                .Visible = True
                ' IdR is the first selected column, so it becomes column 0 of the grid. The
                ' CellMouseDown handlers rely on that position. The LEFT JOIN keeps enrolments
                ' without a matching student row, whose name, cohort and DNI stay empty.
                .DataSource = Populate("SELECT reinscripcionanual.IdR, reinscripcionanual.LegajoNro," _
                     & " alumnos.ApyNom, reinscripcionanual.Division, reinscripcionanual.Grupo," _
                     & " reinscripcionanual.Condicion, alumnos.Cohorte, alumnos.DNI" _
                     & " FROM evnevia.reinscripcionanual" _
                     & " LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro= reinscripcionanual.LegajoNro" _
                     & " WHERE reinscripcionanual.AnioLec = " _
                     & AnioLec & " AND reinscripcionanual.IdM = " & IdM _
                     & " AND reinscripcionanual.Division='" & "A" & "'" _
                     & " ORDER BY reinscripcionanual.Condicion DESC, alumnos.ApyNom")
                ' IdR and LegajoNro are hidden but remain in the grid, so their values can still
                ' be read from the cells.
                .Columns("IdR").Visible = False
                .Columns("LegajoNro").Visible = False
                .Columns("DNI").Visible = True
                .Columns("ApyNom").Width = 150
                .Columns("Division").Width = 30
                .Columns("Grupo").Width = 30
                .Columns("Condicion").Width = 50
                .Columns("Cohorte").Width = 40

                .Columns("ApyNom").HeaderText = "Alumno/a"
                .Columns("Division").HeaderText = "Div"
                .Columns("Grupo").HeaderText = "G"
                .Columns("Condicion").HeaderText = "Reg/Lib"

                .Columns("Division").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("Grupo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("Condicion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' The label shows the number of grid rows after binding.
                LBDivA.Text = "Div. A: " & .Rows.Count & ""
            End With

            If Divisiones > 1 Then
                With DGDiviB
                    .Visible = True
                    .DataSource = Populate("SELECT reinscripcionanual.IdR, reinscripcionanual.LegajoNro," _
                         & " alumnos.ApyNom, reinscripcionanual.Division, reinscripcionanual.Grupo," _
                         & " reinscripcionanual.Condicion, alumnos.Cohorte, alumnos.DNI" _
                         & " FROM evnevia.reinscripcionanual" _
                         & " LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro= reinscripcionanual.LegajoNro" _
                         & " WHERE reinscripcionanual.AnioLec = " _
                         & AnioLec & " AND reinscripcionanual.IdM = " & IdM _
                         & " AND reinscripcionanual.Division='" & "B" & "'" _
                         & " ORDER BY reinscripcionanual.Condicion DESC, alumnos.ApyNom")
                    .Columns("IdR").Visible = False
                    .Columns("LegajoNro").Visible = False
                    .Columns("DNI").Visible = True
                    ' The name column is 140 wide in divisions B and C, against 150 in A.
                    .Columns("ApyNom").Width = 140
                    .Columns("Division").Width = 30
                    .Columns("Grupo").Width = 30
                    .Columns("Condicion").Width = 50
                    .Columns("Cohorte").Width = 40

                    .Columns("ApyNom").HeaderText = "Alumno/a"
                    .Columns("Division").HeaderText = "Div"
                    .Columns("Grupo").HeaderText = "G"
                    .Columns("Condicion").HeaderText = "Reg/Lib"

                    .Columns("Division").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Grupo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Condicion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    LBDivB.Text = "Div. B: " & .Rows.Count & ""
                End With
            End If

            If Divisiones > 2 Then
                With DGDiviC
                    .Visible = True
                    .DataSource = Populate("SELECT reinscripcionanual.IdR, reinscripcionanual.LegajoNro," _
                         & " alumnos.ApyNom, reinscripcionanual.Division, reinscripcionanual.Grupo, " _
                         & " reinscripcionanual.Condicion, alumnos.Cohorte, alumnos.DNI" _
                         & " FROM evnevia.reinscripcionanual" _
                         & " LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro= reinscripcionanual.LegajoNro" _
                         & " WHERE reinscripcionanual.AnioLec = " _
                         & AnioLec & " AND reinscripcionanual.IdM = " & IdM _
                         & " AND reinscripcionanual.Division='" & "C" & "'" _
                         & " ORDER BY reinscripcionanual.Condicion DESC, alumnos.ApyNom")
                    .Columns("IdR").Visible = False
                    .Columns("LegajoNro").Visible = False
                    .Columns("DNI").Visible = True
                    .Columns("ApyNom").Width = 140
                    .Columns("Division").Width = 30
                    .Columns("Grupo").Width = 30
                    .Columns("Condicion").Width = 50
                    .Columns("Cohorte").Width = 40

                    .Columns("ApyNom").HeaderText = "Alumno/a"
                    .Columns("Division").HeaderText = "Div"
                    .Columns("Grupo").HeaderText = "G"
                    .Columns("Condicion").HeaderText = "Reg/Lib"

                    .Columns("Division").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Grupo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Condicion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    LBDivC.Text = "Div. C: " & .Rows.Count & ""
                End With
            End If

            ' Printing is enabled only after the listing has gone through. An exception in this
            ' method skips this line.
            BtnImprimirListado.Enabled = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub 'MuestraCursos

    ''' <summary>
    ''' Shows only an instructions message about moving a student between divisions with Control
    ''' plus A, B or C, and about the alphabetical distribution. It reads and changes no data.
    ''' </summary>
    Private Sub BtnCambioDeDivision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Menbox("Seleccione el alumno." & vbCr _
                   & "Presione Control y sin soltarlo presione 'A' para pasarlo al 'A' o bien 'B'" _
                   & " para pasarlo a 'B' o bien 'C' para pasarlo al 'C'." & vbCr & vbCr _
                   & "Puede optar por la distribución alfabética que realiza el sistema:" _
                   & " por orden alfabético coloca un alumno en cada división, primero los regulares" _
                   & " y luego los libres.")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only a right-click on a data row counts. RowIndex is -1 on the header row, so header clicks
    ''' are ignored. It records the row's IdR from column 0, its index and the source division. IdR,
    ''' IRowSelec and VieneDe are written only by these three handlers.
    ''' </summary>
    Private Sub DGDiviA_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGDiviA.CellMouseDown
        Try
            With DGDiviA
                If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
                    IdR = CLng(.Rows(e.RowIndex).Cells(0).Value)
                    IRowSelec = e.RowIndex
                    VieneDe = "A"
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the division A handler, but tags the selection with VieneDe "B".
    ''' </summary>
    Private Sub DGDiviB_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGDiviB.CellMouseDown
        Try
            With DGDiviB
                If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
                    IdR = CLng(.Rows(e.RowIndex).Cells(0).Value)
                    IRowSelec = e.RowIndex
                    VieneDe = "B"
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the division A handler, but tags the selection with VieneDe "C".
    ''' </summary>
    Private Sub DGDiviC_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGDiviC.CellMouseDown
        Try
            With DGDiviC
                If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
                    IdR = CLng(.Rows(e.RowIndex).Cells(0).Value)
                    IRowSelec = e.RowIndex
                    VieneDe = "C"
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

End Class
