' Lists students from the alumnos table, filtered by the text boxes and combo boxes, and loads the
' chosen student's full record into the detail controls. ArmaAlumnos builds a WHERE clause and
' binds the result to DGAlumnos. Grid clicks and arrow keys set IRowSelec and call
' TomaDatosAlumnos, which reads that row's IdAlum and fetches the complete record into the
' GDataSet table "estealum". Both routines start with LimpiaDatos and set the shared NoJodas flag
' while they run, so combo change events raised during a rebuild are ignored. The GotFocus
' handlers store each field's current text in its Tag, and BtnModificar switches editing on and
' off.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports System.Math
Imports System.IO
Partial Public Class FAlumnos
    Inherits FormNoValidaAlCerrar


#Region "ARMA EL LISTADO DE ALUMNOS"

    ''' <summary>
    ''' The filters have a priority: a legajo value is used on its own, then a document number on
    ''' its own, and only when both are empty are name, career and cohort combined with AND. For
    ''' example, a name of "Per" with career id 3 gives "WHERE ApyNom LIKE '%Per%' AND IdC = 3".
    ''' With no filter at all, the WHERE clause is empty and every student is listed.
    ''' </summary>
    Private Sub ArmaAlumnos()
        Try
            ' While the flag is set, both combo SelectedIndexChanged handlers exit at once, so
            ' changes made during the rebuild cannot start another ArmaAlumnos.
            NoJodas = True

            ' The previous selection may not be in the new list, so the detail panel and the
            ' stored ids are cleared, and IRowSelec is set to -1 to mean that no row is chosen.
            LimpiaDatos()

            IRowSelec = -1

            Dim Where As String = ""

            If TxFilLegajo.Text <> "" Then
                ' The legajo is matched as a substring, while the document number must match
                ' exactly. EscapeString escapes quotes in the typed text before it is placed
                ' inside the quoted literal.
                Where = "WHERE LegajoCarrera LIKE '%" & MySqlHelper.EscapeString(TxFilLegajo.Text) & "%'"
            ElseIf TxFilDocumento.Text <> "" Then
                Where = "WHERE DNI = '" & MySqlHelper.EscapeString(TxFilDocumento.Text) & "'"
            Else
                If TxFilApYNom.Text <> "" Then
                    Where = "WHERE ApyNom LIKE '%" & MySqlHelper.EscapeString(TxFilApYNom.Text) & "%'"
                End If

                ' Both a visible text and a SelectedValue are needed. The value is joined in
                ' without quotes, so the IdC comparison is numeric.
                If CBCarreras.Text <> "" AndAlso CBCarreras.SelectedValue IsNot Nothing Then
                    If Where = "" Then
                        Where = "WHERE IdC = " & CBCarreras.SelectedValue & ""
                    Else
                        Where = ("" & Where) & " AND IdC = " & CBCarreras.SelectedValue & ""
                    End If
                End If

                If CBCohortes.Text <> "" Then
                    If Where = "" Then
                        ' CLng throws on cohort text that is not numeric. The exception reaches
                        ' the Catch below, which shows the message and clears NoJodas, and the
                        ' grid keeps its previous binding.
                        Where = "WHERE Cohorte = " & CLng(CBCohortes.Text) & ""
                    Else
                        Where = "" & Where & " AND Cohorte = " & CLng(CBCohortes.Text) & ""
                    End If
                End If
            End If


            With DGAlumnos
                .Visible = False

                ' The grid is unbound first and then bound to the new table. It stays hidden while
                ' its columns are reformatted, so the user never sees the unstyled layout.
                .DataSource = Nothing
                .DataSource = Populate("SELECT alumnos.IdAlum, alumnos.DNI, alumnos.ApyNom, alumnos.LegajoCarrera, alumnos.Cohorte, alumnos.LegajoNro FROM evnevia.alumnos " & Where & " ORDER BY alumnos.ApYNom")
                ' On an empty result the grid stays hidden, and the title label goes back to its
                ' designer caption.
                If .Rows.Count > 0 Then
                    ' IdAlum and LegajoNro are hidden but still present in each row, because
                    ' TomaDatosAlumnos reads both by column name.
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

                    ' The title shows how many rows the current filter returned.
                    LBListadoTitulo.Text = "Alumnos esta selección: " & .Rows.Count & ""
                    IRowSelec = -1
                    .Visible = True
                Else
                    LBListadoTitulo.Text = "Listado de Alumnos"
                End If
            End With

            ' NoJodas is cleared on the normal path and again in the Catch, so a failed search
            ' does not leave the combo handlers switched off.
            NoJodas = False

        Catch ex As Exception

            Menbox(ex.Message)
            NoJodas = False

        End Try
    End Sub

#End Region

#Region "CBCAMBIO"

    Private Sub CBCarreras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCarreras.SelectedIndexChanged
        Try

            ' Selection changes made while ArmaAlumnos or TomaDatosAlumnos is running are ignored.
            ' Otherwise the list is rebuilt using all the filters at once, not just this combo.
            If NoJodas = True Then Exit Sub


            ArmaAlumnos()


        Catch ex As Exception

            Menbox(ex.Message)

        End Try
    End Sub

    Private Sub CBCohortes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCohortes.SelectedIndexChanged
        Try

            If NoJodas = True Then Exit Sub


            ArmaAlumnos()


        Catch ex As Exception

            Menbox(ex.Message)

        End Try
    End Sub

#End Region

#Region "TIPEA EN EL FILTRO"

    Private Sub TxFilApYNom_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFilApYNom.KeyDown

        Try

            ' Only Enter starts a search. SuppressKeyPress stops the key from being passed on to
            ' the text box.
            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True


                ArmaAlumnos()


            End If

        Catch ex As Exception

            Menbox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Enter in any of the three filter boxes runs the same full search. If a legajo is filled in,
    ''' it still takes priority even when Enter is pressed in the document box.
    ''' </summary>
    Private Sub TxFilDocumento_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFilDocumento.KeyDown
        Try

            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True


                ArmaAlumnos()


            End If

        Catch ex As Exception

            Menbox(ex.Message)

        End Try

    End Sub

    Private Sub TxFilLegajo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFilLegajo.KeyDown
        Try

            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True


                ArmaAlumnos()


            End If

        Catch ex As Exception

            Menbox(ex.Message)

        End Try
    End Sub

#End Region

#Region "MODIFICACIONES FICHAS ALUMNOS"

#Region "LIMPIA DATOS"

    ''' <summary>
    ''' Resets the ids and every detail control to empty or to its placeholder caption.
    ''' TomaDatosAlumnos calls it before filling, so a column that is NULL in the new record shows
    ''' blank instead of the previous student's value.
    ''' </summary>
    Private Sub LimpiaDatos()
        Try

            IdC = 0
            IdAlum = 0
            LegajoNro = 0
            LegajoCarrera = ""

            TxCodCarrera.Text = ""
            TxApellidoyNombres.Text = ""
            TxEmail.Text = ""
            TxCohorte.Text = ""
            TxFechaNacimiento.Text = ""
            TxNroDocumento.Text = ""
            TxNacionalidad.Text = ""
            TxLugarDeNacimiento.Text = ""
            TxDomicilio.Text = ""
            TxLocalidad.Text = ""
            TxCelular.Text = ""
            TxTelefonoLinea.Text = ""
            TxTituloEnsMedia.Text = ""
            TxEscEnsMedia.Text = ""
            TxPciaEnsMedia.Text = ""
            TxAnioEnsMedia.Text = ""
            TxOtrosEstudios.Text = ""
            TxOcupacion.Text = ""
            TxLugarOcupacion.Text = ""
            TxHsSemanales.Text = ""
            TxHijos.Text = ""
            LBEdad.Text = "..."
            LBLegajo.Text = "..."
            LBOrigen.Text = "Origen de la Carga:"
            TxFechaEgreso.Text = ""
            CHEgreso.Checked = False
            PicFoto.Image = Nothing

        Catch ex As Exception

            Menbox(ex.Message)

        End Try
    End Sub

#End Region

#Region "MOVIMIENTOS EN EL DATAGRID"

#Region "GRID CLICK"
    Private Sub DGAlumnos_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGAlumnos.CellContentClick
        Try
            ' A row index of -1 is the header row: clicking there clears the detail panel and
            ' deselects the grid instead of loading a record.
            If e.RowIndex = -1 Then
                LimpiaDatos()
                DGAlumnos.ClearSelection()
            Else
                ' The row comes from CurrentRow, and TomaDatosAlumnos reads IRowSelec to know
                ' which grid row to load.
                IRowSelec = DGAlumnos.CurrentRow.Index

                TomaDatosAlumnos()
            End If
        Catch ex As Exception

            Menbox(ex.Message)

        End Try
    End Sub
#End Region

#Region "GRID KEYDOWN"
    Private Sub DGAlumnos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGAlumnos.KeyDown
        Try

            ' KeyDown fires before the grid moves its current row, so the target row is predicted
            ' as the current index plus or minus one; nothing loads past the first or last row.
            If e.KeyCode = Keys.Up Then
                ' Up on the first row, or Down on the last, leaves IRowSelec unchanged and loads
                ' nothing.
                If DGAlumnos.CurrentRow.Index > 0 Then
                    IRowSelec = DGAlumnos.CurrentRow.Index - 1
                    TomaDatosAlumnos()
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If DGAlumnos.CurrentRow.Index < DGAlumnos.Rows.Count - 1 Then
                    IRowSelec = DGAlumnos.CurrentRow.Index + 1
                    TomaDatosAlumnos()
                End If
            End If

        Catch ex As Exception

            Menbox(ex.Message)

        End Try

    End Sub
#End Region

#End Region

#Region "TOMA DATOS DE EL ALUMNO SELECCIONADO"
    ''' <summary>
    ''' Expects IRowSelec to be a valid row index in DGAlumnos. It takes that row's IdAlum from the
    ''' hidden grid column, queries that single student, and copies each non-NULL column into its
    ''' control. NULL columns keep the blanks set by LimpiaDatos.
    ''' </summary>
    Private Sub TomaDatosAlumnos()
        Try
            Dim LinStrFich As String
            Dim LinStrOrig As String

            NoJodas = True


            LimpiaDatos()


            With DGAlumnos
                ' LegajoCarrera and LegajoNro are first taken from the grid row. They are
                ' overwritten below whenever the full record has a non-NULL value for them.
                IdAlum = .Rows(CInt(IRowSelec)).Cells("IdAlum").Value
                If IsDBNull(.Rows(CInt(IRowSelec)).Cells("LegajoCarrera").Value) = False Then LegajoCarrera = .Rows(CInt(IRowSelec)).Cells("LegajoCarrera").Value
                If IsDBNull(.Rows(CInt(IRowSelec)).Cells("LegajoNro").Value) = False Then LegajoNro = .Rows(CInt(IRowSelec)).Cells("LegajoNro").Value
            End With


            ' The LEFT JOIN still returns a student whose IdC has no matching carreras row;
            ' CodCarrera is then NULL and TxCodCarrera stays empty. SelectSinGridMy's result
            ' decides whether the record is copied at all.
            MiBool = SelectSinGridMy("estealum", "SELECT alumnos.IdAlum, alumnos.LegajoCarrera, alumnos.LegajoNro, alumnos.ApyNom, alumnos.DNI, alumnos.Email, alumnos.IdC, carreras.CodCarrera, alumnos.Cohorte, alumnos.NacFecha, alumnos.Edad, alumnos.Nacionalidad, alumnos.LugarNac, alumnos.Domicilio, alumnos.Localidad, alumnos.Celular, alumnos.Telefono, alumnos.TituloMedia, alumnos.TituloMediaEsc, alumnos.TituloMediaJur, alumnos.TituloMediaAnio,alumnos.OtrosEstudios,alumnos.Ocupacion,alumnos.LugarOcupacion,alumnos.HsSemanales, alumnos.Hijos, alumnos.FechaEgreso, alumnos.Egresado, alumnos.Foto, alumnos.MigradoDe FROM evnevia.alumnos LEFT JOIN evnevia.carreras ON carreras.IdC = alumnos.IdC WHERE alumnos.IdAlum = " & IdAlum & "")

            If MiBool = True Then
                With GDataSet.Tables("estealum").Rows(0)
                    IdAlum = .Item("IdAlum")
                    IdC = .Item("IdC")

                    If Not IsDBNull(.Item("CodCarrera")) = True Then TxCodCarrera.Text = .Item("CodCarrera")

                    If Not IsDBNull(.Item("LegajoCarrera")) = True Then
                        LegajoCarrera = .Item("LegajoCarrera")
                        LBLegajo.Text = LegajoCarrera
                    End If

                    ' When LegajoNro is present it replaces the label set from LegajoCarrera. The
                    ' number's leading characters, as many as the career code has, are replaced by
                    ' the code itself: with CodCarrera "AB" and LegajoNro 12345, Right("12345", 5
                    ' - 2) gives "345", so the label reads "AB345".
                    If Not IsDBNull(.Item("LegajoNro")) = True Then
                        LegajoNro = .Item("LegajoNro")
                        LBLegajo.Text = "" & TxCodCarrera.Text & "" & Strings.Right(CStr(LegajoNro), Len(CStr(LegajoNro)) - Len(TxCodCarrera.Text)) & ""
                    End If

                    If Not IsDBNull(.Item("ApyNom")) = True Then TxApellidoyNombres.Text = .Item("ApyNom")
                    If Not IsDBNull(.Item("Email")) = True Then TxEmail.Text = .Item("Email")
                    If Not IsDBNull(.Item("Cohorte")) = True Then TxCohorte.Text = .Item("Cohorte")
                    ' Stored dates are shown through FechaMyAFecha rather than as the raw value.
                    ' The same applies to FechaEgreso further down.
                    If Not IsDBNull(.Item("NacFecha")) = True Then TxFechaNacimiento.Text = FechaMyAFecha(.Item("NacFecha"))

                    If Not IsDBNull(.Item("DNI")) = True Then TxNroDocumento.Text = .Item("DNI")
                    If Not IsDBNull(.Item("Edad")) = True Then LBEdad.Text = .Item("Edad")
                    If Not IsDBNull(.Item("Nacionalidad")) = True Then TxNacionalidad.Text = .Item("Nacionalidad")
                    If Not IsDBNull(.Item("LugarNac")) = True Then TxLugarDeNacimiento.Text = .Item("LugarNac")
                    If Not IsDBNull(.Item("Domicilio")) = True Then TxDomicilio.Text = .Item("Domicilio")
                    If Not IsDBNull(.Item("Localidad")) = True Then TxLocalidad.Text = .Item("Localidad")
                    If Not IsDBNull(.Item("Celular")) = True Then TxCelular.Text = .Item("Celular")
                    If Not IsDBNull(.Item("Telefono")) = True Then TxTelefonoLinea.Text = .Item("Telefono")
                    If Not IsDBNull(.Item("TituloMedia")) = True Then TxTituloEnsMedia.Text = .Item("TituloMedia")
                    If Not IsDBNull(.Item("TituloMediaEsc")) = True Then TxEscEnsMedia.Text = .Item("TituloMediaEsc")
                    If Not IsDBNull(.Item("TituloMediaJur")) = True Then TxPciaEnsMedia.Text = .Item("TituloMediaJur")
                    If Not IsDBNull(.Item("TituloMediaAnio")) = True Then TxAnioEnsMedia.Text = .Item("TituloMediaAnio")
                    If Not IsDBNull(.Item("OtrosEstudios")) = True Then TxOtrosEstudios.Text = .Item("OtrosEstudios")
                    If Not IsDBNull(.Item("Ocupacion")) = True Then TxOcupacion.Text = .Item("Ocupacion")
                    If Not IsDBNull(.Item("LugarOcupacion")) = True Then TxLugarOcupacion.Text = .Item("LugarOcupacion")
                    If Not IsDBNull(.Item("HsSemanales")) = True Then TxHsSemanales.Text = .Item("HsSemanales")
                    If Not IsDBNull(.Item("Hijos")) = True Then TxHijos.Text = .Item("Hijos")
                    If Not IsDBNull(.Item("FechaEgreso")) = True Then TxFechaEgreso.Text = FechaMyAFecha(.Item("FechaEgreso"))

                    ' The graduation box is ticked only when Egresado is non-NULL and True. In
                    ' every other case it stays unchecked, as LimpiaDatos left it.
                    If Not IsDBNull(.Item("Egresado")) = True _
                        AndAlso .Item("Egresado") = True Then CHEgreso.Checked = True

                    ' When the Foto flag is set, the photo file is named after LegajoCarrera with
                    ' a ".png" extension. PoneFoto receives its path under RutaFotoDestino and a
                    ' path with the same file name in the Temp folder under MiUbi, which is
                    ' created first if it does not exist.
                    If Not IsDBNull(.Item("Foto")) = True _
                        AndAlso .Item("Foto") = True Then

                        LinStrOrig = "" & RutaFotoDestino & "" & LegajoCarrera & ".png"
                        If Not Directory.Exists("" & MiUbi & "Temp\") Then Directory.CreateDirectory("" & MiUbi & "\Temp\")
                        LinStrFich = "" & MiUbi & "Temp\" & LegajoCarrera & ".png"
                        PoneFoto(LinStrOrig, LinStrFich)
                    End If

                    ' MigradoDe fills the origin label. Without it, the label keeps the generic
                    ' caption set by LimpiaDatos.
                    If Not IsDBNull(.Item("MigradoDe")) = True Then LBOrigen.Text = "Origen del carga: " & .Item("MigradoDe") & ""
                End With
            End If

            ' As in ArmaAlumnos, the flag is cleared on both the success path and the failure
            ' path.
            NoJodas = False

        Catch ex As Exception
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub
#End Region

#Region "HABILITA MODIFICACIONES EDTIABLES SI O NO"

    ''' <summary>
    ''' The button's caption is the only record of the current mode. The toggle compares the exact
    ''' text "Habilitar Modificación", so changing that caption anywhere breaks the switch.
    ''' </summary>
    Private Sub BtnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModificar.Click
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

    'SI TOCAS U N NUEVO CONCEPTO EN UNA FICHA DE ALUMNO
    Private Sub TxNroDocumento_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxNroDocumento.GotFocus
        ' Each GotFocus handler stores the field's text in its Tag, so the value from before
        ' editing is still available after the user types over it.
        Try
            TxNroDocumento.Tag = TxNroDocumento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The combo box is handled in the same way as the text boxes: its displayed text, not its
    ''' SelectedValue, is stored in Tag.
    ''' </summary>
    Private Sub CBModifCarrera_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBModifCarrera.GotFocus
        Try
            CBModifCarrera.Tag = CBModifCarrera.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxApellidoyNombres_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxApellidoyNombres.GotFocus
        Try
            TxApellidoyNombres.Tag = TxApellidoyNombres.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEmail_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxEmail.GotFocus
        Try
            TxEmail.Tag = TxEmail.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCohorte_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxCohorte.GotFocus
        Try
            TxCohorte.Tag = TxCohorte.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFechaNacimiento_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxFechaNacimiento.GotFocus
        Try
            TxFechaNacimiento.Tag = TxFechaNacimiento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNacionalidad_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxNacionalidad.GotFocus
        Try
            TxNacionalidad.Tag = TxNacionalidad.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarDeNacimiento_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxLugarDeNacimiento.GotFocus
        Try
            TxLugarDeNacimiento.Tag = TxLugarDeNacimiento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxDomicilio_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxDomicilio.GotFocus
        Try
            TxDomicilio.Tag = TxDomicilio.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLocalidad_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxLocalidad.GotFocus
        Try
            TxLocalidad.Tag = TxLocalidad.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCelular_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxCelular.GotFocus
        Try
            TxCelular.Tag = TxCelular.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTelefonoLinea_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxTelefonoLinea.GotFocus
        Try
            TxTelefonoLinea.Tag = TxTelefonoLinea.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTituloEnsMedia_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxTituloEnsMedia.GotFocus
        Try
            TxTituloEnsMedia.Tag = TxTituloEnsMedia.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEscEnsMedia_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxEscEnsMedia.GotFocus
        Try
            TxEscEnsMedia.Tag = TxEscEnsMedia.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

#End Region

#End Region

End Class
