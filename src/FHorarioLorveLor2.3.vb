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

    ' The board: a career gives its courses of this school year, a course its subjects and its horarioanual rows. A
    ' placed cell's grid shows M subject (its row's Tag the IdM), P titular, R teacher in charge and, for a subject taught
    ' in pairs, Pa the pair. The cell's row is Grupo 1; the pair is a Grupo 2 row, which the readers take as Pareja.
    Private Const DeLaCelda As String = " WHERE AnioLec = @Anio AND IdC = @IdC AND Division = @Div AND IdM = @IdM AND Dia = @Dia AND Hora = @Hora"

    Private Sub CBCarreras_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            If NoJodas Then Exit Sub
            LBCarrera.Text = CBCarreras.Text
            LBCurso.Text = "..."
            LimpiaMenuMaterias()
            LimpiaCeldas()
            CBDivisiones.Items.Clear()
            For Each DR As DataRow In Tabla("SELECT AnioAca, Divisiones FROM evnevia.divisiones WHERE IdC = @IdC AND AnioLec = @Anio ORDER BY AnioAca").Rows
                For K As Integer = 1 To DR("Divisiones")
                    CBDivisiones.Items.Add(DR("AnioAca") & "º " & Mid("ABCDE", K, 1))
                Next
            Next
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBDivisiones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBDivisiones.SelectedIndexChanged
        Try
            If NoJodas Or CBDivisiones.SelectedIndex < 0 Then Exit Sub
            LBCurso.Text = CBDivisiones.SelectedItem
            LimpiaMenuMaterias()
            For Each DR As DataRow In Tabla("SELECT IdM, Nombre, ParejaPedagogica FROM evnevia.materias WHERE IdC = @IdC AND AnioAca = @AnioAca ORDER BY Ordenador").Rows
                Dim Item As ToolStripItem = MenuMates.Items.Add(DR("Nombre") & "")
                Item.Tag = DR
                AddHandler Item.Click, AddressOf MateElegida_Click
            Next
            LimpiaCeldas()
            For Each DR As DataRow In Tabla("SELECT h.IdM, m.Nombre, m.ParejaPedagogica, h.Grupo, h.ProfeACargo, h.Titular, h.Dia, h.Hora, h.Horas FROM evnevia.horarioanual h JOIN evnevia.materias m ON m.IdM = h.IdM " _
                                            & "WHERE h.AnioLec = @Anio AND h.IdC = @IdC AND h.Division = @Div AND m.AnioAca = @AnioAca ORDER BY h.Grupo").Rows
                For N As Integer = 0 To 28
                    If DiaTxs(N) <> DR("Dia") & "" Or HoraTxs(N) <> Hora5(DR("Hora").ToString) Then Continue For
                    If DR("Grupo") & "" = "2" Then
                        PoneProfe(N, 3, DR("ProfeACargo") & "")
                    Else
                        PoneMateria(N, DR("IdM"), DR("Nombre") & "", DR("ParejaPedagogica"))
                        PoneProfe(N, 1, DR("Titular") & "")
                        PoneProfe(N, 2, DR("ProfeACargo") & "")
                        HorasQ(N) = DR("Horas")
                        misBtHs(N).Text = HorasQ(N)
                    End If
                Next
            Next
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub LimpiaCeldas()
        For N As Integer = 0 To 28
            misDGs(N).Rows.Clear()
            HorasQ(N) = 1
            misBtHs(N).Text = HorasQ(N)
            MatePareja(N) = False
        Next
    End Sub

    Private Sub PoneMateria(ByVal N As Integer, ByVal xIdM As Object, ByVal xNombre As String, ByVal xPareja As Boolean)
        With misDGs(N)
            .Rows.Clear()
            .Rows.Add("M", xNombre)
            .Rows(0).Tag = xIdM
            .Rows.Add("P", "")
            .Rows.Add("R", "")
            If xPareja Then .Rows.Add("Pa", "")
        End With
        MatePareja(N) = xPareja
    End Sub

    Private Sub PoneProfe(ByVal N As Integer, ByVal xFila As Integer, ByVal xProfe As String)
        If xFila < misDGs(N).Rows.Count Then misDGs(N).Rows(xFila).Cells(1).Value = xProfe
    End Sub

    ''' <summary>
    ''' A statement on the course shown (@Anio, @IdC, @AnioAca, @Div) and, for cell N, on its rows (@IdM of the subject
    ''' it shows, @Dia, @Hora, @Horas), with @Valor the teacher chosen.
    ''' </summary>
    Private Function Comando(ByVal xSql As String, Optional ByVal N As Integer = -1, Optional ByVal xValor As String = "") As MySql.Data.MySqlClient.MySqlCommand
        MConexiones.ConectarMy()
        Comando = New MySql.Data.MySqlClient.MySqlCommand(xSql, MConexiones.CxEvnevia)
        With Comando.Parameters
            .AddWithValue("@Anio", AnioLec)
            .AddWithValue("@IdC", CBCarreras.SelectedValue)
            .AddWithValue("@AnioAca", Val(LBCurso.Text))
            .AddWithValue("@Div", Strings.Right(LBCurso.Text, 1))
            .AddWithValue("@Valor", xValor)
            If N >= 0 Then
                .AddWithValue("@IdM", misDGs(N).Rows(0).Tag)
                .AddWithValue("@Dia", DiaTxs(N))
                .AddWithValue("@Hora", HoraTxs(N))
                .AddWithValue("@Horas", HorasQ(N))
            End If
        End With
    End Function

    Private Function Tabla(ByVal xSql As String) As DataTable
        Tabla = New DataTable
        Call New MySql.Data.MySqlClient.MySqlDataAdapter(Comando(xSql)).Fill(Tabla)
    End Function

    Private Sub BtnMate_Click(sender As Object, e As EventArgs)
        BtnClick = sender
        CeldaActi = Array.IndexOf(misBtMate, BtnClick)
        MenuMates.Show(BtnClick, 0, BtnClick.Height)
    End Sub

    ' The teachers go in a placed cell's row.
    Private Sub BtnProfeTit_Click(sender As Object, e As EventArgs)
        BtnClick = sender
        CeldaActi = Array.IndexOf(misBtProfeTit, BtnClick)
        TitOACargo = "Titular"
        If misDGs(CeldaActi).Rows.Count > 0 Then MenuCBTit.Show(BtnClick, 0, BtnClick.Height)
    End Sub

    Private Sub BtnProfeAcargo_Click(sender As Object, e As EventArgs)
        BtnClick = sender
        CeldaActi = Array.IndexOf(misBtProfeAcargo, BtnClick)
        TitOACargo = "ProfeACargo"
        ToolCBPaCPareja.Enabled = MatePareja(CeldaActi)
        ToolParejaElegido.Enabled = MatePareja(CeldaActi)
        If misDGs(CeldaActi).Rows.Count > 0 Then MenuCBPaC.Show(BtnClick, 0, BtnClick.Height)
    End Sub

    ' A subject chosen for a cell takes the place of the one it showed, with the cell's hours and no teachers yet.
    Private Sub MateElegida_Click(sender As Object, e As EventArgs)
        Try
            Dim DR As DataRow = CType(sender, ToolStripItem).Tag
            If misDGs(CeldaActi).Rows.Count > 0 Then Comando("DELETE FROM evnevia.horarioanual" & DeLaCelda, CeldaActi).ExecuteNonQuery()
            PoneMateria(CeldaActi, DR("IdM"), DR("Nombre") & "", DR("ParejaPedagogica"))
            Comando("INSERT INTO evnevia.horarioanual (AnioLec, IdC, IdM, Division, Grupo, Dia, Hora, Horas) VALUES (@Anio, @IdC, @IdM, @Div, 1, @Dia, @Hora, @Horas)", CeldaActi).ExecuteNonQuery()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ' The right-click menu of a cell's hours button: that button is its SourceControl.
    Private Sub ToolHs_Click(sender As Object, e As EventArgs) Handles Tool1Hs.Click, Tool2Hs.Click, Tool3Hs.Click, Tool4Hs.Click
        Try
            BtnClick = MenuHs.SourceControl
            CeldaActi = Array.IndexOf(misBtHs, BtnClick)
            HorasQ(CeldaActi) = CInt(CType(sender, ToolStripItem).Text)
            BtnClick.Text = HorasQ(CeldaActi)
            If misDGs(CeldaActi).Rows.Count > 0 Then Comando("UPDATE evnevia.horarioanual SET Horas = @Horas" & DeLaCelda, CeldaActi).ExecuteNonQuery()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ' The teacher's name as the list shows it (under Mono a bound combo's Text is its row's ToString).
    Private Function Elegido(ByVal xCB As ToolStripComboBox) As String
        Return xCB.ComboBox.GetItemText(xCB.SelectedItem)
    End Function

    ' P. Titular Provisional and Profesor a Cargo: the teacher goes in the column of the cell's row that TitOACargo names
    ' (the P or R button that opened the menu sets it) and in the grid's P or R row.
    Private Sub ToolProfeElegido_Click(sender As Object, e As EventArgs) Handles ToolItemElegido.Click, ToolPaCElegido.Click
        Try
            Dim Profe As String = Elegido(If(TitOACargo = "Titular", ToolCBTit, ToolCBPaC))
            Comando("UPDATE evnevia.horarioanual SET " & TitOACargo & " = @Valor" & DeLaCelda & " AND Grupo = 1", CeldaActi, Profe).ExecuteNonQuery()
            PoneProfe(CeldaActi, If(TitOACargo = "Titular", 1, 2), Profe)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ToolParejaElegido_Click(sender As Object, e As EventArgs) Handles ToolParejaElegido.Click
        Try
            Comando("DELETE FROM evnevia.horarioanual" & DeLaCelda & " AND Grupo = 2", CeldaActi).ExecuteNonQuery()
            Comando("INSERT INTO evnevia.horarioanual (AnioLec, IdC, IdM, Division, Grupo, ProfeACargo, Dia, Hora, Horas) VALUES (@Anio, @IdC, @IdM, @Div, 2, @Valor, @Dia, @Hora, @Horas)", CeldaActi, Elegido(ToolCBPaCPareja)).ExecuteNonQuery()
            PoneProfe(CeldaActi, 3, Elegido(ToolCBPaCPareja))
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ' The teachers' combos are loaded again when the teachers' form closes, with whom it added.
    Private Sub BtnAgregarProfesor_Click(sender As Object, e As EventArgs) Handles BtnAgregarProfesor.Click
        Try
            FProfesores.ShowDialog()
            LimpiaMenuProfes()
            ArmaMenuProfes()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

End Class
