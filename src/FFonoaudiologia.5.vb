' Adds photo transfer and student record management to the FFonoaudiologia form. A student photo
' is uploaded to or downloaded from a network location using credentials from My.Settings, and a
' successful upload marks the student's row with Foto=1. The buttons add a student, show help
' text, or remove the current student. Removal either deletes the rows outright or copies the
' grades and then the personal data into graduate or inactive tables before deleting the
' originals. Every student action relies on the shared MEvnevia.IdC and MEvnevia.LegajoNro of the
' loaded student, and calls ArmaAlumnos or QuitaFiltros afterwards to refresh the form.
Imports Microsoft.VisualBasic.FileIO
Imports MySql.Data.MySqlClient
Partial Public Class FFonoaudiologia
    Inherits FormNoValidaAlCerrar

#Region "Tortuguismos"
    ''' <summary>
    ''' Uploads a local photo file and then sets Foto=1 on the current student's row in
    ''' evnevia.alumnos. Both steps share one Try, so a failed upload throws before the update and
    ''' leaves the flag unchanged.
    ''' </summary>
    Private Sub GuardarArchivoYRef(ByVal xRutaFotoOrigen As String, ByVal xFotoDestino As String)

        Try

            ' No separator is inserted between the two parts, so RutaFotoDestino must already end
            ' with one; a base ending in "/fotos/" plus "A12.jpg" yields ".../fotos/A12.jpg".
            Dim RutaUp As String = "" & MGral.RutaFotoDestino & "" & xFotoDestino & ""
            ' showUI is False and the connection timeout is 3000 milliseconds.
            My.Computer.Network.UploadFile(xRutaFotoOrigen, _
                                            RutaUp, My.Settings.FotosFonoaudiologiaUsuario, My.Settings.FotosFonoaudiologiaClave, False, 3000,
CType(-1, UICancelOption))

            ' The row is matched on both LegajoCarrera and IdC, and a Nothing LegajoCarrera
            ' becomes an empty string before escaping. The update result goes to MiBool but is not
            ' checked here.
            MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "Foto=1", "WHERE LegajoCarrera='" & MySqlHelper.EscapeString(If(MEvnevia.LegajoCarrera, "")) & "' AND IdC = " & MEvnevia.IdC & "")

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so callers continue as if the call
            ' had returned normally.
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Downloads the photo to a temporary path, overwriting any existing file there (last argument
    ''' True), and shows it in PicFoto.
    ''' </summary>
    Private Sub PoneFoto(ByVal xRutaFotoDestino As String, ByVal xfototemp As String)
        Try


            My.Computer.Network.DownloadFile(xRutaFotoDestino,
                                                xfototemp, My.Settings.FotosFonoaudiologiaUsuario, My.Settings.FotosFonoaudiologiaClave, False, 3000, True)

            ' PicFoto is only updated when the file exists after the download, so a failed or
            ' absent download leaves the previous image in place.
            If System.IO.File.Exists(xfototemp) = True Then
                PicFoto.ImageLocation = xfototemp
                ' StretchImage fills the box without preserving the aspect ratio.
                PicFoto.SizeMode = PictureBoxSizeMode.StretchImage

            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub
#End Region


#Region "Botones"
    ''' <summary>
    ''' ShowDialog blocks until the add dialog closes, and only then does ArmaAlumnos reload the
    ''' list so a newly added student appears.
    ''' </summary>
    Private Sub BtnAgregarAlumno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAgregarAlumno.Click
        Try
            FAlumnosAgregarBreve.ShowDialog()
            ArmaAlumnos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try


    End Sub
    Private Sub LBAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBAyuda.Click
        Try
            ' MiStr is a shared string, so it is cleared before the help text for the three
            ' removal buttons is built into it.
            MGral.MiStr = ""
            MGral.MiStr = "AYUDA 3 BOTONES:" & vbCr & vbCr
            MGral.MiStr = MGral.MiStr & "ENVIAR A EGRESADOS:" & vbCr
            MGral.MiStr = MGral.MiStr & "Esta acción copia todos los datos del alumno/a y sus calificaciones y los vuelca en las tablas de Egresados y Calificaciones de Egresados para su recuperación." & vbCr
            MGral.MiStr = MGral.MiStr & "Luego elimina sus datos y sus calificaciones del registro de alumnos activos y le quita entidad de alumno activo." & vbCr
            MGral.MiStr = MGral.MiStr & "Esto último es muy importante. De no hacerlo puede generar inconsistencias en el sistema e inconvenientes al egresado." & vbCr
            MGral.MiStr = MGral.MiStr & "El alumno/a permanece activo hasta esta acción incluso teniendo tildado el egreso e informada su fecha de egreso." & vbCr & vbCr
            MGral.MiStr = MGral.MiStr & "ALUMNO/A NO ACTIVO/A" & vbCr
            MGral.MiStr = MGral.MiStr & "Utilice esta opción para quitar del registro de alumnos activos a quienes aprobaron su último final o cursada hace un tiempo prudencial. Cuál es el tiempo prudencial es decisión institucional." & vbCr
            MGral.MiStr = MGral.MiStr & "Esta acción chequea que todos los datos del alumno/a y sus calificaciones se encuentren en el Histórico de Alumnos. Eventualmente los integra." & vbCr
            MGral.MiStr = MGral.MiStr & "Luego elimina sus datos y sus calificaciones del registro de alumnos activos y le quita entidad de alumno activo." & vbCr
            MGral.MiStr = MGral.MiStr & "Esto último evita que aparezca en listas de posibles cursantes, en listas de examen y le otorga mayor consistencia a las estadísticas y datos para la conducción institucional." & vbCr
            MGral.MiStr = MGral.MiStr & "Si eventualmente retoma la carrera se puede recuperar del histórico pues el legajo es irrepetible." & vbCr & vbCr
            MGral.MiStr = MGral.MiStr & "ELIMINAR DE TODO REGISTRO" & vbCr
            MGral.MiStr = MGral.MiStr & "Utilice esta opción SÓLO para eliminar ejemplos, pruebas o casos que fehacientemente compruebe que se cargaron por error." & vbCr
            MGral.MiStr = MGral.MiStr & "El alumno/a se quitará de todo registro activo e histórico."
            MGral.Menbox(MGral.MiStr)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Botones de Alumnos"
    Private Sub BtnEliminarAlumno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEliminarAlumno.Click

        Try

            ' An IdC or LegajoNro of zero means no student is loaded, so the method does nothing.
            If MEvnevia.IdC = 0 Then Exit Sub
            If MEvnevia.LegajoNro = 0 Then Exit Sub
            'Pide confirmación
            If MsgBox("Se eliminará de todo registro a " & TxApellidoyNombres.Text & " carrera " & CBCarreras.Text & "." & vbCr & "¿Desea continuar?", MsgBoxStyle.Critical Or vbYesNo, "ADVERTENCIA") <> vbYes Then Exit Sub
            'Eliminar notas
            MGral.MiBool = MUpD.EliW("evnevia.notas", "WHERE LegajoNro=" & MEvnevia.LegajoNro & "")
            ' Grades are deleted before the student row. Both deletes filter only on LegajoNro, so
            ' rows with that number are removed for every IdC, not just the selected career. The
            ' EliW results are not checked.
            MGral.MiBool = MUpD.EliW("evnevia.alumnos", "WHERE LegajoNro=" & MEvnevia.LegajoNro & "")
            ' Runs only after both deletes.
            QuitaFiltros()

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the student's grades and then the personal data into the egresados tables with INSERT
    ''' ... SELECT. The originals are deleted only after both copies report success.
    ''' </summary>
    Private Sub BtnEnviarAEgresados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviarAEgresados.Click
        Try

            If MEvnevia.IdC = 0 Then Exit Sub
            If MEvnevia.LegajoNro = 0 Then Exit Sub
            ' Only the text box is checked for a value. The FechaEgreso stored in egresados_datos
            ' is copied from evnevia.alumnos, not from this box.
            If TxFechaEgreso.Text = "" Then MGral.Menbox("Falta indicar la fecha de egreso") : Exit Sub

            'Agregar notas a la tabla
            MGral.MiBool = MUpD.MandaCommand("InsNotasEgre", "INSERT INTO evnevia.egresados_notas " _
                                             & "(LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant) " _
                                             & " SELECT LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant FROM evnevia.notas WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
            ' If the grade copy fails, nothing has been written, so the student stays untouched.
            If MGral.MiBool = False Then
                MGral.Menbox("Error al migrar notas a egresados. No se produjeron cambios")
            Else
                'Pasar los datos de alumnos a egresados
                MGral.MiBool = MUpD.MandaCommand("InsEgre", "INSERT INTO evnevia.egresados_datos " _
                                             & "(IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac," _
                                            & "Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios," _
                                            & "Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe) " _
                                             & " SELECT IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac," _
                                            & "Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios," _
                                           & "Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe" _
                                             & " FROM evnevia.alumnos WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                ' If the data copy fails, the grades are already in egresados_notas but also
                ' remain in notas. Running the action again would insert them a second time.
                If MGral.MiBool = False Then
                    MGral.Menbox("Error al migrar datos a egresados. Se migraron sus notas pero no sus datos.")
                Else
                    'Eliminar notas
                    MGral.MiBool = MUpD.EliW("evnevia.notas", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    ' Eliminar datos
                    MGral.MiBool = MUpD.EliW("evnevia.alumnos", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    ' The success message is shown without checking the two EliW results.
                    MGral.Menbox("Se completó la migración. Para acceder a la información entrar por egresados.")
                End If
            End If

            ' Reached on every path except an exception, so the list is refreshed even after a
            ' failed migration.
            ArmaAlumnos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as sending to graduates, but the target is the inactivos tables and no
    ''' graduation date is required. A wait cursor is shown during the migration.
    ''' </summary>
    Private Sub BtnDesactivarAlumno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesactivarAlumno.Click
        Try
            ' These exits happen before the wait cursor is set, so there is nothing to restore.
            If MEvnevia.IdC = 0 Then Exit Sub
            If MEvnevia.LegajoNro = 0 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            'Agregar notas a la tabla
            MGral.MiBool = MUpD.MandaCommand("InsNotasInac", "INSERT INTO evnevia.inactivos_notas " _
                                             & "(LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant) " _
                                             & " SELECT LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant FROM evnevia.notas WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
            ' If the grade copy fails, nothing has been written.
            If MGral.MiBool = False Then
                MGral.Menbox("Error al migrar notas a inactivos. No se produjeron cambios")
            Else
                'Pasar los datos de alumnos a Inactivos
                MGral.MiBool = MUpD.MandaCommand("InsInactivos", "INSERT INTO evnevia.inactivos_datos " _
                                             & "(IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac," _
                                            & "Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios," _
                                            & "Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe) " _
                                             & " SELECT IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac," _
                                            & "Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios," _
                                           & "Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe" _
                                             & " FROM evnevia.alumnos WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                ' If the data copy fails, the grades exist in both inactivos_notas and notas until
                ' handled.
                If MGral.MiBool = False Then
                    MGral.Menbox("Error al migrar datos a inactivos. Se migraron sus notas pero no sus datos.")
                Else
                    'Eliminar notas
                    MGral.MiBool = MUpD.EliW("evnevia.notas", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    ' Eliminar datos
                    MGral.MiBool = MUpD.EliW("evnevia.alumnos", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    ' This message also ignores the delete results.
                    MGral.Menbox("Se completó la migración. Para acceder a la información entrar por Alumnos Inactivos.")
                End If
            End If
            ArmaAlumnos()
            ' The cursor is restored here on the normal path and in the Catch block on failure, so
            ' it never stays on WaitCursor after an error.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MGral.Menbox(ex.Message)

        End Try
    End Sub
#End Region


End Class
