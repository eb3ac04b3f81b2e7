' Splits the regular students of a subject into numbered practice groups and prints a classroom
' attendance sheet for each group. Picking a career fills the subject combo. Picking a subject
' loads its year, its group count and its divisions, rebuilds the "A grupo n" context menu, and
' then fills the schedule grid, the full-course grid, the per-group counts and the grid for the
' current group. Students are moved one at a time through the right-click menu or F1–F9, or all at
' once in rotation. Each move is written to reinscripcionanual and then the counts and the group
' grid are refreshed. The methods share values such as IdC, IdM, Grupo, Grupos, IdR and IRowSelec,
' and the NoJodas flag silences the combo handlers while the combos are being rebound.
Imports Microsoft.Office.Interop

Public Class FArmadoDeGrupos

    Private Sub FArmadoDeGrupos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' NoJodas stays True for the whole load, so binding either combo here does not run its
            ' SelectedValueChanged handler and start a lookup before the user has chosen anything.
            NoJodas = True
            DGHorarios.Visible = False
            LBAnioLectivo.Text = CStr(Year(Today))
            ArmaCarreras()
            ' With IdC at 0, ArmaMaterias clears the subject combo and returns early, so no
            ' subject list is shown until a career is picked; "Materias" then sits in the empty
            ' combo as a prompt.
            IdC = 0
            ArmaMaterias()
            CBMaterias.Text = "Materias"
            Grupo = 1
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ArmaCarreras()
        Try
            With CBCarreras
                .DataSource = Nothing
                ' Lists only careers with AnioFin = 0 that have at least one subject with
                ' MateXGrupos = 1; QXGrupos counts those subjects but is not displayed.
                Dim DtDuoXL As DataTable = Populate("SELECT carreras.IdC, carreras.DenomInter, COUNT(materias.IdM) AS QXGrupos FROM evnevia.carreras LEFT JOIN evnevia.materias ON carreras.IdC = materias.IdC WHERE carreras.AnioFin=0 AND materias.MateXGrupos = 1 GROUP BY carreras.IdC, carreras.DenomInter ORDER BY carreras.DenomInter")
                ' When nothing matches, DataSource stays Nothing and the combo stays empty.
                If DtDuoXL.Rows.Count > 0 Then
                    .DataSource = DtDuoXL
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ArmaMaterias()
        Try
            With CBMaterias
                ' The flag is raised before DataSource is reset, so clearing and rebinding do not
                ' run CBMaterias_SelectedValueChanged with a stale or partial selection. Every
                ' exit path below lowers it again, the catch included.
                NoJodas = True
                .DataSource = Nothing
                If IdC = 0 Then
                    NoJodas = False
                    Exit Sub
                End If
                ' Only subjects flagged MateXGrupos = 1 for the chosen career, in the order given
                ' by Ordenador.
                Dim DtDuoXL As DataTable = Populate("SELECT IdM, Nombre FROM evnevia.materias WHERE IdC = " & IdC & " AND MateXGrupos=1 ORDER BY Ordenador")
                If DtDuoXL.Rows.Count > 0 Then
                    .DataSource = DtDuoXL
                    .ValueMember = "IdM"
                    .DisplayMember = "Nombre"
                    LimpiaCombo(CBMaterias)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
                NoJodas = False
            End With
        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBCarreras_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            ' Skipped while NoJodas is set, which covers the form load.
            If NoJodas Then Exit Sub
            With CBCarreras
                ' IdC and Carrera are stored before ArmaMaterias runs, because that method reads
                ' IdC and LibroAula later prints Carrera.
                IdC = CLng(.SelectedValue)
                Carrera = .Text
                ArmaMaterias()
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBMaterias_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBMaterias.SelectedValueChanged
        Try
            If NoJodas Then Exit Sub
            With CBMaterias
                Cursor = Cursors.WaitCursor
                IdM = CLng(.SelectedValue)
                Materia = .Text
                ' AnioAca and the group count both come from the subject's own row in materias. If
                ' TxGrupos does not hold a number, CInt throws and the catch shows the message.
                AnioAca = CInt(SelectValorMy("xAnio", "SELECT AnioAca FROM evnevia.materias WHERE IdM = " & IdM & ""))
                TxAnioAca.Text = CStr(AnioAca)
                TxGrupos.Text = SelectValorMy("xg", "SELECT Grupos FROM evnevia.materias WHERE IdM = " & IdM & "")
                Grupos = CInt(TxGrupos.Text)
                ' Every new subject starts on group 1; PoneCursoCompleto below shows that group.
                Grupo = 1
                ' This year's count, as FDivisionesAnual keeps one row per school year; with no row
                ' for this year ExecuteScalar gives Nothing and the count is 0.
                ConectarMy()
                Dim CmdDiv As New MySql.Data.MySqlClient.MySqlCommand("SELECT Divisiones FROM evnevia.divisiones WHERE IdC = " & IdC & " AND AnioAca = " & AnioAca & " AND AnioLec = @AnioLec", CxEvnevia)
                CmdDiv.Parameters.AddWithValue("@AnioLec", AnioLec)
                Divisiones = CInt(CmdDiv.ExecuteScalar())
                TxDivisiones.Text = CStr(Divisiones)
                ' The menu must be rebuilt for the new Grupos before any student can be moved,
                ' because its item texts are what ContextMenuStrip1_ItemClicked turns back into
                ' group numbers.
                ActualizaMenuGrupos()
                PoneCursoCompleto()
                Cursor = Cursors.Default
            End With
        Catch ex As Exception
            Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub ActualizaMenuGrupos()
        Try
            Dim xMenu As ContextMenuStrip = ContextMenuStrip1
            ' Removes every item from the front until none remain, so items from the previous
            ' subject do not pile up.
            While xMenu.Items.Count > 0
                xMenu.Items.RemoveAt(0)
            End While
            For n As Integer = 1 To Grupos
                ' The text must end in the group digit; ContextMenuStrip1_ItemClicked reads only
                ' that last character. For example, "A grupo 3" gives 3.
                xMenu.Items.Add("A grupo " & n & "")
            Next

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub


    Private Sub PoneCursoCompleto()
        Try
            ' No subject chosen yet (IdM = 0) means nothing to load.
            If IdM = 0 Then Exit Sub
            If Not IsNumeric(TxGrupos.Text) Then
                Menbox("Error en cantidad de grupos o falta de selección adecuada.")
                Exit Sub
            End If
            ' The order matters only for ArmaGrupo, which relies on Grupo having already been
            ' reset by the caller. The schedule grid is filled first because LibroAula later reads
            ' it by group.
            PresentaHorarios()
            MuestraCurso()
            AlumnosXGrupo()
            ArmaGrupo(Grupo)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub PresentaHorarios()
        Try
            'Horarios
            With DGHorarios
                ' DGHorarios is unbound and filled by hand, so the rows left from the previous
                ' subject are removed one at a time before refilling.
                While .Rows.Count > 0
                    .Rows.RemoveAt(0)
                End While
                ' SelectSinGridMy loads the rows into GDataSet under the table name "HorA", which
                ' the loop below reads. The result is ordered by group and then teacher, so each
                ' group's teachers sit together.
                MiBool = SelectSinGridMy("HorA", "SELECT Idhor, Grupo, ProfeAC, DiaTx, HoraTx, Horas, Par FROM evnevia.horariomategrupos WHERE AnioLec = " & AnioLec & " AND IdC = " & IdC & " AND IdM = " & IdM & " ORDER BY Grupo,ProfeAC")
                For Each xRow As DataRow In GDataSet.Tables("HorA").Rows
                    .Rows.Add(1)
                    .Rows(.Rows.Count - 1).Cells("cIdhorA").Value = xRow("Idhor")
                    .Rows(.Rows.Count - 1).Cells("cGrupoA").Value = xRow("Grupo")
                    .Rows(.Rows.Count - 1).Cells("cProfeA").Value = xRow("ProfeAC")
                    .Rows(.Rows.Count - 1).Cells("cDiaA").Value = xRow("DiaTx")
                    .Rows(.Rows.Count - 1).Cells("cHoraA").Value = xRow("HoraTx")
                    .Rows(.Rows.Count - 1).Cells("cHsA").Value = xRow("Horas")
                    ' Par is reduced to its first letter in upper case, e.g. "generalista" becomes
                    ' "G". LibroAula expands "G" and "O" back into full words. A NULL Par leaves
                    ' the cell unset.
                    If Not IsDBNull(xRow("Par")) Then
                        If xRow("Par") <> "" Then
                            .Rows(.Rows.Count - 1).Cells("cParA").Value = UCase(Strings.Left(CStr(xRow("Par")), 1))
                        Else
                            .Rows(.Rows.Count - 1).Cells("cParA").Value = ""
                        End If
                    End If
                Next
                DGHorarios.Visible = True
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub MuestraCurso()
        Try
            ' Curso completo + actualización celdas con menú secundario de elegir grupo
            DGCursoCompleto.Visible = False
            DGCursoCompleto.DataSource = Nothing
            ' With zero groups the grid is left empty and hidden, so the key and menu handlers
            ' have no rows to act on.
            If Grupos = 0 Then Exit Sub
            With DGCursoCompleto
                ' Only students with Condicion 'Regular' in this AnioLec for the subject, in
                ' alphabetical order. IdR is the first column, which is why other handlers read
                ' Cells(0) as the enrolment id.
                .DataSource = Populate("SELECT reinscripcionanual.IdR, reinscripcionanual.LegajoNro, alumnos.ApyNom, alumnos.DNI, reinscripcionanual.Division, reinscripcionanual.Grupo, alumnos.Cohorte FROM evnevia.reinscripcionanual LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro= reinscripcionanual.LegajoNro WHERE reinscripcionanual.AnioLec = " & AnioLec & " AND reinscripcionanual.IdM = " & IdM & " AND reinscripcionanual.Condicion='Regular' ORDER BY alumnos.ApyNom")
                If .Rows.Count > 0 Then
                    ' Shown before its columns are set up: Mono makes them anew when a grid is first shown.
                    .Visible = True
                    .Columns("IdR").Visible = False
                    .Columns("LegajoNro").Visible = False
                    .Columns("ApyNom").Width = 130
                    .Columns("DNI").Width = 60
                    .Columns("Division").Width = 30
                    .Columns("Grupo").Width = 30
                    .Columns("Cohorte").Width = 40
                    .Columns("ApyNom").HeaderText = "Alumno/a"
                    .Columns("Division").HeaderText = "Div"
                    .Columns("Grupo").HeaderText = "G"
                    .Columns("Division").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Grupo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' The total label changes only when there are rows, so an empty course keeps
                    ' the previous label text.
                    LBTotalAlumnos.Text = "Total alumnos: " & .Rows.Count & ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub AlumnosXGrupo()
        Try
            DGAluXGrupo.Visible = False
            DGAluXGrupo.DataSource = Nothing
            With DGAluXGrupo
                ' Counts regular students per Grupo value. Students whose Grupo is NULL fall into
                ' one NULL group row, so unassigned students appear here as well.
                .DataSource = Populate("SELECT  reinscripcionanual.Grupo, COUNT(reinscripcionanual.IdR) AS QXGrupo FROM evnevia.reinscripcionanual WHERE reinscripcionanual.AnioLec = " & AnioLec & " AND reinscripcionanual.IdM = " & IdM & " AND reinscripcionanual.Condicion='Regular' GROUP BY reinscripcionanual.Grupo ORDER BY reinscripcionanual.Grupo")
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .ReadOnly = True
                If .Rows.Count > 0 Then
                    .Visible = True
                    .Columns("Grupo").Width = 70
                    .Columns("QXGrupo").Width = 70
                    .Columns("Grupo").HeaderText = "Grupo"
                    .Columns("QXGrupo").HeaderText = "Aumnos"
                    .Columns("QXGrupo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Grupo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub


    Private Sub ArmaGrupo(ByVal nGrupo As Integer)
        Try
            DGGrupos.Visible = False
            DGGrupos.DataSource = Nothing
            With DGGrupos
                ' The same columns as the full-course grid, limited to one group. The year filter
                ' here is the current calendar year (Year(Today)), not AnioLec.
                .DataSource = Populate("SELECT reinscripcionanual.IdR, reinscripcionanual.LegajoNro, alumnos.ApyNom, alumnos.DNI, reinscripcionanual.Division, reinscripcionanual.Grupo, alumnos.Cohorte FROM evnevia.reinscripcionanual LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro= reinscripcionanual.LegajoNro WHERE reinscripcionanual.AnioLec = " & Year(Today) & " AND reinscripcionanual.IdM = " & IdM & " AND reinscripcionanual.Condicion='Regular' AND reinscripcionanual.Grupo=" & nGrupo & " ORDER BY alumnos.ApyNom")
                If .Rows.Count > 0 Then
                    .Visible = True
                    .Columns("IdR").Visible = False
                    .Columns("LegajoNro").Visible = False
                    .Columns("ApyNom").Width = 130
                    .Columns("DNI").Width = 60
                    .Columns("Division").Width = 30
                    .Columns("Grupo").Width = 30
                    .Columns("Cohorte").Width = 40
                    .Columns("ApyNom").HeaderText = "Alumno/a"
                    .Columns("Division").HeaderText = "Div"
                    .Columns("Grupo").HeaderText = "G"
                    .Columns("Division").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Grupo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
                ' The label is updated even when the group has no students and the grid stays
                ' hidden.
                LBGrupo.Text = "Grupo: " & nGrupo & ""
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGCursoCompleto_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGCursoCompleto.CellMouseDown
        Try
            With DGCursoCompleto

                ' Only a right-click on a data row (RowIndex >= 0, not the header) is recorded.
                ' IdR and IRowSelec are what CambiarAGrupo later updates when an item is chosen
                ' from ContextMenuStrip1.
                If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
                    IdR = CLng(.Rows(e.RowIndex).Cells(0).Value)
                    IRowSelec = e.RowIndex
                End If
            End With

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGCursoCompleto_KeyDown(sender As Object, e As KeyEventArgs) Handles DGCursoCompleto.KeyDown
        Try
            Dim xGr As Integer = 0
            ' F1 to F9 map straight to groups 1 to 9; any other key leaves xGr at 0 and does
            ' nothing.
            If e.KeyCode = Keys.F1 Then
                xGr = 1
            ElseIf e.KeyCode = Keys.F2 Then
                xGr = 2
            ElseIf e.KeyCode = Keys.F3 Then
                xGr = 3
            ElseIf e.KeyCode = Keys.F4 Then
                xGr = 4
            ElseIf e.KeyCode = Keys.F5 Then
                xGr = 5
            ElseIf e.KeyCode = Keys.F6 Then
                xGr = 6
            ElseIf e.KeyCode = Keys.F7 Then
                xGr = 7
            ElseIf e.KeyCode = Keys.F8 Then
                xGr = 8
            ElseIf e.KeyCode = Keys.F9 Then
                xGr = 9
            End If
            ' A key past the subject's Grupos names no group.
            If xGr > 0 AndAlso xGr <= Grupos Then
                Me.Cursor = Cursors.WaitCursor
                With DGCursoCompleto
                    ' Unlike the right-click path, the keyboard acts on the current row, so IdR
                    ' and IRowSelec are taken from CurrentRow just before the change.
                    IdR = CLng(.Rows(.CurrentRow.Index).Cells(0).Value)
                    IRowSelec = .CurrentRow.Index
                End With
                CambiarAGrupo(xGr)
                Me.Cursor = Cursors.Default
            End If


        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub


    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Try
            Cursor = Cursors.WaitCursor
            ' The group number is the last character of the clicked item's text, as built by
            ' ActualizaMenuGrupos.
            CambiarAGrupo(CInt(Strings.Right(e.ClickedItem.Text, 1)))
            Cursor = Cursors.Default
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
        MiStr = ""
        With ContextMenuStrip1
            ' MiStr keeps the clicked text after the change has run, even if the change failed or
            ' was declined.
            MiStr = e.ClickedItem.Text
        End With
    End Sub

    Private Sub CambiarAGrupo(ByVal xGrupo As Integer)
        Try
            ' The confirmation names the student from the IRowSelec row. Declining leaves the
            ' database, the grids and Grupo untouched.
            If MsgBox("Se modificará el GRUPO a " & xGrupo & " de " & DGCursoCompleto.Rows(IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") <> MsgBoxResult.Yes Then Exit Sub
            MiBool = UpWGral("evnevia.reinscripcionanual", "Grupo=" & xGrupo & "", "WHERE IdR = " & IdR & "")
            With DGCursoCompleto
                ' The full-course grid is patched in place rather than reloaded, so its order and
                ' scroll position stay as they were.
                .Rows(IRowSelec).Cells("Grupo").Value = xGrupo
            End With
            ' The view moves to the destination group so the moved student is visible there, and
            ' the counts are recomputed from the database.
            Grupo = xGrupo
            AlumnosXGrupo()
            ArmaGrupo(Grupo)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub Busca33Dias(ByVal xDiaTx As Object)
        Try
            ' Only the first two letters of the Spanish day text are used, e.g. "Martes" gives
            ' "Ma". The English pair is also tried, so the match works whether the system's long
            ' date names are in Spanish or English.
            Dim DiaLetras As String = Strings.Left(CStr(xDiaTx), 2)
            Dim Dia2Letras As String = ""
            Select Case DiaLetras
                Case "Lu"
                    Dia2Letras = "Mo"
                Case "Ma"
                    Dia2Letras = "Tu"
                Case "Mi"
                    Dia2Letras = "We"
                Case "Ju"
                    Dia2Letras = "Th"
                Case "Vi"
                    Dia2Letras = "Fr"
                Case "Sá"
                    Dia2Letras = "Sa"
                Case Else

            End Select
            ' Searches April 1 to 30 of AnioLec for the first date whose long-date name starts
            ' with either pair. If none matches, Dias33(0) keeps its previous value. The date
            ' string is built day first.
            For uD As Integer = 1 To 30 ' por las dudas n fuera a configurar error
                MiStr = Strings.Left(FormatDateTime(CDate("" & uD & "/04/" & AnioLec & ""), DateFormat.LongDate), 2)
                If UCase(MiStr) = UCase(DiaLetras) Or UCase(MiStr) = UCase(Dia2Letras) Then
                    Dias33(0) = CDate("" & uD & "/04/" & AnioLec & "")
                    Exit For
                End If
            Next uD
            ' Fills Dias33(1) to Dias33(32) in weekly steps, 33 dates in all. For example, a first
            ' match on 3 April makes Dias33(32) fall 224 days later, on 13 November.
            For n As Integer = 1 To 32
                Dias33(n) = Dias33(n - 1).AddDays(7)
            Next
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnPlanillaAsistencia_Click(sender As Object, e As EventArgs) Handles BtnPlanillaAsistencia.Click
        Try
            LibroAula(DGGrupos, DGHorarios)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub


    Private Sub LibroAula(ByVal xDG As DataGridView, ByVal xDGHor As DataGridView)
        Try
            ' The template is downloaded once into MiUbi when it is missing, with a 30000 ms
            ' timeout; later calls reuse the local copy.
            If Not IO.File.Exists("" & MiUbi & "LAulaPracticas.xlt") Then My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "LAulaPracticas.xlt", "" & MiUbi & "LAulaPracticas.xlt", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            Dim DocuXL As Excel.Application
            ' Each array holds two entries (indices 0 and 1), so at most two teachers per group
            ' are collected, and the loop leaves as soon as nProfes reaches 2.
            Dim xProfe(1) As String
            Dim xParProfe(1) As String
            Dim xDiaA(1) As String
            Dim xHoraA(1) As String
            Dim xHs(1) As Decimal
            Dim nProfes As Integer = 0
            For nFila As Long = 0 To xDGHor.Rows.Count - 1
                ' Only schedule rows of the group on screen (Grupo) count. Each matching row
                ' becomes one teacher slot with name, role, day, hour and hours, and NULLs become
                ' empty text or 0.
                If xDGHor.Rows(nFila).Cells("cGrupoA").Value = Grupo Then
                    nProfes += 1
                    If Not IsDBNull(xDGHor.Rows(nFila).Cells("cProfeA").Value) Then
                        xProfe(nProfes - 1) = xDGHor.Rows(nFila).Cells("cProfeA").Value
                    Else
                        xProfe(nProfes - 1) = ""
                    End If
                    If Not IsDBNull(xDGHor.Rows(nFila).Cells("cParA").Value) Then
                        ' Expands the one-letter code stored by PresentaHorarios; any other letter
                        ' is printed as it is.
                        If xDGHor.Rows(nFila).Cells("cParA").Value = "G" Then
                            xParProfe(nProfes - 1) = "Generalista"
                        ElseIf xDGHor.Rows(nFila).Cells("cParA").Value = "O" Then
                            xParProfe(nProfes - 1) = "Orientación"
                        Else
                            xParProfe(nProfes - 1) = xDGHor.Rows(nFila).Cells("cParA").Value
                        End If
                    Else
                        xParProfe(nProfes - 1) = ""
                    End If
                    If Not IsDBNull(xDGHor.Rows(nFila).Cells("cDiaA").Value) Then
                        xDiaA(nProfes - 1) = xDGHor.Rows(nFila).Cells("cDiaA").Value
                    Else
                        xDiaA(nProfes - 1) = ""
                    End If
                    If Not IsDBNull(xDGHor.Rows(nFila).Cells("cHoraA").Value) Then
                        xHoraA(nProfes - 1) = xDGHor.Rows(nFila).Cells("cHoraA").Value
                    Else
                        xHoraA(nProfes - 1) = ""
                    End If
                    If Not IsDBNull(xDGHor.Rows(nFila).Cells("cHsA").Value) Then
                        xHs(nProfes - 1) = xDGHor.Rows(nFila).Cells("cHsA").Value
                    Else
                        xHs(nProfes - 1) = 0
                    End If
                    If nProfes = 2 Then Exit For
                End If
            Next
            Dim wProfes As Integer = nProfes

            ' Each teacher gets a separate Excel instance opened from the template, so two
            ' teachers of one group produce two sheets side by side.
            For UProfes As Integer = 1 To wProfes
                Dim nFilasXProfe As Long = xDG.Rows.Count
                DocuXL = New Excel.Application
                Dim xXL = DocuXL.Application
                xXL.Workbooks.Open("" & MiUbi & "LAulaPracticas.xlt")
                'Administrar renglones
                If nFilasXProfe > 35 Then
                    Dim nxSRow As Integer = 43
                    xXL.Rows("43:43").Select()
                    xXL.Selection.Copy()
                    For nx As Long = 1 To nFilasXProfe - 35
                        nxSRow += 1
                        xXL.Rows("" & nxSRow & ":" & nxSRow & "").Select()
                        xXL.ActiveSheet.Paste()
                    Next
                    xXL.Application.CutCopyMode = False
                End If

                xXL.Range("A1").Select()
                xXL.Range("C1:T1").Value = Carrera
                xXL.Range("C2:T2").Value = Materia
                xXL.Range("C3:T3").Value = xProfe(UProfes - 1)
                xXL.Range("C4:T4").Value = xParProfe(UProfes - 1)
                xXL.Range("X1:AA1").Value = AnioLec
                xXL.Range("X2:AA2").Value = "" & AnioAca & "º"
                xXL.Range("X3:AA3").Value = Grupo

                xXL.Range("X4:AA4").Value = xDiaA(UProfes - 1)
                xXL.Range("AD4:AF4").Value = xHoraA(UProfes - 1)
                xXL.Range("AI4:AJ4").Value = xHs(UProfes - 1)
                ' Fills Dias33 from this teacher's weekday before the date columns are written.
                Busca33Dias(xDiaA(UProfes - 1))
                Dim xFechaFeriadoIni As Date = CDate("15/11/" & AnioLec & "")
                Dim xFechaVacaJulio As Date = CDate("20/07/" & AnioLec & "")
                Dim xFechaVacaAgost As Date = CDate("10/08/" & AnioLec & "")
                ' Date columns start at column 6 (F), since xChau is incremented before each
                ' write. Row 6 gets the day number and row 7 the month.
                Dim xChau As Integer = 5
                For nD As Integer = 1 To 33
                    ' Dates after 15 November end the sheet. Dates from 20 July to 10 August
                    ' inclusive are skipped without using a column, so the columns stay
                    ' contiguous.
                    If Dias33(nD - 1) > xFechaFeriadoIni Then Exit For
                    If Dias33(nD - 1) < xFechaVacaJulio Or Dias33(nD - 1) > xFechaVacaAgost Then
                        xChau += 1
                        xXL.Cells(6, xChau) = DateAndTime.Day(Dias33(nD - 1))
                        xXL.Cells(7, xChau) = Month(Dias33(nD - 1))
                    End If
                Next

                ' apellido-nombre   |   dni-cohorte(y division) 
                Dim y As Integer = 8
                For nx As Long = 0 To xDG.Rows.Count - 1

                    ' Student n goes to row 8 + n, so the first student is on row 9. Column C
                    ' combines cohort, "-DNI" and "(division)", leaving out any part that is NULL.
                    y += 1
                    xXL.Range("B" & y & ":B" & y & "").Value = xDG.Rows(nx).Cells("ApyNom").Value
                    MiStr = ""
                    If Not IsDBNull(xDG.Rows(nx).Cells("Cohorte").Value) Then MiStr = xDG.Rows(nx).Cells("Cohorte").Value
                    If Not IsDBNull(xDG.Rows(nx).Cells("DNI").Value) Then MiStr = "" & MiStr & "-" & xDG.Rows(nx).Cells("DNI").Value & ""
                    If Not IsDBNull(xDG.Rows(nx).Cells("Division").Value) Then MiStr = "" & MiStr & "(" & xDG.Rows(nx).Cells("Division").Value & ")"
                    xXL.Range("C" & y & ":C" & y & "").Value = MiStr
                    ' Template rows up to 43 carry their own numbers, so only the copied rows get
                    ' a sequence number, e.g. row 44 gets 36.
                    If y > 43 Then xXL.Range("A" & y & ":A" & y & "").Value = y - 8
                Next
                If nFilasXProfe > 35 Then
                    ' The copied rows get full grid borders from B44 to column AL through the last
                    ' student row, matching the template's bordered area.
                    xXL.Range("B44:AL" & (nFilasXProfe + 8) & "").Select()
                    xXL.Selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
                    xXL.Selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
                    xXL.Selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                    xXL.Selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
                    xXL.Selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous
                    xXL.Selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
                End If
                xXL.Range("A1:A1").Select()
                ' The workbook is left open and visible for the user to print or save. Clearing
                ' the references does not close Excel.
                xXL.Visible = True
                xXL = Nothing
                DocuXL = Nothing
            Next
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnGrupoAnterior_Click(sender As Object, e As EventArgs) Handles BtnGrupoAnterior.Click
        Try
            ' Group 1 is the lowest; the message names the group that does not exist, e.g. "No hay
            ' grupo 0".
            If Grupo < 2 Then
                Menbox("No hay grupo " & Grupo - 1 & "")
                Exit Sub
            End If
            Grupo -= 1
            ArmaGrupo(Grupo)

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub


    Private Sub BtnGrupoSiguiente_Click(sender As Object, e As EventArgs) Handles BtnGrupoSiguiente.Click
        Try
            ' Only an exact match with Grupos stops the advance at the last group.
            If Grupo = Grupos Then
                Menbox("No hay grupo " & Grupo + 1 & "")
                Exit Sub
            End If
            Grupo += 1
            ArmaGrupo(Grupo)

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnRepartoSecuencial_Click(sender As Object, e As EventArgs) Handles BtnRepartoSecuencial.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim nGrupo As Integer = 0
            With DGCursoCompleto
                ' Deals the students round robin in the full-course grid's alphabetical order.
                ' With Grupos = 3 and seven students, the groups are 1, 2, 3, 1, 2, 3, 1. Each row
                ' is written to the database separately.
                For nAluX As Long = 0 To .Rows.Count - 1
                    If nGrupo < Grupos Then
                        nGrupo += 1
                    Else
                        nGrupo = 1
                    End If
                    MiBool = UpWGral("evnevia.reinscripcionanual", "Grupo=" & nGrupo & "", "WHERE IdR = " & .Rows(nAluX).Cells("IdR").Value & "")
                Next
            End With
            Grupo = 1
            ' Unlike a single move, the full-course grid is reloaded from the database here,
            ' because every row's group has changed.
            MuestraCurso()
            AlumnosXGrupo()
            ArmaGrupo(Grupo)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

End Class
