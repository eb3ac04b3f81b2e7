''' <summary>
''' Shows, for a career picked from those scheduled this year, how many students reenrolled in each
''' subject as regular or free, and sums them up per academic year with maximum, minimum, average
''' and number of divisions. Picking a career sets the shared IdC and calls ArmaInscriptosXMateria.
''' That method fills the subject grid from materias and reinscripcionanual, then builds one
''' division row per year, seeding missing divisiones rows for this year from last year's. Picking a
''' subject stores IdM and AnioAca and loads its group count into TxGrupos, which is saved to
''' materias when the box loses focus. Editing a division count saves it straight to divisiones.
''' </summary>
Public Class FDivisionesAnual

    Private Sub FDivisionesAnual_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            ' NoJodas stays True until setup ends, so binding the career list below does not fire
            ' CBCarreras_SelectedValueChanged and build grids for a career nobody picked.
            NoJodas = True
            LBAnioLectivo.Text = CStr(Year(Today))
            ArmaCarreras()
            DGInscritosXMateria.Visible = False
            DGDivisiones.Visible = False
            LBMateria.Text = "..."
            With TableLayoutPanel1
                .RowStyles(3).Height = 0
            End With
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ArmaCarreras()
        Try
            With Me.CBCarreras
                .DataSource = Nothing
                ' Only careers with a secuenciacarga row for the current calendar year are listed;
                ' the LEFT JOIN keeps a career whose carreras row is missing, with an empty name.
                ' With no rows the combo gets no data source and stays empty.
                Dim DT As DataTable = Populate("SELECT secuenciacarga.IdC, carreras.DenomInter FROM evnevia.secuenciacarga LEFT JOIN evnevia.carreras ON carreras.IdC = secuenciacarga.IdC WHERE secuenciacarga.Anio = " & Year(Today) & " ORDER BY carreras.DenomInter")
                If DT.Rows.Count > 0 Then
                    .DataSource = DT
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(Me.CBCarreras)
                    .Text = ""
                    ' The drop-down opens twice as wide as the box so long career names fit.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub CBCarreras_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            If NoJodas Then Exit Sub
            With CBCarreras
                ' IdC, IdM and AnioAca are shared by the whole form: every query and update below
                ' filters on the values set here and in the subject grid's selection handler.
                IdC = CLng(.SelectedValue)
                Carrera = .Text
                LBCarrera.Text = Carrera
                ' TxQAnios sets how many year rows ArmaInscriptosXMateria builds, so it has to be
                ' filled before that call.
                TxQAnios.Text = SelectValorMy("qanios", "SELECT AniosAca FROM evnevia.carreras WHERE IdC=" & IdC & "")
                TxQMaterias.Text = SelectValorMy("qmate", "SELECT QMate FROM evnevia.carreras WHERE IdC=" & IdC & "")
                ArmaInscriptosXMateria()
                ' Reset after the rebuild, because rebinding the subject grid can raise its
                ' SelectionChanged handler, which writes a subject name into this label.
                LBMateria.Text = "..."
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ArmaInscriptosXMateria()
        Try
            Cursor = Cursors.WaitCursor
            DGInscritosXMateria.Visible = False
            DGDivisiones.Visible = False
            Dim AnioAnt As Integer = 0
            ' Per-year tallies indexed by AnioAca, with slots 0 to 5: subject count, highest and
            ' lowest total, sum of totals and division count. Years 1 to 5 fit; a larger year
            ' number throws and ends in the Catch.
            Dim QYear(5) As Integer
            Dim TotMaxXAño(5) As Integer
            Dim TotMinXAño(5) As Integer
            Dim TotAlus(5) As Integer
            Dim EnYear(5) As Integer
            With DGInscritosXMateria
                .Visible = False
                .DataSource = Nothing
                ' Regulares, Libres and Total start as 0 from the query, so a subject with no
                ' reenrollments keeps 0 after the count loops below.
                .DataSource = Populate("SELECT materias.IdM, materias.AnioAca, materias.Nombre, materias.MateXGrupos, materias.Grupos, 0 AS Regulares, 0 AS Libres, 0 AS Total FROM evnevia.materias WHERE materias.IdC = " & IdC & " ORDER BY materias.Ordenador")
                If .Rows.Count > 0 Then
                    ' Shown before its columns are set up: Mono makes them anew when a grid is first shown.
                    .Visible = True
                    .Columns("IdM").Visible = False
                    .Columns("MateXGrupos").Visible = False
                    .Columns("Grupos").Visible = False
                    .Columns("AnioAca").HeaderText = "Año"
                    .Columns("Nombre").HeaderText = "Materia"
                    .Columns("Regulares").HeaderText = "Regulares"
                    .Columns("Libres").HeaderText = "Libres"
                    .Columns("Total").HeaderText = "Total"
                    .Columns("AnioAca").Width = 40
                    .Columns("Nombre").Width = 250
                    .Columns("Regulares").Width = 60
                    .Columns("Libres").Width = 60
                    .Columns("Total").Width = 60
                    .Columns("AnioAca").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Regulares").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Libres").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    LB1.Text = CStr(.Rows.Count)
                End If
                ' Regular counts per subject come back into the shared GDataSet table xxx. Each
                ' count is written into the grid row with the same IdM, and a count whose subject
                ' is not in the grid is dropped.
                MiBool = SelectSinGridMy("xxx", "SELECT IdM, COUNT(IdR) AS QIdR FROM evnevia.reinscripcionanual WHERE IdC = " & IdC & " AND AnioLec = " & CLng(LBAnioLectivo.Text) & " AND Condicion = 'Regular' GROUP BY IdM")
                For Each MiData As DataRow In GDataSet.Tables("xxx").Rows
                    For n As Long = 0 To .Rows.Count - 1
                        If MiData("IdM") = .Rows(n).Cells("IdM").Value Then
                            .Rows(n).Cells("Regulares").Value = MiData("QIdR")
                            Exit For
                        End If
                    Next
                Next
                ' Same matching for free students, read from the table LLL.
                MiBool = SelectSinGridMy("LLL", "SELECT IdM, COUNT(IdR) AS QIdL FROM evnevia.reinscripcionanual WHERE IdC = " & IdC & " AND AnioLec = " & CLng(LBAnioLectivo.Text) & " AND Condicion = 'Libre' GROUP BY IdM")
                For Each MiData As DataRow In GDataSet.Tables("LLL").Rows
                    For n As Long = 0 To .Rows.Count - 1
                        If MiData("IdM") = .Rows(n).Cells("IdM").Value Then
                            .Rows(n).Cells("Libres").Value = MiData("QIdL")
                            Exit For
                        End If
                    Next
                Next
                ' Example: year 1 subjects with totals 12, 8 and 10 give QYear 3, TotAlus 30,
                ' maximum 12, minimum 8 and an average of 10.
                For n As Long = 0 To .Rows.Count - 1
                    .Rows(n).Cells("Total").Value = .Rows(n).Cells("Regulares").Value + .Rows(n).Cells("Libres").Value
                    ' When the year differs from the previous row's, the minimum starts at 999 so
                    ' the first total replaces it. A year with no subjects never gets this, so its
                    ' maximum and minimum both show 0.
                    If .Rows(n).Cells("AnioAca").Value <> AnioAnt Then AnioAnt = CInt(.Rows(n).Cells("AnioAca").Value) : TotMinXAño(AnioAnt) = 999
                    QYear(AnioAnt) += 1 : TotAlus(AnioAnt) += .Rows(n).Cells("Total").Value
                    If TotMaxXAño(AnioAnt) < .Rows(n).Cells("Total").Value Then TotMaxXAño(AnioAnt) = .Rows(n).Cells("Total").Value
                    If TotMinXAño(AnioAnt) > .Rows(n).Cells("Total").Value Then TotMinXAño(AnioAnt) = .Rows(n).Cells("Total").Value
                Next
            End With
            With DGDivisiones
                ' Rows are removed one at a time to empty the grid before each rebuild.
                Do While .Rows.Count > 0 : .Rows.RemoveAt(0) : Loop
                Dim SumaDiv1 As Integer = 0
                Dim SumaDiv2 As Integer = 0
                Dim SumaAlu1 As Integer = 0
                Dim SumaAlu2 As Integer = 0
                Dim QAnios As Integer = 0
                ' One row per academic year of the career, from 1 up to the count read from
                ' carreras.
                For n As Integer = 1 To CInt(TxQAnios.Text)
                    .Rows.Add(1)
                    .Rows(.Rows.Count - 1).Cells("cAnioAca").Value = n
                    .Rows(.Rows.Count - 1).Cells("cMaximo").Value = TotMaxXAño(n)
                    .Rows(.Rows.Count - 1).Cells("cMinimo").Value = TotMinXAño(n)
                    ' The integer "/" gives a Double, which CInt rounds to even: 10 students over
                    ' 4 subjects is 2.5, shown as 2. A year with no subjects shows 0.
                    .Rows(.Rows.Count - 1).Cells("cPromedio").Value = If(QYear(n) = 0, 0, CInt(TotAlus(n) / QYear(n)))
                    ' Division count for this career and year in the current school year; the code
                    ' treats the result "Nulo" as no row found.
                    MiBox = SelectValorMy("xDiv", "SELECT Divisiones FROM evnevia.divisiones WHERE IdC= " & IdC & " AND AnioAca=" & n & " AND AnioLec = " & Year(Today) & "")
                    If MiBox = "Nulo" Then
                        ' With no row for this year, last year's count is looked up and copied
                        ' forward, so a career keeps its divisions from one year to the next.
                        MiBox = SelectValorMy("xDiv", "SELECT Divisiones FROM evnevia.divisiones WHERE IdC= " & IdC & " AND AnioAca=" & n & " AND AnioLec = " & Year(Today) - 1 & "")
                        If MiBox = "Nulo" Then
                            ' With no row in either year, one division is assumed and a row is
                            ' inserted with only A set.
                            EnYear(n) = 1
                            MiBool = InsGral("evnevia.divisiones", "IdC,AnioAca,Divisiones,A,B,C,D,E,AnioLec", "" & IdC & "," & n & ",1,1,0,0,0,0," & Year(Today) & "")
                        Else
                            ' The text result is converted to Integer here. Flags A to E mark the
                            ' first N divisions as in use: a count of 3 inserts A, B, C = 1 and D,
                            ' E = 0. A count outside 1 to 5 is shown but inserts nothing, so the
                            ' next build looks at last year again.
                            EnYear(n) = MiBox
                            If EnYear(n) = 1 Then
                                MiBool = InsGral("evnevia.divisiones", "IdC,AnioAca,Divisiones,A,B,C,D,E,AnioLec", "" & IdC & "," & n & "," & EnYear(n) & ",1,0,0,0,0," & Year(Today) & "")
                            ElseIf EnYear(n) = 2 Then
                                MiBool = InsGral("evnevia.divisiones", "IdC,AnioAca,Divisiones,A,B,C,D,E,AnioLec", "" & IdC & "," & n & "," & EnYear(n) & ",1,1,0,0,0," & Year(Today) & "")
                            ElseIf EnYear(n) = 3 Then
                                MiBool = InsGral("evnevia.divisiones", "IdC,AnioAca,Divisiones,A,B,C,D,E,AnioLec", "" & IdC & "," & n & "," & EnYear(n) & ",1,1,1,0,0," & Year(Today) & "")
                            ElseIf EnYear(n) = 4 Then
                                MiBool = InsGral("evnevia.divisiones", "IdC,AnioAca,Divisiones,A,B,C,D,E,AnioLec", "" & IdC & "," & n & "," & EnYear(n) & ",1,1,1,1,0," & Year(Today) & "")
                            ElseIf EnYear(n) = 5 Then
                                MiBool = InsGral("evnevia.divisiones", "IdC,AnioAca,Divisiones,A,B,C,D,E,AnioLec", "" & IdC & "," & n & "," & EnYear(n) & ",1,1,1,1,1," & Year(Today) & "")
                            End If
                        End If
                    Else
                        EnYear(n) = MiBox
                    End If
                    .Rows(.Rows.Count - 1).Cells("cDivisiones").Value = EnYear(n)
                Next
                .Visible = True
            End With
            ' Set again at the end so the key column stays hidden after both grids have been
            ' shown.
            DGInscritosXMateria.Columns("IdM").Visible = False
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
    Private Sub DGInscritosXMateria_SelectionChanged(sender As Object, e As EventArgs) Handles DGInscritosXMateria.SelectionChanged
        Try
            If NoJodas Then Exit Sub
            With DGInscritosXMateria
                ' CurrentRow is Nothing when the grid has no rows or no current cell.
                If IsNothing(.CurrentRow) Then Exit Sub
                IdM = CLng(.Rows(.CurrentRow.Index).Cells("IdM").Value)
                LBMateria.Text = .Rows(.CurrentRow.Index).Cells("Nombre").Value
                AnioAca = CInt(.Rows(.CurrentRow.Index).Cells("AnioAca").Value)
                Me.CHMateriaXGRUPOS.Checked = CBool(.Rows(.CurrentRow.Index).Cells("MateXGrupos").Value)
                ' TxGrupos is filled with NoJodas raised so handlers that check the flag ignore
                ' this change made by code.
                NoJodas = True
                TxGrupos.Text = CStr(.Rows(.CurrentRow.Index).Cells("Grupos").Value)
                NoJodas = False
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxGrupos_KeyDown(sender As Object, e As KeyEventArgs) Handles TxGrupos.KeyDown
        Try
            ' Enter is swallowed and focus moves to the grid, which makes TxGrupos lose focus and
            ' so runs TxGrupos_Validated to save the value.
            If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : DGInscritosXMateria.Focus()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxGrupos_Validated(sender As Object, e As EventArgs) Handles TxGrupos.Validated
        Try
            ' This runs on every focus loss, even when the text did not change. An empty box (no
            ' subject picked yet) saves nothing; other text that is not numeric makes CInt throw.
            If TxGrupos.Text = "" Then Exit Sub
            ' Saves to the subject last selected in the grid, through the shared IdM.
            MiBool = UpWGral("evnevia.materias", "Grupos= " & CInt(TxGrupos.Text) & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            With DGInscritosXMateria
                ' The hidden Grupos cell is updated too, so selecting the row again shows the
                ' saved value without a reload.
                For n As Integer = 0 To .Rows.Count - 1
                    If .Rows(n).Cells("IdM").Value = IdM Then
                        .Rows(n).Cells("Grupos").Value = CInt(TxGrupos.Text)
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DGDivisiones_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGDivisiones.CellEndEdit
        Try
            With DGDivisiones
                ' Only the division count column is written back; edits to other columns are not
                ' saved.
                If .Columns(e.ColumnIndex).Name = "cDivisiones" Then
                    ' The row is found by career, the school year in LBAnioLectivo and the row's
                    ' academic year, matching the row ArmaInscriptosXMateria read or inserted for
                    ' the current year. Text that is not a number makes CInt throw and the message
                    ' is shown.
                    MiBool = UpWGral("evnevia.divisiones", "Divisiones=" & CInt(.CurrentCell.Value) & "", "WHERE IdC=" & IdC & " AND AnioLec=" & CInt(LBAnioLectivo.Text) & " AND AnioAca = " & CInt(.Rows(e.RowIndex).Cells("cAnioAca").Value) & "")
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBCarreras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBCarreras.SelectedIndexChanged

    End Sub
End Class
