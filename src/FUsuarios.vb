''' <summary>
''' Lists the rows of evnevia.usuarios in the DGUsuarios grid, filtered by the group chosen with
''' three radio buttons. Load checks RBGestion and builds the grid for "Gestion" while MGral.NoJodas
''' is True, so the CheckedChanged handlers return at once. After that, a handler whose button
''' becomes checked calls CambiaOpcion, which stores the group in GrupoUser and passes it to
''' ArmaUsuarios to requery and reformat the grid. Every handler shows exceptions through
''' MGral.Menbox.
''' </summary>
Public Class FUsuarios
    ''' <summary>
    ''' Holds "Gestion", "PRO" or "ALU" and is the group last passed to ArmaUsuarios.
    ''' </summary>
    Friend GrupoUser As String
    Private Sub FUsuariosRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            ' Setting RBGestion.Checked raises its CheckedChanged event, and the flag keeps that
            ' event from loading the grid a second time.
            MGral.NoJodas = True
            RBGestion.Checked = True
            GrupoUser = "Gestion"
            ArmaUsuarios(GrupoUser)
            ' The flag is cleared again only on success, so if an exception occurs it stays True
            ' and the radio buttons do nothing.
            MGral.NoJodas = False
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ArmaUsuarios(xGrupo As String)
        Try
            With DGUsuarios
                ' The grid stays hidden while it is rebuilt and is shown again only when the query
                ' returns rows.
                .Visible = False
                .DataSource = Nothing
                ' "Gestion" means every profile except professors and students.
                Dim xWhere = "WHERE Perfil <> 'PRO' AND Perfil <> 'ALU'"
                Dim Condi As Long
                Dim Result As Object
                If xGrupo <> "Gestion" Then
                    ' Doubling quotes keeps a value such as O'Neil from ending the SQL literal.
                    xWhere = "WHERE Perfil = '" & xGrupo.Replace("'", "''") & "'"
                End If
                ' Perfil is selected twice, so the PerfilTx copy can get display text while the
                ' hidden Perfil column keeps the code.
                .DataSource = MUpD.Populate("SELECT IdUser, Usuario, Clave, Perfil, Perfil AS PerfilTx, ApeyNom, DNI, Email" & _
                                            " FROM evnevia.usuarios" & _
                                            " " & xWhere & _
                                            " ORDER BY ApeyNom")
                ' With zero rows the grid keeps Visible = False and no column setup runs.
                If .Rows.Count > 0 Then
                    .RowHeadersVisible = False
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .Columns("IdUser").Visible = False
                    .Columns("Clave").Visible = False
                    .Columns("Perfil").Visible = False
                    .Columns("Usuario").Width = 150
                    .Columns("PerfilTx").Width = 100
                    .Columns("ApeyNom").Width = 150
                    .Columns("DNI").Width = 100
                    .Columns("Email").Width = 200
                    .Columns("PerfilTx").HeaderText = "Perfil"
                    .Columns("ApeyNom").HeaderText = "Nombre Completo"
                    .Columns("DNI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' Codes are translated only in the Gestion view, where, for example, a row
                    ' with "DIR" shows "Directivo". Codes outside these six and the PRO/ALU views
                    ' keep the raw code.
                    If xGrupo = "Gestion" Then
                        For Condi = 0 To .Rows.Count - 1
                            Result = .Rows(Condi).Cells("PerfilTx").Value
                            If Result = "PRE" Then
                                .Rows(Condi).Cells("PerfilTx").Value = "Preceptor"
                            ElseIf Result = "SEC" Then
                                .Rows(Condi).Cells("PerfilTx").Value = "Secretaría"
                            ElseIf Result = "REG" Then
                                .Rows(Condi).Cells("PerfilTx").Value = "Regente"
                            ElseIf Result = "DIR" Then
                                .Rows(Condi).Cells("PerfilTx").Value = "Directivo"
                            ElseIf Result = "JDT" Then
                                .Rows(Condi).Cells("PerfilTx").Value = "Jefe Dto."
                            ElseIf Result = "TEC" Then
                                .Rows(Condi).Cells("PerfilTx").Value = "Técnico"
                            End If
                        Next
                    End If
                    .Visible = True
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Try
            Me.Close()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub RBGestion_CheckedChanged(sender As Object, e As EventArgs) Handles RBGestion.CheckedChanged
        Try
            ' Unchecking a button also raises this event, so the Checked test lets only the newly
            ' checked button trigger a reload.
            If MGral.NoJodas Then Exit Sub
            If RBGestion.Checked Then
                CambiaOpcion()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub RBProfesores_CheckedChanged(sender As Object, e As EventArgs) Handles RBProfesores.CheckedChanged
        Try
            If MGral.NoJodas Then Exit Sub
            If RBProfesores.Checked Then
                CambiaOpcion()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub RBAlumnos_CheckedChanged(sender As Object, e As EventArgs) Handles RBAlumnos.CheckedChanged
        Try
            If MGral.NoJodas Then Exit Sub
            If RBAlumnos.Checked Then
                CambiaOpcion()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' If no button is checked, GrupoUser keeps its previous value and the same group is loaded
    ''' again.
    ''' </summary>
    Private Sub CambiaOpcion()
        Try
            If RBGestion.Checked Then
                GrupoUser = "Gestion"
            ElseIf RBProfesores.Checked Then
                GrupoUser = "PRO"
            ElseIf RBAlumnos.Checked Then
                GrupoUser = "ALU"
            End If
            ArmaUsuarios(GrupoUser)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

End Class
