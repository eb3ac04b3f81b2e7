Imports System.Drawing
Imports System.IO
Imports System.Reflection

' Issue 9: the students' forms, opened from the menu after the program's start, on the real database.
Public Class AlumnosTests
    Implements IDisposable

    Private ReadOnly Anio As Integer = Year(Today)

    Public Sub New()
        Sesion.Entra("SEC", "20300400")
        Bd.Vacia("alumnos", "notas", "correleg", "ingresantes", "reinscripcionanual", "carreras", "materias", "correlativas",
                 "divisiones", "secuenciacarga", "egresados_datos", "egresados_notas", "inactivos_datos", "inactivos_notas")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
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
            Bd.Ejecuta("INSERT INTO evnevia.materias (IdM, IdC, AnioAca, Nombre, Ordenador) VALUES (@p0, @p1, @p2, @p3, @p0)", idc * 10 + m, idc, If(m = 1, 1, 2), cod & " materia " & m)
        Next
        Bd.Ejecuta("INSERT INTO evnevia.correlativas (IdC, IdM, IdMReq) VALUES (@p0, @p1, @p2)", idc, idc * 10 + 3, idc * 10 + 1)
        Bd.Ejecuta("INSERT INTO evnevia.divisiones (IdC, AnioAca, AnioLec, Divisiones) VALUES (@p0, 1, @p1, @p2)", idc, Anio, divs)
    End Sub

    ' A student as the new-cohort path numbers it; returns the LegajoNro.
    Private Function Alumno(idc As Integer, serie As Integer, dni As String, apyNom As String, Optional cohorte As Integer = 2020) As Long
        Alumno = (idc + 100) * 100000 + serie
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, IdLegajo, LegajoCarrera, DNI, ApyNom, Cohorte) SELECT @p0, @p1, @p2, CONCAT(CodCarrera, RIGHT(@p1, 5)), @p3, @p4, @p5 FROM evnevia.carreras WHERE IdC = @p0",
                   idc, Alumno, serie, dni, apyNom, cohorte)
        Bd.Ejecuta("INSERT INTO evnevia.notas (LegajoNro, IdC, IdM) SELECT @p0, IdC, IdM FROM evnevia.materias WHERE IdC = @p1", Alumno, idc)
    End Function

    ' Opens a form from the main menu, as the user does.
    Private Function Menu(Of T As Form)(texto As String) As T
        Sesion.Principal.MenuPrincipal.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = texto).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T).Single()
    End Function

    ' Raises a control's event as the control itself raises it (OnKeyDown, OnValidated, OnCellMouseDown...).
    Private Shared Sub Evento(control As Object, metodo As String, args As EventArgs)
        control.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
        Application.DoEvents()
    End Sub

    Private Shared Sub Enter(caja As Control)
        Evento(caja, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ' The user enters a field, types and leaves it (GotFocus keeps the old value, Validated saves).
    Private Shared Sub Escribe(caja As Control, texto As String)
        Evento(caja, "OnGotFocus", EventArgs.Empty)
        caja.Text = texto
        Evento(caja, "OnValidated", EventArgs.Empty)
    End Sub

    ' Picks a file in the program's open-file dialog: types its path and presses Open.
    Private Shared Sub EligeArchivo(f As Form, ruta As String)
        Dim Dialogo = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic).GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
        Dim Campo = Function(n As String) CType(GetType(FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Dialogo), Control)
        Campo("fileNameComboBox").Text = ruta
        CType(Campo("openSaveButton"), Button).PerformClick()
    End Sub

    Private Shared Function Celdas(grilla As DataGridView, columna As String) As List(Of String)
        Return grilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(columna).Value & "")).ToList()
    End Function

    <Fact>
    Public Sub FAlumnos_FiltraYMuestraLaFicha()
        Carrera(1, "ENF") : Carrera(2, "PMA")
        Alumno(1, 1, "30111111", "PEREZ, Ana", 2021)
        Alumno(1, 2, "30222222", "GOMEZ, Luis", 2022)
        Alumno(2, 1, "30333333", "PEREZ, Juan", 2022)
        Bd.Ejecuta("UPDATE evnevia.alumnos SET Domicilio = 'Belgrano 12', NacFecha = '2000-05-04', MigradoDe = 'Excel' WHERE DNI = '30222222'")
        Using Ventanas As New Modales()
            Dim F = Menu(Of FAlumnos)("Alumnos")
            Assert.Equal(3, F.DGAlumnos.Rows.Count)
            F.TxFilLegajo.Text = "ENF" : Enter(F.TxFilLegajo)
            Assert.Equal({"GOMEZ, Luis", "PEREZ, Ana"}, Celdas(F.DGAlumnos, "ApyNom"))
            F.BtnQuitarFiltros.PerformClick()
            F.TxFilDocumento.Text = "30333333" : Enter(F.TxFilDocumento)
            Assert.Equal({"PEREZ, Juan"}, Celdas(F.DGAlumnos, "ApyNom"))
            F.BtnQuitarFiltros.PerformClick()
            F.TxFilApYNom.Text = "PEREZ" : Enter(F.TxFilApYNom)
            Assert.Equal(2, F.DGAlumnos.Rows.Count)
            F.CBCarreras.SelectedValue = 1
            Assert.Equal({"PEREZ, Ana"}, Celdas(F.DGAlumnos, "ApyNom"))
            F.BtnQuitarFiltros.PerformClick()
            F.CBCohortes.SelectedValue = 2022
            Assert.Equal({"GOMEZ, Luis", "PEREZ, Juan"}, Celdas(F.DGAlumnos, "ApyNom"))
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            Assert.Equal("ENF00002", F.LBLegajo.Text)
            Assert.Equal("Belgrano 12", F.TxDomicilio.Text)
            Assert.Equal("04/05/2000", F.TxFechaNacimiento.Text)
            Assert.Equal("30222222", F.TxNroDocumento.Text)
            Assert.Equal("", Ventanas.Todo)
        End Using
    End Sub

    ' Issue 5: a jpg chosen for a student goes up to the FTP server and comes back down when the file is shown.
    <Fact>
    Public Sub FAlumnos_FotoSubeYBajaPorFtp()
        Carrera(1, "ENF")
        Alumno(1, 7, "30111111", "PEREZ, Ana")
        Dim Jpg = Path.Combine(Path.GetTempPath(), "foto-alumno.jpg")
        Using B As New Bitmap(8, 8)
            B.Save(Jpg, Imaging.ImageFormat.Jpeg)
        End Using
        Using Ventanas As New Modales(Sub(f) EligeArchivo(f, Jpg))
            Dim F = Menu(Of FAlumnos)("Alumnos")
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            F.BtnAgregarFoto.PerformClick()
            F.BtnGuardaFoto.PerformClick()
            Assert.Equal(True, Bd.Valor("SELECT Foto FROM evnevia.alumnos WHERE DNI = '30111111'"))
            F.PicFoto.ImageLocation = Nothing
            Evento(F.DGAlumnos, "OnCellContentClick", New DataGridViewCellEventArgs(2, 0))
            Assert.Equal(File.ReadAllBytes(Jpg), File.ReadAllBytes(F.PicFoto.ImageLocation))
            Assert.EndsWith("ENF00007.png", F.PicFoto.ImageLocation)
            Assert.Equal("", Ventanas.Todo)
        End Using
    End Sub
End Class
