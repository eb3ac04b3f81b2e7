' Holds the per-field Validated handlers of the student form and the photo buttons. Each handler
' first asks HabilitaM about the box's Text and Tag and stops unless it returns True. It then
' checks the input, and on rejection puts the Tag value back into the box. Accepted input is
' written as one SET clause through UpWGral to the evnevia.alumnos row whose IdAlum matches the
' form's IdAlum. The graduation date box drives the Egresado flag and the CHEgreso checkbox, and
' the shared NoJodas flag stops the checkbox handler from reacting to those programmatic changes.
' The photo is picked with one button and stored by a second one.
Partial Public Class FAlumnos
    Inherits FormNoValidaAlCerrar

    ''' <summary>
    ''' Doubles every backslash and every single quote so the value can sit between the single
    ''' quotes of the SQL literals built below. For example, O'Brien becomes O''Brien and C:\x
    ''' becomes C:\\x.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    Private Sub TxCohorte_Validated(sender As Object, e As System.EventArgs) Handles TxCohorte.Validated
        Try
            ' The same HabilitaM gate opens every handler in this file, so returning anything but
            ' True leaves both the box and the database untouched.
            If Not (HabilitaM(TxCohorte.Text, TxCohorte.Tag) = True) Then Exit Sub
            If Not IsNumeric((TxCohorte.Text)) Then
                NoNum()
                ' NoJodas is raised only while the Tag value is put back. It is the same flag
                ' CHEgreso_CheckedChanged checks to ignore programmatic changes.
                NoJodas = True
                TxCohorte.Text = TxCohorte.Tag
                NoJodas = False
                Exit Sub
            End If
            ' The accepted range is 1994 through CohorteIngreso, both ends included. With a
            ' CohorteIngreso of 2024, 1993 and 2025 are rejected and 1994 and 2024 pass.
            If (CLng(TxCohorte.Text) > CohorteIngreso) Or (CLng(TxCohorte.Text) < 1994) Then
                Menbox("Año fuera de rango (1994-" & CohorteIngreso & ").")
                NoJodas = True
                TxCohorte.Text = TxCohorte.Tag
                NoJodas = False
                Exit Sub
            End If
            ' The value is written unquoted as a number, and the grid row is updated only after
            ' the database call.
            MiBool = UpWGral("evnevia.alumnos", "Cohorte=" & CLng(TxCohorte.Text) & "", "WHERE IdAlum = " & IdAlum & "")
            ' CambiaEnGrid receives the raw text the user typed, not the CLng value written to the
            ' database.
            CambiaEnGrid("Cohorte", TxCohorte.Text)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFechaNacimiento_Validated(sender As Object, e As System.EventArgs) Handles TxFechaNacimiento.Validated
        Try
            If Not (HabilitaM(TxFechaNacimiento.Text, TxFechaNacimiento.Tag) = True) Then Exit Sub
            If Not IsDate(TxFechaNacimiento.Text) Then
                NoFecha()
                NoJodas = True
                TxFechaNacimiento.Text = TxFechaNacimiento.Tag
                NoJodas = False
                Exit Sub
            End If
            ' The box is replaced with FechaL's result before the year checks, and those checks
            ' parse that new text, so a rejected date is still restored from the Tag.
            TxFechaNacimiento.Text = FechaL(TxFechaNacimiento.Text)
            ' Birth years are accepted from Year(Today)-70 through Year(Today)-15. In 2024 that is
            ' 1954 through 2009. The message below prints the upper bound first, as "(2009-1954)".
            If ((Year(CDate(TxFechaNacimiento.Text)) > Year(CDate(Today)) - 15) Or (Year(CDate(TxFechaNacimiento.Text)) < Year(Today) - 70)) Then
                Menbox("Año fuera de rango (" & Year(Today) - 15 & "-" & Year(Today) - 70 & ").")
                NoJodas = True
                TxFechaNacimiento.Text = TxFechaNacimiento.Tag
                NoJodas = False
                Exit Sub
            Else
                ' The age label is filled only on success, and the update below reads it back with
                ' CLng, so the label must hold a number by then.
                LBEdad.Text = calculaUnaEdad((TxFechaNacimiento.Text))
            End If

            ' Birth date and age are written in one update, so the stored age always matches the
            ' stored date at the moment of writing. QuitaHora supplies the date text placed in
            ' quotes.
            MiBool = UpWGral("evnevia.alumnos", "NacFecha='" & QuitaHora(TxFechaNacimiento.Text) & "',Edad=" & CLng(LBEdad.Text) & "", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNacionalidad_Validated(sender As Object, e As System.EventArgs) Handles TxNacionalidad.Validated
        Try
            If Not (HabilitaM(TxNacionalidad.Text, TxNacionalidad.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "Nacionalidad='" & SqlTexto(TxNacionalidad.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarDeNacimiento_Validated(sender As Object, e As System.EventArgs) Handles TxLugarDeNacimiento.Validated
        Try
            If Not (HabilitaM(TxLugarDeNacimiento.Text, TxLugarDeNacimiento.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "LugarNac='" & SqlTexto(TxLugarDeNacimiento.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxDomicilio_Validated(sender As Object, e As System.EventArgs) Handles TxDomicilio.Validated
        Try
            If Not (HabilitaM(TxDomicilio.Text, TxDomicilio.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "Domicilio='" & SqlTexto(TxDomicilio.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLocalidad_Validated(sender As Object, e As System.EventArgs) Handles TxLocalidad.Validated
        Try
            If Not (HabilitaM(TxLocalidad.Text, TxLocalidad.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "Localidad='" & SqlTexto(TxLocalidad.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCelular_Validated(sender As Object, e As System.EventArgs) Handles TxCelular.Validated
        Try
            If Not (HabilitaM(TxCelular.Text, TxCelular.Tag) = True) Then Exit Sub
            ' An empty box skips ChequeaCelu and saves an empty string, which lets the user clear
            ' the number.
            If Not (TxCelular.Text = "") Then
                ' ChequeaCelu's return value serves only as a status. "No válido." restores the
                ' Tag, "Corregido." takes the corrected number from MiBox, and any other result
                ' keeps the typed text.
                MiStr = ChequeaCelu(TxCelular.Text)
                If MiStr = "No válido." Then
                    NoJodas = True
                    TxCelular.Text = TxCelular.Tag
                    NoJodas = False
                    Exit Sub
                ElseIf MiStr = "Corregido." Then
                    NoJodas = True
                    TxCelular.Text = MiBox
                    NoJodas = False
                End If
            End If
            MiBool = UpWGral("evnevia.alumnos", "Celular='" & SqlTexto(TxCelular.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTelefonoLinea_Validated(sender As Object, e As System.EventArgs) Handles TxTelefonoLinea.Validated
        Try
            If Not (HabilitaM(TxTelefonoLinea.Text, TxTelefonoLinea.Tag) = True) Then Exit Sub
            ' This follows the same pattern as the mobile number, but uses ChequeaTelefono. An
            ' empty value is saved without checking.
            If Not (TxTelefonoLinea.Text = "") Then
                MiStr = ChequeaTelefono(TxTelefonoLinea.Text)
                If MiStr = "No válido." Then
                    NoJodas = True
                    TxTelefonoLinea.Text = TxTelefonoLinea.Tag
                    NoJodas = False
                    Exit Sub
                ElseIf MiStr = "Corregido." Then
                    NoJodas = True
                    TxTelefonoLinea.Text = MiBox
                    NoJodas = False
                End If
            End If
            MiBool = UpWGral("evnevia.alumnos", "Telefono='" & SqlTexto(TxTelefonoLinea.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTituloEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxTituloEnsMedia.Validated
        Try
            If Not (HabilitaM(TxTituloEnsMedia.Text, TxTituloEnsMedia.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "TituloMedia='" & SqlTexto(TxTituloEnsMedia.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEscEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxEscEnsMedia.Validated
        Try
            If Not (HabilitaM(TxEscEnsMedia.Text, TxEscEnsMedia.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "TituloMediaEsc='" & SqlTexto(TxEscEnsMedia.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxPciaEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxPciaEnsMedia.Validated
        Try
            If Not (HabilitaM(TxPciaEnsMedia.Text, TxPciaEnsMedia.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "TituloMediaJur='" & SqlTexto(TxPciaEnsMedia.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxAnioEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxAnioEnsMedia.Validated
        Try
            If Not (HabilitaM(TxAnioEnsMedia.Text, TxAnioEnsMedia.Tag) = True) Then Exit Sub
            If Not IsNumeric((TxAnioEnsMedia.Text)) Then
                NoNum()
                NoJodas = True
                TxAnioEnsMedia.Text = TxAnioEnsMedia.Tag
                NoJodas = False
                Exit Sub
            End If
            ' The text is normalized through CLng before the range check, so "2005.0" is shown and
            ' saved as 2005.
            TxAnioEnsMedia.Text = CLng(TxAnioEnsMedia.Text)
            ' Graduation years are accepted from 1950 through CohorteIngreso inclusive, so the
            ' finishing year cannot be later than the entry cohort bound.
            If (CLng(TxAnioEnsMedia.Text) > CohorteIngreso) Or (CLng(TxAnioEnsMedia.Text) < 1950) Then
                Menbox("Año fuera de rango (1950-" & CohorteIngreso & ").")
                NoJodas = True
                TxAnioEnsMedia.Text = TxAnioEnsMedia.Tag
                NoJodas = False
                Exit Sub
            End If

            MiBool = UpWGral("evnevia.alumnos", "TituloMediaAnio=" & CLng(TxAnioEnsMedia.Text) & "", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOtrosEstudios_Validated(sender As Object, e As System.EventArgs) Handles TxOtrosEstudios.Validated
        Try
            If Not (HabilitaM(TxOtrosEstudios.Text, TxOtrosEstudios.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "OtrosEstudios='" & SqlTexto(TxOtrosEstudios.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOcupacion_Validated(sender As Object, e As System.EventArgs) Handles TxOcupacion.Validated
        Try
            If Not (HabilitaM(TxOcupacion.Text, TxOcupacion.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "Ocupacion='" & SqlTexto(TxOcupacion.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarOcupacion_Validated(sender As Object, e As System.EventArgs) Handles TxLugarOcupacion.Validated
        Try
            If Not (HabilitaM(TxLugarOcupacion.Text, TxLugarOcupacion.Tag) = True) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "LugarOcupacion='" & SqlTexto(TxLugarOcupacion.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHsSemanales_Validated(sender As Object, e As System.EventArgs) Handles TxHsSemanales.Validated
        Try
            If Not (HabilitaM(TxHsSemanales.Text, TxHsSemanales.Tag) = True) Then Exit Sub
            If Not IsNumeric((TxHsSemanales.Text)) Then
                NoNum()
                NoJodas = True
                TxHsSemanales.Text = TxHsSemanales.Tag
                NoJodas = False
                Exit Sub
            End If
            ' Zero is allowed and only negative values are rejected. CInt rounds a fractional
            ' entry, so 2.5 is taken as 2 under banker's rounding.
            If CInt((TxHsSemanales.Text)) < 0 Then
                Menbox("Requiere mayor que -1")
                NoJodas = True
                TxHsSemanales.Text = TxHsSemanales.Tag
                NoJodas = False
                Exit Sub
            End If
            MiBool = UpWGral("evnevia.alumnos", "HsSemanales=" & CInt((TxHsSemanales.Text)) & "", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHijos_Validated(sender As Object, e As System.EventArgs) Handles TxHijos.Validated
        Try
            If Not (HabilitaM(TxHijos.Text, TxHijos.Tag) = True) Then Exit Sub
            If Not IsNumeric((TxHijos.Text)) Then
                NoNum()
                NoJodas = True
                TxHijos.Text = TxHijos.Tag
                NoJodas = False
                Exit Sub
            End If
            ' Same rule as weekly hours: 0 or more children, with any fraction rounded by CInt.
            If CInt((TxHijos.Text)) < 0 Then
                Menbox("Requiere mayor que -1")
                NoJodas = True
                TxHijos.Text = TxHijos.Tag
                NoJodas = False
                Exit Sub
            End If
            MiBool = UpWGral("evnevia.alumnos", "Hijos=" & CInt((TxHijos.Text)) & "", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxFechaEgreso_Validated(sender As Object, e As System.EventArgs) Handles TxFechaEgreso.Validated
        Try
            If Not (HabilitaM(TxFechaEgreso.Text, TxFechaEgreso.Tag) = True) Then Exit Sub
            ' An empty box skips every check and falls through to clear the graduation date and
            ' flag.
            If Not (TxFechaEgreso.Text = "") Then
                If Not IsDate(TxFechaEgreso.Text) Then
                    NoFecha()
                    NoJodas = True
                    TxFechaEgreso.Text = TxFechaEgreso.Tag
                    NoJodas = False
                    Exit Sub
                End If
                TxFechaEgreso.Text = FechaL(TxFechaEgreso.Text)
                ' Graduation years run from 1994 through the current year inclusive.
                If Year(CDate(TxFechaEgreso.Text)) > Year(Today) Or Year(CDate(TxFechaEgreso.Text)) < 1994 Then
                    Menbox("Año fuera de rango (1994-" & Year(Today) & ").")
                    NoJodas = True
                    TxFechaEgreso.Text = TxFechaEgreso.Tag
                    NoJodas = False
                    Exit Sub
                End If
                ' SelectValorMy returns "Nulo" when no row matches. Any grade row under 4 for this
                ' LegajoNro therefore blocks graduation and restores the previous date.
                MiBox = SelectValorMy("unadesap", "SELECT IdCursante FROM evnevia.notas WHERE LegajoNro= " & LegajoNro & " AND NotaDefinitiva <4")
                If Not MiBox = "Nulo" Then
                    Menbox("Al menos una materia NO está aprobada.")
                    NoJodas = True
                    TxFechaEgreso.Text = TxFechaEgreso.Tag
                    NoJodas = False
                    Exit Sub
                End If
            End If
            ' NoJodas stays raised across the checkbox change so CHEgreso_CheckedChanged exits at
            ' once instead of showing its message and reverting.
            NoJodas = True
            If Not (TxFechaEgreso.Text = "") Then
                CHEgreso.Checked = True
                ' The date and Egresado=1 are written in the same update so the two columns never
                ' disagree.
                MiBool = UpWGral("evnevia.alumnos", "FechaEgreso='" & QuitaHora(TxFechaEgreso.Text) & "',Egresado=1", "WHERE IdAlum = " & IdAlum & "")
            Else
                CHEgreso.Checked = False
                ' Clearing the box writes NULL for the date and 0 for the flag, undoing a
                ' graduation.
                MiBool = UpWGral("evnevia.alumnos", "FechaEgreso=NULL,Egresado=0", "WHERE IdAlum = " & IdAlum & "")
            End If
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CHEgreso_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHEgreso.CheckedChanged
        Try
            ' Programmatic changes made under NoJodas, such as those from TxFechaEgreso_Validated,
            ' are ignored here.
            If NoJodas = True Then Exit Sub
            Menbox("Para modificar la situación de egresado coloque la fecha de egreso o bien quite la fecha con vacío.")
            ' Setting Checked below raises this event again, and NoJodas makes that nested call
            ' return immediately. Otherwise the message would repeat.
            NoJodas = True
            ' The checkbox is always forced back to match the date box: unchecked when the box is
            ' empty, checked when it is not.
            If TxFechaEgreso.Text = "" Then
                CHEgreso.Checked = False
            Else
                CHEgreso.Checked = True
            End If
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAgregarFoto_Click(sender As Object, e As System.EventArgs) Handles BtnAgregarFoto.Click
        Dim OFD As New OpenFileDialog
        ' Only .png, .jpg and .jpeg files can be chosen, one extension per filter entry.
        OFD.Filter = "Imágenes (*.png)|*.png|Imágenes(*.jpg)|*.jpg|Imágenes(*.jpeg)|*.jpeg"
        If OFD.ShowDialog = DialogResult.OK Then
            ' The preview loads straight from the chosen path. RutaFotoOrigen keeps that path for
            ' the later save.
            PicFoto.ImageLocation = OFD.FileName
            PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
            RutaFotoOrigen = OFD.FileName
            ' The target name is LegajoCarrera plus ".png", the name TomaDatosAlumnos downloads; the
            ' picture box reads a jpg under that name too. Nothing is written until BtnGuardaFoto
            ' is clicked.
            FotoDestino = LegajoCarrera & ".png"
        End If
    End Sub

    Private Sub BtnGuardaFoto_Click(sender As Object, e As System.EventArgs) Handles BtnGuardaFoto.Click
        Try
            ' A save happens only after a file has been picked and only if LegajoCarrera still
            ' yields the same target name. Otherwise the click does nothing.
            If FotoDestino = LegajoCarrera & ".png" Then
                Me.Cursor = Cursors.WaitCursor
                GuardarArchivoYRef(RutaFotoOrigen, FotoDestino)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' The cursor is reset here too, so a failure in GuardarArchivoYRef does not leave the
            ' form showing the wait cursor.
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub

End Class
