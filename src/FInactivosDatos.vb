' Shows inactive students from evnevia.inactivos_datos in a grid that can be filtered by file
' number, document, name, career and cohort. On load, the career and cohort combo boxes are filled
' from the database, and then QuitaFiltros clears every filter and calls ArmaInactivos, which
' builds a WHERE clause from the filter controls and rebinds DGAlumnos. The shared NoJodas flag is
' set while controls are being filled or cleared. The combo SelectedIndexChanged handlers check it
' and do nothing while it is set, so programmatic changes do not trigger repeated queries. Only
' the combo changes and Enter in the name or document boxes re-run the query.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms

Partial Public Class FInactivosDatos
    Inherits FormNoValidaAlCerrar

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "GRAL"

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub FInactivos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The substitution runs at form level, so it applies to whatever control has focus rather
        ' than to one text box.
        If e.KeyChar = noSimD Then e.KeyChar = SimD
    End Sub

    Private Sub FInactivos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.books
            ' The guard stays on through the combo binding below, because binding raises
            ' SelectedIndexChanged. QuitaFiltros turns it off itself before it queries.
            NoJodas = True
            Me.Text = "" & fxInstiTx & " Datos de Alumnos"

            LimpiaDatos()

            ArmaFilCarreras()
            ArmaFilCohortes()

            Call QuitaFiltros()

            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' TxCodCarrera is read-only in both modes. Every other data box follows the flag, and
    ''' CBModifCarrera is enabled only when editing is allowed.
    ''' </summary>
    Private Sub Modificable(ByVal xModificable As Boolean)
        TxCodCarrera.ReadOnly = True

        Dim xNoModificable As Boolean = True
        If xModificable Then xNoModificable = False
        Dim xn As Boolean = xNoModificable

        If xn Then CBModifCarrera.Enabled = False Else CBModifCarrera.Enabled = True
        TxApellidoyNombres.ReadOnly = xNoModificable
        TxEmail.ReadOnly = xNoModificable
        TxCohorte.ReadOnly = xNoModificable
        TxFechaNacimiento.ReadOnly = xNoModificable
        TxNroDocumento.ReadOnly = xNoModificable
        TxNacionalidad.ReadOnly = xNoModificable
        TxLugarDeNacimiento.ReadOnly = xNoModificable
        TxDomicilio.ReadOnly = xNoModificable
        TxLocalidad.ReadOnly = xNoModificable
        TxCelular.ReadOnly = xNoModificable
        TxTelefonoLinea.ReadOnly = xNoModificable
        TxTituloEnsMedia.ReadOnly = xNoModificable
        TxEscEnsMedia.ReadOnly = xNoModificable
        TxPciaEnsMedia.ReadOnly = xNoModificable
        TxAnioEnsMedia.ReadOnly = xNoModificable
        TxOtrosEstudios.ReadOnly = xNoModificable
        TxOcupacion.ReadOnly = xNoModificable
        TxLugarOcupacion.ReadOnly = xNoModificable
        TxHsSemanales.ReadOnly = xNoModificable
        TxHijos.ReadOnly = xNoModificable

    End Sub

#End Region

#Region "FILTROS"
    Private Sub ArmaFilCarreras()

        Try

            Dim oCBox As ComboBox
            Dim oDTab As DataTable
            Dim oDTab1 As DataTable

            oCBox = CBCarreras
            oCBox.DataSource = Nothing
            ' Career names longer than the box are readable because the drop-down width is doubled
            ' below.
            oDTab = Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
            If oDTab.Rows.Count > 0 Then
                With oCBox
                    .DataSource = oDTab
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    ' Assigning a DataSource selects the first row by default, so the combo is
                    ' cleared right after binding and starts with no career chosen.
                    LimpiaCombo(oCBox)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End With
            End If

            oCBox = CBModifCarrera
            oCBox.DataSource = Nothing
            ' CBModifCarrera gets its own DataTable instead of sharing oDTab. Two combos bound to
            ' the same table share one position through the form's BindingContext, so changing one
            ' would move the other.
            oDTab1 = Populate("SELECT IdC, DenomInter FROM evnevia.carreras ORDER BY DenomInter")
            If oDTab1.Rows.Count > 0 Then
                With oCBox
                    .DataSource = oDTab1
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(oCBox)
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End With
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub ArmaFilCohortes()

        Try

            Try

                Dim oCbox As ComboBox = CBCohortes
                Dim xWHERE As String = ""
                If IdC <> 0 Then xWHERE = ""

                oCbox.DataSource = Nothing
                ' GROUP BY turns the cohort column into a distinct, sorted list of only those
                ' cohorts present among inactive students.
                Dim oDTab As DataTable = Populate("SELECT Cohorte FROM evnevia.inactivos_datos GROUP BY Cohorte ORDER BY Cohorte")
                If oDTab.Rows.Count > 0 Then
                    With oCbox
                        .DataSource = oDTab
                        .ValueMember = "Cohorte"
                        .DisplayMember = "Cohorte"
                        LimpiaCombo(oCbox)
                        .SelectedText = ""
                    End With
                End If

            Catch ex As Exception
                Menbox(ex.Message)
            End Try

        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub
    Private Sub BtnQuitarFiltros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuitarFiltros.Click
        Try
            Call QuitaFiltros()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The boxes and combos are cleared under the guard so that their change events do not query on
    ''' each step. The single ArmaInactivos call afterwards then runs with no filters and lists
    ''' every row.
    ''' </summary>
    Private Sub QuitaFiltros()
        Try
            NoJodas = True
            LimpiaCombo(CBCarreras)
            LimpiaCombo(CBCohortes)
            TxFilApYNom.Text = ""
            TxFilDocumento.Text = ""
            TxFilLegajo.Text = ""
            NoJodas = False
            Call ArmaInactivos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Filters have a fixed precedence. A non-empty file-number box wins alone as a substring LIKE.
    ''' Otherwise a non-empty document box wins as an exact DNI match. Only when both are empty are
    ''' name, career and cohort combined with AND. For example, name "Per", career 3 and cohort 2019
    ''' give WHERE ApyNom LIKE '%Per%' AND IdC = 3 AND Cohorte = 2019.
    ''' </summary>
    Private Sub ArmaInactivos()
        Try
            NoJodas = True

            LimpiaDatos()
            ' -1 marks no grid row as selected, since the grid is about to be rebound.
            IRowSelec = -1

            Dim xWHERE As String = ""

            If TxFilLegajo.Text <> "" Then
                xWHERE = "WHERE LegajoCarrera LIKE '%" & MySqlHelper.EscapeString(TxFilLegajo.Text) & "%'"
            ElseIf TxFilDocumento.Text <> "" Then
                xWHERE = "WHERE DNI = '" & MySqlHelper.EscapeString(TxFilDocumento.Text) & "'"
            Else
                If TxFilApYNom.Text <> "" Then xWHERE = "WHERE ApyNom LIKE '%" & MySqlHelper.EscapeString(TxFilApYNom.Text) & "%'"
                ' A career counts only when the combo shows text and also has a bound value, so
                ' text typed into the box that matches no item adds no condition.
                If CBCarreras.Text <> "" AndAlso CBCarreras.SelectedValue IsNot Nothing Then
                    If xWHERE = "" Then
                        xWHERE = "WHERE IdC = " & CBCarreras.SelectedValue & ""
                    Else
                        xWHERE = "" & xWHERE & " AND IdC = " & CBCarreras.SelectedValue & ""
                    End If
                End If
                If CBCohortes.Text <> "" Then
                    If xWHERE = "" Then
                        ' CLng throws on non-numeric cohort text. The exception is caught below,
                        ' where the message is shown and the guard is released.
                        xWHERE = "WHERE Cohorte = " & CLng(CBCohortes.Text) & ""
                    Else
                        xWHERE = "" & xWHERE & " AND Cohorte = " & CLng(CBCohortes.Text) & ""
                    End If
                End If
            End If

            With DGAlumnos
                ' The grid stays hidden while its columns are rebound and restyled. If the query
                ' returns no rows, it stays hidden and the title label keeps its previous count.
                .Visible = False
                .DataSource = Nothing
                .DataSource = Populate("SELECT IdAlum, DNI, ApyNom, LegajoCarrera, Cohorte, LegajoNro FROM evnevia.inactivos_datos " & xWHERE & " ORDER BY ApYNom")
                If .Rows.Count > 0 Then
                    .Columns("IdAlum").Visible = False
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

                    LBListadoTitulo.Text = "Alumnos esta selección: " & .Rows.Count & ""
                    IRowSelec = -1
                    .Visible = True
                End If
            End With

            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
            ' Resetting the guard here keeps one failed query from leaving the combo handlers
            ' permanently disabled.
            NoJodas = False
        End Try
    End Sub
    Private Sub CBCarreras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedIndexChanged
        Try
            ' While the guard is set, the selection change comes from code filling or clearing the
            ' combo, not from the user.
            If NoJodas Then Exit Sub

            Call ArmaInactivos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub CBCohortes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCohortes.SelectedIndexChanged
        Try
            If NoJodas Then Exit Sub

            Call ArmaInactivos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFilApYNom_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFilApYNom.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Suppressing the key keeps Enter out of the text box, so it only runs the search.
                e.SuppressKeyPress = True
                Call ArmaInactivos()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFilDocumento_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFilDocumento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Call ArmaInactivos()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

#End Region

End Class
