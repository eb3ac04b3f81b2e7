Imports System.IO
Imports System.Reflection
Imports ClosedXML.Excel

' Courses, groups, timetables and final exams: the forms opened from the start's menu, on the real database, and the
' workbooks the Excel stand-in saves under salidas/.
Public Class CursosTests
    Private ReadOnly Anio As Integer = Year(Today)

    Public Sub New()
        Sesion.Inicia()
        Bd.Vacia("usuarios", "profesores", "alumnos", "carreras", "materias", "divisiones", "secuenciacarga", "reinscripcionanual",
                 "notas", "horarioanual", "horariomategrupos", "inscripcionfinal")
    End Sub

    ' Career 3 (validated, so the start opens this year's load sequence for it) with subjects 300 and 301 of year 1, both
    ' taught in groups (301 in 2); career 5 with one subject. Career 3 has 3 divisions this year (last year's 1 comes
    ' first). Students of 301 this year: Ana, Bruno (A), Carla (B), Diego (C), Eva (A, Libre); their notas keep the
    ' division, situation 5 (may sit the final) for Ana, Bruno, Carla; Flor of career 5 too.
    Private Sub Datos()
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, DenomInter, AniosAca, AnioFIN, Vigente, DatosBasicos, EstructuraCurricular) VALUES (3, 'Prof. Historia', 4, 0, 1, 1, 1), (5, 'Prof. Biología', 4, 0, 1, 1, 1)")
        Bd.Ejecuta("INSERT INTO evnevia.materias (IdM, IdC, AnioAca, Nombre, Ordenador, Grupos, MateXGrupos) VALUES (300, 3, 1, 'Didáctica General', 1, 1, 1), (301, 3, 1, 'Historia Antigua', 2, 2, 1), (501, 5, 1, 'Biología I', 1, 1, 1)")
        Bd.Ejecuta("INSERT INTO evnevia.divisiones (IdC, AnioAca, AnioLec, Divisiones) VALUES (3, 1, @p0, 1), (3, 1, @p1, 3)", Anio - 1, Anio)
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('GÓMEZ, Ana', '20000001'), ('SOSA, Luis', '20000002')")
        Dim Alumnos = {"ALVAREZ, Ana|A|Regular|5", "BENÍTEZ, Bruno|A|Regular|5", "CASTRO, Carla|B|Regular|5", "DÍAZ, Diego|C|Regular|7", "ESPINOSA, Eva|A|Libre|3"}
        For i = 0 To Alumnos.Length - 1
            Dim a = Alumnos(i).Split("|"c)
            Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, ApyNom, DNI, Cohorte) VALUES (3, @p0, @p1, @p2, @p3)", 10300001 + i, a(0), CStr(30000001 + i), Anio - 1)
            Bd.Ejecuta("INSERT INTO evnevia.reinscripcionanual (AnioLec, IdC, LegajoNro, IdM, Condicion, Division) VALUES (@p0, 3, @p1, 301, @p2, @p3)", Anio, 10300001 + i, a(2), a(1))
            Bd.Ejecuta("INSERT INTO evnevia.notas (LegajoNro, IdC, IdM, AnioCursada, Situacion, Division) VALUES (@p0, 3, 301, @p1, @p2, @p3)", 10300001 + i, Anio - 1, a(3), a(1))
        Next
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, ApyNom, DNI, Cohorte) VALUES (5, 10500001, 'FERNÁNDEZ, Flor', '30000009', @p0)", Anio - 1)
        Bd.Ejecuta("INSERT INTO evnevia.notas (LegajoNro, IdC, IdM, AnioCursada, Situacion, Division) VALUES (10500001, 5, 501, @p0, 5, 'A')", Anio - 1)
    End Sub

    <Fact>
    Public Sub ArmadoDeCursos_ListasPorDivisionCambiosYPlanillas()
        Datos()
        Bd.Ejecuta("INSERT INTO evnevia.horarioanual (AnioLec, IdC, IdM, Division, Grupo, ProfeACargo, Dia, Hora, Horas) VALUES (@p0, 3, 301, 'A', 1, 'GÓMEZ, Ana', 'Lunes', '18:30', 3), (@p0, 3, 301, 'A', 2, 'RUIZ, Pablo', 'Lunes', '18:30', 3), (@p0, 3, 301, 'B', 1, 'SOSA, Luis', 'Jueves', '20:30', 2)", Anio)
        Sesion.Entra("DIR", "25000001")
        Dim f = Abre(Of FArmadoDeCursos)()
        Dim Antes = Salidas()
        Using R As New Modales(respuestas:={"S", "S", "S", "A", "A", "A", "S"})
            f.CBCarreras.SelectedValue = 3
            f.CBMaterias.SelectedValue = 301
            Assert.Equal("3", f.TxDivisiones.Text)
            f.BtnVerListas.PerformClick()
            Assert.Equal(String.Join(" / ", Enumerable.Repeat("Alumno/a|Div|G|Reg/Lib|Cohorte|DNI", 3)), Cabeceras(f.DGDiviA, f.DGDiviB, f.DGDiviC))
            Assert.Equal({"GÓMEZ, Ana", "RUIZ, Pablo"}, Columna(f.DGHorA, "cProfeA"))
            Assert.Equal({"SOSA, Luis"}, Columna(f.DGHorB, "cProfeB"))
            Assert.Equal({"ALVAREZ, Ana", "BENÍTEZ, Bruno", "ESPINOSA, Eva"}, Columna(f.DGDiviA, "ApyNom"))
            Assert.Equal({"CASTRO, Carla"}, Columna(f.DGDiviB, "ApyNom"))
            Assert.Equal({"DÍAZ, Diego"}, Columna(f.DGDiviC, "ApyNom"))

            ' Ctrl+B moves Bruno; the right-click menu moves Carla to C, to group 2 and to Libre.
            f.DGDiviA.CurrentCell = f.DGDiviA.Rows(Fila(f.DGDiviA, "BENÍTEZ, Bruno")).Cells("ApyNom")
            Llama(f, "DGDiviA_KeyDown", f.DGDiviA, New KeyEventArgs(Keys.Control Or Keys.B))
            ClicDerecho(f, f.DGDiviB, "CASTRO, Carla")
            f.ToolADivC.PerformClick()
            ClicDerecho(f, f.DGDiviC, "CASTRO, Carla")
            f.ToolAGrupo2.PerformClick()
            ClicDerecho(f, f.DGDiviC, "CASTRO, Carla")
            f.ToolALibre.PerformClick()
            Assert.Equal({"BENÍTEZ, Bruno"}, Columna(f.DGDiviB, "ApyNom"))
            Assert.Equal({"DÍAZ, Diego", "CASTRO, Carla"}, Columna(f.DGDiviC, "ApyNom"))
            Assert.Equal("B|B||Regular", Alumno(10300002))
            Assert.Equal("C|C|2|Libre", Alumno(10300003))

            ' The division asked for by each print does not change the student a later action names.
            ClicDerecho(f, f.DGDiviC, "DÍAZ, Diego")
            f.BtnImprimirListado.PerformClick()
            f.BtnPlanillaAsistencia.PerformClick()
            f.BtnPlanillaParciales.PerformClick()
            Assert.True(R.Textos.Count = 3, R.Todo)
            f.ToolARegular.PerformClick()
            Assert.Contains("REGULAR de DÍAZ, Diego", R.Textos.Last())
        End Using

        ' The listing: the timetable's visible columns from A2, list A's two rows below it.
        Dim Listado = Libros(Antes, "Libro").Single()
        Assert.Equal({"Prof. AC|G|Día|Hora|Hs||", "GÓMEZ, Ana|1|Lunes|18:30:00|3||", "RUIZ, Pablo|2|Lunes|18:30:00|3||", "Alumno/a|Div|G|Reg/Lib|Cohorte|DNI|",
                      "ALVAREZ, Ana|A||Regular|" & Anio - 1 & "|30000001|", "ESPINOSA, Eva|A||Libre|" & Anio - 1 & "|30000005|", "||||||"},
                     Enumerable.Range(2, 7).Select(Function(n) String.Join("|", Enumerable.Range(1, 7).Select(Function(c) Listado.Cell(n, c).GetString()))))

        Dim Aula = Libros(Antes, "LAula").Single()
        Assert.Equal({"Prof. Historia", "Historia Antigua", "GÓMEZ, Ana", "RUIZ, Pablo"}, {"C1", "C2", "C3", "C4"}.Select(Function(c) Aula.Cell(c).GetString()))
        Assert.Equal({CStr(Anio), "1º A", "Lunes", "3"}, {"X1", "X2", "X4", "AI4"}.Select(Function(c) Aula.Cell(c).GetString()))
        Assert.StartsWith("18:30", Aula.Cell("AD4").GetString())
        Assert.Equal({"ALVAREZ, Ana", "(L)ESPINOSA, Eva", ""}, {"B9", "B10", "B11"}.Select(Function(c) Aula.Cell(c).GetString()))
        Assert.Equal((Anio - 1) & "-30000001", Aula.Cell("C9").GetString())
        FechasDeClase(Aula, DayOfWeek.Monday)

        Dim Parciales = Libros(Antes, "PlantiParciales2").Single()
        Assert.Equal({"Carrera: Prof. Historia", "Profesor/a: GÓMEZ, Ana / RUIZ, Pablo", "Curso: 1º A", "ALVAREZ, Ana " & (Anio - 1), "30000001", "(L)ESPINOSA, Eva " & (Anio - 1)},
                     {"B3", "H3", "B5", "B12", "C12", "B13"}.Select(Function(c) Parciales.Cell(c).GetString()))
        f.Close()
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub ArmadoDeGrupos_RepartoCambiosYPlanillaPorProfesor()
        Datos()
        Bd.Ejecuta("INSERT INTO evnevia.horariomategrupos (AnioLec, IdC, IdM, AnioAca, Grupo, Par, Horas, ProfeAC, DiaTx, HoraTx) VALUES (@p0, 3, 301, 1, 1, 'Generalista', 3, 'GÓMEZ, Ana', 'Martes', '18:30'), (@p0, 3, 301, 1, 1, 'Orientación', 2.5, NULL, 'Viernes', '20:30'), (@p0, 3, 301, 1, 2, 'Generalista', 3, 'RUIZ, Pablo', 'Jueves', '19:00')", Anio)
        ' Ana is already in group 1: its list fills when the subject is first picked.
        Bd.Ejecuta("UPDATE evnevia.reinscripcionanual SET Grupo = 1 WHERE LegajoNro = 10300001")
        Sesion.Entra("DIR", "25000002")
        Dim f = Abre(Of FArmadoDeGrupos)()
        Dim Antes = Salidas()
        Using R As New Modales(respuestas:={"S", "S"})
            f.CBCarreras.SelectedValue = 3
            f.CBMaterias.SelectedValue = 301
            Assert.Equal("3", f.TxDivisiones.Text)
            Assert.Equal(3, f.DGHorarios.Rows.Count)
            Assert.Equal({"ALVAREZ, Ana", "BENÍTEZ, Bruno", "CASTRO, Carla", "DÍAZ, Diego"}, Columna(f.DGCursoCompleto, "ApyNom"))
            Assert.Equal("Alumno/a|DNI|Div|G|Cohorte / Grupo|Aumnos / Alumno/a|DNI|Div|G|Cohorte", Cabeceras(f.DGCursoCompleto, f.DGAluXGrupo, f.DGGrupos))

            ' The share-out goes round the groups in list order; then F2 moves Ana, the menu moves Diego.
            f.BtnRepartoSecuencial.PerformClick()
            Assert.Equal({"1", "2", "1", "2"}, Columna(f.DGCursoCompleto, "Grupo"))
            f.DGCursoCompleto.CurrentCell = f.DGCursoCompleto.Rows(0).Cells("ApyNom")
            Llama(f, "DGCursoCompleto_KeyDown", f.DGCursoCompleto, New KeyEventArgs(Keys.F2))
            Assert.Equal({"ALVAREZ, Ana", "BENÍTEZ, Bruno", "DÍAZ, Diego"}, Columna(f.DGGrupos, "ApyNom"))
            ' The subject has two groups: F9 moves nobody.
            Llama(f, "DGCursoCompleto_KeyDown", f.DGCursoCompleto, New KeyEventArgs(Keys.F9))
            Assert.Equal("2", Bd.Valor("SELECT Grupo FROM evnevia.reinscripcionanual WHERE LegajoNro = 10300001").ToString())
            Llama(f, "DGCursoCompleto_CellMouseDown", f.DGCursoCompleto, New DataGridViewCellMouseEventArgs(1, 3, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
            Llama(f, "ContextMenuStrip1_ItemClicked", f.ContextMenuStrip1, New ToolStripItemClickedEventArgs(f.ContextMenuStrip1.Items(0)))
            Assert.Equal("1", Bd.Valor("SELECT Grupo FROM evnevia.reinscripcionanual WHERE LegajoNro = 10300004").ToString())

            f.BtnGrupoSiguiente.PerformClick()
            Assert.Equal("Grupo: 2", f.LBGrupo.Text)
            Assert.Equal({"ALVAREZ, Ana", "BENÍTEZ, Bruno"}, Columna(f.DGGrupos, "ApyNom"))
            f.BtnGrupoAnterior.PerformClick()
            Assert.Equal({"CASTRO, Carla", "DÍAZ, Diego"}, Columna(f.DGGrupos, "ApyNom"))
            f.BtnPlanillaAsistencia.PerformClick()

            ' Career 5 has no divisions row this year: none counted, and its course shows.
            f.CBCarreras.SelectedValue = 5
            f.CBMaterias.SelectedValue = 501
            Assert.Equal("0", f.TxDivisiones.Text)
            Assert.Equal(1, f.ContextMenuStrip1.Items.Count)
            Assert.True(R.Textos.Count = 2, R.Todo)
        End Using

        ' One sheet for each timetable row of group 1, the one with no teacher yet first.
        Dim Hojas = Libros(Antes, "LAulaPracticas")
        Assert.Equal(2, Hojas.Count)
        Assert.Equal({"", "Orientación", "1", "Viernes", "2,5", "GÓMEZ, Ana", "Generalista", "1", "Martes", "3"}, Hojas.SelectMany(Function(h) {"C3", "C4", "X3", "X4", "AI4"}.Select(Function(c) h.Cell(c).GetString())))
        Assert.Equal({"CASTRO, Carla", (Anio - 1) & "-30000003(B)", "DÍAZ, Diego", ""}, {"B9", "C9", "B10", "B11"}.Select(Function(c) Hojas(0).Cell(c).GetString()))
        FechasDeClase(Hojas(0), DayOfWeek.Friday)
        FechasDeClase(Hojas(1), DayOfWeek.Tuesday)
        f.Close()
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub HorarioMateXGrupos_CompletaLosGruposYGuardaCadaCambio()
        Datos()
        ' Group 1's Generalista row exists; group 3 is surplus (the subject has 2 groups); last year's row stays.
        Bd.Ejecuta("INSERT INTO evnevia.horariomategrupos (AnioLec, IdC, IdM, AnioAca, Grupo, Par, Horas, ProfeAC) VALUES (@p0, 3, 301, 1, 1, 'Generalista', 3, 'GÓMEZ, Ana'), (@p0, 3, 301, 1, 3, 'Generalista', 3, NULL), (@p1, 3, 301, 1, 3, 'Generalista', 3, NULL)", Anio, Anio - 1)
        Sesion.Entra("DIR", "25000003")
        Dim f = Abre(Of FHorarioMateXGrupos)()
        Dim IdSosa = CInt(Bd.Valor("SELECT IdP FROM evnevia.profesores WHERE Profesor = 'SOSA, Luis'"))
        Dim IdGomez = CInt(Bd.Valor("SELECT IdP FROM evnevia.profesores WHERE Profesor = 'GÓMEZ, Ana'"))
        Using R As New Modales()
            f.CBCarreras.SelectedValue = 3
            f.CBMaterias.SelectedValue = 301
            Assert.Equal("3", f.TxDivisiones.Text)
            ' Career 3, year 1: Generalista 3 h and Orientación 2 h for each group.
            Assert.Equal("1 Generalista 3,0 GÓMEZ, Ana|1 Orientación 2,0 |2 Generalista 3,0 |2 Orientación 2,0 ",
                         String.Join("|", Bd.Filas("SELECT CONCAT(Grupo, ' ', Par, ' ', REPLACE(Horas, '.', ','), ' ', IFNULL(ProfeAC, '')) FROM evnevia.horariomategrupos WHERE AnioLec = @p0 ORDER BY Grupo, Par", Anio).Rows.Cast(Of DataRow).Select(Function(x) x(0))))
            Assert.Equal(4, f.DGHorarios.Rows.Count)
            ' The first subject picked lays the grids out as later ones do: visible columns with their headers.
            Assert.Equal("Grupo|Par|Profesor a Cargo|Profesor Reemplazado|Seleccione Día|Seleccione Hora|Hs|Sede Teóricos / Grupo|Aumnos", Cabeceras(f.DGHorarios, f.DGAluXGrupo))
            Assert.Equal(1L, CLng(Bd.Valor("SELECT COUNT(*) FROM evnevia.horariomategrupos WHERE AnioLec = @p0", Anio - 1)))

            Assert.Equal("GÓMEZ, Ana", f.DGHorarios.Rows(0).Cells("Selec ProfeAC").FormattedValue)

            For Each Cambio In {"Selec ProfeAC|SOSA, Luis", "Selec ProfeR|GÓMEZ, Ana", "Selec DiaTx|Miércoles", "Selec HoraTx|19:30", "Horas|2,5", "SedeTeoricos|Sede Centro"}
                Edita(f.DGHorarios.Rows(2).Cells(Cambio.Split("|"c)(0)), Cambio.Split("|"c)(1))
            Next
            ' Picked again, the subject shows the teachers by name.
            f.CBMaterias.SelectedValue = 300
            f.CBMaterias.SelectedValue = 301
            Assert.Equal({"SOSA, Luis", "GÓMEZ, Ana"}, {"Selec ProfeAC", "Selec ProfeR"}.Select(Function(c) f.DGHorarios.Rows(2).Cells(c).FormattedValue))

            ' Career 5 has no divisions row this year: none counted, and its timetable shows.
            f.CBCarreras.SelectedValue = 5
            f.CBMaterias.SelectedValue = 501
            Assert.Equal("0", f.TxDivisiones.Text)
            Assert.Equal(1, f.DGHorarios.Rows.Count)
            Assert.Equal(Cursors.Default, f.Cursor)
            Assert.True(R.Textos.Count = 0, R.Todo)
        End Using
        Dim Fila2 = Bd.Filas("SELECT * FROM evnevia.horariomategrupos WHERE AnioLec = @p0 AND Grupo = 2 AND Par = 'Generalista'", Anio).Rows(0)
        Assert.Equal({IdSosa.ToString(), "SOSA, Luis", IdGomez.ToString(), "GÓMEZ, Ana", "Miércoles", "19:30", "2,5", "Sede Centro"},
                     {"IdPaC", "ProfeAC", "IdPR", "ProfeR", "DiaTx", "HoraTx", "Horas", "SedeTeoricos"}.Select(Function(c) Fila2(c).ToString()))
        f.Close()
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub HorarioLorveLor2_AbreConCarrerasProfesoresYLas29Celdas()
        Datos()
        Sesion.Entra("DIR", "25000004")
        Dim f = Abre(Of FHorarioLorveLor2)()
        Assert.Equal({"Prof. Biología", "Prof. Historia"}, f.CBCarreras.Items.Cast(Of DataRowView).Select(Function(x) x("DenomInter")))
        For Each Cb In {f.ToolCBTit, f.ToolCBPaC, f.ToolCBPaCPareja}
            Assert.Equal({"GÓMEZ, Ana", "SOSA, Luis"}, Cb.ComboBox.Items.Cast(Of DataRowView).Select(Function(x) x("Profesor")))
        Next
        Assert.Equal(Enumerable.Range(0, 29).Select(Function(n) "DG" & n), f.misDGs.Select(Function(g) g.Name))
        Dim Celdas As Control()() = {f.misPanels, f.misBtMate, f.misBtProfeTit, f.misBtProfeAcargo, f.misBtHs}
        Assert.All(Celdas, Sub(a) Assert.Equal(29, a.Count(Function(c) c IsNot Nothing)))
        Assert.Equal({"1 0", "6 4"}, {0, 28}.Select(Function(n) f.DiaOrds(n) & " " & f.HoraOrds(n)))
        Assert.Equal("11:00", f.HoraTxs(28))
        f.Close()
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub HorarioLorveLor2_ColocaMateriasHorasYProfesoresQueLeenLosCursos()
        Datos()
        Bd.Ejecuta("UPDATE evnevia.materias SET ParejaPedagogica = 1 WHERE IdM = 301")
        Sesion.Entra("DIR", "25000007")
        Dim f = Abre(Of FHorarioLorveLor2)()
        Using R As New Modales(Sub(d)
                                   If Not TypeOf d Is FProfesores Then Exit Sub
                                   Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('RUIZ, Pablo', '20000003')")
                                   d.Close()
                               End Sub)
            f.CBCarreras.SelectedValue = 3
            Assert.Equal("Prof. Historia", f.LBCarrera.Text)
            Assert.Equal({"1º A", "1º B", "1º C"}, f.CBDivisiones.Items.Cast(Of String))
            f.CBDivisiones.SelectedIndex = 1
            Assert.Equal("1º B", f.LBCurso.Text)
            Assert.Equal({"Didáctica General", "Historia Antigua"}, f.MenuMates.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
            f.BtnAgregarProfesor.PerformClick()
            Assert.Equal({"GÓMEZ, Ana", "RUIZ, Pablo", "SOSA, Luis"}, f.ToolCBPaC.ComboBox.Items.Cast(Of DataRowView).Select(Function(x) x("Profesor")))

            ' Monday PH: a subject, then 3 hours and its teachers; Wednesday 2nd: 2 hours, then the subject taught in pairs.
            Mate(f, 0, 0)
            Horas(f, 0, 3)
            Elige(f.misBtProfeAcargo(0), f.ToolCBPaC, 2, f.ToolPaCElegido)
            Elige(f.misBtProfeTit(0), f.ToolCBTit, 0, f.ToolItemElegido)
            Horas(f, 12, 2)
            Mate(f, 12, 1)
            Elige(f.misBtProfeAcargo(12), f.ToolCBPaC, 0, f.ToolPaCElegido)
            Elige(f.misBtProfeAcargo(12), f.ToolCBPaCPareja, 1, f.ToolParejaElegido)
            Assert.True(R.Textos.Count = 0, R.Todo)
        End Using
        Assert.Equal({Anio & "|3|300|B|1|Lunes|17:30|3|SOSA, Luis|GÓMEZ, Ana", Anio & "|3|301|B|1|Miércoles|19:30|2|GÓMEZ, Ana|", Anio & "|3|301|B|2|Miércoles|19:30|2|RUIZ, Pablo|"},
                     Bd.Filas("SELECT CONCAT_WS('|', AnioLec, IdC, IdM, Division, Grupo, Dia, TIME_FORMAT(Hora, '%H:%i'), Horas, ProfeACargo, IFNULL(Titular, '')) FROM evnevia.horarioanual ORDER BY Idhor").Rows.Cast(Of DataRow).Select(Function(x) x(0)))
        f.Close()

        ' Open again: the course shows its cells.
        f = Abre(Of FHorarioLorveLor2)()
        f.CBCarreras.SelectedValue = 3
        f.CBDivisiones.SelectedIndex = 1
        Dim Muestra = Function(n As Integer) Columna(f.misDGs(n), f.misDGs(n).Columns(1).Name).Append(f.misBtHs(n).Text)
        Assert.Equal({"Didáctica General", "GÓMEZ, Ana", "SOSA, Luis", "3"}, Muestra(0))
        Assert.Equal({"Historia Antigua", "", "GÓMEZ, Ana", "RUIZ, Pablo", "2"}, Muestra(12))
        f.Close()

        ' Armado de cursos shows the timetable of 1º B; the teacher in charge finds the course.
        Dim a = Abre(Of FArmadoDeCursos)()
        a.CBCarreras.SelectedValue = 3
        a.CBMaterias.SelectedValue = 301
        a.BtnVerListas.PerformClick()
        Assert.Equal({"GÓMEZ, Ana Miércoles 19:30 2", "RUIZ, Pablo Miércoles 19:30 2"}, a.DGHorB.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", {"cProfeB", "cDiaB", "cHoraB", "cHsB"}.Select(Function(c) r.Cells(c).Value))))
        a.Close()
        Principal.Dispose()
        Sesion.Entra("PRO", "20000001")
        Dim Cursos = CType(Sesion.Opciones().First(Function(i) i.Text = "Calificaciones por curso"), ToolStripMenuItem)
        GetType(ToolStripDropDownItem).GetMethod("OnDropDownShow", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Cursos, {EventArgs.Empty})
        Assert.Equal({"Prof. Historia - Historia Antigua - División B"}, Cursos.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Principal.Dispose()
    End Sub

    ' A board cell's hours from its hours button's right-click menu (the context-menu message opens it, as a right click
    ' does); its subject from its M button's menu.
    Private Sub Horas(f As FHorarioLorveLor2, n As Integer, hs As Integer)
        Llama(f.misBtHs(n), "WndProc", Message.Create(f.misBtHs(n).Handle, &H7B, f.misBtHs(n).Handle, New IntPtr(-1)))
        f.MenuHs.Items(hs - 1).PerformClick()
        f.MenuHs.Close()
    End Sub

    Private Sub Mate(f As FHorarioLorveLor2, n As Integer, materia As Integer)
        f.misBtMate(n).PerformClick()
        f.MenuMates.Items(materia).PerformClick()
        f.MenuMates.Close()
    End Sub

    ' A teacher button's menu: a teacher picked in its combo, then the menu item that stores it.
    Private Sub Elige(boton As Button, combo As ToolStripComboBox, profe As Integer, item As ToolStripMenuItem)
        boton.PerformClick()
        combo.SelectedIndex = profe
        item.PerformClick()
        CType(item.Owner, ToolStripDropDown).Close()
    End Sub

    <Fact>
    Public Sub InscFinales_GeneraMuestraTildaMueveEImprime()
        Datos()
        ' Only division B has a timetable row.
        Bd.Ejecuta("INSERT INTO evnevia.horarioanual (AnioLec, IdC, IdM, Division, Grupo, ProfeACargo, Dia, Hora, Horas) VALUES (@p0, 3, 301, 'B', 1, 'SOSA, Luis', 'Jueves', '20:30', 2)", Anio)
        Sesion.Entra("DIR", "25000005")
        Dim f = Abre(Of FInscFinales)()
        Dim Antes = Salidas()
        Dim Fecha1 = "10/12/" & Anio, Fecha2 = "17/12/" & Anio
        Using R As New Modales(respuestas:={"S", "S", "S", Fecha1, "S", Fecha1, Fecha1, Fecha2, Fecha1, Fecha2})
            f.CBCarreras.SelectedValue = 3
            f.CBMaterias.SelectedValue = 301
            Assert.Equal("3", f.TxDivisiones.Text)
            f.BtnGenerarActualizar.PerformClick()
            ' Situation 5 of this career only.
            Assert.Equal({"3 301 10300001", "3 301 10300002", "3 301 10300003"}, Bd.Filas("SELECT CONCAT(IdC, ' ', IdM, ' ', LegajoNro) FROM evnevia.inscripcionfinal WHERE AnioLec = @p0 AND Mesa = @p1 ORDER BY LegajoNro", Anio, MesaFinal).Rows.Cast(Of DataRow).Select(Function(x) x(0)))
            f.BtnVerLista.PerformClick()
            Assert.Equal("Alumno/a|Cursada|Llama1|Llama2 / Alumno/a|Cursada|Llama1|Llama2", Cabeceras(f.DGDiviA, f.DGDiviB))
            Assert.Equal(0, f.DGHorA.Rows.Count)
            Assert.Equal({"SOSA, Luis"}, Columna(f.DGHorB, "cProfeB"))
            Assert.Equal({"ALVAREZ, Ana", "BENÍTEZ, Bruno"}, Columna(f.DGDiviA, "ApyNom"))
            Assert.Equal({"CASTRO, Carla"}, Columna(f.DGDiviB, "ApyNom"))
            Assert.Equal(0, f.DGDiviC.Rows.Count)

            ' Ana and Carla sign up for the 1st call; Bruno moves to B.
            Tilda(f, f.DGDiviA, 0, "LL1")
            Tilda(f, f.DGDiviB, 0, "LL1")
            Assert.Equal({"10300001", "10300003"}, Bd.Filas("SELECT LegajoNro FROM evnevia.inscripcionfinal WHERE LL1 = 1 ORDER BY LegajoNro").Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString()))
            Llama(f, "DGDiviA_CellMouseDown", f.DGDiviA, New DataGridViewCellMouseEventArgs(2, 1, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
            f.ToolADivB.PerformClick()
            Assert.Equal("B", Bd.Valor("SELECT Division FROM evnevia.notas WHERE LegajoNro = 10300002"))
            Assert.Equal({"BENÍTEZ, Bruno", "CASTRO, Carla"}, Columna(f.DGDiviB, "ApyNom"))

            f.BtnImprimirActaVolante.PerformClick()
            f.BtnPrintListasInscripcionManual.PerformClick()
            Assert.Contains("Los listados se han generado.", R.Textos)
            Assert.True(R.Textos.Count = 9, R.Todo)
        End Using

        ' Acta volante per division: the ticked students only; division A has no teacher.
        Dim Actas = Libros(Antes, "Mesas")
        Assert.Equal({"Carrera: Prof. Historia", "1º Año A", Fecha1, "", "ALVAREZ, Ana-" & (Anio - 1) & "-" & (Anio - 1), "30000001", ""},
                     {"B1", "H1", "C3", "C4", "B8", "F8", "B9"}.Select(Function(c) Actas(0).Cell(c).GetString()))
        Assert.Equal({"1º Año B", "SOSA, Luis", "CASTRO, Carla-" & (Anio - 1) & "-" & (Anio - 1), ""}, {"H1", "C4", "B8", "B9"}.Select(Function(c) Actas(1).Cell(c).GetString()))
        ' Manual sign-up sheet per division: every listed student.
        Dim Planillas = Libros(Antes, "InscribeMesas")
        Assert.Equal({"Prof. ", "Div.:A", Fecha1, Fecha2, "1", "ALVAREZ, Ana", "30000001", ""}, {"B3", "D3", "D5", "E5", "A6", "B6", "C6", "B7"}.Select(Function(c) Planillas(0).Cell(c).GetString()))
        Assert.Equal({"Prof. SOSA, Luis", "Div.:B", "BENÍTEZ, Bruno", "CASTRO, Carla"}, {"B3", "D3", "B6", "B7"}.Select(Function(c) Planillas(1).Cell(c).GetString()))
        f.Close()
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub InscFinales_LaMesaSaleDeLaFechaYActualizarQuitaYAgregaPorSituacion()
        ' The sitting: before 1 April of the school year Feb-Mar, from 1 September on Nov-Dic.
        AnioLec = Anio + 1 : Test()
        Assert.Equal("1 Feb-Mar", MesaFinal & " " & MesaFinalTx)
        AnioLec = Anio - 1 : Test()
        Assert.Equal("3 Nov-Dic", MesaFinal & " " & MesaFinalTx)

        Datos()
        Sesion.Entra("DIR", "25000006")
        ' Listed before: Ana, who has since passed (7), and Bruno (still 5, signed up). Carla reached 5 since.
        Bd.Ejecuta("UPDATE evnevia.notas SET Situacion = 7 WHERE LegajoNro = 10300001")
        Bd.Ejecuta("INSERT INTO evnevia.inscripcionfinal (IdC, IdM, LegajoNro, AnioLec, Mesa, LL1) VALUES (3, 301, 10300001, @p0, @p1, 0), (3, 301, 10300002, @p0, @p1, 1)", Anio, MesaFinal)
        Dim f = Abre(Of FInscFinales)()
        Assert.Equal(MesaFinalTx, f.LBMesa.Text)
        Using R As New Modales(respuestas:={"S"})
            f.CBCarreras.SelectedValue = 3
            f.BtnGenerarActualizar.PerformClick()
            Assert.True(R.Textos.Count = 2 AndAlso R.Textos(1) = "Los listados se han actualizado.", R.Todo)
        End Using
        Assert.Equal({"3 10300002 1", "3 10300003 0"}, Bd.Filas("SELECT CONCAT(IdC, ' ', LegajoNro, ' ', LL1) FROM evnevia.inscripcionfinal WHERE AnioLec = @p0 AND Mesa = @p1 ORDER BY LegajoNro", Anio, MesaFinal).Rows.Cast(Of DataRow).Select(Function(x) x(0)))
        f.Close()
        Principal.Dispose()
    End Sub

    ' The headers a user sees, in display order; one grid after another.
    Private Function Cabeceras(ParamArray dgs As DataGridView()) As String
        Return String.Join(" / ", dgs.Select(Function(dg) String.Join("|", dg.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.HeaderText))))
    End Function

    ' Opens a form through the start's menu, as a user does.
    Private Function Abre(Of T As Form)() As T
        Sesion.Opciones().First(Function(i) CStr(i.Tag) = GetType(T).Name).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T).Single()
    End Function

    ' Runs the form's handler of a control event that a test cannot raise (keys, mouse, cell edits), or a control's own
    ' window procedure.
    Private Sub Llama(f As Control, handler As String, ParamArray args As Object())
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    ' Edits a grid cell as a user does: picks the shown item of a combo, or types the text; then leaves the cell.
    Private Sub Edita(celda As DataGridViewCell, texto As String)
        Dim Dg = celda.DataGridView
        Dg.CurrentCell = celda
        Dg.BeginEdit(True)
        Dim Cb = TryCast(Dg.EditingControl, ComboBox)
        If Cb IsNot Nothing Then Cb.SelectedIndex = Cb.FindStringExact(texto) Else Dg.EditingControl.Text = texto
        Dg.EndEdit()
    End Sub

    Private Sub ClicDerecho(f As Form, Dg As DataGridView, alumno As String)
        Llama(f, Dg.Name & "_CellMouseDown", Dg, New DataGridViewCellMouseEventArgs(2, Fila(Dg, alumno), 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
    End Sub

    ' Ticks a call for the row, as the cell edit does.
    Private Sub Tilda(f As Form, Dg As DataGridView, fila As Integer, columna As String)
        Dg.CurrentCell = Dg.Rows(fila).Cells(columna)
        Dg.CurrentCell.Value = True
        Llama(f, Dg.Name & "_CellEndEdit", Dg, New DataGridViewCellEventArgs(Dg.CurrentCell.ColumnIndex, fila))
    End Sub

    Private Function Columna(dg As DataGridView, col As String) As String()
        Return dg.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(col).Value)).ToArray()
    End Function

    Private Function Fila(dg As DataGridView, alumno As String) As Integer
        Return Array.IndexOf(Columna(dg, "ApyNom"), alumno)
    End Function

    ' reinscripcionanual Division | notas Division | Grupo | Condicion of a student.
    Private Function Alumno(legajo As Integer) As String
        Return CStr(Bd.Valor("SELECT CONCAT(r.Division, '|', n.Division, '|', IFNULL(r.Grupo, ''), '|', r.Condicion) FROM evnevia.reinscripcionanual r JOIN evnevia.notas n ON n.LegajoNro = r.LegajoNro AND n.IdM = r.IdM WHERE r.LegajoNro = @p0", legajo))
    End Function

    ' An attendance sheet's class dates (day in row 6, month in row 7, from column F): that weekday every week from its
    ' first date in April, none from 20/07 to 10/08, up to 15/11.
    Private Sub FechasDeClase(hoja As IXLWorksheet, dia As DayOfWeek)
        Dim Primero = Enumerable.Range(1, 7).Select(Function(d) New Date(Anio, 4, d)).First(Function(d) d.DayOfWeek = dia)
        Dim Clases = Enumerable.Range(0, 33).Select(Function(k) Primero.AddDays(7 * k)).Where(Function(d) d <= New Date(Anio, 11, 15) AndAlso (d < New Date(Anio, 7, 20) OrElse d > New Date(Anio, 8, 10)))
        Assert.Equal(Clases.Select(Function(d) d.Day & "/" & d.Month).Concat({"/"}), Enumerable.Range(6, Clases.Count + 1).Select(Function(c) hoja.Cell(6, c).GetString() & "/" & hoja.Cell(7, c).GetString()))
    End Sub

    Private Function Salidas() As String()
        Dim Carpeta = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "salidas")
        Return If(Directory.Exists(Carpeta), Directory.GetFiles(Carpeta), {})
    End Function

    ' The first sheet of each workbook saved since, from a template (or "Libro" for a new one), in order.
    Private Function Libros(antes As String(), nombre As String) As List(Of IXLWorksheet)
        Return Salidas().Except(antes).Where(Function(p) Path.GetFileName(p).StartsWith(nombre & "-")).OrderBy(Function(p) p).Select(Function(p) New XLWorkbook(p).Worksheet(1)).ToList()
    End Function
End Class
