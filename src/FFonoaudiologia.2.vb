' Lists students from the evnevia.alumnos table in DGAlumnos according to the filter controls, and
' loads the chosen student's full record into the detail controls. Pressing Enter in a filter text
' box, or changing the career or cohort combo box, calls ArmaAlumnos to rebuild the grid. Clicking
' a row or using the arrow keys sets IRowSelec and calls TomaDatosAlumnos, which clears everything
' with LimpiaDatos and then queries that one student by IdAlum. NoJodas is raised while either
' method runs so the combo handlers skip their rebuild. The GotFocus handlers save each field's
' text in its Tag as it stood when focus arrived.
Imports MySql.Data.MySqlClient

Partial Public Class FFonoaudiologia
    Inherits FormNoValidaAlCerrar

    ''' <summary>
    ''' Filters by precedence: a legajo filter is used alone, else a document filter alone, else
    ''' name, career and cohort are joined with AND. For example, name "Per", career value 3 and
    ''' cohort "2020" give "WHERE ApyNom LIKE '%Per%' AND IdC = 3 AND Cohorte = 2020". With every
    ''' filter empty, Donde stays "" and all students are listed.
    ''' </summary>
    Private Sub ArmaAlumnos()
        Try
            ' While this is True the combo SelectedIndexChanged handlers return at once, so they
            ' cannot start a second rebuild; it is reset on both the normal and the error path.
            NoJodas = True
            LimpiaDatos()
            ' -1 marks that no grid row is selected; the previous student's details are cleared
            ' just above.
            IRowSelec = -1
            Dim Donde As String
            Donde = ""
            If TxFilLegajo.Text <> "" Then
                ' The % on both sides matches the text anywhere in the legajo; EscapeString
                ' escapes quotes in the typed text before it goes into the SQL.
                Donde = "WHERE LegajoCarrera LIKE '%" & MySqlHelper.EscapeString(TxFilLegajo.Text) & "%'"
            Else
                If TxFilDocumento.Text <> "" Then
                    ' The document must match exactly, unlike the LIKE filters on legajo and name.
                    Donde = "WHERE DNI = '" & MySqlHelper.EscapeString(TxFilDocumento.Text) & "'"
                Else
                    If TxFilApYNom.Text <> "" Then
                        Donde = "WHERE ApyNom LIKE '%" & MySqlHelper.EscapeString(TxFilApYNom.Text) & "%'"
                    End If
                    ' The career id is concatenated without quotes, so the combo's value is used
                    ' as a number; the filter needs both visible text and a bound value.
                    If CBCarreras.Text <> "" AndAlso CBCarreras.SelectedValue IsNot Nothing Then
                        If Donde = "" Then
                            Donde = "WHERE IdC = " & CBCarreras.SelectedValue & ""
                        Else
                            Donde = "" & Donde & " AND IdC = " & CBCarreras.SelectedValue & ""
                        End If
                    End If
                    If CBCohortes.Text <> "" Then
                        If Donde = "" Then
                            ' CLng throws on non-numeric cohort text; the Catch below shows the
                            ' message and clears NoJodas, and no query is run.
                            Donde = "WHERE Cohorte = " & CLng(CBCohortes.Text) & ""
                        Else
                            Donde = "" & Donde & " AND Cohorte = " & CLng(CBCohortes.Text) & ""
                        End If
                    End If
                End If
            End If
            With DGAlumnos
                ' The grid stays hidden when the query returns no rows, and the count label goes
                ' back to its designer caption.
                .Visible = False
                .DataSource = Nothing
                .DataSource = Populate("SELECT alumnos.IdAlum, alumnos.DNI, alumnos.ApyNom, alumnos.LegajoCarrera, alumnos.Cohorte, alumnos.LegajoNro FROM evnevia.alumnos " & Donde & " ORDER BY alumnos.ApYNom")
                If .Rows.Count > 0 Then
                    ' IdAlum and LegajoNro are hidden but stay in the grid because
                    ' TomaDatosAlumnos reads them from the row's cells.
                    .Columns("IdAlum").Visible = False
                    .Columns("LegajoNro").Visible = False
                    .Columns("LegajoCarrera").HeaderText = "tx_Legajo"
                    .Columns("ApyNom").HeaderText = "APELLIDO y Nombres"
                    .Columns("DNI").HeaderText = "Documento"
                    .Columns("Cohorte").HeaderText = "Cohorte"
                    .Columns("LegajoCarrera").Width = 70
                    .Columns("LegajoCarrera").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Columns("ApyNom").Width = 190
                    .Columns("DNI").Width = 70
                    .Columns("DNI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Columns("Cohorte").Width = 50
                    .Columns("Cohorte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Shows how many students matched, e.g. "Alumnos esta selección: 12".
                    LBListadoTitulo.Text = "Alumnos esta selección: " & .Rows.Count & ""
                    IRowSelec = -1
                    .Visible = True
                Else
                    LBListadoTitulo.Text = "Listado de Alumnos"
                End If
            End With
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            NoJodas = False
        End Try
    End Sub
    ''' <summary>
    ''' A new career selection rebuilds the list at once unless a rebuild or load is already in
    ''' progress.
    ''' </summary>
    Private Sub CBCarreras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedIndexChanged
        Try
            If NoJodas Then Exit Sub
            ArmaAlumnos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A new cohort selection rebuilds the list the same way, guarded by NoJodas.
    ''' </summary>
    Private Sub CBCohortes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCohortes.SelectedIndexChanged
        Try
            If NoJodas Then Exit Sub
            ArmaAlumnos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only Enter runs the filter; SuppressKeyPress keeps the key from also reaching the text box
    ''' as input.
    ''' </summary>
    Private Sub TxFilApYNom_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxFilApYNom.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ArmaAlumnos()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter in the document box runs the filter; a non-empty legajo filter still takes priority
    ''' over this one.
    ''' </summary>
    Private Sub TxFilDocumento_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxFilDocumento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ArmaAlumnos()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter in the legajo box runs the filter; this filter overrides every other one.
    ''' </summary>
    Private Sub TxFilLegajo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxFilLegajo.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ArmaAlumnos()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the student ids to 0 and every detail control to empty or its default caption.
    ''' TomaDatosAlumnos runs this first, so a column that is DBNull in the new record leaves the
    ''' field blank instead of showing the previous student's value.
    ''' </summary>
    Private Sub LimpiaDatos()
        Try
            IdC = 0
            IdAlum = 0
            LegajoNro = 0
            LegajoCarrera = ""
            TxCodCarrera.Text = ""
            TxApellidoyNombres.Text = ""
            TxEmail.Text = ""
            TxCohorte.Text = ""
            TxFechaNacimiento.Text = ""
            TxNroDocumento.Text = ""
            TxNacionalidad.Text = ""
            TxLugarDeNacimiento.Text = ""
            TxDomicilio.Text = ""
            TxLocalidad.Text = ""
            TxCelular.Text = ""
            TxTelefonoLinea.Text = ""
            TxTituloEnsMedia.Text = ""
            TxEscEnsMedia.Text = ""
            TxPciaEnsMedia.Text = ""
            TxAnioEnsMedia.Text = ""
            TxOtrosEstudios.Text = ""
            TxOcupacion.Text = ""
            TxLugarOcupacion.Text = ""
            TxHsSemanales.Text = ""
            TxHijos.Text = ""
            LBEdad.Text = "..."
            LBLegajo.Text = "..."
            LBOrigen.Text = "Origen de la Carga:"
            TxFechaEgreso.Text = ""
            CHEgreso.Checked = False
            PicFoto.Image = Nothing
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A click on the header row (RowIndex -1) clears the details and the selection; any other cell
    ''' loads the current row's student.
    ''' </summary>
    Private Sub DGAlumnos_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGAlumnos.CellContentClick
        Try
            If e.RowIndex = -1 Then
                LimpiaDatos()
                DGAlumnos.ClearSelection()
            Else
                IRowSelec = DGAlumnos.CurrentRow.Index
                TomaDatosAlumnos()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' KeyDown fires before the grid moves its current row, so the row about to become current is
    ''' computed as one above or below. On the first row Up, or on the last row Down, loads nothing.
    ''' </summary>
    Private Sub DGAlumnos_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DGAlumnos.KeyDown
        Try
            If e.KeyCode = Keys.Up Then
                If DGAlumnos.CurrentRow.Index > 0 Then
                    IRowSelec = DGAlumnos.CurrentRow.Index - 1
                    TomaDatosAlumnos()
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If DGAlumnos.CurrentRow.Index < DGAlumnos.Rows.Count - 1 Then
                    IRowSelec = DGAlumnos.CurrentRow.Index + 1
                    TomaDatosAlumnos()
                End If
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Needs IRowSelec to point at an existing grid row; -1 makes the cell read fail, and the Catch
    ''' shows the error. The query's result is read from GDataSet table "estealum" only when
    ''' SelectSinGridMy returns True.
    ''' </summary>
    Private Sub TomaDatosAlumnos()
        Try
            NoJodas = True
            LimpiaDatos()
            With DGAlumnos
                ' The id from the grid drives the query below, which reloads every field from the
                ' database instead of the grid's cells.
                IdAlum = .Rows(IRowSelec).Cells("IdAlum").Value
                If IsDBNull(.Rows(IRowSelec).Cells("LegajoCarrera").Value) = False Then LegajoCarrera = .Rows(IRowSelec).Cells("LegajoCarrera").Value
                If IsDBNull(.Rows(IRowSelec).Cells("LegajoNro").Value) = False Then LegajoNro = .Rows(IRowSelec).Cells("LegajoNro").Value
            End With
            MiBool = SelectSinGridMy("estealum", "SELECT alumnos.IdAlum, alumnos.LegajoCarrera, alumnos.LegajoNro, alumnos.ApyNom, alumnos.DNI, alumnos.Email, alumnos.IdC, carreras.CodCarrera, alumnos.Cohorte, alumnos.NacFecha, alumnos.Edad, alumnos.Nacionalidad, alumnos.LugarNac, alumnos.Domicilio, alumnos.Localidad, alumnos.Celular, alumnos.Telefono, alumnos.TituloMedia, alumnos.TituloMediaEsc, alumnos.TituloMediaJur, alumnos.TituloMediaAnio,alumnos.OtrosEstudios,alumnos.Ocupacion,alumnos.LugarOcupacion,alumnos.HsSemanales, alumnos.Hijos, alumnos.FechaEgreso, alumnos.Egresado, alumnos.Foto, alumnos.MigradoDe FROM evnevia.alumnos LEFT JOIN evnevia.carreras ON carreras.IdC = alumnos.IdC WHERE alumnos.IdAlum = " & IdAlum & "")
            If MiBool Then
                Dim DRow As DataRow
                ' Only the first returned row is used; the query filters on a single IdAlum.
                DRow = GDataSet.Tables("estealum").Rows(0)
                IdAlum = DRow.Item("IdAlum")
                ' IdC is read without a DBNull check, unlike the other columns.
                IdC = DRow.Item("IdC")
                If IsDBNull(DRow.Item("CodCarrera")) = False Then TxCodCarrera.Text = DRow.Item("CodCarrera")
                If IsDBNull(DRow.Item("LegajoCarrera")) = False Then
                    LegajoCarrera = DRow.Item("LegajoCarrera")
                    LBLegajo.Text = LegajoCarrera
                End If
                If IsDBNull(DRow.Item("LegajoNro")) = False Then
                    LegajoNro = DRow.Item("LegajoNro")
                    ' Replaces the label set from LegajoCarrera: the career code, followed by
                    ' LegajoNro with as many leading characters removed as the code has. For
                    ' example, code "FO" and LegajoNro 12345 give Right("12345", 3) = "345", so
                    ' the label is "FO345". A code longer than the number gives Right a negative
                    ' length, which throws, and the fields after this line stay empty.
                    LBLegajo.Text = "" & TxCodCarrera.Text & "" & Microsoft.VisualBasic.Right(CStr(LegajoNro), Len(CStr(LegajoNro)) - Len(TxCodCarrera.Text)) & ""
                End If
                If IsDBNull(DRow.Item("ApyNom")) = False Then TxApellidoyNombres.Text = DRow.Item("ApyNom")
                If IsDBNull(DRow.Item("Email")) = False Then TxEmail.Text = DRow.Item("Email")
                If IsDBNull(DRow.Item("Cohorte")) = False Then TxCohorte.Text = DRow.Item("Cohorte")
                ' The stored date goes through FechaMyAFecha before it is shown in the text box.
                If IsDBNull(DRow.Item("NacFecha")) = False Then TxFechaNacimiento.Text = FechaMyAFecha(DRow.Item("NacFecha"))
                If IsDBNull(DRow.Item("DNI")) = False Then TxNroDocumento.Text = DRow.Item("DNI")
                If IsDBNull(DRow.Item("Edad")) = False Then LBEdad.Text = DRow.Item("Edad")
                If IsDBNull(DRow.Item("Nacionalidad")) = False Then TxNacionalidad.Text = DRow.Item("Nacionalidad")
                If IsDBNull(DRow.Item("LugarNac")) = False Then TxLugarDeNacimiento.Text = DRow.Item("LugarNac")
                If IsDBNull(DRow.Item("Domicilio")) = False Then TxDomicilio.Text = DRow.Item("Domicilio")
                If IsDBNull(DRow.Item("Localidad")) = False Then TxLocalidad.Text = DRow.Item("Localidad")
                If IsDBNull(DRow.Item("Celular")) = False Then TxCelular.Text = DRow.Item("Celular")
                If IsDBNull(DRow.Item("Telefono")) = False Then TxTelefonoLinea.Text = DRow.Item("Telefono")
                If IsDBNull(DRow.Item("TituloMedia")) = False Then TxTituloEnsMedia.Text = DRow.Item("TituloMedia")
                If IsDBNull(DRow.Item("TituloMediaEsc")) = False Then TxEscEnsMedia.Text = DRow.Item("TituloMediaEsc")
                If IsDBNull(DRow.Item("TituloMediaJur")) = False Then TxPciaEnsMedia.Text = DRow.Item("TituloMediaJur")
                If IsDBNull(DRow.Item("TituloMediaAnio")) = False Then TxAnioEnsMedia.Text = DRow.Item("TituloMediaAnio")
                If IsDBNull(DRow.Item("OtrosEstudios")) = False Then TxOtrosEstudios.Text = DRow.Item("OtrosEstudios")
                If IsDBNull(DRow.Item("Ocupacion")) = False Then TxOcupacion.Text = DRow.Item("Ocupacion")
                If IsDBNull(DRow.Item("LugarOcupacion")) = False Then TxLugarOcupacion.Text = DRow.Item("LugarOcupacion")
                If IsDBNull(DRow.Item("HsSemanales")) = False Then TxHsSemanales.Text = DRow.Item("HsSemanales")
                If IsDBNull(DRow.Item("Hijos")) = False Then TxHijos.Text = DRow.Item("Hijos")
                If IsDBNull(DRow.Item("FechaEgreso")) = False Then TxFechaEgreso.Text = FechaMyAFecha(DRow.Item("FechaEgreso"))
                If IsDBNull(DRow.Item("Egresado")) = False Then
                    ' Only a True value checks the box; False or DBNull leave it unchecked, as
                    ' LimpiaDatos set it.
                    If DRow.Item("Egresado") = True Then CHEgreso.Checked = True
                End If
                If IsDBNull(DRow.Item("Foto")) = False Then
                    ' The photo is looked up only when the Foto flag is True, and its file name is
                    ' the student's LegajoCarrera with a .png extension.
                    If DRow.Item("Foto") = True Then
                        Dim Destino As String
                        Destino = "" & RutaFotoDestino & "" & LegajoCarrera & ".png"
                        ' Creates a Temp folder under MiUbi, because the second path handed to
                        ' PoneFoto lies inside it.
                        If Not System.IO.Directory.Exists("" & MiUbi & "Temp\") Then System.IO.Directory.CreateDirectory("" & MiUbi & "\Temp\")
                        Dim Origen As String
                        Origen = "" & MiUbi & "Temp\" & LegajoCarrera & ".png"
                        PoneFoto(Destino, Origen)
                    End If
                End If
                ' Shows where the record was loaded from, when MigradoDe is present.
                If IsDBNull(DRow.Item("MigradoDe")) = False Then LBOrigen.Text = "Origen del carga: " & DRow.Item("MigradoDe") & ""
            End If
            NoJodas = False
        Catch ex As Exception
            ' Cleared here too, so one failed load does not leave the combo handlers blocked.
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The button's caption holds the edit state: the exact text "Habilitar Modificación" means
    ''' editing is off, and each click flips both Modificable and the caption. Changing that text in
    ''' the designer without changing this comparison would leave the toggle stuck on disabling.
    ''' </summary>
    Private Sub BtnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModificar.Click
        Try
            If BtnModificar.Text = "Habilitar Modificación" Then
                Modificable(True)
                BtnModificar.Text = "Deshabilitar Modificación"
            Else
                Modificable(False)
                BtnModificar.Text = "Habilitar Modificación"
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each GotFocus handler stores the text the field had when it got focus in its Tag, so the
    ''' value from before the user's edit remains available.
    ''' </summary>
    Private Sub TxNroDocumento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxNroDocumento.GotFocus
        Try
            TxNroDocumento.Tag = TxNroDocumento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' For the career combo the displayed text, not the selected value, is saved in Tag.
    ''' </summary>
    Private Sub CBModifCarrera_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBModifCarrera.GotFocus
        Try
            CBModifCarrera.Tag = CBModifCarrera.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxApellidoyNombres_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxApellidoyNombres.GotFocus
        Try
            TxApellidoyNombres.Tag = TxApellidoyNombres.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub


    Private Sub TxEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxEmail.GotFocus
        Try
            TxEmail.Tag = TxEmail.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxCohorte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxCohorte.GotFocus
        Try
            TxCohorte.Tag = TxCohorte.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFechaNacimiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxFechaNacimiento.GotFocus
        Try
            TxFechaNacimiento.Tag = TxFechaNacimiento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxNacionalidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxNacionalidad.GotFocus
        Try
            TxNacionalidad.Tag = TxNacionalidad.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarDeNacimiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxLugarDeNacimiento.GotFocus
        Try
            TxLugarDeNacimiento.Tag = TxLugarDeNacimiento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxDomicilio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxDomicilio.GotFocus
        Try
            TxDomicilio.Tag = TxDomicilio.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLocalidad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxLocalidad.GotFocus
        Try
            TxLocalidad.Tag = TxLocalidad.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCelular_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxCelular.GotFocus
        Try
            TxCelular.Tag = TxCelular.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTelefonoLinea_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTelefonoLinea.GotFocus
        Try
            TxTelefonoLinea.Tag = TxTelefonoLinea.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same Tag snapshot for the secondary-school title field.
    ''' </summary>
    Private Sub TxTituloEnsMedia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTituloEnsMedia.GotFocus
        Try
            TxTituloEnsMedia.Tag = TxTituloEnsMedia.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same Tag snapshot for the secondary-school field.
    ''' </summary>
    Private Sub TxEscEnsMedia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxEscEnsMedia.GotFocus
        Try
            TxEscEnsMedia.Tag = TxEscEnsMedia.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
