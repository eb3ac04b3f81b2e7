' Shows one student's grades per academic year in up to four grids and, on request, prints two
' certificates through Excel templates. Loading copies the student held in shared module fields
' into the header, fills the situation arrays from the secuencia table, and then PoneSitAca runs
' one query per year and colours each subject by its situation code. Selecting a row in any grid
' clears the other grids, and TomaMateria loads that subject's detail, prerequisites and
' dependents into the side panel. The shared NoJodas flag is True while grids are reloaded or
' deselected, so the SelectionChanged handlers ignore those programmatic changes. Before printing,
' the template file is downloaded if it is not already local; the cells are then filled and the
' workbook is printed without saving.
Imports Microsoft.Office.Interop
Imports MySql.Data.Types

Public Class FAlumUserMisNotas

    ''' <summary>
    ''' Rewrites a typed noSimD character into SimD by replacing e.KeyChar before the key is handled
    ''' further.
    ''' </summary>
    Private Sub FAlumnosNotas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = noSimD Then
            e.KeyChar = SimD
        End If
    End Sub
    ''' <summary>
    ''' Runs with NoJodas set so the grid clearing and reloading below does not trigger TomaMateria;
    ''' the flag is reset on both the normal and the error path. TomaSituaciones fills SituacionTx
    ''' before any row can be picked, since TomaMateria reads it.
    ''' </summary>
    Private Sub FAlumnosNotas_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            Me.Icon = My.Resources.books

            Me.Top = 0

            NoJodas = True

            LBDNI.Text = DNI
            TxCarrera.Text = Carrera

            TxAlumnoActivo.Text = ApyNom
            TxMatrizLibroFolio.Text = MatrizLF

            Call LimpiaDatos()
            Call TomaSituaciones()
            Call PoneSitAca()

            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            NoJodas = False
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form to the no-subject state: hides and unbinds all four grids and empties the
    ''' detail panel, which LimpiaNotasPie also collapses to zero width.
    ''' </summary>
    Private Sub LimpiaDatos()
        Try

            TxMateriaActiva.Text = "..."

            DG1.Visible = False
            DG1.DataSource = Nothing


            DG2.Visible = False
            DG2.DataSource = Nothing


            DG3.Visible = False
            DG3.DataSource = Nothing


            DG4.Visible = False
            DG4.DataSource = Nothing


            Call LimpiaNotasPie()

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Slots 0 to 9 are blanked first, then rows are stored from slot 1 upward in Cod order, so
    ''' slot 0 stays empty and serves CodSituacion 0, the value TomaMateria uses for a row without a
    ''' situation code. The slot number is the row's position in Cod order; it equals the Cod itself
    ''' only when codes run 1, 2, 3 without gaps.
    ''' </summary>
    Private Sub TomaSituaciones()
        Try

            Dim i As Integer

            For i = 0 To 9

                CodsSit(i) = 0

                SituacionTx(i) = ""

                SituacionHabilitacion(i) = ""

            Next

            MiBool = SelectSinGridMy("XSit", "SELECT Cod, Habilitacion, Situacion FROM evnevia.secuencia ORDER BY Cod")

            Dim LaFila As DataRow, cuenta As Integer = 0

            For Each LaFila In GDataSet.Tables("XSit").Rows
                cuenta += 1

                CodsSit(cuenta) = LaFila("Cod")

                SituacionTx(cuenta) = LaFila("Situacion")

                SituacionHabilitacion(cuenta) = LaFila("Habilitacion")
            Next

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the year grids for the current LegajoNro. LegajoNro and the header name are kept in
    ''' L and MiBox across LimpiaDatos and put back afterwards. With LegajoNro 0 it stops after
    ''' clearing, leaving all grids hidden.
    ''' </summary>
    Private Sub PoneSitAca()
        Try

            Dim i As Integer, j As Long
            Dim xDG As DataGridView
            Dim xHabilitacion As DataGridViewCell

            Dim AuxStr1 As String

            MiBox = TxAlumnoActivo.Text

            L = LegajoNro

            NoJodas = True
            Call LimpiaDatos()

            LegajoNro = L

            TxAlumnoActivo.Text = MiBox

            If LegajoNro = 0 Then
                Menbox("Elija alumno/a por favor.")
                NoJodas = False
                Exit Sub
            End If

            xDG = DG1


            ' Each academic year from 1 to AniosAca picks one grid, DG1 for year 1 up to DG4 for
            ' year 4, and fills it from a query limited to career IdC, that year and this student,
            ' in materias.Ordenador order.
            For i = 1 To AniosAca

                Select Case i
                    Case 1
                        xDG = DG1
                    Case 2
                        xDG = DG2
                    Case 3
                        xDG = DG3
                    Case 4
                        xDG = DG4
                End Select

                With xDG

                    .DataSource = Nothing

                    ' The LEFT JOIN to secuencia leaves Cod, Situacion and Habilitacion null for a
                    ' note whose situation has no secuencia row; the colouring loop below skips
                    ' such rows.
                    AuxStr1 = "SELECT notas.IdCursante, notas.IdM, notas.AnioCursada, notas.QMReq, " & _
                   "notas.QMReqAprob, notas.QMReqCAprob, materias.QImpacta, " & _
                    "materias.AnioAca, " & _
"materias.Nombre, " & _
                  "secuencia.Habilitacion, secuencia.Situacion, secuencia.Cod, notas.LegajoNro " & _
"FROM (evnevia.notas LEFT JOIN evnevia.materias ON notas.IdM = materias.IdM) LEFT JOIN evnevia.secuencia ON notas.situacion = secuencia.Cod " & _
"WHERE materias.IdC = " & IdC & " AND materias.AnioAca = " & i & _
" And notas.LegajoNro = " & LegajoNro & " ORDER BY materias.Ordenador"

                    .DataSource = Populate(AuxStr1)

                    ' Only Nombre and Habilitacion stay visible; the hidden columns still carry
                    ' the ids and counts that TomaMateria reads by name, so they must stay in the
                    ' SELECT.
                    If .Rows.Count > 0 Then

                        .Columns("IdCursante").Visible = False
                        .Columns("IdM").Visible = False
                        .Columns("AnioCursada").Visible = False
                        .Columns("LegajoNro").Visible = False
                        .Columns("QMReq").Visible = False
                        .Columns("QMReqAprob").Visible = False
                        .Columns("QMReqCAprob").Visible = False
                        .Columns("QImpacta").Visible = False
                        .Columns("AnioAca").Visible = False
                        .Columns("Situacion").Visible = False
                        .Columns("Cod").Visible = False

                        .Columns("AnioCursada").HeaderText = "Año_L"
                        .Columns("Nombre").HeaderText = "Materias " & i & "º Año"
                        .Columns("Habilitacion").HeaderText = "Habilitac."

                        .Columns("Nombre").Width = 250
                        .Columns("Habilitacion").Width = 100

                        .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                        ' Colours only the Habilitacion cell by situation code: 1 red, 2, 3, 4 and
                        ' 8 yellow, 5 and 6 teal, 7 blue; any other code keeps the default style.
                        For j = 0 To .Rows.Count - 1
                            If IsDBNull(.Rows(j).Cells("Cod").Value) Then Continue For
                            MiCod = .Rows(j).Cells("Cod").Value
                            MiCodTx = .Rows(j).Cells("Situacion").Value
                            xHabilitacion = .Rows(j).Cells("Habilitacion")


                            If MiCod = 1 Then
                                xHabilitacion.Style.BackColor = Color.Red
                                xHabilitacion.Style.ForeColor = Color.White
                            ElseIf MiCod = 2 Or MiCod = 3 Or MiCod = 4 Or MiCod = 8 Then
                                xHabilitacion.Style.BackColor = Color.Yellow
                                xHabilitacion.Style.ForeColor = Color.Black
                            ElseIf MiCod = 5 Or MiCod = 6 Then
                                xHabilitacion.Style.BackColor = Color.Teal
                                xHabilitacion.Style.ForeColor = Color.White
                            ElseIf MiCod = 7 Then
                                xHabilitacion.Style.BackColor = Color.Blue
                                xHabilitacion.Style.ForeColor = Color.White
                            End If

                        Next


                    End If
                    ' The grid is shown even when the year has no rows, so every year up to
                    ' AniosAca gets a visible, possibly empty grid.
                    .Visible = True
                End With
            Next

            NoJodas = False
        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' All four SelectionChanged handlers share one pattern: ignore events while NoJodas is set,
    ''' set it while clearing the other three grids so their handlers return early, then reset it
    ''' and load the picked row through TomaMateria. As a result, the other three grids have no
    ''' selection once a pick completes.
    ''' </summary>
    Private Sub DG1_SelectionChanged(sender As Object, e As EventArgs) Handles DG1.SelectionChanged
        Try
            With DG1
                If NoJodas Then Exit Sub

                If IsNothing(.CurrentRow) Then Exit Sub

                NoJodas = True

                DG2.ClearSelection()
                DG3.ClearSelection()
                DG4.ClearSelection()

                NoJodas = False
                Call TomaMateria(DG1, .CurrentRow.Index)

            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DG2_SelectionChanged(sender As Object, e As EventArgs) Handles DG2.SelectionChanged
        Try
            With DG2
                If NoJodas Then Exit Sub

                If IsNothing(.CurrentRow) Then Exit Sub

                NoJodas = True

                DG1.ClearSelection()
                DG3.ClearSelection()
                DG4.ClearSelection()

                NoJodas = False
                Call TomaMateria(DG2, .CurrentRow.Index)

            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DG3_SelectionChanged(sender As Object, e As EventArgs) Handles DG3.SelectionChanged
        Try
            With DG3
                If NoJodas Then Exit Sub
                If IsNothing(.CurrentRow) Then Exit Sub

                NoJodas = True

                DG1.ClearSelection()
                DG2.ClearSelection()
                DG4.ClearSelection()

                NoJodas = False
                Call TomaMateria(DG3, .CurrentRow.Index)

            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DG4_SelectionChanged(sender As Object, e As EventArgs) Handles DG4.SelectionChanged
        Try
            With DG4
                If NoJodas Then Exit Sub
                If IsNothing(.CurrentRow) Then Exit Sub

                NoJodas = True

                DG1.ClearSelection()
                DG2.ClearSelection()
                DG3.ClearSelection()

                NoJodas = False

                Call TomaMateria(DG4, .CurrentRow.Index)
                ' Only the DG4 handler marks its current cell as selected again after TomaMateria
                ' has run.
                .CurrentCell.Selected = True
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the side panel for row xRow of xGrid. Grid cells are copied into shared fields
    ''' (IdCursante, IdM, AnioAca, the QM counts, QImpacta), then the full note row is read by
    ''' IdCursante into table CUR. Each field is written only when its column is not null; because
    ''' LimpiaNotasPie runs first, null columns stay blank and both cuatrimestre labels keep "SC".
    ''' </summary>
    Private Sub TomaMateria(ByVal xGrid As DataGridView, ByVal xRow As Long)
        Try

            Dim xDg As DataGridView

            xDg = xGrid
            NoJodas = True
            Call LimpiaNotasPie()

            ' Widens the panel's third column, which LimpiaNotasPie set to zero, so the detail
            ' becomes visible.
            TableLayoutPanel1.ColumnStyles.Item(2).Width = 200

            TxMateriaActiva.Text = xDg.Rows(xRow).Cells("Nombre").Value
            IdCursante = xDg.Rows(xRow).Cells("IdCursante").Value
            IdM = xDg.Rows(xRow).Cells("IdM").Value
            AnioAca = xDg.Rows(xRow).Cells("AnioAca").Value

            QMR = xDg.Rows(xRow).Cells("QMReq").Value
            QMRap = xDg.Rows(xRow).Cells("QMReqAprob").Value
            QMRCURap = xDg.Rows(xRow).Cells("QMReqCAprob").Value
            QImpacta = xDg.Rows(xRow).Cells("QImpacta").Value

            ' A null Cod maps to slot 0 of SituacionTx; otherwise the grid's situation text is
            ' written into SituacionTx at that code, so the array entry matches the grid text
            ' before it is shown.
            If IsDBNull(xDg.Rows(xRow).Cells("Cod").Value) Then
                CodSituacion = 0
            Else
                CodSituacion = xDg.Rows(xRow).Cells("Cod").Value
                MiCodTx = xDg.Rows(xRow).Cells("Habilitacion").Value
                SituacionTx(CodSituacion) = xDg.Rows(xRow).Cells("Situacion").Value
            End If

            TxSitAcademica.Text = SituacionTx(CodSituacion)

            MiBool = SelectSinGridMy("CUR", "SELECT Cuatri1, Cuatri1Aprob, Cuatri2, Cuatri2Aprob, AnioCursada, CursadaAprobada, FinalLibro, FinalFolio, FinalFecha, FinalNota, AprobadoPor, AprobadoPorNota, Situacion, NotaDefinitiva FROM evnevia.notas WHERE IdCursante = " & IdCursante & "")


            ' When the CUR query reports failure, the panel keeps only the values already set
            ' above.
            If Not MiBool Then
                NoJodas = False
                Exit Sub
            End If


            ' Only the first row is used; IdCursante is expected to select a single note row.
            Dim laFila As DataRow = GDataSet.Tables("CUR").Rows(0)

            If Not IsDBNull(laFila("AnioCursada")) Then
                TxAnioCursada.Text = laFila("AnioCursada")
            End If

            If Not IsDBNull(laFila("Cuatri1")) Then
                TxNotaC1.Text = laFila("Cuatri1")
            End If

            If Not IsDBNull(laFila("Cuatri1Aprob")) Then
                LBC1.Text = laFila("Cuatri1Aprob")
            End If

            If Not IsDBNull(laFila("Cuatri2")) Then
                TxNotaC2.Text = laFila("Cuatri2")
            End If

            If Not IsDBNull(laFila("Cuatri2Aprob")) Then
                LBC2.Text = laFila("Cuatri2Aprob")
            End If

            If Not IsDBNull(laFila("CursadaAprobada")) Then
                CHCursadaAcre.Checked = laFila("CursadaAprobada")
            End If

            If Not IsDBNull(laFila("FinalLibro")) Then
                TxFinalLibro.Text = laFila("FinalLibro")
            End If

            If Not IsDBNull(laFila("FinalFolio")) Then
                TxFinalFolio.Text = laFila("FinalFolio")
            End If

            If Not IsDBNull(laFila("FinalFecha")) Then
                TxFinalFecha.Text = FechaMyAFecha(laFila("FinalFecha"))
            End If

            If Not IsDBNull(laFila("FinalNota")) Then
                TxFinalNota.Text = laFila("FinalNota")
            End If

            If Not IsDBNull(laFila("AprobadoPor")) Then
                TxOtrosTipo.Text = laFila("AprobadoPor")
            End If
            If Not IsDBNull(laFila("AprobadoPorNota")) Then
                TxOtrosNota.Text = laFila("AprobadoPorNota")
            End If


            ' The Situacion stored on the note replaces the code taken from the grid, so the text
            ' shown comes from the note itself.
            If Not IsDBNull(laFila("Situacion")) Then
                CodSituacion = laFila("Situacion")
                TxSitAcademica.Text = SituacionTx(CodSituacion)
            End If

            If Not IsDBNull(laFila("NotaDefinitiva")) Then
                TxNotaDefinitiva.Text = laFila("NotaDefinitiva")
            End If

            ' Prerequisites are looked up only after the first year: correlativas rows whose IdM
            ' is this subject list the required subjects, bound to CBMRequeridas with DenomInt
            ' shown and IdMReq as the value.
            If AnioAca > 1 Then
                Dim tablas As DataTable, consql As String
                Dim lcombo As ComboBox


                consql = "SELECT correlativas.IdMReq, materias.DenomInt " & _
"FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM = correlativas.IdMReq " & _
"WHERE correlativas.IdM = " & IdM & " " & _
"ORDER BY materias.AnioAca, materias.DenomInt"


                tablas = Populate(consql)
                lcombo = CBMRequeridas


                With lcombo
                    .DataSource = tablas
                    .DisplayMember = "DenomInt"
                    .ValueMember = "IdMReq"
                End With
                lcombo = Nothing

            End If

            ' The reverse lookup runs only before the last year, AniosAca: rows whose IdMReq is
            ' this subject list the subjects that depend on it, bound to CBImpactaEn.
            If AnioAca < AniosAca Then
                Dim tablas As DataTable, consql As String
                Dim lcombo As ComboBox


                consql = "SELECT correlativas.IdM, materias.DenomInt " & _
"FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM = correlativas.IdM " & _
" WHERE correlativas.IdMReq = " & IdM & "  " & _
"ORDER BY materias.AnioAca, materias.DenomInt"


                tablas = Populate(consql)
                lcombo = CBImpactaEn


                With lcombo
                    .DataSource = tablas
                    .DisplayMember = "DenomInt"
                    .ValueMember = "IdM"
                End With
                lcombo = Nothing

            End If
            NoJodas = False
            xDg = Nothing
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Restores every detail field to its empty state, puts the placeholder texts back in both
    ''' combos and collapses the panel column to zero width, undoing what TomaMateria fills.
    ''' </summary>
    Private Sub LimpiaNotasPie()
        Try
            TxMateriaActiva.Text = "..."

            TxNotaC1.Text = ""
            LBC1.Text = "SC"
            TxNotaC2.Text = ""
            LBC2.Text = "SC"
            TxAnioCursada.Text = ""
            CHCursadaAcre.Checked = False
            TxFinalLibro.Text = ""
            TxFinalFolio.Text = ""
            TxFinalFecha.Text = ""
            TxFinalNota.Text = ""
            TxOtrosTipo.Text = ""
            TxOtrosNota.Text = ""
            TxSitAcademica.Text = ""
            TxNotaDefinitiva.Text = ""

            With CBMRequeridas
                .DataSource = Nothing
                .Text = "Materias Requeridas"
            End With

            With CBImpactaEn
                .Text = "Impacta en"
                .DataSource = Nothing
            End With

            TableLayoutPanel1.ColumnStyles.Item(2).Width = 0
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reuses the EMisOptions dialog with two captions and the other three choices hidden. After
    ''' the modal dialog closes, xOption is compared with those same captions, so a print routine
    ''' runs only when it holds one of them.
    ''' </summary>
    Private Sub BtnConstancias_Click(sender As Object, e As EventArgs) Handles BtnConstancias.Click
        Try

            EMisOptions.RB1.Text = "% Materias Aprobadas"
            EMisOptions.RB2.Text = "Analítico Parcial"
            EMisOptions.RB3.Visible = False
            EMisOptions.RB4.Visible = False
            EMisOptions.RB5.Visible = False

            EMisOptions.ShowDialog()

            If xOption = "% Materias Aprobadas" Then
                Call ImprimeConstPorcentaje()
            ElseIf xOption = "Analítico Parcial" Then
                Call ImprimeAnaParcial()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

#Region "----------------Cliente-------------"

#Region "----------------CONST % APRO-------------"
    Private Sub ImprimeConstPorcentaje()
        Try
            If ChequeaPlantillaConstancia() Then
                ConsMatApro()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Returns True when the template is already in MiUbi or when the download from the base
    ''' address in resources finishes without error; a failed download shows its message and returns
    ''' False. The download shows no progress UI, times out after 30000 ms and overwrites an
    ''' existing file.
    ''' </summary>
    Private Function ChequeaPlantillaConstancia() As Boolean
        ChequeaPlantillaConstancia = False

        Try

            If Not IO.File.Exists(MiUbi & "ConstMatApro2018.xltx") Then
                My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "ConstMatApro2018.xltx", "" & MiUbi & "ConstMatApro2018.xltx", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If

            ChequeaPlantillaConstancia = True

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Fills the percentage certificate and prints it. Example: QMaterias 40 and AuxCod 10 put 40
    ''' in row 6, 10 in row 7 and 30 in row 8, and 10*100/40 = 25 goes into cell (9,6), formatted by
    ''' StrADec2 to two places.
    ''' </summary>
    Private Sub ConsMatApro()
        Dim xApp As Excel.Application = Nothing, AuxCod As Long

        Try

            ' AuxCod holds the result of CuantosMy over this student's notas rows with Situacion
            ' 7.
            AuxCod = CuantosMy("evnevia.notas", "IdCursante", "WHERE LegajoNro = " & LegajoNro & " AND Situacion =7")

            xApp = New Excel.Application


            With xApp.Application

                .Workbooks.Open("" & MiUbi & "ConstMatApro2018.xltx")

                .Cells(2, 2) = TxAlumnoActivo.Text

                .Cells(3, 3) = aluDNI

                .Cells(5, 4) = TxCarrera.Text

                .Cells(6, 4) = QMaterias
                .Cells(7, 4) = AuxCod
                .Cells(8, 4) = QMaterias - AuxCod

                .Cells(9, 6) = StrADec2((AuxCod * 100) / QMaterias, 2)
                ' The leading apostrophe makes Excel keep the date as text instead of converting
                ' it.
                .Cells(11, 3) = "'" & FechaL(Today) & ""

                .ActiveWorkbook.PrintOut()
                ' Close(0) passes SaveChanges as False, so the filled template is printed but
                ' never saved.
                .ActiveWorkbook.Close(0)

            End With

            xApp.Quit()
            xApp = Nothing
        Catch ex As Exception
            ' Failures are kept in Resul and shown to the user.
            Resul = ex.Message
            Menbox(ex.Message)
            ' On error Excel is handed to CierraExcel; xApp is still Nothing if the failure came
            ' before the application was created.
            CierraExcel(xApp)

        End Try
    End Sub
#End Region

#Region "----------------ANALITICO PARCIAL-------------"
    Private Sub ImprimeAnaParcial()
        Try
            If ChequeaPlantillaAnaPar() Then
                AnaPar()
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Performs the same local-or-download check as ChequeaPlantillaConstancia, for the partial
    ''' transcript template.
    ''' </summary>
    Private Function ChequeaPlantillaAnaPar() As Boolean
        ChequeaPlantillaAnaPar = False

        Try
            If Not IO.File.Exists(MiUbi & "AnaliticoParcialCUE.xltx") Then
                My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "AnaliticoParcialCUE.xltx", "" & MiUbi & "AnaliticoParcialCUE.xltx", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If

            ChequeaPlantillaAnaPar = True

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Fills the partial transcript. The heading gets the name, DNI, career and QMaterias, followed
    ''' by one row for each subject with NotaDefinitiva above 3, in year and name order. Rows start
    ''' at 22 because MiFila starts at 21 and is incremented before each write.
    ''' </summary>
    Private Sub AnaPar()
        Dim xApp As Excel.Application = Nothing, MiFila As Integer, MiDefiCuatri As String, MiDefiAnio As String

        Try

            xApp = New Excel.Application
            MiFila = 21
            MiDefiCuatri = ""
            MiDefiAnio = ""

            Me.Cursor = Cursors.WaitCursor


            With xApp.Application
                .Workbooks.Open("" & MiUbi & "AnaliticoParcialCUE.xltx")

                .Range("A12:E12").Value = "Conste que " & TxAlumnoActivo.Text & ""
                .Range("A13", "E15").Value = "D.N.I.  Nº " & LBDNI.Text & "  ha aprobado las Perspectivas y / o Espacios Curriculares que, con las respectivas calificaciones,  que abajo se registran, correspondientes a la carrera de " & SelectValorMy("carre", "SELECT Denominacion FROM evnevia.carreras WHERE IdC = " & IdC & "") & ". Sobre un total de " & QMaterias & " asignaturas."

                MiBool = SelectSinGridMy("xAp", "SELECT materias.AnioAca, materias.Nombre, notas.FinalFecha, notas.NotaDefinitiva, notas.AprobadoPor FROM evnevia.notas LEFT JOIN evnevia.materias ON materias.IdM = notas.IdM WHERE notas.LegajoNro = " & LegajoNro & " AND notas.NotaDefinitiva>3 ORDER BY materias.AnioAca, materias.Nombre")


                If MiBool Then

                    Dim LaFila As DataRow, Anio As Object

                    For Each LaFila In GDataSet.Tables("xAp").Rows
                        MiFila += 1

                        Anio = LaFila("AnioAca")


                        ' Years 1 to 4 get ordinal labels in column A; any other year leaves the
                        ' template's cell as it is.
                        If Anio = 1 Then
                            .Range("A" & MiFila & ":A" & MiFila & "").Value = "1ro."
                        ElseIf Anio = 2 Then
                            .Range("A" & MiFila & ":A" & MiFila & "").Value = "2do."
                        ElseIf Anio = 3 Then
                            .Range("A" & MiFila & ":A" & MiFila & "").Value = "3ro."
                        ElseIf Anio = 4 Then
                            .Range("A" & MiFila & ":A" & MiFila & "").Value = "4to."
                        End If

                        .Range("B" & MiFila & ":B" & MiFila & "").Value = LaFila("Nombre")

                        ' Column C shows the final exam date as text when present, otherwise
                        ' AprobadoPor, otherwise nothing.
                        If Not IsDBNull(LaFila("FinalFecha")) Then
                            .Range("C" & MiFila & ":C" & MiFila & "").Value = "'" & FechaMyAFecha(LaFila("FinalFecha")) & ""
                        Else
                            If Not IsDBNull(LaFila("AprobadoPor")) Then
                                .Range("C" & MiFila & ":C" & MiFila & "").Value = LaFila("AprobadoPor")
                            End If
                        End If

                        .Range("D" & MiFila & ":D" & MiFila & "").Value = LaFila("NotaDefinitiva")

                    Next

                    ' D74 is read back after the rows are written and split into whole and
                    ' hundredths parts from its two-decimal text. Example: 7.45 gives "7.45", so
                    ' MiDefiCuatri is "7" and MiDefiAnio "45", written as "SIETE 45/100". A value
                    ' of 10 gives "10.00", which starts with "1", so two characters are taken:
                    ' "10" and "00", giving "DIEZ 00/100".
                    MiStr = Format(.Range("D74:D74").Value, "0.00")

                    If Strings.Left(MiStr, 1) = "1" Then
                        MiDefiCuatri = Strings.Left(MiStr, 2)
                        MiDefiAnio = Mid(MiStr, 4, 2)
                    Else
                        MiDefiCuatri = Strings.Left(MiStr, 1)
                        MiDefiAnio = Mid(MiStr, 3, 2)
                    End If


                    ' Cases 4 to 10 match through implicit string-to-number conversion; a value
                    ' outside them leaves E74 untouched.
                    Select Case (MiDefiCuatri)
                        Case 4
                            .Range("E74:E74").Value = ("CUATRO " & MiDefiAnio & "/100")
                        Case 5
                            .Range("E74:E74").Value = ("CINCO " & MiDefiAnio & "/100")
                        Case 6
                            .Range("E74:E74").Value = ("SEIS " & MiDefiAnio & "/100")
                        Case 7
                            .Range("E74:E74").Value = ("SIETE " & MiDefiAnio & "/100")
                        Case 8
                            .Range("E74:E74").Value = ("OCHO " & MiDefiAnio & "/100")
                        Case 9
                            .Range("E74:E74").Value = ("NUEVE " & MiDefiAnio & "/100")
                        Case 10
                            .Range("E74:E74").Value = ("DIEZ " & MiDefiAnio & "/100")
                    End Select

                    ' The day is padded to two digits and the month name comes from MesLeter.
                    .Range("A76:A76").Value = "En fe de lo cual se expide el presente certificado, (1). ORIGINAL, sin raspaduras ni enmiendas, en la ciudad de RAMOS MEJIA a los " & Format(DateAndTime.Day(Today), "00") & " días del mes de " & MesLeter(Month(Today)) & " del año " & Year(Today) & ""
                End If

                ' Printing happens even when the query failed, giving the heading without subject
                ' rows.
                .ActiveWorkbook.PrintOut()
                .ActiveWorkbook.Close(0)

            End With

            ' The wait cursor is restored on both the normal path and the error path.
            Me.Cursor = Cursors.Default
            xApp.Quit()
            xApp = Nothing
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
            CierraExcel(xApp)
        End Try

    End Sub
#End Region

#End Region
End Class
