''' <summary>
''' Shows the student, teacher, course, subject and today's date from the shared MEvnevia values,
''' then saves the typed observation. Agregar inserts it with IdP, IdC, IdM, LegajoNro and the date
''' into evnevia.hisobsalu through MUpD.InsGral, keeping the result in MGral.MiBool. Both buttons
''' close the form, and MEvnevia.Observacion stays empty unless text was saved.
''' </summary>
Public Class FObservacionesAgregar
    Private Sub BtnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAgregar.Click
        ' Cleared first so that an empty box ends the same way as cancelling.
        MEvnevia.Observacion = ""
        If RTBObservacion.Text <> "" Then
            MEvnevia.Observacion = RTBObservacion.Text
            ' Text values have backslashes doubled, then single quotes doubled, before going
            ' inside quotes; the numeric ids are joined in unquoted.
            MGral.MiBool = MUpD.InsGral("evnevia.hisobsalu", "Observacion,IdP,Profesor,IdC,IdM,Fecha,LegajoNro", "'" & Replace(Replace(MEvnevia.Observacion, "\", "\\"), "'", "''") & "'," & _
                                        MEvnevia.IdP & ",'" & Replace(Replace(MEvnevia.Profesor, "\", "\\"), "'", "''") & "'," & MEvnevia.IdC & "," & MEvnevia.IdM & ",'" & MFechas.QuitaHora(MFechas.FechaL(Today)) & "'," & _
                                        MEvnevia.LegajoNro & "")
        End If
        Me.Close()
    End Sub

    Private Sub FObservacionesAgregar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.books
        Me.Top = 0
        ' NoJodas is True only while the labels are being filled.
        MGral.NoJodas = True
        RTBObservacion.Text = ""
        LBAlumno.Text = "Alumno/a: " & MEvnevia.Alumno & ""
        LBProfesor.Text = "Profesor: " & MEvnevia.Profesor & ""
        LBCarrera.Text = "Carrera: " & MEvnevia.Carrera & ""
        LBMateria.Text = "Materia: " & MEvnevia.Materia & ""
        LBFecha.Text = "Fecha: " & MFechas.FechaL(Today) & ""
        MGral.NoJodas = False
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        MEvnevia.Observacion = ""
        Me.Close()
    End Sub


End Class
