' Shows the stored record of one inactive student when a row is picked in the DGAlumnos grid.
' Enter in the legajo filter box rebuilds the grid through ArmaInactivos. A click or an Up/Down
' key in the grid sets the shared IRowSelec and calls TomaDatosAlumnos. That method blanks the
' form with LimpiaDatos, reads the row's ids, queries inactivos_datos joined with carreras by
' IdAlum, and fills the boxes, labels and photo from the first row returned. The form-level fields
' IdC, IdAlum, LegajoNro, LegajoCarrera, IRowSelec and NoJodas are shared by these methods, and
' each GotFocus and KeyDown handler works on a single box.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class FInactivosDatos
    Inherits FormNoValidaAlCerrar

    '****************************************************************************************
    'Busco Inactivos para data
    '****************************************************************************************
    'filtro por pantalla alumnos por legajo
    Private Sub TxFilLegajo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxFilLegajo.KeyDown
        Try
            ' Enter rebuilds the inactive-student list, and SuppressKeyPress stops the key from
            ' also reaching the filter box as a keypress.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ArmaInactivos()
            End If
        Catch ex As Exception
            ' Every handler in this form reports exceptions through Menbox instead of letting them
            ' reach the caller, so a failure shows a message and the form stays open.
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the shared ids and every displayed field to an empty state. TomaDatosAlumnos calls
    ''' it first, so any column that comes back DBNull leaves its box blank rather than showing the
    ''' previously selected student's value.
    ''' </summary>
    Private Sub LimpiaDatos()
        Try
            ' The ids are reset as well as the boxes, so after a failed or empty lookup they no
            ' longer hold the previous student's numbers.
            IdC = 0
            IdAlum = 0
            LegajoNro = 0
            LegajoCarrera = ""

            TxCodCarrera.Text = ""
            LBListadoTitulo.Text = "Listado de Alumnos Inactivos"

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

            ' Labels get placeholder text rather than an empty string, and the photo is removed,
            ' so a student without a photo shows none.
            LBEdad.Text = "..."
            LBLegajo.Text = "..."
            LBOrigen.Text = "Origen de la Carga:"
            PicFoto.Image = Nothing

        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DGAlumnos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGAlumnos.CellContentClick
        Try
            ' RowIndex -1 is a header click: the details are cleared and the selection removed, so
            ' no student appears selected.
            If e.RowIndex = -1 Then
                LimpiaDatos()
                DGAlumnos.ClearSelection()
                Exit Sub
            End If
            ' IRowSelec is the shared row index that TomaDatosAlumnos reads, so it must be set
            ' before that call.
            IRowSelec = DGAlumnos.CurrentRow.Index
            TomaDatosAlumnos()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub DGAlumnos_KeyDown(sender As Object, e As KeyEventArgs) Handles DGAlumnos.KeyDown
        Try
            ' KeyDown runs before the grid moves its current row, so the index is shifted by one
            ' to load the row the arrow key is about to select.
            ' Nothing to load past the first or the last row.
            If e.KeyCode = Keys.Up Then
                If DGAlumnos.CurrentRow.Index = 0 Then Exit Sub
                IRowSelec = DGAlumnos.CurrentRow.Index - 1
                TomaDatosAlumnos()
            ElseIf e.KeyCode = Keys.Down Then
                If DGAlumnos.CurrentRow.Index = DGAlumnos.Rows.Count - 1 Then Exit Sub
                IRowSelec = DGAlumnos.CurrentRow.Index + 1
                TomaDatosAlumnos()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the student at grid row IRowSelec into the form. NoJodas stays True while the fields
    ''' are being filled and is set back to False on both the normal and the exception path, so a
    ''' failed load never leaves it raised.
    ''' </summary>
    Private Sub TomaDatosAlumnos()
        Try
            NoJodas = True
            LimpiaDatos()

            ' Toma Datos Del Grid

            With DGAlumnos
                ' IdAlum is taken from the grid and used as the lookup key. For the two legajo
                ' cells a DBNull keeps the defaults from LimpiaDatos ("" and 0) instead of
                ' assigning DBNull to the fields.
                IdAlum = .Rows(IRowSelec).Cells("IdAlum").Value
                If IsDBNull(.Rows(IRowSelec).Cells("LegajoCarrera").Value) = False Then LegajoCarrera = .Rows(IRowSelec).Cells("LegajoCarrera").Value
                If IsDBNull(.Rows(IRowSelec).Cells("LegajoNro").Value) = False Then LegajoNro = .Rows(IRowSelec).Cells("LegajoNro").Value
            End With

            ' Toma Datos De la DB
            MiBool = SelectSinGridMy("estealum", "SELECT inactivos_datos.IdAlum, inactivos_datos.LegajoCarrera, " & _
                        "inactivos_datos.LegajoNro, inactivos_datos.ApyNom, inactivos_datos.DNI, inactivos_datos.Email, " & _
                        "inactivos_datos.IdC, carreras.CodCarrera, inactivos_datos.Cohorte, inactivos_datos.NacFecha, " & _
                        "inactivos_datos.Edad, inactivos_datos.Nacionalidad, inactivos_datos.LugarNac, " & _
                        "inactivos_datos.Domicilio, inactivos_datos.Localidad, inactivos_datos.Celular, " & _
                        "inactivos_datos.Telefono, inactivos_datos.TituloMedia, inactivos_datos.TituloMediaEsc, " & _
                        "inactivos_datos.TituloMediaJur, inactivos_datos.TituloMediaAnio," & _
                        "inactivos_datos.OtrosEstudios,inactivos_datos.Ocupacion,inactivos_datos.LugarOcupacion," & _
                        "inactivos_datos.HsSemanales, inactivos_datos.Hijos, inactivos_datos.FechaEgreso, " & _
                        "inactivos_datos.Egresado, inactivos_datos.Foto, inactivos_datos.MigradoDe " & _
                        "FROM evnevia.inactivos_datos " & _
                        "LEFT JOIN evnevia.carreras ON carreras.IdC = inactivos_datos.IdC " & _
                        "WHERE inactivos_datos.IdAlum = " & IdAlum & "")
            ' SelectSinGridMy fills table "estealum" of GDataSet and returns whether it succeeded.
            ' If it returns False, the form stays as LimpiaDatos left it. The LEFT JOIN keeps the
            ' student even when IdC matches no carrera; CodCarrera is then DBNull and the code box
            ' stays empty.
            If MiBool Then
                ' Only the first returned row is used, since IdAlum identifies a single student.
                With GDataSet.Tables("estealum").Rows(0)
                    ' Id
                    IdAlum = .Item("IdAlum")
                    ' IdC
                    IdC = .Item("IdC")
                    ' Codigo Carrera
                    If Not IsDBNull(.Item("CodCarrera")) Then TxCodCarrera.Text = .Item("CodCarrera")
                    ' Legajo de alumno
                    If Not IsDBNull(.Item("LegajoCarrera")) Then
                        ' LegajoCarrera is shown on the legajo label by default, and the next
                        ' block replaces it when LegajoNro is present.
                        LegajoCarrera = .Item("LegajoCarrera")
                        LBLegajo.Text = LegajoCarrera
                    End If
                    If Not IsDBNull(.Item("LegajoNro")) Then
                        LegajoNro = .Item("LegajoNro")
                        ' The label is the career code followed by LegajoNro with as many leading
                        ' digits dropped as the code has characters. For example, code "TS" and
                        ' number 12345 give length 5 - 2 = 3, so "345" is kept and "TS345" is
                        ' shown. With no code the whole number shows. A code longer than the
                        ' number makes the length negative, Strings.Right throws, and the Catch
                        ' reports it and leaves the later fields unfilled.
                        LBLegajo.Text = "" & TxCodCarrera.Text & "" & Strings.Right(CStr(LegajoNro), Len(CStr(LegajoNro)) - Len(TxCodCarrera.Text)) & ""
                    End If
                    ' Apellido y nombres
                    If Not IsDBNull(.Item("ApyNom")) Then TxApellidoyNombres.Text = .Item("ApyNom")
                    ' Email
                    If Not IsDBNull(.Item("Email")) Then TxEmail.Text = .Item("Email")
                    ' Cohorte
                    If Not IsDBNull(.Item("Cohorte")) Then TxCohorte.Text = .Item("Cohorte")
                    ' Nacimiento
                    If Not IsDBNull(.Item("NacFecha")) Then TxFechaNacimiento.Text = FechaMyAFecha(.Item("NacFecha"))
                    ' Documento Nro
                    If Not IsDBNull(.Item("DNI")) Then TxNroDocumento.Text = .Item("DNI")
                    ' Edad
                    If Not IsDBNull(.Item("Edad")) Then LBEdad.Text = .Item("Edad")
                    ' Nacionalidad
                    If Not IsDBNull(.Item("Nacionalidad")) Then TxNacionalidad.Text = .Item("Nacionalidad")
                    ' Lugar de nacimiento
                    If Not IsDBNull(.Item("LugarNac")) Then TxLugarDeNacimiento.Text = .Item("LugarNac")
                    ' Domicilio
                    If Not IsDBNull(.Item("Domicilio")) Then TxDomicilio.Text = .Item("Domicilio")
                    ' Localidad
                    If Not IsDBNull(.Item("Localidad")) Then TxLocalidad.Text = .Item("Localidad")
                    ' Celular
                    If Not IsDBNull(.Item("Celular")) Then TxCelular.Text = .Item("Celular")
                    ' Telefono
                    If Not IsDBNull(.Item("Telefono")) Then TxTelefonoLinea.Text = .Item("Telefono")
                    ' Titulo Media
                    If Not IsDBNull(.Item("TituloMedia")) Then TxTituloEnsMedia.Text = .Item("TituloMedia")
                    ' Titulo Media Escuela
                    If Not IsDBNull(.Item("TituloMediaEsc")) Then TxEscEnsMedia.Text = .Item("TituloMediaEsc")
                    ' Titulo Media Jurisdiccion
                    If Not IsDBNull(.Item("TituloMediaJur")) Then TxPciaEnsMedia.Text = .Item("TituloMediaJur")
                    ' Titulo Media Año
                    If Not IsDBNull(.Item("TituloMediaAnio")) Then TxAnioEnsMedia.Text = .Item("TituloMediaAnio")
                    ' Otros Estudios
                    If Not IsDBNull(.Item("OtrosEstudios")) Then TxOtrosEstudios.Text = .Item("OtrosEstudios")
                    ' Ocupacion
                    If Not IsDBNull(.Item("Ocupacion")) Then TxOcupacion.Text = .Item("Ocupacion")
                    ' Lugar de Ocupacion
                    If Not IsDBNull(.Item("LugarOcupacion")) Then TxLugarOcupacion.Text = .Item("LugarOcupacion")
                    ' Hs. Semanales
                    If Not IsDBNull(.Item("HsSemanales")) Then TxHsSemanales.Text = .Item("HsSemanales")
                    ' Hijos
                    If Not IsDBNull(.Item("Hijos")) Then TxHijos.Text = .Item("Hijos")
                    ' Foto Cargo
                    If Not IsDBNull(.Item("Foto")) AndAlso .Item("Foto") = True Then
                        ' The Foto column only flags that a photo exists. The file itself is read
                        ' from RutaFotoDestino and named by LegajoCarrera plus ".png". If
                        ' LegajoCarrera was DBNull it is still "", so the name becomes just
                        ' ".png".
                        Dim Origen As String = "" & RutaFotoDestino & "" & LegajoCarrera & ".png"
                        If Not Directory.Exists("" & MiUbi & "Temp\") Then
                            Directory.CreateDirectory("" & MiUbi & "\Temp\")
                        End If
                        ' The destination lies in the Temp folder under MiUbi and reuses the
                        ' legajo-based file name of the source. PoneFoto receives both paths.
                        Dim Destino As String = "" & MiUbi & "Temp\" & LegajoCarrera & ".png"
                        PoneFoto(Origen, Destino)
                    End If
                    'Origen del registro
                    If Not IsDBNull(.Item("MigradoDe")) Then
                        ' MigradoDe is appended to the label text to show where the record was
                        ' loaded from. If it is null, the label keeps the default text set by
                        ' LimpiaDatos.
                        LBOrigen.Text = "Origen del carga: " & .Item("MigradoDe") & ""
                    End If
                End With
            End If
            NoJodas = False
        Catch ex As Exception
            ' This is reset here too, because an exception skips the assignment at the end of the
            ' Try block.
            NoJodas = False
            Menbox(ex.Message)
        End Try
    End Sub
    '****************************************************************************************
    'Eventos para Empezar la Edicion de un registro
    '****************************************************************************************

    Private Sub TxNroDocumento_GotFocus(sender As Object, e As EventArgs) Handles TxNroDocumento.GotFocus
        ' Each GotFocus handler below copies the box's current text into its Tag when the box
        ' gains focus. Tag then holds the value from before the user starts editing, and it is
        ' overwritten on every new focus.
        Try
            TxNroDocumento.Tag = TxNroDocumento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub CBModifCarrera_GotFocus(sender As Object, e As EventArgs) Handles CBModifCarrera.GotFocus
        Try
            ' For the combo box, the displayed Text is saved, not the selected index or item.
            CBModifCarrera.Tag = CBModifCarrera.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxApellidoyNombres_GotFocus(sender As Object, e As EventArgs) Handles TxApellidoyNombres.GotFocus
        Try
            ' The saved text is the value TomaDatosAlumnos loaded, unless the user already edited
            ' this box and left it.
            TxApellidoyNombres.Tag = TxApellidoyNombres.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxEmail_GotFocus(sender As Object, e As EventArgs) Handles TxEmail.GotFocus
        Try
            TxEmail.Tag = TxEmail.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxCohorte_GotFocus(sender As Object, e As EventArgs) Handles TxCohorte.GotFocus
        Try
            TxCohorte.Tag = TxCohorte.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxFechaNacimiento_GotFocus(sender As Object, e As EventArgs) Handles TxFechaNacimiento.GotFocus
        Try
            TxFechaNacimiento.Tag = TxFechaNacimiento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxNacionalidad_GotFocus(sender As Object, e As EventArgs) Handles TxNacionalidad.GotFocus
        Try
            TxNacionalidad.Tag = TxNacionalidad.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxLugarDeNacimiento_GotFocus(sender As Object, e As EventArgs) Handles TxLugarDeNacimiento.GotFocus
        Try
            TxLugarDeNacimiento.Tag = TxLugarDeNacimiento.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxDomicilio_GotFocus(sender As Object, e As EventArgs) Handles TxDomicilio.GotFocus
        Try
            ' The same snapshot rule applies to the address fields: the value is captured again
            ' every time focus comes back.
            TxDomicilio.Tag = TxDomicilio.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxLocalidad_GotFocus(sender As Object, e As EventArgs) Handles TxLocalidad.GotFocus
        Try
            TxLocalidad.Tag = TxLocalidad.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxCelular_GotFocus(sender As Object, e As EventArgs) Handles TxCelular.GotFocus
        Try
            TxCelular.Tag = TxCelular.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxTelefonoLinea_GotFocus(sender As Object, e As EventArgs) Handles TxTelefonoLinea.GotFocus
        Try
            TxTelefonoLinea.Tag = TxTelefonoLinea.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxTituloEnsMedia_GotFocus(sender As Object, e As EventArgs) Handles TxTituloEnsMedia.GotFocus
        Try
            TxTituloEnsMedia.Tag = TxTituloEnsMedia.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxEscEnsMedia_GotFocus(sender As Object, e As EventArgs) Handles TxEscEnsMedia.GotFocus
        Try
            ' Snapshot of the school name, loaded from TituloMediaEsc.
            TxEscEnsMedia.Tag = TxEscEnsMedia.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxPciaEnsMedia_GotFocus(sender As Object, e As EventArgs) Handles TxPciaEnsMedia.GotFocus
        Try
            ' Snapshot of the province box, which TomaDatosAlumnos fills from TituloMediaJur.
            TxPciaEnsMedia.Tag = TxPciaEnsMedia.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub TxAnioEnsMedia_GotFocus(sender As Object, e As EventArgs) Handles TxAnioEnsMedia.GotFocus
        Try
            TxAnioEnsMedia.Tag = TxAnioEnsMedia.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOtrosEstudios_GotFocus(sender As Object, e As EventArgs) Handles TxOtrosEstudios.GotFocus
        Try
            TxOtrosEstudios.Tag = TxOtrosEstudios.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOcupacion_GotFocus(sender As Object, e As EventArgs) Handles TxOcupacion.GotFocus

        Try
            TxOcupacion.Tag = TxOcupacion.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarOcupacion_GotFocus(sender As Object, e As EventArgs) Handles TxLugarOcupacion.GotFocus
        Try
            TxLugarOcupacion.Tag = TxLugarOcupacion.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHsSemanales_GotFocus(sender As Object, e As EventArgs) Handles TxHsSemanales.GotFocus
        Try
            ' The hours box keeps its text as-is, with no numeric conversion, both here and when
            ' loaded.
            TxHsSemanales.Tag = TxHsSemanales.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxHijos_GotFocus(sender As Object, e As EventArgs) Handles TxHijos.GotFocus
        Try
            TxHijos.Tag = TxHijos.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    '****************************************************************************************
    '   Cambio de Focus con la tecla Enter
    '****************************************************************************************

    Private Sub TxNroDocumento_KeyDown(sender As Object, e As KeyEventArgs) Handles TxNroDocumento.KeyDown
        Try
            ' Each KeyDown handler below moves focus to the next field on Enter and suppresses the
            ' key so the box does not receive it. The chain runs Documento, career code, name,
            ' email, cohort, birth date, nationality, birthplace, address, locality.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ' From the document number the chain jumps back up to the career code, not to the
                ' next box in the order LimpiaDatos uses.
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
                ' Moving focus raises the next box's GotFocus, so its Tag snapshot is taken as the
                ' user arrives.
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
                TxEmail.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxEmail_KeyDown(sender As Object, e As KeyEventArgs) Handles TxEmail.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxCohorte.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxCohorte_KeyDown(sender As Object, e As KeyEventArgs) Handles TxCohorte.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ' From cohort to the birth-date box, which TomaDatosAlumnos fills after converting
                ' the value with FechaMyAFecha.
                TxFechaNacimiento.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFechaNacimiento_KeyDown(sender As Object, e As KeyEventArgs) Handles TxFechaNacimiento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ' After the birth date, focus moves to nationality. The age label is display-only
                ' and is not part of the chain.
                TxNacionalidad.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNacionalidad_KeyDown(sender As Object, e As KeyEventArgs) Handles TxNacionalidad.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                TxLugarDeNacimiento.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxLugarDeNacimiento_KeyDown(sender As Object, e As KeyEventArgs) Handles TxLugarDeNacimiento.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ' Birthplace passes focus on to the address box.
                TxDomicilio.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxDomicilio_KeyDown(sender As Object, e As KeyEventArgs) Handles TxDomicilio.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ' Address is followed by locality in the Enter chain.
                TxLocalidad.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

End Class
