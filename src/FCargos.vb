''' <summary>
''' Maintains staff records in evnevia.directivosyotros, each with a profile code, and links between
''' a staff member and programmes in evnevia.carreras_a_cargo. Load binds the programme combo and
''' the staff grid. Selecting a staff row stores its IdD in MEvnevia.IdD and either hides the
''' programme panel or loads that person's programmes. Cell edits, the six profile click handlers
''' and the add and remove buttons write straight to the database through MUpD, then re-query
''' wherever the grid must be rebuilt. MGral.IRowSelec is shared by the right-click, selection and
''' delete handlers; MEvnevia.IdD is read by the combo insert and by programme removal.
''' </summary>
Public Class FCargos

    Private Sub FCargos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.Icon = My.Resources.books
            ' NoJodas stays True while the combo is bound, because binding raises
            ' SelectedIndexChanged and the handler would otherwise insert a programme for whatever
            ' person MEvnevia.IdD holds.
            MGral.NoJodas = True
            ' The combo is bound before the grid. Binding the grid raises SelectionChanged, which
            ' sets MEvnevia.IdD and may load DGCarreras while NoJodas is still True.
            ArmaCBCarreras()
            ArmaCargos()
            MGral.NoJodas = False
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Function TextoSql(ByVal Valor As Object) As String
        ' Backslashes are doubled first, then each single quote is doubled, so a value can sit
        ' inside a quoted SQL literal. For example, D'Alessio becomes D''Alessio. Convert.ToString
        ' turns Nothing and DBNull into an empty string.
        Return Convert.ToString(Valor).Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub ArmaCBCarreras()
        Try
            With Me.CBCarreras
                ' Unbinding first lets the combo be rebuilt from scratch. If the query returns no
                ' rows, the combo is left unbound and empty.
                .DataSource = Nothing
                Dim TB As DataTable = MUpD.Populate("SELECT IdC, DenomInter FROM evnevia.carreras WHERE Vigente=1 ORDER BY DenomInter")
                If TB.Rows.Count > 0 Then
                    .DataSource = TB
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(Me.CBCarreras)
                    ' The text is blanked so that no programme looks chosen after binding. The
                    ' next real pick then raises SelectedIndexChanged with NoJodas off.
                    .Text = ""
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ArmaCargos()
        Try
            With Me.DGCargos
                ' The grid is hidden while it is rebuilt. Because Visible is set back to True only
                ' inside the row-count check, an empty table leaves it hidden.
                .Visible = False
                .DataSource = Nothing
                ' Perfil is selected twice. The hidden Perfil column keeps the short code that
                ' SelectionChanged reads. PerfilTx is overwritten below with a readable label.
                .DataSource = MUpD.Populate("SELECT IdD, ApyNom, DNI, Perfil, Perfil AS PerfilTx FROM evnevia.directivosyotros ORDER BY ApyNom")
                If .Rows.Count > 0 Then
                    .RowHeadersVisible = False
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .Columns("IdD").Visible = False
                    .Columns("Perfil").Visible = False
                    ' PerfilTx is read-only, so only ApyNom and DNI can be edited in place, which
                    ' are the two columns CellEndEdit saves. Profiles change only through the
                    ' profile handlers.
                    .Columns("PerfilTx").ReadOnly = True
                    .Columns("ApyNom").Width = 150
                    .Columns("DNI").Width = 100
                    .Columns("PerfilTx").HeaderText = "Perfil"
                    .Columns("DNI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' Each row's code is translated in place, so "JDT" shows as "Jefe Dto.". A
                    ' code not listed here is shown unchanged.
                    For x As Long = 0 To .Rows.Count - 1
                        Dim Perfil As Object = .Rows(x).Cells("PerfilTx").Value
                        If Perfil = "PRE" Then
                            .Rows(x).Cells("PerfilTx").Value = "Preceptor"
                        ElseIf Perfil = "SEC" Then
                            .Rows(x).Cells("PerfilTx").Value = "Secretaría"
                        ElseIf Perfil = "REG" Then
                            .Rows(x).Cells("PerfilTx").Value = "Regente"
                        ElseIf Perfil = "DIR" Then
                            .Rows(x).Cells("PerfilTx").Value = "Directivo"
                        ElseIf Perfil = "JDT" Then
                            .Rows(x).Cells("PerfilTx").Value = "Jefe Dto."
                        ElseIf Perfil = "TEC" Then
                            .Rows(x).Cells("PerfilTx").Value = "Técnico"
                        End If
                    Next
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

    Private Sub TDirectivo_Click(sender As Object, e As EventArgs) Handles TDirectivo.Click
        Try
            ' The item's own caption becomes the displayed label and the fixed code is what gets
            ' stored. The row comes from IRowSelec, set by the last right-click or selection
            ' change.
            ModificaPerfil(TDirectivo.Text, "DIR", MGral.IRowSelec)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TRegente_Click(sender As Object, e As EventArgs) Handles TRegente.Click
        Try
            ModificaPerfil(TRegente.Text, "REG", MGral.IRowSelec)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TTécnico_Click(sender As Object, e As EventArgs) Handles TTécnico.Click
        Try
            ModificaPerfil(TTécnico.Text, "TEC", MGral.IRowSelec)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TSecretaría_Click(sender As Object, e As EventArgs) Handles TSecretaría.Click
        Try
            ModificaPerfil(TSecretaría.Text, "SEC", MGral.IRowSelec)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TJefeDto_Click(sender As Object, e As EventArgs) Handles TJefeDto.Click
        Try
            ModificaPerfil(TJefeDto.Text, "JDT", MGral.IRowSelec)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TPreceptor_Click(sender As Object, e As EventArgs) Handles TPreceptor.Click
        Try
            ModificaPerfil(TPreceptor.Text, "PRE", MGral.IRowSelec)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both grid cells are changed in memory and the code is written to the row's IdD, with no
    ''' re-query. Because the hidden Perfil cell is updated too, the next SelectionChanged on that
    ''' row sees the new profile.
    ''' </summary>
    Private Sub ModificaPerfil(ByVal PerLargo As String, ByVal PerCorto As String, ByVal XX As Long)
        Try
            With Me.DGCargos
                .Rows(XX).Cells("Perfil").Value = PerCorto
                .Rows(XX).Cells("PerfilTx").Value = PerLargo
                MGral.MiBool = MUpD.UpWGral("evnevia.directivosyotros", "Perfil='" & PerCorto & "'",
                    "WHERE IdD = " & .Rows(XX).Cells("IdD").Value & "")
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only ApyNom and DNI edits are saved; edits to other columns do nothing here. Each save
    ''' escapes the new value through TextoSql and targets the edited row by its hidden IdD.
    ''' </summary>
    Private Sub DGCargos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGCargos.CellEndEdit
        Try
            With Me.DGCargos
                Select Case .Columns(e.ColumnIndex).Name
                    Case "ApyNom"
                        MGral.MiBool = MUpD.UpWGral("evnevia.directivosyotros", "ApyNom='" & TextoSql(.CurrentCell.Value) & "'",
                                 "WHERE IdD = " & .Rows(e.RowIndex).Cells("IdD").Value & "")
                    Case "DNI"
                        MGral.MiBool = MUpD.UpWGral("evnevia.directivosyotros", "DNI='" & TextoSql(.CurrentCell.Value) & "'",
                                 "WHERE IdD = " & .Rows(e.RowIndex).Cells("IdD").Value & "")
                End Select
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGCargos_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGCargos.CellMouseDown
        Try
            ' A right-click records the row under the pointer, so the profile handlers act on that
            ' row even when it is not the current row. Left clicks instead reach IRowSelec through
            ' SelectionChanged.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                MGral.IRowSelec = e.RowIndex
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        Try
            MGral.MiStr = ""
            ' Cancelling the InputBox returns an empty string, which the empty check below turns
            ' into a silent exit.
            MGral.MiStr = InputBox("Ingrese el DNI (sólo números)", "DNI")
            If IsDBNull(MGral.MiStr) Then
                Exit Sub
            ElseIf MGral.MiStr = "" Then
                Exit Sub
            ElseIf Len(MGral.MiStr) < 8 Then
                Exit Sub
            End If
            MGral.MiBox = ""
            MGral.MiBox = InputBox("Ingrese el DIR para Directivo - REG para Regente - TEC para Técnico - SEC para Secretaría - JDT para Jefe Dto. - PRE para Preceptor", "Perfil")
            If IsDBNull(MGral.MiBox) Then
                Exit Sub
            ElseIf MGral.MiBox = "" Then
                Exit Sub
            ElseIf MGral.MiBox <> "DIR" And MGral.MiBox <> "REG" And MGral.MiBox <> "TEC" _
               And MGral.MiBox <> "SEC" And MGral.MiBox <> "JDT" And MGral.MiBox <> "PRE" Then
                Exit Sub
            End If
            ' Judging by the check below, "Nulo" means no row matched. The duplicate test covers
            ' the DNI and profile pair, so one DNI can still be registered under several different
            ' profiles.
            Dim YaReg As String = MUpD.SelectValorMy("xxx", "SELECT IdD FROM evnevia.directivosyotros WHERE DNI = '" & TextoSql(MGral.MiStr) & "' AND Perfil = '" & MGral.MiBox & "'")
            If YaReg <> "Nulo" Then
                MGral.Menbox("El DNI " & MGral.MiStr & " ya está registrado para el cargo " & MGral.MiBox & "")
                Exit Sub
            End If
            ' Only DNI and Perfil are inserted. The name is filled in afterwards by editing ApyNom
            ' in the grid, which CellEndEdit saves against the IdD that the reload below brings
            ' in.
            MGral.MiBool = MUpD.InsGral("evnevia.directivosyotros", "DNI,Perfil", "'" & TextoSql(MGral.MiStr) & "','" & MGral.MiBox & "'")
            ArmaCargos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        Try
            With Me.DGCargos
                If IsNothing(.CurrentRow) Then
                    MGral.Menbox("Seleccione el cargo a quitar")
                    Exit Sub
                End If
                ' Deletion acts on the current row, not on a right-clicked one. IRowSelec and
                ' MEvnevia.IdD are re-read here before the confirmation is shown.
                MGral.IRowSelec = .CurrentRow.Index
                MEvnevia.IdD = .Rows(MGral.IRowSelec).Cells("IdD").Value
                If MsgBox("Se quitará el cargo de " & .Rows(MGral.IRowSelec).Cells("PerfilTx").Value & " a " & .Rows(MGral.IRowSelec).Cells("ApyNom").Value & _
                ". ¿Desea continuar?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' The delete is keyed only on IdD in directivosyotros; this code sends no delete
                ' to carreras_a_cargo.
                MGral.MiBool = MUpD.EliW("evnevia.directivosyotros", "WHERE IdD = " & MEvnevia.IdD & "")
                ArmaCargos()
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGCargos_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGCargos.SelectionChanged
        Try
            With Me.DGCargos
                ' CurrentRow can be Nothing while ArmaCargos clears and rebinds the grid, so the
                ' handler stops there.
                If IsNothing(.CurrentRow) Then Exit Sub
                MGral.IRowSelec = .CurrentRow.Index
                MEvnevia.IdD = .Rows(MGral.IRowSelec).Cells("IdD").Value
                ' DIR, TEC and SEC rows get no programme panel, and Label4 is shown instead. Every
                ' other code, including unlisted ones, shows the combo and loads its links.
                If .Rows(MGral.IRowSelec).Cells("Perfil").Value = "DIR" Or .Rows(MGral.IRowSelec).Cells("Perfil").Value = "TEC" Or .Rows(MGral.IRowSelec).Cells("Perfil").Value = "SEC" Then
                    Label4.Visible = True
                    DGCarreras.Visible = False
                    Label5.Visible = False
                    CBCarreras.Visible = False
                    BtnQuitarCarrera.Visible = False
                Else
                    Label4.Visible = False
                    Label5.Visible = True
                    CBCarreras.Visible = True
                    BtnQuitarCarrera.Visible = True
                    ' DGCarreras is not made visible here. ArmaCarrerasEsteIdD shows it only when
                    ' the selected person has at least one linked programme.
                    ArmaCarrerasEsteIdD()
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ArmaCarrerasEsteIdD()
        Try
            With Me.DGCarreras
                .Visible = False
                .DataSource = Nothing
                ' A LEFT JOIN keeps link rows whose IdC has no matching programme; they appear
                ' with an empty name. The filter uses the IdD stored by the last selection change.
                .DataSource = MUpD.Populate("SELECT carreras_a_cargo.IdC, carreras.DenomInter " & _
                                            "FROM evnevia.carreras_a_cargo " & _
                                            "LEFT JOIN evnevia.carreras ON carreras.IdC = carreras_a_cargo.IdC " & _
                                            "WHERE carreras_a_cargo.IdD = " & MEvnevia.IdD & "")
                If .Rows.Count > 0 Then
                    .RowHeadersVisible = False
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .ReadOnly = True
                    .Columns("IdC").Visible = False
                    .Columns("DenomInter").HeaderText = "Carrera"
                    .Columns("DenomInter").Width = 200
                    .Visible = True
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every effective pick in the combo inserts a link between the chosen IdC and the current
    ''' MEvnevia.IdD, then reloads the programmes grid to show it.
    ''' </summary>
    Private Sub CBCarreras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBCarreras.SelectedIndexChanged
        Try
            If MGral.NoJodas = True Then Exit Sub
            MGral.MiBool = MUpD.InsGral("evnevia.carreras_a_cargo", "IdC,IdD", "" & Me.CBCarreras.SelectedValue & "," & MEvnevia.IdD & "")
            ArmaCarrerasEsteIdD()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnQuitarCarrera_Click(sender As Object, e As EventArgs) Handles BtnQuitarCarrera.Click
        Try
            With Me.DGCarreras
                If IsNothing(.CurrentRow) Then
                    MGral.Menbox("Seleccione carrera a quitar")
                    Exit Sub
                End If
                ' IRowSelec is shared with the DGCargos handlers, so the DGCarreras row is read
                ' from CurrentRow.
                MEvnevia.IdC = .CurrentRow.Cells("IdC").Value
                If MsgBox("Se quitará la carrera " & .Rows(.CurrentRow.Index).Cells("DenomInter").Value & _
                ". ¿Desea continuar?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' Both keys are needed because one person can hold several programmes. Only the
                ' single pairing of the selected person and the chosen programme is removed.
                MGral.MiBool = MUpD.EliW("evnevia.carreras_a_cargo", "WHERE IdD = " & MEvnevia.IdD & " AND IdC = " & MEvnevia.IdC & "")
                ArmaCarrerasEsteIdD()
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

End Class
