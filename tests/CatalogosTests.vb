Imports System.Reflection

' Careers, subjects, teachers, staff roles, this year's divisions and the reports, each through its form
' as the menu opens it, after the program's start and a staff login, on the real database.
Public Class CatalogosTests
    ''' <summary>
    ''' Read once for the whole class, so every seed row, every cohort offset such as Anio - 1 or
    ''' Anio - 9, and every assertion on AnioINI, AnioLec or secuenciacarga uses the same calendar
    ''' year.
    ''' </summary>
    Private Shared ReadOnly Anio As Integer = Year(Today)

    ''' <summary>
    ''' The project's default form instances; the tests rely on each menu item showing that same
    ''' instance, so the form they inspect is the one that is open.
    ''' </summary>
    Private ReadOnly Property Formas As CalriLia.My.MyProject.MyForms
        Get
            Return CalriLia.My.MyProject.Forms
        End Get
    End Property

    ' Opens an item of the main form's menu.
    Private Sub Abre(texto As String)
        ' First throws when no menu item has exactly this text, which fails the test at once;
        ' DoEvents lets the opened form finish loading before the test touches its controls.
        Sesion.Opciones().First(Function(i) i.Text = texto).PerformClick()
        Application.DoEvents()
    End Sub

    ' Runs a user's action: answers its input boxes in order, its yes/no questions with Yes, closes its messages
    ' and returns their texts.
    Private Function Corre(accion As Action, ParamArray respuestas As String()) As String
        ' Answers are handed out in the order the input boxes appear, one per box.
        Dim Cola As New Queue(Of String)(respuestas)
        Dim Textos As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread. The modal loop of a message box or input
        ' box keeps pumping those ticks, so the handler can answer a dialog while the action is
        ' still blocked inside it.
        Using Reloj As New Timer With {.Interval = 50}
            AddHandler Reloj.Tick, Sub()
                                       ' A snapshot, because clicking OK or Yes, or closing a
                                       ' window, changes OpenForms during the loop.
                                       For Each w As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           ' Only visible modal windows count, so the main form
                                           ' and any non-modal forms the action leaves open are
                                           ' skipped.
                                           If Not (w.Visible AndAlso w.Modal) Then Continue For
                                           Dim Botones = w.Controls.OfType(Of Button)()
                                           ' Message boxes are recognised by the window's class
                                           ' name, and their text comes from its private field
                                           ' through reflection, since the box exposes no public
                                           ' text.
                                           If w.GetType().Name = "MessageBoxForm" Then
                                               Textos.Add(CStr(w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w)))
                                               Dim Si = Botones.FirstOrDefault(Function(b) b.Text = "Yes")
                                               ' A yes/no question gets Yes; a box without a Yes
                                               ' button is simply closed. Texts are collected in
                                               ' the order the boxes appeared.
                                               If Si IsNot Nothing Then Si.PerformClick() Else w.Close()
                                           ElseIf Cola.Count > 0 Then
                                               w.Controls.OfType(Of TextBox).First().Text = Cola.Dequeue()
                                               Botones.First(Function(b) b.Text = "OK").PerformClick()
                                           End If
                                       Next
                                   End Sub
            ' Started before the action, because the action may block in its first dialog before
            ' control returns here.
            Reloj.Start()
            accion()
            ' Using disposes the timer once the action returns, so no later tick can answer a
            ' dialog that belongs to the next call.
            Application.DoEvents()
        End Using
        ' Returns an empty string when no message appeared; several tests assert "" to prove an
        ' action stayed silent.
        Return String.Join(" | ", Textos)
    End Function

    ' Raises a control's event as the user's gesture does (LostFocus, Validated, CellEndEdit...).
    Private Sub Dispara(control As Object, evento As String, Optional e As EventArgs = Nothing)
        ' Calls the control's protected OnX method by name, which raises the event and runs the
        ' form's handlers as real input would. A missing e becomes EventArgs.Empty.
        control.GetType().GetMethod("On" & evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' The form stores a text box only when the given event fires (LostFocus or Validated), so
    ''' setting Text alone would save nothing.
    ''' </summary>
    Private Sub Escribe(caja As TextBox, texto As String, evento As String)
        caja.Text = texto
        Dispara(caja, evento)
    End Sub

    ' Types a value into a grid cell and ends the edit.
    Private Sub Edita(grilla As DataGridView, fila As Integer, columna As String, valor As Object)
        ' The cell is made current first, so a handler that reads CurrentCell sees the edited row.
        ' Then CellEndEdit is raised with that column's index and row.
        grilla.CurrentCell = grilla.Rows(fila).Cells(columna)
        grilla.CurrentCell.Value = valor
        Dispara(grilla, "CellEndEdit", New DataGridViewCellEventArgs(grilla.Columns(columna).Index, fila))
    End Sub

    Private Function Columna(grilla As DataGridView, nombre As String) As String
        ' Rows are joined by commas and the new-row placeholder is skipped, so a two-row column
        ' with empty cells reads as a lone ",".
        Return String.Join(",", grilla.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(nombre).Value)))
    End Function

    Private Function Fila(sql As String, ParamArray valores As Object()) As String
        ' Only the first row is read, and it must exist. Values are joined by spaces with booleans
        ' rendered as True or False, which gives assertion strings such as "True 3 Matemática".
        Return String.Join(" ", Bd.Filas(sql, valores).Rows(0).ItemArray.Select(Function(v) CStr(v)))
    End Function

    ' The text of the workbook that an export leaves in salidas/ (A1:H6, a row's cells joined by ";"), read back
    ' through the Excel stand-in.
    Private Function Exporta(accion As Action) As String
        ' The export is expected to leave exactly one new file here. The listing taken before the
        ' action lets Single find it, and Single fails on none or on several.
        Dim Carpeta = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "salidas")
        IO.Directory.CreateDirectory(Carpeta)
        Dim Antes = IO.Directory.GetFiles(Carpeta)
        accion()
        Dim Xl As New Microsoft.Office.Interop.Excel.Application
        Xl.Workbooks.Open(IO.Directory.GetFiles(Carpeta).Except(Antes).Single())
        ' Each of rows 1 to 6 has its trailing empty cells trimmed, so a blank row becomes an
        ' empty entry. The expected "|Profesor/a;DNI|…|…||" therefore means row 1 is blank, the
        ' header is in row 2, two data rows follow, and rows 5 and 6 are empty.
        Return String.Join("|", Enumerable.Range(1, 6).Select(Function(f) String.Join(";", "ABCDEFGH".Select(Function(c) CStr(Xl.Range(c & f).Value))).TrimEnd(";"c)))
    End Function

    ' Career 1 (Matemática, 2 years, basic data validated): Álgebra and Geometría in 1st year, Análisis in 2nd,
    ' and one student with a notas row for each.
    Private Sub Semilla()
        ' Every table the seed or the forms touch is emptied first, so IdM 11 to 13 and all row
        ' counts are known. The INSERT…SELECT from materias then gives the student exactly one
        ' notas row per subject.
        Bd.Vacia("carreras", "materias", "correlativas", "correleg", "alumnos", "notas", "secuenciacarga", "divisiones",
                 "reinscripcionanual", "egresados_datos", "inactivos_datos", "inactivos_notas")
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, CodCarrera, DenomInter, AniosAca, QMate, Vigente, DatosBasicos) VALUES (1, 'MAT', 'Matemática', 2, 3, 1, 1)")
        Bd.Ejecuta("INSERT INTO evnevia.materias (IdM, IdC, AnioAca, Nombre, Ordenador) VALUES (11, 1, 1, 'Álgebra', 1), (12, 1, 1, 'Geometría', 2), (13, 1, 2, 'Análisis', 3)")
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, ApyNom, DNI, Cohorte) VALUES (1, 10100001, 'LÓPEZ, Eva', '40111222', @p0)", Anio - 1)
        Bd.Ejecuta("INSERT INTO evnevia.notas (LegajoNro, IdC, IdM) SELECT 10100001, 1, IdM FROM evnevia.materias")
    End Sub

    <Fact>
    Public Sub Carreras_AltaEdicionConvalidacionYVigencia()
        ' The session user's name contains an apostrophe; it must reach the Usuario column
        ' unchanged when the career is validated.
        Sesion.Entra("SEC", "30111222", "D'ANGELO, Ana")
        Bd.Vacia("carreras", "alumnos", "notas", "inactivos_datos", "inactivos_notas")
        Abre("Carreras")
        Dim F = Formas.FCarreras
        ' Editing must be switched on before a career can be added.
        F.BtnModificar.PerformClick()
        ' The input box takes the internal name. The assertion shows the code MAT is derived from
        ' it and the start year is set to the current one.
        Corre(Sub() F.BtnAgregarCarrera.PerformClick(), "Matemática")
        Dim IdC = Bd.Valor("SELECT IdC FROM evnevia.carreras WHERE CodCarrera = 'MAT' AND DenomInter = 'Matemática' AND Vigente = 1 AND AnioINI = @p0", Anio)
        Assert.NotNull(IdC)
        Assert.Equal("Matemática", F.TxDenominacionInterna.Text)
        ' Editing can be turned off and on again.
        F.BtnModificar.PerformClick()
        Assert.True(F.BtnModificar.Enabled)
        F.BtnModificar.PerformClick()
        ' Each box writes its own column when it loses focus and the check box saves when it
        ' changes, so the single Fila read confirms all six columns.
        Escribe(F.TxDenominacionOficial, "Profesorado de Matemática", "LostFocus")
        Escribe(F.TxTitulo, "Profesor/a de Matemática", "LostFocus")
        Escribe(F.TxQAnios, "4", "LostFocus")
        Escribe(F.TxAnioAcadeINI, "2020", "LostFocus")
        Escribe(F.TxAnioUltCohorte, "0", "LostFocus")
        F.CHConFonoaudiologia.Checked = True
        Assert.Equal("Profesorado de Matemática Profesor/a de Matemática 4 2020 0 True", Fila("SELECT Denominacion, Titulo, AniosAca, AnioINI, AnioFIN, FonoSI FROM evnevia.carreras"))
        ' The validation records who did it (a name with an apostrophe too).
        Assert.Contains("Carrera convalidada", Corre(Sub() F.BtnConvalidarDatosBasicos.PerformClick()))
        Assert.Equal("True D'ANGELO, Ana", Fila("SELECT DatosBasicos, Usuario FROM evnevia.carreras"))
        ' Not current: its students go to the inactive tables.
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, ApyNom, DNI) VALUES (@p0, 10100001, 'LÓPEZ, Eva', '40111222')", IdC)
        Bd.Ejecuta("INSERT INTO evnevia.notas (LegajoNro, IdC, IdM, NotaDefinitiva) VALUES (10100001, @p0, 1, 8)", IdC)
        ' Withdrawing the career moves its student and grades: the career loses its validation,
        ' one inactive data row and one inactive grade (the 8) appear, and alumnos and notas are
        ' left empty.
        Assert.Contains("migración de 1 alumnos", Corre(Sub() F.BtnCarreraNoVigente.PerformClick()))
        Assert.True(F.LBNoVigente.Visible)
        Assert.Equal("False False 1 1 0 0", Fila("SELECT Vigente, DatosBasicos, (SELECT COUNT(*) FROM evnevia.inactivos_datos WHERE ApyNom = 'LÓPEZ, Eva'), " &
                                                "(SELECT COUNT(*) FROM evnevia.inactivos_notas WHERE NotaDefinitiva = 8), (SELECT COUNT(*) FROM evnevia.alumnos), (SELECT COUNT(*) FROM evnevia.notas) FROM evnevia.carreras"))
        ' The "vigentes" listing shows only current careers, so it is empty after the withdrawal
        ' and shows MAT again after the career is restored.
        Dispara(F.LBCarrerasVigentes, "Click")
        Assert.Equal(0, F.DGCarreras.Rows.Count)
        Corre(Sub() F.BtnReVigente.PerformClick())
        Dispara(F.LBCarrerasVigentes, "Click")
        Assert.Equal("MAT", Columna(F.DGCarreras, "CodCarrera"))
        Assert.True(F.LBVigente.Visible)
        F.Close()
    End Sub

    <Fact>
    Public Sub Carreras_CodigoUnicoYConvalidacionRechazadaConUnCampoVacio()
        Sesion.Entra("SEC", "30111222")
        Bd.Vacia("carreras")
        ' Seven careers that all share code HIS, with career i + 1 missing field i. Each
        ' validation attempt must therefore be refused for a different reason.
        Dim Campos = {"CodCarrera", "DenomInter", "Denominacion", "Titulo", "AniosAca", "AnioINI", "AnioFIN"}
        For i = 0 To 6
            Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, CodCarrera, DenomInter, Denominacion, Titulo, AniosAca, AnioINI, AnioFIN, Vigente) VALUES (@p0, 'HIS', @p1, 'Oficial', 'Título', 3, 2020, 0, 1)", i + 1, "Historia " & i)
            Bd.Ejecuta("UPDATE evnevia.carreras SET " & Campos(i) & " = NULL WHERE IdC = @p0", i + 1)
        Next
        Abre("Carreras")
        Dim F = Formas.FCarreras
        Dim Textos As New List(Of String)
        ' Each row in turn is made current before the validation is tried, and its message is
        ' kept.
        For r = 0 To 6
            F.DGCarreras.CurrentCell = F.DGCarreras.Rows(r).Cells("CodCarrera")
            Textos.Add(Corre(Sub() F.BtnConvalidarDatosBasicos.PerformClick()))
        Next
        ' The messages are sorted ordinally, so only the set is checked, not which row produced
        ' which message: exactly seven distinct messages, one per missing field.
        Assert.Equal({"Indique el año de ingreso de la primera cohorte, por favor", "Indique el año de ingreso de la última cohorte, por favor.",
                      "Indique el código de carrera, por favor", "Indique el título, por favor", "Indique la Denominación Oficial, por favor",
                      "Indique la cantidad de AÑOS académicos, por favor", "Indique la denominación interna, por favor"}, Textos.OrderBy(Function(t) t, StringComparer.Ordinal))
        Assert.Equal(0L, Bd.Valor("SELECT COUNT(*) FROM evnevia.carreras WHERE DatosBasicos = 1"))
        ' A new career's code: the name's first three letters, numbered from 2 while taken.
        F.BtnModificar.PerformClick()
        Corre(Sub() F.BtnAgregarCarrera.PerformClick(), "Historia del Arte")
        Corre(Sub() F.BtnAgregarCarrera.PerformClick(), "Histología")
        Assert.Equal("HIS2 HIS3", Fila("SELECT (SELECT CodCarrera FROM evnevia.carreras WHERE DenomInter = 'Historia del Arte'), (SELECT CodCarrera FROM evnevia.carreras WHERE DenomInter = 'Histología')"))
        F.Close()
    End Sub

    ' "Ver secuencia" downloads SecuConfi.rtf from the file server into MiUbi and shows its text.
    <Fact>
    Public Sub Carreras_VerSecuenciaDescargaYMuestraElRtf()
        Sesion.Entra("SEC", "30111222")
        ' The local copy is deleted first, so its existence afterwards proves the button fetched
        ' it. MiUbi is joined by plain concatenation and must end with a separator.
        IO.File.Delete(MiUbi & "SecuConfi.rtf")
        Abre("Carreras")
        Assert.Equal("", Corre(Sub() Formas.FCarreras.BtnVerSecuencia.PerformClick()))
        Assert.True(IO.File.Exists(MiUbi & "SecuConfi.rtf"))
        Assert.Contains("Secuencia de Configuración de una carrera", Formas.FSecuenciaDeConfiguracion.RTBSecuencia.Text)
        Formas.FSecuenciaDeConfiguracion.Close()
        Formas.FCarreras.Close()
    End Sub

    <Fact>
    Public Sub Materias_AltaNombreMarcasOrdenBajaYConvalidacion()
        Sesion.Entra("DIR", "30222333")
        Semilla()
        Abre("Materias")
        Dim F = Formas.FMaterias
        ' Choosing the career loads its subjects in Ordenador order.
        F.CBCarreras.SelectedValue = 1
        Assert.Equal("Álgebra,Geometría,Análisis", Columna(F.DGMaterias, "Nombre"))
        Assert.Equal("3 materias", F.LBQMaterias.Text)
        F.BtnModificar.PerformClick()
        ' Down on the subject the grid stands on: Álgebra after Geometría.
        F.BtnBajar.PerformClick()
        ' Two input boxes, year then name. The new subject becomes IdM 14 with Ordenador 4, and
        ' the seeded student gets a notas row for it straight away.
        Corre(Sub() F.BtnAgregarMateria.PerformClick(), "2", "Didáctica")
        Assert.Equal("14 2 4 1", Fila("SELECT IdM, AnioAca, Ordenador, (SELECT COUNT(*) FROM evnevia.notas WHERE notas.IdM = materias.IdM) FROM evnevia.materias WHERE Nombre = 'Didáctica'"))
        ' After the move down the order is Geometría, Álgebra, Análisis, Didáctica, so row 3 is
        ' the new subject.
        F.DGMaterias.CurrentCell = F.DGMaterias.Rows(3).Cells("Nombre")
        Escribe(F.TxMateria, "Didáctica de la Matemática", "Validated")
        ' Each check box and the radio button is saved as soon as it changes.
        F.CHMateriaXGRUPOS.Checked = True
        F.CHParejaPedagogica.Checked = True
        F.CHPromocional.Checked = True
        F.CHContraturno.Checked = True
        F.RBCuatrimestral.Checked = True
        Assert.Equal("Didáctica de la Matemática True True True True True", Fila("SELECT Nombre, MateXGrupos, ParejaPedagogica, Promocional, ContraTurno, Cuatrimestral FROM evnevia.materias WHERE IdM = 14"))
        ' Moving row 3 up swaps its Ordenador with Análisis (4 and 3), while the earlier move down
        ' left Álgebra and Geometría at 2 and 1.
        F.BtnSubir.PerformClick()
        Assert.Equal("11:2 12:1 13:4 14:3", Fila("SELECT GROUP_CONCAT(IdM, ':', Ordenador ORDER BY IdM SEPARATOR ' ') FROM evnevia.materias"))
        F.DGMaterias.CurrentCell = F.DGMaterias.Rows(3).Cells("Nombre")
        Assert.Equal("Análisis", F.TxMateria.Text)
        ' Deleting Análisis also deletes its notas rows; QMate then drops to 3 when the structure
        ' is validated.
        Corre(Sub() F.BtnEliminarMateria.PerformClick())
        Assert.Equal("Geometría,Álgebra,Didáctica de la Matemática", Columna(F.DGMaterias, "Nombre"))
        Assert.Equal(0L, Bd.Valor("SELECT COUNT(*) FROM evnevia.notas WHERE IdM = 13"))
        ' Validating the structure records it, the number of subjects and this year's load sequence.
        Assert.Contains("Estructura Curricular convalidada", Corre(Sub() F.BtnConvalidarEstructuraCurricular.PerformClick()))
        Assert.Equal("True 3 Matemática", Fila("SELECT EstructuraCurricular, QMate, (SELECT Carrera FROM evnevia.secuenciacarga WHERE IdC = 1 AND Anio = @p0) FROM evnevia.carreras", Anio))
        Assert.StartsWith("Estructura Convalidada por PRUEBA, Usuario", F.LBSituacion.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub Materias_RequisitosImpactosYReproceso()
        Sesion.Entra("DIR", "30222333")
        Semilla()
        Abre("Materias")
        Dim F = Formas.FMaterias
        F.CBCarreras.SelectedValue = 1
        F.BtnModificar.PerformClick()
        ' Row 2 is Análisis, a 2nd-year subject, so it may take Álgebra (IdM 11) as a
        ' prerequisite.
        F.DGMaterias.CurrentCell = F.DGMaterias.Rows(2).Cells("Nombre")
        F.CBNuevoRequisito.SelectedValue = 11
        Corre(Sub() F.BtnConfirmarAgregado.PerformClick())
        Assert.Equal("Álgebra", Columna(F.DGRequiereDe, "Nombre"))
        ' Adding the prerequisite also writes one correleg row per student, here a single one with
        ' Cursada 0.
        Assert.Equal("1 10100001 0", Fila("SELECT COUNT(*), MAX(LegajoNro), MAX(Cursada) FROM evnevia.correleg WHERE IdM = 13 AND IdMReq = 11"))
        ' The same prerequisite again is refused.
        Assert.Contains("Álgebra ya es requisito de Análisis", Corre(Sub() F.BtnConfirmarAgregado.PerformClick()))
        ' The refused duplicate left no second correlativas row.
        Assert.Equal(1L, Bd.Valor("SELECT COUNT(*) FROM evnevia.correlativas"))
        ' Reprocessing: Análisis lacks Álgebra's coursework.
        Corre(Sub() F.BtnReprocesarLegajosActivos.PerformClick())
        Assert.Equal(1, Bd.Valor("SELECT Situacion FROM evnevia.notas WHERE IdM = 13"))
        ' A 1st-year subject takes no prerequisite (the grid stands on Álgebra again).
        Assert.Contains("Las materias de 1er año no pueden tener requisitos.", Corre(Sub() F.BtnConfirmarAgregado.PerformClick()))
        ' Moving to row 1 and then back to row 0 forces a selection change, so the "impacta en"
        ' grid reloads for Álgebra even though it was already current.
        F.DGMaterias.CurrentCell = F.DGMaterias.Rows(1).Cells("Nombre")
        F.DGMaterias.CurrentCell = F.DGMaterias.Rows(0).Cells("Nombre")
        Assert.Equal("Análisis", Columna(F.DGImpactaEn, "Nombre"))
        F.DGMaterias.CurrentCell = F.DGMaterias.Rows(2).Cells("Nombre")
        F.DGRequiereDe.CurrentCell = F.DGRequiereDe.Rows(0).Cells("Nombre")
        Corre(Sub() F.BtnEliminarMatRequisito.PerformClick())
        ' Removing the prerequisite clears both the rule and the per-student rows.
        Assert.Equal("0 0", Fila("SELECT (SELECT COUNT(*) FROM evnevia.correlativas), (SELECT COUNT(*) FROM evnevia.correleg)"))
        ' "Todas las del Año Anterior" stays hidden; a subject added now is offered as a prerequisite at once.
        Assert.False(F.BtnTodasAnioAnt.Visible)
        ' Lógica is entered as a 1st-year subject, IdM 14. The assertion on IdM 13 shows that row
        ' 3 is still Análisis.
        Corre(Sub() F.BtnAgregarMateria.PerformClick(), "1", "Lógica")
        F.DGMaterias.CurrentCell = F.DGMaterias.Rows(3).Cells("Nombre")
        F.CBNuevoRequisito.SelectedValue = 14
        Corre(Sub() F.BtnConfirmarAgregado.PerformClick())
        Assert.Equal("Lógica", Columna(F.DGRequiereDe, "Nombre"))
        ' The student's correleg row for the new prerequisite exists immediately, with no
        ' reprocessing.
        Assert.Equal("1 10100001", Fila("SELECT COUNT(*), MAX(LegajoNro) FROM evnevia.correleg WHERE IdM = 13 AND IdMReq = 14"))
        F.Close()
    End Sub

    ' The grid's export leaves a workbook holding the teachers in salidas/. The career filter
    ' starts with nothing picked.
    <Fact>
    Public Sub Profesores_AltaEdicionExportacionYBaja()
        Sesion.Entra("DIR", "30222333")
        Bd.Vacia("profesores", "carreras")
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('GÓMEZ, Luis', '20111222')")
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, DenomInter, Vigente) VALUES (1, 'Matemática', 1), (2, 'Historia', 1)")
        Abre("Profesores")
        Dim F = Formas.FProfesores
        ' No career is preselected: index -1 and empty text.
        Assert.Equal((-1, ""), (F.CBCarreras.SelectedIndex, F.CBCarreras.Text))
        F.BtnModificar.PerformClick()
        Corre(Sub() F.BtnAgregarProfesor.PerformClick(), "PÉREZ, Juan")
        Assert.Equal("GÓMEZ, Luis,PÉREZ, Juan", Columna(F.DGProfesores, "Profesor"))
        ' The DNI cell is saved by the CellEndEdit handler.
        Edita(F.DGProfesores, 1, "DNI", "23444555")
        Assert.Equal("23444555", Bd.Valor("SELECT DNI FROM evnevia.profesores WHERE Profesor = 'PÉREZ, Juan'"))
        Assert.Equal("|Profesor/a;DNI|GÓMEZ, Luis;20111222|PÉREZ, Juan;23444555||", Exporta(Sub() Dispara(F.PicAExcel, "Click")))
        F.DGProfesores.CurrentCell = F.DGProfesores.Rows(0).Cells("Profesor")
        ' The Delete key in the grid removes the current teacher once the confirmation is answered
        ' Yes.
        Corre(Sub() Dispara(F.DGProfesores, "KeyDown", New KeyEventArgs(Keys.Delete)))
        Assert.Equal("PÉREZ, Juan", Columna(F.DGProfesores, "Profesor"))
        Assert.Equal(1L, Bd.Valor("SELECT COUNT(*) FROM evnevia.profesores"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Cargos_AltaSinRepetirNombrePerfilCarrerasACargoYBaja()
        Sesion.Entra("DIR", "30222333")
        Bd.Vacia("directivosyotros", "carreras_a_cargo", "carreras")
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, DenomInter, Vigente) VALUES (1, 'Matemática', 1), (2, 'Historia', 1)")
        Abre("Cargos")
        Dim F = Formas.FCargos
        ' Two input boxes, DNI then profile code. Repeating the same pair is refused with a
        ' message naming both.
        Corre(Sub() F.BtnAgregar.PerformClick(), "20333444", "PRE")
        Assert.Contains("El DNI 20333444 ya está registrado para el cargo PRE", Corre(Sub() F.BtnAgregar.PerformClick(), "20333444", "PRE"))
        Corre(Sub() F.BtnAgregar.PerformClick(), "20555666", "DIR")
        Assert.Equal("20333444:PRE 20555666:DIR", Fila("SELECT GROUP_CONCAT(DNI, ':', Perfil ORDER BY IdD SEPARATOR ' ') FROM evnevia.directivosyotros"))
        ' The grid order is not fixed, so r is the row of the first DNI. With two rows, 1 - r is
        ' the other one.
        Dim r = Columna(F.DGCargos, "DNI").Split(","c).ToList().IndexOf("20333444")
        Edita(F.DGCargos, r, "ApyNom", "RUIZ, Marta")
        ' A right mouse down on the row selects it for the context menu; the menu's TJefeDto item
        ' then stores profile JDT and shows its caption in PerfilTx.
        Dispara(F.DGCargos, "CellMouseDown", New DataGridViewCellMouseEventArgs(1, r, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
        F.TJefeDto.PerformClick()
        Assert.Equal("RUIZ, Marta JDT", Fila("SELECT ApyNom, Perfil FROM evnevia.directivosyotros WHERE DNI = '20333444'"))
        Assert.Equal("Jefe Dto.", F.DGCargos.Rows(r).Cells("PerfilTx").Value)
        ' The careers in charge of a JDT; a DIR is in charge of all.
        F.DGCargos.CurrentCell = F.DGCargos.Rows(r).Cells("ApyNom")
        ' Choosing a career in the combo assigns it to the JDT. The grid lists it, and removing it
        ' leaves carreras_a_cargo empty.
        F.CBCarreras.SelectedValue = 2
        Assert.Equal("Historia", Columna(F.DGCarreras, "DenomInter"))
        F.DGCarreras.CurrentCell = F.DGCarreras.Rows(0).Cells("DenomInter")
        Corre(Sub() F.BtnQuitarCarrera.PerformClick())
        Assert.Equal(0L, Bd.Valor("SELECT COUNT(*) FROM evnevia.carreras_a_cargo"))
        ' The other row is the DIR: a label shows instead of the career combo, and that row is the
        ' one deleted next.
        F.DGCargos.CurrentCell = F.DGCargos.Rows(1 - r).Cells("DNI")
        Assert.True(F.Label4.Visible)
        Assert.False(F.CBCarreras.Visible)
        Corre(Sub() F.BtnEliminar.PerformClick())
        Assert.Equal("20333444", Columna(F.DGCargos, "DNI"))
        Assert.Equal(1L, Bd.Valor("SELECT COUNT(*) FROM evnevia.directivosyotros"))
        F.Close()
    End Sub

    <Fact>
    Public Sub DivisionesAnual_InscriptosCifrasDivisionesDelAnioAnteriorYGrupos()
        Sesion.Entra("DIR", "30222333")
        Semilla()
        ' A 3rd year with no subjects yet.
        Bd.Ejecuta("UPDATE evnevia.carreras SET AniosAca = 3")
        ' This year's load-sequence row, as validating the structure in Materias writes it.
        Bd.Ejecuta("INSERT INTO evnevia.secuenciacarga (IdC, Carrera, Anio) VALUES (1, 'Matemática', @p0)", Anio)
        ' Last year's 1st year had 2 divisions, which this year's row should carry forward.
        Bd.Ejecuta("INSERT INTO evnevia.divisiones (IdC, AnioAca, AnioLec, Divisiones, A, B) VALUES (1, 1, @p0, 2, 1, 1)", Anio - 1)
        ' All seven enrolments belong to one student, so the counts below are rows, not distinct
        ' students.
        For Each Insc As String In {"11:Regular", "11:Regular", "11:Regular", "11:Libre", "12:Regular", "12:Regular", "13:Regular"}
            Bd.Ejecuta("INSERT INTO evnevia.reinscripcionanual (AnioLec, IdC, LegajoNro, IdM, Condicion) VALUES (@p0, 1, 10100001, @p1, @p2)", Anio, Insc.Split(":"c)(0), Insc.Split(":"c)(1))
        Next
        Abre("Divisiones del año")
        Dim F = Formas.FDivisionesAnual
        ' Leaving the groups box before a subject is picked saves nothing and says nothing.
        Assert.Equal("", Corre(Sub() Dispara(F.TxGrupos, "Validated")))
        Assert.Equal("", Corre(Sub() F.CBCarreras.SelectedValue = 1))
        ' Three academic years and three subjects.
        Assert.Equal("3 3", F.TxQAnios.Text & " " & F.TxQMaterias.Text)
        Assert.Equal("Materia True False", F.DGInscritosXMateria.Columns("Nombre").HeaderText & " " & F.DGInscritosXMateria.Visible & " " & F.DGInscritosXMateria.Columns("MateXGrupos").Visible)
        ' Per subject, regular/free/total with total = regular + free: Álgebra 3+1=4, Geometría
        ' 2+0=2, Análisis 1+0=1.
        Assert.Equal("3/1/4,2/0/2,1/0/1", String.Join(",", F.DGInscritosXMateria.Rows.Cast(Of DataGridViewRow).Select(Function(x) x.Cells("Regulares").Value & "/" & x.Cells("Libres").Value & "/" & x.Cells("Total").Value)))
        ' Per year, the maximum, minimum and mean subject totals, then divisions. Year 1 has
        ' totals 4 and 2, giving 4, 2, 3 with last year's 2 divisions; year 2 has only 1; year 3
        ' has no subjects, giving zeros and 1 division.
        Assert.Equal("1:4-2-3-2,2:1-1-1-1,3:0-0-0-1", String.Join(",", F.DGDivisiones.Rows.Cast(Of DataGridViewRow).Select(Function(x) x.Cells("cAnioAca").Value & ":" & x.Cells("cMaximo").Value & "-" & x.Cells("cMinimo").Value & "-" & x.Cells("cPromedio").Value & "-" & x.Cells("cDivisiones").Value)))
        ' This year's rows: 1st year carries last year's 2 divisions, 2nd and 3rd years (none last year) get 1.
        Assert.Equal("1:2:1:1 2:1:1:0 3:1:1:0", Fila("SELECT GROUP_CONCAT(AnioAca, ':', Divisiones, ':', A, ':', B ORDER BY AnioAca SEPARATOR ' ') FROM evnevia.divisiones WHERE AnioLec = @p0", Anio))
        ' Editing the divisions cell on row 1 (year 2) saves it at once.
        Edita(F.DGDivisiones, 1, "cDivisiones", 3)
        Assert.Equal(3, Bd.Valor("SELECT Divisiones FROM evnevia.divisiones WHERE AnioLec = @p0 AND AnioAca = 2", Anio))
        ' Selecting Geometría shows its name and its current group count of 1; committing 2 on
        ' Validated stores it.
        F.DGInscritosXMateria.CurrentCell = F.DGInscritosXMateria.Rows(1).Cells("Nombre")
        Assert.Equal("Geometría 1", F.LBMateria.Text & " " & F.TxGrupos.Text)
        Escribe(F.TxGrupos, "2", "Validated")
        Assert.Equal(2, Bd.Valor("SELECT Grupos FROM evnevia.materias WHERE IdM = 12"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Informes_CadaInformeEnLaGrillaYSuExportacion()
        Sesion.Entra("DIR", "30222333")
        Semilla()
        ' A second, non-current career with no subjects.
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, CodCarrera, DenomInter, Vigente) VALUES (2, 'HIS', 'Historia', 0)")
        ' Both new students have cohort Anio - 9. The second one shares the seeded student's DNI
        ' while belonging to career 2.
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, ApyNom, DNI, Cohorte) VALUES (1, 10100002, 'MORA, Juan', '40333444', @p0), (2, 10200001, 'SOSA, Ana', '40111222', @p0)", Anio - 9)
        ' The seeded student's three grades of 7 from last year; the other career-1 student has a
        ' single grade of 6 from eight years back.
        Bd.Ejecuta("UPDATE evnevia.notas SET NotaDefinitiva = 7, AnioCursada = @p0 WHERE LegajoNro = 10100001", Anio - 1)
        Bd.Ejecuta("INSERT INTO evnevia.notas (LegajoNro, IdC, IdM, NotaDefinitiva, AnioCursada) VALUES (10100002, 1, 11, 6, @p0)", Anio - 8)
        Bd.Ejecuta("INSERT INTO evnevia.egresados_datos (IdC, ApyNom) VALUES (1, 'VERA, Rosa')")
        Bd.Ejecuta("INSERT INTO evnevia.inactivos_datos (IdC, ApyNom) VALUES (2, 'PAZ, Leo'), (2, 'RÍOS, Lía')")
        Abre("Informes")
        Dim F = Formas.FInformes
        ' The button name is prefixed on both sides, so a failing report names itself while the
        ' expected message part stays empty.
        Dim Informe = Sub(b As Button) Assert.Equal(b.Name & ": ", b.Name & ": " & Corre(Sub() b.PerformClick()))
        ' Concepts, values and ticks, each comma-joined and separated by "=", then the record
        ' label.
        Dim Conceptos = Function() Columna(F.DGConceptosYValores, "cConceptos") & "=" & Columna(F.DGConceptosYValores, "cValores") & "=" & Columna(F.DGConceptosYValores, "cTilde") & " " & F.LBRegistros.Text
        Informe(F.BtnCarrerasTodas)
        Assert.Equal("Matemática,Historia=,=True,False Carreras: 2 - Vigentes: 1", Conceptos())
        ' Current careers export SÍ and the others a blank cell, which the trimming removes.
        Assert.Equal("|Carreras;Vigente|Matemática;SÍ|Historia||", Exporta(Sub() Dispara(F.PicAExcel, "Click")))
        Informe(F.BtnMateriasXCarrera)
        Assert.Equal("Matemática=3= Total Materias: 3", Conceptos())
        Informe(F.BtnAlumnosXCarrera)
        ' Students per career, 2 and 1, total 3.
        Assert.Equal("Matemática,Historia=2,1=, Total Alumnos: 3", Conceptos())
        Informe(F.BtnEgresadosXCarrera)
        Assert.Equal("Matemática,Historia 1,0", Columna(F.DGGral, "DenomInter") & " " & Columna(F.DGGral, "Egresados"))
        Informe(F.BtnInactivosXCarrera)
        ' Graduates and inactive students per career come from their own tables: 1 and 0, then 0
        ' and 2.
        Assert.Equal("Matemática,Historia 0,2", Columna(F.DGGral, "DenomInter") & " " & Columna(F.DGGral, "Inactivos"))
        ' This report needs a career to be chosen first and says so.
        Assert.Contains("Seleccione Carrera", Corre(Sub() F.BtnInactivos.PerformClick()))
        F.CBCarreras.SelectedValue = 1
        Informe(F.BtnInactivos)
        ' Of career 1's two students, only the one whose last coursework is eight years old is
        ' listed.
        Assert.Equal("MORA, Juan Registros: 1", Columna(F.DGGral, "ApyNom") & " " & F.LBRegistros.Text)
        Informe(F.BtnPosiblesEgresados)
        ' The seeded student has all three subjects approved.
        Assert.Equal("LÓPEZ, Eva 3", Columna(F.DGGral, "ApyNom") & " " & Columna(F.DGGral, "QAprob"))
        ' The register, also after the report that builds its own columns (LÓPEZ and SOSA share a DNI).
        Informe(F.BtnAlumnosDosCarreras)
        Informe(F.BtnPadron)
        Assert.Equal("Orden,ApYNom,DNI,Cohorte,DenomInter", String.Join(",", F.DGGral.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name)))
        Assert.Equal("1,2,3 SOSA, Ana,LÓPEZ, Eva,MORA, Juan Registros: 3", Columna(F.DGGral, "Orden") & " " & Columna(F.DGGral, "ApYNom") & " " & F.LBRegistros.Text)
        ' The export uses display captions rather than column names, and numbers the rows 1 to 3
        ' exactly as the grid does.
        Assert.Equal("|Orden;Apellido Nombres;DNI;Cohorte;Carrera|1;SOSA, Ana;40111222;" & Anio - 9 & ";Historia|2;LÓPEZ, Eva;40111222;" & Anio - 1 &
                     ";Matemática|3;MORA, Juan;40333444;" & Anio - 9 & ";Matemática|", Exporta(Sub() Dispara(F.PicAExcel, "Click")))
        F.Close()
    End Sub
End Class
