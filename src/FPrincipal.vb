Imports MySql.Data.MySqlClient

Public Class FPrincipal

    ' The main form: it sets the program going (MiUbi, symbols, connection, seat licence, school year, login)
    ' and offers a menu with the forms that no other form opens.
    Private Sub FPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Inicio()
            Registro()
            Ingreso()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Friend Sub Inicio()
        MiUbi = Application.StartupPath & "\"
        NombreApp = Application.ProductName
        MiExe = IO.Path.GetFileName(Application.ExecutablePath)
        VersionActiva = Application.ProductVersion
        NombreEquipo = My.Computer.Name
        Propietarioa = Application.CompanyName
        mSimbolos()
        MisParametros()
        SuRuta()
    End Sub

    Friend Sub Ingreso()
        Me.Icon = My.Resources.books
        AnioLec = Year(Today)
        CohorteIngreso = Year(Today)
        Test()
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
        Dim Cmd As New MySqlCommand("SELECT alumnos.IdC, alumnos.LegajoNro, alumnos.ApyNom, alumnos.MatrizLF, carreras.DenomInter, carreras.AniosAca, carreras.QMate FROM evnevia.alumnos LEFT JOIN evnevia.carreras ON carreras.IdC = alumnos.IdC WHERE alumnos.DNI = @DNI", CxEvnevia)
        Cmd.Parameters.AddWithValue("@DNI", DNI)
        Dim Tbl As New DataTable
        Call New MySqlDataAdapter(Cmd).Fill(Tbl)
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
            Opciones = {"Mis datos|FAlumUserMisDatos", "Mis calificaciones|FAlumUserMisNotas", "Mis inscripciones|FAlumUserInscripcionesEstados"}
        Else
            Opciones = {"Alumnos|FAlumnos", "Fonoaudiología|FFonoaudiologia", "Ingreso nueva cohorte|FAlumnosNuevaCohorte", "Reinscripción anual|FAlumnosReinscripAnual",
                        "Libro matriz|FAlumnosNotasLMatriz", "Egresados|FEgresadosDatos", "Egresados: calificaciones|FEgresadosNotas", "Inactivos|FInactivosDatos",
                        "Inactivos: calificaciones|FInactivosNotas", "Carreras|FCarreras", "Materias|FMaterias", "Profesores|FProfesores", "Cargos|FCargos",
                        "Divisiones del año|FDivisionesAnual", "Armado de cursos|FArmadoDeCursos", "Armado de grupos|FArmadoDeGrupos", "Horario por grupos|FHorarioMateXGrupos",
                        "Horarios unidad de carga|FHorarioLorveLor2", "Inscripción a finales|FInscFinales", "Informes|FInformes", "Reclamos|FReclamos",
                        "Usuarios|FUsuarios", "Actualizar mis datos|FUsuariosRenovacion"}
            Dim Cursos As New ToolStripMenuItem("Calificaciones por curso")
            Cursos.DropDownItems.Add("...")
            AddHandler Cursos.DropDownOpening, AddressOf ArmaCursos
            MenuPrincipal.Items.Add(Cursos)
        End If
        For Each Op As String In Opciones
            Dim Item As New ToolStripMenuItem(Op.Split("|"c)(0)) With {.Tag = Op.Split("|"c)(1)}
            AddHandler Item.Click, AddressOf AbreForm
            MenuPrincipal.Items.Insert(MenuPrincipal.Items.Count - If(Perfil = "ALU", 0, 1), Item)
        Next
    End Sub

    ' Opens the form's default instance, the one the other forms read.
    Private Sub AbreForm(sender As Object, e As EventArgs)
        Try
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
            Dim Cmd As New MySqlCommand("SELECT DISTINCT h.IdC, c.DenomInter, h.IdM, m.Nombre, m.AnioAca, h.Division, 0 AS Grupo FROM evnevia.horarioanual h JOIN evnevia.carreras c ON c.IdC = h.IdC JOIN evnevia.materias m ON m.IdM = h.IdM WHERE h.AnioLec = @Anio AND (@Todos OR h.ProfeACargo = @Profe) " &
                                        "UNION SELECT DISTINCT g.IdC, c.DenomInter, g.IdM, m.Nombre, m.AnioAca, '', g.Grupo FROM evnevia.horariomategrupos g JOIN evnevia.carreras c ON c.IdC = g.IdC JOIN evnevia.materias m ON m.IdM = g.IdM WHERE g.AnioLec = @Anio AND (@Todos OR g.IdPaC = @IdP OR g.IdPR = @IdP) ORDER BY 2, 5, 4, 6, 7", CxEvnevia)
            Cmd.Parameters.AddWithValue("@Anio", AnioLec)
            Cmd.Parameters.AddWithValue("@Todos", Perfil <> "PRO")
            Cmd.Parameters.AddWithValue("@Profe", Profesor)
            Cmd.Parameters.AddWithValue("@IdP", IdP)
            Dim Tbl As New DataTable
            Call New MySqlDataAdapter(Cmd).Fill(Tbl)
            For Each rw As DataRow In Tbl.Rows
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
            FAlumnosNotasXListado.Close()
            FAlumnosNotasXListado.Show()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
