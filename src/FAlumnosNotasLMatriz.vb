' Lets the user pick a career, then a student, and shows that student's subjects for each academic
' year in up to four grids, colour-coding each subject's Habilitacion cell by its situation code.
' The chosen career, student and year count are kept in the shared MEvnevia fields, which the
' methods read from each other rather than passing as arguments. MGral.NoJodas is a shared flag:
' event handlers exit early while it is True, so code sets it around rebinding or clearing
' controls to stop those changes from re-entering the handlers. The usual path is: choosing a
' career reads its year and subject counts and refills the students combo; choosing a student, by
' combo or by DNI, reads that student's data and calls PoneSitAca to rebuild the grids; selecting
' a row in one grid clears the other three and passes the row to TomaMateria.
Partial Public Class FAlumnosNotasLMatriz
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Swaps the character MAritmetico.noSimD for MAritmetico.SimD on every key press this handler
    ''' receives, before the focused control handles it.
    ''' </summary>
    Private Sub FAlumnosNotasLMatriz_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = MAritmetico.noSimD Then
            e.KeyChar = MAritmetico.SimD
        End If
    End Sub
    Private Sub FAlumnosNotasLMatriz_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            Me.Top = 0
            ' Raising the flag here keeps the combo-binding steps below from firing the career and
            ' student handlers; both the normal and the error path lower it again.
            MGral.NoJodas = True
            MEvnevia.MyDiv = "U"
            LimpiaDatos()
            ArmaFilCarreras()
            ' Because the career handler was blocked during binding, IdC has not been set from the
            ' combo at this point, so this fills the students combo only if IdC already holds a
            ' non-zero value.
            ArmaCBAlumnos()
            ArmaCBAproDirecta()
            TomaSituaciones()
            MGral.NoJodas = False
        Catch ex As Exception
            ' A failure here skips every load step that comes after the one that failed.
            MGral.Menbox(ex.Message)
            MGral.NoJodas = False
        End Try
    End Sub

    Private Sub BtnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears slots 0 to 9, then fills from slot 1 upward in Cod order. Slot 0 always keeps its
    ''' cleared value. Codes missing from evnevia.secuencia leave their slots at 0 and "".
    ''' </summary>
    Private Sub TomaSituaciones()
        Try
            Dim n As Integer
            Dim xDR As DataRow
            For n = 0 To 9
                MEvnevia.CodsSit(n) = 0
                MEvnevia.SituacionTx(n) = ""
                MEvnevia.SituacionHabilitacion(n) = ""
            Next n
            ' The Boolean result is stored but not checked; the loop reads whatever rows the
            ' "XSit" table in GDataSet holds.
            MGral.MiBool = MUpD.SelectSinGridMy("XSit", "SELECT Cod, Habilitacion, Situacion FROM evnevia.secuencia ORDER BY Cod")
            n = 0
            For Each xDR In GDataSet.Tables("XSit").Rows
                ' The counter is raised before storing, so codes 1, 2, 3 in that order land in
                ' slots 1, 2, 3 and slots 4 to 9 keep their cleared values.
                n = n + 1
                MEvnevia.CodsSit(n) = xDR("Cod")
                MEvnevia.SituacionTx(n) = xDR("Situacion")
                MEvnevia.SituacionHabilitacion(n) = xDR("Habilitacion")
            Next
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

#Region "Limpiezas y rearmadas de Combos y Grillas"
    ''' <summary>
    ''' Resets MEvnevia.LegajoNro to 0 and the active-student box to "...". Callers that need the
    ''' current student must save both before calling.
    ''' </summary>
    Private Sub LimpiaDatos()
        Try
            MEvnevia.LegajoNro = 0
            TxAlumnoActivo.Text = "..."
            ' Each grid is both hidden and unbound so no rows from the previous student stay on
            ' screen until PoneSitAca rebinds them.
            DG1.Visible = False
            DG1.DataSource = Nothing
            DG2.Visible = False
            DG2.DataSource = Nothing
            DG3.Visible = False
            DG3.DataSource = Nothing
            DG4.Visible = False
            DG4.DataSource = Nothing
            LimpiaNotasPie()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only careers with a evnevia.secuenciacarga row for the current calendar year are listed, so
    ''' the list changes at the turn of the year. With no rows the combo stays unbound.
    ''' </summary>
    Private Sub ArmaFilCarreras()
        Try
            Dim xTa As DataTable
            With CBCarreras
                .DataSource = Nothing
                ' Because of the LEFT JOIN, a secuenciacarga row with no matching carreras row is
                ' still listed, with a null display name.
                xTa = MUpD.Populate("SELECT secuenciacarga.IdC, carreras.DenomInter FROM evnevia.secuenciacarga LEFT JOIN evnevia.carreras ON carreras.IdC = secuenciacarga.IdC WHERE secuenciacarga.Anio = " & CStr(Year(Today)) & " ORDER BY carreras.DenomInter")
                If xTa.Rows.Count > 0 Then
                    .DataSource = xTa
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' The drop-down list is twice the combo's width, so long names show in full
                    ' without widening the control.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the students combo only when a career is chosen and MEvnevia.IdC is non-zero.
    ''' Otherwise the combo is left empty.
    ''' </summary>
    Private Sub ArmaCBAlumnos()
        Try
            Dim xTa As DataTable
            ' Binding the combo raises SelectedValueChanged; the flag makes that handler exit. The
            ' flag is lowered again on exit, so a caller that raised it earlier is no longer
            ' guarded after this returns.
            MGral.NoJodas = True
            With CBAlumnos
                .DataSource = Nothing
                ' Both conditions are always evaluated, because And does not short-circuit.
                If CBCarreras.Text <> "" And MEvnevia.IdC <> 0 Then
                    xTa = MUpD.Populate("SELECT LegajoNro, ApyNom FROM evnevia.alumnos WHERE IdC = " & CStr(MEvnevia.IdC) & " ORDER BY ApyNom")
                    If xTa.Rows.Count > 0 Then
                        .DataSource = xTa
                        .ValueMember = "LegajoNro"
                        .DisplayMember = "ApyNom"
                        LimpiaCombo(CBAlumnos)
                        .DropDownWidth = .Width * 2
                        .SelectedText = ""
                    End If
                End If
            End With
            MGral.NoJodas = False
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the CBOtrosTipo combo from causasad in IdCausa order, using the same bind-then-widen
    ''' pattern as the other combos. With no rows, the combo stays unbound.
    ''' </summary>
    Private Sub ArmaCBAproDirecta()
        Try
            Dim xTa As DataTable
            MGral.NoJodas = True
            With CBOtrosTipo
                .DataSource = Nothing
                xTa = MUpD.Populate("SELECT IdCausa, Causas FROM evnevia.causasad ORDER BY IdCausa")
                If xTa.Rows.Count > 0 Then
                    .DataSource = xTa
                    .ValueMember = "IdCausa"
                    .DisplayMember = "Causas"
                    LimpiaCombo(CBOtrosTipo)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
            MGral.NoJodas = False
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
#End Region
#Region "Armados y Seleccion de registros"

    ''' <summary>
    ''' Ignored while NoJodas is set. Otherwise it clears the current student, records the new
    ''' career and refills the students combo, with the flag raised throughout.
    ''' </summary>
    Private Sub CBCarreras_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Dim xDR As DataRow
        Dim n As Boolean
        Try
            If MGral.NoJodas Then Exit Sub
            MGral.NoJodas = True
            LimpiaDatos()
            MEvnevia.IdC = CBCarreras.SelectedValue
            ' Both counts are reset before the read, so a null column leaves them at 0. With
            ' AniosAca at 0, PoneSitAca later shows no grids.
            MEvnevia.AniosAca = 0
            MEvnevia.QMaterias = 0
            MGral.MiBool = MUpD.SelectSinGridMy("xQM", "SELECT AniosAca, QMate FROM evnevia.carreras WHERE IdC = " & MEvnevia.IdC & "")
            ' If the career has no row, Rows(0) throws; the catch below shows the message and
            ' lowers the flag, and the students combo is not refilled.
            xDR = GDataSet.Tables("xQM").Rows(0)
            n = Not IsDBNull(xDR("AniosAca"))
            If n Then MEvnevia.AniosAca = xDR("Aniosaca")
            n = Not IsDBNull(xDR("QMate"))
            If n Then MEvnevia.QMaterias = xDR("QMate")
            ArmaCBAlumnos()
            MGral.NoJodas = False
        Catch ex As Exception
            MGral.Menbox(ex.Message)
            MGral.NoJodas = False
        End Try
    End Sub

    Private Sub CBAlumnos_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles CBAlumnos.SelectedValueChanged
        Dim xDR As DataRow
        Dim n As Boolean
        Try
            ' The student is taken from the combo only when the change comes from the user, not
            ' from code that rebinds the combo.
            If MGral.NoJodas Then Exit Sub
            MEvnevia.LegajoNro = CBAlumnos.SelectedValue
            TxAlumnoActivo.Text = CBAlumnos.Text
            MEvnevia.aluDNI = ""
            MGral.MiBool = MUpD.SelectSinGridMy("mDNI", "SELECT DNI,MigradoDe,MatrizLF FROM evnevia.alumnos WHERE LegajoNro = " & MEvnevia.LegajoNro & "")
            ' The row's fields are read only when the query reports success. Each column that is
            ' null gets an empty value instead.
            If MGral.MiBool Then
                xDR = GDataSet.Tables("mDNI").Rows(0)
                n = Not IsDBNull(xDR("DNI"))
                If n Then
                    MEvnevia.aluDNI = xDR("DNI")
                    LBDNI.Text = MEvnevia.aluDNI
                End If
                n = Not IsDBNull(xDR("MigradoDe"))
                If n Then LBOrigen.Text = xDR("MigradoDe") Else LBOrigen.Text = ""
                n = Not IsDBNull(xDR("MatrizLF"))
                If n Then TxMatrizLibroFolio.Text = xDR("MatrizLF") Else TxMatrizLibroFolio.Text = ""
            End If
            ' PoneSitAca clears the form, rebuilds the grids for this LegajoNro, and then the DNI
            ' filter box is emptied.
            PoneSitAca()
            LimpiaFilAlumnos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a student by typing a DNI and pressing Enter, searching only within the
    ''' selected career.
    ''' </summary>
    Private Sub TxFilDNI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFilDNI.KeyDown
        Dim xDR As DataRow
        Dim n As Integer
        Try
            If e.KeyCode = Keys.Enter Then
                ' Suppressing the key press keeps the Enter key from also reaching the text box as
                ' a typed character.
                e.SuppressKeyPress = True
                If CBCarreras.Text <> "" And MEvnevia.IdC <> 0 Then
                    ' The typed DNI is escaped with MySqlHelper.EscapeString before it is placed
                    ' inside the quoted SQL literal.
                    MGral.MiBool = MUpD.SelectSinGridMy("xA", "SELECT LegajoNro, ApyNom, MigradoDe, MatrizLF FROM evnevia.alumnos WHERE IdC = " & MEvnevia.IdC & " AND DNI = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(TxFilDNI.Text) & "'")
                    If Not MGral.MiBool Then
                        MGral.Menbox("No se encontró el Documento " & TxFilDNI.Text & " en la carrera " & CBCarreras.Text & "")
                    Else
                        xDR = GDataSet.Tables("xA").Rows(0)
                        ' n is set to 1 or 0 and then used directly as the condition. A row
                        ' lacking either the LegajoNro or the name is reported as a record error.
                        If Not IsDBNull(xDR("LegajoNro")) AndAlso Not IsDBNull(xDR("ApyNom")) Then n = 1 Else n = 0
                        If n Then
                            MEvnevia.aluDNI = TxFilDNI.Text
                            LBDNI.Text = TxFilDNI.Text
                            MEvnevia.LegajoNro = xDR("LegajoNro")
                            TxAlumnoActivo.Text = xDR("ApyNom")
                            LimpiaCombo(CBAlumnos)
                            ' When origin is null this path shows "...", while the combo path
                            ' shows an empty string.
                            If Not IsDBNull(xDR("MigradoDe")) Then LBOrigen.Text = xDR("MigradoDe") Else LBOrigen.Text = "..."
                            If Not IsDBNull(xDR("MatrizLF")) Then TxMatrizLibroFolio.Text = xDR("MatrizLF") Else TxMatrizLibroFolio.Text = ""
                            PoneSitAca()
                        Else
                            MGral.Menbox("Error de registro para el DNI solicitado")
                        End If
                    End If
                Else
                    MGral.Menbox("Seleccione carrera")
                End If
                ' The filter box is emptied after every Enter, whether or not a student was found.
                LimpiaFilAlumnos()
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub LimpiaFilAlumnos()
        Try
            ' The flag is raised while the text is cleared, and it is always left False
            ' afterwards, even if it was True on entry.
            MGral.NoJodas = True
            TxFilDNI.Text = ""
            MGral.NoJodas = False
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grade grids for the current LegajoNro and IdC, one grid per academic year.
    ''' </summary>
    Private Sub PoneSitAca()
        Dim xDG As DataGridView
        Dim n As Integer
        Dim r As Long
        Dim xC As DataGridViewCell
        Try
            ' LegajoNro and the displayed name are saved here and put back after LimpiaDatos,
            ' which resets both.
            MGral.MiBox = TxAlumnoActivo.Text
            MAritmetico.L = MEvnevia.LegajoNro
            MGral.NoJodas = True
            LimpiaDatos()
            MEvnevia.LegajoNro = MAritmetico.L
            TxAlumnoActivo.Text = MGral.MiBox
            If MEvnevia.LegajoNro = 0 Then
                MGral.Menbox("Elija alumno/a por favor.")
                MGral.NoJodas = False
                Exit Sub
            End If

            xDG = DG1
            ' Only years 1 to 4 have their own grid. With AniosAca at 5, year 5 rebinds DG4, so
            ' DG4 ends up showing year 5.
            For n = 1 To MEvnevia.AniosAca
                Select Case n
                    Case 1 : xDG = DG1
                    Case 2 : xDG = DG2
                    Case 3 : xDG = DG3
                    Case 4 : xDG = DG4
                End Select
                With xDG
                    .DataSource = Nothing
                    ' The WHERE test on materias.IdC drops grade rows without a matching subject.
                    ' A grade whose situation has no secuencia row keeps a null Cod.
                    .DataSource = MUpD.Populate("SELECT notas.IdCursante, notas.IdM, notas.AnioCursada, notas.QMReq, notas.QMReqAprob, notas.QMReqCAprob, materias.QImpacta, materias.AnioAca, materias.Nombre, secuencia.Habilitacion, secuencia.Situacion, secuencia.Cod, notas.LegajoNro FROM (evnevia.notas LEFT JOIN evnevia.materias ON notas.IdM = materias.IdM) LEFT JOIN evnevia.secuencia ON notas.situacion = secuencia.Cod" & " WHERE materias.IdC = " & MEvnevia.IdC & " AND materias.AnioAca = " & CStr(n) & " And notas.LegajoNro = " & CStr(MEvnevia.LegajoNro) & " ORDER BY materias.Ordenador")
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
                        ' Situacion and Cod are hidden from view but are still read below to
                        ' choose each row's colour.
                        .Columns("Situacion").Visible = False
                        .Columns("Cod").Visible = False

                        .Columns("AnioCursada").HeaderText = "Año_L"
                        .Columns("Nombre").HeaderText = "Materias " & CStr(n) & "º Año"
                        .Columns("Habilitacion").HeaderText = "Habilitac."

                        .Columns("Nombre").Width = 250
                        .Columns("Habilitacion").Width = 100

                        .Columns("AnioCursada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                        ' Colours the Habilitacion cell by Cod: 1 is red, 2, 3, 4 and 8 are
                        ' yellow, 5 and 6 are teal, 7 is blue. Any other code keeps the default
                        ' style.
                        For r = 0 To .Rows.Count - 1
                            ' Rows with a null Cod are skipped and keep the default style.
                            If IsDBNull(.Rows(r).Cells("Cod").Value) Then Continue For
                            MEvnevia.MiCod = CInt(.Rows(r).Cells("Cod").Value)
                            MEvnevia.MiCodTx = CStr(.Rows(r).Cells("Situacion").Value)
                            xC = .Rows(r).Cells("Habilitacion")
                            If MEvnevia.MiCod = 1 Then
                                xC.Style.BackColor = Color.Red
                                xC.Style.ForeColor = Color.White
                            ElseIf MEvnevia.MiCod = 2 Or MEvnevia.MiCod = 3 Or MEvnevia.MiCod = 4 Or MEvnevia.MiCod = 8 Then
                                xC.Style.BackColor = Color.Yellow
                                xC.Style.ForeColor = Color.Black
                            ElseIf MEvnevia.MiCod = 5 Or MEvnevia.MiCod = 6 Then
                                xC.Style.BackColor = Color.Teal
                                xC.Style.ForeColor = Color.White
                            ElseIf MEvnevia.MiCod = 7 Then
                                xC.Style.BackColor = Color.Blue
                                xC.Style.ForeColor = Color.White
                            End If
                        Next r
                    End If
                    ' The grid is shown even when the student has no rows for that year.
                    .Visible = True
                End With
            Next n
            MGral.NoJodas = False
        Catch ex As Exception
            MGral.NoJodas = False
            MGral.Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The same pattern as the other three grids: the other grids' selections are cleared under the
    ''' flag so their handlers exit, then the flag is lowered and TomaMateria receives this grid and
    ''' the current row index.
    ''' </summary>
    Private Sub DG1_SelectionChanged(sender As Object, e As System.EventArgs) Handles DG1.SelectionChanged
        Try
            With DG1
                If MGral.NoJodas Then Exit Sub
                If IsNothing(.CurrentRow) Then Exit Sub
                MGral.NoJodas = True
                DG2.ClearSelection()
                DG3.ClearSelection()
                DG4.ClearSelection()
                MGral.NoJodas = False
                TomaMateria(DG1, .CurrentRow.Index)
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DG2_SelectionChanged(sender As Object, e As System.EventArgs) Handles DG2.SelectionChanged
        Try
            With DG2
                If MGral.NoJodas Then Exit Sub
                If IsNothing(.CurrentRow) Then Exit Sub
                MGral.NoJodas = True
                DG1.ClearSelection()
                DG3.ClearSelection()
                DG4.ClearSelection()
                MGral.NoJodas = False
                TomaMateria(DG2, .CurrentRow.Index)
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DG3_SelectionChanged(sender As Object, e As System.EventArgs) Handles DG3.SelectionChanged
        Try
            With DG3
                If MGral.NoJodas Then Exit Sub
                If IsNothing(.CurrentRow) Then Exit Sub
                MGral.NoJodas = True
                DG1.ClearSelection()
                DG2.ClearSelection()
                DG4.ClearSelection()
                MGral.NoJodas = False
                TomaMateria(DG3, .CurrentRow.Index)
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DG4_SelectionChanged(sender As Object, e As System.EventArgs) Handles DG4.SelectionChanged
        Try
            With DG4
                If MGral.NoJodas Then Exit Sub
                If IsNothing(.CurrentRow) Then Exit Sub
                MGral.NoJodas = True
                DG1.ClearSelection()
                DG2.ClearSelection()
                DG3.ClearSelection()
                MGral.NoJodas = False
                TomaMateria(DG4, .CurrentRow.Index)
                ' Only DG4 selects its current cell again after TomaMateria returns.
                .CurrentCell.Selected = True
            End With
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

#End Region

End Class
