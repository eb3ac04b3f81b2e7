' Builds, shows and prints the final-exam registration lists of a career. BtnVerLista_Click sizes
' up to three division columns from TxDivisiones, then ListadosEnCondicion fills one grid per
' division from inscripcionfinal joined to notas and alumnos, filtered by the IdC, IdM, AnioLec
' and MesaFinal held in MEvnevia. BtnGenerarActualizar_Click counts the career's rows for that
' year and mesa: with none it runs Generar, a single INSERT ... SELECT, and otherwise
' ActualizarListados, two BackgroundWorker passes. ImprimeInscruipcionManual copies a grid's
' students into an Excel template and prints it. Data moves between these methods through shared
' module fields such as MEvnevia, MGral and MAritmetico, not through parameters.
Imports Microsoft.Office.Interop

Partial Public Class FInscFinales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the InscribeMesas.xlt template with a header, up to two exam dates and one numbered
    ''' row per student of xDG, then prints and closes it. xDG must have columns named ApyNom and
    ''' DNI, or the loop throws and the catch path hands Excel to CierraExcel.
    ''' </summary>
    Private Sub ImprimeInscruipcionManual(ByVal xDiv As String, ByVal XProf As String, ByVal xDG As DataGridView)
        Dim appExcel As Excel.Application = Nothing
        Try

            MEvnevia.Profesor = ""

            ' Late-bound creation through CreateObject, so Excel only has to be installed on the
            ' machine that runs this form.
            appExcel = CreateObject("Excel.Application")
            With appExcel.Application
                .Workbooks.Open(MConexiones.MiUbi & "InscribeMesas.xlt")
                .Range("B1:B1").Value = "Carrera: " & CBCarreras.Text & ""
                .Range("B2:B2").Value = "Materia: " & CBMaterias.Text & ""
                .Range("B3:B3").Value = "Prof. " & XProf & ""
                .Range("D3:D3").Value = "Div.:" & xDiv & ""
                .Range("E3:E3").Value = "Año: " & TxAnioAca.Text & "º"
                ' MiBox is a shared scratch field, cleared before each prompt. InputBox returns an
                ' empty string on Cancel, which IsDate rejects, so a cancelled or mistyped date
                ' leaves D5 blank.
                MGral.MiBox = ""
                MGral.MiBox = InputBox("Ingrese la fecha del 1º Llamado" & Chr(13) & "Formato: DD/MM/YYYY", "1º LLAMADO")
                If IsDate(MGral.MiBox) = True Then
                    ' The leading apostrophe makes Excel keep the formatted date as text instead
                    ' of converting it back to a date value with its own format.
                    .Range("D5:D5").Value = "'" & MFechas.FechaL(MGral.MiBox) & ""
                End If
                MGral.MiBox = ""
                ' Same handling as the first date, but an empty answer is expected here when there
                ' is no second call. E5 is then left as the template has it.
                MGral.MiBox = InputBox("Ingrese la fecha del 2º Llamado" & Chr(13) & "Formato: DD/MM/YYYY" & Chr(13) & _
                                      "Si no hay 2º llamado déjelo en blanco", "2º LLAMADO")
                If IsDate(MGral.MiBox) = True Then
                    .Range("E5:E5").Value = "'" & MFechas.FechaL(MGral.MiBox) & ""
                End If
                ' K is the last row written and is bumped before each write, so the first student
                ' lands on row 6. With 3 grid rows, students go to rows 6, 7 and 8 and K ends at
                ' 8.
                MAritmetico.K = 5
                Dim MiFor As Long = 0
                For MiFor = 0 To xDG.Rows.Count - 1
                    MAritmetico.K = MAritmetico.K + 1
                    ' Column A gets a 1-based order number, column B the student's name and column
                    ' C the DNI. Columns D and E stay empty for the two calls.
                    .Range("A" & MAritmetico.K & ":A" & MAritmetico.K & "").Value = MiFor + 1
                    .Range("B" & MAritmetico.K & ":B" & MAritmetico.K & "").Value = xDG.Rows(MiFor).Cells("ApyNom").Value
                    .Range("C" & MAritmetico.K & ":C" & MAritmetico.K & "").Value = xDG.Rows(MiFor).Cells("DNI").Value
                Next

                ' The borders span B6 to column E of the last student row, K. With 3 students that
                ' is B6:E8.
                .Range("B6:E" & MAritmetico.K & "").Select()
                .Selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
                .Selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
                .Selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                .Selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
                .Selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous
                .Selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous

                .Range("A46:E" & MAritmetico.K & "").RowHeight = 16.5
                .Range("A1:A1").Select()
                .ActiveWorkbook.PrintOut()
                ' Close(0) passes False for SaveChanges, so the filled template is printed but
                ' never saved.
                .ActiveWorkbook.Close(0)
            End With
            appExcel.Quit()
            ' Only this normal path quits Excel directly. Any exception above goes to the catch,
            ' which uses CierraExcel instead.
            appExcel = Nothing

        Catch ex As Exception
            MGral.Menbox(ex.Message)
            CierraExcel(appExcel)
        End Try
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Try
            ' The help text is built by appending lines to the shared MGral.MiStr with Chr(13)
            ' breaks and is shown in a single message box at the end.
            MGral.MiStr = "Este comando actúa por CARRERA COMPLETA." & Chr(13)
            MGral.MiStr = MGral.MiStr & "GENERA o ACTUALIZA los listados ya generados." & Chr(13)
            MGral.MiStr = MGral.MiStr & "La GENERACIÓN es un procesos CORTO porque agrega como candidatos a la mesa a quienes están en condiciones." & Chr(13)
            MGral.MiStr = MGral.MiStr & "La ACTUALIZACIÓN es un procesos LARGO porque QUITA a los que aprobaron o perdieron la condición, CHEQUEA que los que tienen la situación no estén ya incorporados y caso contrario los agrega." & Chr(13) & Chr(13)

            MGral.MiStr = MGral.MiStr & "Si las listas están vacías UTILÍCELO para generarlas." & Chr(13)
            MGral.MiStr = MGral.MiStr & "Si las listas están generadas pero usted modificó la situación de al menos un alumno después de generarlas, entonces utilícelo porque es muy necesario." & Chr(13)
            MGral.MiStr = MGral.MiStr & "No lo utilice sólo por las dudas." & Chr(13)
            MGral.Menbox(MGral.MiStr)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a subject already picked (MEvnevia.IdM not zero) and a numeric division count. It
    ''' resets the three division labels and hides the schedule grids before rebuilding both the
    ''' schedules and the lists.
    ''' </summary>
    Private Sub BtnVerLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVerLista.Click
        Try
            If MEvnevia.IdM = 0 Then Exit Sub
            If Not IsNumeric(TxDivisiones.Text) Then
                MGral.Menbox("Error en cantidad de divisiones o falta de selección adecuada.")
                Exit Sub
            End If
            LBDivA.Text = "Div. A: "
            LBDivB.Text = "Div. B: "
            LBDivC.Text = "Div. C: "
            DGHorA.Visible = False
            DGHorB.Visible = False
            DGHorCx.Visible = False

            ' The widths follow the text box, while ListadosEnCondicion fills grids from
            ' MEvnevia.Divisiones. Both must agree or columns and grids will not line up.
            With Me.TableLayoutPanel1
                ' Only 1, 2 and 3 are handled. Any other number leaves the column widths as they
                ' were. In each case the widths add up to 100, for example 34 + 33 + 33 for three
                ' divisions.
                Select Case CInt(TxDivisiones.Text)
                    Case 1
                        .ColumnStyles(0).Width = 100
                        .ColumnStyles(1).Width = 0
                        .ColumnStyles(2).Width = 0
                    Case 2
                        .ColumnStyles(0).Width = 50
                        .ColumnStyles(1).Width = 50
                        .ColumnStyles(2).Width = 0
                    Case 3
                        .ColumnStyles(0).Width = 34
                        .ColumnStyles(1).Width = 33
                        .ColumnStyles(2).Width = 33
                End Select

            End With

            ' PresentaHorarios runs before ListadosEnCondicion, so both the schedules and the
            ' lists are rebuilt on every click.
            PresentaHorarios()

            ListadosEnCondicion()

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads divisions A, B and C into DGDiviA, DGDiviB and DGDiviC, as far as MEvnevia.Divisiones
    ''' allows, and writes each division's row count into its label.
    ''' </summary>
    Private Sub ListadosEnCondicion()
        Try
            ' All three grids are hidden and unbound first, so a division beyond the current count
            ' never shows data left over from an earlier subject.
            DGDiviA.Visible = False
            DGDiviA.DataSource = Nothing

            DGDiviB.Visible = False
            DGDiviB.DataSource = Nothing

            DGDiviC.Visible = False
            DGDiviC.DataSource = Nothing

            Dim MiSql As String = ""

            ' With zero divisions every grid stays hidden and BtnImprimirActaVolante is not
            ' enabled.
            If MEvnevia.Divisiones = 0 Then Exit Sub

            With DGDiviA
                ' Shown before its columns are set up: Mono makes them anew when a grid is first shown.
                .Visible = True

                ' notas is matched on both LegajoNro and IdM, so each student's division comes
                ' from their grade row for this subject. Because the WHERE tests notas.Division, a
                ' registration with no matching notas row appears in no grid. Rows come back
                ' ordered by name.
                .DataSource = MUpD.Populate("SELECT inscripcionfinal.Idins, inscripcionfinal.LegajoNro, alumnos.ApyNom, alumnos.DNI, alumnos.Cohorte, notas.AnioCursada, notas.Division, inscripcionfinal.LL1, inscripcionfinal.LL2 FROM (evnevia.inscripcionfinal LEFT JOIN evnevia.notas ON notas.LegajoNro=inscripcionfinal.LegajoNro AND notas.IdM = inscripcionfinal.IdM) LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro = inscripcionfinal.LegajoNro WHERE inscripcionfinal.IdC = " & MEvnevia.IdC & " AND inscripcionfinal.IdM = " & MEvnevia.IdM & " AND inscripcionfinal.AnioLec = " & MEvnevia.AnioLec & " AND inscripcionfinal.Mesa = " & MEvnevia.MesaFinal & " AND notas.Division = 'A' ORDER BY alumnos.ApyNom")
                ' Columns are set up only when rows came back. The key, file number, DNI, cohort
                ' and division columns are hidden, and only LL1 and LL2 can be edited.
                If .Rows.Count > 0 Then
                    .Columns("Idins").Visible = False
                    .Columns("LegajoNro").Visible = False
                    .Columns("DNI").Visible = False
                    .Columns("Cohorte").Visible = False
                    .Columns("Division").Visible = False
                    .Columns("ApyNom").ReadOnly = True
                    .Columns("AnioCursada").ReadOnly = True
                    .Columns("LL1").ReadOnly = False
                    .Columns("LL2").ReadOnly = False
                    .Columns("ApyNom").HeaderText = "Alumno/a"
                    .Columns("AnioCursada").HeaderText = "Cursada"
                    .Columns("LL1").HeaderText = "Llama1"
                    .Columns("LL2").HeaderText = "Llama2"
                    .Columns("ApyNom").Width = 150
                    .Columns("AnioCursada").Width = 50
                    .Columns("LL1").Width = 50
                    .Columns("LL2").Width = 50
                    .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("LL1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("LL2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
                ' The label shows the number of rows bound to the grid, for example "Div. A: 12".
                LBDivA.Text = "Div. A: " & CStr(.Rows.Count) & ""
            End With

            ' Division B runs the same query and column setup with 'B' and with 45-pixel call
            ' columns. It runs only when Divisiones is at least 2.
            If MEvnevia.Divisiones > 1 Then
                With DGDiviB
                    .Visible = True
                    .DataSource = MUpD.Populate("SELECT inscripcionfinal.Idins, inscripcionfinal.LegajoNro, alumnos.ApyNom, alumnos.DNI, alumnos.Cohorte, notas.AnioCursada, notas.Division, inscripcionfinal.LL1, inscripcionfinal.LL2 FROM (evnevia.inscripcionfinal LEFT JOIN evnevia.notas ON notas.LegajoNro=inscripcionfinal.LegajoNro AND notas.IdM = inscripcionfinal.IdM) LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro = inscripcionfinal.LegajoNro WHERE inscripcionfinal.IdC = " & MEvnevia.IdC & " AND inscripcionfinal.IdM = " & MEvnevia.IdM & " AND inscripcionfinal.AnioLec = " & MEvnevia.AnioLec & " AND inscripcionfinal.Mesa = " & MEvnevia.MesaFinal & " AND notas.Division = 'B' ORDER BY alumnos.ApyNom")
                    If .Rows.Count > 0 Then
                        .Columns("Idins").Visible = False
                        .Columns("LegajoNro").Visible = False
                        .Columns("DNI").Visible = False
                        .Columns("Cohorte").Visible = False
                        .Columns("Division").Visible = False
                        .Columns("ApyNom").ReadOnly = True
                        .Columns("AnioCursada").ReadOnly = True
                        .Columns("LL1").ReadOnly = False
                        .Columns("LL2").ReadOnly = False
                        .Columns("ApyNom").HeaderText = "Alumno/a"
                        .Columns("AnioCursada").HeaderText = "Cursada"
                        .Columns("LL1").HeaderText = "Llama1"
                        .Columns("LL2").HeaderText = "Llama2"
                        .Columns("ApyNom").Width = 150
                        .Columns("AnioCursada").Width = 50
                        .Columns("LL1").Width = 45
                        .Columns("LL2").Width = 45
                        .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns("LL1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns("LL2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                    LBDivB.Text = "Div. B: " & CStr(.Rows.Count) & ""
                End With
            End If

            ' Division C is the same again with 'C' and runs only when Divisiones is 3 or more.
            If MEvnevia.Divisiones > 2 Then
                With DGDiviC
                    .Visible = True
                    .DataSource = MUpD.Populate("SELECT inscripcionfinal.Idins, inscripcionfinal.LegajoNro, alumnos.ApyNom, alumnos.DNI, alumnos.Cohorte, notas.AnioCursada, notas.Division, inscripcionfinal.LL1, inscripcionfinal.LL2 FROM (evnevia.inscripcionfinal LEFT JOIN evnevia.notas ON notas.LegajoNro=inscripcionfinal.LegajoNro AND notas.IdM = inscripcionfinal.IdM) LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro = inscripcionfinal.LegajoNro WHERE inscripcionfinal.IdC = " & MEvnevia.IdC & " AND inscripcionfinal.IdM = " & MEvnevia.IdM & " AND inscripcionfinal.AnioLec = " & MEvnevia.AnioLec & " AND inscripcionfinal.Mesa = " & MEvnevia.MesaFinal & " AND notas.Division = 'C' ORDER BY alumnos.ApyNom")
                    If .Rows.Count > 0 Then
                        .Columns("Idins").Visible = False
                        .Columns("LegajoNro").Visible = False
                        .Columns("DNI").Visible = False
                        .Columns("Cohorte").Visible = False
                        .Columns("Division").Visible = False
                        .Columns("ApyNom").ReadOnly = True
                        .Columns("AnioCursada").ReadOnly = True
                        .Columns("LL1").ReadOnly = False
                        .Columns("LL2").ReadOnly = False
                        .Columns("ApyNom").HeaderText = "Alumno/a"
                        .Columns("AnioCursada").HeaderText = "Cursada"
                        .Columns("LL1").HeaderText = "Llama1"
                        .Columns("LL2").HeaderText = "Llama2"
                        .Columns("ApyNom").Width = 150
                        .Columns("AnioCursada").Width = 50
                        .Columns("LL1").Width = 45
                        .Columns("LL2").Width = 45
                        .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns("LL1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns("LL2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                    LBDivC.Text = "Div. C: " & CStr(.Rows.Count) & ""
                End With
            End If

            ' The printing button is enabled only after at least division A has loaded without an
            ' exception.
            BtnImprimirActaVolante.Enabled = True

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a career (IdC not zero) and a Yes to the warning. Any other answer returns without
    ''' touching the database.
    ''' </summary>
    Private Sub BtnGenerarActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerarActualizar.Click
        Try
            If MEvnevia.IdC = 0 Then Exit Sub
            If MsgBox("Leyó la ayuda que está a la derecha de este comando. Si no lo hizo o no comprendió la ayuda, por favor NO CONTINÚE", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "AVISO") = MsgBoxResult.Yes Then
            Else
                Exit Sub
            End If
            'PARA DECIDIR QUE OPERACIÓN SE HACE CONSIDERO QUE YA ESTÁN GENERADAS SI HAY ALUMNOS ENLISTADOS (POPULATE...) PARA LA MESA
            MAritmetico.K = MUpD.CuantosMy("evnevia.inscripcionfinal", "Idins", "WHERE IdC = " & MEvnevia.IdC & " AND AnioLec = " & MEvnevia.AnioLec & " AND Mesa=" & MEvnevia.MesaFinal & "")

            Dim Hecho As Boolean
            If MAritmetico.K = 0 Then
                Hecho = Generar()
                If Hecho = True Then MGral.Menbox("Los listados se han generado.")
            Else
                Hecho = ActualizarListados()
                If Hecho = True Then MGral.Menbox("Los listados se han actualizado.")
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True as soon as MandaCommand returns without throwing. An exception shows its
    ''' message and leaves the result False.
    ''' </summary>
    Private Function Generar() As Boolean
        Generar = False
        Try

            ' This copies each notas row of the career with Situacion = 5, stamped with the current AnioLec and
            ' MesaFinal.
            MGral.MiBool = MUpD.MandaCommand("xxx", "INSERT INTO evnevia.inscripcionfinal (IdC, IdM, LegajoNro, AnioLec, Mesa) SELECT IdC, IdM, LegajoNro, " & MEvnevia.AnioLec & " AS AnioLec, " & MEvnevia.MesaFinal & " AS Mesa FROM evnevia.notas WHERE Situacion=5 AND IdC = " & MEvnevia.IdC & "")
            Generar = True

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Turns the controls off with Deshabilita, then makes two passes with BackgroundWorker1 and
    ''' turns them back on. If an exception is raised, Habilita is skipped and the function returns
    ''' False.
    ''' </summary>
    Private Function ActualizarListados() As Boolean
        ActualizarListados = False
        'si ya están los alumnos enlistados, irá por acá el proceso de ACTUALIZACIÓN.
        'si hay datos en la lista primero veo quienes se fueron (aprobaron o perdieron la condición)
        'los que quedan los chequeo uno a uno y les doy de baja o los dejo leyendo antes la construcción del WHERE CONDITION
        'luego agrego los que estén en condiciones de ello
        Deshabilita()
        Try

            ' First pass: the rows already on the lists for this career, year and mesa, loaded
            ' into the GDataSet table "estan". If the select fails or finds no rows, this pass is
            ' skipped.
            MGral.MiBool = MUpD.SelectSinGridMy("estan", "SELECT Idins, LegajoNro, IdM FROM evnevia.inscripcionfinal WHERE IdC= " & MEvnevia.IdC & " AND AnioLec = " & MEvnevia.AnioLec & " AND Mesa = " & MEvnevia.MesaFinal & "")
            If MGral.MiBool = True Then
                MGral.ZSelec = MConexiones.GDataSet.Tables("estan").Rows.Count
                If MGral.ZSelec > 0 Then
                    ToolStripProgressBar1.Visible = True
                    ' The progress bar's maximum is the row count of the pass. The worker is told
                    ' which table to process through ProcesoTx, with OrdSel reset to 0 before it
                    ' starts.
                    ToolStripProgressBar1.Maximum = MGral.ZSelec
                    MGral.ProcesoTx = "estan"
                    MGral.OrdSel = 0
                    BackgroundWorker1.RunWorkerAsync()
                    ' Waiting here with DoEvents keeps the form responsive and ensures the worker
                    ' has finished before the second RunWorkerAsync. BackgroundWorker throws if it
                    ' is started again while still busy.
                    Do While BackgroundWorker1.IsBusy
                        Application.DoEvents()
                    Loop
                End If
            End If
            ' Second pass: every notas row of the career with Situacion = 5, with its division,
            ' loaded into the table "concondi" and processed the same way after the first pass has
            ' ended.
            MGral.MiBool = MUpD.SelectSinGridMy("concondi", "SELECT LegajoNro, IdM, Division FROM evnevia.notas WHERE IdC= " & MEvnevia.IdC & " AND Situacion = 5")
            If MGral.MiBool = True Then
                MGral.ZSelec = MConexiones.GDataSet.Tables("concondi").Rows.Count
                If MGral.ZSelec > 0 Then
                    ToolStripProgressBar1.Visible = True
                    ToolStripProgressBar1.Maximum = MGral.ZSelec
                    MGral.ProcesoTx = "concondi"
                    MGral.OrdSel = 0
                    BackgroundWorker1.RunWorkerAsync()
                    Do While BackgroundWorker1.IsBusy
                        Application.DoEvents()
                    Loop
                End If
            End If
            Habilita()
            ActualizarListados = True

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Function

End Class
