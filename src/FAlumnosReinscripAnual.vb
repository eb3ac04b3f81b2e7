''' <summary>
''' Lets a user re-enroll a student in the subjects of a career for the lecture year AnioLec.
''' Choosing a career loads its students. Choosing a student, from the combo or by typing a DNI and
''' pressing Enter, sets LegajoNro, and PoneSitAca then fills DGMaterias with each subject's
''' situation, colored by code. Ticking the Regular or Libre checkbox adds a row to the pending grid
''' DGAInscribir, and unticking removes it. Saving writes each pending row to reinscripcionanual and
''' stamps AnioCursada in notas. The shared NoJodas flag is set around programmatic control changes
''' so the selection handlers skip their work.
''' </summary>
Public Class FAlumnosReinscripAnual

    Private Sub FAlumUserReinscripAnual_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Replaces the key noSimD with SimD whenever it is typed. Keys typed into child controls
        ' reach this form-level handler only when the form's KeyPreview is enabled.
        If e.KeyChar = noSimD Then
            e.KeyChar = SimD
        End If

    End Sub
    Private Sub FAlumUserReinscripAnual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Icon = My.Resources.books
            Me.Top = 0
            Me.LBAnioLectivo.Text = AnioLec
            ' NoJodas stays True while the career combo is bound, so the SelectedValueChanged
            ' raised by binding doesn't load students before the form is ready. It is cleared
            ' afterwards, in the Catch as well.
            NoJodas = True
            Me.LBDNI.Text = ""
            Me.TxCarrera.Text = ""
            Me.TxAlumnoActivo.Text = ""
            Me.TxMatrizLibroFolio.Text = ""

            ' The subject grid stays hidden until PoneSitAca has loaded a student's subjects.
            Me.DGMaterias.Visible = False
            Me.DGMaterias.DataSource = Nothing

            ArmaCarreras()

            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            NoJodas = False
        End Try
    End Sub
    ''' <summary>
    ''' Binds CBCarreras to the careers that have a secuenciacarga row for the calendar year of
    ''' Today, not for AnioLec. If the query returns no rows, the combo is left unbound.
    ''' </summary>
    Private Sub ArmaCarreras()
        'solo se arman las carreras del año en curso
        Try
            With Me.CBCarreras
                .DataSource = Nothing

                Dim TdA As DataTable = Populate("SELECT IdC, Carrera FROM evnevia.secuenciacarga WHERE Anio = " & DateAndTime.Year(Today) & " ORDER BY Carrera")
                If TdA.Rows.Count > 0 Then
                    .DataSource = TdA
                    .ValueMember = "IdC"
                    .DisplayMember = "Carrera"
                    LimpiaCombo(Me.CBCarreras)
                    ' The drop-down list is twice the combo's width so that long career names fit.
                    ' For example, a 200-pixel combo opens a 400-pixel list.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBCarreras_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            ' Ignores the changes raised while controls are being rebound or cleared.
            If NoJodas = True Then Exit Sub

            ' IdC is shared state that ArmaCBAlumnos, the DNI lookup, PoneSitAca and the save all
            ' read.
            IdC = Me.CBCarreras.SelectedValue

            Me.DGMaterias.Visible = False
            Me.DGMaterias.DataSource = Nothing

            ' Pending enrollments belong to the previous career's student, so the list is emptied
            ' by removing the first row until none remain.
            With DGAInscribir
                While .Rows.Count > 0
                    .Rows.RemoveAt(0)
                End While
            End With

            NoJodas = True

            Me.TxFilDNI.Text = ""
            Me.TxAlumnoActivo.Text = ""
            Me.TxCarrera.Text = Me.CBCarreras.Text
            Me.LBDNI.Text = ""
            Me.TxMatrizLibroFolio.Text = ""

            NoJodas = False

            ' The student combo is rebuilt last, after NoJodas has been cleared. ArmaCBAlumnos
            ' sets the flag again itself while it binds.
            ArmaCBAlumnos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ArmaCBAlumnos()
        Try
            ' NoJodas keeps CBAlumnos_SelectedValueChanged from loading a student while this combo
            ' is being rebound.
            NoJodas = True
            With Me.CBAlumnos
                .DataSource = Nothing
                ' Students are listed only when a career is selected and IdC is non-zero.
                ' Otherwise the combo stays unbound and empty.
                If Me.CBCarreras.Text <> "" And IdC <> 0 Then
                    Dim TdA As DataTable = Populate("SELECT LegajoNro, ApyNom FROM evnevia.alumnos WHERE IdC = " & IdC & " ORDER BY ApyNom")
                    If TdA.Rows.Count > 0 Then
                        .DataSource = TdA
                        .ValueMember = "LegajoNro"
                        .DisplayMember = "ApyNom"
                        LimpiaCombo(Me.CBAlumnos)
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

    Private Sub CBAlumnos_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBAlumnos.SelectedValueChanged
        Try
            If NoJodas = True Then Exit Sub

            ' LegajoNro, taken from the combo's ValueMember, identifies the student for PoneSitAca
            ' and for the save.
            LegajoNro = CBAlumnos.SelectedValue

            ' Pending subjects belong to the previous student, so they are dropped here.
            LimpiaListado()

            Me.TxAlumnoActivo.Text = CBAlumnos.Text

            ' The DNI and division labels are reset first. A student with no row or with null
            ' columns therefore shows an empty DNI and "..." as the division.
            aluDNI = ""
            Me.LBDNI.Text = ""

            Me.LBDivEnLegajo.Text = "..."

            ' SelectSinGridMy fills the GDataSet table mDNI, and row 0 is read only when it
            ' returns True.
            MiBool = SelectSinGridMy("mDNI", "SELECT DNI, MatrizLF, DivLegajo FROM evnevia.alumnos WHERE LegajoNro = " & LegajoNro & "")
            If MiBool = True Then
                Dim XRow As DataRow = GDataSet.Tables("mDNI").Rows(0)
                If IsDBNull(XRow("DNI")) = False Then
                    aluDNI = XRow("DNI")
                    Me.LBDNI.Text = aluDNI
                End If
                If IsDBNull(XRow("MatrizLF")) = False Then
                    Me.TxMatrizLibroFolio.Text = XRow("MatrizLF")
                Else
                    Me.TxMatrizLibroFolio.Text = ""
                End If
                If IsDBNull(XRow("DivLegajo")) = False Then
                    Me.LBDivEnLegajo.Text = XRow("DivLegajo")
                End If
            End If

            ' Rebuilds the subject grid for the new LegajoNro and the current IdC.
            PoneSitAca()

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFilDNI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFilDNI.KeyDown
        Try
            If NoJodas = True Then Exit Sub

            ' Only Enter triggers the lookup. SuppressKeyPress keeps the key from being passed on
            ' to the text box.
            If e.KeyCode = Keys.Enter Then    'Enter
                e.SuppressKeyPress = True
                ' The DNI is searched only within the current career IdC. A DNI that is registered
                ' only in another career gives the not-registered message and leaves the current
                ' student on screen.
                MiBool = SelectSinGridMy("machea", "SELECT LegajoNro, ApyNom, MatrizLF, DivLegajo FROM evnevia.alumnos WHERE DNI = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.TxFilDNI.Text) & "' AND IdC= " & IdC & "")
                If MiBool = False Then
                    Menbox("DNI no registrado en la carrera")
                    Exit Sub
                End If

                ' Pending subjects belong to the previous student, so they are dropped here.
                LimpiaListado()

                ' Reads row 0 of the matches, so if several students in the career share the DNI,
                ' the first row returned is used.
                With GDataSet.Tables("machea").Rows(0)
                    LegajoNro = .Item("LegajoNro")
                    ' aluDNI takes the typed text rather than the stored DNI column.
                    aluDNI = Me.TxFilDNI.Text
                    Me.LBDNI.Text = aluDNI
                    Me.TxAlumnoActivo.Text = .Item("ApyNom")
                    If IsDBNull(.Item("MatrizLF")) = False Then
                        Me.TxMatrizLibroFolio.Text = .Item("MatrizLF")
                    Else
                        Me.TxMatrizLibroFolio.Text = ""
                    End If
                    If IsDBNull(.Item("DivLegajo")) = False Then Me.LBDivEnLegajo.Text = .Item("DivLegajo") Else Me.LBDivEnLegajo.Text = "..."
                End With

                PoneSitAca()

            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Empties the pending enrollments grid, then hides and unbinds DGMaterias. It is called when
    ''' the student changes and after a save.
    ''' </summary>
    Private Sub LimpiaListado()
        Try
            With Me.DGAInscribir
                While .Rows.Count > 0
                    .Rows.RemoveAt(0)
                End While
            End With
            With Me.DGMaterias
                .Visible = False
                .DataSource = Nothing
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Slots 0 to 9 are cleared. Rows from secuencia then fill slots from 1 in Cod order, because K
    ''' is incremented before use, so slot 0 stays empty. SituacionTx receives the Situacion
    ''' column and SituacionHabilitacion receives the Habilitacion column.
    ''' </summary>
    Private Sub TomaSituaciones()
        'toma las Situaciones desde la tabla secuencia
        Try
            For m As Integer = 0 To 9 Step 1
                CodsSit(m) = 0
                SituacionTx(m) = ""
                SituacionHabilitacion(m) = ""
            Next

            MiBool = SelectSinGridMy("XSit", "SELECT Cod, Habilitacion, Situacion FROM evnevia.secuencia ORDER BY Cod")

            Dim K As Integer = 0
            Dim MiDR As DataRow
            For Each MiDR In GDataSet.Tables("XSit").Rows
                K += 1
                CodsSit(K) = CType(MiDR("Cod"), Integer)
                SituacionTx(K) = MiDR("Situacion")
                SituacionHabilitacion(K) = MiDR("Habilitacion")
            Next

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds DGMaterias from the student's notas rows in the current career, joined to materias
    ''' for the year and name and to secuencia for the situation text and Cod, and ordered by
    ''' materias.Ordenador.
    ''' </summary>
    Private Sub PoneSitAca()
        Try
            With Me.DGMaterias
                .DataSource = Nothing

                ' Columns are removed one by one so the two checkbox columns added below don't
                ' pile up on every reload.
                While .Columns.Count > 0
                    .Columns.RemoveAt(0)
                End While

                ' The secuencia LEFT JOIN keeps notas rows that have no matching situation, with a
                ' null Cod that the loop below skips. The WHERE on materias.IdC drops rows whose
                ' subject is not in the current career.
                .DataSource = Populate("SELECT notas.IdCursante, notas.IdM, materias.AnioAca, materias.Nombre, secuencia.Situacion, secuencia.Cod " & _
                                       "FROM (evnevia.notas LEFT JOIN evnevia.materias ON notas.IdM = materias.IdM) " & _
                                       "LEFT JOIN evnevia.secuencia ON notas.situacion = secuencia.Cod " & _
                                       "WHERE materias.IdC = " & IdC & " AND notas.LegajoNro = " & LegajoNro & " " & _
                                       "ORDER BY materias.Ordenador")
                ' With no rows, the grid is shown empty and no checkbox columns are added.
                If .Rows.Count > 0 Then
                    Dim SelCols As New DataGridViewCheckBoxColumn
                    Dim SelColl As New DataGridViewCheckBoxColumn

                    ' The unbound checkbox columns are named right after being added, because the
                    ' edit handler and the setup below refer to them by these names.
                    .Columns.Add(SelCols)
                    .Columns(.Columns.Count - 1).Name = "IncripReg"

                    .Columns.Add(SelColl)
                    .Columns(.Columns.Count - 1).Name = "IncripLib"

                    .Columns("IdCursante").Visible = False
                    .Columns("IdM").Visible = False
                    .Columns("AnioAca").Visible = True
                    .Columns("Nombre").Visible = True
                    .Columns("Situacion").Visible = True
                    .Columns("Cod").Visible = False
                    .Columns("IncripReg").Visible = True
                    .Columns("IncripLib").Visible = True

                    .Columns("AnioAca").ReadOnly = True
                    .Columns("Nombre").ReadOnly = True
                    .Columns("Situacion").ReadOnly = True
                    .Columns("IncripReg").ReadOnly = False
                    .Columns("IncripLib").ReadOnly = False

                    .Columns("AnioAca").HeaderText = "Año Académico"
                    .Columns("Nombre").HeaderText = "Materias"
                    .Columns("Situacion").HeaderText = "Situación"
                    .Columns("IncripReg").HeaderText = "Inscribir Regular"
                    .Columns("IncripLib").HeaderText = "Inscribir Libre"

                    .Columns("AnioAca").Width = 60
                    .Columns("Nombre").Width = 250
                    .Columns("Situacion").Width = 100
                    .Columns("IncripReg").Width = 60
                    .Columns("IncripLib").Width = 60

                    .Columns("AnioAca").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("IncripReg").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("IncripLib").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    ' Rows are striped by academic year: K holds the last year seen, and the color
                    ' flips each time it changes. For example, years 1, 1, 2, 3 give white, white,
                    ' aquamarine, white, because the first row differs from K = 0 and flips the
                    ' starting aquamarine to white.
                    Dim K As Integer = 0
                    Dim ColorB As Color = Color.White
                    Dim ColorA As Color = Color.Aquamarine
                    Dim ColorCambiado As Color = ColorA
                    For J As Integer = 0 To .Rows.Count - 1
                        If .Rows(J).Cells("AnioAca").Value <> K Then
                            K = .Rows(J).Cells("AnioAca").Value
                            If ColorCambiado = ColorB Then
                                ColorCambiado = ColorA
                            Else
                                ColorCambiado = ColorB
                            End If
                        End If
                        .Rows(J).DefaultCellStyle.BackColor = ColorCambiado

                        ' Rows without a situation code keep the row stripe in their Situacion
                        ' cell.
                        If IsDBNull(.Rows(J).Cells("Cod").Value) Then Continue For
                        ' MiCod picks the colors of the Situacion cell only. Codes outside those
                        ' listed keep the row stripe.
                        MiCod = CInt(.Rows(J).Cells("Cod").Value)
                        With .Rows(J).Cells("Situacion")
                            If MiCod = 1 Then 'Hay que inscribir ya
                                .Style.BackColor = Color.Red
                                .Style.ForeColor = Color.White
                            ElseIf MiCod = 2 Or MiCod = 3 Or MiCod = 4 Or MiCod = 8 Then 'la reciente y las dependientes permiten cursar
                                .Style.BackColor = Color.Yellow
                                .Style.ForeColor = Color.Black
                            ElseIf MiCod = 5 Or MiCod = 6 Then 'eximidas o equivalentes
                                .Style.BackColor = Color.Teal
                                .Style.ForeColor = Color.White
                            ElseIf MiCod = 7 Then 'aprobadas
                                .Style.BackColor = Color.Blue
                                .Style.ForeColor = Color.White
                            End If
                        End With

                    Next

                End If
                .Visible = True
            End With

            ' Clears the handler guard at the end of every load, and in the Catch on failure.
            NoJodas = False

        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when a cell edit ends. Ticking a checkbox adds the subject to DGAInscribir and
    ''' unticking removes it, with the row's Cod deciding whether the tick is accepted.
    ''' </summary>
    Private Sub DGMaterias_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGMaterias.CellEndEdit
        Try
            With Me.DGMaterias
                MiStr = .Columns(e.ColumnIndex).Name
                ' Cod comes from the hidden column and selects which of the branches below
                ' applies.
                Dim k As Integer = CInt(.Rows(e.RowIndex).Cells("Cod").Value)
                If MiStr = "IncripReg" Or MiStr = "IncripLib" Then
                    If .CurrentCell.Value = True Then
                        ' Codes 2, 3, 4 and 8 may be enrolled directly, with Obs False. Regular
                        ' and Libre exclude each other: ticking one while the other is already
                        ' ticked undoes the new tick and shows a warning. For example, with Cod 3
                        ' and Libre ticked, ticking Regular leaves only Libre.
                        If k = 2 Or k = 3 Or k = 4 Or k = 8 Then
                            If MiStr = "IncripReg" AndAlso .CurrentRow.Cells("IncripLib").Value = True Then
                                Menbox("Quite la condición de Libre y vuelva a intentarlo.")
                                .CurrentCell.Value = False
                            ElseIf MiStr = "IncripLib" AndAlso .CurrentRow.Cells("IncripReg").Value = True Then
                                Menbox("Quite la condición de Regular y vuelva a intentarlo.")
                                .CurrentCell.Value = False
                            ElseIf MiStr = "IncripReg" Then
                                AgregaMateria(.CurrentRow.Cells("IdM").Value, .CurrentRow.Cells("AnioAca").Value, .CurrentRow.Cells("Nombre").Value, "Regular", False)
                            ElseIf MiStr = "IncripLib" Then
                                AgregaMateria(.CurrentRow.Cells("IdM").Value, .CurrentRow.Cells("AnioAca").Value, .CurrentRow.Cells("Nombre").Value, "Libre", False)
                            End If
                        ElseIf k = 1 Then
                            ' Cod 1 is accepted only in the exception year tested here, and then
                            ' with Obs True so that the save writes Observada = 1. In any other
                            ' year the tick is undone.
                            If AnioLec = 2018 Then 'Excepción: permito inscribir materias no habilitadas con OBSERVACIONES en 2018
                                'el punto 12 de la res.3505 /17 del Consejo Provincial de Educación establece que la IES no puede rechazar las inscripciones.
                                'el dto. 4551 /SE/2012 art. 3er. punto 2do. párrafo dice que las IES, al terminar el período de inscripción, revisarán las inscripciones a fin de corroborar que las materias inscriptas por los estudiantes cumplan con las contrainscipciones.
                                '   El alumno debe completar su inscripción.
                                '   La inscripción observada no será dada de alta; la IES la anula o la reemplaza a decisión del alumno.
                                Menbox(("" & .CurrentRow.Cells("Nombre").Value) & " no está habilitada para cursar. Se ingresará como observada")
                                If MiStr = "IncripReg" AndAlso .CurrentRow.Cells("IncripLib").Value = True Then
                                    Menbox("Quite la condición de Libre y vuelva a intentarlo.")
                                    .CurrentCell.Value = False
                                ElseIf MiStr = "IncripLib" AndAlso .CurrentRow.Cells("IncripReg").Value = True Then
                                    Menbox("Quite la condición de Regular y vuelva a intentarlo.")
                                    .CurrentCell.Value = False
                                ElseIf MiStr = "IncripReg" Then
                                    AgregaMateria(.CurrentRow.Cells("IdM").Value, .CurrentRow.Cells("AnioAca").Value, .CurrentRow.Cells("Nombre").Value, "Regular", True)
                                ElseIf MiStr = "IncripLib" Then
                                    AgregaMateria(.CurrentRow.Cells("IdM").Value, .CurrentRow.Cells("AnioAca").Value, .CurrentRow.Cells("Nombre").Value, "Libre", True)
                                End If
                            Else
                                Menbox(("" & .CurrentRow.Cells("Nombre").Value) & " no está habilitada para cursar.")
                                .CurrentCell.Value = False
                            End If
                            ' Leaves after the Cod 1 branch. Codes other than 1, 2, 3, 4 and 8 add
                            ' nothing to the pending list.
                            Exit Sub
                        End If
                    Else
                        ' Unticking removes every pending row with this IdM, whichever condition
                        ' it had.
                        If .CurrentCell.Value = False Then
                            QuitaMateria(.CurrentRow.Cells("IdM").Value)
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends one pending row. The cells cIdM, cAnioAca, cMateria, cCondicion and cObs are the
    ''' columns of DGAInscribir that the save and QuitaMateria read back.
    ''' </summary>
    Private Sub AgregaMateria(ByVal xIdM As Long, ByVal xAnioAca As Long, ByVal xMat As String, ByVal xCondi As String, ByVal xObs As Boolean)
        Try
            With Me.DGAInscribir
                .Rows.Add(1)

                .Rows(.Rows.Count - 1).Cells("cIdM").Value = xIdM
                .Rows(.Rows.Count - 1).Cells("cAnioAca").Value = xAnioAca
                .Rows(.Rows.Count - 1).Cells("cMateria").Value = xMat
                .Rows(.Rows.Count - 1).Cells("cCondicion").Value = xCondi
                .Rows(.Rows.Count - 1).Cells("cObs").Value = xObs
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub QuitaMateria(ByVal xIdM As Long)
        Try
            With Me.DGAInscribir
                ' Loops from the end so that RemoveAt doesn't shift rows that haven't been checked
                ' yet.
                For I As Integer = .Rows.Count - 1 To 0 Step -1
                    If .Rows(I).Cells("cIdM").Value = xIdM Then
                        .Rows.RemoveAt(I)
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the pending rows in grid order. A subject already enrolled for this AnioLec and
    ''' student is reported and skipped. Each other row is inserted into reinscripcionanual, and its
    ''' notas row is then updated.
    ''' </summary>
    Private Sub BtnGuardarInscripcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGuardarInscripcion.Click
        Try
            ' MisDupK records the IdM of each skipped duplicate, indexed by KDup starting from 0.
            Dim MisDupK(99) As Long
            Dim KDup As Long = -1
            Dim Isert As Integer = 0
            With Me.DGAInscribir

                For Fila As Long = 0 To .Rows.Count - 1

                    IdM = .Rows(Fila).Cells("cIdM").Value

                    MiBox = SelectValorMy("yaesta", "SELECT IdR FROM evnevia.reinscripcionanual WHERE AnioLec= " & AnioLec & " AND IdM = " & IdM & " AND LegajoNro=" & LegajoNro & "")

                    ' Any result other than "Nulo" is treated as an existing enrollment for this
                    ' year, subject and student.
                    If MiBox <> "Nulo" Then
                        KDup += 1
                        Menbox("La materia " & .Rows(Fila).Cells("cMateria").Value & " ya fue inscripta este año. No se cargará.")
                        MisDupK(KDup) = IdM
                    Else
                        ' The shared K becomes the Observada value: 1 when the row came from the
                        ' Cod 1 exception, 0 otherwise.
                        K = 0
                        If .Rows(Fila).Cells("cObs").Value = True Then
                            K = 1
                        End If

                        'reinscripcionanual
                        MiBool = InsGral("evnevia.reinscripcionanual", _
                                         "AnioLec,IdC,LegajoNro,IdM,Condicion,Fecha,Convalidada,Denegada,Observada,Usuario,FechaUser,Division", _
                                         "" & AnioLec & "," _
                                         & IdC & "," _
                                         & LegajoNro & "," _
                                         & IdM & ",'" & .Rows(Fila).Cells("cCondicion").Value & "','" _
                                         & QuitaHora(FechaL(Today)) & "',1,0," & K & ",'" _
                                         & UserCompleto & "','" _
                                         & QuitaHora(FechaL(Today)) & "','" _
                                         & "A'")
                        ' The insert writes Convalidada 1, Denegada 0 and Division "A", and uses
                        ' today's date without the time for Fecha and FechaUser. On failure the
                        ' loop stops: rows already inserted stay saved, the count message isn't
                        ' shown and the pending list isn't cleared.
                        If MiBool = False Then
                            Menbox("No se pudo guardar la materia " & .Rows(Fila).Cells("cMateria").Value & ".")
                            Exit Sub
                        End If

                        'notas: le ponemos el añolectivo al año de cursada
                        'esto no asigna nota, sólo marca el alumno con año cursada == año lectivo
                        MiBool = UpWGral("evnevia.notas", _
                                         "AnioCursada=" & AnioLec & "", _
                                         "WHERE LegajoNro=" & LegajoNro & " AND IdM=" & IdM & "")
                        ' Isert counts inserted rows only. For example, three pending rows with
                        ' one duplicate report "Se guardaron 2 materias."
                        Isert += 1
                    End If
                Next

                Menbox("Se guardaron " & Isert & " materias.")
            End With

            ' After the save, the pending list and the subject grid are cleared, so the student
            ' must be selected again to see the updated situations.
            LimpiaListado()

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the usage help built up in MiStr, with its lines separated by vbCr.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            MiStr = ""
            MiStr = MiStr & "Seleccione las Materias con clic (izquierdo) en la celda 'Regular' o 'Libre'." & vbCr
            MiStr = MiStr & "El tilde se activa al salir de la celda." & vbCr
            MiStr = MiStr & "Seleccione sólo materias con leyenda 'Puede cursar' (amarillo)." & vbCr
            MiStr = MiStr & "La situación de cada materia se explica en 'Mis Calificaciones', donde también puede generar reclamos." & vbCr
            MiStr = MiStr & "Excepción 2018: Puede seleccionar una materia 'No Habilitada'. Ingresará como OBSERVADA." & vbCr _
                          & "El 15 de mayo el sistema eliminará del curso las inscripciones que permanezcan observadas." & vbCr
            MiStr = MiStr & "NO OLVIDE presionar 'Guardar INSCRIPCIÓN'."
            Menbox(MiStr)

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Explains in a message which careers the career list is meant to hold and where their setup
    ''' can be checked.
    ''' </summary>
    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        Menbox("En esta lista aparecen las carreras VIGENTES, con DATOS BÁSICOS convalidados y Estructura Curricular convalidada." _
               & vbCr & "Abra 'Carreras'>'Configuración de Datos Básicos' y/o 'Materias'>'Datos Constantes' para observar la situación de la carrera buscada.")
    End Sub

    Private Sub CBAlumnos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBAlumnos.SelectedIndexChanged

    End Sub
End Class
