' Saves each edited field of a graduate's record to evnevia.egresados_datos as soon as its text
' box validates, and handles the graduate's photo. Numeric and date boxes are checked first; a
' rejected value is replaced by the box's Tag while NoJodas is held True, and nothing is saved.
' The graduation date and the CHEgreso check box are kept in step: the date handler sets the box
' with NoJodas raised, and the box's own handler undoes any direct click. A photo must be picked
' with BtnAgregarFoto before BtnGuardaFoto uploads it and sets Foto=1.
Imports MySql.Data.MySqlClient

Partial Public Class FEgresadosDatos
    Inherits FormNoValidaAlCerrar

    ''' <summary>
    ''' Accepts a whole year from 1950 to CohorteIngreso inclusive; a non-numeric or out-of-range
    ''' entry restores the Tag value and skips the update.
    ''' </summary>
    Private Sub TxAnioEnsMedia_Validated(sender As System.Object, e As System.EventArgs) Handles TxAnioEnsMedia.Validated
        Try
            If Not IsNumeric(TxAnioEnsMedia.Text) Then
                NoNum()
                NoJodas = True
                TxAnioEnsMedia.Text = TxAnioEnsMedia.Tag
                NoJodas = False
                Exit Sub
            End If

            ' Rewrites Text as the Long value, so " 1998" shows as "1998"; CLng rounds half to
            ' even, so "1998.5" becomes 1998.
            TxAnioEnsMedia.Text = CLng(TxAnioEnsMedia.Text)

            ' With CohorteIngreso 2010, both 2011 and 1949 are refused, while 1950 and 2010 pass.
            If CLng(TxAnioEnsMedia.Text) > CohorteIngreso Or CLng(TxAnioEnsMedia.Text) < 1950 Then
                Menbox("Año fuera de rango (1950-" & CohorteIngreso & ").")
                NoJodas = True
                TxAnioEnsMedia.Text = TxAnioEnsMedia.Tag
                NoJodas = False
                Exit Sub
            End If

            MiBool = UpWGral("evnevia.egresados_datos", "TituloMediaAnio=" & CLng(TxAnioEnsMedia.Text) & "", "WHERE IdEgresado = " & IdEgresado & "")
        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The text goes through MySqlHelper.EscapeString before being wrapped in single quotes, so an
    ''' apostrophe in the entry does not end the SQL literal; an empty box stores an empty string,
    ''' not NULL.
    ''' </summary>
    Private Sub TxOtrosEstudios_Validated(sender As System.Object, e As System.EventArgs) Handles TxOtrosEstudios.Validated
        Try
            'sin chequeos, graba tal cual se ingresó

            MiBool = UpWGral("evnevia.egresados_datos", "OtrosEstudios='" & MySqlHelper.EscapeString(TxOtrosEstudios.Text) & "'", "WHERE IdEgresado = " & IdEgresado & "")
        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same escaping and storage rule as OtrosEstudios, written to the Ocupacion column.
    ''' </summary>
    Private Sub TxOcupacion_Validated(sender As System.Object, e As System.EventArgs) Handles TxOcupacion.Validated
        Try
            'sin chequeos, graba tal cual se ingresó

            MiBool = UpWGral("evnevia.egresados_datos", "Ocupacion='" & MySqlHelper.EscapeString(TxOcupacion.Text) & "'", "WHERE IdEgresado = " & IdEgresado & "")
        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same escaping and storage rule, written to LugarOcupacion.
    ''' </summary>
    Private Sub TxLugarOcupacion_Validated(sender As System.Object, e As System.EventArgs) Handles TxLugarOcupacion.Validated
        Try
            'sin chequeos, graba tal cual se ingresó

            MiBool = UpWGral("evnevia.egresados_datos", "LugarOcupacion='" & MySqlHelper.EscapeString(TxLugarOcupacion.Text) & "'", "WHERE IdEgresado = " & IdEgresado & "")
        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHsSemanales_Validated(sender As System.Object, e As System.EventArgs) Handles TxHsSemanales.Validated
        Try
            If Not IsNumeric(TxHsSemanales.Text) Then
                NoNum()
                NoJodas = True
                TxHsSemanales.Text = TxHsSemanales.Tag
                NoJodas = False
                Exit Sub
            End If

            ' The test runs on the rounded value, so "-0.4" becomes 0 and is accepted, while
            ' "-0.6" becomes -1 and is refused; the stored value is the rounded one, but the box
            ' keeps the typed text.
            If CInt(TxHsSemanales.Text) < 0 Then
                Menbox("Requiere mayor que -1")
                NoJodas = True
                TxHsSemanales.Text = TxHsSemanales.Tag
                NoJodas = False
                Exit Sub
            End If
            MiBool = UpWGral("evnevia.egresados_datos", "HsSemanales=" & CInt(TxHsSemanales.Text) & "", "WHERE IdEgresado = " & IdEgresado & "")
        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHijos_Validated(sender As System.Object, e As System.EventArgs) Handles TxHijos.Validated
        Try
            If Not IsNumeric(TxHijos.Text) Then
                NoNum()
                NoJodas = True
                TxHijos.Text = TxHijos.Tag
                NoJodas = False
                Exit Sub
            End If

            ' Same rule as the hours field; "2.5" is stored as 2 because CInt rounds half to even.
            If CInt(TxHijos.Text) < 0 Then
                Menbox("Requiere mayor que -1")
                NoJodas = True
                TxHijos.Text = TxHijos.Tag
                NoJodas = False
                Exit Sub
            End If
            MiBool = UpWGral("evnevia.egresados_datos", "Hijos=" & CInt(TxHijos.Text) & "", "WHERE IdEgresado = " & IdEgresado & "")
        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' An empty box means not graduated: all checks are skipped, and FechaEgreso is set to NULL
    ''' with Egresado=0. A non-empty box must parse as a date, have a year from 1994 to the current
    ''' year, and the legajo must have no grade below 4.
    ''' </summary>
    Private Sub TxFechaEgreso_Validated(sender As System.Object, e As System.EventArgs) Handles TxFechaEgreso.Validated

        Try
            If TxFechaEgreso.Text <> "" Then
                If Not IsDate(TxFechaEgreso.Text) Then
                    NoFecha()
                    NoJodas = True
                    TxFechaEgreso.Text = TxFechaEgreso.Tag
                    NoJodas = False
                    Exit Sub
                Else
                    TxFechaEgreso.Text = FechaL(TxFechaEgreso.Text)
                End If

                'solo limita el año entre 1994 y el año actual.
                If Year(CDate(TxFechaEgreso.Text)) > Year(Today) Or Year(CDate(TxFechaEgreso.Text)) < 1994 Then
                    Menbox("Año fuera de rango (1994-" & Year(Today) & ").")
                    NoJodas = True
                    TxFechaEgreso.Text = TxFechaEgreso.Tag
                    NoJodas = False
                    Exit Sub
                End If

                'revisar que todas las materias estén aprobadas 
                MiBox = SelectValorMy("unadesap", "SELECT IdNotaEgre FROM evnevia.egresados_notas WHERE LegajoNro= " & LegajoNro & " AND NotaDefinitiva <4")
                ' Any result other than "Nulo" means at least one row with NotaDefinitiva below 4
                ' exists, so the date is refused.
                If MiBox <> "Nulo" Then
                    Menbox("Al menos una materia NO está aprobada.")
                    NoJodas = True
                    TxFechaEgreso.Text = TxFechaEgreso.Tag
                    NoJodas = False
                    Exit Sub
                End If
            End If
            ' NoJodas is raised before CHEgreso.Checked is set, so CHEgreso_CheckedChanged returns
            ' at once instead of showing its message and reverting.
            NoJodas = True
            If TxFechaEgreso.Text <> "" Then
                CHEgreso.Checked = True
                'EGRESADO
                MiBool = UpWGral("evnevia.egresados_datos", "FechaEgreso='" & QuitaHora(TxFechaEgreso.Text) & "',Egresado=1", "WHERE IdEgresado = " & IdEgresado & "")
            Else
                CHEgreso.Checked = False
                'NO EGRESADO
                MiBool = UpWGral("evnevia.egresados_datos", "FechaEgreso=NULL,Egresado=0", "WHERE IdEgresado = " & IdEgresado & "")
            End If

            NoJodas = False
        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' A direct click is undone by forcing the box to match whether the date text is empty. Setting
    ''' Checked here raises this event again, and NoJodas being True makes that nested call exit.
    ''' </summary>
    Private Sub CHEgreso_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHEgreso.CheckedChanged
        Try
            If NoJodas Then Exit Sub

            Menbox("Para modificar la situación de egresado coloque la fecha de egreso o bien quite la fecha con vacío.")

            NoJodas = True
            If TxFechaEgreso.Text = "" Then
                CHEgreso.Checked = False
            Else
                CHEgreso.Checked = True
            End If
            NoJodas = False
        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try
    End Sub

#Region "FOTO"
    ''' <summary>
    ''' Only picks and previews the image; nothing is uploaded until BtnGuardaFoto. The destination
    ''' name always ends in .png, even when a .jpg or .jpeg is chosen.
    ''' </summary>
    Private Sub BtnAgregarFoto_Click(sender As System.Object, e As System.EventArgs) Handles BtnAgregarFoto.Click
        Dim fileFoto As OpenFileDialog = New OpenFileDialog
        fileFoto.Filter = "Imágenes (*.png)|*.png|Imágenes(*.jpg)|*.jpg|Imágenes(*.jpeg)|*.jpeg"

        If fileFoto.ShowDialog() = DialogResult.OK Then
            PicFoto.ImageLocation = fileFoto.FileName
            PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
            RutaFotoOrigen = fileFoto.FileName

            ' Stored under the name TomaDatosEgresados looks for: LegajoCarrera plus ".png".
            FotoDestino = LegajoCarrera & ".png"
        End If
    End Sub

    Private Sub BtnGuardaFoto_Click(sender As System.Object, e As System.EventArgs) Handles BtnGuardaFoto.Click
        Try
            ' FotoDestino matches only after a file was picked for the current LegajoCarrera;
            ' otherwise the click does nothing.
            If FotoDestino = LegajoCarrera & ".png" Then
                Me.Cursor = Cursors.WaitCursor
                GuardarArchivoYRef(RutaFotoOrigen, FotoDestino)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As System.Exception
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Uploads to RutaFotoDestino followed by the file name, using credentials from My.Settings and
    ''' a 3000 ms connection timeout. The Foto=1 update runs only when the upload returns normally,
    ''' because an exception jumps straight to Catch.
    ''' </summary>
    Private Sub GuardarArchivoYRef(xRutaFotoOrigen As String, xFotoDestino As String)

        Try
            Dim RutaFotoServer As String
            RutaFotoServer = "" & RutaFotoDestino & "" & xFotoDestino & ""

            My.Computer.Network.UploadFile(xRutaFotoOrigen,
                                           RutaFotoServer,
                                           My.Settings.FotosEgresadosUsuario,
                                           My.Settings.FotosEgresadosClave, False, 3000,
                                           CType(-1, FileIO.UICancelOption))

            ' The row is chosen by LegajoCarrera together with IdC, not by IdEgresado as the field
            ' handlers do.
            MiBool = UpWGral("evnevia.egresados_datos", "Foto=1", "WHERE LegajoCarrera='" & LegajoCarrera & "' AND IdC = " & IdC & "")

        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Downloads with overwrite set to True, so an earlier temporary file is replaced. The preview
    ''' changes only if the file exists afterwards, and failures are reported through Menbox.
    ''' </summary>
    Private Sub PoneFoto(ByVal xRutaFotoDestino As String, xfototemp As String)
        Try
            'xRutaFotoDestino es la ruta en el server
            'xfototemp es la ruta y nombre de la imagen temporal
            My.Computer.Network.DownloadFile(xRutaFotoDestino,
                                             xfototemp,
                                             My.Settings.FotosEgresadosUsuario,
                                             My.Settings.FotosEgresadosClave, False, 3000, True)

            If IO.File.Exists(xfototemp) Then
                PicFoto.ImageLocation = xfototemp
                PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
            End If

        Catch ex As System.Exception
            Menbox(ex.Message)
        End Try
    End Sub
#End Region

End Class
