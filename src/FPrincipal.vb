Imports MySql.Data.MySqlClient

Public Class FPrincipal

    ' The main form: it sets the program going (MiUbi, symbols, connection, seat licence, school year, login)
    ' and offers a menu with the forms that no other form opens.
    Private Sub FPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Inicio has to run first: it fills MiUbi and the other globals that Registro and
            ' Ingreso rely on. An exception stops the chain at that step, so no login or menu
            ' follows.
            Inicio()
            Registro()
            Ingreso()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Friend Sub Inicio()
        ' StartupPath ends without a separator, so one is added here and callers append just a
        ' file name, as MiUbi & "SecuConfi.rtf" does.
        MiUbi = Application.StartupPath & "\"
        NombreApp = Application.ProductName
        MiExe = IO.Path.GetFileName(Application.ExecutablePath)
        VersionActiva = Application.ProductVersion
        NombreEquipo = My.Computer.Name
        Propietarioa = Application.CompanyName
        mSimbolos()
        MisParametros()
        SuRuta()
        ' The converter is registered for the whole process, so from here on every TypeDescriptor
        ' conversion of a MySqlDateTime goes through FechaMyTexto, such as a bound grid formatting
        ' a date.
        ComponentModel.TypeDescriptor.AddAttributes(GetType(MySql.Data.Types.MySqlDateTime), New ComponentModel.TypeConverterAttribute(GetType(FechaMyTexto)))
    End Sub

    Friend Sub Ingreso()
        Me.Icon = My.Resources.books
        AnioLec = Year(Today)
        CohorteIngreso = Year(Today)
        Test()
        ' Loop Until tests after the body, so the login dialog shows at least once. It shows again
        ' after every close that leaves UserValidado False, so nothing below runs without a
        ' validated user.
        Do
            FUsuariosLoguin.ShowDialog()
        Loop Until UserValidado
        ' A first-time registration leaves only its DNI and profile: the session is loaded as a login loads it.
        If NewRegistro Then ChequeaUsuario(FUsuariosRegistro.TxUsuario.Text, FUsuariosRegistro.TxContraseña.Text)
        If Perfil = "ALU" Then TomaAlumno()
        SecuenciaCarga()
        Me.Text = "Evnevia - " & UserCompleto & " (" & Perfil & ")"
        ArmaMenu()
    End Sub

    ' What the student's own forms read: the student's row (by DNI) and its career.
    Private Sub TomaAlumno()
        ConectarMy()
        ' LEFT JOIN keeps a student whose IdC has no carreras row. Its career columns then come
        ' back DBNull: & "" turns them into "", and the IsDBNull checks leave AniosAca and
        ' QMaterias unchanged.
        Dim Cmd As New MySqlCommand("SELECT alumnos.IdC, alumnos.LegajoNro, alumnos.ApyNom, alumnos.MatrizLF, carreras.DenomInter, carreras.AniosAca, carreras.QMate FROM evnevia.alumnos LEFT JOIN evnevia.carreras ON carreras.IdC = alumnos.IdC WHERE alumnos.DNI = @DNI", CxEvnevia)
        Cmd.Parameters.AddWithValue("@DNI", DNI)
        Dim Tbl As New DataTable
        Call New MySqlDataAdapter(Cmd).Fill(Tbl)
        ' A DNI with no student row leaves every global as it was.
        If Tbl.Rows.Count = 0 Then Exit Sub
        With Tbl.Rows(0)
            IdC = .Item("IdC") : LegajoNro = .Item("LegajoNro") : ApyNom = .Item("ApyNom") & "" : aluDNI = DNI
            MatrizLF = .Item("MatrizLF") & "" : Carrera = .Item("DenomInter") & ""
            If Not IsDBNull(.Item("AniosAca")) Then AniosAca = .Item("AniosAca")
            If Not IsDBNull(.Item("QMate")) Then QMaterias = .Item("QMate")
        End With
    End Sub

    Private Sub ArmaMenu()
        Dim Opciones As String()
        If Perfil = "ALU" Then
            Opciones = {"Alumna/o|Mis calificaciones|FAlumUserMisNotas", "Alumna/o|Mis inscripciones|FAlumUserInscripcionesEstados"}
        Else
            Opciones = {"Alumnos|Alumnos|FAlumnos", "Alumnos|Fonoaudiología|FFonoaudiologia", "Alumnos|Ingreso nueva cohorte|FAlumnosNuevaCohorte",
                        "Alumnos|Reinscripción anual|FAlumnosReinscripAnual", "Alumnos|Egresados|FEgresadosDatos", "Alumnos|Inactivos|FInactivosDatos",
                        "Calificaciones|Libro matriz|FAlumnosNotasLMatriz", "Calificaciones|Egresados|FEgresadosNotas", "Calificaciones|Inactivos|FInactivosNotas",
                        "Carreras|Carreras|FCarreras", "Carreras|Materias|FMaterias", "Carreras|Profesores|FProfesores", "Carreras|Cargos|FCargos",
                        "Carreras|Divisiones del año|FDivisionesAnual", "Carreras|Informes|FInformes", "Cursos|Armado de cursos|FArmadoDeCursos",
                        "Cursos|Armado de grupos|FArmadoDeGrupos", "Cursos|Horario por grupos|FHorarioMateXGrupos", "Cursos|Horarios unidad de carga|FHorarioLorveLor2",
                        "Cursos|Inscripción a finales|FInscFinales", "Usuarios|Usuarios|FUsuarios", "Usuarios|Actualizar mis datos|FUsuariosRenovacion"}
        End If
        For Each Op As String In Opciones
            Dim Partes As String() = Op.Split("|"c)
            ' Groups are matched by caption and created on first use, so they appear in order of
            ' first appearance. Equal captions in different groups stay apart, as Egresados does
            ' under Alumnos and under Calificaciones.
            Dim Grupo As ToolStripMenuItem = MenuPrincipal.Items.OfType(Of ToolStripMenuItem).FirstOrDefault(Function(i) i.Text = Partes(0))
            If Grupo Is Nothing Then Grupo = CType(MenuPrincipal.Items.Add(Partes(0)), ToolStripMenuItem)
            Grupo.DropDownItems.Add(Partes(1), Nothing, AddressOf AbreForm).Tag = Partes(2)
        Next
        If Perfil <> "ALU" Then
            Dim Cursos As New ToolStripMenuItem("Calificaciones por curso")
            ' The placeholder gives the item a dropdown to open, and opening it raises
            ' DropDownOpening; ArmaCursos then clears it and lists the courses.
            Cursos.DropDownItems.Add("...")
            AddHandler Cursos.DropDownOpening, AddressOf ArmaCursos
            ' Items(1) is Calificaciones, the second group added, as long as MenuPrincipal held no
            ' items before ArmaMenu ran.
            CType(MenuPrincipal.Items(1), ToolStripMenuItem).DropDownItems.Add(Cursos)
        End If
    End Sub

    ' Opens the form's default instance, the one the other forms read.
    Private Sub AbreForm(sender As Object, e As EventArgs)
        Try
            ' The Tag names a My.Forms property, e.g. "FCarreras". Reading it through CallByName
            ' creates the default instance if none is alive, and Show opens it modelessly. An
            ' unknown name ends in the message box.
            CType(CallByName(My.Forms, CType(sender, ToolStripItem).Tag, CallType.Get), Form).Show()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ' The teacher's courses this year (staff see all): by division from horarioanual, by group from horariomategrupos.
    Private Sub ArmaCursos(sender As Object, e As EventArgs)
        Try
            Dim Cursos As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Cursos.DropDownItems.Clear()
            ConectarMy()
            ' Division courses come with Grupo 0 and group courses with Division ''. The ORDER BY
            ' positions sort by career, subject year, subject name, division and group.
            Dim Cmd As New MySqlCommand("SELECT DISTINCT h.IdC, c.DenomInter, h.IdM, m.Nombre, m.AnioAca, h.Division, 0 AS Grupo FROM evnevia.horarioanual h JOIN evnevia.carreras c ON c.IdC = h.IdC JOIN evnevia.materias m ON m.IdM = h.IdM WHERE h.AnioLec = @Anio AND (@Todos OR h.ProfeACargo = @Profe) " &
                                        "UNION SELECT DISTINCT g.IdC, c.DenomInter, g.IdM, m.Nombre, m.AnioAca, '', g.Grupo FROM evnevia.horariomategrupos g JOIN evnevia.carreras c ON c.IdC = g.IdC JOIN evnevia.materias m ON m.IdM = g.IdM WHERE g.AnioLec = @Anio AND (@Todos OR g.IdPaC = @IdP OR g.IdPR = @IdP) ORDER BY 2, 5, 4, 6, 7", CxEvnevia)
            Cmd.Parameters.AddWithValue("@Anio", AnioLec)
            Cmd.Parameters.AddWithValue("@Todos", Perfil <> "PRO")
            Cmd.Parameters.AddWithValue("@Profe", Profesor)
            Cmd.Parameters.AddWithValue("@IdP", IdP)
            Dim Tbl As New DataTable
            Call New MySqlDataAdapter(Cmd).Fill(Tbl)
            For Each rw As DataRow In Tbl.Rows
                ' E.g. "Carrera ENF - ENF materia 1 - División A", or "... - Grupo 2" when
                ' Division is empty. The whole DataRow goes in the Tag for AbreCurso.
                Dim Item As New ToolStripMenuItem(CStr(rw("DenomInter") & " - " & rw("Nombre") & " - " & If(rw("Division") <> "", "División " & rw("Division"), "Grupo " & rw("Grupo")))) With {.Tag = rw}
                AddHandler Item.Click, AddressOf AbreCurso
                Cursos.DropDownItems.Add(Item)
            Next
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ' The chosen course sets what FAlumnosNotasXListado reads, then opens it.
    Private Sub AbreCurso(sender As Object, e As EventArgs)
        Try
            Dim rw As DataRow = CType(CType(sender, ToolStripItem).Tag, DataRow)
            IdC = rw("IdC") : Carrera = rw("DenomInter") : IdM = rw("IdM") : Materia = rw("Nombre") : AnioAca = rw("AnioAca")
            Division = rw("Division") : Grupo = rw("Grupo") : CursoOGrupo = If(Division <> "", "Curso", "Grupo")
            ' Closing disposes an open modeless default instance, so Show builds a new one whose
            ' Load reads the globals just set, instead of keeping the previous course.
            FAlumnosNotasXListado.Close()
            FAlumnosNotasXListado.Show()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
