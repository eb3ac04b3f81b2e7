Public Class AppMsje

    ' MGral.PidoInfo sets PideInfoMje, PideInfoTit, PideInfoDefo and PideInfoTipo, shows this
    ' default instance modally and returns PideInfoDevo.
    Private Sub AppMsje_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            ' Load runs on every ShowDialog: Cancelar or closing the window leaves "".
            PideInfoDevo = ""
            Me.Text = PideInfoTit
            LBMensaje.Text = PideInfoMje
            TxInfo.Text = PideInfoDefo
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Try
            Dim Tx As String = TxInfo.Text
            ' PideInfoTipo holds the InfoTipos value as its number ("0" = Dec ... "3" = Ent).
            Select Case Val(PideInfoTipo)
                Case InfoTipos.Dec, InfoTipos.Ent
                    ' Either decimal sign is read as SimD, as the MAritmetico helpers do.
                    Tx = Replace(Tx, noSimD, SimD)
                    If Not IsNumeric(Tx) Or (Val(PideInfoTipo) = InfoTipos.Ent And InStr(Tx, SimD) > 0) Then NoNum() : Exit Sub
                Case InfoTipos.Fec
                    If Not IsDate(Tx) Then NoFecha() : Exit Sub
                    Tx = FechaL(Tx)
            End Select
            PideInfoDevo = Tx
            Me.Close()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
