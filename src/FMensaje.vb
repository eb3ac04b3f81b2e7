Public Class FMensaje

    ' FAlumnosNuevaCohorte fills RichTextBox1 with the last import's report and shows this default
    ' instance modally; Load leaves the text alone so "Informe Migración" shows that report again.
    Private Sub FMensaje_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        ' A modal form is hidden on Close, not disposed, so the report stays in the default instance.
        Me.Close()
    End Sub
End Class
