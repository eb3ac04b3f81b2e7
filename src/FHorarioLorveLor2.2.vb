Option Explicit On

Partial Public Class FHorarioLorveLor2
    Inherits System.Windows.Forms.Form

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()

    End Sub

    Private Sub FHorarioUnidadCarga_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' NoJodas stays True while the whole load sequence runs. It is set back to False only
            ' after every step has finished without an exception.
            NoJodas = True

            LBAnioLectivo.Text = CohorteIngreso
            ColorCarrera = Color.White
            ' These steps run in a fixed order. An exception in any step skips every step after it
            ' and goes straight to the Catch.
            TomaReferencias()
            TomaCeldas()
            ArmaCarreras()

            LimpiaMenuMaterias()
            ' The teacher menu is cleared first and then built.
            LimpiaMenuProfes()
            ArmaMenuProfes()
            LimpiaPromos()

            NoJodas = False

        Catch ex As Exception
            ' The exception is only shown and not rethrown, so the form stays open with whatever
            ' the earlier steps loaded.
            Menbox(ex.Message)
        End Try
    End Sub

    ' The Load's steps have no Try of their own: an exception goes to the Load's Catch, as it says.

    ''' <summary>
    ''' Fills the per-cell control arrays, indexed by the panel Tag 0..28, and hooks each cell's M, P and R buttons
    ''' to their handlers. PSa0 has no Tag and no cell. The four buttons get the height one line of their font needs
    ''' (Mono draws no caption in the Designer's 19 px), with a 1 px margin above and below, to fit the cell's top
    ''' row of about 25 px.
    ''' </summary>
    Private Sub TomaReferencias()
        ReDim misPanels(28), misDGs(28), misBtMate(28), misBtProfeTit(28), misBtProfeAcargo(28), misBtHs(28)
        For Each Dia As String In {"Lu", "Ma", "Mi", "Ju", "Vi", "Sa"}
            For H As Integer = 0 To 4
                Dim P As Panel = Controls.Find("P" & Dia & H, True)(0)
                If P.Tag Is Nothing Then Continue For
                Dim N As Integer = P.Tag
                misPanels(N) = P
                misDGs(N) = Controls.Find("DG" & N, True)(0)
                misBtMate(N) = Controls.Find("BMate" & Dia & H, True)(0)
                misBtProfeTit(N) = Controls.Find("BProfe" & Dia & H, True)(0)
                misBtProfeAcargo(N) = Controls.Find("BRese" & Dia & H, True)(0)
                misBtHs(N) = Controls.Find("BHs" & Dia & H, True)(0)
                For Each B As Button In {misBtMate(N), misBtProfeTit(N), misBtProfeAcargo(N), misBtHs(N)}
                    B.Margin = New Padding(B.Margin.Left, 1, B.Margin.Right, 1)
                    B.Height = 23
                Next
                AddHandler misBtMate(N).Click, AddressOf BtnMate_Click
                AddHandler misBtProfeTit(N).Click, AddressOf BtnProfeTit_Click
                AddHandler misBtProfeAcargo(N).Click, AddressOf BtnProfeAcargo_Click
            Next
        Next
    End Sub

    ''' <summary>
    ''' Day text and order (Lunes 1 .. Sábado 6), slot start time and order (PH 0, 1ra..4ta 1..4) and
    ''' hours of each cell, read from the headers (the day as the dias rows spell it) and the hours buttons.
    ''' MatePareja marks the cells whose subject is taught in pairs. Cells 0..24 are Monday..Friday,
    ''' 5 per day; cells 25..28 are Saturday slots 1..4, whose times are the "S:8 hs".."S:11 hs" labels.
    ''' </summary>
    Private Sub TomaCeldas()
        ReDim DiaTxs(28), DiaOrds(28), HoraTxs(28), HoraOrds(28), HorasQ(28), MatePareja(28)
        Dim Dias() As TextBox = {TxLunes, TxMartes, TxMiercoles, TxJueves, TxViernes, TxSabado}
        Dim Horas() As Label = {LBHoraPH, LBHora1, LBHora2, LBHora3, LBHora4}
        Dim HorasSa() As Label = {Nothing, Label3, Label5, Label7, Label8}
        For N As Integer = 0 To 28
            Dim D As Integer = If(N < 25, N \ 5, 5)
            Dim H As Integer = If(N < 25, N Mod 5, N - 24)
            DiaTxs(N) = StrConv(Dias(D).Text, VbStrConv.ProperCase)
            DiaOrds(N) = D + 1
            HoraTxs(N) = If(D < 5, Horas(H).Text, Format(Val(Mid(HorasSa(H).Text, 3)), "00") & ":00")
            HoraOrds(N) = H
            HorasQ(N) = CInt(misBtHs(N).Text)
        Next
    End Sub

    ''' <summary>
    ''' The careers of this year's load sequence, as FArmadoDeCursos lists them, with the text blanked.
    ''' </summary>
    Private Sub ArmaCarreras()
        With CBCarreras
            .DataSource = Nothing
            Dim DTCC As DataTable = Populate("SELECT secuenciacarga.IdC, carreras.DenomInter " _
                & "FROM evnevia.secuenciacarga LEFT JOIN evnevia.carreras " _
                & "ON carreras.IdC = secuenciacarga.IdC WHERE secuenciacarga.Anio = YEAR(CURDATE()) ORDER BY carreras.DenomInter")
            If DTCC.Rows.Count > 0 Then
                .DataSource = DTCC
                .ValueMember = "IdC"
                .DisplayMember = "DenomInter"
                LimpiaCombo(CBCarreras)
            End If
        End With
    End Sub

    Private Sub LimpiaMenuMaterias()
        MenuMates.Items.Clear()
    End Sub

    Private Sub LimpiaMenuProfes()
        For Each CB As ToolStripComboBox In {ToolCBTit, ToolCBPaC, ToolCBPaCPareja}
            CB.ComboBox.DataSource = Nothing
            CB.Items.Clear()
        Next
    End Sub

    ''' <summary>
    ''' The three combos sit in context menus, outside the form, so each gets the form's BindingContext
    ''' (or it shows no items) and its own view of the teachers (or all three move together).
    ''' </summary>
    Private Sub ArmaMenuProfes()
        Dim DTP As DataTable = Populate("SELECT IdP, Profesor FROM evnevia.profesores ORDER BY Profesor")
        For Each CB As ToolStripComboBox In {ToolCBTit, ToolCBPaC, ToolCBPaCPareja}
            With CB.ComboBox
                .BindingContext = Me.BindingContext
                .DataSource = New DataView(DTP)
                .ValueMember = "IdP"
                .DisplayMember = "Profesor"
            End With
        Next
    End Sub

    Private Sub LimpiaPromos()
        LBPromos.Items.Clear()
    End Sub

End Class
