' Keyboard handlers and per-field save logic for a form that edits one row of
' evnevia.inactivos_datos, the row whose IdAlum equals MEvnevia.IdAlum. Pressing Enter in a
' textbox swallows the key and moves focus along a fixed chain of fields. When a field's Validated
' event fires, its handler checks the text and then either writes that one column with
' MUpD.UpWGral or puts back the value held in the control's Tag. Each such reset is wrapped in
' MGral.NoJodas = True … False, and the career combo handler returns at once while that flag is
' raised. Text values go through EscaparTextoSql before being placed between quotes in the SQL,
' while numeric columns receive CLng or CInt results.
Partial Public Class FInactivosDatos
    Inherits FormNoValidaAlCerrar

    ''' <summary>
    ''' Enter moves focus in this order: Localidad, Celular, TelefonoLinea, TituloEnsMedia,
    ''' EscEnsMedia, PciaEnsMedia, AnioEnsMedia, OtrosEstudios, Ocupacion, LugarOcupacion,
    ''' HsSemanales, Hijos. Leaving a field this way raises its Validated event, so Enter also
    ''' triggers the save handlers further down.
    ''' </summary>
    Private Sub TxLocalidad_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxLocalidad.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Suppressing the key stops the Enter from reaching the textbox itself, so no
                ' newline or beep is produced before focus moves on.
                e.SuppressKeyPress = True
                TxCelular.Focus()
            End If
        Catch ex As Exception
            ' Every handler in this class catches any exception and only shows its message through
            ' MGral.Menbox; nothing is rethrown.
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCelular_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxCelular.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxTelefonoLinea.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTelefonoLinea_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxTelefonoLinea.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxTituloEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTituloEnsMedia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxTituloEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxEscEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEscEnsMedia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxEscEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxPciaEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxPciaEnsMedia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxPciaEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxAnioEnsMedia.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxAnioEnsMedia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxAnioEnsMedia.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxOtrosEstudios.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOtrosEstudios_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxOtrosEstudios.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxOcupacion.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOcupacion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxOcupacion.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLugarOcupacion.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarOcupacion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxLugarOcupacion.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxHsSemanales.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHsSemanales_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxHsSemanales.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxHijos.Focus()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Last field of the Enter chain: the key is swallowed but focus stays here.
    ''' </summary>
    Private Sub TxHijos_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxHijos.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs whenever the career combo's value changes. It resolves the career code, checks the
    ''' student's identity against the new career, then rewrites the legajo in memory, on screen, in
    ''' the grid and in the database.
    ''' </summary>
    Private Sub CBModifCarrera_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles CBModifCarrera.SelectedValueChanged
        Try
            If MGral.NoJodas = True Then Exit Sub
            If CBModifCarrera.Text = "" Then Exit Sub
            ' Reads CodCarrera for the selected IdC; SelectedValue is placed straight into the
            ' WHERE clause as a number.
            Dim CodCarre As String = MUpD.SelectValorMy("evnevia.carreras", "SELECT CodCarrera FROM evnevia.carreras WHERE IdC = " & CBModifCarrera.SelectedValue & "")
            ' If the identity check fails, the combo is emptied and nothing else changes: IdC, the
            ' legajo and the database keep their previous values.
            If MEvnevia.ChequeaIdentidad(False, TxApellidoyNombres.Text, CBModifCarrera.SelectedValue, CodCarre, TxNroDocumento.Text) = False Then
                MGral.NoJodas = True
                CBModifCarrera.Text = ""
                CBModifCarrera.SelectedText = ""
                TxApellidoyNombres.Focus()
                Cursor = Cursors.Default
                MGral.NoJodas = False
                Exit Sub
            End If
            ' The wait cursor is set only after the check passes; every exit below, including the
            ' Catch, puts the default cursor back.
            Cursor = Cursors.WaitCursor
            MEvnevia.IdC = CBModifCarrera.SelectedValue
            TxCodCarrera.Text = CodCarre
            With DGAlumnos
                ' Only the grid row whose IdAlum matches is updated. If no row matches,
                ' MEvnevia.IdC and TxCodCarrera have already changed but nothing is written to the
                ' database.
                For i = 0 To .Rows.Count - 1
                    If .Rows(i).Cells("IdAlum").Value = MEvnevia.IdAlum Then
                        ' The new legajo is the career code followed by every digit of the current
                        ' legajo, in order. For example, code "ING" and legajo "PRF0457" give
                        ' "ING0457". Digits inside the old code are kept as well.
                        MGral.MiStr = TxCodCarrera.Text
                        For j = 1 To Len(LBLegajo.Text)
                            If IsNumeric(Mid(LBLegajo.Text, j, 1)) = True Then MGral.MiStr = "" & MGral.MiStr & "" & Mid(LBLegajo.Text, j, 1) & ""
                        Next
                        If IsNothing(PicFoto.Image) = False Then GuardarArchivoYRef("" & MConexiones.MiUbi & "Temp\" & MEvnevia.LegajoCarrera & ".png", "" & MGral.MiStr & ".png")
                        MEvnevia.LegajoCarrera = MGral.MiStr
                        LBLegajo.Text = MEvnevia.LegajoCarrera
                        .Rows(i).Cells("LegajoCarrera").Value = MEvnevia.LegajoCarrera
                        ' IdC and LegajoCarrera are written in one UPDATE so they change together.
                        ' The returned flag is stored in MGral.MiBool and not checked here.
                        MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "IdC=" & MEvnevia.IdC & ",LegajoCarrera= '" & EscaparTextoSql(MEvnevia.LegajoCarrera) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
                        ' Stops after the first matching row, so the legajo is rebuilt only once
                        ' per change.
                        Exit For
                    End If
                Next
            End With
            ' The combo is emptied on success too, so the same career can be picked again later
            ' and still raise this event.
            MGral.NoJodas = True
            CBModifCarrera.Text = ""
            CBModifCarrera.SelectedText = ""
            TxApellidoyNombres.Focus()
            Cursor = Cursors.Default
            MGral.NoJodas = False
        Catch ex As Exception
            ' As on the other exits, the combo is emptied with the flag raised and the cursor put
            ' back. The flag then ends cleared, so a failure partway through does not leave the
            ' handler that checks it returning early from then on.
            MGral.NoJodas = True
            CBModifCarrera.Text = ""
            CBModifCarrera.SelectedText = ""
            Cursor = Cursors.Default
            MGral.NoJodas = False
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' An empty email is saved as an empty string without checking. A non-empty one must pass
    ''' MEvnevia.ChequeMail together with the document number; otherwise the Tag value is put back
    ''' and nothing is saved.
    ''' </summary>
    Private Sub TxEmail_Validated(sender As Object, e As System.EventArgs) Handles TxEmail.Validated
        Try
            If TxEmail.Text <> "" Then
                If MEvnevia.ChequeMail(TxEmail.Text, TxNroDocumento.Text) = False Then
                    MGral.NoJodas = True
                    TxEmail.Text = TxEmail.Tag
                    MGral.NoJodas = False
                    Exit Sub
                End If
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "Email='" & EscaparTextoSql(TxEmail.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The cohort must be numeric and between 1994 and MEvnevia.CohorteIngreso inclusive. IsNumeric
    ''' accepts "2000.5", and CLng turns it into 2000 (banker's rounding) before both the range test
    ''' and the save.
    ''' </summary>
    Private Sub TxCohorte_Validated(sender As Object, e As System.EventArgs) Handles TxCohorte.Validated
        Try
            If IsNumeric(TxCohorte.Text) = False Then
                MGral.NoNum()
                MGral.NoJodas = True
                TxCohorte.Text = TxCohorte.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            ' 1994 itself passes and 1993 is refused; the upper bound is also inclusive.
            If CLng(TxCohorte.Text) > MEvnevia.CohorteIngreso Or CLng(TxCohorte.Text) < 1994 Then
                MGral.Menbox("Año fuera de rango (1994-" & MEvnevia.CohorteIngreso & ").")
                MGral.NoJodas = True
                TxCohorte.Text = TxCohorte.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "Cohorte=" & CLng(TxCohorte.Text) & "", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The birth year must lie between Year(Today) - 70 and Year(Today) - 15 inclusive. The error
    ''' message lists the upper bound first.
    ''' </summary>
    Private Sub TxFechaNacimiento_Validated(sender As Object, e As System.EventArgs) Handles TxFechaNacimiento.Validated
        Try
            If IsDate(TxFechaNacimiento.Text) = False Then
                MGral.NoFecha()
                MGral.NoJodas = True
                TxFechaNacimiento.Text = TxFechaNacimiento.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            ' The text is reformatted by MFechas.FechaL before the year checks, and Year() parses
            ' this reformatted text. If the range check then fails, the Tag value replaces it.
            TxFechaNacimiento.Text = MFechas.FechaL(TxFechaNacimiento.Text)
            If Year(TxFechaNacimiento.Text) > Year(Today) - 15 Or Year(TxFechaNacimiento.Text) < Year(Today) - 70 Then
                MGral.Menbox("Año fuera de rango (" & Year(Today) - 15 & "-" & Year(Today) - 70 & ").")
                MGral.NoJodas = True
                TxFechaNacimiento.Text = TxFechaNacimiento.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            ' Age is recalculated from the accepted date and saved in the same UPDATE as NacFecha.
            ' CLng on the label throws if calculaUnaEdad returns non-numeric text; the Catch then
            ' reports it and nothing is saved.
            LBEdad.Text = MEvnevia.calculaUnaEdad(TxFechaNacimiento.Text)
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "NacFecha='" & MFechas.QuitaHora(TxFechaNacimiento.Text) & "',Edad=" & CLng(LBEdad.Text) & "", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Free-text fields such as this one and those through OtrosEstudios, Ocupacion and
    ''' LugarOcupacion are saved with no checks, empty text included. Only escaping is applied.
    ''' </summary>
    Private Sub TxNacionalidad_Validated(sender As Object, e As System.EventArgs) Handles TxNacionalidad.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "Nacionalidad='" & EscaparTextoSql(TxNacionalidad.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarDeNacimiento_Validated(sender As Object, e As System.EventArgs) Handles TxLugarDeNacimiento.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "LugarNac='" & EscaparTextoSql(TxLugarDeNacimiento.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxDomicilio_Validated(sender As Object, e As System.EventArgs) Handles TxDomicilio.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "Domicilio='" & EscaparTextoSql(TxDomicilio.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLocalidad_Validated(sender As Object, e As System.EventArgs) Handles TxLocalidad.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "Localidad='" & EscaparTextoSql(TxLocalidad.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' An empty mobile number is saved as is. Otherwise MEvnevia.ChequeaCelu returns a status: "No
    ''' válido." restores the Tag value and skips saving, and "Corregido." loads the corrected text
    ''' from MGral.MiBox before saving. Any other status saves the text as typed.
    ''' </summary>
    Private Sub TxCelular_Validated(sender As Object, e As System.EventArgs) Handles TxCelular.Validated
        Try
            If TxCelular.Text <> "" Then
                MGral.MiStr = MEvnevia.ChequeaCelu(TxCelular.Text)
                If MGral.MiStr = "No válido." Then
                    MGral.NoJodas = True
                    TxCelular.Text = TxCelular.Tag
                    MGral.NoJodas = False
                    Exit Sub
                ElseIf MGral.MiStr = "Corregido." Then
                    MGral.NoJodas = True
                    TxCelular.Text = MGral.MiBox
                    MGral.NoJodas = False
                End If
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "Celular='" & EscaparTextoSql(TxCelular.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same rules as the mobile field, using MEvnevia.ChequeaTelefono and the Telefono column.
    ''' </summary>
    Private Sub TxTelefonoLinea_Validated(sender As Object, e As System.EventArgs) Handles TxTelefonoLinea.Validated
        Try
            If TxTelefonoLinea.Text <> "" Then
                MGral.MiStr = MEvnevia.ChequeaTelefono(TxTelefonoLinea.Text)
                If MGral.MiStr = "No válido." Then
                    MGral.NoJodas = True
                    TxTelefonoLinea.Text = TxTelefonoLinea.Tag
                    MGral.NoJodas = False
                    Exit Sub
                ElseIf MGral.MiStr = "Corregido." Then
                    MGral.NoJodas = True
                    TxTelefonoLinea.Text = MGral.MiBox
                    MGral.NoJodas = False
                End If
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "Telefono='" & EscaparTextoSql(TxTelefonoLinea.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTituloEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxTituloEnsMedia.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "TituloMedia='" & EscaparTextoSql(TxTituloEnsMedia.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEscEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxEscEnsMedia.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "TituloMediaEsc='" & EscaparTextoSql(TxEscEnsMedia.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxPciaEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxPciaEnsMedia.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "TituloMediaJur='" & EscaparTextoSql(TxPciaEnsMedia.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The year of the secondary-school diploma must be numeric and between 1950 and
    ''' MEvnevia.CohorteIngreso inclusive.
    ''' </summary>
    Private Sub TxAnioEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxAnioEnsMedia.Validated
        Try
            If IsNumeric(TxAnioEnsMedia.Text) = False Then
                MGral.NoNum()
                MGral.NoJodas = True
                TxAnioEnsMedia.Text = TxAnioEnsMedia.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            ' The text is rewritten as a whole number before the range test, so "02005" is shown
            ' and saved as 2005.
            TxAnioEnsMedia.Text = CLng(TxAnioEnsMedia.Text)
            If CLng(TxAnioEnsMedia.Text) > MEvnevia.CohorteIngreso Or CLng(TxAnioEnsMedia.Text) < 1950 Then
                MGral.Menbox("Año fuera de rango (1950-" & MEvnevia.CohorteIngreso & ").")
                MGral.NoJodas = True
                TxAnioEnsMedia.Text = TxAnioEnsMedia.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "TituloMediaAnio=" & CLng(TxAnioEnsMedia.Text) & "", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOtrosEstudios_Validated(sender As Object, e As System.EventArgs) Handles TxOtrosEstudios.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "OtrosEstudios='" & EscaparTextoSql(TxOtrosEstudios.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOcupacion_Validated(sender As Object, e As System.EventArgs) Handles TxOcupacion.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "Ocupacion='" & EscaparTextoSql(TxOcupacion.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarOcupacion_Validated(sender As Object, e As System.EventArgs) Handles TxLugarOcupacion.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "LugarOcupacion='" & EscaparTextoSql(TxLugarOcupacion.Text) & "'", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Weekly hours must be numeric and at least zero after CInt rounding. For example, "-0.4"
    ''' becomes 0, passes, and is saved as 0.
    ''' </summary>
    Private Sub TxHsSemanales_Validated(sender As Object, e As System.EventArgs) Handles TxHsSemanales.Validated
        Try
            If IsNumeric(TxHsSemanales.Text) = False Then
                MGral.NoNum()
                MGral.NoJodas = True
                TxHsSemanales.Text = TxHsSemanales.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            If CInt(TxHsSemanales.Text) < 0 Then
                MGral.Menbox("Requiere mayor que -1")
                MGral.NoJodas = True
                TxHsSemanales.Text = TxHsSemanales.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.inactivos_datos", "HsSemanales=" & CInt(TxHsSemanales.Text) & "", "WHERE IdAlum = " & MEvnevia.IdAlum & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Used for every text value that the handlers put between single quotes. Nothing becomes an
    ''' empty string, and any other value is escaped by MySqlHelper.EscapeString so its quotes and
    ''' backslashes cannot end the SQL literal. Numeric columns do not go through here.
    ''' </summary>
    Private Shared Function EscaparTextoSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(valor)
    End Function

End Class
