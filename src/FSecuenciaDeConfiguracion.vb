Public Class FSecuenciaDeConfiguracion

    ' FCarreras (BtnVerSecuencia) downloads SecuConfi.rtf into MiUbi when missing and shows this form.
    Private Sub FSecuenciaDeConfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            RTBSecuencia.LoadFile("" & MiUbi & "SecuConfi.rtf")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
