' Shows the regular students of one subject with their two term grades, each as a letter (A, D or
' SC) and as a number from 0 to 10, and keeps both forms in step as the teacher edits them.
' DGParciales_CellEndEdit checks and normalises the typed value, then passes the column name and
' row to ProcesarCali. ProcesarCali derives the other form of the grade, decides whether the
' course is passed, writes the row to evnevia.notas and writes the results back into the grid.
' Moving to another row loads that student's observation history, and an entry can be opened by
' double click or Enter. NoJodas is raised while the grade grid is built so that SelectionChanged
' returns at once, and MEvnevia.LegajoNro and MNotas.IdCursante carry the current student between
' handlers.
Imports Microsoft.Office.Interop

''' <summary>
''' Teacher's grade sheet for one subject. Each grade edit is validated, reconciled between letter
''' and number, saved to evnevia.notas, and reflected back in the row.
''' </summary>
Public Class FAlumnosNotasXListado
    ''' <summary>
    ''' Set on load to the grade grid's background colour; zero grades are painted in it, while
    ''' every non-zero grade is painted black.
    ''' </summary>
    Friend MiColor As Color
    ''' <summary>
    ''' Cu1 to SituT hold the row being processed: numeric grades, letter grades, the pass flag, and
    ''' the situation code and text. CellEndEdit clears them on every edit and ProcesarCali fills
    ''' them from the row.
    ''' </summary>
    Friend Cu1 As Integer
    Friend Cu2 As Integer
    Friend Cu1T As String
    Friend Cu2T As String
    Friend CuApr As Boolean
    Friend Situ As Integer
    Friend SituT As String

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FAlumnosNotasXListado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' A typed character equal to MAritmetico.noSimD is swapped for MAritmetico.SimD before the
        ' focused control receives it.
        If CStr(e.KeyChar) = MAritmetico.noSimD Then e.KeyChar = MAritmetico.SimD
    End Sub

    Private Sub FAlumnosNotasXListado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            Me.Top = 0
            ' NoJodas stays True through the grid build and the checkbox reset, so
            ' SelectionChanged returns without loading observations halfway through.
            MGral.NoJodas = True
            Call PoneTextos()
            ' Captured before ArmaParciales, which uses it to colour the zero grades.
            MiColor = DGParciales.BackgroundColor
            Call ArmaParciales()
            CHSoloMisObs.Checked = False
            MGral.NoJodas = False
            ' The row current on opening is the student that "Agregar Observación" records.
            DGParciales_SelectionChanged(DGParciales, EventArgs.Empty)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
            ' Cleared here as well, otherwise an exception would leave SelectionChanged blocked
            ' for the life of the form.
            MGral.NoJodas = False
        End Try
    End Sub
    Private Sub PoneTextos()
        Try
            Me.LBCarrera.Text = "Carrera: " & MEvnevia.Carrera & ""
            Me.LBMateria.Text = "Materia: " & MEvnevia.Materia & ""
            Me.LBAnioAca.Text = "Año Académico: " & CStr(MEvnevia.AnioAca) & ""
            Me.LBAnioLectivo.Text = "Año Lectivo: " & CStr(MEvnevia.AnioLec) & ""
            Me.LBProfesor.Text = "Profesor/a: " & MEvnevia.Profesor & ""
            ' A non-empty Division shows the course and a dash for the group; an empty one shows
            ' the group number instead.
            If MEvnevia.Division <> "" Then
                Me.LBCurso.Text = "Curso: " & MEvnevia.Division & ""
                Me.LBGrupo.Text = "Grupo: ---"
            Else
                Me.LBCurso.Text = "Curso: ---"
                Me.LBGrupo.Text = "Grupo: " & CStr(MEvnevia.Grupo) & ""
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ArmaParciales()
        Dim DgX As DataGridView
        Dim X As Integer

        Try
            ' DataSource is cleared before the new query, so rows from an earlier load never mix
            ' with the new result.
            NoJodas = True
            DgX = DGParciales
            With DgX
                .VirtualMode = False
                .Visible = False
                .DataSource = Nothing
                ' The Curso query keeps only students whose reinscription has Condicion 'Regular'
                ' in the given Division. The other query filters by Grupo and applies no condition
                ' filter. Both sort by student name.
                If CursoOGrupo = "Curso" Then
                    .DataSource = MUpD.Populate("SELECT notas.IdCursante, alumnos.ApyNom, alumnos.DNI, alumnos.Cohorte, notas.Cuatri1Aprob, notas.Cuatri1, notas.Cuatri2Aprob, notas.Cuatri2, notas.CursadaAprobada, secuencia.Situacion, notas.situacion AS SituacionNro, reinscripcionanual.LegajoNro FROM ((evnevia.notas LEFT JOIN evnevia.reinscripcionanual ON reinscripcionanual.LegajoNro = notas.LegajoNro) LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro = notas.LegajoNro) LEFT JOIN evnevia.secuencia ON secuencia.Cod = notas.situacion WHERE notas.IdM = " & IdM & " AND reinscripcionanual.IdM = " & IdM & " AND reinscripcionanual.AnioLec = " & AnioLec & " AND reinscripcionanual.Division='" & Division & "' AND reinscripcionanual.Condicion='Regular' ORDER BY alumnos.ApyNom")
                Else
                    .DataSource = MUpD.Populate("SELECT notas.IdCursante, alumnos.ApyNom, alumnos.DNI, alumnos.Cohorte, notas.Cuatri1Aprob, notas.Cuatri1, notas.Cuatri2Aprob, notas.Cuatri2, notas.CursadaAprobada, secuencia.Situacion, notas.situacion AS SituacionNro, reinscripcionanual.LegajoNro FROM ((evnevia.notas LEFT JOIN evnevia.reinscripcionanual ON reinscripcionanual.LegajoNro = notas.LegajoNro) LEFT JOIN evnevia.alumnos ON alumnos.LegajoNro = notas.LegajoNro) LEFT JOIN evnevia.secuencia ON secuencia.Cod = notas.situacion WHERE(notas.IdM = " & IdM & " And reinscripcionanual.IdM = " & IdM & " And reinscripcionanual.AnioLec = " & AnioLec & " And reinscripcionanual.Grupo = " & Grupo & ") ORDER BY alumnos.ApyNom")
                End If
                ' With no rows, none of the column setup runs and the grid stays hidden; the Excel
                ' export and the observation list then have nothing to read.
                If .Rows.Count > 0 Then
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .RowHeadersVisible = False

                    ' IdCursante, SituacionNro and LegajoNro stay in the data but are hidden;
                    ' CellEndEdit and SelectionChanged read them as the row's keys.
                    .Columns("IdCursante").Visible = False
                    .Columns("SituacionNro").Visible = False
                    .Columns("LegajoNro").Visible = False

                    .Columns("ApyNom").ReadOnly = True
                    .Columns("Cohorte").ReadOnly = True
                    .Columns("DNI").ReadOnly = True
                    ' Only the four grade columns are editable, so CellEndEdit normally sees only
                    ' those names; CursadaAprobada and Situacion are set by ProcesarCali alone.
                    .Columns("Cuatri1Aprob").ReadOnly = False
                    .Columns("Cuatri1").ReadOnly = False
                    .Columns("Cuatri2Aprob").ReadOnly = False
                    .Columns("Cuatri2").ReadOnly = False
                    .Columns("CursadaAprobada").ReadOnly = True
                    .Columns("Situacion").ReadOnly = True

                    .Columns("ApyNom").HeaderText = "Apellido y Nombres"
                    .Columns("Cuatri1Aprob").HeaderText = "1er Cuatrim. (A-D-SC)"
                    .Columns("Cuatri1").HeaderText = "1er Cuatrim. (1-10)"
                    .Columns("Cuatri2Aprob").HeaderText = "2do Cuatrim. (A-D-SC)"
                    .Columns("Cuatri2").HeaderText = "2do Cuatrim. (1-10)"
                    .Columns("CursadaAprobada").HeaderText = "Cursada Aprobada"
                    .Columns("Situacion").HeaderText = "Situación"

                    .Columns("ApyNom").Width = 200

                    .Columns("DNI").Width = 70
                    .Columns("Cohorte").Width = 50

                    .Columns("Cuatri1").Width = 60
                    .Columns("Cuatri1Aprob").Width = 60
                    .Columns("Cuatri2").Width = 60
                    .Columns("Cuatri2Aprob").Width = 60

                    .Columns("CursadaAprobada").Width = 60
                    .Columns("Situacion").Width = 80

                    .Columns("Cuatri1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Cohorte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Cuatri1Aprob").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Cuatri2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Cuatri2Aprob").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("CursadaAprobada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    ' Zero grades get MiColor, so a 0 shows apart from real marks; ProcesarCali
                    ' repeats this colouring after each edit.
                    For X = 0 To .Rows.Count - 1
                        If .Rows(X).Cells("Cuatri1").Value = 0 Then .Rows(X).Cells("Cuatri1").Style.ForeColor = MiColor
                        If .Rows(X).Cells("Cuatri2").Value = 0 Then .Rows(X).Cells("Cuatri2").Style.ForeColor = MiColor
                    Next X
                    .Visible = True
                End If
            End With
            DgX = Nothing
            NoJodas = False
        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGParciales_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGParciales.CellEndEdit
        Dim Dgx As DataGridView
        Try
            ' Clearing the shared fields first means ProcesarCali never starts with values left
            ' over from another row.
            Cu1 = 0 : Cu2 = 0 : Cu1T = "" : Cu2T = "" : CuApr = False : Situ = 0 : SituT = ""
            Dgx = DGParciales
            ' These two keys are set before the column check, so MNotas.IdCursante and
            ' MEvnevia.LegajoNro change even when the edit leaves through the Exit Sub below.
            MNotas.IdCursante = CLng(Dgx.Rows(e.RowIndex).Cells("IdCursante").Value)
            MEvnevia.LegajoNro = CLng(Dgx.Rows(e.RowIndex).Cells("LegajoNro").Value)
            MiStr = Dgx.Columns(e.ColumnIndex).Name

            If MiStr = "Cuatri1Aprob" Then
                ' Any value other than A, D or SC, in any letter case, is replaced with SC. For
                ' example, "x" becomes SC after the message, and "a" passes the check.
                If UCase(Dgx.CurrentCell.Value) <> "A" AndAlso UCase(Dgx.CurrentCell.Value) <> "D" AndAlso UCase(Dgx.CurrentCell.Value) <> "SC" Then
                    Menbox("Valores permitidos A para Aprobado - D para Desaprobado - SC para Sin Calificar. Se colocará SC")
                    Dgx.CurrentCell.Value = "SC"
                End If
                ' Stores the upper-case form, so "a" is written back as "A"; ProcesarCali compares
                ' the letters case-sensitively.
                MiBox = UCase(Dgx.CurrentCell.Value)
                If Dgx.CurrentCell.Value <> MiBox Then Dgx.CurrentCell.Value = MiBox
            ElseIf MiStr = "Cuatri2Aprob" Then
                If UCase(Dgx.CurrentCell.Value) <> "A" AndAlso UCase(Dgx.CurrentCell.Value) <> "D" AndAlso UCase(Dgx.CurrentCell.Value) <> "SC" Then
                    Menbox("Valores permitidos A para Aprobado - D para Desaprobado - SC para Sin Calificar. Se colocará SC")
                    Dgx.CurrentCell.Value = "SC"
                End If
                MiBox = UCase(Dgx.CurrentCell.Value)
                If Dgx.CurrentCell.Value <> MiBox Then Dgx.CurrentCell.Value = MiBox
            ElseIf MiStr = "Cuatri1" Then
                ' Text that is not numeric becomes 0 before the conversion, so CInt below does not
                ' fail on it.
                If Not IsNumeric(Dgx.CurrentCell.Value) Then
                    Menbox("Se requiere un valor numérico. Se colocará 0")
                    Dgx.CurrentCell.Value = 0
                End If
                ' CInt rounds decimals, using banker's rounding at .5: 7.6 becomes 8 and 6.5
                ' becomes 6. The cell is then rewritten with the whole number. Values outside 0 to
                ' 10, such as 11 or -1, become 0.
                K = CInt(Dgx.CurrentCell.Value)
                If K < 0 Or K > 10 Then
                    Menbox("Valores enteros de 0 a 10. Se colocará 0")
                    Dgx.CurrentCell.Value = 0
                    K = 0
                End If
                If Dgx.CurrentCell.Value <> K Then Dgx.CurrentCell.Value = K
            ElseIf MiStr = "Cuatri2" Then
                If Not IsNumeric(Dgx.CurrentCell.Value) Then
                    Menbox("Se requiere un valor numérico. Se colocará 0")
                    Dgx.CurrentCell.Value = 0
                End If
                K = CInt(Dgx.CurrentCell.Value)
                If K < 0 Or K > 10 Then
                    Menbox("Valores enteros de 0 a 10. Se colocará 0")
                    Dgx.CurrentCell.Value = 0
                    K = 0
                End If
                If Dgx.CurrentCell.Value <> K Then Dgx.CurrentCell.Value = K
            Else
                Exit Sub
            End If
            Call ProcesarCali(MiStr, e.RowIndex)
            Dgx = Nothing
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ProcesarCali(ByVal CellActiva As String, ByVal Irow As Long)
        Dim Dgx As DataGridView
        Dim Mye As String

        Try
            Dgx = DGParciales

            'obtiene valores de la fila activa 
            Cu1 = CInt(Dgx.Rows(Irow).Cells("Cuatri1").Value)
            Cu2 = CInt(Dgx.Rows(Irow).Cells("Cuatri2").Value)
            Cu1T = CStr(Dgx.Rows(Irow).Cells("Cuatri1Aprob").Value)
            Cu2T = CStr(Dgx.Rows(Irow).Cells("Cuatri2Aprob").Value)
            CuApr = CBool(Dgx.Rows(Irow).Cells("CursadaAprobada").Value)
            Situ = CInt(Dgx.Rows(Irow).Cells("SituacionNro").Value)
            SituT = CStr(Dgx.Rows(Irow).Cells("Situacion").Value)

            'evalua valores ingresados y los procesa

            Mye = CellActiva

            ' When a letter is edited, a number that contradicts it is reset to 0. SC always
            ' clears the number. A with 2 gives 0, A with 7 keeps 7, and D with 5 gives 0.
            If Mye = "Cuatri1Aprob" Then
                If Cu1T = "SC" Then
                    Cu1 = 0
                ElseIf Cu1T = "A" Then
                    If Cu1 > 0 And Cu1 < 4 Then Cu1 = 0
                ElseIf Cu1T = "D" Then
                    If Cu1 > 3 Then Cu1 = 0
                End If
            ElseIf Mye = "Cuatri2Aprob" Then
                If Cu2T = "SC" Then
                    Cu2 = 0
                ElseIf Cu2T = "A" Then
                    If Cu2 > 0 And Cu2 < 4 Then Cu2 = 0
                ElseIf Cu2T = "D" Then
                    If Cu2 > 3 Then Cu2 = 0
                End If
            ElseIf Mye = "Cuatri1" Then
                ' When a number is edited, it sets the letter: 0 gives SC, 1 to 3 give D, and 4 to
                ' 10 give A. For example, 7 gives A and 2 gives D.
                If Cu1 > 3 Then
                    Cu1T = "A"
                ElseIf Cu1 = 0 Then
                    Cu1T = "SC"
                ElseIf Cu1 > 0 AndAlso Cu1 < 4 Then
                    Cu1T = "D"
                End If
            ElseIf Mye = "Cuatri2" Then
                If Cu2 > 3 Then
                    Cu2T = "A"
                ElseIf Cu2 = 0 Then
                    Cu2T = "SC"
                ElseIf Cu2 > 0 AndAlso Cu2 < 4 Then
                    Cu2T = "D"
                End If
            End If

            ' MAritmetico.K is written into CursadaAprobada: 1 only when both terms are A,
            ' otherwise it stays 0.
            MAritmetico.K = 0
            If Cu1T = "A" AndAlso Cu2T = "A" Then
                MAritmetico.K = 1
                CuApr = True
                ' The first write stores the grades with CursadaAprobada 1 and Situacion 5 before
                ' SitUnaMateUnLeg is called. The code and its text from evnevia.secuencia then
                ' replace 5 in the second write below.
                MiBool = MUpD.UpWGral("evnevia.notas", "Cuatri1=" & Cu1 & ",Cuatri1Aprob='" & Cu1T & "',Cuatri2=" & Cu2 & ",Cuatri2Aprob='" & Cu2T & "',CursadaAprobada=" & MAritmetico.K & ",Situacion=5", "WHERE IdCursante=" & MNotas.IdCursante & "")
                Situ = MNotas.SitUnaMateUnLeg(MEvnevia.LegajoNro, MEvnevia.IdM)
                SituT = MUpD.SelectValorMy("xxx", "SELECT Situacion FROM evnevia.secuencia WHERE Cod=" & Situ & "")
            Else
                ' Any term that is not A clears the pass flag and sets situation 3, "Cursando",
                ' without a secondary lookup.
                CuApr = False
                Situ = 3
                SituT = "Cursando"
            End If

            'actualiza tabla notas

            MiBool = MUpD.UpWGral("evnevia.notas", "Cuatri1=" & Cu1 & ",Cuatri1Aprob='" & Cu1T & "',Cuatri2=" & Cu2 & ",Cuatri2Aprob='" & Cu2T & "',CursadaAprobada=" & MAritmetico.K & ",Situacion=" & Situ & "", "WHERE IdCursante=" & MNotas.IdCursante & "")

            'actualiza Dgx 

            'parciales
            Dgx.Rows(Irow).Cells("Cuatri1").Value = Cu1
            Dgx.Rows(Irow).Cells("Cuatri2").Value = Cu2
            Dgx.Rows(Irow).Cells("Cuatri1Aprob").Value = Cu1T
            Dgx.Rows(Irow).Cells("Cuatri2Aprob").Value = Cu2T
            Dgx.Rows(Irow).Cells("CursadaAprobada").Value = CuApr
            Dgx.Rows(Irow).Cells("SituacionNro").Value = Situ
            Dgx.Rows(Irow).Cells("Situacion").Value = SituT

            ' The colour is refreshed here because an edit can move a grade to or from 0.
            If Cu1 = 0 Then
                Dgx.Rows(Irow).Cells("Cuatri1").Style.ForeColor = MiColor
            Else
                Dgx.Rows(Irow).Cells("Cuatri1").Style.ForeColor = Color.Black
            End If
            If Cu2 = 0 Then
                Dgx.Rows(Irow).Cells("Cuatri2").Style.ForeColor = MiColor
            Else
                Dgx.Rows(Irow).Cells("Cuatri2").Style.ForeColor = Color.Black
            End If

            Dgx = Nothing
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnProcesarParciales_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If NoJodas Then Exit Sub
            If DGParciales.Visible = False Then Exit Sub
            NoJodas = True
            Me.Cursor = Cursors.WaitCursor
            MNotas.ProcesaImpactosVariosLegajos(IdM, DGParciales, "C")
            Me.Cursor = Cursors.Default
            Menbox("Legajos Actualizados")
            NoJodas = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAyuda_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAyuda.Click
        Try
            MiStr = ""
            ' The help text describes the same mapping that ProcesarCali applies: 0 is SC, 1 to 3
            ' are D, 4 to 10 are A, and both terms at A approve the course.
            MiStr = MiStr & "Calificaciones Parciales:" & vbCr & "La calificación requerida es A para Aprobado - D para Desaprobado o bien SC para Sin Calificar." & vbCr
            MiStr = MiStr & "Cuando el sistema observa A en el 1er cuatrimestre y A en el segundo coloca tilde en Cursada Aprobada y reprocesa la situación a 'Final Habilitado' o bien a 'Adeuda Previas'." & vbCr
            MiStr = MiStr & "Cuando el sistema observa D o bien SC en cualquiera de los cuatrimestres quita el tilde de Cursada Aprobada y reprocesa la situiación a 'Cursando'." & vbCr
            MiStr = MiStr & "Califique con texto (A-D-SC) y luego agregue la nota numérica a título informativo. El sistema eliminará incoherencias (Ej: A y 2)" & vbCr
            MiStr = MiStr & "Sí califica con nota numérica el sistema procederá de la siguiente manera: interpreta el 0(cero) como SC, 1 a 3 como D y 4 a 10 como A." & vbCr & vbCr
            MiStr = MiStr & "Observaciones." & vbCr
            MiStr = MiStr & "Toda observación queda en el histórico del alumno." & vbCr
            MiStr = MiStr & "Se propone para devoluciones cualitativas." & vbCr
            MiStr = MiStr & "Se registra Observación, Profesor/a, Materia, Fecha." & vbCr
            MiStr = MiStr & "Si utiliza el tilde 'Solo mis observaciones' puede luego destildarlo." & vbCr
            MiStr = MiStr & "Para abrir las observaciones realizadas haga doble cilc sobre alguna de las celdas o bien clic + enter."
            Menbox(MiStr)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAgregarObservacion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAgregarObservacion.Click
        Try
            FObservacionesAgregar.ShowDialog()
            ' The list is rebuilt only when MEvnevia.Observacion is not empty after the dialog
            ' closes.
            If MEvnevia.Observacion <> "" Then Call ArmaObservaciones()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DGParciales_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGParciales.SelectionChanged
        Dim Dgx As DataGridView
        Try
            Dgx = DGParciales
            If NoJodas Then Exit Sub
            If IsNothing(Dgx.CurrentRow) Then Exit Sub
            ' ArmaObservaciones filters by MEvnevia.LegajoNro, so it must be set first.
            MEvnevia.LegajoNro = CLng(Dgx.Rows(Dgx.CurrentRow.Index).Cells("LegajoNro").Value)
            MEvnevia.Alumno = CStr(Dgx.Rows(Dgx.CurrentRow.Index).Cells("ApyNom").Value)
            Call ArmaObservaciones()
            Dgx = Nothing
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ArmaObservaciones()
        Dim Dgx As DataGridView
        Try
            ' The list is hidden and emptied first; it is shown again only when the new query
            ' returns rows, so a student with no history leaves it hidden.
            Dgx = DGObservaciones
            Dgx.Visible = False
            Dgx.DataSource = Nothing
            ' The checkbox limits the list to observations with the current MEvnevia.IdP. The
            ' filter takes effect the next time this list is rebuilt.
            If CHSoloMisObs.Checked Then
                ' Both queries are limited to MEvnevia.LegajoNro and ordered newest first; the
                ' checked version also requires the current MEvnevia.IdP.
                Dgx.DataSource = MUpD.Populate("SELECT hisobsalu.Idhis, hisobsalu.Fecha, hisobsalu.Profesor, carreras.DenomInter, materias.DenomInt FROM (evnevia.hisobsalu LEFT JOIN evnevia.carreras ON carreras.IdC= hisobsalu.IdC) LEFT JOIN evnevia.materias ON materias.IdM = hisobsalu.IdM WHERE hisobsalu.LegajoNro=" & MEvnevia.LegajoNro & " AND hisobsalu.IdP = " & MEvnevia.IdP & " ORDER BY hisobsalu.Fecha DESC")
            Else
                Dgx.DataSource = MUpD.Populate("SELECT hisobsalu.Idhis, hisobsalu.Fecha, hisobsalu.Profesor, carreras.DenomInter, materias.DenomInt FROM (evnevia.hisobsalu LEFT JOIN evnevia.carreras ON carreras.IdC= hisobsalu.IdC) LEFT JOIN evnevia.materias ON materias.IdM = hisobsalu.IdM WHERE hisobsalu.LegajoNro=" & MEvnevia.LegajoNro & " ORDER BY hisobsalu.Fecha DESC")
            End If
            If Dgx.Rows.Count > 0 Then
                Dgx.RowHeadersVisible = False
                Dgx.AllowUserToAddRows = False
                Dgx.AllowUserToDeleteRows = False
                ' Idhis is hidden but kept, because double click and Enter read it to choose the
                ' observation to open.
                Dgx.Columns("Idhis").Visible = False
                Dgx.Columns("DenomInter").HeaderText = "Carrera"
                ' The career column gets a header and a width but is not shown.
                Dgx.Columns("DenomInter").Visible = False
                Dgx.Columns("Profesor").HeaderText = "Profesor/a"
                Dgx.Columns("DenomInt").HeaderText = "Materia"
                Dgx.Columns("Fecha").Width = 70
                Dgx.Columns("Profesor").Width = 70
                Dgx.Columns("DenomInter").Width = 70
                Dgx.Columns("DenomInt").Width = 70
                Dgx.Visible = True
            End If
            Dgx = Nothing
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGObservaciones_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGObservaciones.CellMouseDoubleClick
        Dim Dgx As DataGridView
        Try
            Dgx = DGObservaciones
            If IsNothing(Dgx.CurrentRow) Then Exit Sub
            ' The Idhis of the current row is placed in K before FObservacionesVer is shown.
            K = CLng(Dgx.Rows(Dgx.CurrentRow.Index).Cells("Idhis").Value)
            ' Closed first, so that a viewer still open loads the chosen observation.
            FObservacionesVer.Close()
            FObservacionesVer.Show()
            Dgx = Nothing
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub DGObservaciones_KeyDown(sender As Object, e As KeyEventArgs) Handles DGObservaciones.KeyDown
        Dim Dgx As DataGridView
        Try
            If (e.KeyCode = Keys.Enter) Then
                ' Suppressing the key press keeps the Enter from passing on as a key press, so it
                ' only opens the observation.
                e.SuppressKeyPress = True
                Dgx = DGObservaciones
                If IsNothing(Dgx.CurrentRow) Then Exit Sub
                K = CLng(Dgx.Rows(Dgx.CurrentRow.Index).Cells("Idhis").Value)
                FObservacionesVer.Close()
                FObservacionesVer.Show()
                Dgx = Nothing
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAExcel_Click(sender As Object, e As EventArgs) Handles BtnAExcel.Click
        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Application
        Dim i As Long
        Dim j As Integer
        Dim DgX As DataGridView
        Try
            Me.Cursor = Cursors.WaitCursor

            DgX = DGParciales
            ' K counts the visible columns and is then reduced by one for MiLetra. L is the row
            ' count plus one. With the nine visible grade columns and 30 students, K is 8 and L is
            ' 31, so the paste range runs from A2 to row 32.
            K = 0 : L = 0
            For j = 0 To DgX.Columns.Count - 1
                If DgX.Columns(j).Visible Then K += 1
            Next j
            K -= 1 : L = DgX.Rows.Count + 1

            ' Header text is included in the copy, so the pasted block starts with a heading row
            ' at row 2, under the title row.
            DgX.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            ' Every cell is selected so the copy covers the whole grid; ClearSelection near the
            ' end undoes this.
            DgX.SelectAll()
            Clipboard.SetDataObject(TextoDeGrilla(DgX))
            DgX = Nothing

            xlApp = New Microsoft.Office.Interop.Excel.Application
            ' xlWorkBook is declared as Excel.Application and holds the same application as xlApp,
            ' so Workbooks.Add and Visible act on one Excel instance.
            xlWorkBook = xlApp.Application
            xlWorkBook.Workbooks.Add()
            ' The target range is selected first, so ActiveSheet.Paste places the grid at A2 of
            ' the new workbook.
            xlApp.Range("A2:" & MiLetra(CInt(K)) & "" & (L + 1) & "").Select()

            xlApp.ActiveSheet.Paste()

            xlApp.Range("A2:" & MiLetra(CInt(K)) & "" & (L + 1) & "").Select()

            'En este bloque, se le coloca propiedades a las celdas utilizadas, para que estas no misfuncionen en el Excel'
            With xlApp.Selection
                .WrapText = False
                .Orientation = 0
                .AddIndent = False
                .ShrinkToFit = False
                .MergeCells = False
            End With
            'En este bloque, se le coloca propiedades a las celdas utilizadas, para que estas no misfuncionen en el Excel'

            xlApp.Range("A1:A1").Value = "Profesor/a: " & MEvnevia.Profesor & ""
            xlApp.Range("C1:C1").Value = "Materia: " & MEvnevia.Materia & ""
            xlApp.Range("E1:E1").Value = MEvnevia.AnioLec
            ' The leading apostrophe makes Excel keep the date as literal text instead of
            ' converting it.
            xlApp.Range("G1:G1").Value = "'" & FechaL(Today) & ""

            ' Replaces the pasted headings in D2 to G2 with shorter ones. In the query's visible
            ' order, columns D to G are Cuatri1Aprob, Cuatri1, Cuatri2Aprob and Cuatri2.
            xlApp.Range("D2:D2").Value = "1er Cuatrim."
            xlApp.Range("E2:E2").Value = "1ro Nota"
            xlApp.Range("F2:F2").Value = "2do Cuatrim."
            xlApp.Range("G2:G2").Value = "2do Nota"

            ' AutoFit covers the title row and the whole pasted block, so columns widen to fit the
            ' longest name.
            xlApp.Range("A1:" & MiLetra(CInt(K)) & "" & (L + 2) & "").EntireColumn.AutoFit()
            xlApp.Range("A1:A1").Select()
            ' Excel is made visible only after filling and formatting are done, so the user sees
            ' the finished sheet.
            xlWorkBook.Visible = True
            xlWorkBook = Nothing
            i = L + 2
            DgX = DGParciales
            ' Removes the selection left by SelectAll, so the grid does not stay fully highlighted
            ' after the export.
            DgX.ClearSelection()
            DgX = Nothing
            xlApp = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
