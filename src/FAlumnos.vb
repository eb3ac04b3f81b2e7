' Shows student records in a form that opens read-only, with filter controls for career, cohort,
' name, document and file number. Load fills the career and cohort combos from the database, then
' QuitaFiltros clears every filter and calls ArmaAlumnos to fill the list. Modificable switches
' the record fields between read-only and editable. The button that leads to editing appears only
' for profiles numbered 30 or above. Errors during loading and filtering are caught and shown
' through Menbox rather than passed on.
Partial Public Class FAlumnos
    Inherits FormNoValidaAlCerrar

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BtnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
    Private Sub FAlumnos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Any key equal to noSimD that the form handles is swapped for SimD before it reaches the
        ' control.
        If e.KeyChar = noSimD Then
            e.KeyChar = SimD
        End If
    End Sub

    Private Sub FAlumnos_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            ' NoJodas stays True through the whole load and is set back to False only after the
            ' filters have been cleared.
            NoJodas = True
            Me.Text = "" & fxInstiTx & " Datos de Alumnos"
            LimpiaDatos()
            ' The form always opens with the record fields locked, and only the modify button can
            ' lead to editing.
            Modificable(False)
            BtnModificar.Visible = False
            ' Profile 29 leaves the button hidden, while 30 or any higher number shows it.
            If PerfilNro >= 30 Then
                BtnModificar.Text = "Habilitar Modificación"
                BtnModificar.Visible = True
            End If

            ' The combos are filled before QuitaFiltros runs, so clearing them acts on loaded
            ' lists.
            ArmaFilCarreras()
            ArmaFilCohortes()
            QuitaFiltros()

            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub Modificable(ByVal xModificable As Boolean)
        Dim xRO As Boolean = True
        If xModificable = True Then
            xRO = False
        End If
        ' The career code box stays read-only in both modes, so the career can be changed only
        ' through CBModifCarrera, which is enabled when editing.
        TxCodCarrera.ReadOnly = True
        If xRO = True Then
            CBModifCarrera.Enabled = False
        Else
            CBModifCarrera.Enabled = True
        End If
        ' Passing False gives xRO True, which locks every field below, and passing True unlocks
        ' them all.
        TxApellidoyNombres.ReadOnly = xRO
        TxEmail.ReadOnly = xRO
        TxCohorte.ReadOnly = xRO
        TxFechaNacimiento.ReadOnly = xRO
        TxNroDocumento.ReadOnly = xRO
        TxNacionalidad.ReadOnly = xRO
        TxLugarDeNacimiento.ReadOnly = xRO
        TxDomicilio.ReadOnly = xRO
        TxLocalidad.ReadOnly = xRO
        TxCelular.ReadOnly = xRO
        TxTelefonoLinea.ReadOnly = xRO
        TxTituloEnsMedia.ReadOnly = xRO
        TxEscEnsMedia.ReadOnly = xRO
        TxPciaEnsMedia.ReadOnly = xRO
        TxAnioEnsMedia.ReadOnly = xRO
        TxOtrosEstudios.ReadOnly = xRO
        TxOcupacion.ReadOnly = xRO
        TxLugarOcupacion.ReadOnly = xRO
        TxHsSemanales.ReadOnly = xRO
        TxHijos.ReadOnly = xRO
        TxFechaEgreso.ReadOnly = xRO
    End Sub
    Private Sub ArmaFilCarreras()
        Try
            Dim xTabla As DataTable
            With CBCarreras
                .DataSource = Nothing
                xTabla = Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
                ' When the query returns no rows the combo is left with no DataSource, so an empty
                ' careers table gives an empty filter.
                If xTabla.Rows.Count > 0 Then
                    .DataSource = xTabla
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' The dropdown opens twice as wide as the box, so a 150-pixel box opens a
                    ' 300-pixel list and long names fit.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
            Dim xTabla1 As DataTable
            ' The edit combo gets its own DataTable from a second query instead of sharing xTabla,
            ' so picking a career here does not move the filter selection through a shared
            ' binding.
            With CBModifCarrera
                .DataSource = Nothing
                xTabla1 = Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
                If xTabla1.Rows.Count > 0 Then
                    .DataSource = xTabla1
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBModifCarrera)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ArmaFilCohortes()
        Try
            Try
                With CBCohortes
                    Dim xsql As String = ""
                    If IdC <> 0 Then
                        xsql = ""
                    End If
                    .DataSource = Nothing
                    ' Grouping by Cohorte lists each cohort found among the students once, in
                    ' ascending order, so a cohort with no students never appears.
                    Dim xTabla As DataTable = Populate("SELECT Cohorte FROM evnevia.alumnos GROUP BY Cohorte ORDER BY Cohorte")
                    If xTabla.Rows.Count > 0 Then
                        .DataSource = xTabla
                        .ValueMember = "Cohorte"
                        .DisplayMember = "Cohorte"
                        LimpiaCombo(CBCohortes)
                        .SelectedText = ""
                    End If
                End With
            Catch ex As Exception
                Menbox(ex.Message)
            End Try
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnQuitarFiltros_Click(sender As Object, e As EventArgs) Handles BtnQuitarFiltros.Click
        Try
            QuitaFiltros()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub QuitaFiltros()
        Try
            ' All filters are reset under NoJodas, and ArmaAlumnos then runs once, after every
            ' filter is empty.
            NoJodas = True
            LimpiaCombo(CBCarreras)
            LimpiaCombo(CBCohortes)
            TxFilApYNom.Text = ""
            TxFilDocumento.Text = ""
            TxFilLegajo.Text = ""
            NoJodas = False
            ArmaAlumnos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
