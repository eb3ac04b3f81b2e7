' Partial form for an inactive student's record: it checks and saves the number of children, picks
' and uploads a photo, downloads a stored photo into PicFoto, and moves the student back into the
' active tables. The photo steps share the fields RutaFotoOrigen and FotoDestino, which
' BtnAgregarFoto fills and BtnGuardaFoto reads before GuardarArchivoYRef uploads the file and
' marks Foto=1. Reactivation copies the grades first, then the personal data, and deletes the
' inactive rows only when both copies succeed. After any of those outcomes it rebuilds the list
' with ArmaInactivos.
Partial Public Class FInactivosDatos
    Inherits FormNoValidaAlCerrar

    Private Sub TxHijos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxHijos.Validated
        Try
            ' IsNumeric accepts decimals, so "2.5" passes this check and CInt rounds it to 2
            ' before it is saved.
            If Not IsNumeric(TxHijos.Text) Then
                NoNum()
                NoJodas = True
                ' Puts back the value kept in Tag, with NoJodas held True only while the text is
                ' reset.
                TxHijos.Text = TxHijos.Tag
                NoJodas = False
                Exit Sub
            End If
            ' Zero is accepted and "-1" is rejected, matching the message.
            If CInt(TxHijos.Text) < 0 Then
                Menbox("Requiere mayor que -1")
                NoJodas = True
                TxHijos.Text = TxHijos.Tag
                NoJodas = False
                Exit Sub
            End If
            ' This update is keyed by IdAlum, while the photo flag uses LegajoCarrera and IdC.
            MiBool = UpWGral("evnevia.inactivos_datos", "Hijos=" & CInt(TxHijos.Text) & "", "WHERE IdAlum = " & IdAlum & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAgregarFoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAgregarFoto.Click
        'Busca la foto
        Dim MiDia As New OpenFileDialog
        MiDia.Filter = "Imágenes (*.png)|*.png|Imágenes(*.jpg)|*.jpg|Imágenes(*.jpeg)|*.jpeg"
        If MiDia.ShowDialog = Windows.Forms.DialogResult.OK Then
            PicFoto.ImageLocation = MiDia.FileName
            PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
            RutaFotoOrigen = MiDia.FileName
            ' Stored under the name TomaDatosAlumnos looks for: LegajoCarrera plus ".png".
            FotoDestino = LegajoCarrera & ".png"
        End If
    End Sub

    Private Sub BtnGuardaFoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGuardaFoto.Click
        Try
            ' Nothing is uploaded unless BtnAgregarFoto set FotoDestino for the LegajoCarrera that
            ' is current now.
            If FotoDestino <> LegajoCarrera & ".png" Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            GuardarArchivoYRef(RutaFotoOrigen, FotoDestino)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' An exception skips the reset above, so the cursor is restored here as well.
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub GuardarArchivoYRef(ByVal xRutaFotoOrigen As String, xFotoDestino As String)
        Try
            ' The folder and the file name are joined with nothing added between them, so
            ' RutaFotoDestino must already end in a separator.
            Dim MiDesde As String = "" & RutaFotoDestino & "" & xFotoDestino & ""
            ' Uploads with the configured photo credentials, no progress dialog and a 3000 ms
            ' connection timeout.
            My.Computer.Network.UploadFile(xRutaFotoOrigen, MiDesde, My.Settings.FotosInactivosUsuario, My.Settings.FotosInactivosClave, False, 3000, True)
            ' This line runs only if UploadFile did not throw. Backslashes and single quotes in
            ' LegajoCarrera are doubled so the SQL string literal stays intact.
            MiBool = UpWGral("evnevia.inactivos_datos", "Foto=1", "WHERE LegajoCarrera='" & Replace(Replace(LegajoCarrera, "\", "\\"), "'", "''") & "' AND IdC = " & IdC & "")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub PoneFoto(ByVal xRutaFotoDestino As String, ByVal xfototemp As String)
        Try
            ' The last argument lets the download overwrite an existing temporary file.
            My.Computer.Network.DownloadFile(xRutaFotoDestino, xfototemp, My.Settings.FotosInactivosUsuario, My.Settings.FotosInactivosClave, False, 3000, True)
            ' The picture box changes only when the downloaded file is really there.
            If IO.File.Exists(xfototemp) Then
                PicFoto.ImageLocation = xfototemp
                PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnReactivarAlumno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReactivarAlumno.Click
        Try
            ' Both keys must be set, because every statement below filters on LegajoNro.
            If IdC = 0 Then Exit Sub
            If LegajoNro = Nothing Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            'ACÁ VOY A REACTIVAR COMPLETO AL ALUMNO, PASANDO TODAS LAS NOTAS DEL ALUMNO AL LIBRO DE NOTAS (CON MMDEST ASIGNADA).
            MiBool = MandaCommand("InsNotas", "INSERT INTO evnevia.notas " & _
            "(LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant) " & _
            " SELECT LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant FROM evnevia.inactivos_notas WHERE LegajoNro = " & LegajoNro & "")
            ' When copying the grades fails, no other table is touched.
            If Not MiBool Then
                Menbox("Error al migrar notas a notas de alumnos. No se produjeron cambios")
            Else
                MiBool = MandaCommand("InsAlumnos", "INSERT INTO evnevia.alumnos (IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac,Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios,Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe)  " & _
                "SELECT IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac,Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios,Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe FROM evnevia.inactivos_datos WHERE LegajoNro = " & LegajoNro & "")
                If Not MiBool Then
                    ' The grades just copied are taken out again, so a retry does not copy them twice.
                    MiBool = EliW("evnevia.notas", "WHERE LegajoNro = " & LegajoNro & "")
                    ' The text depends on the cleanup result: True means nothing changed, and
                    ' False means the grades stayed in the active table.
                    Menbox("Error al migrar datos a base alumnos. " & If(MiBool, "No se produjeron cambios", "Se migraron sus notas pero no sus datos."))
                Else
                    ' The inactive copies are deleted only after both inserts return True.
                    MiBool = EliW("evnevia.inactivos_notas", "WHERE LegajoNro = " & LegajoNro & "")
                    MiBool = EliW("evnevia.inactivos_datos", "WHERE LegajoNro = " & LegajoNro & "")
                    Menbox("Se completó la migración. Para acceder a la información entrar por Alumnos y Libro Matriz.")
                End If
            End If
            ' The list is rebuilt after success and after failure alike, so it shows the current
            ' state of the tables.
            ArmaInactivos()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is restored here too, because an exception skips the earlier reset.
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub

End Class
