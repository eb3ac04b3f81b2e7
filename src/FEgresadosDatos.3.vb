' Lets the user edit one graduate record field by field. Pressing Enter in each text box moves
' focus along a fixed chain that ends at BtnAgregarFoto, and each box's Validated handler checks
' its text and writes just that column to evnevia.egresados_datos for the row keyed by
' MEvnevia.IdEgresado. Rejected input is replaced by the value held in the control's Tag. Text set
' by code is wrapped in MGral.NoJodas True/False, and the career combo handler exits while that
' flag is up. Changing the career rebuilds the legajo, updates the grid and database, and can save
' the photo under the new legajo name; every handler catches its own errors and shows them through
' MGral.Menbox.
Partial Public Class FEgresadosDatos
    Inherits FormNoValidaAlCerrar

    ''' <summary>
    ''' Doubles each backslash and each single quote so free text can sit inside a quoted SQL
    ''' literal in the UpWGral calls below; for example O'Neil\2 becomes O''Neil\\2.
    ''' </summary>
    Private Function EscaparSql(ByVal Valor As String) As String
        Return Replace(Replace(Valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Enter moves to the next field and SuppressKeyPress keeps the key from reaching the box. The
    ''' handlers form one chain: Email, Cohorte, FechaNacimiento, Nacionalidad, LugarDeNacimiento,
    ''' Domicilio, Localidad, Celular, TelefonoLinea, TituloEnsMedia, EscEnsMedia, PciaEnsMedia,
    ''' AnioEnsMedia, OtrosEstudios, Ocupacion, LugarOcupacion, HsSemanales, Hijos, FechaEgreso,
    ''' then the photo button.
    ''' </summary>
    Private Sub TxEmail_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxEmail.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxCohorte.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the box by focus change raises its Validated event, so Enter here also triggers the
    ''' cohort check and save below.
    ''' </summary>
    Private Sub TxCohorte_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxCohorte.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxFechaNacimiento.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moving focus away runs TxFechaNacimiento_Validated, which reformats the date and saves it
    ''' with the age.
    ''' </summary>
    Private Sub TxFechaNacimiento_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxFechaNacimiento.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxNacionalidad.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNacionalidad_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxNacionalidad.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLugarDeNacimiento.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarDeNacimiento_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxLugarDeNacimiento.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxDomicilio.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxDomicilio_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxDomicilio.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLocalidad.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLocalidad_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxLocalidad.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxCelular.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Focus leaves the mobile field here, so its ChequeaCelu check and save run before the
    ''' landline box receives input.
    ''' </summary>
    Private Sub TxCelular_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxCelular.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxTelefonoLinea.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTelefonoLinea_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxTelefonoLinea.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxTituloEnsMedia.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxTituloEnsMedia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxTituloEnsMedia.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxEscEnsMedia.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEscEnsMedia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxEscEnsMedia.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxPciaEnsMedia.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxPciaEnsMedia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxPciaEnsMedia.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxAnioEnsMedia.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The chain runs through fields whose Validated handlers are not in this part of the class;
    ''' only the focus order is set here.
    ''' </summary>
    Private Sub TxAnioEnsMedia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxAnioEnsMedia.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxOtrosEstudios.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOtrosEstudios_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxOtrosEstudios.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxOcupacion.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOcupacion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxOcupacion.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLugarOcupacion.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarOcupacion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxLugarOcupacion.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxHsSemanales.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHsSemanales_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxHsSemanales.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxHijos.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHijos_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxHijos.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxFechaEgreso.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Last link in the chain: focus goes to the photo button instead of another text box.
    ''' </summary>
    Private Sub TxFechaEgreso_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxFechaEgreso.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                BtnAgregarFoto.Focus()
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reassigns the open record to the chosen career: it validates identity, rebuilds the career
    ''' legajo, renames the photo and saves IdC plus legajo. The combo is always cleared afterwards,
    ''' so each selection acts once.
    ''' </summary>
    Private Sub CBModifCarrera_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles CBModifCarrera.SelectedValueChanged
        Try
            ' The handler clears the combo itself with NoJodas raised; this guard stops those
            ' programmatic changes from running the whole update again.
            If MGral.NoJodas Then Exit Sub
            ' An empty combo text means the selection was cleared, so there is nothing to apply.
            If CBModifCarrera.Text = "" Then Exit Sub

            ' Looks up the career code for the selected IdC; SelectedValue is concatenated
            ' unquoted, so it is treated as a numeric key.
            Dim MiCodC As String = MUpD.SelectValorMy("evnevia.carreras", "SELECT CodCarrera FROM evnevia.carreras" & _
                                         " WHERE IdC = " & CBModifCarrera.SelectedValue & "")

            ' If ChequeaIdentidad rejects the name, career and document combination, the combo is
            ' reset and focus returns to the name box, and nothing is written to the record.
            If Not MEvnevia.ChequeaIdentidad(False, TxApellidoyNombres.Text, CBModifCarrera.SelectedValue, MiCodC, TxNroDocumento.Text) Then
                MGral.NoJodas = True
                CBModifCarrera.Text = ""
                CBModifCarrera.SelectedText = ""
                TxApellidoyNombres.Focus()
                Me.Cursor = Cursors.Default
                MGral.NoJodas = False
                Exit Sub
            End If

            ' Only the first grid row whose IdEgresado matches the open record is updated, because
            ' of the Exit For. If no row matches, MEvnevia.IdC and TxCodCarrera still change but
            ' the database and legajo do not.
            Me.Cursor = Cursors.WaitCursor
            MEvnevia.IdC = CBModifCarrera.SelectedValue

            TxCodCarrera.Text = MiCodC

            With DGEgresados
                For MicoL As Long = 0 To .Rows.Count - 1
                    If .Rows(MicoL).Cells("IdEgresado").Value = MEvnevia.IdEgresado Then

                        ' The new legajo is the career code followed by every digit of the current
                        ' legajo, in order; for example, code PR and legajo TS0457 give PR0457.
                        ' Letters of the old career code are dropped because only numeric
                        ' characters are appended.
                        MGral.MiStr = TxCodCarrera.Text
                        For micol2 As Integer = 1 To Len(LBLegajo.Text)
                            If IsNumeric(Mid(LBLegajo.Text, micol2, 1)) Then
                                MGral.MiStr = "" & MGral.MiStr & "" & Mid(LBLegajo.Text, micol2, 1) & ""
                            End If
                        Next
                        'GUARDO LA FOTO SEGUN LEGAJO CARRERA
                        If Not IsNothing(PicFoto.Image) Then
                            ' This must run before LegajoCarrera is overwritten, because the
                            ' source file in the Temp folder is named after the old legajo and the
                            ' target after the new one. It is skipped when no photo is loaded.
                            GuardarArchivoYRef("" & MConexiones.MiUbi & "Temp\" & MEvnevia.LegajoCarrera & ".png",
                                                "" & MGral.MiStr & ".png")
                        End If

                        MEvnevia.LegajoCarrera = MGral.MiStr
                        LBLegajo.Text = MEvnevia.LegajoCarrera
                        ' Keeps the grid row in step with the value about to be saved, so the list
                        ' shows the new legajo without a reload.
                        .Rows(MicoL).Cells("LegajoCarrera").Value = MEvnevia.LegajoCarrera

                        ' IdC and the new legajo are written in one update so the two columns
                        ' never disagree; the result goes to MGral.MiBool and is not checked here.
                        MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "IdC=" & MEvnevia.IdC & ",LegajoCarrera= '" & MEvnevia.LegajoCarrera & "'",
                                              "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")

                        Exit For
                    End If
                Next
                ' Reached after a match or no match alike; the combo reset happens under NoJodas
                ' so clearing it does not re-enter this handler.
                MGral.NoJodas = True
                CBModifCarrera.Text = ""
                CBModifCarrera.SelectedText = ""
                TxApellidoyNombres.Focus()
                Me.Cursor = Cursors.Default
                MGral.NoJodas = False
            End With

        Catch ex As Exception
            ' On any error the combo and cursor are reset the same way, but focus stays where it
            ' is, and the message is shown last.
            MGral.NoJodas = True
            CBModifCarrera.Text = ""
            CBModifCarrera.SelectedText = ""
            Me.Cursor = Cursors.Default
            MGral.NoJodas = False
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' An empty email skips ChequeMail and is saved as an empty string. A non-empty address that
    ''' fails the check against the document number is reverted to the Tag value and not saved.
    ''' </summary>
    Private Sub TxEmail_Validated(sender As Object, e As System.EventArgs) Handles TxEmail.Validated
        Try
            If Not TxEmail.Text = "" Then
                If Not MEvnevia.ChequeMail(TxEmail.Text, TxNroDocumento.Text) Then
                    MGral.NoJodas = True
                    TxEmail.Text = TxEmail.Tag
                    MGral.NoJodas = False
                    Exit Sub
                End If
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "Email='" & EscaparSql(TxEmail.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Non-numeric text, including an empty box, shows the NoNum notice and restores the Tag value
    ''' without saving.
    ''' </summary>
    Private Sub TxCohorte_Validated(sender As Object, e As System.EventArgs) Handles TxCohorte.Validated
        Try
            If Not IsNumeric(TxCohorte.Text) Then
                MGral.NoNum()
                MGral.NoJodas = True
                TxCohorte.Text = TxCohorte.Tag
                MGral.NoJodas = False
                Exit Sub
            End If

            ' The accepted range is 1994 through MEvnevia.CohorteIngreso, inclusive at both ends.
            ' CLng rounds fractions to the nearest even integer, so 2001.5 is checked and stored
            ' as 2002.
            If CLng(TxCohorte.Text) > MEvnevia.CohorteIngreso Or CLng(TxCohorte.Text) < 1994 Then
                ' The upper bound comes from MEvnevia.CohorteIngreso at the time of the check, so
                ' the message shows the limit that was applied.
                MGral.Menbox("Año fuera de rango (1994-" & MEvnevia.CohorteIngreso & ").")
                MGral.NoJodas = True
                TxCohorte.Text = TxCohorte.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            ' Saved unquoted as the CLng value, so the stored number is the rounded one the range
            ' check used.
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "Cohorte=" & CLng(TxCohorte.Text) & "",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rejects text IsDate cannot parse, then rewrites the box through MFechas.FechaL before
    ''' checking the year. A birth year from Y-70 through Y-15 is accepted, where Y is the current
    ''' year.
    ''' </summary>
    Private Sub TxFechaNacimiento_Validated(sender As Object, e As System.EventArgs) Handles TxFechaNacimiento.Validated
        Try
            If Not IsDate(TxFechaNacimiento.Text) Then
                MGral.NoFecha()
                MGral.NoJodas = True
                TxFechaNacimiento.Text = TxFechaNacimiento.Tag
                MGral.NoJodas = False
                Exit Sub
            End If

            TxFechaNacimiento.Text = MFechas.FechaL(TxFechaNacimiento.Text)

            ' Both bounds are inclusive: if the current year is Y, Y-15 and Y-70 pass, while Y-14
            ' and Y-71 are refused. The message names the upper bound first.
            If Year(TxFechaNacimiento.Text) > Year(Today) - 15 Or Year(TxFechaNacimiento.Text) < Year(Today) - 70 Then
                MGral.Menbox("Año fuera de rango (" & Year(Today) - 15 & "-" & Year(Today) - 70 & ").")
                MGral.NoJodas = True
                TxFechaNacimiento.Text = TxFechaNacimiento.Tag
                MGral.NoJodas = False
                Exit Sub
            End If
            ' The age is derived from the reformatted date and then parsed with CLng for saving. A
            ' non-numeric age raises an exception into the Catch, so neither the date nor the age
            ' is written.
            LBEdad.Text = MEvnevia.calculaUnaEdad(TxFechaNacimiento.Text)

            ' The date and age go out in one update; QuitaHora is applied to the date text before
            ' it is quoted.
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos",
                        "NacFecha='" & MFechas.QuitaHora(TxFechaNacimiento.Text) & "',Edad=" & CLng(LBEdad.Text) & "",
                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' No validation here: any text, including an empty string, is escaped and saved as typed.
    ''' </summary>
    Private Sub TxNacionalidad_Validated(sender As Object, e As System.EventArgs) Handles TxNacionalidad.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "Nacionalidad='" & EscaparSql(TxNacionalidad.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as nationality: the place of birth is saved escaped, with no format check.
    ''' </summary>
    Private Sub TxLugarDeNacimiento_Validated(sender As Object, e As System.EventArgs) Handles TxLugarDeNacimiento.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "LugarNac='" & EscaparSql(TxLugarDeNacimiento.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Address text is saved escaped; an empty box clears the column.
    ''' </summary>
    Private Sub TxDomicilio_Validated(sender As Object, e As System.EventArgs) Handles TxDomicilio.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "Domicilio='" & EscaparSql(TxDomicilio.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Locality is saved escaped and unchecked, like the other free-text fields.
    ''' </summary>
    Private Sub TxLocalidad_Validated(sender As Object, e As System.EventArgs) Handles TxLocalidad.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "Localidad='" & EscaparSql(TxLocalidad.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ChequeaCelu returns a status in MGral.MiStr: "No válido." restores the Tag and skips the
    ''' save, and "Corregido." replaces the text with MGral.MiBox before saving. Any other status
    ''' keeps the typed text, and an empty box skips the check and saves an empty value.
    ''' </summary>
    Private Sub TxCelular_Validated(sender As Object, e As System.EventArgs) Handles TxCelular.Validated
        Try
            If Not TxCelular.Text = "" Then
                MGral.MiStr = MEvnevia.ChequeaCelu(TxCelular.Text)
                If MGral.MiStr = "No válido." Then
                    MGral.NoJodas = True
                    TxCelular.Text = TxCelular.Tag
                    MGral.NoJodas = False
                    Exit Sub
                End If
                If MGral.MiStr = "Corregido." Then
                    MGral.NoJodas = True
                    TxCelular.Text = MGral.MiBox
                    MGral.NoJodas = False
                End If
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "Celular='" & EscaparSql(TxCelular.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the mobile field but uses ChequeaTelefono. The ElseIf means only one of the two
    ''' statuses is acted on.
    ''' </summary>
    Private Sub TxTelefonoLinea_Validated(sender As Object, e As System.EventArgs) Handles TxTelefonoLinea.Validated
        Try
            If Not TxTelefonoLinea.Text = "" Then
                MGral.MiStr = MEvnevia.ChequeaTelefono(TxTelefonoLinea.Text)
                If MGral.MiStr = "No válido." Then
                    MGral.NoJodas = True
                    TxTelefonoLinea.Text = TxTelefonoLinea.Tag
                    MGral.NoJodas = False
                    Exit Sub
                ElseIf MGral.MiStr = "Corregido." Then
                    MGral.NoJodas = True
                    TxTelefonoLinea.Text = MGral.MiBox
                    MGral.NoJodas = False
                End If
            End If
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "Telefono='" & EscaparSql(TxTelefonoLinea.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The secondary-school title is saved escaped with no format check.
    ''' </summary>
    Private Sub TxTituloEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxTituloEnsMedia.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "TituloMedia='" & EscaparSql(TxTituloEnsMedia.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The school name goes to TituloMediaEsc, escaped and unchecked.
    ''' </summary>
    Private Sub TxEscEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxEscEnsMedia.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "TituloMediaEsc='" & EscaparSql(TxEscEnsMedia.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The province text is stored in TituloMediaJur, escaped; an empty box clears it.
    ''' </summary>
    Private Sub TxPciaEnsMedia_Validated(sender As Object, e As System.EventArgs) Handles TxPciaEnsMedia.Validated
        Try
            MGral.MiBool = MUpD.UpWGral("evnevia.egresados_datos", "TituloMediaJur='" & EscaparSql(TxPciaEnsMedia.Text) & "'",
                                        "WHERE IdEgresado = " & MEvnevia.IdEgresado & "")
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
End Class
