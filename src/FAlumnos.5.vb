' Handles the student form's photo transfer and its three removal actions. Photos are uploaded or
' downloaded using credentials kept in the application settings, and a successful upload marks the
' student row with Foto=1. The removal actions work on the student held in MEvnevia, whose IdC and
' LegajoNro select the rows, and a zero in either stops each of them. Moving a student to
' graduates or to inactive students copies grades first and data second, and deletes the active
' rows only when both copies succeed; outright deletion makes no copy. Every method reports
' exceptions through MGral.Menbox instead of letting them escape.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Partial Public Class FAlumnos
    Inherits FormNoValidaAlCerrar

    ''' <summary>
    ''' Uploads the local file named by xRutaFotoOrigen to the photo destination. Only if the upload
    ''' returns without throwing does it set Foto=1 on the alumnos row matching the current
    ''' LegajoCarrera and IdC; a failed upload jumps to the Catch, so the flag stays as it was.
    ''' </summary>
    Private Sub GuardarArchivoYRef(ByVal xRutaFotoOrigen As String, ByVal xFotoDestino As String) 'xRutaFotoOrigen XXXXXXXXXXX xFotoDestino XXXXXXXX.jpg
        Try
            ' No separator is inserted between MGral.RutaFotoDestino and the file name, so the
            ' base path must already end with one; the empty string pieces add nothing.
            Dim MiRef As String = "" & MGral.RutaFotoDestino & "" & xFotoDestino & ""
            ' Credentials come from My.Settings and the connection timeout is 3000 milliseconds.
            ' In the update that follows, a Nothing LegajoCarrera is turned into an empty string
            ' before escaping.
            My.Computer.Network.UploadFile(xRutaFotoOrigen, MiRef, My.Settings.FotosAlumnosUsuario, My.Settings.FotosAlumnosClave, False, 3000, CType(-1, FileIO.UICancelOption))
            'Actualiza referencia en la tabla
            MGral.MiBool = MUpD.UpWGral("evnevia.alumnos", "Foto=1", "WHERE LegajoCarrera='" & MySqlHelper.EscapeString(If(MEvnevia.LegajoCarrera, "")) & "' AND IdC = " & MEvnevia.IdC & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the photo at xRutaFotoDestino to the local path xfototemp and shows it in PicFoto.
    ''' The download overwrites any file already at xfototemp (last argument True), so a copy left
    ''' from an earlier student is replaced.
    ''' </summary>
    Private Sub PoneFoto(ByVal xRutaFotoDestino As String, ByVal xfototemp As String) ' C:/BD/Fotos/XXXXXXXX.jpg
        Try
            'Baja foto al disco
            My.Computer.Network.DownloadFile(xRutaFotoDestino, xfototemp, My.Settings.FotosAlumnosUsuario, My.Settings.FotosAlumnosClave, False, 3000, True)

            ' A download error is raised and handled in the Catch, so this check only guards the
            ' display; if no file is there, PicFoto keeps whatever image it already had.
            If File.Exists(xfototemp) Then
                ' ImageLocation makes the PictureBox load the image from the path, and
                ' StretchImage scales the photo to the box size regardless of its proportions.
                PicFoto.ImageLocation = xfototemp
                PicFoto.SizeMode = PictureBoxSizeMode.StretchImage
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until FAlumnosAgregarBreve closes, so ArmaAlumnos runs afterwards whether
    ''' or not a student was added.
    ''' </summary>
    Private Sub BtnAgregarAlumno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAgregarAlumno.Click
        Try
            FAlumnosAgregarBreve.ShowDialog()
            ArmaAlumnos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the help text for the three removal buttons in the shared MGral.MiStr, separating
    ''' lines and paragraphs with carriage returns, and shows it in one message box; any earlier
    ''' content of MiStr is discarded first.
    ''' </summary>
    Private Sub LBAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBAyuda.Click
        Try
            MGral.MiStr = ""
            MGral.MiStr = "AYUDA 3 BOTONES:" & vbCr & vbCr 'vbCr = chr(13) -> retorno de carro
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

    ''' <summary>
    ''' Deletes the selected student's grades and data outright, with no copy kept in the graduate
    ''' or inactive tables.
    ''' </summary>
    Private Sub BtnEliminarAlumno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEliminarAlumno.Click
        Try
            ' A zero IdC or LegajoNro means there is no usable selection, so the handler returns
            ' without asking.
            If MEvnevia.IdC = 0 Then Exit Sub
            If MEvnevia.LegajoNro = 0 Then Exit Sub
            ' Only an explicit Yes continues; the prompt names the student and career taken from
            ' the form's own controls.
            If MsgBox("Se eliminará de todo registro a " & TxApellidoyNombres.Text & " carrera " & CBCarreras.Text & "." & vbCr & "¿Desea continuar?", vbYesNo + vbCritical, "ADVERTENCIA") <> MsgBoxResult.Yes Then Exit Sub

            ' Both deletes filter on LegajoNro alone, so rows for that legajo are removed whatever
            ' their IdC. Grades go first so that no grade is left pointing at a student row that
            ' no longer exists.
            MGral.MiBool = MUpD.EliW("evnevia.notas", "WHERE LegajoNro=" & MEvnevia.LegajoNro & "")
            MGral.MiBool = MUpD.EliW("evnevia.alumnos", "WHERE LegajoNro=" & MEvnevia.LegajoNro & "")
            ' QuitaFiltros is called after both deletes; if either delete throws, it is skipped
            ' and the Catch reports the error.
            QuitaFiltros()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected student to the graduate tables and requires a graduation date on the form
    ''' before doing anything.
    ''' </summary>
    Private Sub BtnEnviarAEgresados_Click(sender As Object, e As EventArgs) Handles BtnEnviarAEgresados.Click
        Try
            If MEvnevia.IdC = 0 Then Exit Sub
            If MEvnevia.LegajoNro = 0 Then Exit Sub
            ' Only emptiness is checked. The date text is not parsed here, and the date that gets
            ' copied comes from the FechaEgreso column of alumnos, not from this textbox.
            If TxFechaEgreso.Text = "" Then
                MGral.Menbox("Falta indicar la fecha de egreso")
                Exit Sub
            End If

            ' Grades are copied before the student row, and nothing is deleted unless both copies
            ' report success. If the grade copy fails, no table has changed. If only the data copy
            ' fails, the grades copied are taken out of egresados_notas again, and the active
            ' records stay in place.
            MGral.MiBool = MUpD.MandaCommand("InsNotasEgre", "INSERT INTO evnevia.egresados_notas (LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant) " & _
      " SELECT LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant" & _
        " FROM evnevia.notas WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
            If Not MGral.MiBool Then
                MGral.Menbox("Error al migrar notas a egresados. No se produjeron cambios")
            Else
                MGral.MiBool = MUpD.MandaCommand("InsEgre", "INSERT INTO evnevia.egresados_datos (IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac,Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios,Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe) " & _
      " SELECT IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac,Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios,Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe" & _
        " FROM evnevia.alumnos WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                If Not MGral.MiBool Then
                    MGral.MiBool = MUpD.EliW("evnevia.egresados_notas", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    ' After the cleanup delete, MiBool holds its outcome: True gives the "no
                    ' changes" message, False warns that grades were copied but data were not. For
                    ' example, if egresados_datos rejects the row and the cleanup succeeds, the
                    ' user is told nothing changed.
                    MGral.Menbox("Error al migrar datos a egresados. " & If(MGral.MiBool, "No se produjeron cambios", "Se migraron sus notas pero no sus datos."))
                Else
                    ' Grades are deleted before the student row, in the same order used when
                    ' copying.
                    MGral.MiBool = MUpD.EliW("evnevia.notas", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    MGral.MiBool = MUpD.EliW("evnevia.alumnos", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    MGral.Menbox("Se completó la migración. Para acceder a la información entrar por egresados.")
                End If
            End If
            ' The list is rebuilt after success and after both failure paths, since none of them
            ' exits early.
            ArmaAlumnos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected student to the inactive tables with the same copy-then-delete sequence
    ''' used for graduates, but without requiring a graduation date.
    ''' </summary>
    Private Sub BtnDesactivarAlumno_Click(sender As Object, e As EventArgs) Handles BtnDesactivarAlumno.Click
        Try
            If MEvnevia.IdC = 0 Then Exit Sub
            If MEvnevia.LegajoNro = 0 Then Exit Sub

            ' The wait cursor is reset both after ArmaAlumnos and in the Catch, so an exception
            ' does not leave it showing.
            Me.Cursor = Cursors.WaitCursor
            MGral.MiBool = MUpD.MandaCommand("InsNotasInac", "INSERT INTO evnevia.inactivos_notas (LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant) " & _
      " SELECT LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant" & _
        " FROM evnevia.notas WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
            ' A failed grade copy stops here, before any student data is touched.
            If Not MGral.MiBool Then
                MGral.Menbox("Error al migrar notas a inactivos. No se produjeron cambios")
            Else
                MGral.MiBool = MUpD.MandaCommand("InsInactivos", "INSERT INTO evnevia.inactivos_datos (IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac,Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios,Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe) " & _
      " SELECT IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac,Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios,Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe" & _
        " FROM evnevia.alumnos WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                ' If the data copy fails, the grades just copied are removed from inactivos_notas,
                ' and the message shown depends on whether that cleanup succeeded.
                If Not MGral.MiBool Then
                    MGral.MiBool = MUpD.EliW("evnevia.inactivos_notas", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    MGral.Menbox("Error al migrar datos a inactivos. " & If(MGral.MiBool, "No se produjeron cambios", "Se migraron sus notas pero no sus datos."))
                Else
                    ' Active rows are deleted only after both copies succeeded, grades first and
                    ' then the student row.
                    MGral.MiBool = MUpD.EliW("evnevia.notas", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    MGral.MiBool = MUpD.EliW("evnevia.alumnos", "WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
                    MGral.Menbox("Se completó la migración. Para acceder a la información entrar por Alumnos Inactivos.")
                End If
            End If
            ArmaAlumnos()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MGral.Menbox(ex.Message)
        End Try
    End Sub
End Class
