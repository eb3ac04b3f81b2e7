Imports System.Reflection
Imports System.Drawing
Imports ClosedXML.Excel

' The grade jobs from the program's start: Libro Matriz (staff), the teacher's sheet by course, the student's own
' grades and enrolments; on a small career the test inserts (9101 -> 9103 is a prerequisite chain).
Public Class NotasTests
    ''' <summary>
    ''' Ana's DNI 40111222 is the one the tests filter on and log in with; Bruno is the second
    ''' student of the same career.
    ''' </summary>
    Private Const Ana As Long = 9100001, Bruno As Long = 9100002

    Public Sub New()
        Sesion.Inicia()
        ' Each Fact gets a new instance, so these tables are emptied and refilled before every
        ' test.
        Bd.Vacia("usuarios", "profesores", "alumnos", "carreras", "materias", "correlativas", "correleg", "notas", "secuenciacarga",
                 "reinscripcionanual", "hisobsalu", "horarioanual", "horariomategrupos")
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, DenomInter, Denominacion, AniosAca, QMate, Vigente, DatosBasicos, EstructuraCurricular) VALUES (91, 'Prof. Prueba', 'Profesorado de Prueba', 2, 3, 1, 1, 1)")
        Bd.Ejecuta("INSERT INTO evnevia.materias (IdM, IdC, AnioAca, Nombre, DenomInt, Ordenador) VALUES (9101, 91, 1, 'Didáctica I', 'Did I', 1), (9102, 91, 1, 'Pedagogía', 'Ped', 2), (9103, 91, 2, 'Didáctica II', 'Did II', 1)")
        ' The only prerequisite: Didáctica II (9103) requires Didáctica I (9101); Pedagogía (9102)
        ' requires nothing.
        Bd.Ejecuta("INSERT INTO evnevia.correlativas (IdC, IdM, IdMReq) VALUES (91, 9103, 9101)")
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, ApyNom, DNI, Cohorte, MatrizLF) VALUES (91, @p0, 'ÁLVAREZ, Ana', '40111222', @p2, '2-15'), (91, @p1, 'BENÍTEZ, Bruno', '40333444', @p2, '')", Ana, Bruno, Year(Today))
        ' causasad is not among the emptied tables, so row 2 is replaced to make choice 2 of
        ' CBOtrosTipo read "Equivalencia".
        Bd.Ejecuta("DELETE FROM evnevia.causasad WHERE IdCausa = 2")
        Bd.Ejecuta("INSERT INTO evnevia.causasad (IdCausa, Causas) VALUES (2, 'Equivalencia')")
        ' Builds each student's notas rows, which Nota reads and the forms below change.
        MNotas.CreaNotasAlumno(91, Ana)
        MNotas.CreaNotasAlumno(91, Bruno)
    End Sub

    ' Types into a control (a read-only box takes nothing) and presses Enter: the control raises its KeyDown.
    Private Shared Sub Tecla(c As Control, Optional texto As String = Nothing)
        ' Text is skipped for a read-only TextBoxBase, as a user could not type there, but the
        ' Enter handling still runs.
        If texto IsNot Nothing AndAlso Not (TypeOf c Is TextBoxBase AndAlso CType(c, TextBoxBase).ReadOnly) Then c.Text = texto
        ' OnKeyDown is protected, so it is invoked by reflection; no window needs focus, and the
        ' checks that follow read what the form's Enter handler saved.
        c.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(Keys.Enter)})
        Application.DoEvents()
    End Sub

    ' Picks a combo item as the user does: the combo raises SelectedValueChanged (also when Mono kept the item selected
    ' under a blanked text).
    Private Shared Sub Elige(c As ComboBox, valor As Object)
        Dim Antes = c.SelectedIndex
        c.SelectedValue = valor
        ' Setting SelectedValue to the item already selected raises no event, so the text is
        ' restored and the event raised by hand; for example, picking Bruno while Bruno is already
        ' selected.
        If c.SelectedIndex = Antes Then c.Text = c.GetItemText(c.SelectedItem) : c.GetType().GetMethod("OnSelectedValueChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Function Nota(leg As Long, idM As Long, campo As String) As Object
        ' Returns the raw Object, so callers convert it with CInt, CBool or CDate, or join it as
        ' text.
        Return Bd.Valor("SELECT " & campo & " FROM evnevia.notas WHERE LegajoNro = @p0 AND IdM = @p1", leg, idM)
    End Function

    ' The workbooks the Excel stand-in saved (salidas/) whose name starts with the template's name.
    Private Shared Function Salidas(nombre As String) As String()
        Dim Carpeta = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "salidas")
        ' With no folder yet, the empty array makes a caller's count before an action zero.
        If Not IO.Directory.Exists(Carpeta) Then Return {}
        ' Sorted by last write time so that Last and Skip(count taken before) pick the newest
        ' workbooks.
        Return IO.Directory.GetFiles(Carpeta, nombre & "-*.xlsx").OrderBy(Function(f) IO.File.GetLastWriteTime(f)).ToArray()
    End Function

    Private Shared Function Abre(Of T As Form)(menu As String) As T
        ' First throws if Sesion.Opciones has no item with that text, and Single throws unless
        ' exactly one form of type T is open, which is why each test closes its forms.
        Dim Item = Sesion.Opciones().First(Function(i) i.Text = menu)
        Item.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T).Single()
    End Function

    <Fact>
    Public Sub LibroMatriz_EditaNotasConSusImpactosEImprimeLasConstancias()
        Sesion.Entra("SEC", "27111333")
        Using Ventanas As New Modales()
            Dim F = Abre(Of FAlumnosNotasLMatriz)("Libro matriz")
            Elige(F.CBCarreras, 91)
            ' Bruno is picked in the combo, but the DNI filter then makes Ana the active student,
            ' as the checks below show.
            Elige(F.CBAlumnos, CInt(Bruno))
            Tecla(F.TxFilDNI, "40111222")
            Assert.Equal("ÁLVAREZ, Ana", F.TxAlumnoActivo.Text)
            Assert.Equal(("40111222", "2-15"), (F.LBDNI.Text, F.TxMatrizLibroFolio.Text))
            ' DG1 holds the two first-year subjects and DG2 Didáctica II, shown red while its
            ' prerequisite is not met.
            Assert.Equal(2, F.DG1.Rows.Count)
            Assert.Equal(Color.Red, F.DG2.Rows(0).Cells("Habilitacion").Style.BackColor)

            ' The graduates' Libro Matriz, opened and closed meanwhile, fills the situation texts the same way.
            Sesion.Opciones().First(Function(i) CStr(i.Tag) = "FEgresadosNotas").PerformClick()
            Application.DoEvents()
            Application.OpenForms.OfType(Of FEgresadosNotas)().Single().Close()
            ' Retyping the DNI reloads Ana after the other form closed, so the texts are checked
            ' on fresh rows.
            Tecla(F.TxFilDNI, "40111222")
            ' The current row of DG1 decides the active subject whose boxes the following Tecla
            ' calls fill.
            F.DG1.CurrentCell = F.DG1.Rows(0).Cells("Nombre")
            Application.DoEvents()
            Assert.Equal("Didáctica I", F.TxMateriaActiva.Text)
            ' AnioLec - 1 is a past year: with the coursework still pending that gives code 4,
            ' where this year would give 3.
            Tecla(F.TxAnioCursada, CStr(AnioLec - 1))
            Tecla(F.TxNotaC1, "8")
            ' Code 4 after the edit reads as a reload reads it.
            Assert.Equal("Puede cursar|Cursada Vencida", F.DG1.Rows(0).Cells("Habilitacion").Value & "|" & F.TxSitAcademica.Text)
            Tecla(F.TxNotaC2, "A")
            Assert.Equal(AnioLec - 1, CInt(Nota(Ana, 9101, "AnioCursada")))
            Assert.Equal("8 A A True 5", String.Join(" ", Nota(Ana, 9101, "Cuatri1"), Nota(Ana, 9101, "Cuatri1Aprob"), Nota(Ana, 9101, "Cuatri2Aprob"), Nota(Ana, 9101, "CursadaAprobada"), Nota(Ana, 9101, "Situacion")))
            Assert.Equal(5, CInt(F.DG1.Rows(0).Cells("Cod").Value))
            ' The impact reaches 9103, which requires 9101: it moves to 2 and its cell turns
            ' yellow.
            Assert.Equal(2, CInt(Nota(Ana, 9103, "Situacion")))
            Assert.Equal(Color.Yellow, F.DG2.Rows(0).Cells("Habilitacion").Style.BackColor)
            Tecla(F.TxFinalLibro, "L3")
            Tecla(F.TxFinalFolio, "F27")
            Tecla(F.TxFinalFecha, "10/12/" & (AnioLec - 1))
            ' The final's mark, typed last, sets NotaDefinitiva and situation 7 and marks Final in
            ' 9103's correleg row.
            Tecla(F.TxFinalNota, "9")
            Assert.Equal("9 7 L3 F27", String.Join(" ", Nota(Ana, 9101, "NotaDefinitiva"), Nota(Ana, 9101, "Situacion"), Nota(Ana, 9101, "FinalLibro"), Nota(Ana, 9101, "FinalFolio")))
            Assert.Equal(New Date(AnioLec - 1, 12, 10), CDate(Nota(Ana, 9101, "FinalFecha")))
            Assert.True(CBool(Bd.Valor("SELECT Final FROM evnevia.correleg WHERE LegajoNro = @p0 AND IdM = 9103", Ana)))
            ' Didáctica II with no year of its own (blank box): a D is saved, and passing without a year does not expire it.
            F.DG2.CurrentCell = F.DG2.Rows(0).Cells("Nombre")
            Application.DoEvents()
            ' Cleared without Enter, so nothing is saved; the blank year is later stored as 0.
            F.TxAnioCursada.Text = ""
            Tecla(F.TxNotaC1, "3")
            Assert.Equal("D", Nota(Ana, 9103, "Cuatri1Aprob"))
            Tecla(F.TxNotaC2, "A")
            ' 3 is a D and 5 an A, so A and A pass the coursework; the situation is 5 because
            ' 9101's final is already in.
            Tecla(F.TxNotaC1, "5")
            Assert.Equal("0 False 5", String.Join(" ", Nota(Ana, 9103, "AnioCursada"), Nota(Ana, 9103, "CursadaVencida"), Nota(Ana, 9103, "Situacion")))


            ' Pedagogía is passed by other means: the mark is held until its type is chosen, which
            ' shows the message checked below.
            F.DG1.CurrentCell = F.DG1.Rows(1).Cells("Nombre")
            Application.DoEvents()
            Tecla(F.TxFinalLibro, "L4")
            Tecla(F.TxFinalFolio, "F2")
            Tecla(F.TxFinalFecha, "11/12/" & (AnioLec - 1))
            Tecla(F.TxOtrosNota, "8")
            Elige(F.CBOtrosTipo, 2)
            Assert.Equal("Equivalencia 8 7", String.Join(" ", Nota(Ana, 9102, "AprobadoPor"), Nota(Ana, 9102, "NotaDefinitiva"), Nota(Ana, 9102, "Situacion")))

            F.DG1.CurrentCell = F.DG1.Rows(0).Cells("Nombre")
            Application.DoEvents()
            Assert.Equal("Aprobada", F.TxSitAcademica.Text)
            Assert.Equal("El valor es aceptable. Cuando haya informado el motivo de la acreditación se guardará el cambio.", Ventanas.Todo)

            ' RB1 chooses ConstMatApro2018; 2 of 3 subjects passed is 66.666…%, shown as 66,66, so
            ' the digits are cut rather than rounded.
            Using Libro = Imprime(F.BtnConstancias, "RB1", "ConstMatApro2018")
                Dim H = Libro.Worksheet(1)
                Assert.Equal("ÁLVAREZ, Ana|40111222|2|66,66", String.Join("|", H.Cell("B2").Value, H.Cell("C3").Value, H.Cell("D7").Value, H.Cell("F9").Value))
            End Using
            Using Libro = Imprime(F.BtnConstancias, "RB2", "AnaParCUECorto")
                Dim H = Libro.Worksheet(1)
                Assert.Contains("Nº 40111222  ha aprobado 2 ", H.Cell("A13").GetString())
                Assert.Equal("1ro.|Didáctica I|9|NUEVE", String.Join("|", H.Cell("A22").Value, H.Cell("B22").Value, H.Cell("D22").Value, H.Cell("E22").Value))
                ' Row 23 is Pedagogía with its date, row 24 Didáctica II with no mark, and row 25
                ' the average (9 + 8) / 2 = 8,5, with its words.
                Assert.Equal("11/12/" & (AnioLec - 1) & "|- - - -|8,5|OCHO 50/100", String.Join("|", H.Cell("C23").Value, H.Cell("D24").Value, H.Cell("D25").Value, H.Cell("E25").Value))
            End Using

            ' Another student picked: nothing is written (neither Ana's open subject nor Bruno's) before one of his subjects is taken.
            Bd.Ejecuta("UPDATE evnevia.notas SET FinalLibro = 'B1' WHERE LegajoNro = @p0", Bruno)
            ' Bruno's rows all carry B1, so a write made by mistake to either student shows up in
            ' the check below.
            Elige(F.CBAlumnos, CInt(Bruno))
            Tecla(F.TxFinalLibro, "ZZ9")
            Elige(F.CBOtrosTipo, 1)
            Assert.Equal("L3 B1", Nota(Ana, 9101, "FinalLibro") & " " & Nota(Bruno, 9101, "FinalLibro"))
            F.Close()
        End Using
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub CalificacionesPorCurso_ElProfesorCalificaObservaYExporta()
        ' Gómez, DNI 20111222, teaches 9103 division A this year, where both students are regular.
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('GÓMEZ, Ana', '20111222')")
        Bd.Ejecuta("INSERT INTO evnevia.horarioanual (AnioLec, IdC, IdM, Division, ProfeACargo) VALUES (@p0, 91, 9103, 'A', 'GÓMEZ, Ana')", Year(Today))
        Bd.Ejecuta("INSERT INTO evnevia.reinscripcionanual (AnioLec, IdC, LegajoNro, IdM, Condicion, Division) VALUES (@p0, 91, @p1, 9103, 'Regular', 'A'), (@p0, 91, @p2, 9103, 'Regular', 'A')", Year(Today), Ana, Bruno)
        ' The group row for Pedagogía takes its IdP from profesores, which holds only Gómez; only
        ' Bruno is in group 1.
        Bd.Ejecuta("INSERT INTO evnevia.horariomategrupos (AnioLec, IdC, IdM, AnioAca, Grupo, IdPaC) SELECT @p0, 91, 9102, 1, 1, IdP FROM evnevia.profesores", Year(Today))
        Bd.Ejecuta("INSERT INTO evnevia.reinscripcionanual (AnioLec, IdC, LegajoNro, IdM, Condicion, Grupo) VALUES (@p0, 91, @p1, 9102, 'Regular', 1)", Year(Today), Bruno)
        Sesion.Entra("PRO", "20111222")
        ' The handler answers only FObservacionesAgregar, then fixes every observation's date so
        ' the grid can be checked against 10/03/2025.
        Using Ventanas As New Modales(Sub(d)
                                          Dim Obs = TryCast(d, FObservacionesAgregar)
                                          If Obs Is Nothing Then Exit Sub
                                          Obs.RTBObservacion.Text = "Entrega en término"
                                          Obs.BtnAgregar.PerformClick()
                                          Bd.Ejecuta("UPDATE evnevia.hisobsalu SET Fecha = '2025-03-10'")
                                      End Sub)
            Dim Cursos = CType(Sesion.Opciones().First(Function(i) i.Text = "Calificaciones por curso"), ToolStripMenuItem)
            ' The menu opening raises DropDownOpening (the main form is not shown here, so no drop-down is drawn).
            GetType(ToolStripDropDownItem).GetMethod("OnDropDownShow", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Cursos, {EventArgs.Empty})
            ' The group entry comes first and the division second, so index 1 opens Didáctica II
            ' by division and index 0 later opens Pedagogía by group.
            Assert.Equal("Prof. Prueba - Pedagogía - Grupo 1|Prof. Prueba - Didáctica II - División A", String.Join("|", Cursos.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text)))
            Cursos.DropDownItems(1).PerformClick()
            Application.DoEvents()
            Dim F = Application.OpenForms.OfType(Of FAlumnosNotasXListado).Single()
            Assert.Equal("Curso: A", F.LBCurso.Text)
            Dim G = F.DGParciales
            Assert.Equal("ÁLVAREZ, Ana|BENÍTEZ, Bruno", String.Join("|", G.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ApyNom").Value)))

            ' The first student (the current row on opening) gets an observation.
            F.BtnAgregarObservacion.PerformClick()
            Application.DoEvents()
            ' The observation belongs to Ana, the current row on opening, and is saved under the
            ' logged-in teacher's IdP.
            Assert.Equal(Ana, CLng(Bd.Valor("SELECT LegajoNro FROM evnevia.hisobsalu WHERE IdM = 9103 AND IdP = @p0 AND Observacion = 'Entrega en término'", IdP)))
            Assert.Equal("GÓMEZ, Ana 10/03/2025", F.DGObservaciones.Rows(0).Cells("Profesor").Value & " " & F.DGObservaciones.Rows(0).Cells("Fecha").FormattedValue)
            F.DGObservaciones.CurrentCell = F.DGObservaciones.Rows(0).Cells("Fecha")
            ' Enter on the observations grid opens FObservacionesVer with the whole text.
            Tecla(F.DGObservaciones)
            Dim Ver = Application.OpenForms.OfType(Of FObservacionesVer).Single()
            Assert.Equal("Entrega en término", Ver.RTBObservacion.Text)
            Ver.Close()

            ' Term marks: a number gives its letter; A and A pass the coursework, with the prerequisite's final still owed.
            Califica(G, 0, "Cuatri1", "8")
            ' Ana's 8 reads as A; coursework of this year still in progress gives 3.
            Assert.Equal("8 A 3", String.Join(" ", Nota(Ana, 9103, "Cuatri1"), Nota(Ana, 9103, "Cuatri1Aprob"), Nota(Ana, 9103, "Situacion")))
            ' Lower-case "a" is stored as A; both terms A pass the coursework, and 6 shows as
            ' "Adeuda Previas" because her 9101 final is not in.
            Califica(G, 0, "Cuatri2Aprob", "a")
            Assert.Equal("A True 6", String.Join(" ", Nota(Ana, 9103, "Cuatri2Aprob"), Nota(Ana, 9103, "CursadaAprobada"), Nota(Ana, 9103, "Situacion")))
            Assert.Equal("Adeuda Previas", G.Rows(0).Cells("Situacion").Value)

            ' Counting first lets Skip(Antes).Single() take exactly the one workbook the export
            ' adds.
            Dim Antes = Salidas("Libro").Length
            F.BtnAExcel.PerformClick()
            Using Libro As New XLWorkbook(Salidas("Libro").Skip(Antes).Single())
                Dim H = Libro.Worksheet(1)
                Assert.Equal("Profesor/a: GÓMEZ, Ana|Materia: Didáctica II", H.Cell("A1").Value & "|" & H.Cell("C1").Value)
                ' The grid's visible columns from A on, under the headers the export writes over D to G.
                Dim Fila = Function(n As Integer) String.Join("|", Enumerable.Range(1, 10).Select(Function(c) H.Cell(n, c).GetString()))
                Assert.Equal("Apellido y Nombres|DNI|Cohorte|1er Cuatrim.|1ro Nota|2do Cuatrim.|2do Nota|Cursada Aprobada|Situación|", Fila(2))
                Assert.Equal("ÁLVAREZ, Ana|40111222|" & Year(Today) & "|A|8|A|0|True|Adeuda Previas|", Fila(3))
                Assert.StartsWith("BENÍTEZ, Bruno|40333444|", Fila(4))
            End Using

            ' A group of the teacher's (horariomategrupos) opens the same sheet by group.
            GetType(ToolStripDropDownItem).GetMethod("OnDropDownShow", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Cursos, {EventArgs.Empty})
            ' DropDownOpening is raised again before the group entry is clicked.
            Cursos.DropDownItems(0).PerformClick()
            Application.DoEvents()
            F = Application.OpenForms.OfType(Of FAlumnosNotasXListado).Single()
            Assert.Equal("Grupo: 1|Materia: Pedagogía|BENÍTEZ, Bruno", F.LBGrupo.Text & "|" & F.LBMateria.Text & "|" & String.Join("|", F.DGParciales.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ApyNom").Value)))
            Assert.Equal("", Ventanas.Todo)
            F.Close()
        End Using
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub MisCalificaciones_ElAlumnoVeSusNotasEImprimeSusConstancias()
        ' Ana's grades are set directly: 9101 by a final of 9, 9102 by Equivalencia with 8; 9103
        ' keeps its situation from creation.
        Bd.Ejecuta("UPDATE evnevia.notas SET FinalNota = 9, NotaDefinitiva = 9, FinalFecha = @p1, CursadaAprobada = 1, Situacion = 7 WHERE LegajoNro = @p0 AND IdM = 9101", Ana, New Date(2025, 12, 10))
        Bd.Ejecuta("UPDATE evnevia.notas SET AprobadoPor = 'Equivalencia', AprobadoPorNota = 8, NotaDefinitiva = 8, CursadaAprobada = 1, Situacion = 7 WHERE LegajoNro = @p0 AND IdM = 9102", Ana)
        Sesion.Entra("ALU", "40111222")
        Using Ventanas As New Modales()
            Dim F = Abre(Of FAlumUserMisNotas)("Mis calificaciones")
            Assert.Equal("40111222|Prof. Prueba|ÁLVAREZ, Ana|2-15", String.Join("|", F.LBDNI.Text, F.TxCarrera.Text, F.TxAlumnoActivo.Text, F.TxMatrizLibroFolio.Text))
            ' Code 7 reads "Aprobada" in blue; Didáctica II reads "No Habilitada".
            Assert.Equal("Aprobada|Aprobada|No Habilitada", String.Join("|", F.DG1.Rows(0).Cells("Habilitacion").Value, F.DG1.Rows(1).Cells("Habilitacion").Value, F.DG2.Rows(0).Cells("Habilitacion").Value))
            Assert.Equal(Color.Blue, F.DG1.Rows(0).Cells("Habilitacion").Style.BackColor)
            F.DG2.CurrentCell = F.DG2.Rows(0).Cells("Nombre")
            ' Moving through DG2 first makes the return to DG1 a real change of row, which fills
            ' the boxes; CBImpactaEn shows "Did II", the subject that requires Didáctica I.
            F.DG1.CurrentCell = F.DG1.Rows(0).Cells("Nombre")
            Application.DoEvents()
            Assert.Equal("Didáctica I|9|10/12/2025|Aprobada|Did II", String.Join("|", F.TxMateriaActiva.Text, F.TxFinalNota.Text, F.TxFinalFecha.Text, F.TxSitAcademica.Text, F.CBImpactaEn.Text))

            Using Libro = Imprime(F.BtnConstancias, "RB1", "ConstMatApro2018")
                Dim H = Libro.Worksheet(1)
                ' Besides name and DNI: career, 3 subjects, 2 passed, 1 left, and the same 66,66.
                Assert.Equal("ÁLVAREZ, Ana|40111222|Prof. Prueba|3|2|1|66,66", String.Join("|", H.Cell("B2").Value, H.Cell("C3").Value, H.Cell("D5").Value, H.Cell("D6").Value, H.Cell("D7").Value, H.Cell("D8").Value, H.Cell("F9").Value))
            End Using
            ' The template averages the grades in D74; the words beside it are made from that average.
            Using Libro = Imprime(F.BtnConstancias, "RB2", "AnaliticoParcialCUE")
                Dim H = Libro.Worksheet(1)
                Assert.Contains("Nº 40111222 ", H.Cell("A13").GetString())
                ' Pedagogía carries "Equivalencia" where a final carries its date; D74 averages (9
                ' + 8) / 2 = 8,5.
                Assert.Equal("1ro.|Didáctica I|10/12/2025|9|Pedagogía|Equivalencia|8", String.Join("|", H.Cell("A22").Value, H.Cell("B22").Value, H.Cell("C22").Value, H.Cell("D22").Value, H.Cell("B23").Value, H.Cell("C23").Value, H.Cell("D23").Value))
                Assert.Equal("8,5|OCHO 50/100", H.Cell("D74").Value & "|" & H.Cell("E74").Value)
            End Using
            ' Cancelling the options saves no workbook, so Imprime returns Nothing.
            Assert.Null(Imprime(F.BtnConstancias, "", "AnaliticoParcialCUE"))
            Assert.Equal("", Ventanas.Todo)
            F.Close()
        End Using
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub MisInscripciones_ElAlumnoVeSusReinscripciones()
        ' Ana has one convalidated row and one denied row; Bruno's row must not appear in her
        ' view.
        Bd.Ejecuta("INSERT INTO evnevia.reinscripcionanual (AnioLec, IdC, LegajoNro, IdM, Condicion, Fecha, Convalidada, Denegada, Usuario) VALUES (@p0, 91, @p1, 9103, 'Regular', @p3, 1, 0, 'Bedelía'), (@p0, 91, @p1, 9102, 'Libre', @p4, 0, 1, 'Bedelía'), (@p0, 91, @p2, 9101, 'Regular', @p3, 0, 0, '')", Year(Today), Ana, Bruno, New Date(2025, 3, 10), New Date(2025, 3, 11))
        Sesion.Entra("ALU", "40111222")
        Using Ventanas As New Modales()
            Dim F = Abre(Of FAlumUserInscripcionesEstados)("Mis inscripciones")
            Assert.Equal(Year(Today) & "|40111222|Prof. Prueba|ÁLVAREZ, Ana", String.Join("|", F.LBAnioLectivo.Text, F.LBDNI.Text, F.TxCarrera.Text, F.TxAlumnoActivo.Text))
            ' Rows in the order Didáctica II then Pedagogía, with each date formatted day first.
            Assert.Equal("Didáctica II Regular True False 10/03/2025|Pedagogía Libre False True 11/03/2025", String.Join("|", F.DGReInscripcionAnual.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells("Nombre").Value, r.Cells("Condicion").Value, r.Cells("Convalidada").Value, r.Cells("Denegada").Value, r.Cells("Fecha").FormattedValue))))
            Assert.Equal("", Ventanas.Todo)
            F.Close()
        End Using
        Principal.Dispose()
    End Sub

    ' Types a value into a cell of the sheet and leaves it: the grid raises CellEndEdit.
    Private Shared Sub Califica(g As DataGridView, fila As Integer, columna As String, valor As String)
        g.CurrentCell = g.Rows(fila).Cells(columna)
        ' BeginEdit(True) opens the editing control, which gets the value; EndEdit commits it and
        ' raises CellEndEdit, where the form saves, and DoEvents lets that run.
        g.BeginEdit(True)
        g.EditingControl.Text = valor
        g.EndEdit()
        Application.DoEvents()
    End Sub

    ' Clicks the form's certificate button, answers EMisOptions with the given choice and opens the workbook the
    ' stand-in saved (Nothing when none was saved).
    Private Shared Function Imprime(boton As Button, opcion As String, plantilla As String) As XLWorkbook
        ' New files are found by count, so the newest one, Hechas.Last(), is the certificate just
        ' made.
        Dim Antes = Salidas(plantilla).Length
        ' This scope nests inside the test's own and ends right after the click; dialogs other
        ' than EMisOptions are left unanswered here.
        Using New Modales(Sub(d)
                              Dim Op = TryCast(d, EMisOptions)
                              If Op Is Nothing Then Exit Sub
                              If opcion = "" Then Op.BtnCancelar.PerformClick() : Exit Sub
                              ' Find searches nested containers, and (0) throws if no control has
                              ' that name.
                              CType(Op.Controls.Find(opcion, True)(0), RadioButton).Checked = True
                              Op.BtnAceptar.PerformClick()
                          End Sub)
            boton.PerformClick()
        End Using
        Dim Hechas = Salidas(plantilla)
        Return If(Hechas.Length > Antes, New XLWorkbook(Hechas.Last()), Nothing)
    End Function
End Class
