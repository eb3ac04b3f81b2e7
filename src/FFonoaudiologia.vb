' Shows student records: the data fields start locked, and the list can be narrowed by career,
' cohort, name, document and legajo filters. On load it sets the title, clears the data, locks the
' fields and shows the modify button only when PerfilNro is at least 30. It then fills the career
' and cohort combos and resets every filter, which ends by calling ArmaAlumnos. NoJodas is raised
' while combos and filter boxes are changed in bulk and lowered afterwards. Errors are caught and
' shown through Menbox instead of being rethrown.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class FFonoaudiologia
    Inherits FormNoValidaAlCerrar

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BtnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
    Private Sub FFonoaudiologia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Every key press that equals noSimD is swapped for SimD.
        If e.KeyChar = noSimD Then e.KeyChar = SimD
    End Sub
    Private Sub FAlumnos_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            NoJodas = True
            Me.Text = "" & fxInstiTx & " Datos de Alumnos"

            LimpiaDatos()
            ' Fields always start locked. The button is then shown only from profile 30 up, so
            ' PerfilNro 29 keeps it hidden and 30 shows it.
            Modificable(False)
            BtnModificar.Visible = False
            If PerfilNro >= 30 Then
                BtnModificar.Text = "Habilitar Modificación"
                BtnModificar.Visible = True
            End If
            ' The combos are filled before QuitaFiltros, because QuitaFiltros clears those same
            ' combos and then builds the student list.
            ArmaFilCarreras()
            ArmaFilCohortes()
            QuitaFiltros()

            NoJodas = False

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub Modificable(xModificable As Boolean)

        ' TxCodCarrera stays read-only whatever the argument. The career can only be changed
        ' through CBModifCarrera, which is enabled exactly when editing is allowed.
        TxCodCarrera.ReadOnly = True
        Dim xReadOnly As Boolean = True
        If xModificable = True Then xReadOnly = False


        If xReadOnly = True Then
            CBModifCarrera.Enabled = False
        Else
            CBModifCarrera.Enabled = True
        End If

        TxApellidoyNombres.ReadOnly = xReadOnly
        TxEmail.ReadOnly = xReadOnly
        TxCohorte.ReadOnly = xReadOnly
        TxFechaNacimiento.ReadOnly = xReadOnly
        TxNroDocumento.ReadOnly = xReadOnly
        TxNacionalidad.ReadOnly = xReadOnly
        TxLugarDeNacimiento.ReadOnly = xReadOnly
        TxDomicilio.ReadOnly = xReadOnly
        TxLocalidad.ReadOnly = xReadOnly
        TxCelular.ReadOnly = xReadOnly
        TxTelefonoLinea.ReadOnly = xReadOnly
        TxTituloEnsMedia.ReadOnly = xReadOnly
        TxEscEnsMedia.ReadOnly = xReadOnly
        TxPciaEnsMedia.ReadOnly = xReadOnly
        TxAnioEnsMedia.ReadOnly = xReadOnly
        TxOtrosEstudios.ReadOnly = xReadOnly
        TxOcupacion.ReadOnly = xReadOnly
        TxLugarOcupacion.ReadOnly = xReadOnly
        TxHsSemanales.ReadOnly = xReadOnly
        TxHijos.ReadOnly = xReadOnly
        TxFechaEgreso.ReadOnly = xReadOnly

    End Sub
    Private Sub ArmaFilCarreras()
        Try

            With CBCarreras
                .DataSource = Nothing
                ' Each combo runs its own query and gets its own DataTable, so the two combos do
                ' not share a binding. With zero rows, DataSource stays Nothing and the combo
                ' remains empty.
                Dim tablacarrera As DataTable = MUpD.Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
                If tablacarrera.Rows.Count > 0 Then
                    .DataSource = tablacarrera
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' The drop-down list is twice as wide as the closed combo, leaving room for
                    ' long DenomInter texts.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With

            With CBModifCarrera
                .DataSource = Nothing
                Dim tablacarrera As DataTable = MUpD.Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
                If tablacarrera.Rows.Count > 0 Then
                    .DataSource = tablacarrera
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
                    Dim strw As String = ""

                    If MEvnevia.IdC <> 0 Then
                        strw = ""
                    End If
                    .DataSource = Nothing
                    ' GROUP BY gives one row per distinct cohort in ascending order, and that
                    ' column serves as both the value and the displayed text.
                    Dim tablacarrera As DataTable = MUpD.Populate("SELECT Cohorte FROM evnevia.alumnos GROUP BY Cohorte ORDER BY Cohorte")
                    If tablacarrera.Rows.Count > 0 Then
                        .DataSource = tablacarrera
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
    Private Sub BtnQuitarFiltros_Click(sender As Object, e As System.EventArgs) Handles BtnQuitarFiltros.Click
        Try
            QuitaFiltros()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub QuitaFiltros()
        Try
            ' All filter controls are cleared while NoJodas is True. ArmaAlumnos runs only after
            ' the flag is lowered, so the list is rebuilt once, with no filters.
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
