''' <summary>
''' Lets staff build each year's timetable for a subject taught in groups. It works on the current
''' year, and the MEvnevia values shared by the routines below are filled in the order career, then
''' subject.
''' </summary>
Public Class FHorarioMateXGrupos
#Region "CARGA Y ARMADO DEL FORMULARIO"

    ''' <summary>
    ''' Runs once when the form opens. NoJodas is held True while both combos are filled, so their
    ''' SelectedValueChanged handlers return at once instead of acting on a half-built list. The
    ''' timetable grid stays hidden until a subject is chosen.
    ''' </summary>
    Private Sub FHorarioMateXGrupos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            NoJodas = True
            DGHorarios.Visible = False
            ' The label shows the calendar year taken from today's date. The queries below filter
            ' by MEvnevia.AnioLec, not by this label.
            LBAnioLectivo.Text = Year(Today)
            ArmaCarreras()
            ' With IdC at 0, ArmaMaterias only clears the subject combo, which stays empty until a
            ' career is picked.
            MEvnevia.IdC = 0
            ArmaMaterias()
            CBMaterias.Text = "Materias"
            MEvnevia.Grupo = 1
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the career combo. The combo is bound only when the query returns rows, so with no
    ''' matching careers it is left with no data source.
    ''' </summary>
    Private Sub ArmaCarreras()
        Try
            Dim DT As DataTable
            With CBCarreras
                .DataSource = Nothing
                ' The WHERE on materias.MateXGrupos drops careers without a matching subject
                ' despite the LEFT JOIN. Only careers with at least one subject marked 1 are
                ' listed, and QXGrupos counts those subjects per career.
                DT = Populate("SELECT carreras.IdC, carreras.DenomInter, COUNT(materias.IdM) AS QXGrupos FROM evnevia.carreras LEFT JOIN evnevia.materias ON carreras.IdC = materias.IdC WHERE carreras.AnioFin=0 AND materias.MateXGrupos = 1 GROUP BY carreras.IdC, carreras.DenomInter ORDER BY carreras.DenomInter")
                If DT.Rows.Count > 0 Then
                    .DataSource = DT
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' The open list is twice the control's width so that long names can be read.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebinds the subject combo for the career in MEvnevia.IdC. NoJodas is raised while the data
    ''' source changes and lowered again on every exit path, including the early exit and the Catch,
    ''' so the subject handler stays usable afterwards.
    ''' </summary>
    Private Sub ArmaMaterias()
        Try
            With CBMaterias
                NoJodas = True
                .DataSource = Nothing
                If MEvnevia.IdC = 0 Then
                    NoJodas = False
                    Exit Sub
                End If
                ' IdC is numeric and is set from the career combo, so it is joined into the text
                ' directly. Ordenador sets the list order.
                Dim DT As DataTable = Populate("SELECT IdM, Nombre FROM evnevia.materias WHERE IdC = " & MEvnevia.IdC & " AND MateXGrupos=1 ORDER BY Ordenador")
                If DT.Rows.Count > 0 Then
                    .DataSource = DT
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
#End Region
#Region "EVENTOS"

    ''' <summary>
    ''' Picking a career clears every grid and figure tied to the previous subject, then reloads the
    ''' subjects. A subject must be picked again before anything else is shown.
    ''' </summary>
    Private Sub CBCarreras_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            If NoJodas Then
                Exit Sub
            End If
            With CBCarreras
                ' IdC must be stored before ArmaMaterias runs, because that routine reads it to
                ' build its query.
                MEvnevia.IdC = .SelectedValue
                MEvnevia.Carrera = .Text
                DGAluXGrupo.Visible = False
                DGHorarios.Visible = False
                DGAluXGrupo.DataSource = Nothing
                DGHorarios.DataSource = Nothing
                TxAnioAca.Text = ""
                TxDivisiones.Text = ""
                TxGrupos.Text = ""
                TxTotalAlumnos.Text = ""
                ArmaMaterias()
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Picking a subject loads its year, group count and division count. It then counts the
    ''' subject's Regular students for MEvnevia.AnioLec and builds the per-group grids.
    ''' </summary>
    Private Sub CBMaterias_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBMaterias.SelectedValueChanged
        Try
            If NoJodas Then
                Exit Sub
            End If
            With CBMaterias
                ' The wait cursor is put back to default on both the normal path and the Catch.
                Me.Cursor = Cursors.WaitCursor
                MEvnevia.IdM = .SelectedValue
                MEvnevia.Materia = .Text
                Dim dr As DataRow
                ' Only this school year's divisiones row is joined; with none, Divisiones is NULL and
                ' the count shown is 0.
                Dim DaMate As New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT materias.AnioAca, materias.Grupos, IFNULL(divisiones.Divisiones, 0) AS Divisiones " & _
                                         "FROM evnevia.materias Left JOIN evnevia.divisiones " & _
                                         "ON divisiones.IdC= materias.IdC AND divisiones.AnioAca= materias.AnioAca AND divisiones.AnioLec = @AnioLec " & _
                                         "WHERE materias.IdM = " & MEvnevia.IdM & "", CxEvnevia)
                DaMate.SelectCommand.Parameters.AddWithValue("@AnioLec", MEvnevia.AnioLec)
                Dim xMate As New DataTable
                DaMate.Fill(xMate)
                ' The subject just picked should return one row. An IdM with no row makes Rows(0)
                ' throw, and the Catch reports it after restoring the cursor.
                dr = xMate.Rows(0)
                MEvnevia.AnioAca = dr.Item("AnioAca")
                TxAnioAca.Text = MEvnevia.AnioAca
                MEvnevia.Grupos = dr.Item("Grupos")
                TxGrupos.Text = MEvnevia.Grupos
                MEvnevia.Divisiones = dr.Item("Divisiones")
                TxDivisiones.Text = MEvnevia.Divisiones
                MiBox = CuantosMy("evnevia.reinscripcionanual", "IdR", "WHERE reinscripcionanual.AnioLec = " & MEvnevia.AnioLec & " AND reinscripcionanual.IdM = " & MEvnevia.IdM & " AND reinscripcionanual.Condicion='Regular'")
                ' Only a numeric count leads on. Otherwise the total box and both grids keep what
                ' they showed before.
                If IsNumeric(MiBox) Then
                    TxTotalAlumnos.Text = MiBox
                    ' Order matters here. Integridad needs AnioAca and Grupos set above, and it
                    ' must insert any missing rows before PresentaHorarios reads the table.
                    AlumnosXGrupo()
                    Integridad()
                    PresentaHorarios()
                End If
                Me.Cursor = Cursors.Default
            End With
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
#End Region
#Region "RUTINAS"
    ''' <summary>
    ''' Shows how many Regular students are in each group for the current subject and year. For
    ''' example, 12 students in group 1 and 10 in group 2 give two rows: 1 | 12 and 2 | 10.
    ''' </summary>
    Private Sub AlumnosXGrupo()
        Try
            DGAluXGrupo.Visible = False
            DGAluXGrupo.DataSource = Nothing
            With DGAluXGrupo
                .DataSource = Populate("SELECT  reinscripcionanual.Grupo, COUNT(reinscripcionanual.IdR) AS QXGrupo " & _
                                         "FROM evnevia.reinscripcionanual " & _
                                         "WHERE reinscripcionanual.AnioLec = " & MEvnevia.AnioLec & _
                                         " AND reinscripcionanual.IdM = " & MEvnevia.IdM & _
                                         " AND reinscripcionanual.Condicion='Regular' GROUP BY reinscripcionanual.Grupo ORDER BY reinscripcionanual.Grupo")
                ' These are set before the row count is tested, so the count holds only returned
                ' rows and not the blank new-row line. With no rows the grid stays hidden.
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .ReadOnly = True
                If .Rows.Count > 0 Then
                    ' Shown before its columns are set up: Mono makes them anew when a grid is first shown.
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

    ''' <summary>
    ''' Sets the parts for the academic year, then makes sure each group 1..Grupos has one timetable
    ''' row per part. Careers 2, 3 and 4 split into Generalista and Orientación; the others get one
    ''' Generalista part of 3 hours. For example, IdC 3, year 2 gives two rows per group:
    ''' Generalista 2 h and Orientación 3 h. An AnioAca outside 1 to 4 keeps whatever part values
    ''' MEvnevia already holds.
    ''' </summary>
    Private Sub Integridad()
        Try
            If MEvnevia.IdC <> 2 And MEvnevia.IdC <> 3 And MEvnevia.IdC <> 4 Then
                Select Case MEvnevia.AnioAca
                    Case 1
                        MEvnevia.Pares = 1
                        MEvnevia.Par1 = "Generalista"
                        MEvnevia.Par2 = ""
                        MEvnevia.HsParG = 3
                        MEvnevia.HsParO = 0
                    Case 2
                        MEvnevia.Pares = 1
                        MEvnevia.Par1 = "Generalista"
                        MEvnevia.Par2 = ""
                        MEvnevia.HsParG = 3
                        MEvnevia.HsParO = 0
                    Case 3
                        MEvnevia.Pares = 1
                        MEvnevia.Par1 = "Generalista"
                        MEvnevia.Par2 = ""
                        MEvnevia.HsParG = 3
                        MEvnevia.HsParO = 0
                    Case 4
                        MEvnevia.Pares = 1
                        MEvnevia.Par1 = "Generalista"
                        MEvnevia.Par2 = ""
                        MEvnevia.HsParG = 3
                        MEvnevia.HsParO = 0
                End Select
            Else
                Select Case MEvnevia.AnioAca
                    Case 1
                        MEvnevia.Pares = 2
                        MEvnevia.Par1 = "Generalista"
                        MEvnevia.Par2 = "Orientación"
                        MEvnevia.HsParG = 3
                        MEvnevia.HsParO = 2
                    Case 2
                        MEvnevia.Pares = 2
                        MEvnevia.Par1 = "Generalista"
                        MEvnevia.Par2 = "Orientación"
                        MEvnevia.HsParG = 2
                        MEvnevia.HsParO = 3
                    Case 3
                        MEvnevia.Pares = 1
                        MEvnevia.Par1 = "Orientación"
                        MEvnevia.Par2 = ""
                        MEvnevia.HsParG = 0
                        MEvnevia.HsParO = 4
                    Case 4
                        MEvnevia.Pares = 1
                        MEvnevia.Par1 = "Orientación"
                        MEvnevia.Par2 = ""
                        MEvnevia.HsParG = 0
                        MEvnevia.HsParO = 4
                End Select
            End If

            ' The WHERE given to EliW picks this subject's rows whose Grupo is above the current
            ' group count. For example, with Grupos 3 it matches groups 4 and up.
            MiBool = EliW("evnevia.horariomategrupos", "WHERE AnioLec= " & MEvnevia.AnioLec & " AND IdC=" & MEvnevia.IdC & " AND IdM=" & MEvnevia.IdM & " AND Grupo>" & MEvnevia.Grupos & "")
            ' The loop reads GDataSet.Tables("Inte"), which this query is expected to fill. The
            ' table is read once, before any insert, so rows added inside the loop are not seen by
            ' later passes.
            MiBool = SelectSinGridMy("Inte", "SELECT Grupo, Par" & _
                                     " FROM evnevia.horariomategrupos" & _
                                     " WHERE AnioLec= " & MEvnevia.AnioLec & " AND IdC=" & MEvnevia.IdC & " AND IdM=" & MEvnevia.IdM & _
                                     " ORDER BY Grupo, Par")
            ' For each group, indGen records whether a row for Par1 exists and indOri records one
            ' for Par2; any missing part gets inserted. Rows whose Par matches neither current
            ' part are left in place.
            For xGrupo As Integer = 1 To MEvnevia.Grupos
                Dim indGen, indOri As Boolean
                indGen = False
                indOri = False
                ' With a single part there is no Par2 row to look for. It counts as found, so no
                ' row with an empty Par is inserted.
                If MEvnevia.Par2 = "" Then indOri = True
                For Each Registro As DataRow In GDataSet.Tables("Inte").Rows
                    If Registro.Item("Grupo") = xGrupo Then
                        If Registro.Item("Par") = "Generalista" Then
                            If MEvnevia.Par1 = "Generalista" Then
                                indGen = True
                            End If
                        ElseIf Registro.Item("Par") = "Orientación" Then
                            ' An Orientación row satisfies Par1 when Orientación is the only part,
                            ' which is years 3 and 4 of careers 2 to 4. Otherwise it satisfies
                            ' Par2.
                            If MEvnevia.Par1 = "Orientación" Then
                                indGen = True
                            ElseIf MEvnevia.Par2 = "Orientación" Then
                                indOri = True
                            End If
                        End If
                    End If
                    ' Stops scanning once both parts are found for this group.
                    If indGen And indOri Then Exit For
                Next
                ' Par1's hours come from HsParG when it is Generalista and from HsParO otherwise.
                ' For IdC 2, year 3, Par1 is Orientación and gets 4 h.
                Dim Horas As Integer = 0
                If indGen = False Then
                    If MEvnevia.Par1 = "Generalista" Then
                        Horas = MEvnevia.HsParG
                    Else : Horas = MEvnevia.HsParO
                    End If
                    MiBool = InsGral2("evnevia.horariomategrupos", "AnioLec,IdC,IdM,AnioAca,Grupo,Par,Horas", "" & MEvnevia.AnioLec & "," & MEvnevia.IdC & "," & MEvnevia.IdM & "," & MEvnevia.AnioAca & "," & xGrupo & ",'" & MEvnevia.Par1 & "'," & Horas & "")
                End If
                ' Worked case for IdC 3, year 2, Grupos 2, with only a Generalista row stored for
                ' group 1. Group 1 gets an Orientación 3 h row, and group 2 gets Generalista 2 h
                ' and Orientación 3 h.
                If indOri = False Then
                    Horas = MEvnevia.HsParO
                    MiBool = InsGral2("evnevia.horariomategrupos", "AnioLec,IdC,IdM,AnioAca,Grupo,Par,Horas", "" & MEvnevia.AnioLec & "," & MEvnevia.IdC & "," & MEvnevia.IdM & "," & MEvnevia.AnioAca & "," & xGrupo & ",'" & MEvnevia.Par2 & "'," & Horas & "")
                End If
            Next
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads this subject's timetable rows for editing. Every editable cell is written back by
    ''' DGHorarios_CellEndEdit, keyed by the hidden Idhor.
    ''' </summary>
    Private Sub PresentaHorarios()
        Try
            With DGHorarios
                ' Shown before its columns are set up: Mono makes them anew when a grid is first shown.
                .Visible = True
                .DataSource = Nothing
                ' Removing every column makes each call start from the bound columns alone. The
                ' combo columns added below are then not stacked on the ones from a previous
                ' subject.
                While .Columns.Count > 0
                    .Columns.RemoveAt(0)
                End While
                .DataSource = Populate("SELECT Idhor, Grupo, Par, IdPaC, ProfeAC, IdPR, ProfeR, DiaTx, HoraTx, Horas, SedeTeoricos FROM evnevia.horariomategrupos WHERE AnioLec = " & MEvnevia.AnioLec & " AND IdC = " & MEvnevia.IdC & " AND IdM = " & MEvnevia.IdM & " ORDER BY Grupo, Par")
                'Columnas con ComboBox
                ' The teacher combos hold the name, as the day and hour combos hold theirs: Mono's combo cell
                ' shows its value as it is and keeps the picked text as the value (an IdP value would show as
                ' a number and refuse a name). CellEndEdit stores the IdP beside it.
                AddComboBoxColumns(DGHorarios, "ProfeAC", "Profesor", "Profesor", "evnevia.profesores", "Profesor")
                AddComboBoxColumns(DGHorarios, "ProfeR", "Profesor", "Profesor", "evnevia.profesores", "Profesor")
                AddComboBoxColumns(DGHorarios, "DiaTx", "Dias", "Dias", "evnevia.dias", "Iddia")
                AddComboBoxColumns(DGHorarios, "HoraTx", "Horas", "Horas", "evnevia.horas", "Idhor")
                ' The settings below refer to columns named "Selec " plus a bound column name,
                ' which come from the combo calls above. The bound text columns are hidden, and
                ' the user picks in the combo columns.
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .ReadOnly = False
                ' Grupo and Par identify the rows that Integridad keeps per group, so they cannot
                ' be edited here.
                .Columns("Grupo").ReadOnly = True
                .Columns("Par").ReadOnly = True
                ' Idhor is hidden but must stay in the query, because CellEndEdit uses it as the
                ' row key for every update.
                .Columns("Idhor").Visible = False
                .Columns("IdPaC").Visible = False
                .Columns("IdPR").Visible = False
                .Columns("Grupo").Width = 50
                .Columns("Par").Width = 70
                .Columns("ProfeAC").Visible = False
                .Columns("Selec ProfeAC").Width = 150
                .Columns("Selec ProfeAC").HeaderText = "Profesor a Cargo"
                .Columns("ProfeR").Visible = False
                .Columns("Selec ProfeR").Width = 120
                .Columns("Selec ProfeR").HeaderText = "Profesor Reemplazado"
                .Columns("DiaTx").Visible = False
                .Columns("Selec DiaTx").Width = 70
                .Columns("Selec DiaTx").HeaderText = "Seleccione Día"
                .Columns("HoraTx").Visible = False
                .Columns("Selec HoraTx").Width = 60
                .Columns("Selec HoraTx").HeaderText = "Seleccione Hora"
                .Columns("Horas").Width = 40
                .Columns("SedeTeoricos").Width = 100
                .Columns("Grupo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("Horas").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("SedeTeoricos").HeaderText = "Sede Teóricos"
                .Columns("Horas").HeaderText = "Hs"
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a value fit inside a single-quoted MySQL literal by doubling backslashes and quotes;
    ''' for example, a'b becomes a''b and a\b becomes a\\b. Nothing or DBNull turns into an empty
    ''' string, so a cleared cell is stored as '' rather than NULL.
    ''' </summary>
    Private Function TextoSql(ByVal Valor As Object) As String
        Return Convert.ToString(Valor).Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes the number with the invariant culture, so 2.5 stays "2.5" even where the system uses
    ''' a decimal comma that would split the SQL. A blank or non-numeric cell throws, and
    ''' CellEndEdit's Catch reports it with nothing saved.
    ''' </summary>
    Private Function NumeroSql(ByVal Valor As Object) As String
        Return Convert.ToDecimal(Valor).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Saves each edit to the database as soon as the cell is left. It reads the value through
    ''' CurrentCell and the key through CurrentRow, which at this point are the edited cell and its
    ''' row. Columns not listed here are not saved.
    ''' </summary>
    Private Sub DGHorarios_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGHorarios.CellEndEdit
        Try
            Dim DG As DataGridView = DGHorarios
            Select Case DG.Columns(e.ColumnIndex).Name
                Case "Selec ProfeAC", "Selec ProfeR"
                    ' For the teacher combos, Value is the name. The teacher's IdP is stored too (IdPaC or
                    ' IdPR), taken from profesores by that name.
                    ConectarMy()
                    ' The id column follows the edited combo, while the name goes to the combo's
                    ' DataPropertyName. If two teachers share a name, LIMIT 1 takes one of them;
                    ' if none match, the id becomes NULL and the name is still saved.
                    Dim Cmd As New MySql.Data.MySqlClient.MySqlCommand("UPDATE evnevia.horariomategrupos SET " & If(DG.Columns(e.ColumnIndex).Name = "Selec ProfeAC", "IdPaC", "IdPR") & "=(SELECT IdP FROM evnevia.profesores WHERE Profesor=@Profe LIMIT 1), " & DG.Columns(e.ColumnIndex).DataPropertyName & "=@Profe WHERE Idhor=@Idhor", CxEvnevia)
                    Cmd.Parameters.AddWithValue("@Profe", DG.CurrentCell.Value)
                    ' Both values go in as parameters, so a name with quotes needs no escaping
                    ' here. The other cases build their text with TextoSql instead.
                    Cmd.Parameters.AddWithValue("@Idhor", DG.CurrentRow.Cells("Idhor").Value)
                    Cmd.ExecuteNonQuery()

                Case "Selec DiaTx"
                    ' Day and hour are stored as the picked text.
                    MiBool = UpWGral("evnevia.horariomategrupos", "DiaTx='" & TextoSql(DG.CurrentCell.Value) & "'", "WHERE Idhor=" & DG.CurrentRow.Cells("Idhor").Value & "")

                Case "Selec HoraTx"
                    MiBool = UpWGral("evnevia.horariomategrupos", "HoraTx='" & TextoSql(DG.CurrentCell.Value) & "'", "WHERE Idhor=" & DG.CurrentRow.Cells("Idhor").Value & "")

                Case "Horas"
                    MiBool = UpWGral("evnevia.horariomategrupos", "Horas=" & NumeroSql(DG.CurrentCell.Value) & "", "WHERE Idhor=" & DG.CurrentRow.Cells("Idhor").Value & "")
                Case "SedeTeoricos"
                    MiBool = UpWGral("evnevia.horariomategrupos", "SedeTeoricos='" & TextoSql(DG.CurrentCell.Value) & "'", "WHERE Idhor=" & DG.CurrentRow.Cells("Idhor").Value & "")
            End Select
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Handling this event keeps the grid's default error dialog from appearing. Combo and
    ''' MySqlDateTime columns get no message, with Cancel set to False. Integer columns tell the
    ''' user that a whole number was expected, and other column types pass silently.
    ''' </summary>
    Private Sub DGHorarios_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGHorarios.DataError
        Try
            Dim DG As DataGridView = DGHorarios
            If Not IsDBNull(e.Exception.ToString) Then
                If DG.Columns.Item(e.ColumnIndex).GetType.Name.ToString = "DataGridViewComboBoxColumn" Then
                    e.Cancel = False
                ElseIf DG.Columns.Item(e.ColumnIndex).ValueType.Name = "MySqlDateTime" Then
                    e.Cancel = False
                ElseIf DG.Columns.Item(e.ColumnIndex).ValueType.Name = "Long" Or DG.Columns.Item(e.ColumnIndex).ValueType.Name = "Int16" Or DG.Columns.Item(e.ColumnIndex).ValueType.Name = "Int32" Or DG.Columns.Item(e.ColumnIndex).ValueType.Name = "Int64" Or DG.Columns.Item(e.ColumnIndex).ValueType.Name = "Integer" Then
                    Menbox("Se eperaba un número entero en " & DG.Columns.Item(e.ColumnIndex).Name & "")
                End If
            End If
        Catch ex As Exception
            Menbox(ex.Message)
            Exit Sub
        End Try
    End Sub
End Class
