' Shows the records of graduates stored in evnevia.egresados_datos in a grid and lets the user
' narrow them by career, cohort, name, document or file number. On load, the career and cohort
' combos are filled from the database, and then QuitaFiltros clears every filter and calls
' ArmaEgresados, which builds a WHERE clause from the filter controls and rebinds the grid. The
' shared flag NoJodas is set True while controls are being reset or rebound and set back to False
' afterwards. IRowSelec is reset to -1 whenever the grid is reloaded.
Imports MySql.Data.MySqlClient

Partial Public Class FEgresadosDatos
    Inherits FormNoValidaAlCerrar

#Region "DiseñadorComponentes"
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "InicioFunciones"
    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FEgresados_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Any typed character equal to noSimD is replaced with SimD before it reaches the focused
        ' control.
        If e.KeyChar = noSimD Then e.KeyChar = SimD
    End Sub

    Private Sub FEgresados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            ' Filling the combos and clearing the filters happens with NoJodas set True. The grid
            ' query runs last, inside QuitaFiltros, after CBCarreras and CBCohortes already have
            ' their data sources.
            NoJodas = True
            Me.Text = "" & fxInstiTx & " Datos del/la egresado/a"
            LimpiaDatos()
            ArmaFilCarreras()
            ArmaFilCohortes()
            QuitaFiltros()
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub Modificable(ByVal xModificable As Boolean)
        ' The career code box stays read-only in both modes. A career can only be changed through
        ' CBModifCarrera, which is enabled only when xModificable is True.
        TxCodCarrera.ReadOnly = True
        Dim xLectura As Boolean = True
        If xModificable Then xLectura = False
        If xLectura Then CBModifCarrera.Enabled = False Else CBModifCarrera.Enabled = True
        TxApellidoyNombres.ReadOnly = xLectura
        TxEmail.ReadOnly = xLectura
        TxCohorte.ReadOnly = xLectura
        TxFechaNacimiento.ReadOnly = xLectura
        TxNroDocumento.ReadOnly = xLectura
        TxNacionalidad.ReadOnly = xLectura
        TxLugarDeNacimiento.ReadOnly = xLectura
        TxDomicilio.ReadOnly = xLectura
        TxLocalidad.ReadOnly = xLectura
        TxCelular.ReadOnly = xLectura
        TxTelefonoLinea.ReadOnly = xLectura
        TxTituloEnsMedia.ReadOnly = xLectura
        TxEscEnsMedia.ReadOnly = xLectura
        TxPciaEnsMedia.ReadOnly = xLectura
        TxAnioEnsMedia.ReadOnly = xLectura
        TxOtrosEstudios.ReadOnly = xLectura
        TxOcupacion.ReadOnly = xLectura
        TxLugarOcupacion.ReadOnly = xLectura
        TxHsSemanales.ReadOnly = xLectura
        TxHijos.ReadOnly = xLectura
        TxFechaEgreso.ReadOnly = xLectura
    End Sub

    Private Sub ArmaFilCarreras()
        Try
            Dim xDTCarreras As DataTable
            ' Each combo gets its own DataTable from a separate query. If both were bound to one
            ' table, they would share a binding position, and picking a career in one would move
            ' the other.
            Dim xDTModifCarreras As DataTable
            With CBCarreras
                .DataSource = Nothing
                xDTCarreras = Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
                ' When the query returns no rows, DataSource is left as Nothing and the combo
                ' stays empty.
                If xDTCarreras.Rows.Count > 0 Then
                    .DataSource = xDTCarreras
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
            With CBModifCarrera
                .DataSource = Nothing
                xDTModifCarreras = Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
                If xDTModifCarreras.Rows.Count > 0 Then
                    .DataSource = xDTModifCarreras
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
                    Dim SQLCont As String = ""
                    If IdC <> 0 Then SQLCont = ""
                    .DataSource = Nothing
                    ' GROUP BY collapses duplicates, so each cohort value appears once, in
                    ' ascending order.
                    Dim xDTCohortes As DataTable = Populate("SELECT Cohorte FROM evnevia.egresados_datos GROUP BY Cohorte ORDER BY Cohorte")
                    If xDTCohortes.Rows.Count > 0 Then
                        .DataSource = xDTCohortes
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

    Private Sub BtnQuitarFiltros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuitarFiltros.Click
        Try
            QuitaFiltros()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub QuitaFiltros()
        Try
            NoJodas = True
            LimpiaCombo(CBCarreras)
            LimpiaCombo(CBCohortes)
            TxFilApYNom.Text = ""
            TxFilDocumento.Text = ""
            TxFilLegajo.Text = ""
            ' NoJodas is set back here, before ArmaEgresados, because that method sets and clears
            ' the flag itself.
            NoJodas = False
            ArmaEgresados()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub ArmaEgresados()
        Try
            NoJodas = True
            LimpiaDatos()
            IRowSelec = -1
            Dim SQLCont As String = ""
            ' Filters are checked in priority order. A file-number filter ignores every other
            ' filter, and a document filter ignores name, career and cohort. Only name, career and
            ' cohort are combined with AND. For example, name "Per" with career 3 and no cohort
            ' gives "WHERE ApyNom LIKE '%Per%' AND IdC = 3".
            If TxFilLegajo.Text <> "" Then
                SQLCont = "WHERE LegajoCarrera LIKE '%" & MySqlHelper.EscapeString(TxFilLegajo.Text) & "%'"
            Else
                If TxFilDocumento.Text <> "" Then
                    ' The document must match exactly, while the file number and name are
                    ' substring matches.
                    SQLCont = "WHERE DNI = '" & MySqlHelper.EscapeString(TxFilDocumento.Text) & "'"
                Else
                    If TxFilApYNom.Text <> "" Then SQLCont = "WHERE ApyNom LIKE '%" & MySqlHelper.EscapeString(TxFilApYNom.Text) & "%'"
                    If CBCarreras.Text <> "" AndAlso CBCarreras.SelectedValue IsNot Nothing Then
                        If SQLCont = "" Then SQLCont = "WHERE IdC = " & CBCarreras.SelectedValue & "" Else SQLCont = "" & SQLCont & " AND IdC = " & CBCarreras.SelectedValue & ""
                    End If
                    If CBCohortes.Text <> "" Then
                        ' CLng throws when the cohort text is not numeric. The exception goes to
                        ' the Catch below, which shows the message and clears NoJodas, and the
                        ' grid stays hidden.
                        If SQLCont = "" Then SQLCont = "WHERE Cohorte = " & CLng(CBCohortes.Text) & "" Else SQLCont = "" & SQLCont & " AND Cohorte = " & CLng(CBCohortes.Text) & ""
                    End If
                End If
            End If
            With DGEgresados
                ' The grid is hidden while its source is replaced and is shown again only if the
                ' query returns rows. An empty result leaves the grid hidden and the title label
                ' showing the previous count.
                .Visible = False
                .DataSource = Nothing
                .DataSource = Populate("SELECT IdEgresado, DNI, ApyNom, LegajoCarrera, Cohorte, LegajoNro FROM evnevia.egresados_datos " & SQLCont & " ORDER BY ApYNom")
                If .Rows.Count > 0 Then
                    ' The key and the numeric file number are loaded but hidden. The IdEgresado
                    ' key is still available from the grid's rows.
                    .Columns("IdEgresado").Visible = False
                    .Columns("LegajoNro").Visible = False
                    .Columns("LegajoCarrera").HeaderText = "tx_Legajo"
                    .Columns("ApyNom").HeaderText = "APELLIDO y Nombres"
                    .Columns("DNI").HeaderText = "Documento"
                    .Columns("Cohorte").HeaderText = "Cohorte"
                    .Columns("LegajoCarrera").Width = 70
                    .Columns("LegajoCarrera").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Columns("ApyNom").Width = 190
                    .Columns("DNI").Width = 70
                    .Columns("DNI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Columns("Cohorte").Width = 50
                    .Columns("Cohorte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    LBListadoTitulo.Text = "Egresados esta selección: " & CStr(.Rows.Count) & ""
                    IRowSelec = -1
                    .Visible = True
                End If
            End With
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            ' NoJodas is cleared here too, so a failed query does not leave the flag set True.
            NoJodas = False
        End Try
    End Sub

#End Region

End Class
