Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports ClosedXML.Excel

' The students' forms, opened from the menu after the program's start, on the real database.
Public Class AlumnosTests
    Implements IDisposable

    ''' <summary>
    ''' The year is read when the test class is built, and xUnit builds one instance per test, so
    ''' each test uses the year of the day it runs.
    ''' </summary>
    Private ReadOnly Anio As Integer = Year(Today)

    Public Sub New()
        ' Every test starts logged in as a SEC user, with these tables emptied, so the rows each
        ' test inserts are the only ones there.
        Sesion.Entra("SEC", "20300400")
        Bd.Vacia("alumnos", "notas", "correleg", "ingresantes", "reinscripcionanual", "carreras", "materias", "correlativas",
                 "divisiones", "secuenciacarga", "egresados_datos", "egresados_notas", "inactivos_datos", "inactivos_notas")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies OpenForms first, because closing a form removes it from that collection
        ' while it is being walked. The main form is closed after all the others.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f IsNot Sesion.Principal Then f.Close()
        Next
        Sesion.Principal.Close()
    End Sub

    ' A career that takes students: a first-year subject, two second-year ones (the last needs the first),
    ' and this year's first-year divisions.
    Private Sub Carrera(idc As Integer, cod As String, Optional divs As Integer = 1)
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, CodCarrera, DenomInter, Vigente, DatosBasicos, EstructuraCurricular, AnioFIN) VALUES (@p0, @p1, @p2, 1, 1, 1, 0)", idc, cod, "Carrera " & cod)
        For m = 1 To 3
            ' IdM is idc*10 + m, so career 1 gets subjects 11, 12 and 13, and career 4 gets 41 to
            ' 43. The first subject is in year 1 and the others in year 2; Ordenador reuses @p0,
            ' so subjects sort by IdM.
            Bd.Ejecuta("INSERT INTO evnevia.materias (IdM, IdC, AnioAca, Nombre, Ordenador) VALUES (@p0, @p1, @p2, @p3, @p0)", idc * 10 + m, idc, If(m = 1, 1, 2), cod & " materia " & m)
        Next
        ' Subject 3 needs subject 1, e.g. 13 needs 11. The assertions below expect this as
        ' Situacion 1 for 13 and as the correleg pair "13-11".
        Bd.Ejecuta("INSERT INTO evnevia.correlativas (IdC, IdM, IdMReq) VALUES (@p0, @p1, @p2)", idc, idc * 10 + 3, idc * 10 + 1)
        ' Only the first year of this school year gets divisions; divs 2 gives TSE its A and B.
        Bd.Ejecuta("INSERT INTO evnevia.divisiones (IdC, AnioAca, AnioLec, Divisiones) VALUES (@p0, 1, @p1, @p2)", idc, Anio, divs)
    End Sub

    ' A student as the new-cohort path numbers it; returns the LegajoNro.
    Private Function Alumno(idc As Integer, serie As Integer, dni As String, apyNom As String, Optional cohorte As Integer = 2020) As Long
        ' Assigning to the function name sets the return value while the body goes on. E.g. idc 1,
        ' serie 2 gives 101 * 100000 + 2 = 10100002, the LegajoNro queried in
        ' FAlumnos_EditaAlSalirDelCampo.
        Alumno = (idc + 100) * 100000 + serie
        ' LegajoCarrera is the career code plus the last five digits of LegajoNro, e.g. "ENF" &
        ' "00002" = "ENF00002". Selecting from carreras inserts nothing if the career is missing.
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, IdLegajo, LegajoCarrera, DNI, ApyNom, Cohorte) SELECT @p0, @p1, @p2, CONCAT(CodCarrera, RIGHT(@p1, 5)), @p3, @p4, @p5 FROM evnevia.carreras WHERE IdC = @p0",
                   idc, Alumno, serie, dni, apyNom, cohorte)
        ' Each student gets one notas row per subject of the career, three here. That is why a
        ' graduate or inactive student later leaves three rows in egresados_notas or
        ' inactivos_notas.
        Bd.Ejecuta("INSERT INTO evnevia.notas (LegajoNro, IdC, IdM) SELECT @p0, IdC, IdM FROM evnevia.materias WHERE IdC = @p1", Alumno, idc)
    End Function

    ' Opens a form from the main menu, as the user does.
    Private Function Menu(Of T As Form)(texto As String) As T
        ' Items are matched by caption alone with First. A caption that appears twice (Egresados
        ' is both a student and a grades entry) gives whichever Opciones lists first, so the tests
        ' use unique captions. Single fails unless exactly one form of type T is open.
        Sesion.Opciones().First(Function(i) i.Text = texto).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T).Single()
    End Function

    ' Raises a control's event as the control itself raises it (OnKeyDown, OnValidated, OnCellMouseDown...).
    Private Shared Sub Evento(control As Object, metodo As String, args As EventArgs)
        ' GetMethod asks for a parameter of exactly the args' runtime type, so the args must be
        ' the type the On method declares, e.g. KeyEventArgs for OnKeyDown. DoEvents then lets any
        ' posted work run.
        control.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
        Application.DoEvents()
    End Sub

    Private Shared Sub Enter(caja As Control)
        Evento(caja, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ' The user enters a field, types and leaves it (GotFocus keeps the old value, Validated saves).
    Private Shared Sub Escribe(caja As Control, texto As String)
        ' Only GotFocus and Validated are raised, with the text set in between; Validating
        ' handlers and Leave do not run.
        Evento(caja, "OnGotFocus", EventArgs.Empty)
        caja.Text = texto
        Evento(caja, "OnValidated", EventArgs.Empty)
    End Sub

    ' Picks a file in the program's open-file dialog: types its path and presses Open.
    Private Shared Sub EligeArchivo(f As Form, ruta As String)
        ' f is the dialog's own window. The private owner field of CommonDialog's nested
        ' DialogForm gives the FileDialog, whose private fileNameComboBox is typed into and whose
        ' openSaveButton is clicked. This works only where those private members exist.
        Dim Dialogo = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic).GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
        Dim Campo = Function(n As String) CType(GetType(FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Dialogo), Control)
        Campo("fileNameComboBox").Text = ruta
        CType(Campo("openSaveButton"), Button).PerformClick()
    End Sub

    ' Runs a dialog's steps from its own message loop, not inside the watcher's timer tick (Mono does not
    ' tick a busy timer again, so a message box the steps open would never be closed).
    Private Shared Sub Despues(f As Form, pasos As Action)
        ' BeginInvoke queues the steps on f's message loop, so they run after the current callback
        ' returns.
        f.BeginInvoke(New MethodInvoker(Sub() pasos()))
    End Sub

    ' Removes a student's photo from the FTP server, so that a photo left by an earlier run cannot answer.
    Private Shared Sub BorraFoto(nombre As String)
        Dim Pedido = CType(Net.WebRequest.Create(RutaFotoDestino & nombre), Net.FtpWebRequest)
        Pedido.Method = Net.WebRequestMethods.Ftp.DeleteFile
        Pedido.Credentials = New Net.NetworkCredential("usuario.example", "<FTP_PASSWORD>")
        ' A WebException, such as one for a file that is not on the server, is ignored, so a first
        ' run goes on.
        Try
            Pedido.GetResponse().Close()
        Catch ex As Net.WebException
        End Try
    End Sub

    Private Shared Function Celdas(grilla As DataGridView, columna As String) As List(Of String)
        ' & "" turns a DBNull or Nothing cell into "", so empty cells compare as empty strings.
        Return grilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(columna).Value & "")).ToList()
    End Function

    <Fact>
    Public Sub FAlumnos_FiltraYMuestraLaFicha()
        ' ENF holds PEREZ Ana (2021) and GOMEZ Luis (2022), and PMA holds PEREZ Juan (2022). Only
        ' Luis is given a domicile, a birth date and an origin.
        Carrera(1, "ENF") : Carrera(2, "PMA")
        Alumno(1, 1, "30111111", "PEREZ, Ana", 2021)
        Alumno(1, 2, "30222222", "GOMEZ, Luis", 2022)
        Alumno(2, 1, "30333333", "PEREZ, Juan", 2022)
        Bd.Ejecuta("UPDATE evnevia.alumnos SET Domicilio = 'Belgrano 12', NacFecha = '2000-05-04', MigradoDe = 'Excel' WHERE DNI = '30222222'")
        Using Ventanas As New Modales()
            Dim F = Menu(Of FAlumnos)("Alumnos")
            Assert.Equal(3, F.DGAlumnos.Rows.Count)
            ' Enter applies a text filter. The legajo filter "ENF" keeps the two ENF students,
            ' listed by name with GOMEZ before PEREZ.
            F.TxFilLegajo.Text = "ENF" : Enter(F.TxFilLegajo)
            Assert.Equal({"GOMEZ, Luis", "PEREZ, Ana"}, Celdas(F.DGAlumnos, "ApyNom"))
            F.BtnQuitarFiltros.PerformClick()
            F.TxFilDocumento.Text = "30333333" : Enter(F.TxFilDocumento)
            Assert.Equal({"PEREZ, Juan"}, Celdas(F.DGAlumnos, "ApyNom"))
            F.BtnQuitarFiltros.PerformClick()
            F.TxFilApYNom.Text = "PEREZ" : Enter(F.TxFilApYNom)
            Assert.Equal(2, F.DGAlumnos.Rows.Count)
            ' Filters add up: the name filter PEREZ plus career 1 leaves only Ana.
            F.CBCarreras.SelectedValue = 1
            Assert.Equal({"PEREZ, Ana"}, Celdas(F.DGAlumnos, "ApyNom"))
            ' A career other than the first, cleared and picked again.
            For Each Vez In {1, 2}
                F.BtnQuitarFiltros.PerformClick()
                ' Quitar filtros brings back all three rows and leaves no career picked; the loop
                ' checks this twice in a row.
                Assert.Equal((3, -1), (F.DGAlumnos.Rows.Count, F.CBCarreras.SelectedIndex))
                F.CBCarreras.SelectedValue = 2
                Assert.Equal({"PEREZ, Juan"}, Celdas(F.DGAlumnos, "ApyNom"))
            Next
            F.BtnQuitarFiltros.PerformClick()
            F.CBCohortes.SelectedValue = 2022
            Assert.Equal({"GOMEZ, Luis", "PEREZ, Juan"}, Celdas(F.DGAlumnos, "ApyNom"))
            ' After the cohort filter, column 2 of row 0 is GOMEZ Luis, serie 2, hence legajo
            ' ENF00002. His date, stored as 2000-05-04, shows day first.
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            Assert.Equal("ENF00002", F.LBLegajo.Text)
            Assert.Equal("Belgrano 12", F.TxDomicilio.Text)
            Assert.Equal("04/05/2000", F.TxFechaNacimiento.Text)
            Assert.Equal("30222222", F.TxNroDocumento.Text)
            Assert.Equal("Origen del carga: Excel", F.LBOrigen.Text)
            ' Up on the first row and Down on the last stay there; Down shows the next student, with no origin of its own.
            Evento(F.DGAlumnos, "OnKeyDown", New KeyEventArgs(Keys.Up))
            Evento(F.DGAlumnos, "OnKeyDown", New KeyEventArgs(Keys.Down))
            ' Up on row 0 stays on Luis, so Down lands on row 1, PEREZ Juan, whose empty MigradoDe
            ' leaves the label with no origin.
            Assert.Equal(("30333333", "Origen de la Carga:"), (F.TxNroDocumento.Text, F.LBOrigen.Text))
            F.DGAlumnos.CurrentCell = F.DGAlumnos.Rows(1).Cells("ApyNom")
            Evento(F.DGAlumnos, "OnKeyDown", New KeyEventArgs(Keys.Down))
            Assert.Equal("", Ventanas.Todo)
        End Using
    End Sub

    ' A jpg chosen for a student goes up to the FTP server and comes back down when the file is shown.
    <Fact>
    Public Sub FAlumnos_FotoSubeYBajaPorFtp()
        Carrera(1, "ENF")
        Alumno(1, 7, "30111111", "PEREZ, Ana")
        Alumno(1, 8, "30222222", "RUIZ, Eva")
        ' Serie 7 in ENF makes LegajoCarrera ENF00007, the name the photo is stored under.
        BorraFoto("ENF00007.png")
        Dim Jpg = Path.Combine(Path.GetTempPath(), "foto-alumno.jpg")
        Using B As New Bitmap(8, 8)
            B.Save(Jpg, Imaging.ImageFormat.Jpeg)
        End Using
        ' The callback picks the jpg in the file dialog that Agregar Foto opens.
        Using Ventanas As New Modales(Sub(f) EligeArchivo(f, Jpg))
            Dim F = Menu(Of FAlumnos)("Alumnos")
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            F.BtnAgregarFoto.PerformClick()
            F.BtnGuardaFoto.PerformClick()
            Assert.Equal(True, Bd.Valor("SELECT Foto FROM evnevia.alumnos WHERE DNI = '30111111'"))
            ' ImageLocation is cleared so that the next click must set it again from the server.
            ' Comparing bytes then shows the jpg came back unchanged, though it is stored under a
            ' .png name.
            F.PicFoto.ImageLocation = Nothing
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            Assert.Equal(File.ReadAllBytes(Jpg), File.ReadAllBytes(F.PicFoto.ImageLocation))
            Assert.EndsWith("ENF00007.png", F.PicFoto.ImageLocation)
            ' "Guardar Foto" for another student with no photo chosen saves nothing.
            F.DGAlumnos.CurrentCell = F.DGAlumnos.Rows(1).Cells("ApyNom")
            ' Eva, in row 1, had no photo chosen, so Guardar Foto leaves her Foto column False.
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 1))
            F.BtnGuardaFoto.PerformClick()
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 1))
            Assert.Equal(False, Bd.Valor("SELECT Foto FROM evnevia.alumnos WHERE DNI = '30222222'"))
            Assert.Equal("", Ventanas.Todo)
        End Using
    End Sub

    ' Edit in place: each field is saved on leaving it; the cohort and birth-year ranges and a DNI already in
    ' the career are refused; below PerfilNro 30 nothing can be edited.
    <Fact>
    Public Sub FAlumnos_EditaAlSalirDelCampo()
        Carrera(1, "ENF")
        Alumno(1, 1, "30111111", "PEREZ, Ana")
        Alumno(1, 2, "30222222", "GOMEZ, Luis")
        ' LegajoNro 10100002 is GOMEZ Luis (career 1, serie 2), row 0 of the name-sorted grid.
        Dim Fila = Function() Bd.Filas("SELECT Domicilio, Cohorte, DATE_FORMAT(NacFecha, '%d/%m/%Y') AS NacFecha, Edad, DNI FROM evnevia.alumnos WHERE LegajoNro = 10100002").Rows(0)
        Using Ventanas As New Modales()
            Dim F = Menu(Of FAlumnos)("Alumnos")
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            F.BtnModificar.PerformClick()
            Escribe(F.TxDomicilio, "Mitre 300")
            Assert.Equal("Mitre 300", Fila()("Domicilio"))
            ' 1993 is under the lower limit of 1994, and next year is over the upper limit, this
            ' year; both leave the field at the stored 2020.
            For Each Malo In {"1993", CStr(Anio + 1)}
                Escribe(F.TxCohorte, Malo)
                Assert.Equal("2020", F.TxCohorte.Text)
            Next
            Escribe(F.TxCohorte, "2021")
            Assert.Equal(2021, Fila()("Cohorte"))
            Assert.Equal("2021", CStr(F.DGAlumnos.Rows(0).Cells("Cohorte").Value))
            ' Birth years must fall between Anio - 70 and Anio - 15. A date in Anio - 14 and one
            ' in Anio - 71 are both refused, and the field is emptied.
            For Each Malo In {"01/01/" & (Anio - 14), "31/12/" & (Anio - 71)}
                Escribe(F.TxFechaNacimiento, Malo)
                Assert.Equal("", F.TxFechaNacimiento.Text)
            Next
            Escribe(F.TxFechaNacimiento, "15/03/" & (Anio - 20))
            Assert.Equal("15/03/" & (Anio - 20), Fila()("NacFecha"))
            ' Born on 15 March of Anio - 20, the student is 19 before that date in the year and 20
            ' from it on, so either age is accepted.
            Assert.InRange(CInt(Fila()("Edad")), 19, 20)
            ' 30111111 is Ana's DNI in the same career, so Luis keeps 30222222.
            Escribe(F.TxNroDocumento, "30111111")
            Assert.Equal("30222222", Fila()("DNI"))
            Assert.Contains("Año fuera de rango (1994-" & Anio & ").", Ventanas.Todo)
            Assert.Contains("Año fuera de rango (" & (Anio - 15) & "-" & (Anio - 70) & ").", Ventanas.Todo)
            Assert.Contains("Ya está registrado el Nro. de Documento 30111111", Ventanas.Todo)
            ' Text left in an empty number field gives it back its value, with one message.
            Ventanas.Textos.Clear()
            Escribe(F.TxHijos, "dos")
            Assert.Equal(("", "Se esperaba un número"), (F.TxHijos.Text, Ventanas.Todo))
            F.Close()
        End Using
        ' profesores is not among the tables the constructor empties, so a row left by an earlier
        ' run is removed before it is inserted again.
        Bd.Ejecuta("DELETE FROM evnevia.profesores WHERE DNI = '20300500'")
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('PRUEBA, Profe', '20300500')")
        Sesion.Entra("PRO", "20300500")
        Using New Modales()
            Dim F = Menu(Of FAlumnos)("Alumnos")
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            Assert.False(F.BtnModificar.Visible)
            ' Validated is still raised, yet Domicilio keeps the "Mitre 300" written in the SEC
            ' session.
            Escribe(F.TxDomicilio, "Otra 1")
            Assert.Equal("Mitre 300", Fila()("Domicilio"))
        End Using
    End Sub

    ' Change of career (new LegajoCarrera) and the graduation date, refused while a subject is not passed.
    <Fact>
    Public Sub FAlumnos_CambiaCarreraYFechaDeEgreso()
        Carrera(1, "ENF") : Carrera(2, "PMA")
        ' Serie 4 in ENF gives LegajoNro 10100004.
        Dim Legajo = Alumno(1, 4, "30111111", "PEREZ, Ana")
        Dim Fila = Function() Bd.Filas("SELECT IdC, LegajoCarrera, DATE_FORMAT(FechaEgreso, '%d/%m/%Y') AS FechaEgreso, Egresado FROM evnevia.alumnos WHERE LegajoNro = @p0", Legajo).Rows(0)
        Using Ventanas As New Modales()
            Dim F = Menu(Of FAlumnos)("Alumnos")
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            F.BtnModificar.PerformClick()
            ' GotFocus is raised before the new value, as a user entering the combo would raise
            ' it.
            Evento(F.CBModifCarrera, "OnGotFocus", EventArgs.Empty)
            F.CBModifCarrera.SelectedValue = 2
            Application.DoEvents()
            Assert.Equal(2, Fila()("IdC"))
            ' The new LegajoCarrera is the new career's code with the same last five digits:
            ' PMA00004.
            Assert.Equal("PMA00004", Fila()("LegajoCarrera"))
            Assert.Equal("PMA00004", F.DGAlumnos.Rows(0).Cells("LegajoCarrera").Value)
            Dim Fecha = "10/12/" & Anio
            Escribe(F.TxFechaEgreso, Fecha)
            ' Until the UPDATE below, the test has set no NotaDefinitiva, so the date is refused.
            Assert.IsType(Of DBNull)(Fila()("FechaEgreso"))
            Assert.Contains("Al menos una materia NO está aprobada.", Ventanas.Todo)
            ' All three subjects get 8, so the same date is now accepted and the student is marked
            ' as graduated.
            Bd.Ejecuta("UPDATE evnevia.notas SET NotaDefinitiva = 8 WHERE LegajoNro = @p0", Legajo)
            Escribe(F.TxFechaEgreso, Fecha)
            Assert.Equal(Fecha, Fila()("FechaEgreso"))
            Assert.Equal(True, Fila()("Egresado"))
            Assert.True(F.CHEgreso.Checked)
        End Using
    End Sub

    ' The three buttons at the foot of the file: delete everywhere, send to graduates, mark inactive.
    <Fact>
    Public Sub FAlumnos_EliminaEgresaYDesactiva()
        Carrera(1, "ENF")
        ' The surnames start with A, B and C, so row 0 of the name-sorted grid is, in turn, the
        ' student each button acts on.
        Dim Borrado = Alumno(1, 1, "30111111", "ALVAREZ, Ana")
        Dim Egresado = Alumno(1, 2, "30222222", "BENITEZ, Luis")
        Dim Inactivo = Alumno(1, 3, "30333333", "CASTRO, Eva")
        ' Only the student sent to graduates is given a graduation date and flag beforehand.
        Bd.Ejecuta("UPDATE evnevia.alumnos SET FechaEgreso = '2024-12-10', Egresado = 1 WHERE LegajoNro = @p0", Egresado)
        Dim Cuenta = Function(tabla As String, legajo As Long) CInt(Bd.Valor("SELECT COUNT(*) FROM evnevia." & tabla & " WHERE LegajoNro = @p0", legajo))
        Using Ventanas As New Modales(siPorDefecto:=True)
            Dim F = Menu(Of FAlumnos)("Alumnos")
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            F.BtnEliminarAlumno.PerformClick()
            Assert.Equal({"BENITEZ, Luis", "CASTRO, Eva"}, Celdas(F.DGAlumnos, "ApyNom"))
            Assert.Equal(0, Cuenta("alumnos", Borrado) + Cuenta("notas", Borrado))
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            F.BtnEnviarAEgresados.PerformClick()
            ' The student leaves alumnos and notas and ends up as one egresados_datos row and the
            ' three subject rows.
            Assert.Equal((0, 0, 1, 3), (Cuenta("alumnos", Egresado), Cuenta("notas", Egresado), Cuenta("egresados_datos", Egresado), Cuenta("egresados_notas", Egresado)))
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            F.BtnDesactivarAlumno.PerformClick()
            Assert.Equal((0, 0, 1, 3), (Cuenta("alumnos", Inactivo), Cuenta("notas", Inactivo), Cuenta("inactivos_datos", Inactivo), Cuenta("inactivos_notas", Inactivo)))
            Assert.Equal(0, F.DGAlumnos.Rows.Count)
            Assert.Contains("Se completó la migración. Para acceder a la información entrar por egresados.", Ventanas.Textos)
        End Using
    End Sub

    ' Quick add from the students' list: the DNI check, the legajo numbered from the career's base
    ' ((IdC+100)*100000 + serial), the notas and correleg rows, and a DNI already in the career refused.
    <Fact>
    Public Sub AgregarBreve_NumeraLegajoYCreaLaCurricula()
        Carrera(1, "ENF") : Carrera(2, "PMA")
        Dim Hecho = False, Queda = ""
        Dim Agrega = Sub(A As FAlumnosAgregarBreve, idc As Integer, dni As String, ape As String, nom As String)
                         A.CBCarreras.SelectedValue = idc
                         A.TxDNI.Text = dni : Enter(A.TxDNI)
                         If ape <> "" Then A.TxApellido.Text = ape : Enter(A.TxApellido) : A.TxNombres.Text = nom : Enter(A.TxNombres)
                         A.BtnIntegrar.PerformClick()
                     End Sub
        ' Hecho makes the steps be queued only once, the first time the callback sees the
        ' quick-add form; other forms are let through.
        Using Ventanas As New Modales(Sub(f)
                                          Dim A = TryCast(f, FAlumnosAgregarBreve)
                                          If A Is Nothing OrElse Hecho Then Exit Sub
                                          Hecho = True
                                          Despues(A, Sub()
                                                         ' Surnames are stored in upper case and given names
                                                         ' capitalised: "lopez", "ana maria" becomes LOPEZ,
                                                         ' Ana Maria.
                                                         Agrega(A, 1, "35000001", "lopez", "ana maria")
                                                         Agrega(A, 1, "35000002", "ruiz", "juan")
                                                         ' The same DNI in the same career is refused with
                                                         ' "No se admiten duplicados".
                                                         Agrega(A, 1, "35000001", "otro", "nombre")
                                                         ' The same DNI in career 2, with no names typed, is
                                                         ' accepted and takes the name already stored, as the
                                                         ' third row below shows.
                                                         Agrega(A, 2, "35000001", "", "")
                                                         Queda = A.CBCarreras.SelectedIndex & A.CBCarreras.Text
                                                         ' A DNI changed after its check, without Enter, is not taken.
                                                         A.CBCarreras.SelectedValue = 1
                                                         A.TxDNI.Text = "35000003" : Enter(A.TxDNI)
                                                         ' The DNI checked was 35000003. The new one is not
                                                         ' checked without Enter, so Integrar asks for Enter
                                                         ' and adds nothing.
                                                         A.TxDNI.Text = "35000001" : A.TxApellido.Text = "otra" : A.TxNombres.Text = "vez"
                                                         A.BtnIntegrar.PerformClick()
                                                         A.BtnCerrar.PerformClick()
                                                     End Sub)
                                      End Sub)
            Dim F = Menu(Of FAlumnos)("Alumnos")
            F.BtnAgregarAlumno.PerformClick()
            ' There are three students in total: the two in ENF and the one in PMA.
            Assert.Equal(3, F.DGAlumnos.Rows.Count)
            Assert.Contains("No se admiten duplicados", Ventanas.Todo)
            Assert.Contains("Presione Enter en el campo DNI", Ventanas.Todo)
            ' After an add to a career other than the first, no career is left picked.
            Assert.Equal("-1", Queda)
        End Using
        Dim Filas = Bd.Filas("SELECT CONCAT_WS(' ', DNI, IdC, LegajoNro, IdLegajo, LegajoCarrera, ApyNom) FROM evnevia.alumnos ORDER BY IdC, LegajoNro").Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToList()
        ' Serials count per career: ENF gives 1 and 2 (10100001, 10100002), and PMA starts again
        ' at 1 (10200001, PMA00001).
        Assert.Equal({"35000001 1 10100001 1 ENF00001 LOPEZ, Ana Maria", "35000002 1 10100002 2 ENF00002 RUIZ, Juan", "35000001 2 10200001 1 PMA00001 LOPEZ, Ana Maria"}, Filas)
        Dim Notas = Bd.Filas("SELECT CONCAT(IdM, ':', Situacion) FROM evnevia.notas WHERE LegajoNro = 10100001 ORDER BY IdM").Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToList()
        ' Subjects 11 and 12 get Situacion 2, and 13, the one with a prerequisite, gets 1.
        ' correleg holds the pair 13-11 for the student.
        Assert.Equal({"11:2", "12:2", "13:1"}, Notas)
        Assert.Equal("13-11", Bd.Valor("SELECT GROUP_CONCAT(CONCAT(IdM, '-', IdMReq)) FROM evnevia.correleg WHERE LegajoNro = 10100001"))
    End Sub

    ' The applicants' spreadsheet (A-C from row 2 until a blank cell, D the division when the
    ' career has more than one, else carried on by xDivLegajo) goes into ingresantes, and the report into FMensaje.
    <Fact>
    Public Sub NuevaCohorte_ImportaLaPlanillaConInforme()
        Carrera(3, "TSE", 2)
        Alumno(3, 1, "42000007", "GOMEZ, Luis")
        Dim Xlsx = Path.Combine(Path.GetTempPath(), "aspirantes.xlsx")
        Using Libro As New XLWorkbook()
            Dim Hoja = Libro.AddWorksheet("Hoja1")
            ' After the header come LOPEZ in B, a blank division, an invalid one (x), a
            ' three-digit DNI, LOPEZ again and a DNI that is already a student's. Then a blank DNI
            ' ends the reading, so 42000009 is never read.
            Dim Filas = {({"DNI", "Apellido", "Nombres", "División"}),
                         ({"42000001", "lopez", "maría", "B"}), ({"42000002", "diaz", "juan carlos", ""}),
                         ({"42000003", "sosa", "eva", "x"}), ({"123", "mal", "dni", ""}), ({"42000001", "lopez", "maría", ""}),
                         ({"42000007", "gomez", "luis", ""}), ({"", "sin", "dni", ""}), ({"42000009", "tarde", "fila", ""})}
            For r = 0 To Filas.Length - 1
                For c = 0 To 3
                    ' Numeric DNIs go in as numbers and every other cell as text, so the import
                    ' reads both kinds.
                    If r > 0 AndAlso c = 0 AndAlso IsNumeric(Filas(r)(0)) Then Hoja.Cell(r + 1, 1).Value = CLng(Filas(r)(0)) Else Hoja.Cell(r + 1, c + 1).Value = Filas(r)(c)
                Next
            Next
            Libro.SaveAs(Xlsx)
        End Using
        Dim Informe As String() = {}
        Using Ventanas As New Modales(Sub(f)
                                          ' The report lines are taken from FMensaje before it is
                                          ' closed; any other dialog is the file dialog and gets
                                          ' the xlsx.
                                          If TypeOf f Is FMensaje Then Informe = CType(f, FMensaje).RichTextBox1.Lines : f.Close() Else EligeArchivo(f, Xlsx)
                                      End Sub, siPorDefecto:=True)
            Dim F = Menu(Of FAlumnosNuevaCohorte)("Ingreso nueva cohorte")
            F.CBCarreras.SelectedValue = 3
            F.BtnTomarMiListado.PerformClick()
            ' Three applicants are added, sorted by surname: DIAZ, with a blank division, got A;
            ' LOPEZ kept B; and SOSA, with x, got B.
            Assert.Equal({"DIAZ Juan Carlos A", "LOPEZ María B", "SOSA Eva B"}, Celdas(F.DGAspirantes, "Apellido").Zip(Celdas(F.DGAspirantes, "Nombres"), Function(a, n) a & " " & n).Zip(Celdas(F.DGAspirantes, "Division"), Function(a, d) a & " " & d))
        End Using
        Assert.Equal(3L, Bd.Valor("SELECT COUNT(*) FROM evnevia.ingresantes WHERE IdC = 3 AND Cohorte = @p0", Anio))
        ' Six rows are read: three added, one bad DNI, one repeat and one student already in the
        ' career. By division, A holds 1 and B holds 2.
        For Each Linea In {"Total en su listado: 6.", "Se han ingresado 3 aspirantes.", "En A: 1", "En B: 2", "DNI con formato inadecuado (no agregados): 1",
                           "Repeticiones (no agregadas): 1", "Alumnos YA registrados en la carrera (no agregados): 1"}
            Assert.Contains(Linea, Informe)
        Next
    End Sub

    ' Applicants one by one, "Eliminar" from the right-click menu (after an export in between), the list exported to Excel (salidas/), then the
    ' ticked applicant turned into a student by the background worker, with its notas and first-year enrolment.
    <Fact>
    Public Sub NuevaCohorte_UnoAUnoExportaEIngresaLosTildados()
        Carrera(4, "TEC")
        Dim Salidas = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "salidas")
        ' The files already in salidas are set aside so that the export below can be found as the
        ' one new file.
        Dim Antes = If(Directory.Exists(Salidas), Directory.GetFiles(Salidas), {})
        ' A right-button press at column 3 of the given row.
        Dim Clic = Function(fila As Integer) New DataGridViewCellMouseEventArgs(3, fila, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
        Using Ventanas As New Modales(siPorDefecto:=True)
            Dim F = Menu(Of FAlumnosNuevaCohorte)("Ingreso nueva cohorte")
            F.CBCarreras.SelectedValue = 4
            ' The second 43000002 is warned about and not added.
            For Each Asp As String() In {({"43000001", "ruiz", "ana"}), ({"43000002", "vera", "juan"}), ({"43000002", "vera", "juan"}), ({"43000003", "mora", "eva"})}
                F.TxDNI.Text = Asp(0) : Enter(F.TxDNI)
                ' TxDivision is left empty and passed with Enter; the applicant ends up in
                ' division A, as the exported row shows.
                Enter(F.TxDivision)
                F.TxApellido.Text = Asp(1) : Enter(F.TxApellido)
                F.TxNombres.Text = Asp(2) : Enter(F.TxNombres)
                F.BtnIntegrar.PerformClick()
            Next
            Dim G = F.DGAspirantes
            ' The grid is sorted by surname, with the second 43000002 left out.
            Assert.Equal({"MORA", "RUIZ", "VERA"}, Celdas(G, "Apellido"))
            ' Row 0 is MORA; the right-click marks it for the context menu before the export.
            Evento(G, "OnCellMouseDown", Clic(0))
            Evento(F.PicAExcel, "OnClick", EventArgs.Empty)
            ' A right-click on the grid's empty area raises no CellMouseDown; the menu still names MORA.
            Assert.Equal("Eliminar 43000003-MORA, Eva", F.ToolEliminar.Text)
            F.ToolEliminar.PerformClick()
            Assert.Equal({"RUIZ", "VERA"}, Celdas(G, "Apellido"))
            ' RUIZ is row 0 once MORA is gone. CellEndEdit is raised by hand because setting Value
            ' in code does not end an edit.
            G.CurrentCell = G.Rows(0).Cells("Ingresalo")
            G.CurrentCell.Value = True
            Evento(G, "OnCellEndEdit", New DataGridViewCellEventArgs(G.CurrentCell.ColumnIndex, 0))
            F.BtnIngresarACarrera.PerformClick()
            Assert.Contains("Se han ingresado en la carrera de Carrera TEC 1 legajos.", Ventanas.Textos)
        End Using
        ' Single checks that the export wrote exactly one new file.
        Dim Nuevo = Directory.GetFiles(Salidas).Except(Antes).Single()
        Using Libro As New XLWorkbook(Nuevo)
            Dim Fila = Function(f As Integer) Enumerable.Range(1, 6).Select(Function(c) Libro.Worksheet(1).Cell(f, c).GetString())
            ' Row 2 holds the headers. Row 3 holds MORA, exported before the removal and unticked
            ' ("False"), with column 6 empty.
            Assert.Equal({"DNI", "Apellido", "Nombres", "Division", "Ingresálo/a", ""}, Fila(2))
            Assert.Equal({"43000003", "MORA", "Eva", "A", "False", ""}, Fila(3))
        End Using
        Dim Alu = Bd.Filas("SELECT DNI, LegajoNro, LegajoCarrera, Cohorte, DivLegajo FROM evnevia.alumnos").Rows.Cast(Of DataRow).Single()
        Assert.Equal("43000001", Alu("DNI"))
        ' LegajoNro \ 100000 = IdC + 100 = 104.
        Assert.Equal(104, Alu("LegajoNro") \ 100000)
        Assert.Equal("TEC" & Strings.Right(CStr(Alu("LegajoNro")), 5), Alu("LegajoCarrera"))
        Assert.Equal((Anio, "A"), (CInt(Alu("Cohorte")), CStr(Alu("DivLegajo"))))
        ' 41, the first-year subject, has Situacion 2 and this school year as AnioCursada. 42 has
        ' Situacion 2 and AnioCursada 0. 43, which needs 41, has Situacion 1.
        Assert.Equal("41:2:" & Anio & ",42:2:0,43:1:0", Bd.Valor("SELECT GROUP_CONCAT(CONCAT(IdM, ':', Situacion, ':', AnioCursada) ORDER BY IdM) FROM evnevia.notas WHERE LegajoNro = @p0", Alu("LegajoNro")))
        ' Only the first-year subject is enrolled, as Regular.
        Assert.Equal("41 Regular", Bd.Valor("SELECT GROUP_CONCAT(CONCAT(IdM, ' ', Condicion)) FROM evnevia.reinscripcionanual WHERE LegajoNro = @p0 AND AnioLec = @p1", Alu("LegajoNro"), Anio))
        ' RUIZ's applicant row stays after the student is made; with VERA that makes two, MORA
        ' having been removed.
        Assert.Equal(2L, Bd.Valor("SELECT COUNT(*) FROM evnevia.ingresantes WHERE IdC = 4"))
    End Sub

    ' Annual re-enrolment: subjects ticked Regular or Libre (a subject not enabled, or both ticks on one row,
    ' refused) are saved in reinscripcionanual and mark notas.AnioCursada with the school year. The student is found
    ' by DNI after another was picked by name, and shows its own División en Legajo.
    <Fact>
    Public Sub ReinscripAnual_GuardaRegularYLibre()
        Carrera(1, "ENF")
        Dim Legajo = Alumno(1, 1, "30111111", "PEREZ, Ana")
        Alumno(1, 2, "30222222", "GOMEZ, Luis")
        ' Ana's division is A and Luis's is B, so the label tells which student is shown.
        Bd.Ejecuta("UPDATE evnevia.alumnos SET DivLegajo = IF(DNI = '30222222', 'B', 'A')")
        ' Subject 13 gets Situacion 1, which the form refuses to enrol.
        Bd.Ejecuta("UPDATE evnevia.notas SET Situacion = 1 WHERE IdM = 13")
        Sesion.Entra("SEC", "20300400")
        Using Ventanas As New Modales()
            Dim F = Menu(Of FAlumnosReinscripAnual)("Reinscripción anual")
            F.CBCarreras.SelectedValue = 1
            Dim G = F.DGMaterias
            Dim Tilda = Sub(fila As Integer, columna As String)
                            G.CurrentCell = G.Rows(fila).Cells(columna)
                            G.CurrentCell.Value = True
                            Evento(G, "OnCellEndEdit", New DataGridViewCellEventArgs(G.CurrentCell.ColumnIndex, fila))
                        End Sub
            ' A subject ticked for one student is not kept for the next one, picked by name or by DNI.
            F.CBAlumnos.SelectedIndex = 1
            Application.DoEvents()
            Tilda(0, "IncripReg")
            F.CBAlumnos.SelectedIndex = 0
            Application.DoEvents()
            Assert.Equal(0, F.DGAInscribir.Rows.Count)
            Assert.Equal("B", F.LBDivEnLegajo.Text)
            Tilda(0, "IncripReg")
            F.TxFilDNI.Text = "30111111" : Enter(F.TxFilDNI)
            Assert.Equal(0, F.DGAInscribir.Rows.Count)
            Assert.Equal(("PEREZ, Ana", "A"), (F.TxAlumnoActivo.Text, F.LBDivEnLegajo.Text))
            ' This ticks Regular on 11, Libre on 12, Regular on 13 and Regular on 12 as well. The
            ' form refuses 13 (not enabled) and the second tick on 12 (both ticks on one row),
            ' leaving Regular and Libre.
            Tilda(0, "IncripReg") : Tilda(1, "IncripLib") : Tilda(2, "IncripReg") : Tilda(1, "IncripReg")
            Assert.Equal({"Regular", "Libre"}, Celdas(F.DGAInscribir, "cCondicion"))
            F.BtnGuardarInscripcion.PerformClick()
            Assert.Contains("ENF materia 3 no está habilitada para cursar.", Ventanas.Textos)
            Assert.Contains("Quite la condición de Libre y vuelva a intentarlo.", Ventanas.Textos)
            Assert.Contains("Se guardaron 2 materias.", Ventanas.Textos)
        End Using
        Assert.Equal("11 Regular,12 Libre", Bd.Valor("SELECT GROUP_CONCAT(CONCAT(IdM, ' ', Condicion) ORDER BY IdM) FROM evnevia.reinscripcionanual WHERE LegajoNro = @p0 AND AnioLec = @p1", Legajo, Anio))
        ' AnioCursada is set to the school year for 11 and 12 only; 13 keeps 0.
        Assert.Equal("11:" & Anio & ",12:" & Anio & ",13:0", Bd.Valor("SELECT GROUP_CONCAT(CONCAT(IdM, ':', AnioCursada) ORDER BY IdM) FROM evnevia.notas WHERE LegajoNro = @p0", Legajo))
    End Sub

    ' FFonoaudiologia, its own copy of the students' file: filter, show, edit in place, photo through its own FTP
    ' routines, delete.
    <Fact>
    Public Sub Fonoaudiologia_FichaFotoEdicionYBaja()
        Carrera(1, "ENF") : Carrera(2, "PMA")
        ' Ana is ENF00008 and Luis PMA00009; only Luis has an origin.
        Alumno(1, 8, "30111111", "PEREZ, Ana")
        Dim Legajo = Alumno(2, 9, "30222222", "GOMEZ, Luis")
        Bd.Ejecuta("UPDATE evnevia.alumnos SET MigradoDe = 'Excel' WHERE LegajoNro = @p0", Legajo)
        BorraFoto("PMA00009.png")
        Dim Jpg = Path.Combine(Path.GetTempPath(), "foto-fono.jpg")
        Using B As New Bitmap(6, 6)
            B.Save(Jpg, Imaging.ImageFormat.Jpeg)
        End Using
        Using Ventanas As New Modales(Sub(f) EligeArchivo(f, Jpg), siPorDefecto:=True)
            Dim F = Menu(Of FFonoaudiologia)("Fonoaudiología")
            Assert.Equal(2, F.DGAlumnos.Rows.Count)
            ' Career 2 leaves only GOMEZ Luis, in row 0.
            F.CBCarreras.SelectedValue = 2
            Assert.Equal({"GOMEZ, Luis"}, Celdas(F.DGAlumnos, "ApyNom"))
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            Assert.Equal("PMA00009", F.LBLegajo.Text)
            F.BtnModificar.PerformClick()
            Escribe(F.TxLocalidad, "Viedma")
            Assert.Equal("Viedma", Bd.Valor("SELECT Localidad FROM evnevia.alumnos WHERE LegajoNro = @p0", Legajo))
            F.BtnAgregarFoto.PerformClick()
            F.BtnGuardaFoto.PerformClick()
            ' ImageLocation is cleared so that the reload below must bring the jpg back from the
            ' server.
            F.PicFoto.ImageLocation = Nothing
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            Assert.Equal(File.ReadAllBytes(Jpg), File.ReadAllBytes(F.PicFoto.ImageLocation))
            ' All the students again, the other one with no origin; "Guardar Foto" with no photo chosen saves nothing.
            F.BtnQuitarFiltros.PerformClick()
            ' Row 1 of the full name-sorted list is PEREZ Ana.
            F.DGAlumnos.CurrentCell = F.DGAlumnos.Rows(1).Cells("ApyNom")
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 1))
            Assert.Equal(("PEREZ, Ana", "Origen de la Carga:"), (F.TxApellidoyNombres.Text, F.LBOrigen.Text))
            F.BtnGuardaFoto.PerformClick()
            Assert.Equal(False, Bd.Valor("SELECT Foto FROM evnevia.alumnos WHERE DNI = '30111111'"))
            F.DGAlumnos.CurrentCell = F.DGAlumnos.Rows(0).Cells("ApyNom")
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            ' Textos is empty: none of the steps so far left a message.
            Assert.Empty(Ventanas.Textos)
            ' Row 0 is GOMEZ Luis, and both his alumnos and his notas rows go.
            F.BtnEliminarAlumno.PerformClick()
            Assert.Equal(0L, Bd.Valor("SELECT COUNT(*) FROM evnevia.alumnos WHERE LegajoNro = @p0", Legajo))
            Assert.Equal(0L, Bd.Valor("SELECT COUNT(*) FROM evnevia.notas WHERE LegajoNro = @p0", Legajo))
            Assert.Equal({"PEREZ, Ana"}, Celdas(F.DGAlumnos, "ApyNom"))
        End Using
    End Sub

    ' FFonoaudiologia's own change of career, graduation date, send to graduates and mark inactive.
    <Fact>
    Public Sub Fonoaudiologia_CambiaCarreraEgresaYDesactiva()
        Carrera(1, "ENF") : Carrera(2, "PMA")
        Dim Egresado = Alumno(1, 1, "30111111", "ALVAREZ, Ana")
        Dim Inactivo = Alumno(1, 2, "30222222", "BENITEZ, Luis")
        ' Every subject of both students gets 7, so the graduation date below is accepted.
        Bd.Ejecuta("UPDATE evnevia.notas SET NotaDefinitiva = 7")
        Dim Cuenta = Function(tabla As String, legajo As Long) CInt(Bd.Valor("SELECT COUNT(*) FROM evnevia." & tabla & " WHERE LegajoNro = @p0", legajo))
        Using Ventanas As New Modales(siPorDefecto:=True)
            Dim F = Menu(Of FFonoaudiologia)("Fonoaudiología")
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            F.BtnModificar.PerformClick()
            Evento(F.CBModifCarrera, "OnGotFocus", EventArgs.Empty)
            F.CBModifCarrera.SelectedValue = 2
            Escribe(F.TxFechaEgreso, "01/12/" & Anio)
            ' The student is now in career 2, with LegajoCarrera PMA00001 (serie 1), the date
            ' stored year first and Egresado 1.
            Assert.Equal("2 PMA00001 " & Anio & "-12-01 1", Bd.Valor("SELECT CONCAT_WS(' ', IdC, LegajoCarrera, FechaEgreso, Egresado) FROM evnevia.alumnos WHERE LegajoNro = @p0", Egresado))
            F.BtnEnviarAEgresados.PerformClick()
            ' BENITEZ is the only row left, and he is the one marked inactive.
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            F.BtnDesactivarAlumno.PerformClick()
            Assert.Equal(0, F.DGAlumnos.Rows.Count)
        End Using
        ' This is checked after the forms have closed: each student left alumnos and notas for one
        ' data row and three note rows.
        Assert.Equal((0, 0, 1, 3), (Cuenta("alumnos", Egresado), Cuenta("notas", Egresado), Cuenta("egresados_datos", Egresado), Cuenta("egresados_notas", Egresado)))
        Assert.Equal((0, 0, 1, 3), (Cuenta("alumnos", Inactivo), Cuenta("notas", Inactivo), Cuenta("inactivos_datos", Inactivo), Cuenta("inactivos_notas", Inactivo)))
    End Sub
End Class
