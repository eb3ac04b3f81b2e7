''' <summary>
''' Shows a student's annual re-enrollment records in a read-only grid. On load it fills the header
''' labels from shared values (AnioLec, DNI, Carrera, ApyNom), then builds the grid through
''' ArmaReinscripcionAnual. NoJodas is raised during that work and lowered afterwards, including on
''' error. BtnVerACursos runs the same builder again to refresh the grid. The grid's filters come
''' from the shared IdC and LegajoNro, which must be set before the form loads.
''' </summary>
Public Class FAlumUserInscripcionesEstados
    Private Sub FAlumUserInscripcionesEstados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Icon = My.Resources.books
            Top = 0
            LBAnioLectivo.Text = AnioLec
            NoJodas = True
            LBDNI.Text = DNI
            TxCarrera.Text = Carrera
            TxAlumnoActivo.Text = ApyNom
            ArmaReinscripcionAnual()
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            ' NoJodas is lowered here too, so an exception during loading does not leave it set.
            NoJodas = False
        End Try
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FAlumUserInscripcionesEstados_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Replaces any noSimD key typed on the form with SimD.
        If e.KeyChar = noSimD Then
            e.KeyChar = SimD
        End If
    End Sub

    Private Sub BtnVerACursos_Click(sender As Object, e As EventArgs) Handles BtnVerACursos.Click
        ArmaReinscripcionAnual()
    End Sub
    Private Sub ArmaReinscripcionAnual()
        Try
            With DGReInscripcionAnual
                ' The grid is hidden and unbound first, so a rebuild starts with no leftover
                ' columns. It becomes visible again only when rows come back, so an empty result
                ' leaves it hidden.
                .Visible = False
                .DataSource = Nothing
                ' The LEFT JOIN keeps re-enrollment rows whose IdM has no matching subject, which
                ' then show blank AnioAca and Nombre. Rows are limited to the current IdC and
                ' LegajoNro, earliest Fecha first.
                .DataSource = Populate("SELECT reinscripcionanual.IdR, reinscripcionanual.AnioLec, materias.AnioAca, materias.Nombre, reinscripcionanual.Condicion, reinscripcionanual.Fecha," & _
                                       " reinscripcionanual.Convalidada, reinscripcionanual.Denegada, reinscripcionanual.Usuario, reinscripcionanual.FechaUser FROM evnevia.reinscripcionanual " & _
                                        "LEFT JOIN evnevia.materias ON materias.IdM= reinscripcionanual.IdM WHERE reinscripcionanual.IdC = " & IdC & " AND reinscripcionanual.LegajoNro= " & LegajoNro & " ORDER BY reinscripcionanual.Fecha")
                If .Rows.Count > 0 Then
                    .ReadOnly = True
                    ' IdR stays in the bound data but is not shown.
                    .Columns("IdR").Visible = False
                    .Columns("AnioLec").HeaderText = "Año Lectivo"
                    .Columns("AnioAca").HeaderText = "Año Académico"
                    .Columns("Nombre").HeaderText = "Materia"
                    .Columns("Fecha").HeaderText = "Fecha Inscripción"
                    .Columns("Condicion").HeaderText = "Condición"
                    .Columns("Usuario").HeaderText = "Respuesta de..."
                    .Columns("FechaUser").HeaderText = "Fecha Respuesta"

                    .Columns("AnioLec").Width = 70
                    .Columns("AnioAca").Width = 80
                    .Columns("Nombre").Width = 250
                    .Columns("Fecha").Width = 70
                    .Columns("Condicion").Width = 100
                    .Columns("Convalidada").Width = 70
                    .Columns("Denegada").Width = 70
                    .Columns("Usuario").Width = 110
                    .Columns("FechaUser").Width = 70
                    .Visible = True
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
