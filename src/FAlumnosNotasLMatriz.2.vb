' Loads one enrolment's grades into the lower part of the grades form and saves edits made there
' one field at a time. TomaMateria takes the selected grid row and keeps its identifiers and
' counters in form-level state. It then clears the panel through LimpiaNotasPie, fetches the
' matching evnevia.notas row and fills the boxes. Finally it lists the subjects this one requires
' and the subjects that require it. Each editable box copies its text into Tag when it gets focus,
' and on Enter its KeyDown handler checks the entry against that snapshot, validates and
' normalises it, then either writes the field for the current IdCursante or, for term grades,
' passes both terms to ModificaCursada. NoJodas is raised around the programmatic text changes in
' both the loader and the handlers.
Imports CalriLia.MConexiones
Imports MySql.Data.Types
Imports CalriLia.MGral
Imports CalriLia.MUpD
Imports CalriLia.MNotas
Imports CalriLia.MEvnevia

Partial Public Class FAlumnosNotasLMatriz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The row must hold the cells Nombre, IdCursante, IdM, AnioAca, QMReq, QMReqAprob,
    ''' QMReqCAprob, QImpacta, Cod, Habilitacion and Situacion. A missing column or a value that
    ''' cannot convert throws, and the Catch reports it with Menbox.
    ''' </summary>
    Private Sub TomaMateria(ByVal xGrid As DataGridView, ByVal xRow As Long)
        Dim MiConsult As String
        Dim DtRow As DataRow
        Dim DTC As DataTable
        Dim DTImpacta As DataTable

        Try
            With xGrid
                ' NoJodas is raised while the boxes are filled from data and lowered again when
                ' the loader ends, whether or not it completes.
                NoJodas = True
                ' Clearing first zeroes IdCursante and IdM and locks the boxes, so if a later step
                ' fails the panel shows nothing of the subject selected before.
                LimpiaNotasPie()
                TxMateriaActiva.Text = .Rows(xRow).Cells("Nombre").Value
                ' These form-level values are what every later save puts in its WHERE clause, so
                ' they must match the row that was loaded.
                IdCursante = CType(.Rows(xRow).Cells("IdCursante").Value, Long)
                IdM = CType(.Rows(xRow).Cells("IdM").Value, Long)
                AnioAca = CType(.Rows(xRow).Cells("AnioAca").Value, Long)
                QMR = CType(.Rows(xRow).Cells("QMReq").Value, Long)
                QMRap = CType(.Rows(xRow).Cells("QMReqAprob").Value, Long)
                QMRCURap = CType(.Rows(xRow).Cells("QMReqCAprob").Value, Long)
                QImpacta = CType(.Rows(xRow).Cells("QImpacta").Value, Long)

                CodSituacion = CType(.Rows(xRow).Cells("Cod").Value, Int32)
                MiCodTx = CType(.Rows(xRow).Cells("Habilitacion").Value, String)
                ' The grid's situation label is cached in SituacionTx under its code, so later
                ' lookups by that code return this text.
                SituacionTx(CodSituacion) = CType(.Rows(xRow).Cells("Situacion").Value, String)
                TxSitAcademica.Text = SituacionTx(CodSituacion)

                ' IdCursante is a Long, so it enters the query as plain digits.
                MiConsult = "SELECT Cuatri1, Cuatri1Aprob, Cuatri2, Cuatri2Aprob, AnioCursada, CursadaAprobada, " &
                    "FinalLibro, FinalFolio, FinalFecha, FinalNota, AprobadoPor, AprobadoPorNota, Situacion, NotaDefinitiva " &
                    "FROM evnevia.notas WHERE IdCursante = " & IdCursante & ""

                ' On failure the panel stays cleared and locked, but IdCursante and IdM already
                ' hold the new row's values; the Finally block still lowers NoJodas.
                MiBool = SelectSinGridMy("CUR", MiConsult)
                If Not MiBool Then Exit Sub

                ' Only the first row is used. If the query returns none, Rows(0) throws and Menbox
                ' shows the message, and Habilitar is never reached, so the boxes stay read-only.
                DtRow = GDataSet.Tables("CUR").Rows(0)

                If Not IsDBNull(DtRow.Item("AnioCursada")) Then
                    TxAnioCursada.Text = DtRow.Item("AnioCursada")
                End If

                ' Editing is unlocked only once a notas row exists for this enrolment.
                Habilitar()

                If Not IsDBNull(DtRow.Item("Cuatri1")) Then
                    TxNotaC1.Text = DtRow.Item("Cuatri1")
                End If
                If Not IsDBNull(DtRow.Item("Cuatri1Aprob")) Then
                    LBC1.Text = DtRow.Item("Cuatri1Aprob")
                End If
                If Not IsDBNull(DtRow.Item("Cuatri2")) Then
                    TxNotaC2.Text = DtRow.Item("Cuatri2")
                End If
                If Not IsDBNull(DtRow.Item("Cuatri2Aprob")) Then
                    LBC2.Text = DtRow.Item("Cuatri2Aprob")
                End If
                If Not IsDBNull(DtRow.Item("CursadaAprobada")) Then
                    ' A nonzero stored number converts to True and zero to False.
                    CHCursadaAcre.Checked = CType(DtRow.Item("CursadaAprobada"), Boolean)
                End If

                If Not IsDBNull(DtRow.Item("FinalLibro")) Then
                    TxFinalLibro.Text = DtRow.Item("FinalLibro")
                End If
                If Not IsDBNull(DtRow.Item("FinalFolio")) Then
                    TxFinalFolio.Text = DtRow.Item("FinalFolio")
                End If
                If Not IsDBNull(DtRow.Item("FinalFecha")) Then
                    ' The date is not shown as stored but passed through FechaMyAFecha first.
                    TxFinalFecha.Text = FechaMyAFecha(DtRow.Item("FinalFecha"))
                End If
                If Not IsDBNull(DtRow.Item("FinalNota")) Then
                    TxFinalNota.Text = DtRow.Item("FinalNota")
                End If

                If Not IsDBNull(DtRow.Item("AprobadoPor")) Then
                    CBOtrosTipo.Text = DtRow.Item("AprobadoPor")
                End If

                If Not IsDBNull(DtRow.Item("AprobadoPorNota")) Then
                    TxOtrosNota.Text = DtRow.Item("AprobadoPorNota")
                End If

                ' The code stored in notas overrides the grid's Cod, and its label comes from the
                ' SituacionTx cache filled above, as entries for other codes hold whatever was
                ' cached for them earlier.
                If Not IsDBNull(DtRow.Item("Situacion")) Then
                    CodSituacion = CType(DtRow.Item("Situacion"), Int32)
                    TxSitAcademica.Text = SituacionTx(CodSituacion)
                End If

                If Not IsDBNull(DtRow.Item("NotaDefinitiva")) Then
                    TxNotaDefinitiva.Text = CType(DtRow.Item("NotaDefinitiva"), String)
                End If

                ' Rows whose IdM is this subject list the subjects it requires (IdMReq).
                ' First-year subjects (AnioAca 1) skip this, so CBMRequeridas keeps the empty
                ' source and placeholder text set by LimpiaNotasPie.
                If AnioAca > 1 Then
                    DTC = Populate("SELECT correlativas.IdMReq, materias.DenomInt FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM = correlativas.IdMReq " &
                                   "WHERE correlativas.IdM = " & IdM & " ORDER BY materias.AnioAca, materias.DenomInt")
                    With CBMRequeridas
                        .DataSource = DTC
                        .DisplayMember = "DenomInt"
                        .ValueMember = "IdMReq"
                    End With
                End If

                ' This is the reverse lookup: rows whose IdMReq is this subject list the subjects
                ' that require it. With AniosAca 4, a year-4 subject skips it and CBImpactaEn
                ' keeps its placeholder.
                If AnioAca < AniosAca Then
                    DTImpacta = Populate("SELECT correlativas.IdM, materias.DenomInt FROM evnevia.correlativas LEFT JOIN evnevia.materias ON materias.IdM = correlativas.IdM  " &
                                         "WHERE correlativas.IdMReq = " & IdM & "  ORDER BY materias.AnioAca, materias.DenomInt")
                    With CBImpactaEn
                        .DataSource = DTImpacta
                        .DisplayMember = "DenomInt"
                        .ValueMember = "IdM"
                    End With
                End If

            End With

        Catch ex As Exception
            Menbox(ex.Message)
        Finally
            ' Runs on normal completion, on the early Exit Sub and after an exception alike.
            NoJodas = False
        End Try

    End Sub

    ''' <summary>
    ''' Resets the panel: empty boxes, "SC" in both term labels, combos detached and showing
    ''' placeholder text, and the editable boxes locked through Deshabilitar.
    ''' </summary>
    Private Sub LimpiaNotasPie()

        Try
            TxMateriaActiva.Text = "..."
            TxNotaC1.Text = ""
            LBC1.Text = "SC"
            TxNotaC2.Text = ""
            LBC2.Text = "SC"
            TxAnioCursada.Text = ""
            CHCursadaAcre.Checked = False
            TxFinalLibro.Text = ""
            TxFinalFolio.Text = ""
            TxFinalFecha.Text = ""
            TxFinalNota.Text = ""
            CBOtrosTipo.Text = ""
            TxOtrosNota.Text = ""
            TxSitAcademica.Text = ""
            TxNotaDefinitiva.Text = ""
            With CBMRequeridas
                .DataSource = Nothing
                .Text = "Materias Requeridas"
            End With
            With CBImpactaEn
                .Text = "Impacta en"
                .DataSource = Nothing
            End With
            ' No subject is open until TomaMateria takes one: nothing can be written to the previous one.
            IdCursante = 0 : IdM = 0
            Deshabilitar()
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Locks the same eight controls that Habilitar unlocks. The other-approval, situation and
    ''' final-grade boxes are left as they are by both.
    ''' </summary>
    Private Sub Deshabilitar()

        Try
            TxAnioCursada.ReadOnly = True
            TxNotaC1.ReadOnly = True
            TxNotaC2.ReadOnly = True
            CHCursadaAcre.Enabled = False
            TxFinalLibro.ReadOnly = True
            TxFinalFolio.ReadOnly = True
            TxFinalFecha.ReadOnly = True
            TxFinalNota.ReadOnly = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub Habilitar()

        Try
            TxAnioCursada.ReadOnly = False
            TxNotaC1.ReadOnly = False
            TxNotaC2.ReadOnly = False
            CHCursadaAcre.Enabled = True
            TxFinalLibro.ReadOnly = False
            TxFinalFolio.ReadOnly = False
            TxFinalFecha.ReadOnly = False
            TxFinalNota.ReadOnly = False
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each GotFocus handler keeps the box's text in Tag. KeyDown handlers compare against that
    ''' snapshot to detect an unchanged entry and restore it when input is rejected.
    ''' </summary>
    Private Sub TxAnioCursada_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxAnioCursada.GotFocus
        Try
            If Not IsDBNull(TxAnioCursada.Text) Then TxAnioCursada.Tag = TxAnioCursada.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNotaC1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxNotaC1.GotFocus
        Try
            TxNotaC1.Tag = TxNotaC1.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNotaC2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxNotaC2.GotFocus
        Try
            TxNotaC2.Tag = TxNotaC2.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFinalLibro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxFinalLibro.GotFocus
        Try
            TxFinalLibro.Tag = TxFinalLibro.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFinalFolio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxFinalFolio.GotFocus
        Try
            TxFinalFolio.Tag = TxFinalFolio.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFinalFecha_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxFinalFecha.GotFocus
        Try
            TxFinalFecha.Tag = TxFinalFecha.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxFinalNota_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxFinalNota.GotFocus
        Try
            TxFinalNota.Tag = TxFinalNota.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub CBOtrosTipo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBOtrosTipo.GotFocus
        Try
            CBOtrosTipo.Tag = CBOtrosTipo.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxOtrosNota_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxOtrosNota.GotFocus
        Try
            TxOtrosNota.Tag = TxOtrosNota.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxSitAcademica_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxSitAcademica.GotFocus
        Try
            TxSitAcademica.Tag = TxSitAcademica.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Sub TxNotaDefinitiva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxNotaDefinitiva.GotFocus
        Try
            TxNotaDefinitiva.Tag = TxNotaDefinitiva.Text
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter walks a fixed chain: year, first term, second term, book, folio, date, final grade.
    ''' Each handler moves focus to the next box once it has finished.
    ''' </summary>
    Private Sub TxAnioCursada_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxAnioCursada.KeyDown

        Try
            ' SuppressKeyPress keeps the Enter key from reaching the box itself.
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                e.SuppressKeyPress = True
                ' Non-numeric text is reverted silently to the value held when focus arrived.
                If Not IsNumeric(TxAnioCursada.Text) Then
                    NoJodas = True
                    TxAnioCursada.Text = TxAnioCursada.Tag
                    NoJodas = False
                    Exit Sub
                End If

                ' Only years before AnioLec are accepted. Typing AnioLec itself or a later year
                ' shows the message and reverts.
                If CType(TxAnioCursada.Text, Long) > AnioLec - 1 Then
                    Menbox("La inscripción a la cursada del año actual no se realiza en esta pantalla.")
                    NoJodas = True
                    TxAnioCursada.Text = TxAnioCursada.Tag
                    NoJodas = False
                    Exit Sub
                End If
                NoJodas = True
                ' Converting through Long normalises the text, so "007" becomes "7". The year is
                ' written even when it equals the snapshot.
                TxAnioCursada.Text = CType(TxAnioCursada.Text, Long)
                NoJodas = False
                MiBool = UpWGral("evnevia.notas", "AnioCursada=" & CType(TxAnioCursada.Text, Long) & "", "WHERE IdCursante=" & IdCursante & "")
                TxNotaC1.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxNotaC1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxNotaC1.KeyDown

        Try
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                e.SuppressKeyPress = True
                ' Unlike the other boxes, an unchanged first-term grade is not skipped. Focus
                ' moves to TxNotaC2 first, then the user is asked whether to process it anyway,
                ' and answering No leaves focus there with nothing sent.
                If TxNotaC1.Text = TxNotaC1.Tag Then
                    TxNotaC2.Focus()
                    If MsgBox("Usted está repitiendo el valor. ¿Desea procesar igualmente?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Igual valor") <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If

                ' Accepted entries are exactly SC, A or D, compared case-sensitively, or a number
                ' that rounds into 0 through 10. Anything else shows the message and reverts to
                ' the snapshot.
                If Not IsNumeric(TxNotaC1.Text) Then
                    If Not (TxNotaC1.Text = "SC" OrElse TxNotaC1.Text = "A" OrElse TxNotaC1.Text = "D") Then
                        Menbox("Los valores permitidos son: A - D - SC ó números de 0 a 10.")
                        NoJodas = True
                        TxNotaC1.Text = TxNotaC1.Tag
                        NoJodas = False
                        Exit Sub
                    End If
                Else
                    ' CType to Int32 rounds, so "10.4" becomes 10 and passes, while "10.6" becomes
                    ' 11 and is refused.
                    If CType(TxNotaC1.Text, Int32) > 10 Or CType(TxNotaC1.Text, Int32) < 0 Then
                        Menbox("Los valores permitidos son: A - D - SC ó números de 0 a 10.")
                        NoJodas = True
                        TxNotaC1.Text = TxNotaC1.Tag
                        NoJodas = False
                        Exit Sub
                    End If
                End If

                If IsNumeric(TxNotaC1.Text) Then
                    NoJodas = True
                    ' Numeric entries are stored back as the rounded whole number, so "7.6"
                    ' becomes "8", and LBC1 mirrors the resulting text.
                    TxNotaC1.Text = CType(TxNotaC1.Text, Int32)
                    LBC1.Text = TxNotaC1.Text
                    NoJodas = False

                Else
                    NoJodas = True
                    TxNotaC1.Text = UCase(TxNotaC1.Text)
                    LBC1.Text = TxNotaC1.Text
                    NoJodas = False
                End If

                ' Nothing is written directly here. Both term values as currently shown, including
                ' a possibly empty TxNotaC2, go to ModificaCursada.
                ModificaCursada(TxNotaC1.Text, TxNotaC2.Text)
                TxNotaC2.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxNotaC2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxNotaC2.KeyDown

        Try
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                e.SuppressKeyPress = True
                ' An unchanged second-term grade moves on with no prompt and no call to
                ' ModificaCursada.
                If TxNotaC2.Text = TxNotaC2.Tag Then
                    TxFinalLibro.Focus()
                    Exit Sub
                End If

                If Not IsNumeric(TxNotaC2.Text) Then
                    If Not (TxNotaC2.Text = "SC" OrElse TxNotaC2.Text = "A" OrElse TxNotaC2.Text = "D") Then
                        Menbox("Los valores permitidos son: A - D - SC ó números de 0 a 10.")
                        NoJodas = True
                        TxNotaC2.Text = TxNotaC2.Tag
                        NoJodas = False
                        Exit Sub
                    End If
                Else
                    ' The same rounding applies as for the first term, so "-0.4" becomes 0 and
                    ' passes.
                    If CType(TxNotaC2.Text, Int32) > 10 Or CType(TxNotaC2.Text, Int32) < 0 Then
                        Menbox("Los valores permitidos son: A - D - SC ó números de 0 a 10.")
                        NoJodas = True
                        TxNotaC2.Text = TxNotaC2.Tag
                        NoJodas = False
                        Exit Sub
                    End If
                End If

                If IsNumeric(TxNotaC2.Text) Then
                    NoJodas = True
                    TxNotaC2.Text = CType(TxNotaC2.Text, Int32)
                    LBC2.Text = TxNotaC2.Text
                    NoJodas = False
                Else
                    NoJodas = True
                    TxNotaC2.Text = UCase(TxNotaC2.Text)
                    LBC2.Text = TxNotaC2.Text
                    NoJodas = False
                End If

                ' ModificaCursada gets the first-term box's current text together with the new
                ' second-term value.
                ModificaCursada(TxNotaC1.Text, TxNotaC2.Text)
                TxFinalLibro.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxFinalLibro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFinalLibro.KeyDown

        Try
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                e.SuppressKeyPress = True
                If TxFinalLibro.Text = TxFinalLibro.Tag Then
                    TxFinalFolio.Focus()
                    Exit Sub
                End If
                ' The text is escaped with MySqlHelper.EscapeString and quoted. An emptied box is
                ' written as an empty string, not NULL.
                MiBool = UpWGral("evnevia.notas", "FinalLibro='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(TxFinalLibro.Text) & "'", "WHERE IdCursante=" & IdCursante & "")
                TxFinalFolio.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxFinalFolio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFinalFolio.KeyDown

        Try
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                e.SuppressKeyPress = True
                If TxFinalFolio.Text = TxFinalFolio.Tag Then
                    TxFinalFecha.Focus()
                    Exit Sub
                End If
                ' Written the same way as the book number: escaped, quoted, and an empty box saved
                ' as an empty string.
                MiBool = UpWGral("evnevia.notas", "FinalFolio='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(TxFinalFolio.Text) & "'", "WHERE IdCursante=" & IdCursante & "")
                TxFinalFecha.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

    Private Sub TxFinalFecha_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxFinalFecha.KeyDown

        Try
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                e.SuppressKeyPress = True
                If TxFinalFecha.Text = TxFinalFecha.Tag Then
                    TxFinalNota.Focus()
                    Exit Sub
                End If
                ' Text that IsDate refuses triggers NoFecha and is then reverted to the focus
                ' snapshot.
                If Not IsDate(TxFinalFecha.Text) Then
                    NoFecha()
                    NoJodas = True
                    TxFinalFecha.Text = TxFinalFecha.Tag
                    NoJodas = False
                    Exit Sub
                End If

                NoJodas = True
                ' The box shows FechaL's form of the entry. The saved value is that text passed
                ' through FechaL again and then QuitaHora, quoted.
                TxFinalFecha.Text = FechaL(TxFinalFecha.Text)
                NoJodas = False

                MiBool = UpWGral("evnevia.notas", "FinalFecha='" & QuitaHora(FechaL(TxFinalFecha.Text)) & "'", "WHERE IdCursante=" & IdCursante & "")
                TxFinalNota.Focus()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Sub

End Class
