Public Class EMisOptions

    ' The callers (and MGral.ComponeOpciones) set the captions, visibility and ticks of RB1..RB5
    ' on the default instance, show it modally and compare xOption with the captions they set.
    Private Sub EMisOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            ' Load runs on every ShowDialog: Cancelar or closing the window leaves "".
            xOption = ""
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Try
            For Each RB As RadioButton In {RB1, RB2, RB3, RB4, RB5}
                If RB.Visible AndAlso RB.Checked Then xOption = RB.Text
            Next
            Me.Close()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
