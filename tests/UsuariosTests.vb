Imports System.Reflection

' Users (login, first registration, own data renewal, list) and the observations on a student, through the forms
' as the program joins them; then the rules they rest on, through the modules after MisParametros.
Public Class UsuariosTests
    Implements IDisposable

    ''' <summary>
    ''' A new instance is built for each test.
    ''' </summary>
    Public Sub New()
        Sesion.Inicia()
        Bd.Vacia("usuarios", "profesores", "alumnos", "carreras", "materias", "notas", "reinscripcionanual", "hisobsalu")
        ' As in a program just started: no registration pending and no teacher's DNI (a staff login does not set UserDNI).
        NewRegistro = False : UserDNI = ""
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test because the class implements IDisposable.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot, because closing a form removes it from OpenForms while the loop
        ' runs.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        ' The flag is cleared again so that a registration left pending by one test does not reach
        ' the next.
        NewRegistro = False
    End Sub

    ' Raises the event a control raises as a user leaves it, or as a key reaches it.
    Private Shared Sub Dispara(c As Control, metodo As String, e As EventArgs)
        ' GetMethod finds the protected OnXxx method by name and calls it with e, as the control
        ' would when it receives the event itself.
        c.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' The Validated handlers run as if the user had left the field, which is where the
    ''' registration form clears rejected entries.
    ''' </summary>
    Private Shared Sub Escribe(c As Control, texto As String)
        c.Text = texto
        Dispara(c, "OnValidated", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The profile is set before the DNI, because a DNI typed with no profile chosen is refused
    ''' with "Seleccione perfil".
    ''' </summary>
    Private Shared Sub Completa(r As FUsuariosRegistro, perfil As String, dni As String, usuario As String)
        r.CBPerfil.Text = perfil
        ' The lowercase surname and names are stored as "GÓMEZ, Ana María", so the form reformats
        ' them.
        Escribe(r.TxDNI, dni) : Escribe(r.TxEmail, "ana@correo.com") : Escribe(r.TxApellido, "gómez")
        Escribe(r.TxNombres, "ana maría") : Escribe(r.TxUsuario, usuario) : Escribe(r.TxContraseña, "Clave1234")
    End Sub

    ''' <summary>
    ''' Turns the first result row into strings for array comparison; Rows(0) throws when the query
    ''' returns no row.
    ''' </summary>
    Private Shared Function Valores(sql As String, ParamArray p As Object()) As String()
        Return Bd.Filas(sql, p).Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray()
    End Function

    ''' <summary>
    ''' First throws if no option carries that Tag or no form of that name opened after the click.
    ''' </summary>
    Private Shared Function AbreDelMenu(nombre As String) As Form
        Sesion.Opciones().First(Function(i) CStr(i.Tag) = nombre).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).First(Function(f) f.GetType().Name = nombre)
    End Function

    <Fact>
    Public Sub Loguin_ClaveErradaOVaciaSeRechazaYElAlumnoEntraPorSuUsuario()
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('GÓMEZ, Ana', '20111222')")
        ' A teacher refused for lacking an e-mail first: nothing of hers stays in the student's session.
        Bd.Ejecuta("INSERT INTO evnevia.usuarios (Usuario, Clave, Perfil, ApeyNom, DNI, Email) VALUES ('lperez', 'Clave1234', 'ALU', 'PÉREZ, Luis', '30111222', 'luis@correo.com'), " &
                   "('agomez', 'Clave1234', 'PRO', 'GÓMEZ, Ana', '20111222', '')")
        ' Four attempts in order: a valid key for a user with an empty Email, a wrong key, an
        ' empty key, and finally a valid student login; n counts the ones made.
        Dim Usuarios = {"agomez", "lperez", "lperez", "lperez"}, Claves = {"Clave1234", "Clave9999", "", "Clave1234"}, n = 0, Ocupado = False
        ' The answer runs after the timer's tick: a message box it raises is closed by the next tick.
        Using Ventanas As New Modales(Sub(f)
                                          Dim Login = TryCast(f, FUsuariosLoguin)
                                          ' Other forms are ignored, as is a login shown while a
                                          ' click is still pending or after all four attempts.
                                          If Login Is Nothing OrElse Ocupado OrElse n = Claves.Length Then Exit Sub
                                          Ocupado = True
                                          Login.TxUser.Text = Usuarios(n) : Login.TxClave.Text = Claves(n) : n += 1
                                          ' The click is posted, so this callback returns before
                                          ' the login's accept handler runs.
                                          Login.BeginInvoke(Sub()
                                                                Login.BtnAceptar.PerformClick()
                                                                Ocupado = False
                                                            End Sub)
                                      End Sub)
            Principal.Ingreso()
            ' Four attempts mean the login came back after each of the three refusals.
            Assert.Equal(4, n)
            Assert.Equal({"Error de registro de usuario [Email No Válido]", "Usuario o contraseña inválido"}, Ventanas.Textos.ToArray())
        End Using
        ' The student row has no IdP, so the 0 shows the refused teacher left none behind.
        Assert.Equal(0L, IdP)
        Assert.Equal("ALU", Perfil)
        Assert.Equal("PÉREZ, Luis", UserCompleto)
        Assert.Equal("30111222", DNI)
    End Sub

    <Fact>
    Public Sub Registro_PrimeraVezCreaElUsuarioYLaSesionSigueComoEl()
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('GÓMEZ, Ana', '20111222')")
        ' Each flag makes sure its form is answered only once.
        Dim EnLogin = False, EnRegistro = False
        Using Ventanas As New Modales(Sub(f)
                                          If TypeOf f Is FUsuariosLoguin AndAlso Not EnLogin Then
                                              EnLogin = True
                                              f.BeginInvoke(Sub() CType(f, FUsuariosLoguin).BtnRegistro1vez.PerformClick())
                                          ElseIf TypeOf f Is FUsuariosRegistro AndAlso Not EnRegistro Then
                                              EnRegistro = True
                                              f.BeginInvoke(Sub()
                                                                ' The displayed "Profesor/a" is stored as Perfil
                                                                ' 'PRO'.
                                                                Completa(CType(f, FUsuariosRegistro), "Profesor/a", "20111222", "agomez")
                                                                CType(f, FUsuariosRegistro).BtnFinalizar.PerformClick()
                                                            End Sub)
                                          End If
                                      End Sub)
            Principal.Ingreso()
            Assert.Equal("", Ventanas.Todo)
        End Using
        ' The new row's IdUser is the session's IdUser, so the session continues as the registered
        ' user.
        Assert.Equal({CStr(IdUser), "agomez", "Clave1234", "PRO", "GÓMEZ, Ana María", "20111222", "ana@correo.com"},
                     Valores("SELECT IdUser, Usuario, Clave, Perfil, ApeyNom, DNI, Email FROM evnevia.usuarios"))
        Assert.Equal("PRO", Perfil)
        ' PerfilNro for PRO is 20.
        Assert.Equal(20, PerfilNro)
        Assert.Equal(CLng(Bd.Valor("SELECT IdP FROM evnevia.profesores")), IdP)
        Assert.Equal("GÓMEZ, Ana María", UserCompleto)
    End Sub

    <Fact>
    Public Sub Registro_RechazaLoQueNoCorrespondeYGuardaElPerfilMostrado()
        ' Eva's DNI is both a teacher's and a student's, and Juan is already a user, so each
        ' message below has a case that raises it.
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('RÍOS, Eva', '22333444')")
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (LegajoNro, ApyNom, DNI) VALUES (1001, 'RÍOS, Eva', '22333444'), (1002, 'SOSA, Juan', '31222333')")
        Bd.Ejecuta("INSERT INTO evnevia.usuarios (Usuario, Clave, Perfil, ApeyNom, DNI, Email) VALUES ('jsosa', 'Clave1234', 'ALU', 'SOSA, Juan', '31222333', 'juan@correo.com')")
        Using Ventanas As New Modales(), r As New FUsuariosRegistro
            r.Show()
            ' No profile is chosen yet, so this raises "Seleccione perfil".
            Escribe(r.TxDNI, "22333444")
            r.CBPerfil.Text = "Alumna/o"
            ' 40111222 is not in alumnos.
            Escribe(r.TxDNI, "40111222")
            ' 31222333 already has an ALU user.
            Escribe(r.TxDNI, "31222333")
            ' ".ar" is refused with "Se esperaba .com".
            Escribe(r.TxEmail, "eva@correo.ar")
            ' jsosa is already taken.
            Escribe(r.TxUsuario, "jsosa")
            ' Each rejected entry empties its box and shows its "no" picture.
            Assert.Equal({"", "", ""}, {r.TxDNI.Text, r.TxEmail.Text, r.TxUsuario.Text})
            Assert.True(r.PicDNIno.Visible AndAlso r.PicEmailno.Visible AndAlso r.PicUsuariono.Visible)
            ' With invalid fields, Finalizar only warns, and the count stays at the single jsosa
            ' row.
            r.BtnFinalizar.PerformClick()
            Application.DoEvents()
            Assert.Equal({"Seleccione perfil",
                          "El documento 40111222 NO está registrado como alumno en este sistema. Comuníquese con un directivo institucional.",
                          "El documento 31222333 ya está registrado como usuario ALU. Ingrese con usuario y contraseña.",
                          "Se esperaba .com", "Elija otro usuario. Este ya está asociado a otro usuario.", "Los 6 campos deben ser válidos"}, Ventanas.Textos.ToArray())
            Assert.Equal(1L, CLng(Bd.Valor("SELECT COUNT(*) FROM evnevia.usuarios")))
            ' The DNI checked as a student's; the person then shows herself as a teacher.
            Completa(r, "Alumna/o", "22333444", "erios")
            r.CBPerfil.Text = "Profesor/a"
            ' The form is disposed at End Using before the saved row is read.
            r.BtnFinalizar.PerformClick()
        End Using
        Assert.Equal("PRO", Bd.Valor("SELECT Perfil FROM evnevia.usuarios WHERE Usuario = 'erios'"))
    End Sub

    <Fact>
    Public Sub Renovacion_ReemplazaLosDatosDelUsuarioLogueado()
        ' Sesion.Entra leaves a usuarios row for this SEC session, whose IdUser is kept in Id.
        Sesion.Entra("SEC", "25333444")
        Dim Id = IdUser
        Using Ventanas As New Modales()
            ' A DNI typed and then Cancelar: nothing is saved.
            Dim r = CType(AbreDelMenu("FUsuariosRenovacion"), FUsuariosRenovacion)
            Escribe(r.TxDNI, "25333000")
            r.BtnCancelar.PerformClick()
            Application.DoEvents()
            Assert.Equal("25333444", Bd.Valor("SELECT DNI FROM evnevia.usuarios WHERE IdUser = @p0", Id))
            r = CType(AbreDelMenu("FUsuariosRenovacion"), FUsuariosRenovacion)
            ' No user name is written, and Perfil stays SEC in the saved row.
            Escribe(r.TxDNI, "25333999") : Escribe(r.TxEmail, "marta@correo.com") : Escribe(r.TxApellido, "lópez")
            Escribe(r.TxNombres, "marta") : Escribe(r.TxContraseña, "Nueva5678")
            r.BtnFinalizar.PerformClick()
            Application.DoEvents()
            Assert.Equal("", Ventanas.Todo)
        End Using
        ' "lópez" and "marta" are saved as "LÓPEZ, Marta".
        Assert.Equal({"25333999", "marta@correo.com", "LÓPEZ, Marta", "Nueva5678", "SEC"},
                     Valores("SELECT DNI, Email, ApeyNom, Clave, Perfil FROM evnevia.usuarios WHERE IdUser = @p0", Id))
    End Sub

    <Fact>
    Public Sub Usuarios_ListaPorGrupoConElNombreDelPerfil()
        Bd.Ejecuta("INSERT INTO evnevia.usuarios (Usuario, Perfil, ApeyNom, DNI) VALUES ('s', 'SEC', 'ARCE, Sara', '1'), ('t', 'TEC', 'BRAVO, Tito', '2'), " &
                   "('p', 'PRO', 'CANO, Pía', '3'), ('a', 'ALU', 'DÍAZ, Ana', '4'), ('b', 'ALU', 'ECO, Beto', '5')")
        ' ZAPATA, Dora is not inserted above; she appears in the staff list because this directive
        ' login leaves her usuarios row.
        Sesion.Entra("DIR", "25333444", "ZAPATA, Dora")
        Using Ventanas As New Modales()
            Dim f = CType(AbreDelMenu("FUsuarios"), FUsuarios)
            ' The lambda reads the grid again on each call, so it shows the rows after every radio
            ' button change.
            Dim Lista = Function() f.DGUsuarios.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ApeyNom").Value & "/" & r.Cells("PerfilTx").Value).ToArray()
            ' The default group holds the staff profiles, with their names spelled out.
            Assert.Equal({"ARCE, Sara/Secretaría", "BRAVO, Tito/Técnico", "ZAPATA, Dora/Directivo"}, Lista())
            f.RBProfesores.Checked = True
            ' Teachers and students show the raw Perfil code instead.
            Assert.Equal({"CANO, Pía/PRO"}, Lista())
            f.RBAlumnos.Checked = True
            Assert.Equal({"DÍAZ, Ana/ALU", "ECO, Beto/ALU"}, Lista())
            Assert.Equal("", Ventanas.Todo)
        End Using
    End Sub

    <Fact>
    Public Sub Observaciones_ElProfesorAgregaYVeLaObservacionDelAlumnoElegido()
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('GÓMEZ, Ana', '20111222')")
        Bd.Ejecuta("INSERT INTO evnevia.carreras (IdC, DenomInter) VALUES (7, 'Prof. Inglés')")
        Bd.Ejecuta("INSERT INTO evnevia.materias (IdM, IdC, AnioAca, Nombre, DenomInt) VALUES (71, 7, 1, 'Fonética I', 'Fonética')")
        Bd.Ejecuta("INSERT INTO evnevia.alumnos (IdC, LegajoNro, ApyNom, DNI) VALUES (7, 1001, 'ALBA, Eva', '30000001'), (7, 1002, 'BENÍTEZ, Juan', '30000002')")
        ' Both students have a grade and a current-year enrolment in division A, so the listing
        ' shows two rows.
        Bd.Ejecuta("INSERT INTO evnevia.notas (LegajoNro, IdC, IdM, Situacion) VALUES (1001, 7, 71, 3), (1002, 7, 71, 3)")
        Bd.Ejecuta("INSERT INTO evnevia.reinscripcionanual (AnioLec, IdC, LegajoNro, IdM, Condicion, Division) VALUES (@p0, 7, 1001, 71, 'Regular', 'A'), (@p0, 7, 1002, 71, 'Regular', 'A')", Year(Today))
        Sesion.Entra("PRO", "20111222")
        ' What the teacher's choice of course sets (FPrincipal.AbreCurso).
        IdC = 7 : Carrera = "Prof. Inglés" : IdM = 71 : Materia = "Fonética I" : AnioAca = 1 : Division = "A" : Grupo = 0 : CursoOGrupo = "Curso"
        ' The callback takes one text from the queue for each Agregar window, so each click adds
        ' the next text.
        Dim Textos As New Queue(Of String)({"Confunde vocales largas.", "Mejoró la entonación."})
        Using Ventanas As New Modales(Sub(f)
                                          Dim Agrega = TryCast(f, FObservacionesAgregar)
                                          If Agrega Is Nothing OrElse Textos.Count = 0 Then Exit Sub
                                          Agrega.RTBObservacion.Text = Textos.Dequeue()
                                          Agrega.BtnAgregar.PerformClick()
                                      End Sub)
            Dim Listado = CalriLia.My.MyProject.Forms.FAlumnosNotasXListado
            Listado.Show()
            ' Row 1 is the student that the final check expects: BENÍTEZ, Juan, legajo 1002.
            Listado.DGParciales.CurrentCell = Listado.DGParciales.Rows(1).Cells("ApyNom")
            Dim Ver As FObservacionesVer = Nothing
            ' ToArray copies the queue, because the callback dequeues from it while the loop runs.
            For Each Texto In Textos.ToArray()
                Listado.BtnAgregarObservacion.PerformClick()
                ' The highest Idhis is the observation just added.
                Dim Id = CLng(Bd.Valor("SELECT MAX(Idhis) FROM evnevia.hisobsalu"))
                Dim Grilla = Listado.DGObservaciones
                Grilla.CurrentCell = Grilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("Idhis").Value) = Id).Cells("Fecha")
                ' Enter on the selected row opens FObservacionesVer, and My.Forms gives the same
                ' default instance that was shown.
                Dispara(Grilla, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Application.DoEvents()
                Ver = CalriLia.My.MyProject.Forms.FObservacionesVer
                Assert.Equal(Texto, Ver.RTBObservacion.Text)
                Assert.Equal("Profesor: GÓMEZ, Ana", Ver.LBProfesor.Text)
            Next
            Assert.Equal("Alumno/a: BENÍTEZ, Juan", Ver.LBAlumno.Text)
            Assert.Equal("", Ventanas.Todo)
        End Using
        ' Only the first observation is compared; in MySQL, "Fecha = CURDATE()" yields 1 when it
        ' is today's date.
        Assert.Equal({"Confunde vocales largas.", CStr(IdP), "GÓMEZ, Ana", "7", "71", "1002", "1"},
                     Valores("SELECT Observacion, IdP, Profesor, IdC, IdM, LegajoNro, Fecha = CURDATE() FROM evnevia.hisobsalu ORDER BY Idhis"))
    End Sub

    <Fact>
    Public Sub Modulo_ChequeaUsuarioControlUsuarioYValorNulo()
        Bd.Ejecuta("INSERT INTO evnevia.profesores (Profesor, DNI) VALUES ('GÓMEZ, Ana', '20111222')")
        Bd.Ejecuta("INSERT INTO evnevia.usuarios (Usuario, Clave, Perfil, ApeyNom, DNI, Email) VALUES ('agomez', 'Clave1234', 'PRO', 'GÓMEZ, Ana', '20111222', 'ana@correo.com'), " &
                   "('secre', 'Clave5678', 'SEC', 'ARCE, Sara', '25333444', 'sara@correo.com')")
        Using Ventanas As New Modales()
            ' A matching user and key returns "Adelante" and loads the teacher's profile,
            ' PerfilNro and IdP.
            Assert.Equal("Adelante", ChequeaUsuario("agomez", "Clave1234"))
            Assert.Equal({"PRO", "20", CStr(Bd.Valor("SELECT IdP FROM evnevia.profesores"))}, {Perfil, CStr(PerfilNro), CStr(IdP)})
            ' A staff login after the teacher's starts from a clean session.
            Assert.True(ControlUsuario("25333444", "Clave5678"))
            Assert.Equal({"SEC", "39", "ARCE, Sara", "0", "", ""}, {Perfil, CStr(PerfilNro), UserCompleto, CStr(IdP), Profesor, UserDNI})
            ' So does a refused teacher's login after an accepted one.
            ChequeaUsuario("agomez", "Clave1234")
            ' "clave1234" differs from "Clave1234" only in case and is still refused, and Perfil
            ' and IdP are cleared.
            Assert.Equal("NoValido", ChequeaUsuario("agomez", "clave1234"))
            Assert.Equal({"", "0"}, {Perfil, CStr(IdP)})
            Assert.False(ControlUsuario("25333444", "Clave1234"))
            ' A query with no row makes SelectValorMy return "Nulo".
            Assert.Equal("Nulo", SelectValorMy("x", "SELECT IdUser FROM evnevia.usuarios WHERE Usuario = 'nadie'"))
            Application.DoEvents()
            ' Across all these calls, a single message text is expected.
            Assert.Equal({"Usuario o contraseña inválido"}, Ventanas.Textos.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ClaveValida_CadaReglaConSuMensaje()
        Using Ventanas As New Modales()
            ' Each of the first five keys breaks one rule: 7 characters, one digit, one letter, no
            ' uppercase, no lowercase. "Abcdef12" passes them all.
            Assert.Equal({False, False, False, False, False, True},
                         {ClaveValida("Ab12345"), ClaveValida("Abcdefg1"), ClaveValida("A1234567"), ClaveValida("abcdef12"), ClaveValida("ABCDEF12"), ClaveValida("Abcdef12")})
            Application.DoEvents()
            ' Each failing key raises only its own message, in the same order.
            Assert.Equal({"La clave debe tener al menos 8 caracteres", "La clave debe tener al menos 2 caracteres numéricos", "Al menos 2 caracteres deben ser letras",
                          "Al menos 1 carácter debe ser mayúscula", "Al menos 1 carácter debe ser minúscula"}, Ventanas.Textos.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub PidoInfo_DevuelveLoTipeado()
        Using New Modales(Sub(f)
                              Dim Dialogo = TryCast(f, AppMsje)
                              If Dialogo Is Nothing Then Exit Sub
                              Dialogo.TxInfo.Text = "Turno tarde"
                              Dialogo.BtnAceptar.PerformClick()
                          End Sub)
            ' The dialog returns the typed "Turno tarde", not the last argument passed in.
            Assert.Equal("Turno tarde", PidoInfo("¿En qué turno?", "Consulta", InfoTipos.Str, "Turno mañana"))
        End Using
    End Sub
End Class
