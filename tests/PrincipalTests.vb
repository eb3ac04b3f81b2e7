' The start (FPrincipal behind the seat check): the session each kind of user reaches, and the menu.
Public Class PrincipalTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test here starts from Sesion.Inicia and
    ''' from the same four tables named below.
    ''' </summary>
    Public Sub New()
        Sesion.Inicia()
        Bd.Vacia("usuarios", "profesores", "alumnos", "carreras")
    End Sub

    ''' <summary>
    ''' One test enters as a teacher, then as a student, then as a directive, and checks after each
    ''' entry the session values that the forms read.
    ''' </summary>
    <Fact>
    Public Sub Ingreso_CadaPerfilLlegaALaSesionQueLeenLosFormularios()
        ' The DNI matches the one that Sesion.Entra uses below, and the expected IdP is then read
        ' back from whatever id this row received.
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('GÓMEZ, Ana', '20111222')")
        Sesion.Entra("PRO", "20111222")
        Assert.Equal("PRO", Perfil)
        Assert.Equal(CLng(Bd.Valor("SELECT IdP FROM evnevia.profesores")), IdP)
        Assert.Equal("GÓMEZ, Ana", Profesor)
        Assert.Equal(Year(Today), AnioLec)
        ' Principal is disposed after each profile, so the next Sesion.Entra in this same test
        ' starts without the previous profile's forms.
        Principal.Dispose()

        ' QMate 30 is expected back as QMaterias 30, and DenomInter as Carrera; the student below
        ' reaches the career through IdC 7.
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, DenomInter, AniosAca, QMate, Vigente) VALUES (7, 'Prof. Inglés', 4, 30, 1)")
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, ApyNom, DNI, MatrizLF) VALUES (7, 10700001, 'PÉREZ, Luis', '30111222', '3-12')")
        Sesion.Entra("ALU", "30111222")
        Assert.Equal("ALU", Perfil)
        Assert.Equal(10700001L, LegajoNro)
        Assert.Equal(7L, IdC)
        Assert.Equal("Prof. Inglés", Carrera)
        Assert.Equal(30L, QMaterias)
        ' The student's menu must hold exactly these two tagged options, in this order.
        Assert.Equal(New String() {"FAlumUserMisNotas", "FAlumUserInscripcionesEstados"},
                     Sesion.Opciones().Select(Function(i) CStr(i.Tag)).ToArray())
        Principal.Dispose()

        ' The start records this year's load of each career, whatever the quotes in the names.
        Bd.Ejecuta("DELETE FROM evnevia.secuenciacarga WHERE IdC = 8")
        ' The doubled quote stores "Prof. d'Inglés", and the user name also holds an apostrophe,
        ' so both quotes must survive into secuenciacarga.
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, DenomInter, Vigente, DatosBasicos, EstructuraCurricular) VALUES (8, 'Prof. d''Inglés', 1, 1, 1)")
        Sesion.Entra("DIR", "25333444", "D'ANGELO, Ana")
        Assert.Equal("DIR", Perfil)
        ' Compare PRO at 20 and SEC at 39 in the user tests.
        Assert.True(PerfilNro >= 40)
        ' CONCAT checks the career and the user in one value, filtered to the current year.
        Assert.Equal("Prof. d'Inglés|D'ANGELO, Ana", Bd.Valor("SELECT CONCAT(Carrera, '|', Usuario) FROM evnevia.secuenciacarga WHERE IdC = 8 AND Anio = @p0", Year(Today)))
        Principal.Dispose()
    End Sub

    ''' <summary>
    ''' Every tagged menu option must open a form whose type name equals its Tag.
    ''' </summary>
    <Fact>
    Public Sub Menu_AbreCadaFormularioSinError()
        Sesion.Entra("DES", "25333445")
        Assert.DoesNotContain("FReclamos", Sesion.Opciones().Select(Function(i) CStr(i.Tag)))
        Using Ventanas As New Modales(Sub(f) f.Close())
            For Each Item As ToolStripItem In Sesion.Opciones().Where(Function(i) i.Tag IsNot Nothing)
                Item.PerformClick()
                ' DoEvents lets the clicked form load before OpenForms is searched.
                Application.DoEvents()
                Dim Abierto = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = CStr(Item.Tag))
                Assert.True(Abierto IsNot Nothing, CStr(Item.Tag) & ": " & Ventanas.Todo)
                ' Each form is closed before the next click, so FirstOrDefault only finds the one
                ' just opened.
                Abierto.Close()
                Application.DoEvents()
            Next
            Assert.Equal("", Ventanas.Todo)
        End Using
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub Recursos_CadaFormularioQueLosLeeSeConstruye()
        ' Activator.CreateInstance without arguments needs a public parameterless constructor on
        ' every non-abstract Form in the program's assembly.
        For Each t In GetType(FPrincipal).Assembly.GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract)
            Using f = CType(Activator.CreateInstance(t), Form)
                Assert.NotNull(f)
            End Using
        Next
    End Sub
End Class
