' Event handlers for a graduate-records form. Filter changes (the career and cohort combos, or
' Enter in the name, document or legajo filter boxes) rebuild the grid through ArmaEgresados. Grid
' clicks and arrow keys put a row index into IRowSelec. TomaDatosEgresados then resets the detail
' panel with LimpiaDatos and loads that graduate's full record from the database into it. The
' shared NoJodas flag is raised for the whole load so the combo handlers skip their rebuild
' meanwhile. GotFocus handlers save each field's text in its Tag, and Enter in some detail fields
' moves focus forward.
Partial Public Class FEgresadosDatos
    Inherits FormNoValidaAlCerrar

    Private Sub CBCarreras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBCarreras.SelectedIndexChanged

        Try
            ' Returns without rebuilding while NoJodas is True. TomaDatosEgresados holds it True
            ' during a record load, so combo changes in that window do not reload the grid.
            If NoJodas = True Then Exit Sub
            ArmaEgresados()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same guard and rebuild as the career combo; changing either filter reruns the whole grid
    ''' query through ArmaEgresados.
    ''' </summary>
    Private Sub CBCohortes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBCohortes.SelectedIndexChanged

        Try
            If NoJodas = True Then Exit Sub
            ArmaEgresados()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxFilApYNom_KeyDown(sender As Object, e As KeyEventArgs) Handles TxFilApYNom.KeyDown

        Try
            ' Only Enter applies the filter, so typing in the box does not rerun the query on each
            ' keystroke. SuppressKeyPress stops the Enter key from also reaching the text box.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ArmaEgresados()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxFilDocumento_KeyDown(sender As Object, e As KeyEventArgs) Handles TxFilDocumento.KeyDown

        Try
            ' Same Enter-to-filter pattern as the name filter, for the document box.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ArmaEgresados()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxFilLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxFilLegajo.KeyDown

        Try
            ' Same Enter-to-filter pattern, for the legajo box.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ArmaEgresados()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub LimpiaDatos()

        Try
            ' Zeroes the selected-record identifiers and the legajo values so a following load
            ' starts without values left over from the previous graduate. TomaDatosEgresados only
            ' overwrites legajo values whose columns are not null.
            IdC = 0
            IdEgresado = 0

            LegajoNro = 0
            LegajoCarrera = ""

            TxCodCarrera.Text = ""

            ' Labels go back to their placeholder texts rather than empty. The photo is released
            ' by setting Image to Nothing, and the egreso check box is unchecked.
            LBListadoTitulo.Text = "Listado de Egresados"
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

    Private Sub DGEgresados_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGEgresados.CellContentClick

        Try
            ' RowIndex -1 means the header row was clicked. That empties the detail panel and
            ' removes the grid selection instead of loading a record.
            If e.RowIndex = -1 Then
                LimpiaDatos()
                DGEgresados.ClearSelection()
                Exit Sub
            End If
            ' The row is taken from CurrentRow rather than e.RowIndex. For a content click these
            ' normally match, since the click makes that row current.
            IRowSelec = DGEgresados.CurrentRow.Index
            TomaDatosEgresados()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub DGEgresados_KeyDown(sender As Object, e As KeyEventArgs) Handles DGEgresados.KeyDown

        Try

            ' KeyDown fires before the grid moves its current row, so the handler computes the row
            ' the arrow is about to land on (current ±1) and loads it ahead of the move.
            If e.KeyCode = Keys.Up Then
                ' At the first row Up is ignored, so the index never goes to -1.
                If DGEgresados.CurrentRow.Index > 0 Then
                    IRowSelec = DGEgresados.CurrentRow.Index - 1
                    TomaDatosEgresados()
                End If
            ElseIf e.KeyCode = Keys.Down Then
                ' At the last row Down is ignored. For example, with 5 rows, index 4 is not less
                ' than 5 - 1 = 4, so nothing loads.
                If DGEgresados.CurrentRow.Index < DGEgresados.Rows.Count - 1 Then
                    IRowSelec = DGEgresados.CurrentRow.Index + 1
                    TomaDatosEgresados()
                End If
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the graduate at grid row IRowSelec into the detail controls. Keys come from the grid
    ''' row, then one SELECT fetches every detail column, and each non-null value fills its control.
    ''' Null columns keep the defaults LimpiaDatos just set.
    ''' </summary>
    Private Sub TomaDatosEgresados()
        Try
            Dim Fila As DataRow
            Dim oNombreFoto, oFotoEnCarpetaDestino As String
            ' Raised before LimpiaDatos and cleared on both the success and the exception path, so
            ' the combo handlers stay silent only for the duration of this load.
            NoJodas = True

            LimpiaDatos()
            With DGEgresados
                ' IdEgresado comes from the grid cell with CLng. The two legajo cells are read
                ' only when not DBNull, otherwise the zero and empty values from LimpiaDatos
                ' remain.
                IdEgresado = CLng(.Rows(CInt(IRowSelec)).Cells("IdEgresado").Value)
                If IsDBNull(.Rows(CInt(IRowSelec)).Cells("LegajoCarrera").Value) = False Then LegajoCarrera = CStr(.Rows(CInt(IRowSelec)).Cells("LegajoCarrera").Value)
                If IsDBNull(.Rows(CInt(IRowSelec)).Cells("LegajoNro").Value) = False Then LegajoNro = CLng(.Rows(CInt(IRowSelec)).Cells("LegajoNro").Value)
            End With

            ' The id is concatenated as a number into the WHERE clause. The LEFT JOIN still
            ' returns the graduate when no career matches IdC, with CodCarrera then null. The
            ' result lands in GDataSet table "estealum", and the fields are read only when
            ' SelectSinGridMy returns True.
            MiBool = SelectSinGridMy("estealum", "SELECT egresados_datos.IdEgresado, " & _
                                                      "egresados_datos.LegajoCarrera, " & _
                                                      "egresados_datos.LegajoNro, " & _
                                                      "egresados_datos.ApyNom, " & _
                                                      "egresados_datos.DNI, " & _
                                                      "egresados_datos.Email, " & _
                                                      "egresados_datos.IdC, " & _
                                                      "carreras.CodCarrera, " & _
                                                      "egresados_datos.Cohorte, " & _
                                                      "egresados_datos.NacFecha, " & _
                                                      "egresados_datos.Edad, " & _
                                                      "egresados_datos.Nacionalidad, " & _
                                                      "egresados_datos.LugarNac, " & _
                                                      "egresados_datos.Domicilio, " & _
                                                      "egresados_datos.Localidad, " & _
                                                      "egresados_datos.Celular, " & _
                                                      "egresados_datos.Telefono, " & _
                                                      "egresados_datos.TituloMedia, " & _
                                                      "egresados_datos.TituloMediaEsc, " & _
                                                      "egresados_datos.TituloMediaJur, " & _
                                                      "egresados_datos.TituloMediaAnio," & _
                                                      "egresados_datos.OtrosEstudios," & _
                                                      "egresados_datos.Ocupacion," & _
                                                      "egresados_datos.LugarOcupacion," & _
                                                      "egresados_datos.HsSemanales, " & _
                                                      "egresados_datos.Hijos, " & _
                                                      "egresados_datos.FechaEgreso, " & _
                                                      "egresados_datos.Egresado, " & _
                                                      "egresados_datos.Foto, " & _
                                                      "egresados_datos.MigradoDe " & _
                                                      "FROM evnevia.egresados_datos " & _
                                                      "LEFT JOIN evnevia.carreras ON carreras.IdC = egresados_datos.IdC " & _
                                                      "WHERE egresados_datos.IdEgresado = " & IdEgresado & "")

            If MiBool Then

                ' Reads only the first row of the result table; any further rows are ignored.
                Fila = GDataSet.Tables("estealum").Rows(0)

                IdEgresado = CLng(Fila("IdEgresado"))
                IdC = CLng(Fila("IdC"))

                If Not IsDBNull(Fila("CodCarrera")) Then
                    ' The career code also drives the legajo label below, so it must be filled
                    ' before LegajoNro is handled.
                    TxCodCarrera.Text = CStr(Fila("CodCarrera"))
                End If

                'Completo Legajo
                If Not IsDBNull(Fila("LegajoCarrera")) Then
                    LegajoCarrera = CStr(Fila("LegajoCarrera"))
                    ' The label first shows LegajoCarrera. It is replaced just below when
                    ' LegajoNro is not null.
                    LBLegajo.Text = LegajoCarrera
                End If

                'Completo Legajo
                If Not IsDBNull(Fila("LegajoNro")) Then
                    LegajoNro = CLng(Fila("LegajoNro"))
                    ' Builds the label from the career code plus the trailing digits of LegajoNro,
                    ' dropping as many leading characters as the code has. Example: code "ENF"
                    ' with LegajoNro 100057 gives Right("100057", 6 - 3) = "057", shown as
                    ' "ENF057". A code longer than the number makes the length negative, Right
                    ' raises, and the catch reports it.
                    LBLegajo.Text = "" & TxCodCarrera.Text & "" & Microsoft.VisualBasic.Right(CStr(LegajoNro), Microsoft.VisualBasic.Len(CStr(LegajoNro)) - Microsoft.VisualBasic.Len(TxCodCarrera.Text)) & ""
                End If

                If Not IsDBNull(Fila("ApyNom")) Then
                    TxApellidoyNombres.Text = CStr(Fila("ApyNom"))
                End If

                If Not IsDBNull(Fila("Email")) Then
                    TxEmail.Text = CStr(Fila("Email"))
                End If

                If Not IsDBNull(Fila("Cohorte")) Then
                    TxCohorte.Text = CStr(Fila("Cohorte"))
                End If

                If Not IsDBNull(Fila("NacFecha")) Then
                    ' Date columns arrive as MySqlDateTime and are turned into display text by
                    ' FechaMyAFecha. FechaEgreso below uses the same conversion.
                    TxFechaNacimiento.Text = FechaMyAFecha(CType(Fila("NacFecha"), MySql.Data.Types.MySqlDateTime))
                End If

                If Not IsDBNull(Fila("DNI")) Then
                    TxNroDocumento.Text = CStr(Fila("DNI"))
                End If

                If Not IsDBNull(Fila("Edad")) Then
                    ' Age is shown as stored in the Edad column, not computed from the birth date.
                    LBEdad.Text = CStr(Fila("Edad"))
                End If

                If Not IsDBNull(Fila("Nacionalidad")) Then
                    TxNacionalidad.Text = CStr(Fila("Nacionalidad"))
                End If

                If Not IsDBNull(Fila("LugarNac")) Then
                    TxLugarDeNacimiento.Text = CStr(Fila("LugarNac"))
                End If

                If Not IsDBNull(Fila("Domicilio")) Then
                    TxDomicilio.Text = CStr(Fila("Domicilio"))
                End If

                If Not IsDBNull(Fila("Localidad")) Then
                    TxLocalidad.Text = CStr(Fila("Localidad"))
                End If

                If Not IsDBNull(Fila("Celular")) Then
                    TxCelular.Text = CStr(Fila("Celular"))
                End If

                If Not IsDBNull(Fila("Telefono")) Then
                    TxTelefonoLinea.Text = CStr(Fila("Telefono"))
                End If

                If Not IsDBNull(Fila("TituloMedia")) Then
                    TxTituloEnsMedia.Text = CStr(Fila("TituloMedia"))
                End If

                If Not IsDBNull(Fila("TituloMediaEsc")) Then
                    TxEscEnsMedia.Text = CStr(Fila("TituloMediaEsc"))
                End If

                If Not IsDBNull(Fila("TituloMediaJur")) Then
                    ' TituloMediaJur is shown in the province field of the secondary-school block.
                    TxPciaEnsMedia.Text = CStr(Fila("TituloMediaJur"))
                End If

                If Not IsDBNull(Fila("TituloMediaAnio")) Then
                    TxAnioEnsMedia.Text = CStr(Fila("TituloMediaAnio"))
                End If

                If Not IsDBNull(Fila("OtrosEstudios")) Then
                    TxOtrosEstudios.Text = CStr(Fila("OtrosEstudios"))
                End If

                If Not IsDBNull(Fila("Ocupacion")) Then
                    TxOcupacion.Text = CStr(Fila("Ocupacion"))
                End If

                If Not IsDBNull(Fila("LugarOcupacion")) Then
                    TxLugarOcupacion.Text = CStr(Fila("LugarOcupacion"))
                End If

                If Not IsDBNull(Fila("HsSemanales")) Then
                    TxHsSemanales.Text = CStr(Fila("HsSemanales"))
                End If

                If Not IsDBNull(Fila("Hijos")) Then
                    TxHijos.Text = CStr(Fila("Hijos"))
                End If

                If Not IsDBNull(Fila("FechaEgreso")) Then
                    ' A null egreso date leaves the box empty from LimpiaDatos.
                    TxFechaEgreso.Text = FechaMyAFecha(CType(Fila("FechaEgreso"), MySql.Data.Types.MySqlDateTime))
                End If

                ' AndAlso keeps the comparison from running on a DBNull value. The box stays
                ' unchecked from LimpiaDatos unless the column is True.
                If Not IsDBNull(Fila("Egresado")) AndAlso Fila("Egresado") = True Then
                    CHEgreso.Checked = True
                End If

                ' The photo is shown only when the Foto flag column is True. The file name is
                ' MEvnevia.LegajoCarrera plus ".png", used both under RutaFotoDestino and under
                ' the local Temp folder.
                If Not IsDBNull(Fila("Foto")) AndAlso Fila("Foto") = True Then

                    oFotoEnCarpetaDestino = "" & MGral.RutaFotoDestino & "" & MEvnevia.LegajoCarrera & ".png"
                    ' The Temp folder under MiUbi is created if absent, before PoneFoto is given a
                    ' path inside it.
                    If Not IO.Directory.Exists("" & MConexiones.MiUbi & "Temp\") Then
                        IO.Directory.CreateDirectory("" & MConexiones.MiUbi & "\Temp\")
                    End If

                    oNombreFoto = "" & MConexiones.MiUbi & "Temp\" & MEvnevia.LegajoCarrera & ".png"

                    ' PoneFoto receives the photo path in the destination folder first and the
                    ' Temp path second.
                    PoneFoto(oFotoEnCarpetaDestino, oNombreFoto)

                End If

                ' The data-origin label is replaced only when MigradoDe has a value; otherwise the
                ' default "Origen de la Carga:" text from LimpiaDatos remains.
                If Not IsDBNull(Fila("MigradoDe")) Then LBOrigen.Text = "Origen del carga: " & Fila("MigradoDe") & ""

            End If

            ' Lowered on success so later combo changes rebuild the grid again.
            NoJodas = False
        Catch ex As Exception
            ' Lowered here too, or a failed load would leave every later combo change ignored.
            NoJodas = False
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxNroDocumento_GotFocus(sender As Object, e As EventArgs) Handles TxNroDocumento.GotFocus

        Try
            ' Tag keeps the text the field had when it gained focus, so the value before editing
            ' stays available for comparison with the edited text. Each GotFocus handler below
            ' does the same for its own control.
            TxNroDocumento.Tag = TxNroDocumento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub CBModifCarrera_GotFocus(sender As Object, e As EventArgs) Handles CBModifCarrera.GotFocus
        Try
            ' Same pre-edit snapshot for the career combo, using its displayed text rather than
            ' the selected index.
            CBModifCarrera.Tag = CBModifCarrera.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxApellidoyNombres_GotFocus(sender As Object, e As EventArgs) Handles TxApellidoyNombres.GotFocus
        Try
            ' Pre-edit snapshot of the name field.
            TxApellidoyNombres.Tag = TxApellidoyNombres.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEmail_GotFocus(sender As Object, e As EventArgs) Handles TxEmail.GotFocus
        Try
            ' Pre-edit snapshot of the email field.
            TxEmail.Tag = TxEmail.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCohorte_GotFocus(sender As Object, e As EventArgs) Handles TxCohorte.GotFocus
        Try
            ' Pre-edit snapshot of the cohort field.
            TxCohorte.Tag = TxCohorte.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFechaNacimiento_GotFocus(sender As Object, e As EventArgs) Handles TxFechaNacimiento.GotFocus
        Try
            ' The snapshot is the displayed date text produced by FechaMyAFecha, not the database
            ' value.
            TxFechaNacimiento.Tag = TxFechaNacimiento.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNacionalidad_GotFocus(sender As Object, e As EventArgs) Handles TxNacionalidad.GotFocus
        Try
            ' Pre-edit snapshot of the nationality field.
            TxNacionalidad.Tag = TxNacionalidad.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarDeNacimiento_GotFocus(sender As Object, e As EventArgs) Handles TxLugarDeNacimiento.GotFocus
        Try
            ' Pre-edit snapshot of the birthplace field.
            TxLugarDeNacimiento.Tag = TxLugarDeNacimiento.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxDomicilio_GotFocus(sender As Object, e As EventArgs) Handles TxDomicilio.GotFocus
        Try
            ' Pre-edit snapshot of the address field.
            TxDomicilio.Tag = TxDomicilio.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLocalidad_GotFocus(sender As Object, e As EventArgs) Handles TxLocalidad.GotFocus
        Try
            ' Pre-edit snapshot of the locality field.
            TxLocalidad.Tag = TxLocalidad.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCelular_GotFocus(sender As Object, e As EventArgs) Handles TxCelular.GotFocus
        Try
            ' Pre-edit snapshot of the mobile phone field.
            TxCelular.Tag = TxCelular.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTelefonoLinea_GotFocus(sender As Object, e As EventArgs) Handles TxTelefonoLinea.GotFocus
        Try
            ' Pre-edit snapshot of the landline field.
            TxTelefonoLinea.Tag = TxTelefonoLinea.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTituloEnsMedia_GotFocus(sender As Object, e As EventArgs) Handles TxTituloEnsMedia.GotFocus
        Try
            ' Pre-edit snapshot of the secondary-school title field.
            TxTituloEnsMedia.Tag = TxTituloEnsMedia.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEscEnsMedia_GotFocus(sender As Object, e As EventArgs) Handles TxEscEnsMedia.GotFocus
        Try
            ' Pre-edit snapshot of the secondary-school name field.
            TxEscEnsMedia.Tag = TxEscEnsMedia.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxPciaEnsMedia_GotFocus(sender As Object, e As EventArgs) Handles TxPciaEnsMedia.GotFocus
        Try
            ' Pre-edit snapshot of the secondary-school province field.
            TxPciaEnsMedia.Tag = TxPciaEnsMedia.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxAnioEnsMedia_GotFocus(sender As Object, e As EventArgs) Handles TxAnioEnsMedia.GotFocus
        Try
            ' Pre-edit snapshot of the secondary-school year field.
            TxAnioEnsMedia.Tag = TxAnioEnsMedia.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOtrosEstudios_GotFocus(sender As Object, e As EventArgs) Handles TxOtrosEstudios.GotFocus
        Try
            ' Pre-edit snapshot of the other-studies field.
            TxOtrosEstudios.Tag = TxOtrosEstudios.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOcupacion_GotFocus(sender As Object, e As EventArgs) Handles TxOcupacion.GotFocus
        Try
            ' Pre-edit snapshot of the occupation field.
            TxOcupacion.Tag = TxOcupacion.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarOcupacion_GotFocus(sender As Object, e As EventArgs) Handles TxLugarOcupacion.GotFocus
        Try
            ' Pre-edit snapshot of the workplace field.
            TxLugarOcupacion.Tag = TxLugarOcupacion.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHsSemanales_GotFocus(sender As Object, e As EventArgs) Handles TxHsSemanales.GotFocus
        Try
            ' Pre-edit snapshot of the weekly-hours field.
            TxHsSemanales.Tag = TxHsSemanales.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHijos_GotFocus(sender As Object, e As EventArgs) Handles TxHijos.GotFocus
        Try
            ' Pre-edit snapshot of the children field.
            TxHijos.Tag = TxHijos.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFechaEgreso_GotFocus(sender As Object, e As EventArgs) Handles TxFechaEgreso.GotFocus
        Try
            ' Same snapshot as the birth-date field; the egreso date is also stored as formatted
            ' text.
            TxFechaEgreso.Tag = TxFechaEgreso.Text

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNroDocumento_KeyDown(sender As Object, e As KeyEventArgs) Handles TxNroDocumento.KeyDown

        Try
            ' Enter moves through the detail fields in a fixed chain: document, then career code,
            ' then name, then email. SuppressKeyPress keeps the key from being processed by the
            ' box being left.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True

                TxCodCarrera.Focus()
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxCodCarrera_KeyDown(sender As Object, e As KeyEventArgs) Handles TxCodCarrera.KeyDown

        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True

                ' Second step of the Enter chain, from career code to name.
                TxApellidoyNombres.Focus()
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxApellidoyNombres_KeyDown(sender As Object, e As KeyEventArgs) Handles TxApellidoyNombres.KeyDown

        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True

                ' Last step of the Enter chain handled here, from name to email.
                TxEmail.Focus()
            End If

        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

End Class
