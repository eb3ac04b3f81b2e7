' Lists the rows of evnevia.carreras in a grid and shows the selected career's fields in text
' boxes, which a user with PerfilNro of 39 or more can unlock and edit. ArmaCarreras binds the
' grid and loads its first row through TomaDatosCarrera, and later selection changes load the
' chosen row the same way, with IdC holding the current key throughout. While editing is on, each
' field is written straight to the table when it loses focus, and each write also clears
' DatosBasicos; BtnConvalidarDatosBasicos sets it again once all seven text boxes hold values.
' NoJodas is raised whenever code fills the controls, so the change and focus handlers do not
' write those values back. Marking a career not current also moves its students and their notes
' into the inactive tables through AInactivos.
Imports MySql.Data.MySqlClient

Public Class FCarreras
    Sub New()
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
    End Sub

    Private Sub BtnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rewrites the typed character when it equals noSimD, so SimD is what gets entered.
    ''' </summary>
    Private Sub FCarreras_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = noSimD Then
            e.KeyChar = SimD
        End If
    End Sub


    ''' <summary>
    ''' Starts with editing locked. Only profiles of 39 or more get the toggle button; every
    ''' LostFocus handler exits while that button is hidden, so lower profiles can read but never
    ''' write.
    ''' </summary>
    Private Sub FCarreras_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            Me.Icon = My.Resources.books
            Me.Text = fxInstiTx & " - " & "CARRERAS Datos básicos"
            ' Binding the grid raises SelectionChanged; with NoJodas set, that handler exits
            ' instead of loading rows mid-setup.
            NoJodas = True
            LimpiaDatos()
            Modificable(False)
            BtnModificar.Visible = False
            ' A PerfilNro of 38 keeps the button hidden and disabled; 39 or more shows it in its
            ' locked caption.
            If PerfilNro >= 39 Then
                BtnModificar.Text = "Habilitar Modificación"
                BtnModificar.Visible = True
                BtnModificar.Enabled = True
            Else
                BtnModificar.Visible = False
                BtnModificar.Enabled = False
            End If
            ' True lists every career, including those no longer current.
            ArmaCarreras(True)
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid, optionally limited to Vigente=1 rows, then makes the first row current
    ''' and loads its fields. When the query returns no rows, IdC and the text boxes keep whatever
    ''' they held before.
    ''' </summary>
    Private Sub ArmaCarreras(ByVal Todas As Boolean)
        Try
            With DGCarreras
                ' The grid stays hidden while it is rebound and only reappears when at least one
                ' row came back.
                .Visible = False
                ' Unbinding first drops the previous result's columns before the new query is
                ' bound.
                .DataSource = Nothing
                Dim xWhere As String = ""
                If Todas = False Then
                    xWhere = "WHERE Vigente=1"
                End If
                ' Code always reads the hidden IdC column, never IdCVista, so the offset only
                ' affects what is shown: IdC 7 appears as 107.
                .DataSource = Populate("SELECT IdC, (100 + IdC) AS IdCVista, CodCarrera, DenomInter FROM evnevia.carreras " & xWhere & " ORDER BY DenomInter") ' parsito lo de (100+Id) porque si da 0 no aparece en la grilla, y si es negativo no lo puedo tomar bien desde la grilla
                If .Rows.Count > 0 Then
                    .Columns("IdC").Visible = False
                    .Columns("IdCVista").HeaderText = "Id."
                    .Columns("CodCarrera").HeaderText = "Código"
                    .Columns("DenomInter").HeaderText = "Nombre Interno"
                    .Columns("IdCVista").Width = 50
                    .Columns("CodCarrera").Width = 50
                    .Columns("DenomInter").Width = 150
                    .Columns("IdCVista").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("CodCarrera").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    ' Rows come ordered by DenomInter, so row 0 is the alphabetically first
                    ' internal name, not the lowest IdC.
                    IRowSelec = 0
                    .Visible = True
                    ' Loads the first row directly instead of relying on SelectionChanged, which
                    ' is skipped while NoJodas is set during Load.
                    IdC = .Rows(IRowSelec).Cells("IdC").Value
                    TomaDatosCarrera()
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the user's row choice: takes the key from the hidden IdC cell and reloads the detail
    ''' boxes.
    ''' </summary>
    Private Sub DGCarreras_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles DGCarreras.SelectionChanged
        Try
            With DGCarreras
                If NoJodas = True Then Exit Sub
                ' CurrentRow is Nothing while the grid is empty or unbound, and reading a cell
                ' then would throw.
                If IsNothing(.CurrentRow) Then Exit Sub
                IdC = .CurrentRow.Cells("IdC").Value
                TomaDatosCarrera()
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the boxes, reads the single carreras row for IdC into the GDataSet table "EstaCarre",
    ''' and copies its columns into the controls. NoJodas stays raised throughout, so setting the
    ''' check box does not fire an update, and it is lowered on every exit path, including the
    ''' catch.
    ''' </summary>
    Private Sub TomaDatosCarrera()
        Try
            NoJodas = True
            LimpiaDatos()
            MiBool = SelectSinGridMy("EstaCarre", "SELECT CodCarrera, DenomInter, Denominacion, Titulo, AniosAca, AnioINI, AnioFIN, FonoSI, DatosBasicos, Vigente FROM evnevia.carreras WHERE IdC = " & IdC & "")
            ' When the read reports failure, the boxes stay as LimpiaDatos left them, blank with
            ' both status labels hidden.
            If MiBool = False Then
                NoJodas = False
                Exit Sub
            End If
            With GDataSet.Tables("EstaCarre").Rows(0)
                ' The two labels double as state: BtnCarreraNoVigente and BtnReVigente read their
                ' visibility to refuse a change that is already in effect.
                If .Item("Vigente") = True Then
                    LBVigente.Visible = True
                    LBNoVigente.Visible = False
                Else
                    LBVigente.Visible = False
                    LBNoVigente.Visible = True
                End If
                ' Validation is only offered while DatosBasicos is unset and the profile could
                ' edit; a later Modificable call overrides this either way.
                If .Item("DatosBasicos") = False AndAlso PerfilNro >= 39 Then
                    BtnConvalidarDatosBasicos.Enabled = True
                Else
                    BtnConvalidarDatosBasicos.Enabled = False
                End If
                ' Null columns are skipped, leaving the empty text LimpiaDatos set.
                If IsDBNull(.Item("CodCarrera")) = False Then
                    TxCodCarrera.Text = .Item("CodCarrera")
                End If
                If IsDBNull(.Item("DenomInter")) = False Then
                    TxDenominacionInterna.Text = .Item("DenomInter")
                End If
                If IsDBNull(.Item("Denominacion")) = False Then
                    TxDenominacionOficial.Text = .Item("Denominacion")
                End If
                If IsDBNull(.Item("Titulo")) = False Then
                    TxTitulo.Text = .Item("Titulo")
                End If
                ' Reset first so a career without a numeric value does not keep the previous
                ' career's count.
                AniosAca = 0
                If IsNumeric(.Item("AniosAca")) Then
                    AniosAca = .Item("AniosAca")
                    TxQAnios.Text = AniosAca
                End If
                If IsNumeric(.Item("AnioINI")) Then
                    TxAnioAcadeINI.Text = .Item("AnioINI")
                End If
                If IsNumeric(.Item("AnioFIN")) Then
                    TxAnioUltCohorte.Text = .Item("AnioFIN")
                End If
                If IsDBNull(.Item("FonoSI")) = False Then
                    ' Only a true value needs handling, since LimpiaDatos already unchecked the
                    ' box.
                    If .Item("FonoSI") = True Then
                        CHConFonoaudiologia.Checked = True
                    End If
                End If
            End With
            NoJodas = False
        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Blanks every detail control. Both callers raise NoJodas first, so unchecking
    ''' CHConFonoaudiologia here writes nothing. With both status labels hidden, neither status
    ''' button's already-in-that-state check will stop it.
    ''' </summary>
    Private Sub LimpiaDatos()
        TxCodCarrera.Text = ""
        TxDenominacionInterna.Text = ""
        TxDenominacionOficial.Text = ""
        TxTitulo.Text = ""
        TxQAnios.Text = ""
        TxAnioAcadeINI.Text = ""
        TxAnioUltCohorte.Text = ""
        CHConFonoaudiologia.Checked = False
        LBVigente.Visible = False
        LBNoVigente.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles editing. The caption itself is the state every LostFocus handler compares against
    ''' "Habilitar Modificación", so the two strings here must stay identical to those checks.
    ''' </summary>
    Private Sub BtnModificar_Click(sender As System.Object, e As System.EventArgs) Handles BtnModificar.Click
        Try
            If BtnModificar.Text = "Habilitar Modificación" Then
                Modificable(True)
                BtnModificar.Text = "Deshabilitar Modificación"
            Else
                Modificable(False)
                BtnModificar.Text = "Habilitar Modificación"
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' One flag drives both ReadOnly on the seven text boxes and Enabled on the check box and the
    ''' four action buttons. False also disables BtnConvalidarDatosBasicos even when
    ''' TomaDatosCarrera had enabled it, and True enables it even when DatosBasicos is already set.
    ''' </summary>
    Private Sub Modificable(ByVal xModificable As Boolean)
        Try
            Dim xReadOnly As Boolean = True
            Dim xEnable As Boolean = False
            If xModificable = True Then
                xReadOnly = False
                xEnable = True
            End If
            TxCodCarrera.ReadOnly = xReadOnly
            TxDenominacionInterna.ReadOnly = xReadOnly
            TxDenominacionOficial.ReadOnly = xReadOnly
            TxTitulo.ReadOnly = xReadOnly
            TxQAnios.ReadOnly = xReadOnly
            TxAnioAcadeINI.ReadOnly = xReadOnly
            TxAnioUltCohorte.ReadOnly = xReadOnly
            CHConFonoaudiologia.Enabled = xEnable
            BtnAgregarCarrera.Enabled = xEnable
            BtnCarreraNoVigente.Enabled = xEnable
            BtnReVigente.Enabled = xEnable
            BtnConvalidarDatosBasicos.Enabled = xEnable
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves through the boxes in a fixed order ending at the grid. Each move fires LostFocus
    ''' on the box just left, which is what saves that field.
    ''' </summary>
    Private Sub TxCodCarrera_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxCodCarrera.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True ' Para que no suene el pitido de la tecla enter cada vez que tipea algo y presiona INTRO
                TxDenominacionInterna.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDenominacionInterna_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxDenominacionInterna.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True ' Para que no suene el pitido de la tecla enter cada vez que tipea algo y presiona INTRO
                TxDenominacionOficial.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDenominacionOficial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxDenominacionOficial.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True ' Para que no suene el pitido de la tecla enter cada vez que tipea algo y presiona INTRO
                TxTitulo.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxTitulo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxTitulo.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True ' Para que no suene el pitido de la tecla enter cada vez que tipea algo y presiona INTRO
                TxQAnios.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxQAnios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxQAnios.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True ' Para que no suene el pitido de la tecla enter cada vez que tipea algo y presiona INTRO
                TxAnioAcadeINI.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxAnioAcadeINI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxAnioAcadeINI.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True ' Para que no suene el pitido de la tecla enter cada vez que tipea algo y presiona INTRO
                TxAnioUltCohorte.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxAnioUltCohorte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxAnioUltCohorte.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True ' Para que no suene el pitido de la tecla enter cada vez que tipea algo y presiona INTRO
                ' Sending focus to the grid makes the last box lose focus, which saves AnioFIN.
                DGCarreras.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the code for the current career when the box loses focus, but only while editing is
    ''' unlocked, a career is selected and no code-driven fill is under way.
    ''' </summary>
    Private Sub TxCodCarrera_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxCodCarrera.LostFocus
        Try
            If NoJodas = True Then Exit Sub
            If IdC = 0 Then Exit Sub
            If BtnModificar.Visible = False Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            ' No comparison with the old value is made, so leaving the box while editing is on
            ' always rewrites it and clears DatosBasicos, even if nothing was typed.
            MiBool = UpWGral("evnevia.carreras", "CodCarrera = '" & MySqlHelper.EscapeString(TxCodCarrera.Text) & "', DatosBasicos = 0", "WHERE IdC = " & IdC & "")
            ' Any edit makes the career need validation again, so the button is made available.
            BtnConvalidarDatosBasicos.Enabled = True
            With DGCarreras
                ' The row is found by its hidden IdC rather than by position, since the grid's
                ' order follows DenomInter. Patching the cell shows the new code without
                ' re-querying the table.
                For r As Long = 0 To .Rows.Count - 1
                    If .Rows(r).Cells("IdC").Value = IdC Then
                        .Rows(r).Cells("CodCarrera").Value = TxCodCarrera.Text
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same save pattern as the code box, also patching the matching grid cell. The official name
    ''' and title below are not grid columns, so their handlers skip that step.
    ''' </summary>
    Private Sub TxDenominacionInterna_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxDenominacionInterna.LostFocus
        Try
            If NoJodas = True Then Exit Sub
            If BtnModificar.Visible = False Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            MiBool = UpWGral("evnevia.carreras", "DenomInter = '" & MySqlHelper.EscapeString(TxDenominacionInterna.Text) & "',DatosBasicos=0", "WHERE IdC = " & IdC & "")
            BtnConvalidarDatosBasicos.Enabled = True
            With DGCarreras
                For r As Long = 0 To .Rows.Count - 1
                    If .Rows(r).Cells("IdC").Value = IdC Then
                        .Rows(r).Cells("DenomInter").Value = TxDenominacionInterna.Text
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxDenominacionOficial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxDenominacionOficial.LostFocus
        Try
            If NoJodas = True Then Exit Sub
            If BtnModificar.Visible = False Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            MiBool = UpWGral("evnevia.carreras", "Denominacion = '" & MySqlHelper.EscapeString(TxDenominacionOficial.Text) & "',DatosBasicos=0", "WHERE IdC = " & IdC & "")
            BtnConvalidarDatosBasicos.Enabled = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTitulo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTitulo.LostFocus
        Try
            If NoJodas = True Then Exit Sub
            If BtnModificar.Visible = False Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            MiBool = UpWGral("evnevia.carreras", "Titulo = '" & MySqlHelper.EscapeString(TxTitulo.Text) & "',DatosBasicos=0", "WHERE IdC = " & IdC & "")
            BtnConvalidarDatosBasicos.Enabled = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Empty text exits without a message; other non-numeric text calls NoNum. Nothing is written
    ''' in either case, nor when the range check fails, so the table keeps its previous value while
    ''' the box shows the rejected text.
    ''' </summary>
    Private Sub TxQAnios_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxQAnios.LostFocus
        Try
            If NoJodas = True Then Exit Sub
            If BtnModificar.Visible = False Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            If IsNumeric(TxQAnios.Text) = False Then
                If TxQAnios.Text <> "" Then NoNum()
                Exit Sub
            End If
            ' Inclusive range: "0" and "5" are refused, "1" through "4" are saved.
            If CLng(TxQAnios.Text) > 4 Or CLng(TxQAnios.Text) < 1 Then ' 1 y 2 anuales, 3 trimestres, 4 son las cohortes
                Menbox("Cantidad de años fuera de rango (1-4).")
                Exit Sub
            End If
            MiBool = UpWGral("evnevia.carreras", "AniosAca = " & CInt(TxQAnios.Text) & ",DatosBasicos=0", "WHERE IdC = " & IdC & "")
            BtnConvalidarDatosBasicos.Enabled = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The upper bound follows the machine's current year, so the accepted range widens each year;
    ''' "1993" is always refused.
    ''' </summary>
    Private Sub TxAnioAcadeINI_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxAnioAcadeINI.LostFocus
        Try
            If NoJodas = True Then Exit Sub
            If BtnModificar.Visible = False Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            If IsNumeric(TxAnioAcadeINI.Text) = False Then
                If TxAnioAcadeINI.Text <> "" Then NoNum()
                Exit Sub
            End If
            ' Also refuses a year later than the current one, so a first cohort cannot be entered
            ' ahead of time.
            If CLng(TxAnioAcadeINI.Text) > Year(Today) Or CLng(TxAnioAcadeINI.Text) < 1994 Then
                Menbox("Año fuera de rango (1994-" & Year(Today) & ").")
                Exit Sub
            End If
            MiBool = UpWGral("evnevia.carreras", "AnioINI = " & CLng(TxAnioAcadeINI.Text) & ",DatosBasicos=0", "WHERE IdC = " & IdC & "")
            BtnConvalidarDatosBasicos.Enabled = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' AnioFIN accepts 1990 to 2100, and also any value of 0 or less, which bypasses the message
    ''' and is saved.
    ''' </summary>
    Private Sub TxAnioUltCohorte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxAnioUltCohorte.LostFocus
        Try
            If NoJodas = True Then Exit Sub
            If BtnModificar.Visible = False Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            If IsNumeric(TxAnioUltCohorte.Text) = False Then
                If TxAnioUltCohorte.Text <> "" Then NoNum()
                Exit Sub
            End If
            If CLng(TxAnioUltCohorte.Text) > 2100 Or CLng(TxAnioUltCohorte.Text) < 1990 Then
                ' Worked cases: "1985" is out of range and positive, so it is refused; "0" or "-3"
                ' are out of range but not positive, so they fall through and are stored. A value
                ' too large for CInt, such as "3000000000", throws here and only the error message
                ' is shown.
                If CInt(TxAnioUltCohorte.Text) > 0 Then
                    Menbox("Año fuera de rango (1990-2100).")
                    Exit Sub
                End If
            End If
            MiBool = UpWGral("evnevia.carreras", "AnioFIN = " & CLng(TxAnioUltCohorte.Text) & ",DatosBasicos=0", "WHERE IdC = " & IdC & "")
            BtnConvalidarDatosBasicos.Enabled = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the check box as soon as it changes. Unlike the text boxes, a locked state is reported
    ''' to the user instead of being skipped silently.
    ''' </summary>
    Private Sub CHConFonoaudiologia_CheckedChanged(sender As Object, e As System.EventArgs) Handles CHConFonoaudiologia.CheckedChanged
        Try
            If NoJodas = True Then Exit Sub
            If IdC = 0 Then Exit Sub
            If BtnModificar.Visible = False Or BtnModificar.Text = "Habilitar Modificación" Then
                Menbox("Modificación NO habilitada. NO se registrará.")
                Exit Sub
            End If
            ' Checked is concatenated as the text True or False, which MySQL reads as 1 or 0.
            MiBool = UpWGral("evnevia.carreras", "FonoSI= " & CHConFonoaudiologia.Checked & ",DatosBasicos=0", "WHERE IdC = " & IdC & "")
            BtnConvalidarDatosBasicos.Enabled = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Asks for an internal name and builds a unique code from its first three characters,
    ''' upper-cased, adding 2, 3 and so on until no carreras row has that code. For example, if
    ''' "ENF" and "ENF2" exist, the new code is "ENF3". The new row is current, starts in the
    ''' current year, has FonoSI off and leaves DatosBasicos unset. Blank input, or cancelling the
    ''' prompt, adds nothing.
    ''' </summary>
    Private Sub BtnAgregarCarrera_Click(sender As System.Object, e As System.EventArgs) Handles BtnAgregarCarrera.Click
        Try
            MiStr = ""
            MiStr = InputBox("Ingrese una Denominación Interna (máx. 20 caracteres) para la nueva carrera.", "Nueva Carrera")
            If MiStr = "" Then
                Exit Sub
            End If
            CodCarrera = ""
            ' Names shorter than three characters give a shorter prefix, so "TS" yields "TS".
            MiBox = Microsoft.VisualBasic.Left(MiStr, 3)
            K = 2 ' porque le voy agregando un número después de las 3 letras. Empiezo con 2 porque si el primero está ocupado el otro probablemente sea 2, para ahorrarme una selección
            ' Codes are compared upper-cased, and the sentinel string "Nulo" is what
            ' SelectValorMy's result is tested against to mean no matching row.
            If SelectValorMy("exis", "SELECT IdC FROM evnevia.carreras WHERE CodCarrera = '" & MySqlHelper.EscapeString(UCase(MiBox)) & "'") <> "Nulo" Then
                Do While SelectValorMy("exis", "SELECT IdC FROM evnevia.carreras WHERE CodCarrera = '" & MySqlHelper.EscapeString(UCase(MiBox & "" & K & "")) & "'") <> "Nulo"
                    K += 1
                Loop
                CodCarrera = UCase(MiBox & "" & K & "")
            Else
                CodCarrera = UCase(MiBox)
            End If
            ' The new IdC is the table's current maximum plus one.
            InsGral("evnevia.carreras", "IdC,CodCarrera,DenomInter, AnioINI, FonoSI,Vigente", "" & MiMax("evnevia.carreras", "IdC") + 1 & ", '" & MySqlHelper.EscapeString(CodCarrera) & "','" & MySqlHelper.EscapeString(MiStr) & "'," & Year(Today) & ",0,1")
            ' Reloads all careers and makes the first row current, which is not necessarily the
            ' one just added.
            ArmaCarreras(True)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    
    ''' <summary>
    ''' Shows every career, current or not.
    ''' </summary>
    Private Sub LBCarrerasTodas_Click(sender As System.Object, e As System.EventArgs) Handles LBCarrerasTodas.Click
        Try
            ArmaCarreras(True)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows only careers with Vigente=1.
    ''' </summary>
    Private Sub LBCarrerasVigentes_Click(sender As System.Object, e As System.EventArgs) Handles LBCarrerasVigentes.Click
        Try
            ArmaCarreras(False)
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the selected career as not current and moves its students out. A career with no
    ''' students skips the confirmation; with students, anything but Yes cancels before any change.
    ''' </summary>
    Private Sub BtnCarreraNoVigente_Click(sender As System.Object, e As System.EventArgs) Handles BtnCarreraNoVigente.Click
        Try
            If IdC = 0 Then
                Menbox("Seleccione Carrera, por favor")
                Exit Sub
            End If
            If LBNoVigente.Visible = True Then
                Menbox("La carrera ya es NO vigente. Se cancela la operación")
                Exit Sub
            End If
            ' K holds the count of alumnos rows for this career only until AInactivos reuses it as
            ' its own counter.
            K = CuantosMy("evnevia.alumnos", "IdAlum", "WHERE IdC=" & IdC & "")
            If K > 0 Then
                If MsgBox("En la Carrera " & TxDenominacionInterna.Text & " registra " & K & " alumnos/as activos/as. Si continúa se volcarán al histórico de alumnos." & vbCr & "¿Desea continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "ADVERTENCIA") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
            ' The flag is written before the migration, so a migration that stops partway still
            ' leaves the career not current.
            MiBool = UpWGral("evnevia.carreras", "Vigente=0,DatosBasicos=0", "WHERE IdC=" & IdC & "")
            AInactivos(IdC)
            ' Reloading shows the not-current label, so a second press is refused by the check
            ' above.
            TomaDatosCarrera()
            BtnConvalidarDatosBasicos.Enabled = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' For each student in xIdC, copies their notas rows and then their alumnos row using INSERT
    ''' ... SELECT, then deletes both from notas and alumnos.
    ''' </summary>
    Private Sub AInactivos(ByVal xIdC As Long)
        Try
            ' IdC 0 means no career was selected, so nothing is moved.
            If xIdC = 0 Then Exit Sub
            Cursor = Cursors.WaitCursor
            ' The LegajoNro list is taken once up front, and each student is then handled on their
            ' own by LegajoNro.
            MiBool = SelectSinGridMy("alumquedan", "SELECT LegajoNro FROM evnevia.alumnos WHERE IdC = " & xIdC & "")
            K = 0
            If MiBool = True Then
                For Each uRow As DataRow In GDataSet.Tables("alumquedan").Rows
                    MiBool = MandaCommand("InsNotasInac", "INSERT INTO evnevia.inactivos_notas (LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant) " & _
                     " SELECT LegajoNro,IdC,IdM,QMReq,QMReqAprob,QMReqCAprob,AnioCursada,Cuatri1,Cuatri1Aprob,Cuatri2,Cuatri2Aprob,CursadaAprobada,CursadaVencida,CursadaAprobDefi,FinalNota,FinalFecha,FinalLibro,FinalFolio,AprobadoPor,AprobadoPorNota,Situacion,NotaDefinitiva,Division,IdMant FROM evnevia.notas WHERE LegajoNro = " & uRow("LegajoNro") & "")
                    ' The student's data is copied only after their notes were copied. If either
                    ' insert fails, the loop stops at that student, whose copied notes are taken out again.
                    If MiBool Then
                        MiBool = MandaCommand("InsInactivos", "INSERT INTO evnevia.inactivos_datos (IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac,Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios,Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe) " & _
                        " SELECT IdC,LegajoNro,IdLegajo,LegajoCarrera,Cohorte,ApyNom,DNI,Email,Foto,Nacimiento,NacFecha,Edad,Nacionalidad,LugarNac,Domicilio, CodPostal, Localidad, Celular, Telefono, TituloMedia, TituloMediaEsc, TituloMediaJur, TituloMediaAnio, OtrosEstudios,Ocupacion, LugarOcupacion, HsSemanales, Hijos, Egresado, FechaEgreso, Libro, Folio, TelUrgencias, ApyNomAnterior, ObraSocial,MatrizLF, MigradoDe FROM evnevia.alumnos WHERE LegajoNro = " & uRow("LegajoNro") & "")
                        If MiBool Then
                            ' The deletes' results are not checked before the counter moves on, so
                            ' K counts students whose both copies succeeded.
                            MiBool = EliW("evnevia.notas", "WHERE LegajoNro = " & uRow("LegajoNro") & "")
                            MiBool = EliW("evnevia.alumnos", "WHERE LegajoNro = " & uRow("LegajoNro") & "")
                            K += 1
                        Else
                            ' Deleting by LegajoNro removes every inactivos_notas row for that
                            ' number, including any stored there earlier.
                            MiBool = EliW("evnevia.inactivos_notas", "WHERE LegajoNro = " & uRow("LegajoNro") & "")
                            Exit For
                        End If
                    Else
                        Exit For
                    End If
                Next
                ' Shown even after an early stop, with K counting only fully moved students:
                ' stopping at the third of five reports 2. No message appears when the student
                ' list could not be read.
                Menbox("Se completó la migración de " & K & " alumnos a la base de inactivos. Para acceder a la información entrar por Alumnos Inactivos.")
            End If
            ' The wait cursor is restored on both the normal and the error path.
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the career current again. Only the flag changes; students moved by AInactivos stay in
    ''' the inactive tables, as the message tells the user.
    ''' </summary>
    Private Sub BtnReVigente_Click(sender As System.Object, e As System.EventArgs) Handles BtnReVigente.Click
        Try
            If IdC = 0 Then
                Menbox("Seleccione Carrera, por favor")
                Exit Sub
            End If
            If LBVigente.Visible = True Then
                Menbox("La carrera ya está VIGENTE. Se cancela la operación")
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            ' Reopening also clears DatosBasicos, so the career needs validating again.
            MiBool = UpWGral("evnevia.carreras", "Vigente=1,DatosBasicos=0", "WHERE IdC=" & IdC & "")
            Menbox("La Carrera ya se ha vuelto a declarar VIGENTE. Para reinsertar a los alumnos que permanecen entre por Alumnos Inactivos y reinsértelos uno a uno.")
            TomaDatosCarrera()
            BtnConvalidarDatosBasicos.Enabled = True
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the career: each of the seven text boxes must be filled, and the three number
    ''' boxes must hold numeric text. Then DatosBasicos is set, recording the user and the date with
    ''' QuitaHora applied to today. The checks read the boxes, not the table, so they assume the
    ''' boxes were saved on focus loss. The button stays enabled until TomaDatosCarrera runs again.
    ''' </summary>
    Private Sub BtnConvalidarDatosBasicos_Click(sender As System.Object, e As System.EventArgs) Handles BtnConvalidarDatosBasicos.Click
        Try
            If IdC = 0 Then
                Menbox("Seleccione Carrera, por favor")
                Exit Sub
            End If
            If TxCodCarrera.Text = "" Then
                Menbox("Indique el código de carrera, por favor")
                Exit Sub
            End If
            If TxDenominacionInterna.Text = "" Then
                Menbox("Indique la denominación interna, por favor")
                Exit Sub
            End If
            If TxDenominacionOficial.Text = "" Then
                Menbox("Indique la Denominación Oficial, por favor")
                Exit Sub
            End If
            If TxTitulo.Text = "" Then
                Menbox("Indique el título, por favor")
                Exit Sub
            End If
            If IsNumeric(TxQAnios.Text) = False Then
                Menbox("Indique la cantidad de AÑOS académicos, por favor")
                Exit Sub
            End If
            If IsNumeric(TxAnioAcadeINI.Text) = False Then
                Menbox("Indique el año de ingreso de la primera cohorte, por favor")
                Exit Sub
            End If
            If IsNumeric(TxAnioUltCohorte.Text) = False Then
                Menbox("Indique el año de ingreso de la última cohorte, por favor.")
                Exit Sub

            End If
            ' Only a successful update produces the confirmation; a failure gives no message here.
            MiBool = UpWGral("evnevia.carreras", "DatosBasicos=1,Usuario='" & MySqlHelper.EscapeString(UserCompleto) & "',Fecha='" & QuitaHora(Today) & "'", "WHERE IdC=" & IdC & "")
            If MiBool Then
                Menbox("Carrera convalidada. Para ver las consecuencias de esta decisión y cómo proseguir abra 'Secuencia de Configuración'")
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the configuration-sequence form, first downloading SecuConfi.rtf into MiUbi when it is
    ''' not already there. The download uses the user name and password from My.Settings, no
    ''' progress dialog, a 30000 ms timeout and overwrite set. A present file is never downloaded
    ''' again, so a newer copy only arrives after the local one is deleted.
    ''' </summary>
    Private Sub BtnVerSecuencia_Click(sender As System.Object, e As System.EventArgs) Handles BtnVerSecuencia.Click
        Try
            Dim ArchiExist As Boolean = System.IO.File.Exists("" & MiUbi & "SecuConfi.rtf")
            If ArchiExist = False Then
                My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "SecuConfi.rtf", "" & MiUbi & "SecuConfi.rtf", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If
            ' When the download throws, execution jumps to the catch and the form is not shown.
            FSecuenciaDeConfiguracion.Show()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
End Class
