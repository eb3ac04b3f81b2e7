Imports CalriLia.FHorarioLorveLor2.Materia

Partial Public Class FHorarioLorveLor2
    Inherits System.Windows.Forms.Form

    'Pruebas y Archivos
    Private Sub DGMateGrupos_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGMateGrupos.DataError
        ' Handling this event keeps the grid from showing its own default error dialog.
        Try

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

End Class
