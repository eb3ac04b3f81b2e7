Public Class FUsuariosLoguin
    Private Sub FLoguin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            UserValidado = False

            TxUser.Text = ""
            TxClave.Text = ""
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAceptar_Click_1(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Try
            ' Cleared before the check, so a failed attempt or an exception leaves the flag False.
            UserValidado = False

            If Ingresa() Then
                UserValidado = True
            End If

            ' The form closes whether or not the credentials passed, so whoever opened it must
            ' read UserValidado afterwards to learn the outcome.
            Me.Close()

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' End stops the whole application, not just this form, so cancelling here never returns to the
    ''' caller.
    ''' </summary>
    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        End
    End Sub

    Private Sub TxClave_KeyDown(sender As Object, e As KeyEventArgs) Handles TxClave.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Suppressing the key stops Enter from also being handled as a keystroke in the
                ' box; the login path then matches the Aceptar button.
                e.SuppressKeyPress = True
                UserValidado = False

                If Ingresa() Then
                    UserValidado = True
                End If

                Me.Close()
            ElseIf e.KeyCode = Keys.Left Then
                TxUser.Focus()
            ElseIf e.KeyCode = Keys.Right Then
                BtnAceptar.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxUser_KeyDown(sender As Object, e As KeyEventArgs) Handles TxUser.KeyDown
        Try
            ' Enter and Right arrow both move on to the password box.
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Right Then
                e.SuppressKeyPress = True
                TxClave.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnRegistro1vez_Click(sender As Object, e As EventArgs) Handles BtnRegistro1vez.Click
        Try
            UserValidado = False

            ' ResuLogin is set before the registration dialog opens, and NewRegistro is read after
            ' it closes.
            ResuLogin = "NuevoUser"
            FUsuariosRegistro.ShowDialog()

            ' If no new account was registered, the application ends instead of returning to the
            ' login.
            If Not NewRegistro Then
                End
            End If

            UserValidado = True
            Me.Close()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ' Staff (profiles other than PRO and ALU) log in with their DNI and password; teachers and students with
    ' their user name.
    Private Function Ingresa() As Boolean
        ' AndAlso reads Perfil only after ControlUsuario succeeds; a failed check or a PRO or ALU
        ' profile falls through to ChequeaUsuario.
        If ControlUsuario(TxUser.Text, TxClave.Text) AndAlso Perfil <> "PRO" AndAlso Perfil <> "ALU" Then Return True
        ' Succeeds only when ChequeaUsuario returns exactly "Adelante".
        Return ChequeaUsuario(TxUser.Text, TxClave.Text) = "Adelante"
    End Function

    Private Sub BtnOlvideContrasenia_Click(sender As Object, e As EventArgs) Handles BtnOlvideContrasenia.Click
        Try
            Menbox("Función en desarrollo")
        Catch ex As Exception
            Menbox(ex.Message)
            Exit Sub
        End Try
    End Sub
End Class
