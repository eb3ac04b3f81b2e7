Imports MySql.Data.MySqlClient

''' <summary>
''' Registration form for a new user. Each of the six input fields is checked when it loses focus,
''' and the result is recorded by showing either its OK icon or its "no" icon. The Finalizar button
''' treats a visible OK icon as proof that the field passed, and only then inserts the row into
''' evnevia.usuarios.
''' </summary>
Public Class FUsuariosRegistro

    ''' <summary>
    ''' Clears the fields and hides both icons for each of the five fields it resets. A field that
    ''' has never been visited therefore counts as not valid. NewRegistro starts as False, so
    ''' closing the form without finishing leaves it False.
    ''' </summary>
    Private Sub FUsuariosRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books

            NewRegistro = False

            TxDNI.Text = ""
            TxEmail.Text = ""
            TxApellido.Text = ""
            TxNombres.Text = ""
            TxContraseña.Text = ""

            PicDNIOK.Visible = False
            PicDNIno.Visible = False

            PicEmailOK.Visible = False
            PicEmailno.Visible = False

            PicApeOK.Visible = False
            PicApeno.Visible = False

            PicNomOK.Visible = False
            PicNomno.Visible = False

            PicContraOK.Visible = False
            PicContrano.Visible = False

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus along the chain DNI, Email, Apellido, Nombres, Usuario,
    ''' Contraseña, then the Finalizar button. Leaving a field this way raises its Validated
    ''' handler, just as Tab or a click would.
    ''' </summary>
    Private Sub TxDNI_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxDNI.KeyDown
        Try
            If e.KeyCode = Keys.Return Then 'equivale a poner (en la propiedad) Keypriview=true
                e.SuppressKeyPress = True '(sin este renglón el formulario emite el "pitidito" para el ENTER)
                TxEmail.Focus() 'tiene que ir después del anterior.
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub TxEmail_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxEmail.KeyDown
        Try
            If e.KeyCode = Keys.Return Then 'equivale a poner (en la propiedad) Keypriview=true
                e.SuppressKeyPress = True '(sin este renglón el formulario emite el "pitidito" para el ENTER)
                TxApellido.Focus() 'tiene que ir después del anterior.
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub TxApellido_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxApellido.KeyDown
        Try
            If e.KeyCode = Keys.Return Then 'equivale a poner (en la propiedad) Keypriview=true
                e.SuppressKeyPress = True '(sin este renglón el formulario emite el "pitidito" para el ENTER)
                TxNombres.Focus() 'tiene que ir después del anterior.
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub TxNombres_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxNombres.KeyDown
        Try
            If e.KeyCode = Keys.Return Then 'equivale a poner (en la propiedad) Keypriview=true
                e.SuppressKeyPress = True '(sin este renglón el formulario emite el "pitidito" para el ENTER)
                TxUsuario.Focus() 'tiene que ir después del anterior.
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub TxUsuario_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxUsuario.KeyDown
        Try
            If e.KeyCode = Keys.Return Then 'equivale a poner (en la propiedad) Keypriview=true
                e.SuppressKeyPress = True '(sin este renglón el formulario emite el "pitidito" para el ENTER)
                TxContraseña.Focus() 'tiene que ir después del anterior.
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxContraseña_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxContraseña.KeyDown
        Try
            If e.KeyCode = Keys.Return Then 'equivale a poner (en la propiedad) Keypriview=true
                e.SuppressKeyPress = True '(sin este renglón el formulario emite el "pitidito" para el ENTER)
                BtnFinalizar.Focus() 'tiene que ir después del anterior.
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both icons are hidden first, so every exit path below shows exactly one of them. NoJodas is
    ''' set True only while this code itself rewrites the field, and is reset right after.
    ''' </summary>
    Private Sub TxDNI_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxDNI.Validated
        Try
            PicDNIOK.Visible = False
            PicDNIno.Visible = False
            ' The DNI check depends on the profile, so an empty profile rejects the DNI outright.
            If CBPerfil.Text = "" Then
                Menbox("Seleccione perfil")
                NoJodas = True
                TxDNI.Text = ""
                NoJodas = False
                PicDNIno.Visible = True
                Exit Sub
            End If
            ' ChequeaDNI returns a status string. Any result other than "No válido." or
            ' "Corregido." falls through to the profile check.
            MiStr = ChequeaDNI(TxDNI.Text)
            If MiStr = "No válido." Then
                NoJodas = True
                TxDNI.Text = ""
                NoJodas = False
                PicDNIno.Visible = True
                Exit Sub
            End If
            ' On "Corregido." the field is filled from MiBox but is still marked not valid. The
            ' user has to leave the field again to validate the corrected value.
            If MiStr = "Corregido." Then
                NoJodas = True
                TxDNI.Text = MiBox
                NoJodas = False
                PicDNIno.Visible = True
                Exit Sub
            End If
            MiStr = ""
            ' Maps the profile text to a code. "Alumna/o" gives ALU and "Profesor/a" gives PRO;
            ' any other text leaves MiStr empty before the EsProfeOAlu call.
            Select Case CBPerfil.Text
                Case "Alumna/o"
                    MiStr = "ALU"
                Case "Profesor/a"
                    MiStr = "PRO"
            End Select
            If EsProfeOAlu(TxDNI.Text, MiStr) = False Then
                NoJodas = True
                TxDNI.Text = ""
                NoJodas = False
                PicDNIno.Visible = True
                Exit Sub
            End If
            PicDNIOK.Visible = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub TxEmail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxEmail.Validated
        Try
            PicEmailOK.Visible = False
            PicEmailno.Visible = False
            ' Any text that ChequeaSoloMail rejects, including empty text, is wiped and marked not
            ' valid.
            If ChequeaSoloMail(TxEmail.Text) = False Then
                NoJodas = True
                TxEmail.Text = ""
                NoJodas = False
                PicEmailno.Visible = True
                Exit Sub
            End If
            PicEmailOK.Visible = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub TxApellido_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxApellido.Validated
        Try

            PicApeOK.Visible = False
            PicApeno.Visible = False
            ' An empty surname is marked not valid. Otherwise apostrophes become backticks and the
            ' text is upper-cased: for example, o'neil becomes O`NEIL.
            If TxApellido.Text <> "" Then
                NoJodas = True
                TxApellido.Text = UCase(Replace(TxApellido.Text, "'", "`"))
                NoJodas = False
                PicApeOK.Visible = True
            Else
                PicApeno.Visible = True
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxNombres_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxNombres.Validated
        Try
            PicNomOK.Visible = False
            PicNomno.Visible = False
            If TxNombres.Text <> "" Then
                NoJodas = True
                ' Same rule as the surname, except the text is passed through Tipotitulo instead
                ' of being upper-cased.
                TxNombres.Text = Tipotitulo(Replace(TxNombres.Text, "'", "`"))
                NoJodas = False
                PicNomOK.Visible = True
            Else
                PicNomno.Visible = True
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub TxUsuario_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxUsuario.Validated
        Try

            PicUsuarioOK.Visible = False
            PicUsuariono.Visible = False
            If TxUsuario.Text <> "" Then
                ' The user name is escaped before it is embedded in the query. Any result from
                ' SelectValorMy other than "Nulo" is treated as a name that is already taken.
                If SelectValorMy("userexiste", "SELECT IdUser FROM evnevia.usuarios WHERE Usuario = '" & MySqlHelper.EscapeString(TxUsuario.Text) & "'") <> "Nulo" Then
                    Menbox("Elija otro usuario. Este ya está asociado a otro usuario.")
                    NoJodas = True
                    TxUsuario.Text = ""
                    NoJodas = False
                    PicUsuariono.Visible = True
                    Exit Sub
                End If
                ' InStr returns the 1-based position of the apostrophe, or 0 when there is none.
                ' Comparing with False therefore tests for "contains an apostrophe".
                If InStr(TxUsuario.Text, "'") <> False Then
                    Menbox("Se quitará el apóstrofe. Tenga esto en cuenta al loguearse.")
                    ' The replacement character here is ´, not the backtick used for names. It
                    ' runs after the uniqueness check, so that check used the original text.
                    TxUsuario.Text = Replace(TxUsuario.Text, "'", "´")
                End If
            Else
                PicUsuariono.Visible = True
                Exit Sub
            End If
            PicUsuarioOK.Visible = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try


    End Sub
    Private Sub TxContraseña_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxContraseña.Validated
        Try

            PicContraOK.Visible = False
            PicContrano.Visible = False
            ' A password that ClaveValida rejects is cleared, so the user must type it again.
            If ClaveValida(TxContraseña.Text) = False Then
                NoJodas = True
                TxContraseña.Text = ""
                NoJodas = False
                PicContrano.Visible = True
                Exit Sub
            End If
            PicContraOK.Visible = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Submits the form only when the profile is chosen and all six OK icons are visible. It then
    ''' inserts the row and closes the form.
    ''' </summary>
    Private Sub BtnFinalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFinalizar.Click
        Try
            If CBPerfil.Text = "" Then
                Menbox("Seleccione Perfil")
                Exit Sub
            End If
            ' A profile changed after the DNI check: the DNI is checked again for the profile shown.
            If PicDNIOK.Visible AndAlso Perfil <> If(CBPerfil.Text = "Profesor/a", "PRO", "ALU") Then TxDNI_Validated(sender, e)
            ' Each check reads the OK icon as the pass state for one field. The same message is
            ' shown whichever field fails.
            If PicDNIOK.Visible = False Then
                Menbox("Los 6 campos deben ser válidos")
                Exit Sub
            End If
            If PicEmailOK.Visible = False Then
                Menbox("Los 6 campos deben ser válidos")
                Exit Sub
            End If
            If PicApeOK.Visible = False Then
                Menbox("Los 6 campos deben ser válidos")
                Exit Sub
            End If
            If PicNomOK.Visible = False Then
                Menbox("Los 6 campos deben ser válidos")
                Exit Sub
            End If
            If PicUsuarioOK.Visible = False Then
                Menbox("Los 6 campos deben ser válidos")
                Exit Sub
            End If
            If PicContraOK.Visible = False Then
                Menbox("Los 6 campos deben ser válidos")
                Exit Sub
            End If

            ' The values follow the column list in order. ApeyNom is built as surname, comma and
            ' space, then names: for example, PEREZ and Ana give "PEREZ, Ana". Every user-typed
            ' value is escaped; Perfil is inserted as it stands.
            MiBool = InsGral("evnevia.usuarios", "Usuario, Clave, Perfil, ApeyNom, DNI, Email", "'" & MySqlHelper.EscapeString(TxUsuario.Text) & "','" & MySqlHelper.EscapeString(TxContraseña.Text) & "', '" & Perfil & "','" & MySqlHelper.EscapeString(TxApellido.Text) & ", " & MySqlHelper.EscapeString(TxNombres.Text) & "', '" & MySqlHelper.EscapeString(TxDNI.Text) & "','" & MySqlHelper.EscapeString(TxEmail.Text) & "'")
            ' When the insert reports failure, the form stays open with its fields intact so the
            ' user can retry.
            If MiBool = False Then
                Menbox("No se pudo registrar el usuario.")
                Exit Sub
            End If

            ' DNI and NewRegistro are set only after a successful insert, so NewRegistro being
            ' True means the row was saved.
            DNI = TxDNI.Text

            NewRegistro = True

            Close()

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Closes without touching NewRegistro, so it keeps the False value set on load.
    ''' </summary>
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub TxDNI_TextChanged(sender As Object, e As EventArgs) Handles TxDNI.TextChanged

    End Sub
End Class
