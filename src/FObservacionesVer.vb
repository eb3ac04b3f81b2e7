' Shows, read-only, the observation for the row currently selected in FAlumnosNotasXListado's
' observations grid. On load, the labels come from that grid row, and the text is read from
' hisobsalu using the Idhis in MAritmetico.K.
Imports MySql.Data.MySqlClient
Public Class FObservacionesVer


    Private Sub FObservacionesAgregar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.books
        Top = 0
        ' NoJodas stays True only while TomaObservacion runs. Errors are caught inside it, so the
        ' reset below is still reached.
        MGral.NoJodas = True
        TomaObservacion()
        MGral.NoJodas = False
    End Sub
    Private Sub TomaObservacion()

        Try
            ' Clearing first leaves the box empty, not stale, when no row or a null Observacion
            ' comes back.
            RTBObservacion.Text = ""
            LBAlumno.Text = "Alumno/a: " & MEvnevia.Alumno & ""

            ' If the grid has no current row, CurrentRow is Nothing and the catch shows the error.
            With FAlumnosNotasXListado.DGObservaciones
                LBProfesor.Text = "Profesor: " & .Rows(.CurrentRow.Index).Cells("Profesor").Value & ""
                LBCarrera.Text = "Carrera: " & .Rows(.CurrentRow.Index).Cells("DenomInter").Value & ""
                LBMateria.Text = "Materia: " & .Rows(.CurrentRow.Index).Cells("DenomInt").Value & ""
                LBFecha.Text = "Fecha: " & MFechas.FechaMyAFecha(.Rows(.CurrentRow.Index).Cells("Fecha").Value) & ""
            End With

            MGral.MiBool = MUpD.SelectSinGridMy("xxo", "SELECT hisobsalu.Observacion FROM evnevia.hisobsalu WHERE hisobsalu.Idhis=" & MAritmetico.K & "")
            If MGral.MiBool = True Then
                ' Only the first row of table "xxo" is read.
                Dim DRow As DataRow = MConexiones.GDataSet.Tables("xxo").Rows(0)
                If IsDBNull(DRow("Observacion")) = False Then
                    RTBObservacion.Text = DRow("Observacion")
                End If
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click

        Me.Close()
    End Sub
End Class
