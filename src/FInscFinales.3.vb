' Part of a Windows form for final-exam sign-ups that changes a student's group and prints exam
' lists through Excel templates. A group change asks for confirmation against the division grid
' picked by MGral.VieneDe, updates the row for MEvnevia.IdR, then reloads the courses. Each print
' button first fetches its template into MConexiones.MiUbi if it is missing. It then prints
' division A, and prints B and C only when their schedule grids are visible and have rows, passing
' the teacher from the first schedule row. Busca33Dias fills MEvnevia.Dias33 with 33 weekly dates,
' starting from the first matching weekday in April.
Partial Public Class FInscFinales
    Inherits System.Windows.Forms.Form


#Region "CONTROLES DEL DATAGRID DE CURSOS"

    Private Sub CambiarAGrupo(xG As Integer)
        Try
            ' The confirmation names the student in the selected row (MGral.IRowSelec) of the grid
            ' for the current division. A Yes answer falls through to the update, and any other
            ' answer returns before anything is written.
            Select Case MGral.VieneDe
                Case "A"
                    If MsgBox("Se modificará el GRUPO a " & xG & " de " & DGDiviA.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") = MsgBoxResult.Yes Then
                    Else
                        Exit Sub
                    End If
                Case "B"
                    If MsgBox("Se modificará el GRUPO a " & xG & " de " & DGDiviB.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") = MsgBoxResult.Yes Then
                    Else
                        Exit Sub
                    End If
                Case "C"
                    If MsgBox("Se modificará el GRUPO a " & xG & " de " & DGDiviC.Rows(MGral.IRowSelec).Cells("ApyNom").Value & ". ¿Desea Continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Consulta") = MsgBoxResult.Yes Then
                    Else
                        Exit Sub
                    End If
            End Select
            ' The update targets MEvnevia.IdR, not the grid row, so IdR must already belong to the
            ' student named in the prompt. Any VieneDe other than A, B or C skips the
            ' confirmation.
            MGral.MiBool = MUpD.UpWGral("evnevia.reinscripcionanual", "Grupo=" & xG & "", "WHERE IdR = " & MEvnevia.IdR & "")
            MuestraCursos()
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each of the three menu handlers passes its own fixed group number, from 1 to 3, to
    ''' CambiarAGrupo.
    ''' </summary>
    Private Sub ToolAGrupo1_Click(sender As Object, e As EventArgs)
        Try
            CambiarAGrupo(1)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ToolAGrupo2_Click(sender As Object, e As EventArgs)
        Try
            CambiarAGrupo(2)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ToolAGrupo3_Click(sender As Object, e As EventArgs)
        Try
            CambiarAGrupo(3)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Builds the help text line by line in the shared MGral.MiStr, ending each line with vbCr, and
    ''' shows it in one message. Any earlier content of MiStr is replaced.
    ''' </summary>
    Private Sub BtnListaInscribeSistema_Click(sender As Object, e As EventArgs) Handles BtnAyudaInscribeSistema.Click
        Try
            MGral.MiStr = "Los listados incluyen sólo a los alumnos que reúnen las condiciones para la mesa de la materia seleccionada." & vbCr
            MGral.MiStr = "" & MGral.MiStr & "Las columnas 'Llama1 y Llama2 esperan ser tildadas o destildadas indicando que el alumno se ha inscripto o no." & vbCr
            MGral.MiStr = "" & MGral.MiStr & "Esto prepara la impresión de las actas volante (Botón: 'Imprimir Acta Volante')." & vbCr
            MGral.MiStr = "" & MGral.MiStr & "Ese botón imprime sólo los alumnos tildados, es decir inscriptos." & vbCr
            MGral.Menbox(MGral.MiStr)
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Fills MEvnevia.Dias33(0 to 32), so that array must have at least 33 slots. Index 0 gets the
    ''' first April date of MEvnevia.AnioLec whose weekday matches xDiaTx, and each later slot is a
    ''' week after the one before. For example, if the first matching day is 3 April, Dias33(1) is
    ''' 10 April and Dias33(32) is 20 November.
    ''' </summary>
    Private Sub Busca33Dias(xDiaTx As Object)
        Try
            ' Only the first two letters of the day name are compared, for example "Ju" from
            ' "Jueves".
            Dim MiDTx32 As String = Strings.Left(xDiaTx, 2)
            Dim MiDTx33 As String = ""
            ' The Spanish prefix also maps to an English one, so the long-date match below works
            ' whether the weekday name is Spanish or English. A prefix not listed here is matched
            ' only by its own two letters.
            Select Case MiDTx32
                Case "Lu"
                    MiDTx33 = "Mo"
                Case "Ma"
                    MiDTx33 = "Tu"
                Case "Mi"
                    MiDTx33 = "We"
                Case "Ju"
                    MiDTx33 = "Th"
                Case "Vi"
                    MiDTx33 = "Fr"
                Case "Sá"
                    MiDTx33 = "Sa"
            End Select
            ' The date text is built day-first, for example "3/04/2024". Because weekdays repeat
            ' every 7 days, a match should be found by day 7. If none matches, Dias33(0) keeps its
            ' previous value, and the weekly chain is built from that value.
            For I = 1 To 30
                MGral.MiStr = Strings.Left(FormatDateTime("" & I & "/04/" & MEvnevia.AnioLec & "", vbLongDate), 2)
                If UCase(MGral.MiStr) = UCase(MiDTx32) Or UCase(MGral.MiStr) = UCase(MiDTx33) Then
                    MEvnevia.Dias33(0) = CDate("" & I & "/04/" & MEvnevia.AnioLec & "")
                    Exit For
                End If
            Next I
            For J = 1 To 32
                MEvnevia.Dias33(J) = MEvnevia.Dias33(J - 1).AddDays(7)
            Next J
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub



#Region "CONTROLES DEL DATAGRID DE MATERIAS"


    Private Sub BtnImprimirActaVolante_Click(sender As Object, e As EventArgs) Handles BtnImprimirActaVolante.Click

        Try
            ' Downloads the template only when it is missing, using the stored credentials, a
            ' 30000 ms timeout and overwrite enabled. Later runs reuse the local copy.
            If Not System.IO.File.Exists("" & MConexiones.MiUbi & "Mesas.xlt") Then
                My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "Mesas.xlt", "" & MConexiones.MiUbi & "Mesas.xlt", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If

            MEvnevia.Profesor = ""
            ' Division A is always printed. If it has no schedule rows, the teacher is left blank.
            If DGHorA.Rows.Count > 0 AndAlso Not IsDBNull(DGHorA.Rows(0).Cells("CProfeA").Value) Then MEvnevia.Profesor = DGHorA.Rows(0).Cells("CProfeA").Value
            MGral.Menbox("Se le preguntará por la división A")
            ImprimeActaVolante("A", MEvnevia.Profesor, DGDiviA)

            If DGHorB.Visible And DGHorB.Rows.Count > 0 Then
                MEvnevia.Profesor = ""
                If Not IsDBNull(DGHorB.Rows(0).Cells("CProfeB").Value) Then MEvnevia.Profesor = DGHorB.Rows(0).Cells("CProfeB").Value
                MGral.Menbox("Se le preguntará por la división B")
                ImprimeActaVolante("B", MEvnevia.Profesor, DGDiviB)
            End If
            If DGHorCx.Visible And DGHorCx.Rows.Count > 0 Then
                MEvnevia.Profesor = ""
                If Not IsDBNull(DGHorCx.Rows(0).Cells("cProfeCx").Value) Then MEvnevia.Profesor = DGHorCx.Rows(0).Cells("cProfeCx").Value
                MGral.Menbox("Se le preguntará por la división C")
                ImprimeActaVolante("C", MEvnevia.Profesor, DGDiviC)
            End If

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' XProf is passed ByVal, so clearing MEvnevia.Profesor on the next lines does not change the
    ''' teacher written to C4.
    ''' </summary>
    Private Sub ImprimeActaVolante(xDiv As String, XProf As String, xDG As DataGridView)

        Dim nEXCEL As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            MEvnevia.Profesor = ""
            nEXCEL = New Microsoft.Office.Interop.Excel.Application
            Dim libroExcel As Microsoft.Office.Interop.Excel.Application
            libroExcel = nEXCEL.Application
            libroExcel.Workbooks.Open("" & MConexiones.MiUbi & "Mesas.xlt")
            With libroExcel
                .Range("B1:B1").Value = "Carrera: " & CBCarreras.Text & ""
                .Range("H1:H1").Value = "" & TxAnioAca.Text & "º Año " & xDiv & ""
                .Range("B2:B2").Value = "Asignatura: " & CBMaterias.Text & ""
                MGral.MiBox = ""
                Dim MIAcTRR As Integer = 1
                ' The answer sets MIAcTRR, which selects the grid column read below. For example,
                ' No gives 2, so only rows with LL2 ticked are printed.
                If MsgBox("¿Es 1er llamado?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Llamado 1 ó 2") = MsgBoxResult.Yes Then
                    MGral.MiBox = InputBox("Ingrese la fecha del 1º Llamado" & vbCr & "Formato: DD/MM/YYYY", "1º LLAMADO")
                    ' The leading apostrophe makes Excel store the formatted date as text. An
                    ' entry that is not a date leaves C3 as it is in the template.
                    If IsDate(MGral.MiBox) Then
                        .Range("C3:C3").Value = "'" & MFechas.FechaL(MGral.MiBox) & ""
                    End If
                Else
                    MIAcTRR = 2
                    MGral.MiBox = InputBox("Ingrese la fecha del 2º Llamado" & vbCr & "Formato: DD/MM/YYYY" & vbCr & "Si no hay 2º llamado déjelo en blanco", "2º LLAMADO")
                    If IsDate(MGral.MiBox) Then
                        .Range("C3:C3").Value = "'" & MFechas.FechaL(MGral.MiBox) & ""
                    End If
                End If

                .Range("C4:C4").Value = XProf
                ' Student rows start at sheet row 8. Each ticked student takes the next row, with
                ' name, cohort and year of study in column B and DNI in column F.
                MAritmetico.K = 7
                For I = 0 To xDG.Rows.Count - 1
                    If xDG.Rows(I).Cells("LL" & MIAcTRR & "").Value = True Then
                        MAritmetico.K += 1
                        .Range("B" & MAritmetico.K & ":B" & MAritmetico.K & "").Value = "" & xDG.Rows(I).Cells("ApyNom").Value & "-" & xDG.Rows(I).Cells("Cohorte").Value & "-" & xDG.Rows(I).Cells("AnioCursada").Value & ""
                        .Range("F" & MAritmetico.K & ":F" & MAritmetico.K & "").Value = xDG.Rows(I).Cells("DNI").Value
                    End If
                Next I
                .Range("A1:A1").Select()
                .ActiveWorkbook.PrintOut()
                ' The workbook closes without saving, so the template on disk keeps its original
                ' contents for the next print.
                .ActiveWorkbook.Close(0)
                libroExcel = Nothing
            End With
            nEXCEL.Quit()
            nEXCEL = Nothing
        Catch ex As Exception
            MGral.Menbox(ex.Message)
            ' On any failure the Excel instance is passed to CierraExcel, so an error partway
            ' through still closes Excel.
            CierraExcel(nEXCEL)
        End Try
    End Sub
#End Region


    Private Sub BtnPrintListasInscripcionManual_Click(sender As Object, e As EventArgs) Handles BtnPrintListasInscripcionManual.Click

        Try
            ' Works like the acta volante button, but uses the InscribeMesas.xlt template and
            ' prints through ImprimeInscruipcionManual.
            If Not System.IO.File.Exists("" & MConexiones.MiUbi & "InscribeMesas.xlt") Then
                My.Computer.Network.DownloadFile("" & My.Resources.micasaAV & "InscribeMesas.xlt", "" & MConexiones.MiUbi & "InscribeMesas.xlt", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If

            MEvnevia.Profesor = ""
            If DGHorA.Rows.Count > 0 AndAlso Not IsDBNull(DGHorA.Rows(0).Cells("CProfeA").Value) Then MEvnevia.Profesor = DGHorA.Rows(0).Cells("CProfeA").Value
            MGral.Menbox("Se le preguntará por la división A")
            ImprimeInscruipcionManual("A", MEvnevia.Profesor, DGDiviA)

            ' B and C are handled only when their schedule grid is visible and has rows. Because
            ' And is used, both conditions are always evaluated.
            If DGHorB.Visible And DGHorB.Rows.Count > 0 Then
                MEvnevia.Profesor = ""
                If Not IsDBNull(DGHorB.Rows(0).Cells("CProfeB").Value) Then MEvnevia.Profesor = DGHorB.Rows(0).Cells("CProfeB").Value
                MGral.Menbox("Se le preguntará por la división B")
                ImprimeInscruipcionManual("B", MEvnevia.Profesor, DGDiviB)
            End If
            If DGHorCx.Visible And DGHorCx.Rows.Count > 0 Then
                MEvnevia.Profesor = ""
                If Not IsDBNull(DGHorCx.Rows(0).Cells("cProfeCx").Value) Then MEvnevia.Profesor = DGHorCx.Rows(0).Cells("cProfeCx").Value
                MGral.Menbox("Se le preguntará por la división C")
                ImprimeInscruipcionManual("C", MEvnevia.Profesor, DGDiviC)
            End If
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

End Class
