' Saves each edited student field straight to its row in evnevia.alumnos once the control has been
' validated, and keeps the graduation checkbox and the photo upload in step with that record. The
' Validated handlers share one path: HabilitaM decides whether to go on, the text is checked where
' a rule applies, a refused value is put back from the control's Tag, and an accepted one is
' written through UpWGral keyed by IdAlum. NoJodas is raised around each write the code itself
' makes to a control, so handlers that test it, as CHEgreso_CheckedChanged does, ignore those
' changes. The shared fields MiStr and MiBox carry helper results into the handlers.
Imports MySql.Data.MySqlClient

Partial Public Class FFonoaudiologia
    Inherits FormNoValidaAlCerrar

#Region "Funciones Generales Para Campos"
    ''' <summary>
    ''' Cohorte must be a number from 1994 to CohorteIngreso inclusive; with CohorteIngreso at 2024,
    ''' both 1993 and 2025 are refused and the Tag value comes back. A number too large for Long
    ''' makes CLng throw, and the Catch shows the message without restoring the text.
    ''' </summary>
    Private Sub TxCohorte_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxCohorte.Validated
        Try
            If Not HabilitaM(TxCohorte.Text, TxCohorte.Tag) Then Exit Sub
            If Not IsNumeric(TxCohorte.Text) Then
                NoNum()
                NoJodas = True
                ' Tag holds the value to fall back to, so writing it back undoes the edit; NoJodas
                ' is up only for this one assignment.
                TxCohorte.Text = TxCohorte.Tag
                NoJodas = False
                Exit Sub
            End If
            If CLng(TxCohorte.Text) > CohorteIngreso Or CLng(TxCohorte.Text) < 1994 Then
                Menbox("Año fuera de rango (1994-" & CohorteIngreso & ").")
                NoJodas = True
                TxCohorte.Text = TxCohorte.Tag
                NoJodas = False
                Exit Sub
            End If
            ' The cohort goes into the SET clause as a bare number produced by CLng. UpWGral's
            ' result lands in MiBool and is not examined.
            MiBool = UpWGral("evnevia.alumnos", "Cohorte=" & CLng(TxCohorte.Text) & "", "WHERE IdAlum = " & IdAlum & "")
            ' Only this field also passes its new value to CambiaEnGrid, under the column name
            ' Cohorte.
            CambiaEnGrid("Cohorte", TxCohorte.Text)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFechaNacimiento_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxFechaNacimiento.Validated
        Try
            If Not HabilitaM(TxFechaNacimiento.Text, TxFechaNacimiento.Tag) Then Exit Sub
            If Not IsDate(TxFechaNacimiento.Text) Then
                NoFecha()
                NoJodas = True
                TxFechaNacimiento.Text = TxFechaNacimiento.Tag
                NoJodas = False
                Exit Sub
            End If
            ' FechaL rewrites the text before the year test, so the range check and the saved date
            ' both use its output.
            TxFechaNacimiento.Text = FechaL(TxFechaNacimiento.Text)
            ' Accepted birth years run from the current year minus 70 to the current year minus
            ' 15; in year Y, Y-15 passes and Y-14 is refused. Year() is given the string and
            ' converts it.
            If Year(TxFechaNacimiento.Text) > (Year(Today) - 15) Or Year(TxFechaNacimiento.Text) < (Year(Today) - 70) Then  ' Menos 15, el día que nos llamen para la Tesis ;) De hacerse a la fecha actual.
                Menbox("Año fuera de rango (" & (Year(Today) - 15) & "-" & (Year(Today) - 70) & ").")
                NoJodas = True
                TxFechaNacimiento.Text = TxFechaNacimiento.Tag
                NoJodas = False
                Exit Sub
            End If
            ' The age is computed from the date and shown in LBEdad, then read back through CLng.
            ' NacFecha, without its time part after QuitaHora, and Edad are stored together in one
            ' UPDATE.
            LBEdad.Text = calculaUnaEdad(TxFechaNacimiento.Text)
            MiBool = UpWGral("evnevia.alumnos", "NacFecha='" & QuitaHora(TxFechaNacimiento.Text) & "',Edad=" & CLng(LBEdad.Text) & "", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxNacionalidad_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxNacionalidad.Validated
        Try
            If Not HabilitaM(TxNacionalidad.Text, TxNacionalidad.Tag) Then Exit Sub
            ' Free-text fields have no check beyond HabilitaM; MySqlHelper.EscapeString escapes
            ' quotes and backslashes before the value is placed between single quotes.
            MiBool = UpWGral("evnevia.alumnos", "Nacionalidad='" & MySqlHelper.EscapeString(TxNacionalidad.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxLugarDeNacimiento_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxLugarDeNacimiento.Validated
        Try
            If Not HabilitaM(TxLugarDeNacimiento.Text, TxLugarDeNacimiento.Tag) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "LugarNac='" & MySqlHelper.EscapeString(TxLugarDeNacimiento.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDomicilio_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxDomicilio.Validated
        Try
            If Not HabilitaM(TxDomicilio.Text, TxDomicilio.Tag) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "Domicilio='" & MySqlHelper.EscapeString(TxDomicilio.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxLocalidad_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxLocalidad.Validated
        Try
            If Not HabilitaM(TxLocalidad.Text, TxLocalidad.Tag) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "Localidad='" & MySqlHelper.EscapeString(TxLocalidad.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' An empty number skips the check and is saved as an empty string.
    ''' </summary>
    Private Sub TxCelular_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxCelular.Validated
        Try
            If Not HabilitaM(TxCelular.Text, TxCelular.Tag) Then Exit Sub
            If TxCelular.Text <> "" Then
                ' ChequeaCelu answers with marker strings: "No válido." reverts the box and
                ' "Corregido." replaces the text with MiBox, which this code expects ChequeaCelu
                ' to have filled; any other answer keeps the text as typed.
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
            MiBool = UpWGral("evnevia.alumnos", "Celular='" & MySqlHelper.EscapeString(TxCelular.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxTelefonoLinea_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTelefonoLinea.Validated
        Try
            If Not HabilitaM(TxTelefonoLinea.Text, TxTelefonoLinea.Tag) Then Exit Sub
            If TxTelefonoLinea.Text <> "" Then
                ' Same marker handling as the mobile number, using ChequeaTelefono and MiBox.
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
            MiBool = UpWGral("evnevia.alumnos", "Telefono='" & MySqlHelper.EscapeString(TxTelefonoLinea.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxTituloEnsMedia_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTituloEnsMedia.Validated
        Try
            If Not HabilitaM(TxTituloEnsMedia.Text, TxTituloEnsMedia.Tag) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "TituloMedia='" & MySqlHelper.EscapeString(TxTituloEnsMedia.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxEscEnsMedia_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxEscEnsMedia.Validated
        Try
            If Not HabilitaM(TxEscEnsMedia.Text, TxEscEnsMedia.Tag) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "TituloMediaEsc='" & MySqlHelper.EscapeString(TxEscEnsMedia.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxPciaEnsMedia_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxPciaEnsMedia.Validated
        Try
            If Not HabilitaM(TxPciaEnsMedia.Text, TxPciaEnsMedia.Tag) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "TituloMediaJur='" & MySqlHelper.EscapeString(TxPciaEnsMedia.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxAnioEnsMedia_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxAnioEnsMedia.Validated
        Try
            If Not HabilitaM(TxAnioEnsMedia.Text, TxAnioEnsMedia.Tag) Then Exit Sub
            If Not IsNumeric(TxAnioEnsMedia.Text) Then
                NoNum()
                NoJodas = True
                TxAnioEnsMedia.Text = TxAnioEnsMedia.Tag
                NoJodas = False
                Exit Sub
            Else
                ' Writing the CLng result back normalises the text before the range test: "2005.4"
                ' becomes 2005, and "1999.5" becomes 2000 because CLng rounds halves to the even
                ' number.
                TxAnioEnsMedia.Text = CLng(TxAnioEnsMedia.Text)
            End If
            ' Secondary-school year must lie between 1950 and CohorteIngreso inclusive.
            If CLng(TxAnioEnsMedia.Text) > CohorteIngreso Or CLng(TxAnioEnsMedia.Text) < 1950 Then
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
    Private Sub TxOtrosEstudios_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxOtrosEstudios.Validated
        Try
            If Not HabilitaM(TxOtrosEstudios.Text, TxOtrosEstudios.Tag) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "OtrosEstudios='" & MySqlHelper.EscapeString(TxOtrosEstudios.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxOcupacion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxOcupacion.Validated
        Try
            If Not HabilitaM(TxOcupacion.Text, TxOcupacion.Tag) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "Ocupacion='" & MySqlHelper.EscapeString(TxOcupacion.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxLugarOcupacion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxLugarOcupacion.Validated
        Try
            If Not HabilitaM(TxLugarOcupacion.Text, TxLugarOcupacion.Tag) Then Exit Sub
            MiBool = UpWGral("evnevia.alumnos", "LugarOcupacion='" & MySqlHelper.EscapeString(TxLugarOcupacion.Text) & "'", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxHsSemanales_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxHsSemanales.Validated
        Try
            If Not HabilitaM(TxHsSemanales.Text, TxHsSemanales.Tag) Then Exit Sub
            If Not IsNumeric(TxHsSemanales.Text) Then
                NoNum()
                NoJodas = True
                TxHsSemanales.Text = TxHsSemanales.Tag
                NoJodas = False
                Exit Sub
            End If
            ' CInt rounds before the test, so "-0.4" becomes 0 and passes while "2.5" is stored as
            ' 2. Values outside Integer range throw and end in the Catch with the typed text left
            ' in place.
            If CInt(TxHsSemanales.Text) < 0 Then
                Menbox("Requiere mayor que -1")
                NoJodas = True
                TxHsSemanales.Text = TxHsSemanales.Tag
                NoJodas = False
                Exit Sub
            End If
            MiBool = UpWGral("evnevia.alumnos", "HsSemanales=" & CInt(TxHsSemanales.Text), "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxHijos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxHijos.Validated
        Try
            If Not HabilitaM(TxHijos.Text, TxHijos.Tag) Then Exit Sub
            If Not IsNumeric(TxHijos.Text) Then
                NoNum()
                NoJodas = True
                TxHijos.Text = TxHijos.Tag
                NoJodas = False
                Exit Sub
            End If

            ' Same rounding and negative check as weekly hours; zero children is accepted.
            If CInt(TxHijos.Text) < 0 Then
                Menbox("Requiere mayor que -1")
                NoJodas = True
                TxHijos.Text = TxHijos.Tag
                NoJodas = False
                Exit Sub
            End If
            MiBool = UpWGral("evnevia.alumnos", "Hijos=" & CInt(TxHijos.Text), "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFechaEgreso_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxFechaEgreso.Validated
        Try
            If Not HabilitaM(TxFechaEgreso.Text, TxFechaEgreso.Tag) Then Exit Sub
            ' An empty date is allowed and means the student is not a graduate; only a non-empty
            ' one goes through the checks below.
            If TxFechaEgreso.Text <> "" Then
                If Not IsDate(TxFechaEgreso.Text) Then
                    NoFecha()
                    NoJodas = True
                    TxFechaEgreso.Text = TxFechaEgreso.Tag
                    NoJodas = False
                    Exit Sub
                End If
                TxFechaEgreso.Text = FechaL(TxFechaEgreso.Text)
                ' Graduation years run from 1994 to the current year inclusive.
                If Year(TxFechaEgreso.Text) > Year(Today) Or Year(TxFechaEgreso.Text) < 1994 Then
                    Menbox("Año fuera de rango (1994-" & Year(Today) & ").")
                    NoJodas = True
                    TxFechaEgreso.Text = TxFechaEgreso.Tag
                    NoJodas = False
                    Exit Sub
                End If
                ' Looks for any grade row of this LegajoNro with NotaDefinitiva under 4.
                ' SelectValorMy gives the text "Nulo" when nothing is found, so any other answer
                ' means a failing grade exists and the date is refused. MiBox is reused here and
                ' overwrites whatever the phone handlers left in it.
                MiBox = SelectValorMy("unadesap", "SELECT IdCursante FROM evnevia.notas WHERE LegajoNro= " & LegajoNro & " AND NotaDefinitiva <4")
                If MiBox <> "Nulo" Then
                    Menbox("Al menos una materia NO está aprobada.")
                    NoJodas = True
                    TxFechaEgreso.Text = TxFechaEgreso.Tag
                    NoJodas = False
                    Exit Sub
                End If
            End If
            ' NoJodas stays up through both branches so setting CHEgreso.Checked does not set off
            ' the warning in CHEgreso_CheckedChanged. The checkbox and the Egresado column get the
            ' same state: a date gives 1, an empty box gives a NULL date and 0.
            NoJodas = True
            If TxFechaEgreso.Text <> "" Then
                CHEgreso.Checked = True
                MiBool = UpWGral("evnevia.alumnos", "FechaEgreso='" & QuitaHora(TxFechaEgreso.Text) & "',Egresado=1", "WHERE IdAlum = " & IdAlum & "")
            Else
                CHEgreso.Checked = False
                MiBool = UpWGral("evnevia.alumnos", "FechaEgreso=NULL,Egresado=0", "WHERE IdAlum = " & IdAlum & "")
            End If
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub CHEgreso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHEgreso.CheckedChanged
        Try
            ' Changes made by code arrive with NoJodas raised and are ignored here, so the message
            ' and reset below apply to user clicks.
            If NoJodas Then Exit Sub
            Menbox("Para modificar la situación de egresado coloque la fecha de egreso o bien quite la fecha con vacío.")
            ' The checkbox is forced back to match the date box; NoJodas is raised so this
            ' assignment does not re-enter the handler and repeat the message.
            NoJodas = True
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
#End Region
#Region "Foto"
    Private Sub BtnAgregarFoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAgregarFoto.Click
        Dim OPF As New OpenFileDialog
        ' The filter lists png, jpg and jpeg as three separate entries, so the dialog shows one
        ' extension at a time.
        OPF.Filter = "Imágenes (*.png)|*.png|Imágenes(*.jpg)|*.jpg|Imágenes(*.jpeg)|*.jpeg"
        If OPF.ShowDialog = DialogResult.OK Then
            PicFoto.ImageLocation = OPF.FileName
            ' StretchImage fills the box whatever the picture's aspect ratio.
            PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
            RutaFotoOrigen = OPF.FileName
            ' The target name is LegajoCarrera plus ".png", the name TomaDatosAlumnos downloads; the
            ' picture box reads a jpg under that name too. Nothing is written until BtnGuardaFoto
            ' is clicked.
            FotoDestino = LegajoCarrera & ".png"
        End If
    End Sub
    Private Sub BtnGuardaFoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGuardaFoto.Click
        Try
            ' The save runs only after a pick made while LegajoCarrera had its current value; with
            ' no file chosen, or with LegajoCarrera changed since, FotoDestino does not match and
            ' nothing happens.
            If FotoDestino <> LegajoCarrera & ".png" Then Exit Sub
            Cursor = Cursors.WaitCursor
            ' GuardarArchivoYRef receives the chosen source path and the target name; the wait
            ' cursor is reset on both the normal path and the exception path.
            GuardarArchivoYRef(RutaFotoOrigen, FotoDestino)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub
#End Region
End Class
