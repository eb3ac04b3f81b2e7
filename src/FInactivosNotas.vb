''' <summary>
''' Lets a user pick a career and an inactive student, view that student's subject records by
''' academic year in four colour-coded grids, inspect one subject's grades in a footer panel, and
''' print two certificates from Excel templates. Load clears the form and fills the career combo,
''' the approval-cause combo and the situation arrays. Picking a career reads its year and subject
''' counts and fills the student combo. Picking a student, or typing a DNI and pressing Enter, reads
''' the header data and calls PoneSitAca, which fills DG1 to DG4. Selecting a grid row calls
''' TomaMateria for the footer. The handlers share module-level values such as IdC, LegajoNro,
''' AniosAca and QMaterias, and the NoJodas flag, which makes them return at once while code is
''' changing controls.
''' </summary>
Public Class FInactivosNotas
    Private Sub FInactivosNotas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Rewrites the typed character in place, so a key equal to noSimD reaches the control as
        ' SimD.
        If e.KeyChar = noSimD Then
            e.KeyChar = SimD
        End If
    End Sub
    Private Sub FInactivosNotas_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.Books
            Me.Top = 0
            ' NoJodas stays raised while the combos are bound, so the SelectedValueChanged
            ' handlers return at once instead of reacting to rows being bound; the catch lowers it
            ' again so a failed load does not leave every handler muted.
            NoJodas = True
            MyDiv = "U"
            LimpiaDatos()
            ' ArmaCBAlumnos fills only when a career is shown and IdC is non-zero; otherwise the
            ' student list stays empty until a career is picked.
            ArmaFilCarreras()
            ArmaCBAlumnos()
            ArmaCBAproDirecta()

            ' Runs before any subject can be shown, because TomaMateria and CambiaColorYSituacion
            ' read SituacionTx and SituacionHabilitacion by situation code.
            TomaSituaciones()

            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            NoJodas = False
        End Try
    End Sub
    Private Sub BtnCerrar_Click(sender As Object, e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Fills the situation lookup arrays from evnevia.secuencia. Slots 0 to 9 are cleared first,
    ''' and rows are stored from index 1 in Cod order, so slot 0 stays empty. Other methods index
    ''' SituacionTx and SituacionHabilitacion by situation code, which matches row position only
    ''' while the codes run 1, 2, 3 and so on without gaps.
    ''' </summary>
    Private Sub TomaSituaciones()
        Try
            Dim Elem As DataRow
            Dim i As Integer
            ' Clearing all ten slots before the reload means a code that is no longer in the table
            ' leaves no stale text behind.
            For i = 0 To 9
                CodsSit(i) = 0
                SituacionTx(i) = ""
                SituacionHabilitacion(i) = ""
            Next
            ' The query result lands in GDataSet under the name XSit, and the loop below reads it
            ' from there.
            MiBool = SelectSinGridMy("XSit", "SELECT Cod, Habilitacion, Situacion FROM evnevia.secuencia ORDER BY Cod")
            i = 0
            For Each Elem In GDataSet.Tables("XSit").Rows
                i = i + 1
                CodsSit(i) = Elem.Item("Cod")
                SituacionTx(i) = Elem.Item("Situacion")
                SituacionHabilitacion(i) = Elem.Item("Habilitacion")
            Next
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

#Region "Tablas Basicas y Datos iniciales"
    ''' <summary>
    ''' Returns the form to a no-student state: LegajoNro zero, every year grid hidden and unbound,
    ''' and the footer panel cleared.
    ''' </summary>
    Private Sub LimpiaDatos()
        Try
            ' Zero means no student is chosen; PoneSitAca refuses to load grids when it finds this
            ' value.
            LegajoNro = 0
            TxAlumnoActivo.Text = "..."
            ' Each grid is hidden as well as unbound, because PoneSitAca makes visible only the
            ' grids for years 1 to AniosAca.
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
    ''' Binds CBCarreras to every career, with IdC as the value and DenomInter as the shown text,
    ''' sorted by that text.
    ''' </summary>
    Private Sub ArmaFilCarreras()
        Dim T As DataTable
        Try
            With CBCarreras
                .DataSource = Nothing
                T = Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
                ' With no careers the combo stays unbound and nothing else changes.
                If T.Rows.Count > 0 Then
                    .DataSource = T
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' The drop-down list is twice as wide as the box, for example 400 pixels for a
                    ' 200-pixel combo, so long names fit.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Binds CBAlumnos to the inactive students of the current career, with LegajoNro as the value
    ''' and ApyNom as the text.
    ''' </summary>
    Private Sub ArmaCBAlumnos()
        Dim T As DataTable
        Try
            ' Raises NoJodas so that binding does not fire CBAlumnos_SelectedValueChanged; it then
            ' sets the flag False whatever the caller had set.
            NoJodas = True
            With CBAlumnos
                .DataSource = Nothing
                ' Both tests must hold: a career shown in the combo and a non-zero IdC. Otherwise
                ' the combo is left with no data source.
                If CBCarreras.Text <> "" And IdC <> 0 Then
                    T = Populate("SELECT LegajoNro, ApyNom FROM evnevia.inactivos_datos WHERE IdC = " & IdC & " ORDER BY ApyNom")
                    If T.Rows.Count > 0 Then
                        .DataSource = T
                        .ValueMember = "LegajoNro"
                        .DisplayMember = "ApyNom"
                        LimpiaCombo(CBAlumnos)
                        .DropDownWidth = .Width * 2
                        .SelectedText = ""
                    End If
                End If
            End With
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Binds CBOtrosTipo to the approval causes in IdCausa order; TomaMateria later shows a
    ''' subject's AprobadoPor value through this combo's Text.
    ''' </summary>
    Private Sub ArmaCBAproDirecta()
        Dim T As DataTable
        Try
            NoJodas = True
            With CBOtrosTipo
                .DataSource = Nothing
                T = Populate("SELECT IdCausa, Causas FROM evnevia.causasad ORDER BY IdCausa")
                If T.Rows.Count > 0 Then
                    .DataSource = T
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
    Private Sub CBCarreras_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Dim R As DataRow
        Dim Mio As Boolean
        Try
            ' Returns at once while code is changing the combos, so only a user's choice reloads
            ' the form.
            If NoJodas = True Then
                Exit Sub
            End If
            NoJodas = True
            ' Clears the previous student's grids and footer before the new career's data arrive.
            LimpiaDatos()

            IdC = CBCarreras.SelectedValue
            ' Both counts start at zero so a NULL column leaves zero. AniosAca sets how many year
            ' grids PoneSitAca fills, and QMaterias is the total used on both certificates.
            AniosAca = 0
            QMaterias = 0
            MiBool = SelectSinGridMy("xQM", "SELECT AniosAca, QMate FROM evnevia.carreras WHERE IdC = " & IdC & "")
            ' Reads the first row without checking MiBool; if the career has no row, the exception
            ' goes to the catch, which shows the message and lowers NoJodas.
            R = GDataSet.Tables("xQM").Rows(0)
            Mio = Not IsDBNull(R.Item("AniosAca"))
            If Mio = True Then
                AniosAca = R.Item("Aniosaca")
            End If
            Mio = Not IsDBNull(R.Item("QMate"))
            If Mio = True Then
                QMaterias = R.Item("QMate")
            End If

            ' Reloads the student list for the new IdC while NoJodas is still raised.
            ArmaCBAlumnos()

            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            NoJodas = False
        End Try
    End Sub
    ''' <summary>
    ''' Loads the chosen student: the legajo and name come from the combo, the DNI, origin and
    ''' book/folio come from inactivos_datos, and then the grids are filled.
    ''' </summary>
    Private Sub CBAlumnos_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles CBAlumnos.SelectedValueChanged
        Dim R As DataRow
        Dim Mio As Boolean
        Try
            If NoJodas = True Then
                Exit Sub
            End If
            LegajoNro = CBAlumnos.SelectedValue
            TxAlumnoActivo.Text = CBAlumnos.Text
            ' aluDNI starts empty so a NULL DNI does not keep the previous student's value; it
            ' feeds the percentage certificate.
            aluDNI = ""
            MiBool = SelectSinGridMy("mDNI", "SELECT DNI,MigradoDe,MatrizLF FROM evnevia.inactivos_datos WHERE LegajoNro = " & LegajoNro & "")
            ' Row 0 is read only when SelectSinGridMy reports success.
            If MiBool = True Then
                R = GDataSet.Tables("mDNI").Rows(0)
                Mio = Not IsDBNull(R.Item("DNI"))
                If Mio = True Then
                    aluDNI = R.Item("DNI")
                    LBDNI.Text = aluDNI
                End If
                Mio = Not IsDBNull(R.Item("MigradoDe"))
                If Mio = True Then
                    LBOrigen.Text = R.Item("MigradoDe")
                Else
                    LBOrigen.Text = ""
                End If
                Mio = Not IsDBNull(R.Item("MatrizLF"))
                If Mio = True Then
                    TxMatrizLibroFolio.Text = R.Item("MatrizLF")
                Else
                    TxMatrizLibroFolio.Text = ""
                End If
            End If
            ' PoneSitAca keeps LegajoNro and the name shown while it clears and refills the grids.
            PoneSitAca()
            ' Clears the DNI filter box, so both ways of choosing a student end with it empty.
            LimpiaFilAlumnos()

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Pressing Enter in the DNI box looks the student up by DNI within the current career, an
    ''' alternative to choosing from CBAlumnos.
    ''' </summary>
    Private Sub TxFilDNI_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxFilDNI.KeyDown
        Dim R As DataRow
        Try
            If e.KeyCode = Keys.Enter Then
                ' Stops the Enter key from reaching the text box itself.
                e.SuppressKeyPress = True
                If CBCarreras.Text <> "" And IdC <> 0 Then
                    ' EscapeString escapes the typed DNI for use inside the quoted SQL literal;
                    ' the career filter means a DNI enrolled elsewhere is reported as not found.
                    MiBool = SelectSinGridMy("xA", "SELECT LegajoNro, ApyNom, MigradoDe, MatrizLF FROM evnevia.inactivos_datos WHERE IdC = " & IdC & " AND DNI = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(TxFilDNI.Text) & "'")
                    If MiBool = False Then
                        Menbox("No se encontró el Documento " & TxFilDNI.Text & " en la carrera " & CBCarreras.Text & "")
                    Else
                        R = GDataSet.Tables("xA").Rows(0)
                        ' The student is taken only when both the legajo and the name are present;
                        ' otherwise the lookup is reported as a record error.
                        If IsDBNull(R.Item("LegajoNro")) = False And IsDBNull(R.Item("ApyNom")) = False Then
                            aluDNI = TxFilDNI.Text
                            LBDNI.Text = aluDNI
                            LegajoNro = R.Item("LegajoNro")
                            TxAlumnoActivo.Text = R.Item("ApyNom")
                            LimpiaCombo(CBAlumnos)
                            If IsDBNull(R.Item("MigradoDe")) = False Then
                                LBOrigen.Text = R.Item("MigradoDe")
                            Else
                                ' A NULL origin shows "..." here, while the combo path shows an
                                ' empty label.
                                LBOrigen.Text = "..."
                            End If
                            If IsDBNull(R.Item("MatrizLF")) = False Then TxMatrizLibroFolio.Text = R.Item("MatrizLF") Else TxMatrizLibroFolio.Text = ""
                            PoneSitAca()
                        Else
                            Menbox("Error de registro para el DNI solicitado")
                        End If
                    End If
                Else
                    Menbox("Seleccione carrera")
                End If
                ' The filter box is cleared after every Enter, whether or not the DNI was found.
                LimpiaFilAlumnos()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Empties the DNI filter box with NoJodas raised, then sets the flag False whatever it was
    ''' before.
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
#End Region

#Region "Tomade datos de Situaciones Académicas"
    ''' <summary>
    ''' Fills one grid per academic year of the current career with the chosen student's subject
    ''' rows and colours each Habilitacion cell by its situation code.
    ''' </summary>
    Private Sub PoneSitAca()
        Dim Cont As Long
        Dim myCell As DataGridViewCell
        Dim i As Integer
        Dim mGrid As DataGridView
        Try
            ' LimpiaDatos resets LegajoNro and the name box, so both are saved in MiBox and L
            ' first and put back afterwards.
            MiBox = TxAlumnoActivo.Text
            L = LegajoNro
            NoJodas = True
            LimpiaDatos()
            LegajoNro = L
            TxAlumnoActivo.Text = MiBox
            ' A zero legajo means no student is chosen; the method warns, lowers the flag and
            ' loads nothing.
            If LegajoNro = 0 Then
                Menbox("Elija alumno/a por favor.")
                NoJodas = False
                Exit Sub
            End If
            mGrid = DG1


            ' Runs from 1 to AniosAca, so a career with AniosAca zero shows no grid. The Select
            ' maps year 1 to DG1 up to year 4 to DG4, and a year above 4 keeps the grid chosen in
            ' the previous pass.
            For i = 1 To AniosAca


                Select Case i
                    Case 1
                        mGrid = DG1


                    Case 2
                        mGrid = DG2


                    Case 3
                        mGrid = DG3

                    Case 4
                        mGrid = DG4


                End Select
                With mGrid
                    .DataSource = Nothing
                    ' Joins each note row with its subject and its situation. The WHERE test on
                    ' materias.IdC drops note rows that have no matching subject, and the rows
                    ' follow materias.Ordenador.
                    .DataSource = Populate("SELECT inactivos_notas.IdCursante, inactivos_notas.IdM, inactivos_notas.AnioCursada, inactivos_notas.QMReq, inactivos_notas.QMReqAprob, inactivos_notas.QMReqCAprob, materias.QImpacta, materias.AnioAca, materias.Nombre, secuencia.Habilitacion, secuencia.Situacion, secuencia.Cod, inactivos_notas.LegajoNro FROM (evnevia.inactivos_notas LEFT JOIN evnevia.materias ON inactivos_notas.IdM = materias.IdM) LEFT JOIN evnevia.secuencia ON inactivos_notas.situacion = secuencia.Cod WHERE materias.IdC = " & IdC & " AND materias.AnioAca = " & i & " And inactivos_notas.LegajoNro = " & LegajoNro & " ORDER BY materias.Ordenador")
                    ' Columns are hidden and styled only when rows came back, but the grid is made
                    ' visible in both cases.
                    If .Rows.Count > 0 Then
                        ' Hidden columns stay in the grid because TomaMateria reads IdCursante,
                        ' IdM, AnioAca, QMReq and the others by column name.
                        .Columns("IdCursante").Visible = False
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
                        .Columns("Nombre").HeaderText = "Materias " & i & "º Año"
                        .Columns("Habilitacion").HeaderText = "Habilitac."

                        .Columns("Nombre").Width = 250
                        .Columns("Habilitacion").Width = 100
                        .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ' Colours by code: 1 is white on red, 2, 3, 4 and 8 are black on yellow, 5
                        ' and 6 are white on teal, 7 is white on blue, and any other code keeps
                        ' the default style.
                        For Cont = 0 To .Rows.Count - 1
                            ' Rows with no situation code are left uncoloured.
                            If IsDBNull(.Rows(Cont).Cells("Cod").Value) Then Continue For
                            MiCod = .Rows(Cont).Cells("Cod").Value
                            MiCodTx = .Rows(Cont).Cells("Situacion").Value
                            myCell = .Rows(Cont).Cells("Habilitacion")
                            If MiCod = 1 Then
                                myCell.Style.BackColor = Color.Red
                                myCell.Style.ForeColor = Color.White
                            Else
                                If MiCod = 2 Or MiCod = 3 Or MiCod = 4 Or MiCod = 8 Then
                                    myCell.Style.BackColor = Color.Yellow
                                    myCell.Style.ForeColor = Color.Black
                                Else
                                    If MiCod = 5 Or MiCod = 6 Then
                                        myCell.Style.BackColor = Color.Teal
                                        myCell.Style.ForeColor = Color.White
                                    Else
                                        If MiCod = 7 Then
                                            myCell.Style.BackColor = Color.Blue
                                            myCell.Style.ForeColor = Color.White
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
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
    ''' A user selection in one year grid clears the selection in the other three, then loads the
    ''' chosen subject into the footer.
    ''' </summary>
    Private Sub DG1_SelectionChanged(sender As Object, e As System.EventArgs) Handles DG1.SelectionChanged
        Try
            With DG1
                ' Returns while code is changing grids, which includes the ClearSelection calls
                ' below, since clearing fires the other grids' SelectionChanged.
                If NoJodas = True Then
                    Exit Sub
                End If
                ' A grid can raise SelectionChanged with no current row, for example while it is
                ' rebound, so there is nothing to load.
                If IsNothing(.CurrentRow) = True Then
                    Exit Sub
                End If
                ' The flag is raised around ClearSelection so the other grids' handlers return
                ' instead of loading their own rows.
                NoJodas = True
                DG2.ClearSelection()
                DG3.ClearSelection()
                DG4.ClearSelection()
                NoJodas = False
                TomaMateria(DG1, .CurrentRow.Index)

            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the DG1 handler, with DG2 as the source grid.
    ''' </summary>
    Private Sub DG2_SelectionChanged(sender As Object, e As System.EventArgs) Handles DG2.SelectionChanged

        Try
            With DG2
                If NoJodas = True Then
                    Exit Sub
                End If
                If IsNothing(.CurrentRow) = True Then
                    Exit Sub
                End If
                NoJodas = True
                DG1.ClearSelection()
                DG3.ClearSelection()
                DG4.ClearSelection()
                NoJodas = False
                TomaMateria(DG2, .CurrentRow.Index)

            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the DG1 handler, with DG3 as the source grid.
    ''' </summary>
    Private Sub DG3_SelectionChanged(sender As Object, e As System.EventArgs) Handles DG3.SelectionChanged

        Try
            With DG3
                If NoJodas = True Then
                    Exit Sub
                End If
                If IsNothing(.CurrentRow) = True Then
                    Exit Sub
                End If
                NoJodas = True
                DG1.ClearSelection()
                DG2.ClearSelection()
                DG4.ClearSelection()
                NoJodas = False
                TomaMateria(DG3, .CurrentRow.Index)
            End With

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the DG1 handler with DG4 as the source grid; after loading it also marks its
    ''' current cell as selected again.
    ''' </summary>
    Private Sub DG4_SelectionChanged(sender As Object, e As System.EventArgs) Handles DG4.SelectionChanged
        Try
            With DG4
                If NoJodas = True Then
                    Exit Sub
                End If
                If IsNothing(.CurrentRow) = True Then
                    Exit Sub
                End If
                NoJodas = True
                DG1.ClearSelection()
                DG2.ClearSelection()
                DG3.ClearSelection()
                NoJodas = False
                TomaMateria(DG4, .CurrentRow.Index)
                .CurrentCell.Selected = True
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows one subject in the footer: key values come from the hidden columns of the grid row,
    ''' the grade details from inactivos_notas by IdCursante, and the related subjects from
    ''' correlativas.
    ''' </summary>
    Private Sub TomaMateria(ByVal xGrid As DataGridView, ByVal xRow As Long)
        Dim Elem As DataRow
        Dim MyT As DataTable
        Dim MyT2 As DataTable

        Dim Mio As Boolean
        Dim oGrid As DataGridView
        Try
            oGrid = xGrid
            NoJodas = True
            ' The footer is cleared first, which also collapses panel column 2 to zero width; the
            ' next step widens it to 200 to show it again.
            LimpiaNotasPie()

            With TableLayoutPanel1
                .ColumnStyles(2).Width = 200
            End With
            TxMateriaActiva.Text = oGrid.Rows(xRow).Cells("Nombre").Value
            IdCursante = oGrid.Rows(xRow).Cells("IdCursante").Value
            IdM = oGrid.Rows(xRow).Cells("IdM").Value
            ' AnioAca now holds the chosen subject's year. The correlative tests below use it, and
            ' CambiaColorYSituacion uses it to pick the grid.
            AnioAca = oGrid.Rows(xRow).Cells("AnioAca").Value
            QMR = oGrid.Rows(xRow).Cells("QMReq").Value
            QMRap = oGrid.Rows(xRow).Cells("QMReqAprob").Value
            QMRCURap = oGrid.Rows(xRow).Cells("QMReqCAprob").Value
            QImpacta = oGrid.Rows(xRow).Cells("QImpacta").Value
            CodSituacion = oGrid.Rows(xRow).Cells("Cod").Value
            MiCodTx = oGrid.Rows(xRow).Cells("Habilitacion").Value
            ' The situation text from the grid row overwrites the SituacionTx slot for this code
            ' before it is shown.
            SituacionTx(CodSituacion) = oGrid.Rows(xRow).Cells("Situacion").Value
            TxSitAcademica.Text = SituacionTx(CodSituacion)
            MiBool = SelectSinGridMy("CUR", "SELECT Cuatri1, Cuatri1Aprob, Cuatri2, Cuatri2Aprob, AnioCursada, CursadaAprobada, FinalLibro, FinalFolio, FinalFecha, FinalNota, AprobadoPor, AprobadoPorNota, Situacion, NotaDefinitiva FROM evnevia.inactivos_notas WHERE IdCursante = " & IdCursante & "")
            ' With no note row, the method stops with the footer partly filled and the flag
            ' lowered.
            If MiBool = False Then
                NoJodas = False
                Exit Sub
            End If
            Elem = GDataSet.Tables("CUR").Rows(0)
            ' Each column is copied only when it is not NULL; the others keep the blank values set
            ' by LimpiaNotasPie.
            Mio = Not IsDBNull(Elem.Item("AnioCursada"))
            If Mio = True Then
                TxAnioCursada.Text = Elem.Item("AnioCursada")
            End If
            Mio = Not IsDBNull(Elem.Item("Cuatri1"))
            If Mio = True Then
                TxNotaC1.Text = Elem.Item("Cuatri1")
            End If
            Mio = Not IsDBNull(Elem.Item("Cuatri1Aprob"))
            If Mio = True Then
                LBC1.Text = Elem.Item("Cuatri1Aprob")
            End If
            Mio = Not IsDBNull(Elem.Item("Cuatri2"))
            If Mio = True Then
                TxNotaC2.Text = Elem.Item("Cuatri2")
            End If
            Mio = Not IsDBNull(Elem.Item("Cuatri2Aprob"))
            If Mio = True Then
                LBC2.Text = Elem.Item("Cuatri2Aprob")
            End If
            Mio = Not IsDBNull(Elem.Item("CursadaAprobada"))
            If Mio = True Then
                CHCursadaAcre.Checked = Elem.Item("CursadaAprobada")
            End If
            Mio = Not IsDBNull(Elem.Item("FinalLibro"))
            If Mio = True Then
                TxFinalLibro.Text = Elem.Item("FinalLibro")
            End If
            Mio = Not IsDBNull(Elem.Item("FinalFolio"))
            If Mio = True Then
                TxFinalFolio.Text = Elem.Item("FinalFolio")
            End If
            Mio = Not IsDBNull(Elem.Item("FinalFecha"))
            If Mio = True Then
                ' The stored date goes through FechaMyAFecha before it is shown.
                TxFinalFecha.Text = FechaMyAFecha(Elem.Item("FinalFecha"))
            End If
            Mio = Not IsDBNull(Elem.Item("FinalNota"))
            If Mio = True Then
                TxFinalNota.Text = Elem.Item("FinalNota")
            End If
            Mio = Not IsDBNull(Elem.Item("AprobadoPor"))
            If Mio = True Then
                CBOtrosTipo.Text = Elem.Item("AprobadoPor")
            End If
            Mio = Not IsDBNull(Elem.Item("AprobadoPorNota"))
            If Mio = True Then
                TxOtrosNota.Text = Elem.Item("AprobadoPorNota")
            End If
            Mio = Not IsDBNull(Elem.Item("Situacion"))
            If Mio = True Then
                ' The code stored in inactivos_notas replaces the one read from the grid, and its
                ' text comes from SituacionTx.
                CodSituacion = Elem.Item("Situacion")
                TxSitAcademica.Text = SituacionTx(CodSituacion)
            End If
            Mio = Not IsDBNull(Elem.Item("NotaDefinitiva"))
            If Mio = True Then
                TxNotaDefinitiva.Text = Elem.Item("NotaDefinitiva")
            End If
            ' Required subjects are listed only above year 1: correlativas rows whose IdM is this
            ' subject, shown by name with IdMReq as the value.
            If AnioAca > 1 Then
                MyT = Populate("SELECT correlativas.IdMReq, materias.DenomInt FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM = correlativas.IdMReq WHERE correlativas.IdM = " & IdM & " ORDER BY materias.AnioAca, materias.DenomInt")
                With CBMRequeridas
                    .DataSource = MyT
                    .DisplayMember = "DenomInt"
                    .ValueMember = "IdMReq"
                End With
            End If
            ' Dependent subjects are listed only below the career's last year; for example, with
            ' AniosAca 3 a year-3 subject gets no "Impacta en" list.
            If AnioAca < AniosAca Then
                MyT2 = Populate("SELECT correlativas.IdM, materias.DenomInt FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM = correlativas.IdM  WHERE correlativas.IdMReq = " & IdM & "  ORDER BY materias.AnioAca, materias.DenomInt")
                With CBImpactaEn
                    .DataSource = MyT2
                    .DisplayMember = "DenomInt"
                    .ValueMember = "IdM"
                End With
            End If
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Blanks every footer field, sets both term-approval labels to "SC", unbinds the two
    ''' correlative combos and hides panel column 2.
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
                ' Width zero hides panel column 2 until TomaMateria sets it to 200 again.
                .ColumnStyles(2).Width = 0
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each GotFocus handler below copies its field's current text into the field's Tag when focus
    ''' arrives, keeping the value shown before the user edits it.
    ''' </summary>
    Private Sub TxAnioCursada_GotFocus(sender As Object, e As System.EventArgs) Handles TxAnioCursada.GotFocus
        Try
            If IsDBNull(TxAnioCursada.Text) = False Then
                TxAnioCursada.Tag = TxAnioCursada.Text
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxNotaC1_GotFocus(sender As Object, e As System.EventArgs) Handles TxNotaC1.GotFocus
        Try
            TxNotaC1.Tag = TxNotaC1.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxNotaC2_GotFocus(sender As Object, e As System.EventArgs) Handles TxNotaC2.GotFocus
        Try
            TxNotaC2.Tag = TxNotaC2.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFinalLibro_GotFocus(sender As Object, e As System.EventArgs) Handles TxFinalLibro.GotFocus
        Try
            TxFinalLibro.Tag = TxFinalLibro.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFinalFolio_GotFocus(sender As Object, e As System.EventArgs) Handles TxFinalFolio.GotFocus
        Try
            TxFinalFolio.Tag = TxFinalFolio.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFinalFecha_GotFocus(sender As Object, e As System.EventArgs) Handles TxFinalFecha.GotFocus
        Try
            TxFinalFecha.Tag = TxFinalFecha.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFinalNota_GotFocus(sender As Object, e As System.EventArgs) Handles TxFinalNota.GotFocus
        Try
            TxFinalNota.Tag = TxFinalNota.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub CBOtrosTipo_GotFocus(sender As Object, e As System.EventArgs) Handles CBOtrosTipo.GotFocus
        Try
            CBOtrosTipo.Tag = CBOtrosTipo.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxOtrosNota_GotFocus(sender As Object, e As System.EventArgs) Handles TxOtrosNota.GotFocus
        Try
            TxOtrosNota.Tag = TxOtrosNota.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxSitAcademica_GotFocus(sender As Object, e As System.EventArgs) Handles TxSitAcademica.GotFocus
        Try
            TxSitAcademica.Tag = TxSitAcademica.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxNotaDefinitiva_GotFocus(sender As Object, e As System.EventArgs) Handles TxNotaDefinitiva.GotFocus
        Try
            TxNotaDefinitiva.Tag = TxNotaDefinitiva.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets a new situation code for the selected subject: it shows the code's text, writes
    ''' SituacionHabilitacion into the Habilitacion cell of row IRowSelec, and recolours that cell.
    ''' </summary>
    Private Sub CambiaColorYSituacion(ByVal XXSit As Integer)
        Dim myCell As DataGridViewCell
        Dim mGrid As DataGridView
        Try
            CodSituacion = XXSit
            NoJodas = True
            TxSitAcademica.Text = SituacionTx(CodSituacion)
            mGrid = DG1


            ' AnioAca holds the year set by TomaMateria for the current subject, so the Select
            ' picks the grid that row came from.
            Select Case AnioAca
                Case 1
                    mGrid = DG1


                Case 2
                    mGrid = DG2


                Case 3
                    mGrid = DG3

                Case 4
                    mGrid = DG4


            End Select
            With mGrid
                myCell = .Rows(IRowSelec).Cells("Habilitacion")
                myCell.Value = SituacionHabilitacion(CodSituacion)
                ' Uses the same colour rules as PoneSitAca, so an updated row looks like a freshly
                ' loaded one.
                If CodSituacion = 1 Then
                    myCell.Style.BackColor = Color.Red
                    myCell.Style.ForeColor = Color.White
                Else
                    If CodSituacion = 2 Or CodSituacion = 3 Or CodSituacion = 4 Or CodSituacion = 8 Then
                        myCell.Style.BackColor = Color.Yellow
                        myCell.Style.ForeColor = Color.Black
                    Else
                        If CodSituacion = 5 Or CodSituacion = 6 Then
                            myCell.Style.BackColor = Color.Teal
                            myCell.Style.ForeColor = Color.White
                        Else
                            If CodSituacion = 7 Then
                                myCell.Style.BackColor = Color.Blue
                                myCell.Style.ForeColor = Color.White
                            End If
                        End If
                    End If
                End If
            End With
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Constancias"
    ''' <summary>
    ''' Reuses the EMisOptions dialog with two choices and the other three buttons hidden, then
    ''' prints the certificate that matches xOption.
    ''' </summary>
    Private Sub BtnConstancias_Click(sender As Object, e As System.EventArgs) Handles BtnConstancias.Click
        Try
            EMisOptions.RB1.Text = "% Materias Aprobadas"
            EMisOptions.RB2.Text = "Analítico Parcial"
            EMisOptions.RB3.Visible = False
            EMisOptions.RB4.Visible = False
            EMisOptions.RB5.Visible = False

            EMisOptions.ShowDialog()
            ' xOption is compared with the exact strings given to RB1 and RB2, so the labels and
            ' these tests must change together; any other value prints nothing.
            If xOption = "% Materias Aprobadas" Then
                ImprimeConstPorcentaje()

            Else
                If xOption = "Analítico Parcial" Then
                    ImprimeAnaParcial()

                End If
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ImprimeConstPorcentaje()
        Try

            ' Printing starts only once the template file is present.
            If ChequeaPlantillaConstancia() = True Then
                ConsMatApro()
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Downloads the template into MiUbi only when it is missing there; DownloadFile is called with
    ''' no progress dialog, a 30000 ms timeout and overwrite on. Returns True when the file was
    ''' found or the download finished, and False when any step threw.
    ''' </summary>
    Private Function ChequeaPlantillaConstancia() As Boolean
        Dim xDevuelve As Boolean = False
        Try
            If System.IO.File.Exists(MiUbi & "ConstMatApro2018.xltx") = False Then
                My.Computer.Network.DownloadFile(My.Resources.micasaAV & "ConstMatApro2018.xltx", MiUbi & "ConstMatApro2018.xltx", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If
            xDevuelve = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
        Return xDevuelve
    End Function
    ''' <summary>
    ''' Prints the approved-percentage certificate: the student's count of approved subjects against
    ''' the career total, written into fixed template cells.
    ''' </summary>
    Private Sub ConsMatApro()
        Dim MApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim Rap As Long
        Try
            ' Approval is counted as note rows with situation code 7 for this student.
            Rap = CuantosMy("evnevia.inactivos_notas", "IdCursante", "WHERE LegajoNro = " & LegajoNro & " AND Situacion =7")
            MApp = New Microsoft.Office.Interop.Excel.Application
            With MApp.Application
                .Workbooks.Open(MiUbi & "ConstMatApro2018.xltx")


                ' Cells(row, column) addresses: B2 name, C3 DNI, D5 career, D6 total, D7 approved,
                ' D8 remaining, F9 percentage.
                .Cells(2, 2) = TxAlumnoActivo.Text
                .Cells(3, 3) = aluDNI
                .Cells(5, 4) = CBCarreras.Text
                .Cells(6, 4) = QMaterias
                .Cells(7, 4) = Rap
                .Cells(8, 4) = QMaterias - Rap
                ' Example: QMaterias 30 and Rap 12 give 18 remaining and 12*100/30 = 40, passed to
                ' StrADec2 with two decimals.
                .Cells(9, 6) = StrADec2(Rap * 100 / QMaterias, 2)

                ' The leading apostrophe makes Excel store the date as text, not as a date value.
                .Cells(11, 3) = "'" & FechaL(Today) & ""

                ' Prints the workbook, then closes it with 0, which does not save changes.
                .ActiveWorkbook.PrintOut()
                .ActiveWorkbook.Close(0)
            End With
            MApp.Quit()
            MApp = Nothing
        Catch ex As Exception
            ' CierraExcel receives the instance even when it is still Nothing because the error
            ' came before it was created.
            CierraExcel(MApp)
            ' Errors here go to Resul and are also shown in a message box.
            Resul = ex.Message
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ImprimeAnaParcial()
        Try

            ' The partial transcript is built only once its template is present.
            If ChequeaPlantillaAnaPar() = True Then
                AnaPar()
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as ChequeaPlantillaConstancia, for the partial transcript template.
    ''' </summary>
    Private Function ChequeaPlantillaAnaPar() As Boolean
        Dim xDevuelve As Boolean = False
        Try
            If System.IO.File.Exists(MiUbi & "AnaliticoParcialCUE.xltx") = False Then
                My.Computer.Network.DownloadFile(My.Resources.micasaAV & "AnaliticoParcialCUE.xltx", MiUbi & "AnaliticoParcialCUE.xltx", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If
            xDevuelve = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
        Return xDevuelve
    End Function
    ''' <summary>
    ''' Prints a partial transcript: one row per subject graded above 3, then the average from D74
    ''' in words and a closing line with today's date.
    ''' </summary>
    Private Sub AnaPar()
        Dim MApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim Elem As DataRow
        Dim Renglon As Integer
        Dim MesS, DiaS As String
        Try
            MApp = New Microsoft.Office.Interop.Excel.Application
            ' Renglon is incremented before each write, so the first subject goes on row 22.
            Renglon = 21
            DiaS = ""
            MesS = ""

            Me.Cursor = Cursors.WaitCursor
            With MApp.Application

                .Workbooks.Open(MiUbi & "AnaliticoParcialCUE.xltx")
                .Range("A12:E12").Value = "Conste que " & TxAlumnoActivo.Text & ""
                ' The full career name comes from carreras.Denominacion, not the DenomInter shown
                ' in the combo.
                .Range("A13", "E15").Value = "D.N.I.  Nº " & LBDNI.Text & "  ha aprobado las Perspectivas y / o Espacios Curriculares que, con las respectivas calificaciones,  que abajo se registran, correspondientes a la carrera de " & SelectValorMy("carre", "SELECT Denominacion FROM evnevia.carreras WHERE IdC = " & IdC & "") & ". Sobre un total de " & QMaterias & " asignaturas."
                ' A subject counts when its NotaDefinitiva is above 3; the rows follow year, then
                ' subject name.
                MiBool = SelectSinGridMy("xAp", "SELECT materias.AnioAca, materias.Nombre, inactivos_notas.FinalFecha, inactivos_notas.NotaDefinitiva, inactivos_notas.AprobadoPor FROM evnevia.inactivos_notas LEFT JOIN evnevia.materias ON materias.IdM = inactivos_notas.IdM WHERE inactivos_notas.LegajoNro = " & LegajoNro & " AND inactivos_notas.NotaDefinitiva>3 ORDER BY materias.AnioAca, materias.Nombre")
                If MiBool = True Then
                    For Each Elem In GDataSet.Tables("xAp").Rows
                        Renglon = Renglon + 1
                        ' Years 1 to 4 become "1ro." to "4to."; any other year leaves column A
                        ' empty.
                        Select Case Elem.Item("AnioAca")
                            Case 1
                                .Range("A" & Renglon & ":A" & Renglon & "").Value = "1ro."
                            Case 2
                                .Range("A" & Renglon & ":A" & Renglon & "").Value = "2do."
                            Case 3
                                .Range("A" & Renglon & ":A" & Renglon & "").Value = "3ro."
                            Case 4
                                .Range("A" & Renglon & ":A" & Renglon & "").Value = "4to."
                        End Select
                        .Range("B" & Renglon & ":B" & Renglon & "").Value = Elem.Item("Nombre")
                        ' Column C shows the exam date as text when present, otherwise the
                        ' AprobadoPor cause; with both NULL it stays empty.
                        If IsDBNull(Elem.Item("FinalFecha")) = False Then
                            .Range("C" & Renglon & ":C" & Renglon & "").Value = "'" & FechaMyAFecha(Elem.Item("FinalFecha")) & ""
                        Else
                            If IsDBNull(Elem.Item("AprobadoPor")) = False Then
                                .Range("C" & Renglon & ":C" & Renglon & "").Value = Elem.Item("AprobadoPor")
                            End If
                        End If

                        .Range("D" & Renglon & ":D" & Renglon & "").Value = Elem.Item("NotaDefinitiva")
                    Next
                    ' Splits D74 (the average, as text with two decimals) at fixed positions. A leading "1" is read as a
                    ' two-digit whole part. Example: "10,50" gives DiaS "10" and MesS "50", so E74
                    ' becomes "DIEZ 50/100". "7,25" gives "SIETE 25/100".
                    MiStr = Format(.Range("D74:D74").Value, "0.00")
                    If Strings.Left(MiStr, 1) = "1" Then
                        DiaS = Strings.Left(MiStr, 2)
                        MesS = Mid(MiStr, 4, 2)
                    Else
                        DiaS = Strings.Left(MiStr, 1)
                        MesS = Mid(MiStr, 3, 2)

                    End If
                    ' Whole parts from 4 to 10 get a word; any other value leaves E74 as the
                    ' template has it.
                    Select Case DiaS
                        Case 4
                            .Range("E74:E74").Value = "CUATRO " & MesS & "/100"
                        Case 5
                            .Range("E74:E74").Value = "CINCO " & MesS & "/100"
                        Case 6
                            .Range("E74:E74").Value = "SEIS " & MesS & "/100"
                        Case 7
                            .Range("E74:E74").Value = "SIETE " & MesS & "/100"
                        Case 8
                            .Range("E74:E74").Value = "OCHO " & MesS & "/100"
                        Case 9
                            .Range("E74:E74").Value = "NUEVE " & MesS & "/100"
                        Case 10
                            .Range("E74:E74").Value = "DIEZ " & MesS & "/100"
                    End Select
                    ' The day is padded to two digits, for example 5 gives "05", and MesLeter
                    ' gives the month name.
                    .Range("A76:A76").Value = "En fe de lo cual se expide el presente certificado, (1). ORIGINAL, sin raspaduras ni enmiendas, en la ciudad de RAMOS MEJIA a los " & Format(DateAndTime.Day(Today), "00") & " días del mes de " & MesLeter(Month(Today)) & " del año " & Year(Today) & ""
                End If

                .ActiveWorkbook.PrintOut()
                .ActiveWorkbook.Close(0)
            End With
            MApp.Quit()
            MApp = Nothing
            ' The wait cursor is reset both here and in the catch, so an error does not leave it
            ' showing.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            CierraExcel(MApp)
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub
#End Region

End Class
