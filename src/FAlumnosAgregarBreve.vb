' Windows form that registers a student in a selected career with only DNI, surname and given
' names, then creates the student's subject records. Pressing Enter in the DNI box or picking a
' career runs Chequeos. Chequeos validates the DNI against the career's students and shows one of
' three status labels. BtnIntegrar_Click reads those labels as proof that a check ran, then builds
' the file numbers and inserts the row. The shared NoJodas flag is raised around any change made
' by code so that the change handlers do not rerun the checks or clear the labels.
Imports MySql.Data.MySqlClient
Public Class FAlumnosAgregarBreve

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click

        Me.Close()

    End Sub
    Private Sub FAlumnosAgregarBreve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ' Each character that equals noSimD is replaced by SimD in the event before the
            ' focused control receives it.
            If e.KeyChar = noSimD Then
                e.KeyChar = SimD
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub FAlumnosAgregarBreve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            ' Raising NoJodas while the screen is reset keeps TxDNI_TextChanged and
            ' CBCarreras_SelectedValueChanged from acting on the clearing and on the combo
            ' binding.
            NoJodas = True
            IniciaPantalla()
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub IniciaPantalla()
        Try
            LBTodoBien.Visible = False
            LBCoincidenciaAdmitida.Visible = False
            LBCoincidenciaNOAdmitida.Visible = False
            TxDNI.Text = ""
            TxApellido.Text = ""
            TxNombres.Text = ""
            ArmaCBCarreras()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ArmaCBCarreras()
        Dim MiDT As DataTable = Nothing
        Try

            With CBCarreras
                ' The binding is cleared first so the combo can be rebuilt. When the query returns
                ' no rows, the combo stays empty, CBCarreras.Text is "", and both Chequeos and
                ' BtnIntegrar_Click stop at their career test.
                .DataSource = Nothing
                MiDT = Populate("SELECT IdC, DenomInter FROM evnevia.carreras WHERE Vigente=1 AND DatosBasicos=1 AND EstructuraCurricular=1 ORDER BY DenomInter")
                If MiDT.Rows.Count > 0 Then
                    .DataSource = MiDT
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' Doubling the dropdown width gives long career names room without widening
                    ' the closed combo.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDNI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxDNI.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Suppressing the key keeps Enter from reaching the text box as input, since it is
                ' used only to trigger the checks and move focus.
                e.SuppressKeyPress = True
                If TxDNI.Text = "" Then
                    Exit Sub
                End If
                Chequeos()
                TxApellido.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDNI_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxDNI.TextChanged
        Try
            ' Only edits made by the user hide the labels. The status then always belongs to the
            ' last DNI actually checked, and BtnIntegrar_Click will demand a new check.
            If NoJodas Then
            Else
                LBCoincidenciaNOAdmitida.Visible = False
                LBCoincidenciaAdmitida.Visible = False
                LBTodoBien.Visible = False
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub Chequeos()
        Dim MiIdCSe As String
        Try
            LBCoincidenciaNOAdmitida.Visible = False
            LBCoincidenciaAdmitida.Visible = False
            LBTodoBien.Visible = False
            ' With an empty DNI all three labels stay hidden, which BtnIntegrar_Click treats as
            ' "not checked".
            If TxDNI.Text = "" Then
                Exit Sub
            End If
            MiIdCSe = ChequeaDNI(TxDNI.Text)
            MiStr = ChequeaDNI(TxDNI.Text)
            If MiStr = "No válido." Then
                NoJodas = True
                TxDNI.Text = ""
                NoJodas = False
                Exit Sub
            End If
            ' On "Corregido." the box is overwritten with MiBox under NoJodas, so the TextChanged
            ' handler does not hide the labels this method is about to set.
            If MiStr = "Corregido." Then
                NoJodas = True
                TxDNI.Text = MiBox
                NoJodas = False
            End If
            ' Without a career only the DNI format step runs and no label is shown.
            If CBCarreras.Text = "" Then
                Exit Sub
            End If
            MiStr = ChequeaDNIidC(CBCarreras.SelectedValue, TxDNI.Text, CBCarreras.Text)
            If MiStr = "En otra carrera" Then
                NoJodas = True
                ' ApellidoYNombres is split at its first comma, and the character after the comma
                ' is skipped. For "PEREZ, Juan" InStr gives 6, so Left takes 5 chars ("PEREZ") and
                ' Right takes 11-7=4 ("Juan"). With no comma, Left gets length -1, throws, and the
                ' Catch reports it.
                TxApellido.Text = Strings.Left(ApellidoYNombres, InStr(ApellidoYNombres, ",") - 1)
                TxNombres.Text = Strings.Right(ApellidoYNombres, Len(ApellidoYNombres) - (InStr(ApellidoYNombres, ",") + 1))
                NoJodas = False
                LBCoincidenciaAdmitida.Visible = True
            Else
                If MiStr = "Existe" Then
                    LBCoincidenciaNOAdmitida.Visible = True
                Else
                    If MiStr = "No existe" Then
                        LBTodoBien.Visible = True
                    End If
                End If
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub CBCarreras_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            ' Changes to the combo made by code under NoJodas are ignored. Only a user's pick runs
            ' the checks.
            If NoJodas Then
            Else
                Chequeos()
                TxApellido.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxApellido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxApellido.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                If TxApellido.Text <> "" Then
                    NoJodas = True
                    ' The surname is stored upper-cased, and NoJodas keeps the rewrite from
                    ' clearing the status labels.
                    TxApellido.Text = UCase(TxApellido.Text)
                    NoJodas = False
                End If
                TxNombres.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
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
    Private Sub BtnIntegrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIntegrar.Click
        Dim MiSeIdt As String
        Dim MiLegajoSinCarrera As Long

        Try
            ' Duplicates are refused before anything else. Then a passing label must be visible,
            ' which proves Chequeos ran for the current DNI.
            If LBCoincidenciaNOAdmitida.Visible = True Then
                Menbox("No se admiten duplicados")
                Exit Sub
            End If
            If LBCoincidenciaAdmitida.Visible = False AndAlso LBTodoBien.Visible = False Then
                Menbox("Presione Enter en el campo DNI (no vacío) para realizar los chequeos correpondientes.")
                Exit Sub
            End If
            If CBCarreras.Text = "" Then
                Menbox("Seleccione Carrera.")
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
            ' Every exit after this point, including the Catch, puts the cursor back to Default.
            Me.Cursor = Cursors.WaitCursor
            MEvnevia.IdC = CBCarreras.SelectedValue
            MiSeIdt = SelectValorMy("sqeq", "SELECT CodCarrera FROM evnevia.carreras WHERE IdC = " & MEvnevia.IdC & "")
            ' The next number is the highest one already used in this program plus one. It is
            ' counted per program, not across all students; a program's first one starts its base.
            MEvnevia.LegajoNro = MiMax("evnevia.alumnos WHERE IdC = " & MEvnevia.IdC & "", "LegajoNro") + 1
            ' A first number of 1 means MiMax found nothing to add to, so the career's base is
            ' used instead. For IdC 5 that is (5+100)*100000+1 = 10500001.
            If MEvnevia.LegajoNro = 1 Then MEvnevia.LegajoNro = (MEvnevia.IdC + 100) * 100000 + 1
            ' The career base is subtracted back out, so for 10500001 this gives 1.
            MiLegajoSinCarrera = MEvnevia.LegajoNro - (MEvnevia.IdC + 100) * 100000
            ' LegajoCarrera is the career's CodCarrera followed by the last five digits of
            ' LegajoNro, "00001" in the example above.
            MEvnevia.LegajoCarrera = "" & MiSeIdt & "" & _
                "" & Strings.Right(MEvnevia.LegajoNro, 5) & ""


            ' Surname and names are stored in ApyNom as one "Apellido, Nombres" value. This is the
            ' comma format that Chequeos splits when the DNI is found in another career.
            MiBool = InsGral("evnevia.alumnos", "IdC,DNI,LegajoNro,ApyNom,IdLegajo,LegajoCarrera", "" & MEvnevia.IdC & ",'" & _
                    MySqlHelper.EscapeString(TxDNI.Text) & "'," & MEvnevia.LegajoNro & ",'" & _
                    MySqlHelper.EscapeString(TxApellido.Text) & ", " & MySqlHelper.EscapeString(TxNombres.Text) & "'," & MiLegajoSinCarrera & ",'" & _
                    MEvnevia.LegajoCarrera & "'")
            If MiBool = False Then
                Menbox("Error al ingresar el alumno. NO se generó el legajo ni la currícula.")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The student row has already been inserted, so a failure here leaves the student
            ' without subject records, as the message says.
            If CreaNotasAlumno(MEvnevia.IdC, MEvnevia.LegajoNro) = False Then
                Menbox("Error al cargar las materias a cursar por el alumno. NO se generó la currícula, sí el legajo.")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            Menbox("" & TxApellido.Text & ", " & TxNombres.Text & " ha sido ingresado en " & CBCarreras.Text & ".")
            ' The form is reset under NoJodas so clearing the combo and text boxes does not
            ' trigger Chequeos or the label handling.
            NoJodas = True
            LimpiaCombo(CBCarreras)
            MEvnevia.IdC = 0
            MEvnevia.LegajoNro = 0
            TxDNI.Text = ""
            TxApellido.Text = ""
            TxNombres.Text = ""
            LBTodoBien.Visible = False
            LBCoincidenciaAdmitida.Visible = False
            LBCoincidenciaNOAdmitida.Visible = False
            NoJodas = False
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Menbox(ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        ' The explanation matches the three filters used in the career query in ArmaCBCarreras.
        Menbox("En esta lista aparecen las carreras VIGENTES, con DATOS BÁSICOS convalidados y Estructura Curricular convalidada." & vbCr & _
        "Abra 'Carreras'>'Configuración de Datos Básicos' y/o 'Materias'>'Datos Constantes' para observar la situación de la carrera buscada.")

    End Sub
End Class
