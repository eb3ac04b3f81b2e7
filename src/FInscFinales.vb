' Lets the user choose a career and one of its subjects, then shows that subject's yearly
' timetable and the students whose notas rows have Situacion 5, with one grid pair per division
' (A, B, C). On load the career combo is filled. Picking a career sets IdC and rebuilds the
' subject combo. Picking a subject sets IdM and looks up AnioAca, group count and Divisiones.
' BtnManualNoVa_Click then sizes the layout columns and calls PresentaHorarios and MuestraCursos
' in that order. The module-level flag MGral.NoJodas is set while combos are rebound so that their
' SelectedValueChanged handlers return early instead of reading half-built selections.
Partial Public Class FInscFinales
    Inherits System.Windows.Forms.Form

    Private WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Runs with MGral.NoJodas raised so that binding data to the combos does not trigger the
    ''' selection handlers. It leaves the form with no subject list, the print button disabled, the
    ''' schedule grids hidden and only the first layout column visible.
    ''' </summary>
    Private Sub FInscFinales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            MGral.NoJodas = True
            ' Gives the fifth layout row (index 4) zero height, hiding whatever it holds.
            TableLayoutPanel1.RowStyles(4).Height = 0
            DGHorA.Visible = False
            DGHorB.Visible = False
            DGHorCx.Visible = False
            ' Shows the current calendar year, the same year ArmaCarreras filters on.
            LBAnioLectivo.Text = Year(Today)
            LBMesa.Text = MesaFinalTx
            ArmaCarreras()
            ' With IdC at 0, ArmaMaterias clears the subject combo and returns, so no subjects are
            ' listed until a career is chosen.
            IdC = 0
            ArmaMaterias()
            CBMaterias.Text = "Materias"
            BtnImprimirActaVolante.Enabled = False
            With TableLayoutPanel1
                ' All width goes to column 0, the same widths BtnManualNoVa_Click sets for a
                ' single division.
                .ColumnStyles(0).Width = 100
                .ColumnStyles(1).Width = 0
                .ColumnStyles(2).Width = 0
            End With
            ' Lowered only on the success path; the catch below shows the message without
            ' resetting it.
            MGral.NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the career combo to careers that have a secuenciacarga row for the current calendar
    ''' year, sorted by DenomInter. The LEFT JOIN keeps a secuenciacarga row even when no career
    ''' matches, and that entry then shows a null name. An empty result leaves DataSource as
    ''' Nothing, so the combo stays empty.
    ''' </summary>
    Private Sub ArmaCarreras()
        Try
            With CBCarreras
                ' Unbinds first so that a rebuild never shows stale items when the query returns
                ' no rows.
                .DataSource = Nothing
                Dim dt As DataTable = Populate("SELECT secuenciacarga.IdC, carreras.DenomInter " &
                                               "FROM evnevia.secuenciacarga " &
                                               "LEFT JOIN evnevia.carreras ON carreras.IdC = secuenciacarga.IdC " &
                                               "WHERE secuenciacarga.Anio = " & Year(Today) & " " &
                                               "ORDER BY carreras.DenomInter")
                If dt.Rows.Count > 0 Then
                    .DataSource = dt
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' Widens only the drop-down list to twice the combo's width so long names fit,
                    ' without changing the form layout.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebinds the subject combo to the materias of the career in IdC, sorted by Ordenador. It
    ''' raises MGral.NoJodas itself and lowers it on every exit, including the early exit and the
    ''' catch. The flag is therefore always False on return, whatever its value before the call.
    ''' </summary>
    Private Sub ArmaMaterias()
        Try
            With CBMaterias
                MGral.NoJodas = True
                .DataSource = Nothing
                ' IdC 0 means no career has been chosen. The combo stays unbound and empty.
                If IdC = 0 Then
                    MGral.NoJodas = False
                    Exit Sub
                End If
                Dim dt As DataTable = Populate("SELECT IdM, Nombre FROM evnevia.materias " &
                                               "WHERE IdC = " & IdC & " ORDER BY Ordenador")
                If dt.Rows.Count > 0 Then
                    .DataSource = dt
                    .ValueMember = "IdM"
                    .DisplayMember = "Nombre"
                    LimpiaCombo(CBMaterias)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
                MGral.NoJodas = False
            End With
        Catch ex As Exception
            MGral.NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Ignored while MGral.NoJodas is set. Otherwise it records the chosen career, clears IdM and
    ''' disables printing, because any earlier subject no longer belongs to this career. It then
    ''' reloads the subject list.
    ''' </summary>
    Private Sub CBCarreras_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            If MGral.NoJodas Then Exit Sub
            With CBCarreras
                IdC = .SelectedValue
                Carrera = .Text
                BtnImprimirActaVolante.Enabled = False
                ' Cleared before ArmaMaterias, so BtnManualNoVa_Click exits early until a subject
                ' of the new career is picked.
                IdM = 0
                ArmaMaterias()
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored while MGral.NoJodas is set. Otherwise it runs three single-value lookups for the
    ''' chosen subject, fills the three text boxes and enables printing.
    ''' </summary>
    Private Sub CBMaterias_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBMaterias.SelectedValueChanged
        Try
            If MGral.NoJodas Then Exit Sub
            With CBMaterias
                IdM = .SelectedValue
                Materia = .Text
                ' Must run before the Divisiones lookup, which filters on AnioAca together with
                ' IdC and AnioLec.
                AnioAca = SelectValorMy("xAnio", "SELECT AnioAca FROM evnevia.materias WHERE IdM = " & IdM & "")
                TxAnioAca.Text = AnioAca
                TxGrupos.Text = SelectValorMy("xg", "SELECT Grupos FROM evnevia.materias WHERE IdM = " & IdM & "")
                ' Divisiones drives how many timetable and student grids PresentaHorarios and
                ' MuestraCursos fill, for example 2 gives divisions A and B.
                Divisiones = SelectValorMy("xDiv", "SELECT Divisiones FROM evnevia.divisiones WHERE IdC = " & IdC & " AND AnioAca = " & AnioAca & " AND AnioLec = " & AnioLec & "")
                TxDivisiones.Text = Divisiones
                BtnImprimirActaVolante.Enabled = True
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' Exits if no subject is chosen or the division text is not numeric. It then resets the
    ''' labels, hides the timetable grids and splits the layout width by the division count, before
    ''' reloading timetables and student lists.
    ''' </summary>
    Private Sub BtnManualNoVa_Click(sender As Object, e As EventArgs)

        Try
            If IdM = 0 Then Exit Sub
            If Not IsNumeric(TxDivisiones.Text) Then
                Menbox("Error en cantidad de divisiones o falta de selección adecuada.")
                Exit Sub
            End If
            ' Resets the labels to their bare prefix, so a division that is not reloaded shows no
            ' old count.
            LBDivA.Text = "Div. A: "
            LBDivB.Text = "Div. B: "
            LBDivC.Text = "Div. C: "
            DGHorA.Visible = False
            DGHorB.Visible = False
            DGHorCx.Visible = False
            With TableLayoutPanel1
                ' The count minus one picks the case, so "3" gives case 2 (34/33/33, summing to
                ' 100). Counts outside 1 to 3 match no case and keep the previous widths. The
                ' layout follows the text box, while the grids follow the Divisiones variable.
                Select Case CInt(TxDivisiones.Text) - 1
                    Case 0
                        .ColumnStyles(0).Width = 100
                        .ColumnStyles(1).Width = 0
                        .ColumnStyles(2).Width = 0
                    Case 1
                        .ColumnStyles(0).Width = 50
                        .ColumnStyles(1).Width = 50
                        .ColumnStyles(2).Width = 0
                    Case 2
                        .ColumnStyles(0).Width = 34
                        .ColumnStyles(1).Width = 33
                        .ColumnStyles(2).Width = 33
                End Select
            End With
            ' Timetables first, then student lists. MuestraCursos is the step that re-enables
            ' printing when it finishes.
            PresentaHorarios()
            MuestraCursos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' For each division up to Divisiones it empties the grid and queries horarioanual rows for
    ''' AnioLec, IdC, IdM and that division letter, ordered by Grupo. It copies each row cell by
    ''' cell into the grid and then shows it. Division A is always loaded and shown, even when
    ''' Divisiones is 0.
    ''' </summary>
    Private Sub PresentaHorarios()
        Try
            With DGHorA
                ' Removes rows one at a time from the front until the grid is empty.
                While .Rows.Count > 0 : .Rows.RemoveAt(0) : End While
                ' The query result is stored under the name "HorA", and the loop below reads the
                ' GDataSet table of that same name.
                MiBool = SelectSinGridMy("HorA", "SELECT Idhor, Grupo, ProfeACargo, Dia, Hora, Horas " &
                                                 "FROM evnevia.horarioanual " &
                                                 "WHERE AnioLec = " & AnioLec & " AND " &
                                                 "IdC = " & IdC & " AND " &
                                                 "IdM = " & IdM & " AND " &
                                                 "Division = 'A' " &
                                                 "ORDER BY Grupo")
                For Each row As DataRow In GDataSet.Tables("HorA").Rows
                    ' Adds one row, which then sits at index Rows.Count - 1, the index the
                    ' following lines write to.
                    .Rows.Add(1)
                    .Rows(.Rows.Count - 1).Cells("cIdhorA").Value = row.Item("Idhor")
                    .Rows(.Rows.Count - 1).Cells("cGrupoA").Value = row.Item("Grupo")
                    .Rows(.Rows.Count - 1).Cells("cProfeA").Value = row.Item("ProfeACargo")
                    .Rows(.Rows.Count - 1).Cells("cDiaA").Value = row.Item("Dia")
                    ' The Hora value is passed to Hora5 as a string rather than copied raw into
                    ' the cell.
                    .Rows(.Rows.Count - 1).Cells("cHoraA").Value = Hora5(row.Item("Hora").ToString)
                    .Rows(.Rows.Count - 1).Cells("cHsA").Value = row.Item("Horas")
                Next
                DGHorA.Visible = True
            End With
            ' Division B is loaded only for two or more divisions, and division C below only for
            ' three or more.
            If Divisiones > 1 Then
                With DGHorB
                    While .Rows.Count > 0 : .Rows.RemoveAt(0) : End While
                    MiBool = SelectSinGridMy("HorB", "SELECT Idhor, Grupo, ProfeACargo, Dia, Hora, Horas " &
                                                     "FROM evnevia.horarioanual " &
                                                     "WHERE AnioLec = " & AnioLec & " AND " &
                                                     "IdC = " & IdC & " AND " &
                                                     "IdM = " & IdM & " AND " &
                                                     "Division = 'B' " &
                                                     "ORDER BY Grupo")
                    For Each row As DataRow In GDataSet.Tables("HorB").Rows
                        .Rows.Add(1)
                        .Rows(.Rows.Count - 1).Cells("cIdhorB").Value = row.Item("Idhor")
                        .Rows(.Rows.Count - 1).Cells("cGrupoB").Value = row.Item("Grupo")
                        .Rows(.Rows.Count - 1).Cells("cProfeB").Value = row.Item("ProfeACargo")
                        .Rows(.Rows.Count - 1).Cells("cDiaB").Value = row.Item("Dia")
                        .Rows(.Rows.Count - 1).Cells("cHoraB").Value = Hora5(row.Item("Hora").ToString)
                        .Rows(.Rows.Count - 1).Cells("cHsB").Value = row.Item("Horas")
                    Next
                    DGHorB.Visible = True
                End With
            End If
            If Divisiones > 2 Then
                With DGHorCx
                    While .Rows.Count > 0 : .Rows.RemoveAt(0) : End While
                    MiBool = SelectSinGridMy("HorC", "SELECT Idhor, Grupo, ProfeACargo, Dia, Hora, Horas " &
                                                     "FROM evnevia.horarioanual " &
                                                     "WHERE AnioLec = " & AnioLec & " AND " &
                                                     "IdC = " & IdC & " AND " &
                                                     "IdM = " & IdM & " AND " &
                                                     "Division = 'C' " &
                                                     "ORDER BY Grupo")
                    For Each row As DataRow In GDataSet.Tables("HorC").Rows
                        .Rows.Add(1)
                        ' The grid for division C uses column names ending in Cx, not C.
                        .Rows(.Rows.Count - 1).Cells("cIdhorCx").Value = row.Item("Idhor")
                        .Rows(.Rows.Count - 1).Cells("cGrupoCx").Value = row.Item("Grupo")
                        .Rows(.Rows.Count - 1).Cells("cProfeCx").Value = row.Item("ProfeACargo")
                        .Rows(.Rows.Count - 1).Cells("cDiaCx").Value = row.Item("Dia")
                        .Rows(.Rows.Count - 1).Cells("cHoraCx").Value = Hora5(row.Item("Hora").ToString)
                        .Rows(.Rows.Count - 1).Cells("cHsCx").Value = row.Item("Horas")
                    Next
                    DGHorCx.Visible = True
                End With
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides and unbinds all three student grids, then returns if Divisiones is 0, leaving them
    ''' hidden and the print button unchanged. Otherwise each division up to Divisiones is bound to
    ''' notas rows with Situacion 5 for IdC, IdM and that division letter, sorted by student name.
    ''' Unlike the timetable queries, these do not filter on AnioLec. The LEFT JOIN on LegajoNro
    ''' keeps a notas row that has no alumnos match, with empty student fields.
    ''' </summary>
    Private Sub MuestraCursos()
        Try
            DGDiviA.Visible = False
            DGDiviA.DataSource = Nothing
            DGDiviB.Visible = False
            DGDiviB.DataSource = Nothing
            DGDiviC.Visible = False
            DGDiviC.DataSource = Nothing
            Dim x As String = ""
            If Divisiones = 0 Then Exit Sub
            With DGDiviA
                .DataSource = Populate("SELECT alumnos.ApyNom, alumnos.DNI, alumnos.Cohorte, " &
                                                        "notas.AnioCursada, notas.Division, notas.IdCursante, notas.LegajoNro " &
                                                         "FROM evnevia.notas " &
                                                         "LEFT JOIN evnevia.alumnos ON notas.LegajoNro = alumnos.LegajoNro " &
                                                         "WHERE notas.Situacion = 5 AND " &
                                                         "notas.IdC = " & IdC & " AND " &
                                                         "notas.IdM = " & IdM & " AND " &
                                                         "notas.Division = 'A' " &
                                                         "ORDER BY alumnos.ApyNom")
                ' Columns are hidden, renamed and sized only when rows came back. The two
                ' identifier columns stay bound but out of sight.
                If .Rows.Count > 0 Then
                    .Columns("IdCursante").Visible = False
                    .Columns("LegajoNro").Visible = False
                    .Columns("ApyNom").HeaderText = "Alumno/a"
                    .Columns("AnioCursada").HeaderText = "Cursada"
                    .Columns("Division").HeaderText = "Div"
                    .Columns("ApyNom").Width = 150
                    .Columns("DNI").Width = 70
                    .Columns("Cohorte").Width = 50
                    .Columns("AnioCursada").Width = 50
                    .Columns("Division").Width = 30
                    .Columns("Cohorte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Division").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
                ' The label shows the bound row count, for example 12 students gives "Div. A: 12".
                LBDivA.Text = "Div. A: " & .Rows.Count & ""
                .Visible = True
            End With
            ' Same query and formatting as division A, with the letter 'B'.
            If Divisiones > 1 Then
                With DGDiviB
                    .DataSource = Populate("SELECT alumnos.ApyNom, alumnos.DNI, alumnos.Cohorte, " &
                                                       "notas.AnioCursada, notas.Division, notas.IdCursante, notas.LegajoNro " &
                                                        "FROM evnevia.notas " &
                                                        "LEFT JOIN evnevia.alumnos ON notas.LegajoNro = alumnos.LegajoNro " &
                                                        "WHERE notas.Situacion = 5 AND " &
                                                        "notas.IdC = " & IdC & " AND " &
                                                        "notas.IdM = " & IdM & " AND " &
                                                        "notas.Division = 'B' " &
                                                        "ORDER BY alumnos.ApyNom")
                    If .Rows.Count > 0 Then
                        .Columns("IdCursante").Visible = False
                        .Columns("LegajoNro").Visible = False
                        .Columns("ApyNom").HeaderText = "Alumno/a"
                        .Columns("AnioCursada").HeaderText = "Cursada"
                        .Columns("Division").HeaderText = "Div"
                        .Columns("ApyNom").Width = 150
                        .Columns("DNI").Width = 70
                        .Columns("Cohorte").Width = 50
                        .Columns("AnioCursada").Width = 50
                        .Columns("Division").Width = 30
                        .Columns("Cohorte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns("Division").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                    LBDivB.Text = "Div. B: " & .Rows.Count & ""
                    .Visible = True
                End With
            End If

            ' Same again for 'C', reached only when Divisiones is 3 or more.
            If Divisiones > 2 Then
                With DGDiviC
                    .DataSource = Populate("SELECT alumnos.ApyNom, alumnos.DNI, alumnos.Cohorte, " &
                                                       "notas.AnioCursada, notas.Division, notas.IdCursante, notas.LegajoNro " &
                                                        "FROM evnevia.notas " &
                                                        "LEFT JOIN evnevia.alumnos ON notas.LegajoNro = alumnos.LegajoNro " &
                                                        "WHERE notas.Situacion = 5 AND " &
                                                        "notas.IdC = " & IdC & " AND " &
                                                        "notas.IdM = " & IdM & " AND " &
                                                        "notas.Division = 'C' " &
                                                        "ORDER BY alumnos.ApyNom")
                    If .Rows.Count > 0 Then
                        .Columns("IdCursante").Visible = False
                        .Columns("LegajoNro").Visible = False
                        .Columns("ApyNom").HeaderText = "Alumno/a"
                        .Columns("AnioCursada").HeaderText = "Cursada"
                        .Columns("Division").HeaderText = "Div"
                        .Columns("ApyNom").Width = 150
                        .Columns("DNI").Width = 70
                        .Columns("Cohorte").Width = 50
                        .Columns("AnioCursada").Width = 50
                        .Columns("Division").Width = 30
                        .Columns("Cohorte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns("Division").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                    LBDivC.Text = "Div. C: " & .Rows.Count & ""
                    .Visible = True
                End With
            End If
            ' Reached only when no query or column access threw, so a failure leaves printing
            ' disabled where a selection change had disabled it.
            BtnImprimirActaVolante.Enabled = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows instructions only. It moves no student between divisions and changes no data itself.
    ''' </summary>
    Private Sub BtnCambioDeDivision_Click(sender As Object, e As EventArgs)
        Try
            Menbox("Seleccione el alumno." & vbCr &
                   "Presione Control y sin soltarlo presione 'A' para pasarlo al 'A' o bien 'B' para pasarlo a 'B' o bien 'C' para pasarlo al 'C'." & vbCr & vbCr &
                   "Puede optar por la distribución alfabética que realiza el sistema: por orden alfabético coloca un alumno en cada división, primero los regulares y luego los libres.")
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

End Class
