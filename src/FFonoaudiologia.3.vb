' Edits one record in place: the GotFocus handlers copy a box's text into its Tag, Enter moves
' focus through a fixed chain of boxes, and the Validated and SelectedValueChanged handlers write
' edited values to evnevia.alumnos for the row given by MEvnevia.IdAlum. Each write goes through
' HabilitaM, which refuses while MGral.NoJodas is set, while BtnModificar is hidden or still reads
' "Habilitar Modificación", or for profiles under 30. Rejected input is put back from Tag with
' NoJodas raised, so the reversal is not treated as a new edit. After a write, CambiaEnGrid copies
' the value into the matching DGAlumnos row so the list matches the database.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class FFonoaudiologia
    Inherits FormNoValidaAlCerrar

    ''' <summary>
    ''' Keeps the text the box had on entry in Tag. HabilitaM compares against this snapshot to see
    ''' whether anything changed, and rejected input is restored from it. The other GotFocus
    ''' handlers below do the same for their own boxes.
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
    Private Sub TxFechaEgreso_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxFechaEgreso.GotFocus
        Try
            TxFechaEgreso.Tag = TxFechaEgreso.Text
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter acts like Tab here: each KeyDown handler passes focus to the next box in a fixed chain
    ''' from TxNroDocumento to TxFechaEgreso, ending on BtnAgregarFoto. Changing the order means
    ''' editing the Focus target in each handler.
    ''' </summary>
    Private Sub TxNroDocumento_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxNroDocumento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Marking the key as handled keeps the Enter from reaching the box itself, so it
                ' neither beeps nor inserts a line break before focus moves on.
                e.SuppressKeyPress = True
                ' Leaving the box this way raises its Validated event like any focus change, so
                ' pressing Enter also triggers the save handlers further down.
                TxCodCarrera.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCodCarrera_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxCodCarrera.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxApellidoyNombres.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxApellidoyNombres_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxApellidoyNombres.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxEmail.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEmail_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxEmail.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxCohorte.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCohorte_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxCohorte.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxFechaNacimiento.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFechaNacimiento_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFechaNacimiento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxNacionalidad.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNacionalidad_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxNacionalidad.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLugarDeNacimiento.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarDeNacimiento_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxLugarDeNacimiento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxDomicilio.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxDomicilio_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxDomicilio.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLocalidad.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLocalidad_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxLocalidad.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxCelular.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCelular_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxCelular.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxTelefonoLinea.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Past the phone boxes the chain runs through the TxTituloEnsMedia, TxEscEnsMedia,
    ''' TxPciaEnsMedia and TxAnioEnsMedia group, in that order.
    ''' </summary>
    Private Sub TxTelefonoLinea_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxTelefonoLinea.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxTituloEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTituloEnsMedia_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxTituloEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxEscEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEscEnsMedia_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxEscEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxPciaEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxPciaEnsMedia_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxPciaEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxAnioEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxAnioEnsMedia_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxAnioEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxOtrosEstudios.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOtrosEstudios_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxOtrosEstudios.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxOcupacion.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOcupacion_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxOcupacion.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLugarOcupacion.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarOcupacion_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxLugarOcupacion.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxHsSemanales.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHsSemanales_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxHsSemanales.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxHijos.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHijos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxHijos.KeyDown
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
    ''' End of the chain: Enter on the last box lands on the photo button and does not wrap back to
    ''' TxNroDocumento.
    ''' </summary>
    Private Sub TxFechaEgreso_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFechaEgreso.KeyDown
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
    ''' Returns True when an edit may be saved. As a side result it sets MGral.HacerM only when the
    ''' new value differs from the previous one, so callers that need a real change test both.
    ''' </summary>
    Private Function HabilitaM(ByVal xValor As Object, ByVal ValorAnterior As Object) As Boolean
        Dim funcion As Boolean = False
        Try
            ' Reset first, so every early exit leaves HacerM False and never a True left over from
            ' another field.
            MGral.HacerM = False
            ' NoJodas is raised around Text assignments made by code; returning here stops those
            ' assignments from being saved as if the user had typed them.
            If MGral.NoJodas Then Exit Try
            ' Editing counts as enabled only while BtnModificar is visible and its caption is no
            ' longer "Habilitar Modificación"; a hidden button or that caption both give False.
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then Exit Try
            ' Profile numbers below 30 cannot save; 30 and above continue.
            If MUsuarios.PerfilNro < 30 Then Exit Try
            funcion = True
            ' Compares the current value with the snapshot. For example, Text "123" against Tag
            ' "123" leaves HacerM False even though the function returns True.
            If xValor <> ValorAnterior Then MGral.HacerM = True
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
        Return funcion
    End Function

    ''' <summary>
    ''' Writes XValUp into column cual of the first DGAlumnos row whose IdAlum equals
    ''' MEvnevia.IdAlum. If no row matches, the grid is left unchanged.
    ''' </summary>
    Private Sub CambiaEnGrid(ByVal cual As Object, ByVal XValUp As Object)
        Try
            With DGAlumnos
                Dim IC As Long
                For IC = 0 To .Rows.Count - 1
                    If (.Rows(IC).Cells("IdAlum").Value) = MEvnevia.IdAlum Then
                        .Rows(IC).Cells(cual).Value = XValUp
                        Exit For
                    End If
                Next IC
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNroDocumento_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxNroDocumento.Validated
        Try
            ' The number is saved only when editing is enabled and it really differs from the Tag
            ' snapshot.
            If Not HabilitaM(TxNroDocumento.Text, TxNroDocumento.Tag) Or Not MGral.HacerM Then Exit Try
            ' ChequeaDNI answers with a status string. "No válido." rejects the input,
            ' "Corregido." means the value to keep is in MGral.MiBox, and any other answer keeps
            ' the typed text.
            MGral.MiStr = MEvnevia.ChequeaDNI(TxNroDocumento.Text)
            If MGral.MiStr = "No válido." Then
                ' NoJodas wraps the restore so that this Text assignment is not taken as a fresh
                ' edit.
                MGral.NoJodas = True
                TxNroDocumento.Text = TxNroDocumento.Tag
                MGral.NoJodas = False
                Exit Try
            End If
            If MGral.MiStr = "Corregido." Then
                MGral.NoJodas = True
                TxNroDocumento.Text = MGral.MiBox
                MGral.NoJodas = False
            End If
            ' A non-empty number goes through the identity check (a DNI already in this career is
            ' refused); an empty one is saved as it stands.
            If TxNroDocumento.Text <> "" Then
                If Not MEvnevia.ChequeaIdentidad(False, TxApellidoyNombres.Text, MEvnevia.IdC, TxCodCarrera.Text, TxNroDocumento.Text) Then
                    MGral.NoJodas = True
                    TxNroDocumento.Text = TxNroDocumento.Tag
                    MGral.NoJodas = False
                    Exit Try
                End If
            End If
            ' The number is passed through MySqlHelper.EscapeString before going into the SET
            ' clause; the row is chosen by MEvnevia.IdAlum.
            MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "DNI='" & MySqlHelper.EscapeString(TxNroDocumento.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
            ' The grid is updated after the database write, so the list shows what was just
            ' stored.
            CambiaEnGrid("DNI", TxNroDocumento.Text)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBModifCarrera_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBModifCarrera.SelectedValueChanged
        Try
            ' LimpiaCombo and the SelectedText reset below raise this event again; this check
            ' makes those re-entries return at once.
            If MGral.NoJodas Then Exit Try
            If CBModifCarrera.Text = "" Then Exit Try
            ' A career is switched only when editing is enabled and the selection differs from the
            ' combo's Tag.
            If Not HabilitaM(CBModifCarrera.Text, CBModifCarrera.Tag) Or Not MGral.HacerM Then Exit Try

            Dim xcCarrera As String
            ' Gets the career code for the selected IdC. It is needed both for the identity check
            ' and to rebuild the legajo.
            xcCarrera = MUpD.SelectValorMy("evnevia.carreras", "SELECT CodCarrera FROM evnevia.carreras WHERE IdC = " & CBModifCarrera.SelectedValue & "")
            ' The identity check uses the new career before anything is changed. On failure the
            ' combo is cleared under NoJodas, focus goes back to the name box and nothing is
            ' saved.
            If Not MEvnevia.ChequeaIdentidad(False, TxApellidoyNombres.Text, CBModifCarrera.SelectedValue, xcCarrera, TxNroDocumento.Text) Then
                MGral.NoJodas = True
                LimpiaCombo(CBModifCarrera)
                CBModifCarrera.SelectedText = ""
                TxApellidoyNombres.Focus()
                Cursor = Cursors.Default
                MGral.NoJodas = False
                Exit Try
            End If
            Cursor = Cursors.WaitCursor
            ' The shared IdC and the code box change before the grid scan, so the legajo built
            ' below starts from the new code.
            MEvnevia.IdC = CBModifCarrera.SelectedValue
            TxCodCarrera.Text = xcCarrera
            With DGAlumnos
                Dim IC As Long
                For IC = 0 To .Rows.Count - 1
                    If (.Rows(IC).Cells("IdAlum").Value) = MEvnevia.IdAlum Then
                        ' The new legajo is the career code followed by every digit of the current
                        ' LBLegajo text, in order, with other characters dropped. For example,
                        ' code "AB" and label "XY-0042" give "AB0042".
                        MGral.MiStr = TxCodCarrera.Text
                        Dim ICha As Integer
                        For ICha = 1 To Len(LBLegajo.Text)
                            If IsNumeric(Mid(LBLegajo.Text, ICha, 1)) Then
                                MGral.MiStr = "" & MGral.MiStr & "" & Mid(LBLegajo.Text, ICha, 1) & ""
                            End If
                        Next ICha
                        If Not IsNothing(PicFoto.Image) Then
                            ' The photo is stored again under the new legajo. This must run before
                            ' MEvnevia.LegajoCarrera is overwritten, because the source path in
                            ' the Temp folder under MConexiones.MiUbi is built from the old
                            ' legajo.
                            GuardarArchivoYRef("" & MConexiones.MiUbi & "Temp\" & MEvnevia.LegajoCarrera & ".png", "" & MGral.MiStr & ".png")
                        End If
                        MEvnevia.LegajoCarrera = MGral.MiStr
                        LBLegajo.Text = MEvnevia.LegajoCarrera
                        .Rows(IC).Cells("LegajoCarrera").Value = MEvnevia.LegajoCarrera
                        ' One UPDATE stores the new IdC and legajo together. It runs only inside a
                        ' matching grid row, so if the record is not in DGAlumnos, only IdC and
                        ' TxCodCarrera change.
                        MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "IdC=" & MEvnevia.IdC & ",LegajoCarrera= '" & MEvnevia.LegajoCarrera & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
                        Exit For
                    End If
                Next IC
            End With
            ' After a change the combo is emptied under NoJodas, focus returns to the name box and
            ' the normal cursor comes back, as on the rejection path.
            MGral.NoJodas = True
            LimpiaCombo(CBModifCarrera)
            CBModifCarrera.SelectedText = ""
            TxApellidoyNombres.Focus()
            Cursor = Cursors.Default
            MGral.NoJodas = False
        Catch ex As Exception
            ' The error path also empties the combo and restores the cursor, so a failure never
            ' leaves the wait cursor on screen.
            MGral.NoJodas = True
            LimpiaCombo(CBModifCarrera)
            CBModifCarrera.SelectedText = ""
            MGral.NoJodas = False
            Cursor = Cursors.Default
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxApellidoyNombres_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxApellidoyNombres.Validated
        Try
            If Not HabilitaM(TxApellidoyNombres.Text, TxApellidoyNombres.Tag) Then Exit Try
            ' An empty name skips both checks and is stored as empty.
            If TxApellidoyNombres.Text <> "" Then
                ' ChequeaApYNom uses the same status strings as ChequeaDNI: rejection restores
                ' Tag, and a correction is taken from MGral.MiBox.
                MGral.MiStr = MEvnevia.ChequeaApYNom(TxApellidoyNombres.Text)
                If MGral.MiStr = "No válido." Then
                    MGral.NoJodas = True
                    TxApellidoyNombres.Text = TxApellidoyNombres.Tag
                    MGral.NoJodas = False
                    Exit Try
                End If
                If MGral.MiStr = "Corregido." Then
                    MGral.NoJodas = True
                    TxApellidoyNombres.Text = MGral.MiBox
                    MGral.NoJodas = False
                End If
                ' The identity check runs on the name after any correction, with the current IdC,
                ' career code and document number.
                If Not MEvnevia.ChequeaIdentidad(False, TxApellidoyNombres.Text, MEvnevia.IdC, TxCodCarrera.Text, TxNroDocumento.Text) Then
                    MGral.NoJodas = True
                    TxApellidoyNombres.Text = TxApellidoyNombres.Tag
                    MGral.NoJodas = False
                    Exit Try
                End If
            End If
            ' The name is escaped for the SET clause and then copied into the grid's ApyNom
            ' column.
            MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "ApyNom='" & MySqlHelper.EscapeString(TxApellidoyNombres.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
            CambiaEnGrid("ApyNom", TxApellidoyNombres.Text)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEmail_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxEmail.Validated
        Try
            If Not HabilitaM(TxEmail.Text, TxEmail.Tag) Then Exit Try
            ' An empty address bypasses ChequeMail and is stored empty. Otherwise ChequeMail gets
            ' the address and the current document number, and a False result restores the Tag
            ' value.
            If TxEmail.Text <> "" Then
                If Not MEvnevia.ChequeMail(TxEmail.Text, TxNroDocumento.Text) Then
                    MGral.NoJodas = True
                    TxEmail.Text = TxEmail.Tag
                    MGral.NoJodas = False
                    Exit Try
                End If
            End If
            ' Unlike the name and the document number, the address is not copied into DGAlumnos.
            MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "Email='" & MySqlHelper.EscapeString(TxEmail.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

End Class
