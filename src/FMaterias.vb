Imports System.ComponentModel
Imports MySql.Data.Types
Public Class FMaterias
    ''' <summary>
    ''' Any key the form handles whose character equals noSimD is replaced by SimD before it goes
    ''' on, so the focused control receives SimD instead.
    ''' </summary>
    Private Sub FMaterias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = noSimD Then e.KeyChar = SimD
    End Sub

    ''' <summary>
    ''' NoJodas stays True for the whole setup so that binding CBCarreras and clearing the editors
    ''' do not run the selection handlers. It is set back to False only at the end.
    ''' </summary>
    Private Sub FMaterias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Icon = My.Resources.books
            NoJodas = True
            With TableLayoutPanel1
                ' Row 5 holds the progress area. It stays at height 0 except while
                ' ReprocesaLegajos runs, which sets it to 30 and then back to 0.
                .RowStyles(5).Height = 0 'No se muestra
            End With
            LimpiaDatos()
            ' The form opens read-only. BtnModificar is shown only when PerfilNro is 40 or more.
            ' Every edit handler exits while that button is hidden, so lower profiles cannot
            ' write.
            Modificable(False)
            BtnModificar.Visible = False
            If PerfilNro >= 40 Then
                BtnModificar.Text = "Habilitar Modificación"
                BtnModificar.Visible = True
            End If
            LBSituacion.Text = ""
            ArmaFilCarreras()
            NoJodas = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Escapes text for SQL literals by doubling backslashes and single quotes, e.g. a\b'c becomes
    ''' a\\b''c. Nothing comes back as Nothing, so the callers' string concatenation still works.
    ''' </summary>
    Private Function TextoSQL(ByVal xTexto As String) As String
        If xTexto Is Nothing Then Return xTexto
        Return xTexto.Replace("\", "\\").Replace("'", "''")
    End Function
    'Carreras----------------------------------------------------
    Private Sub ArmaFilCarreras()
        Try
            ' Lists only careers with Vigente=1 and DatosBasicos=1, the same rule Label10_Click
            ' explains to the user. The combo is unbound first, so an empty result leaves it with
            ' no list at all.
            With CBCarreras
                .DataSource = Nothing
                Dim xDT As DataTable = Populate("SELECT IdC, DenomInter FROM evnevia.carreras WHERE Vigente=1 AND DatosBasicos=1 ORDER BY DenomInter")
                If xDT.Rows.Count > 0 Then
                    .DataSource = xDT
                    .ValueMember = "IdC"
                    .DisplayMember = "DenomInter"
                    LimpiaCombo(CBCarreras)
                    ' The text is cleared so no career looks chosen. The user's first pick then
                    ' raises CBCarreras_SelectedValueChanged, which loads everything else.
                    .Text = ""
                    ' The drop-down opens at twice the combo width, e.g. 200 px becomes 400 px, so
                    ' long career names fit.
                    .DropDownWidth = .Width * 2
                    .SelectedText = ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    'Vuelvo modificable o no la página'
    Private Sub Modificable(ByVal xModificable As Boolean)
        ' xBol is the inverse of the argument: True means read-only. One flag then drives both the
        ' Enabled settings and the ReadOnly settings below.
        Dim xBol As Boolean = True 'Es solo lectura
        If xModificable Then xBol = False ' xModificable=True puedo modificar por lo que xBol = False No Solo Lectura
        If xBol Then 'Solo Lectura
            BtnAgregarMateria.Enabled = False
            BtnEliminarMateria.Enabled = False
            BtnConfirmarAgregado.Enabled = False
            BtnEliminarMatRequisito.Enabled = False
            BtnReprocesarLegajosActivos.Enabled = False
            BtnSubir.Enabled = False
            BtnBajar.Enabled = False
            RBAnual.Enabled = False
            RBCuatrimestral.Enabled = False
            CHMateriaXGRUPOS.Enabled = False
            CHParejaPedagogica.Enabled = False
        Else 'Puede Modificar
            BtnAgregarMateria.Enabled = True
            BtnEliminarMateria.Enabled = True
            BtnConfirmarAgregado.Enabled = True
            BtnEliminarMatRequisito.Enabled = True
            BtnReprocesarLegajosActivos.Enabled = True
            BtnSubir.Enabled = True
            BtnBajar.Enabled = True
            RBAnual.Enabled = True
            RBCuatrimestral.Enabled = True
            CHMateriaXGRUPOS.Enabled = True
            CHParejaPedagogica.Enabled = True
        End If
        TxAnioAca.ReadOnly = xBol
        TxMateria.ReadOnly = xBol
        TxDenomInt.ReadOnly = xBol
    End Sub
    Private Sub BtnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModificar.Click
        Try
            ' The caption is the only record of edit mode. Every Validated and CheckedChanged
            ' handler compares it with "Habilitar Modificación" before writing, so any caption
            ' change must be made in all those checks as well.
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
    Private Sub CBCarreras_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedValueChanged
        Try
            ' Skips changes made while the combo is rebound or cleared in code. Only a user pick
            ' reloads the career.
            If NoJodas Then Exit Sub
            With CBCarreras
                ' PoneDatosCarrera has to run before ArmaMaterias and ArmaAgregarRequisito. It
                ' loads AniosAca, which filters the requirement list and decides later whether
                ' DGImpactaEn is filled.
                IdC = .SelectedValue
                LBCarrera.Text = .Text
                PoneDatosCarrera()
                ArmaMaterias()
                ArmaAgregarRequisito()
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub PoneDatosCarrera()
        Try
            ' QMaterias is kept here and after adds and deletes. BtnBajar_Click compares it with
            ' OrdMatriz.
            QMaterias = CuantosMy("evnevia.materias", "IdM", "WHERE IdC=" & IdC & "")
            LBQMaterias.Text = "" & QMaterias & " materias"
            MiBool = SelectSinGridMy("xMat", "SELECT CodCarrera,EstructuraCurricular,Usuario,Fecha,AniosAca FROM evnevia.carreras WHERE IdC = " & IdC & "")
            ' Reads row 0 of the career query. If IdC matches no row, indexing throws, Menbox
            ' shows the message, and CodCarrera and AniosAca keep their previous values.
            With GDataSet.Tables("xMat").Rows(0)
                CodCarrera = .Item("CodCarrera")
                AniosAca = .Item("AniosAca")
                LBSituacion.Text = "Estructura NO Convalidada"
                ' A null EstructuraCurricular counts as not convalidated. Only a true value shows
                ' the user and date, with the date formatted through FechaMyAFecha.
                If Not IsDBNull(.Item("EstructuraCurricular")) AndAlso .Item("EstructuraCurricular") = True Then
                    LBSituacion.Text = "Estructura Convalidada por " & .Item("Usuario") & " el " & FechaMyAFecha(.Item("Fecha")) & ""
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ArmaMaterias()
        Try
            With DGMaterias
                ' The grid is hidden while it is rebound. It becomes visible again only when the
                ' career has at least one subject.
                .Visible = False
                .DataSource = Nothing
                ' The sort by AnioAca, then Ordenador, then Nombre groups rows by year. The
                ' colouring loop below depends on that, because it changes colour only when the
                ' year changes between neighbouring rows.
                .DataSource = Populate("SELECT IdCIdM, IdM, IdC, AnioAca, Nombre, Ordenador, DenomInt, Cuatrimestral, MateXGrupos, ParejaPedagogica, Promocional, ContraTurno, Grupos FROM evnevia.materias WHERE IdC = " & IdC & " ORDER BY AnioAca, Ordenador, Nombre")
                ' The editors are cleared before the first row is loaded. For a career with no
                ' subjects they stay empty and IdM stays 0.
                LimpiaDatos()
                If .Rows.Count > 0 Then
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .RowHeadersVisible = False
                    .ReadOnly = True
                    .Columns("IdCIdM").Visible = False
                    .Columns("IdM").Visible = False
                    .Columns("IdC").Visible = False
                    .Columns("DenomInt").Visible = False
                    .Columns("Cuatrimestral").Visible = False
                    .Columns("MateXGrupos").Visible = False
                    .Columns("ParejaPedagogica").Visible = False
                    .Columns("Promocional").Visible = False
                    .Columns("Grupos").Visible = False
                    .Columns("ContraTurno").Visible = False
                    .Columns("AnioAca").HeaderText = "Año"
                    .Columns("AnioAca").Width = 40
                    .Columns("Nombre").HeaderText = "Materia"
                    .Columns("Nombre").Width = 250
                    .Columns("Ordenador").HeaderText = "Oº Matriz"
                    .Columns("Ordenador").Width = 50
                    .Columns("AnioAca").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Ordenador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Bands alternate on each change of year. miAnio starts at 0 and miCol starts
                    ' at grey, so a first row of year 1 flips to white. Years 1, 2 and 3 then show
                    ' white, grey and white.
                    Dim miAnio As Integer = 0
                    Dim miColB As Color = Color.White
                    Dim miColG As Color = Color.LightGray
                    Dim miCol As Color = miColG
                    For K As Integer = 0 To .Rows.Count - 1
                        If .Rows(K).Cells("AnioAca").Value <> miAnio Then
                            miAnio = .Rows(K).Cells("AnioAca").Value
                            If miCol = miColB Then miCol = miColG Else miCol = miColB
                        End If
                        .Rows(K).DefaultCellStyle.BackColor = miCol
                    Next
                    'Situo registro actual
                    IRowSelec = 0
                    If .Rows.Count > 0 Then
                        ' The first row becomes the current subject, matching where the grid puts
                        ' its current row after binding. With IRowSelec at 0,
                        ' DGMaterias_SelectionChanged skips reloading that same row.
                        IdC = .Rows(IRowSelec).Cells("IdC").Value
                        IdM = .Rows(IRowSelec).Cells("IdM").Value
                        OrdMatriz = .Rows(IRowSelec).Cells("Ordenador").Value
                        TomaOtrosDatos(IRowSelec)
                        .Visible = True
                    End If
                    NoJodas = False
                End If
            End With
        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DGMaterias_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGMaterias.SelectionChanged
        Try
            With DGMaterias
                ' Ignores selection changes raised while the grid is rebuilt or while NoJodas is
                ' set elsewhere, and ignores the case where there is no current row.
                If NoJodas Then Exit Sub
                If IsNothing(.CurrentRow) Then Exit Sub
                ' Selecting the row that is already loaded does nothing, which avoids clearing and
                ' reloading the editors for no change.
                If IRowSelec = .CurrentRow.Index Then Exit Sub
                ' NoJodas stays True while the editors are refilled, so the check box and radio
                ' handlers do not take the load as a user edit.
                NoJodas = True
                LimpiaDatos()
                IRowSelec = .CurrentRow.Index
                IdC = .CurrentRow.Cells("IdC").Value
                IdM = .CurrentRow.Cells("IdM").Value
                OrdMatriz = .CurrentRow.Cells("Ordenador").Value
                TomaOtrosDatos(IRowSelec)
                ' Requirement and impacted lists depend on the year. With AniosAca 4, a year-1
                ' subject shows no requirements and a year-4 subject shows no impacted subjects,
                ' and each hidden grid is also unbound.
                If AnioAca > 1 Then
                    ArmaMatRequisito()
                Else
                    DGRequiereDe.Visible = False
                    DGRequiereDe.DataSource = Nothing
                End If
                If AnioAca < AniosAca Then
                    ArmaMatImpactadas()
                Else
                    DGImpactaEn.Visible = False
                    DGImpactaEn.DataSource = Nothing
                End If
                NoJodas = False
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub LimpiaDatos()
        Try
            ' Zeroes AnioAca, Divisiones and IdM so that nothing still points at the subject that
            ' was shown before.
            AnioAca = 0
            Divisiones = 0
            IdM = 0
            TxAnioAca.Text = ""
            TxMateria.Text = ""
            TxDenomInt.Text = ""
            ' The groups box resets to 1 rather than empty.
            TxGrupos.Text = 1
            ' The caller's NoJodas value is saved and then restored. Unchecking the radio buttons
            ' must not reach RBCuatrimestral_CheckedChanged, which would otherwise show its
            ' warning and flip the button back.
            Dim xNoJodas As Boolean = NoJodas
            NoJodas = True
            RBAnual.Checked = False
            RBCuatrimestral.Checked = False
            NoJodas = xNoJodas
            CHMateriaXGRUPOS.Checked = False
            CHParejaPedagogica.Checked = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TomaOtrosDatos(ByVal MiRow As Long)
        Try
            With DGMaterias
                NoJodas = True
                ' AnioAca is set from the row here, and the BtnConfirmarAgregado_Click and
                ' BtnTodasAnioAnt_Click checks rely on it.
                AnioAca = .Rows(MiRow).Cells("AnioAca").Value
                TxAnioAca.Text = .Rows(MiRow).Cells("AnioAca").Value
                ' A null Nombre or DenomInt leaves the box as LimpiaDatos cleared it.
                If Not IsDBNull(.Rows(MiRow).Cells("Nombre").Value) Then TxMateria.Text = .Rows(MiRow).Cells("Nombre").Value & ""
                If Not IsDBNull(.Rows(MiRow).Cells("DenomInt").Value) Then TxDenomInt.Text = .Rows(MiRow).Cells("DenomInt").Value & ""
                ' True selects RBCuatrimestral; any other value selects RBAnual. NoJodas is still
                ' True here, so the radio handler does not write anything back.
                If .Rows(MiRow).Cells("Cuatrimestral").Value = True Then
                    RBCuatrimestral.Checked = True
                Else
                    RBAnual.Checked = True
                End If
                If Not IsDBNull(.Rows(MiRow).Cells("Grupos").Value) Then TxGrupos.Text = .Rows(MiRow).Cells("Grupos").Value & ""
                ' NoJodas is False from here on, so assigning the four check boxes goes through
                ' their handlers' edit-mode check.
                NoJodas = False
                CHMateriaXGRUPOS.Checked = .Rows(MiRow).Cells("MateXGrupos").Value
                CHParejaPedagogica.Checked = .Rows(MiRow).Cells("ParejaPedagogica").Value
                CHPromocional.Checked = .Rows(MiRow).Cells("Promocional").Value
                CHContraturno.Checked = .Rows(MiRow).Cells("ContraTurno").Value
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnAgregarMateria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAgregarMateria.Click
        Try
            ' The default answer is 1. A non-numeric answer, including the empty string InputBox
            ' returns on Cancel, ends the handler without changing anything.
            MiStr = InputBox("Indique el año académico por favor", "Año académico", 1)
            If Not IsNumeric(MiStr) Then Exit Sub
            AnioAca = MiStr
            MiStr = InputBox("Indique un nombre brve para la materia a ingresar. Más tarde podrá modificarlo", "Nombre Breve", "Materia")
            If Not IsDBNull(MiStr) AndAlso Not MiStr = "" Then
                ' IdM is the maximum over the whole table plus one, so it is distinct across all
                ' careers. Ordenador is the maximum within this career plus one, e.g. 12 becomes
                ' 13, which puts the new subject last.
                IdM = MiMax("evnevia.materias", "IdM") + 1
                K = MiMax("evnevia.materias WHERE IdC = " & IdC & "", "Ordenador") + 1
                ' The insert sets IdC, Ordenador, IdM, AnioAca and Nombre, with MateXGrupos and
                ' ParejaPedagogica at 0. Other columns are not given.
                MiBool = InsGral("evnevia.materias", "IdC, Ordenador,IdM,AnioAca,Nombre,MateXGrupos,ParejaPedagogica", "" & IdC & "," & K & "," & IdM & "," & AnioAca & ",'" & TextoSQL(MiStr) & "',0,0")
                ' CargaNewMatXAlumno runs only when the career already has students in
                ' evnevia.alumnos. It runs after the insert, so the new IdM exists by then.
                If CuantosMy("evnevia.alumnos", "IdAlum", "WHERE IdC=" & IdC & "") > 0 Then
                    Menbox("La Carrera cuenta con alumnos. Se cargará la referencia de la nueva materia a cada uno." & vbCr &
                           "Aguarde por favor")
                    CargaNewMatXAlumno(IdC, IdM)
                End If
                QMaterias = CuantosMy("evnevia.materias", "IdM", "WHERE IdC=" & IdC & "")
                LBQMaterias.Text = "" & QMaterias & " materias"
                ArmaMaterias()
                ArmaAgregarRequisito()
            End If
            ' Runs even when no name was entered, so the header labels always reflect the
            ' database.
            PoneDatosCarrera()

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnEliminarMateria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEliminarMateria.Click
        Try
            ' After confirmation, the current IdM is removed from notas and materias. Both
            ' directions of its links in correlativas and correleg go too: rows where it is the
            ' subject (IdM) and rows where it is the requirement (IdMReq).
            If MsgBox("¿Confirma la eliminación de la materia " & TxMateria.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Confirmación") <> MsgBoxResult.Yes Then Exit Sub
            MiBool = EliW("evnevia.notas", "WHERE IdM = " & IdM & "")
            MiBool = EliW("evnevia.materias", "WHERE IdM = " & IdM & "")
            MiBool = EliW("evnevia.correlativas", "WHERE IdM = " & IdM & "")
            MiBool = EliW("evnevia.correlativas", "WHERE IdMReq = " & IdM & "")
            MiBool = EliW("evnevia.correleg", "WHERE IdM=" & IdM & "")
            MiBool = EliW("evnevia.correleg", "WHERE IdMReq=" & IdM & "")
            QMaterias = CuantosMy("evnevia.materias", "IdM", "WHERE IdC=" & IdC & "")
            LBQMaterias.Text = "" & QMaterias & " materias"
            ' Rebuilding selects the first row, and the requirement combo is rebuilt so the
            ' deleted subject is no longer offered.
            ArmaMaterias()
            ArmaAgregarRequisito()
            PoneDatosCarrera()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxAnioAca_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxAnioAca.GotFocus
        Try
            ' The text at focus time is stored in Tag so that TxAnioAca_Validated can restore it
            ' after invalid input.
            TxAnioAca.Tag = TxAnioAca.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxAnioAca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxAnioAca.KeyDown
        Try
            ' Enter moves focus to the next editor. SuppressKeyPress keeps the key from reaching
            ' the text box, and leaving the box raises Validated, which saves the value.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxMateria.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxAnioAca_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxAnioAca.Validated
        Try
            ' Writes only in edit mode: the button is visible and its caption has been switched
            ' away from "Habilitar Modificación".
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            If Not IsNumeric(TxAnioAca.Text) Then
                ' Non-numeric input is reported by NoNum and the focus-time value is put back from
                ' Tag, with nothing written.
                NoNum()
                NoJodas = True
                TxAnioAca.Text = TxAnioAca.Tag
                NoJodas = False
                Exit Sub
            End If
            NoJodas = True
            ' CInt normalises the text before saving, e.g. "02" is stored and shown as 2.
            TxAnioAca.Text = CInt(TxAnioAca.Text)
            NoJodas = False
            MiBool = UpWGral("evnevia.materias", "AnioAca= " & CInt(TxAnioAca.Text) & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            Menbox("Se rearmará el cuadro de materias")
            ' The whole grid is rebuilt because the year changes both the sort order and the
            ' colour bands. Selection goes back to the first row.
            ArmaMaterias()
            ArmaAgregarRequisito()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxMateria_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxMateria.GotFocus
        Try
            TxMateria.Tag = TxMateria.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxMateria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxMateria.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxDenomInt.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxMateria_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxMateria.Validated
        Try
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            ' A new name changes only one cell. The grid row with the same IdM is patched in place
            ' instead of reloaded, so the current selection is kept.
            MiBool = UpWGral("evnevia.materias", "Nombre= '" & TextoSQL(TxMateria.Text) & "'", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            With DGMaterias
                For K As Integer = 0 To .Rows.Count - 1
                    If .Rows(K).Cells("IdM").Value = IdM Then
                        .Rows(K).Cells("Nombre").Value = TxMateria.Text
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDenomInt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxDenomInt.GotFocus
        Try
            TxDenomInt.Tag = TxDenomInt.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDenomInt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxDenomInt.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ' Enter in the last text editor sends focus back to the grid, which raises
                ' Validated on this box first.
                DGMaterias.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxGrupos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxGrupos.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                DGMaterias.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxGrupos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxGrupos.Validated
        Try
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            ' CInt throws on non-numeric text. The exception reaches Menbox before UpWGral runs,
            ' so nothing is written.
            MiBool = UpWGral("evnevia.materias", "Grupos= " & CInt(TxGrupos.Text) & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            With DGMaterias
                For K As Integer = 0 To .Rows.Count - 1
                    If .Rows(K).Cells("IdM").Value = IdM Then
                        .Rows(K).Cells("Grupos").Value = CInt(TxGrupos.Text)
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDenomInt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxDenomInt.Validated
        Try
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            MiBool = UpWGral("evnevia.materias", "DenomInt= '" & TextoSQL(TxDenomInt.Text) & "'", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            With DGMaterias
                For K As Integer = 0 To .Rows.Count - 1
                    If .Rows(K).Cells("IdM").Value = IdM Then
                        .Rows(K).Cells("DenomInt").Value = TxDenomInt.Text
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CHMateriaXGRUPOS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHMateriaXGRUPOS.CheckedChanged
        Try
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            If NoJodas Then Exit Sub
            K = 0
            If CHMateriaXGRUPOS.Checked Then K = 1
            ' K is 1 when checked and 0 when not, because the column is written as a number.
            MiBool = UpWGral("evnevia.materias", "MateXGrupos= " & K & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            With DGMaterias
                For I As Integer = 0 To .Rows.Count - 1
                    If .Rows(I).Cells("IdM").Value = IdM Then
                        ' The hidden grid cell is updated as well, because TomaOtrosDatos reads it
                        ' when the row is selected again.
                        .Rows(I).Cells("MateXGrupos").Value = CHMateriaXGRUPOS.Checked
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub CHParejaPedagogica_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHParejaPedagogica.CheckedChanged
        Try
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            If NoJodas Then Exit Sub
            K = 0
            If CHParejaPedagogica.Checked Then K = 1
            MiBool = UpWGral("evnevia.materias", "ParejaPedagogica= " & K & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            With DGMaterias
                For I As Integer = 0 To .Rows.Count - 1
                    If .Rows(I).Cells("IdM").Value = IdM Then
                        .Rows(I).Cells("ParejaPedagogica").Value = CHParejaPedagogica.Checked
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CHPromocional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHPromocional.CheckedChanged
        Try
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            If NoJodas Then Exit Sub
            K = 0
            If CHPromocional.Checked Then K = 1
            ' Same pattern as the other flags: 1 or 0 is written to Promocional for the current
            ' IdC and IdM, and the hidden cell is patched.
            MiBool = UpWGral("evnevia.materias", "Promocional= " & K & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            With DGMaterias
                For I As Integer = 0 To .Rows.Count - 1
                    If .Rows(I).Cells("IdM").Value = IdM Then
                        .Rows(I).Cells("Promocional").Value = CHPromocional.Checked
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub CHContraturno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHContraturno.CheckedChanged
        Try
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then Exit Sub
            If NoJodas Then Exit Sub
            K = 0
            If CHContraturno.Checked Then K = 1
            ' ContraTurno follows the same 1-or-0 write and in-place cell update.
            MiBool = UpWGral("evnevia.materias", "ContraTurno= " & K & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            With DGMaterias
                For I As Integer = 0 To .Rows.Count - 1
                    If .Rows(I).Cells("IdM").Value = IdM Then
                        .Rows(I).Cells("ContraTurno").Value = CHContraturno.Checked
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub RBCuatrimestral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBCuatrimestral.CheckedChanged
        Try
            ' NoJodas is checked before the edit-mode check, so loading a row never shows the
            ' warning below.
            If NoJodas Then Exit Sub
            If Not BtnModificar.Visible Or BtnModificar.Text = "Habilitar Modificación" Then
                Menbox("Modificación no habilitada")
                NoJodas = True
                ' Outside edit mode the user's click is undone. NoJodas is set during the flip so
                ' the handler does not run again on it.
                If RBCuatrimestral.Checked Then RBCuatrimestral.Checked = False Else RBCuatrimestral.Checked = True
                NoJodas = False
                Exit Sub
            End If
            Dim K As Integer = 0
            ' This one handler covers both buttons. When they share a container, checking RBAnual
            ' unchecks this button and raises this event with Checked False, which writes 0.
            If RBCuatrimestral.Checked Then K = 1
            MiBool = UpWGral("evnevia.materias", "Cuatrimestral= " & K & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            With DGMaterias
                For I As Integer = 0 To .Rows.Count - 1
                    If .Rows(I).Cells("IdM").Value = IdM Then
                        If K = 0 Then .Rows(I).Cells("Cuatrimestral").Value = False Else .Rows(I).Cells("Cuatrimestral").Value = True
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        ' The text repeats the Vigente and DatosBasicos filter used in ArmaFilCarreras.
        Menbox("En esta lista aparecen las carreras VIGENTES y con DATOS BÁSICOS convalidados." & vbCr &
               "Abra 'Carreras'>'Configuración de Datos Básicos' para observar la situación de la carrera buscada.")
    End Sub

    Private Sub BtnSubir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSubir.Click
        Try
            ' Refuses when no subject is selected or the selected row is the first in the grid.
            If OrdMatriz = 1 Then
                With DGMaterias
                    If IsNothing(.CurrentRow) Then
                        Menbox("La materia no está seleccionada")
                        Exit Sub
                    End If
                    If .CurrentRow.Index = 0 Then
                        Menbox("Esta es la primera materia.")
                        Exit Sub
                    End If
                End With
            Else
                With DGMaterias
                    If IsNothing(.CurrentRow) Then
                        Menbox("La materia no está seleccionada")
                        Exit Sub
                    End If
                    If .CurrentRow.Index = 0 Then
                        Menbox("Esta es la primera materia.")
                        Exit Sub
                    End If
                End With
            End If
            'Busco el que hay en ese lugar, con el deseado
            MiBool = UpWGral("evnevia.materias", "Ordenador= (Ordenador + 1)", "WHERE IdC = " & IdC & " AND Ordenador = " & (OrdMatriz - 1) & "")
            ' The previous update has already moved the neighbour at OrdMatriz - 1 up to
            ' OrdMatriz. Only then is the selected subject, matched by IdM, set to OrdMatriz - 1;
            ' with OrdMatriz 5, the neighbour goes 4 to 5 and the selected subject 5 to 4. In the
            ' reverse order both would sit at 4 and both would go to 5.
            MiBool = UpWGral("evnevia.materias", "Ordenador= " & OrdMatriz - 1 & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            ' The rebuild reloads OrdMatriz from the first row, so a later move uses fresh values.
            ArmaMaterias()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnBajar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBajar.Click
        Try
            ' Refuses when there is no current row or the current row is the last in the grid.
            If OrdMatriz = QMaterias Then
                With DGMaterias
                    If IsNothing(.CurrentRow) Then
                        Menbox("La materia no está seleccionada")
                        Exit Sub
                    End If
                    If .CurrentRow.Index = .Rows.Count - 1 Then
                        Menbox("Esta es la última materia.")
                        Exit Sub
                    End If
                End With
            Else
                With DGMaterias
                    If IsNothing(.CurrentRow) Then
                        Menbox("La materia no está seleccionada")
                        Exit Sub
                    End If
                    If .CurrentRow.Index = .Rows.Count - 1 Then
                        Menbox("Esta es la última materia.")
                        Exit Sub
                    End If
                End With
            End If
            'Busco el que hay en ese lugar, con el deseado
            MiBool = UpWGral("evnevia.materias", "Ordenador= (Ordenador - 1)", "WHERE IdC = " & IdC & " AND Ordenador = " & (OrdMatriz + 1) & "")
            ' Mirror of the upward move: the neighbour at OrdMatriz + 1 moves down first, then the
            ' selected subject takes its place, e.g. 6 to 5 and then 5 to 6.
            MiBool = UpWGral("evnevia.materias", "Ordenador= " & OrdMatriz + 1 & "", "WHERE IdC = " & IdC & " AND IdM = " & IdM & "")
            ArmaMaterias()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ArmaAgregarRequisito()
        Try
            With CBNuevoRequisito
                ' NewReq is reset and NoJodas is held during the rebind so that binding does not
                ' store the first item as a chosen requirement.
                NoJodas = True
                NewReq = 0
                .DataSource = Nothing
                ' Offers only subjects below the career's last year, e.g. years 1 to 3 when
                ' AniosAca is 4. concat_ws labels each one like "2 - Nombre".
                .DataSource = Populate("SELECT IdM, concat_ws(' - ',AnioAca,Nombre) AS AnioNombre FROM evnevia.materias WHERE IdC = " & IdC & " AND AnioAca < " & AniosAca & " ORDER BY Ordenador")
                .ValueMember = "IdM"
                .DisplayMember = "AnioNombre"
                LimpiaCombo(CBNuevoRequisito) ' no subject shown as picked while NewReq is 0; the first one can then be picked too
                ' The drop-down is 1.5 times the combo width.
                .DropDownWidth = .Width * 1.5
                NoJodas = False
            End With
        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ArmaMatRequisito()
        ' Lists what the current IdM requires. The LEFT JOIN keeps a link even when the required
        ' subject's row is missing, with a blank year and name. IdMReq stays hidden because
        ' BtnEliminarMatRequisito_Click reads it.
        With DGRequiereDe
            .Visible = False
            .DataSource = Nothing
            If Not IsNothing(DGMaterias.CurrentRow) Then
                ' Filters on the IdM variable, not on the grid cell. The CurrentRow check only
                ' decides whether anything is listed.
                .DataSource = Populate("SELECT correlativas.IdCorre, correlativas.IdMReq, materias.AnioAca, materias.Nombre FROM evnevia.correlativas LEFT JOIN evnevia.materias ON correlativas.IdMReq = materias.IdM Where correlativas.IdM = " & IdM & _
                                       " ORDER BY materias.Ordenador")
                If .Rows.Count > 0 Then
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .ReadOnly = True
                    .RowHeadersVisible = False
                    .Columns("IdCorre").Visible = False
                    .Columns("IdMReq").Visible = False
                    .Columns("AnioAca").Width = 50
                    .Columns("Nombre").Width = 350
                    .Columns("AnioAca").HeaderText = "Año"
                    .Columns("Nombre").HeaderText = "Materia"
                    .Visible = True
                End If
            End If
        End With
    End Sub
    Private Sub ArmaMatImpactadas()
        Try
            With DGImpactaEn
                .Visible = False
                .DataSource = Nothing
                If Not IsNothing(DGMaterias.CurrentRow) Then
                    ' The reverse direction: subjects whose requirement is the current IdM. The
                    ' join is on correlativas.IdM.
                    .DataSource = Populate("SELECT correlativas.IdM, materias.AnioAca, materias.Nombre FROM evnevia.correlativas LEFT JOIN evnevia.materias ON correlativas.IdM = materias.IdM Where correlativas.IdMReq = " & IdM & _
                                           " ORDER BY materias.Ordenador")
                    If .Rows.Count > 0 Then
                        .AllowUserToAddRows = False
                        .AllowUserToDeleteRows = False
                        .ReadOnly = True
                        .RowHeadersVisible = False
                        .Columns("IdM").Visible = False
                        .Columns("AnioAca").Width = 50
                        .Columns("Nombre").Width = 350
                        .Columns("AnioAca").HeaderText = "Año"
                        .Columns("Nombre").HeaderText = "Materia"
                        .Visible = True
                    End If
                End If
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBNuevoRequisito_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBNuevoRequisito.SelectedValueChanged
        Try
            If NoJodas Then Exit Sub
            With CBNuevoRequisito
                ' NewReq holds the picked subject's IdM until BtnConfirmarAgregado_Click uses it.
                NewReq = .SelectedValue
            End With
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnConfirmarAgregado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConfirmarAgregado.Click
        Try
            If NoJodas Then Exit Sub
            ' A requirement must be picked, and a year-1 subject cannot take requirements.
            If NewReq = 0 Then
                Menbox("Seleccione una Materia Requisito por favor")
                Exit Sub
            ElseIf AnioAca = 1 Then
                Menbox("Las materias de 1er año no pueden tener requisitos.")
                Exit Sub
            End If
            ' When SelectValorMy returns "Nulo", the code treats the pair as not linked yet. Any
            ' other value stops here, so the same link is never stored twice.
            MiBox = SelectValorMy("esta", "SELECT IdCorre FROM evnevia.correlativas WHERE IdM = " & IdM & " AND IdMReq = " & NewReq & "")
            If Not MiBox = "Nulo" Then
                Menbox("" & CBNuevoRequisito.Text & " ya es requisito de " & TxMateria.Text & "")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The correlativas row must exist first, because the next command copies it into
            ' correleg once per student of the career.
            MiBool = InsGral("evnevia.correlativas", "IdC,IdM,IdMReq", "" & IdC & "," & IdM & "," & NewReq & "")
            'Ingreso las materias en correlativas
            MiBool = MandaCommand("newcorre", "INSERT INTO evnevia.correleg ( IdC, LegajoNro, IdM, IdMReq ) SELECT correlativas.IdC, alumnos.LegajoNro, correlativas.IdM, correlativas.IdMReq FROM evnevia.correlativas LEFT JOIN evnevia.alumnos " & _
            "ON correlativas.IdC = alumnos.IdC WHERE (((correlativas.IdC)=" & IdC & ") AND ((correlativas.IdM)=" & IdM & ") AND ((correlativas.IdMReq)=" & NewReq & "))")
            ' Per-student flags come from each student's notas on the requirement. NotaDefinitiva
            ' above 3 sets Cursada 1 and Final 1. Below 4 with CursadaAprobada 1 sets Cursada 1
            ' and Final 0; below 4 with CursadaAprobada 0 sets both to 0. A 4 gives 1/1 and a 2
            ' with the course passed gives 1/0, while a null grade matches none of the three.
            MiBool = UpWGral("evnevia.correleg INNER JOIN evnevia.notas ON correleg.LegajoNro = notas.LegajoNro", "correleg.Cursada = 1, correleg.Final = 1", "WHERE (((correleg.IdC)=" & IdC & ") AND ((correleg.IdM)=" & IdM & ") AND ((correleg.IdMReq)=" & NewReq & ") AND ((notas.IdM)=" & NewReq & ") AND ((notas.NotaDefinitiva)>3))")
            MiBool = UpWGral("evnevia.correleg INNER JOIN evnevia.notas ON correleg.LegajoNro = notas.LegajoNro", "correleg.Cursada = 1, correleg.Final = 0", "WHERE (((correleg.IdC)=" & IdC & ") AND ((correleg.IdM)=" & IdM & ") AND ((correleg.IdMReq)=" & NewReq & ") AND ((notas.IdM)=" & NewReq & ") AND ((notas.NotaDefinitiva)<4) AND ((notas.CursadaAprobada)=1))")
            MiBool = UpWGral("evnevia.correleg INNER JOIN evnevia.notas ON correleg.LegajoNro = notas.LegajoNro", "correleg.Cursada = 0, correleg.Final = 0", "WHERE (((correleg.IdC)=" & IdC & ") AND ((correleg.IdM)=" & IdM & ") AND ((correleg.IdMReq)=" & NewReq & ") AND ((notas.IdM)=" & NewReq & ") AND ((notas.NotaDefinitiva)<4) AND ((notas.CursadaAprobada)=0))")
            ' Only the requirements grid is refreshed; DGImpactaEn keeps its list until another
            ' row is selected.
            ArmaMatRequisito()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnEliminarMatRequisito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEliminarMatRequisito.Click
        Try
            If NoJodas Then Exit Sub
            ReqEli = 0
            If IsNothing(DGRequiereDe.CurrentRow) Then
                Menbox("Seleccione el requisito a eliminar, por favor")
                Exit Sub
            End If
            ' The requirement to remove is the hidden IdMReq of the selected row in DGRequiereDe.
            ReqEli = DGRequiereDe.CurrentRow.Cells("IdMReq").Value
            Me.Cursor = Cursors.WaitCursor
            ' The link is removed from correlativas and from every student's copy in correleg, so
            ' the two stay in step.
            MiBool = EliW("evnevia.correlativas", "WHERE IdM=" & IdM & " AND IdMReq=" & ReqEli & "")
            MiBool = EliW("evnevia.correleg", "WHERE IdM=" & IdM & " AND IdMReq=" & ReqEli & "")
            ArmaMatRequisito()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnReprocesarLegajosActivos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReprocesarLegajosActivos.Click
        Try
            ReprocesaLegajos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ReprocesaLegajos()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Loads the career's students in LegajoNro order into GDataSet table "ProceLegajo",
            ' which DoWork walks on the worker thread. ZSelec is their count and becomes the
            ' progress maximum.
            MiBool = SelectSinGridMy("ProceLegajo", "SELECT LegajoNro FROM evnevia.alumnos WHERE IdC=" & IdC & " ORDER BY LegajoNro")
            ZSelec = GDataSet.Tables("ProceLegajo").Rows.Count
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Maximum = ZSelec
            ' ProcesoTx selects the branch that DoWork runs.
            ProcesoTx = "ProceLegajo"
            TableLayoutPanel1.RowStyles(5).Height = 30
            OrdSel = 0
            ' IdM is passed as the worker argument, so DoWork works from the value at the start of
            ' the run.
            backgroundWorker1.RunWorkerAsync(IdM)
            ' Messages are pumped until the worker ends, so ProgressChanged can update the bar.
            ' The reload below then starts only after every notas row is written.
            While backgroundWorker1.IsBusy
                Application.DoEvents()
            End While
            TableLayoutPanel1.RowStyles(5).Height = 0
            PoneDatosCarrera()
            ArmaMaterias()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub BtnTodasAnioAnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTodasAnioAnt.Click
        Try
            If NoJodas Then Exit Sub
            If AnioAca = 1 Then
                Menbox("Las materias de 1er año no pueden tener requisitos.")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Picks every subject of the previous year, e.g. year 2 when the current subject is
            ' year 3.
            MiBox = SelectSinGridMy("anioant", "SELECT IdM FROM evnevia.materias WHERE IdC = " & IdC & " AND AnioAca = " & AnioAca - 1 & "")
            For Each Row As DataRow In GDataSet.Tables("anioant").Rows
                MiBox = SelectValorMy("esta", "SELECT IdCorre FROM evnevia.correlativas WHERE IdM = " & IdM & " AND IdMReq = " & "" & Row("IdM") & "")
                ' Only pairs not yet in correlativas are inserted, so running this twice adds
                ' nothing the second time. Unlike BtnConfirmarAgregado_Click, no correleg rows are
                ' written here.
                If MiBox = "Nulo" Then
                    MiBool = InsGral("evnevia.correlativas", "IdC,IdM,IdMReq", "" & IdC & "," & IdM & "," & Row("IdM") & "")
                End If
            Next
            ' K is the current subject's total number of requirements, e.g. 1 existing plus 3
            ' added gives 4. That count is written as QMReq on every notas row of the subject.
            K = CuantosMy("evnevia.correlativas", "IdCorre", "WHERE IdM=" & IdM & "")
            MiBool = UpWGral("evnevia.notas", "QMReq=" & K & "", "WHERE IdM=" & IdM & "")
            K = CuantosMy("evnevia.alumnos", "IdAlum", "WHERE IdC=" & IdC & "")
            ' The career is flagged with Act_Leg=1 only when it has students.
            If K > 0 Then MiBool = UpWGral("evnevia.carreras", "Act_Leg=1", "WHERE IdC=" & IdC & "")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub backgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles backgroundWorker1.DoWork
        Try
            ' OrdSel counts the students processed. ProgressChanged reads it, and ReprocesaLegajos
            ' resets it as well.
            OrdSel = 0
            Dim xIdM As Object = e.Argument
            If ProcesoTx = "ProceLegajo" Then
                ' Runs on the worker thread. Only the notas rows of the subject selected when the
                ' run started (IdM) are recalculated, one per student.
                For Each Row As DataRow In GDataSet.Tables("ProceLegajo").Rows
                    OrdSel += 1
                    ' With 120 students, the third pass shows "Registro: 3 de 120".
                    TextoTool = "Registro: " & OrdSel & " de " & ZSelec & ""
                    backgroundWorker1.ReportProgress(OrdSel)
                    ' Each student's Situacion for the subject is computed by SitUnaMateUnLeg and
                    ' written to that student's one notas row, matched by IdM and LegajoNro.
                    MiBool = UpWGral("evnevia.notas", "Situacion=" & SitUnaMateUnLeg(Row("LegajoNro"), xIdM) & "", "WHERE IdM=" & xIdM & " AND LegajoNro= " & Row("LegajoNro") & "")
                Next
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub backgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles backgroundWorker1.ProgressChanged
        Try
            ' Reads the shared OrdSel rather than e.ProgressPercentage; DoWork passes the same
            ' number to ReportProgress.
            ToolStripProgressBar1.Value = OrdSel
            ToolStripLabel1.Text = TextoTool
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub BtnConvalidarEstructuraCurricular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConvalidarEstructuraCurricular.Click
        Try
            ' IdC 0 means no career has been picked yet.
            If IdC = 0 Then
                Menbox("Seleccione Carrera, por favor")
                Exit Sub
            End If
            If MsgBox("Con esta acción está convalidando la totalidad de las materias en cuanto a:" & vbCr &
                      "A.- Su denominación, duración, grupos sí-no, pareja sí-no." & vbCr &
                      "B.-El ordenamiento según libro matriz y título." & vbCr &
                      "C.- CORRELATIVIDADES." & vbCr & vbCr &
                      "¿Desea continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Lea atentamente, por favor") <> MsgBoxResult.Yes Then Exit Sub
            ' Records who convalidated the structure and on which day, and the number of subjects that the
            ' certificates count (QMate). PoneDatosCarrera then shows this in LBSituacion.
            MiBool = UpWGral("evnevia.carreras", "EstructuraCurricular=1,QMate=(SELECT COUNT(*) FROM evnevia.materias WHERE materias.IdC=carreras.IdC),Usuario='" & TextoSQL(UserCompleto) & "',Fecha='" & (QuitaHora(Today)) & "'", "WHERE IdC=" & IdC & "")
            'controlo la presencia del año en la secuencia de carga'
            MiBox = SelectValorMy("esta", "SELECT Idsec FROM evnevia.secuenciacarga WHERE IdC = " & IdC & " AND Anio=" & Year(Today) & "")
            ' Each career gets at most one secuenciacarga row per calendar year. A second
            ' convalidation in the same year inserts nothing.
            If MiBox = "Nulo" Then
                'Ingreso el cambio de secuencia de carga'
                MiBool = InsGral("evnevia.secuenciacarga", "IdC, Carrera, Anio,Usuario,Fecha", "" & IdC & ",'" & TextoSQL(CBCarreras.Text) & "', " & Year(Today) & ",'" & TextoSQL(UserCompleto) & "','" & QuitaHora(FechaL(Today)) & "'")
            End If
            ' MiBool holds the last call's result: the secuenciacarga insert when one ran,
            ' otherwise the carreras update.
            If MiBool Then
                Menbox("Estructura Curricular convalidada. Para ver las consecuencias de esta decisión y cómo proseguir abra 'Secuencia de Configuración'")
            End If
            ' Reloads LBSituacion so it shows the user and date just stored.
            PoneDatosCarrera()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxGrupos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxGrupos.TextChanged

    End Sub
End Class
