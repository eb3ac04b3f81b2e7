''' <summary>
''' Lets a user renew their account data: DNI, email, surname, given names and password are each
''' checked when their box loses focus, and an OK or error picture beside each box records the
''' result. Enter walks focus through the fields in order and ends on the finish button. Those OK
''' pictures are the only state the save reads: the update of the evnevia.usuarios row for
''' MUsuarios.IdUser runs only when all five are visible. MUsuarios.NewRegistro is cleared on load
''' and set True only after a successful update, so the caller can tell a save from a cancel.
''' </summary>
Public Class FUsuariosRenovacion
    Private Sub FLoguin_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            ' Starts False so that closing by Cancel or the window box reports no change.
            MUsuarios.NewRegistro = False
            TxDNI.Text = ""
            TxEmail.Text = ""
            TxApellido.Text = ""
            TxNombres.Text = ""
            TxContraseña.Text = ""
            ' All markers start hidden, and the save treats a hidden OK marker as an unchecked
            ' field, so a fresh form cannot be submitted.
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
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a value for use inside single quotes in SQL text by doubling backslashes and then
    ''' single quotes, e.g. O'Hara\x becomes O''Hara\\x.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

#Region "Tabulaciones Manuales"
    Private Sub TxDNI_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxDNI.KeyDown
        Try
            ' Suppressing the key keeps the text box from handling Enter itself; moving focus then
            ' raises the Validated event of the box being left.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxEmail.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxEmail_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxEmail.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxApellido.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxApellido_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxApellido.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxNombres.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxNombres_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxNombres.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxContraseña.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxContraseña_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxContraseña.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                BtnFinalizar.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Validaciones Campos"
    Private Sub TxDNI_Validated(sender As Object, e As System.EventArgs) Handles TxDNI.Validated
        Try
            PicDNIOK.Visible = False
            PicDNIno.Visible = False
            MGral.MiStr = MEvnevia.ChequeaDNI(TxDNI.Text)
            ' ChequeaDNI reports its verdict as a status string: an invalid DNI is wiped, and a
            ' corrected one is read back from MGral.MiBox into the box. In both cases only the
            ' error marker shows, so the OK marker stays hidden until the field validates again.
            If MGral.MiStr = "No válido." Then
                MGral.NoJodas = True
                TxDNI.Text = ""
                MGral.NoJodas = False
                PicDNIno.Visible = True
                Exit Sub
            ElseIf MGral.MiStr = "Corregido." Then
                MGral.NoJodas = True
                TxDNI.Text = MGral.MiBox
                MGral.NoJodas = False
                PicDNIno.Visible = True
                Exit Sub
            End If
            ' Staff (no UserDNI) may give any valid DNI; BtnFinalizar writes it.
            If MUsuarios.UserDNI = "" Then
                PicDNIOK.Visible = True
            Else
                ' With a DNI on file only that exact string passes; a mismatch shows a message and
                ' leaves both markers hidden, which blocks the save.
                If MUsuarios.UserDNI <> TxDNI.Text Then
                    MGral.Menbox("DNI inexistente en la comunidad")
                    Exit Sub
                Else
                    PicDNIOK.Visible = True
                End If
            End If
        Catch exc As Exception
            MGral.Menbox(exc.Message)
        End Try
    End Sub
    Private Sub TxEmail_Validated(sender As Object, e As System.EventArgs) Handles TxEmail.Validated
        Try
            PicEmailOK.Visible = False
            PicEmailno.Visible = False
            ' A rejected address is wiped, so the user must type it again.
            If MEvnevia.ChequeaSoloMail(TxEmail.Text) = False Then
                MGral.NoJodas = True
                TxEmail.Text = ""
                MGral.NoJodas = False
                PicEmailno.Visible = True
            Else
                PicEmailOK.Visible = True
            End If
        Catch exc As Exception
            MGral.Menbox(exc.Message)
        End Try
    End Sub
    Private Sub TxApellido_Validated(sender As Object, e As System.EventArgs) Handles TxApellido.Validated
        Try
            PicApeOK.Visible = False
            PicApeno.Visible = False
            ' Only an empty string fails here; a box holding just spaces still gets the OK marker.
            If TxApellido.Text <> "" Then
                MGral.NoJodas = True
                ' Apostrophes become backticks before upper-casing, e.g. o'neil becomes O`NEIL.
                TxApellido.Text = UCase(Replace(TxApellido.Text, "'", "`"))
                MGral.NoJodas = False
                PicApeOK.Visible = True
            Else
                PicApeno.Visible = True
            End If
        Catch exc As Exception
            MGral.Menbox(exc.Message)
        End Try
    End Sub
    Private Sub TxNombres_Validated(sender As Object, e As System.EventArgs) Handles TxNombres.Validated
        Try
            PicNomOK.Visible = False
            PicNomno.Visible = False
            If TxNombres.Text <> "" Then
                MGral.NoJodas = True
                ' Same apostrophe swap as the surname, then the text is formatted by Tipotitulo
                ' instead of being upper-cased.
                TxNombres.Text = MGral.Tipotitulo(Replace(TxNombres.Text, "'", "`"))
                MGral.NoJodas = False
                PicNomOK.Visible = True
            Else
                PicNomno.Visible = True
            End If
        Catch exc As Exception
            MGral.Menbox(exc.Message)
        End Try
    End Sub
    Private Sub TxContraseña_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxContraseña.Validated
        Try
            PicContraOK.Visible = False
            PicContrano.Visible = False
            ' ClaveValida alone decides; a rejected password is wiped rather than kept for
            ' editing.
            If Not MUsuarios.ClaveValida(TxContraseña.Text) Then
                MGral.NoJodas = True
                TxContraseña.Text = ""
                MGral.NoJodas = False
                PicContrano.Visible = True
            Else
                PicContraOK.Visible = True
            End If
        Catch exc As Exception
            MGral.Menbox(exc.Message)
        End Try
    End Sub
#End Region

    Private Sub BtnFinalizar_Click(sender As System.Object, e As System.EventArgs) Handles BtnFinalizar.Click
        Try
            ' The save checks the markers, not the text, so only values accepted by the Validated
            ' handlers can reach the update.
            If Not PicDNIOK.Visible Then MGral.Menbox("Los 5 campos deben ser válidos") : Exit Sub
            If Not PicEmailOK.Visible Then MGral.Menbox("Los 5 campos deben ser válidos") : Exit Sub
            If Not PicApeOK.Visible Then MGral.Menbox("Los 5 campos deben ser válidos") : Exit Sub
            If Not PicNomOK.Visible Then MGral.Menbox("Los 5 campos deben ser válidos") : Exit Sub
            If Not PicContraOK.Visible Then MGral.Menbox("Los 5 campos deben ser válidos") : Exit Sub
            ' Builds the SET list with each value escaped, storing the name as surname, comma,
            ' space, names (e.g. PEREZ, Juan Carlos). UpWGral's success flag lands in
            ' MGral.MiBool.
            MGral.MiBool = MUpD.UpWGral("evnevia.usuarios", "DNI='" & SqlTexto(TxDNI.Text) & "',Email='" & SqlTexto(TxEmail.Text) & "',ApeyNom= '" & SqlTexto(TxApellido.Text) & ", " & SqlTexto(TxNombres.Text) & "',Clave='" & SqlTexto(TxContraseña.Text) & "'", "WHERE IdUser=" & MUsuarios.IdUser & "")
            ' UpWGral has already shown the error; the form stays open.
            If Not MGral.MiBool Then Exit Sub
            ' Set before Close so the caller can read the result once the form is gone.
            MUsuarios.NewRegistro = True
            Me.Close()
        Catch exc As Exception
            MGral.Menbox(exc.Message)
        End Try
    End Sub
    Private Sub BtnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancelar.Click
        ' Closes without touching NewRegistro, which stays False from load.
        Me.Close()
    End Sub
End Class
