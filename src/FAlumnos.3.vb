' Keeps a student's form fields in step with the database. Focus handlers store each box's current
' text in its Tag. The Enter key moves focus along a fixed chain of fields, and the Validated
' handlers weigh the new text against that Tag. They check it through MEvnevia, write the one
' column to evnevia.alumnos for the row MEvnevia.IdAlum, and mirror it into DGAlumnos through
' CambiaEnGrid. MGral.NoJodas is raised around every rewrite of a field or the career combo, and
' MGral.HacerM carries HabilitaM's "value changed" answer back to the caller.
Imports MySql.Data.MySqlClient

Partial Public Class FAlumnos
    Inherits FormNoValidaAlCerrar

    ''' <summary>
    ''' The Tag snapshot taken on focus is the "before" value. HabilitaM compares against it to see
    ''' whether anything changed, and the handlers write it back into Text when a check refuses the
    ''' new value. Each GotFocus handler below follows the same pattern.
    ''' </summary>
    Private Sub TxPciaEnsMedia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxPciaEnsMedia.GotFocus
        Try
            TxPciaEnsMedia.Tag = TxPciaEnsMedia.Text
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxAnioEnsMedia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxAnioEnsMedia.GotFocus
        Try
            TxAnioEnsMedia.Tag = TxAnioEnsMedia.Text
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxOtrosEstudios_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxOtrosEstudios.GotFocus
        Try
            TxOtrosEstudios.Tag = TxOtrosEstudios.Text
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxOcupacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxOcupacion.GotFocus
        Try
            TxOcupacion.Tag = TxOcupacion.Text
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxLugarOcupacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxLugarOcupacion.GotFocus
        Try
            TxLugarOcupacion.Tag = TxLugarOcupacion.Text
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxHsSemanales_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxHsSemanales.GotFocus
        Try
            TxHsSemanales.Tag = TxHsSemanales.Text
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxHijos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxHijos.GotFocus
        Try
            TxHijos.Tag = TxHijos.Text
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Without this snapshot, Tag would still hold an older value, and a later comparison or
    ''' restore would use it.
    ''' </summary>
    Private Sub TxFechaEgreso_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxFechaEgreso.GotFocus
        Try
            TxFechaEgreso.Tag = TxFechaEgreso.Text
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter is consumed through SuppressKeyPress, so the box never receives the key, and focus
    ''' jumps to the next field. The chain runs TxNroDocumento, TxCodCarrera, TxApellidoyNombres,
    ''' TxEmail, TxCohorte and then the remaining fields down to TxFechaEgreso. Leaving a box this
    ''' way lets WinForms raise its Validated event, which is where the saves below run.
    ''' </summary>
    Private Sub TxNroDocumento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxNroDocumento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxCodCarrera.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxCodCarrera_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxCodCarrera.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxApellidoyNombres.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxApellidoyNombres_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxApellidoyNombres.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxEmail.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxEmail.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxCohorte.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxCohorte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxCohorte.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxFechaNacimiento.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFechaNacimiento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFechaNacimiento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxNacionalidad.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxNacionalidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxNacionalidad.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLugarDeNacimiento.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxLugarDeNacimiento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxLugarDeNacimiento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxDomicilio.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDomicilio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxDomicilio.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLocalidad.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxLocalidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxLocalidad.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxCelular.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxCelular_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxCelular.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxTelefonoLinea.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxTelefonoLinea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxTelefonoLinea.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxTituloEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxTituloEnsMedia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxTituloEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxEscEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxEscEnsMedia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxEscEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxPciaEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxPciaEnsMedia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxPciaEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxAnioEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxAnioEnsMedia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxAnioEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxOtrosEstudios.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxOtrosEstudios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxOtrosEstudios.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxOcupacion.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxOcupacion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxOcupacion.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLugarOcupacion.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxLugarOcupacion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxLugarOcupacion.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxHsSemanales.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxHsSemanales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxHsSemanales.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxHijos.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxHijos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxHijos.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxFechaEgreso.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' TxFechaEgreso is the last text field in the chain, so Enter here passes focus to the photo
    ''' button instead of another box.
    ''' </summary>
    Private Sub TxFechaEgreso_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFechaEgreso.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                BtnAgregarFoto.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when NoJodas is off, BtnModificar is visible and not showing "Habilitar
    ''' Modificación", and MUsuarios.PerfilNro is at least 30. In that case, HacerM is also set when
    ''' the new value differs from the old one. For example, with PerfilNro 25 the result is False
    ''' whatever the values are.
    ''' </summary>
    Private Function HabilitaM(ByVal xValor, ByVal ValorAnterior) As Boolean
        HabilitaM = False
        Try
            ' HacerM is cleared first, so it can never be True while HabilitaM returns False. A
            ' True left over from an earlier call cannot carry into this one.
            MGral.HacerM = False
            ' The empty branches act as early exits: each failed condition leaves both the result
            ' and HacerM False.
            If MGral.NoJodas Then
            ElseIf Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then
            ElseIf MUsuarios.PerfilNro < 30 Then
            Else
                HabilitaM = True
                If xValor <> ValorAnterior Then MGral.HacerM = True
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Writes XValUp into column cual of the first row whose IdAlum equals MEvnevia.IdAlum. If no
    ''' row matches, nothing changes.
    ''' </summary>
    Private Sub CambiaEnGrid(ByVal cual, ByVal XValUp)
        Try
            With DGAlumnos
                For I As Long = 0 To .Rows.Count - 1
                    ' Cell values are compared as Object against IdAlum. Exit For stops at the
                    ' first match, so only one row is ever written.
                    If .Rows(I).Cells("IdAlum").Value = MEvnevia.IdAlum Then
                        .Rows(I).Cells.Item(cual).Value = XValUp
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The DNI is saved only when editing is enabled and the text differs from the Tag snapshot.
    ''' </summary>
    Private Sub TxNroDocumento_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxNroDocumento.Validated
        Try
            If Not HabilitaM(TxNroDocumento.Text, TxNroDocumento.Tag) Or Not MGral.HacerM Then Exit Sub
            ' ChequeaDNI's result string picks the path. "No válido." restores the old value and
            ' stops, and "Corregido." replaces the text with MGral.MiBox before saving. Any other
            ' result keeps the typed text.
            MGral.MiStr = MEvnevia.ChequeaDNI(TxNroDocumento.Text)
            If MGral.MiStr = "No válido." Then
                ' NoJodas is raised while Text is rewritten, so HabilitaM returns False for
                ' anything fired by that rewrite.
                MGral.NoJodas = True
                TxNroDocumento.Text = TxNroDocumento.Tag
                MGral.NoJodas = False
                Exit Sub
            ElseIf MGral.MiStr = "Corregido." Then
                MGral.NoJodas = True
                TxNroDocumento.Text = MGral.MiBox
                MGral.NoJodas = False
            End If
            ' A non-empty number goes through the identity check (a DNI already in this career is
            ' refused); an empty one is saved as it stands.
            If TxNroDocumento.Text <> "" Then
                ' A refusal puts back the Tag value and leaves the database and grid untouched.
                If Not MEvnevia.ChequeaIdentidad(False, TxApellidoyNombres.Text, MEvnevia.IdC, TxCodCarrera.Text, TxNroDocumento.Text) Then
                    MGral.NoJodas = True
                    TxNroDocumento.Text = TxNroDocumento.Tag
                    MGral.NoJodas = False
                    Exit Sub
                End If
            End If
            ' EscapeString protects the single-quoted DNI literal. IdAlum is concatenated as a
            ' bare number. The grid cell is updated right after, whatever UpWGral returns.
            MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "DNI='" & MySqlHelper.EscapeString(TxNroDocumento.Text) & "'",
                                        "WHERE IdAlum = " & MEvnevia.IdAlum & "")
            CambiaEnGrid("DNI", TxNroDocumento.Text)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the student to the career picked in the combo. It looks up that career's CodCarrera,
    ''' checks identity against it, and then rebuilds LegajoCarrera from the new code. Finally it
    ''' stores both IdC and LegajoCarrera in evnevia.alumnos.
    ''' </summary>
    Private Sub CBModifCarrera_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBModifCarrera.SelectedValueChanged
        Dim CodCarrera As String
        Try
            ' This early exit also catches the SelectedValueChanged raised when LimpiaCombo clears
            ' the combo under NoJodas below, so that clearing never triggers a second save.
            If MGral.NoJodas Then Exit Sub
            If CBModifCarrera.Text = "" Then Exit Sub
            If Not HabilitaM(CBModifCarrera.Text, CBModifCarrera.Tag) Or Not MGral.HacerM Then Exit Sub
            ' The selected IdC is placed straight into the SQL. The code returned by this lookup
            ' is what the identity check and the new legajo are built from.
            CodCarrera = MUpD.SelectValorMy("evnevia.carreras", "SELECT CodCarrera FROM evnevia.carreras WHERE IdC = " & CBModifCarrera.SelectedValue & "")
            ' When the identity check fails, the combo is reset and focus goes back to the name
            ' box. MEvnevia.IdC and TxCodCarrera are left unchanged.
            If Not MEvnevia.ChequeaIdentidad(False, TxApellidoyNombres.Text, CBModifCarrera.SelectedValue, CodCarrera, TxNroDocumento.Text) Then
                MGral.NoJodas = True
                LimpiaCombo(CBModifCarrera)
                CBModifCarrera.SelectedText = ""
                TxApellidoyNombres.Focus()
                Me.Cursor = Cursors.Default
                MGral.NoJodas = False
                Exit Sub
            End If
            ' Every path below returns the cursor to Default, on success and in the Catch.
            Me.Cursor = Cursors.WaitCursor
            MEvnevia.IdC = CBModifCarrera.SelectedValue
            TxCodCarrera.Text = CodCarrera
            With DGAlumnos
                For I As Long = 0 To .Rows.Count - 1
                    If .Rows(I).Cells("IdAlum").Value = MEvnevia.IdAlum Then

                        ' The new legajo is the new career code followed by only the digit
                        ' characters of the current LBLegajo. For example, code "K" with a legajo
                        ' of "P-045" gives "K045".
                        MGral.MiStr = TxCodCarrera.Text
                        ' Mid$ is 1-based, so J runs from 1 to the length. IsNumeric on a single
                        ' character keeps only digits.
                        For J As Integer = 1 To Len(LBLegajo.Text)
                            If IsNumeric(Mid$(LBLegajo.Text, J, 1)) Then _
                                MGral.MiStr = MGral.MiStr & "" & Mid$(LBLegajo.Text, J, 1) & ""
                        Next
                        ' The photo is saved under the new legajo name using a temp file named
                        ' after the old LegajoCarrera. This call must come before that field is
                        ' overwritten on the next line. It runs only when PicFoto holds an image.
                        If Not IsNothing(PicFoto.Image) Then _
                            GuardarArchivoYRef("" & MConexiones.MiUbi & "Temp\" &
                                               MEvnevia.LegajoCarrera & ".png",
                                               "" & MGral.MiStr & ".png")
                        MEvnevia.LegajoCarrera = MGral.MiStr

                        LBLegajo.Text = MEvnevia.LegajoCarrera
                        .Rows(I).Cells("LegajoCarrera").Value = MEvnevia.LegajoCarrera
                        ' The database write sits inside the row match. If no grid row has this
                        ' IdAlum, only MEvnevia.IdC and TxCodCarrera change and nothing is saved.
                        MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "IdC=" & MEvnevia.IdC & ",LegajoCarrera= '" &
                                                    MEvnevia.LegajoCarrera & "'",
                                                    "WHERE IdAlum = " & MEvnevia.IdAlum & "")
                        Exit For
                    End If
                Next
            End With

            ' The success path ends like the refusal path: the combo is cleared under NoJodas, so
            ' no new change is handled, and focus returns to the name box.
            MGral.NoJodas = True
            LimpiaCombo(CBModifCarrera)
            CBModifCarrera.SelectedText = ""
            TxApellidoyNombres.Focus()
            Me.Cursor = Cursors.Default
            MGral.NoJodas = False
            Exit Sub
        Catch ex As Exception
            ' The Catch path repeats the combo and cursor reset before showing the message, but it
            ' does not move focus.
            MGral.NoJodas = True
            LimpiaCombo(CBModifCarrera)
            CBModifCarrera.SelectedText = ""
            Me.Cursor = Cursors.Default
            MGral.NoJodas = False
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the name whenever HabilitaM allows editing. HacerM is not checked here, so an
    ''' unchanged name is still written again.
    ''' </summary>
    Private Sub TxApellidoyNombres_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
                                             Handles TxApellidoyNombres.Validated
        Try
            If Not HabilitaM(TxApellidoyNombres.Text, TxApellidoyNombres.Tag) Then Exit Sub
            ' An empty name skips both checks and is saved empty.
            If TxApellidoyNombres.Text <> "" Then
                ' ChequeaApYNom answers the same way ChequeaDNI does: "No válido." restores the
                ' old text, and "Corregido." takes MGral.MiBox.
                MGral.MiStr = MEvnevia.ChequeaApYNom(TxApellidoyNombres.Text)
                If MGral.MiStr = "No válido." Then
                    MGral.NoJodas = True
                    TxApellidoyNombres.Text = TxApellidoyNombres.Tag
                    MGral.NoJodas = False
                    Exit Sub
                ElseIf MGral.MiStr = "Corregido." Then
                    MGral.NoJodas = True
                    TxApellidoyNombres.Text = MGral.MiBox
                    MGral.NoJodas = False
                End If
                ' The identity check uses the current career (MEvnevia.IdC and TxCodCarrera) and
                ' the DNI on screen. A refusal restores the old name without writing anything.
                If Not MEvnevia.ChequeaIdentidad(False, TxApellidoyNombres.Text, MEvnevia.IdC, TxCodCarrera.Text,
                                                 TxNroDocumento.Text) Then
                    MGral.NoJodas = True
                    TxApellidoyNombres.Text = TxApellidoyNombres.Tag
                    MGral.NoJodas = False
                    Exit Sub
                End If
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "ApyNom='" & MySqlHelper.EscapeString(TxApellidoyNombres.Text) & "'",
                                        "WHERE IdAlum = " & MEvnevia.IdAlum & "")
            ' The grid's ApyNom cell receives the same possibly corrected text that was written to
            ' the database.
            CambiaEnGrid("ApyNom", TxApellidoyNombres.Text)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Like the name, the email is saved whenever editing is enabled, even if unchanged. Unlike DNI
    ''' and name, no grid cell is updated.
    ''' </summary>
    Private Sub TxEmail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxEmail.Validated
        Try
            If Not HabilitaM(TxEmail.Text, TxEmail.Tag) Then Exit Sub
            ' Only a non-empty address is checked, and ChequeMail receives the DNI as well. An
            ' empty address is written as an empty string.
            If TxEmail.Text <> "" Then
                If Not MEvnevia.ChequeMail(TxEmail.Text, TxNroDocumento.Text) Then
                    MGral.NoJodas = True
                    TxEmail.Text = TxEmail.Tag
                    MGral.NoJodas = False
                    Exit Sub
                End If
            End If
            ' EscapeString covers quotes in the address, since it is placed inside a single-quoted
            ' SQL literal.
            MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "Email='" & MySqlHelper.EscapeString(TxEmail.Text) & "'",
                                        "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub
End Class
