' Fills an Excel attendance workbook for one course division from two grids and opens the workbook
' on screen. LibroAula reads the teacher, day, time and hours from the schedule grid and calls
' Busca33Dias, which fills the shared Dias33 array with 33 weekly dates. It then writes the
' student rows from the student grid. BtnPlanillaParciales_Click chooses a division's pair of
' grids and passes them to PlanillaParciales.
Imports Microsoft.Office.Interop

Partial Public Class FArmadoDeCursos
    Inherits System.Windows.Forms.Form

    Private Sub LibroAula(xDG As DataGridView, xDGHor As DataGridView)
        Dim MiXls As Excel.Application = Nothing
        Try
            Dim Col33 As Integer
            Dim F33 As Integer
            Dim MaxI As Long, I As Long
            Dim Dia33 As Date, LunesAyuda As Date, UnidoLec As Date
            Dim MaxFil32 As Integer

            Dim xxls As Excel.Application
            Dim xli As Long


            ' The template is downloaded only when no local copy exists, so a copy already on disk
            ' is always reused.
            If Not IO.File.Exists(MiUbi & "LAula.xlt") Then
                My.Computer.Network.DownloadFile(My.Resources.micasaAV & "LAula.xlt", MiUbi & "LAula.xlt", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If

            Profesor = ""
            Pareja = ""
            DiaTx = ""
            Hora = ""
            Horas = 0

            ' The last character of the schedule grid's name selects the column suffix, so the
            ' grid names and column names must end with the same letter.
            Division = Strings.Right(xDGHor.Name, 1)
            For I = 0 To xDGHor.Rows.Count - 1
                ' Row 0 supplies the teacher, day, time and hours, and the last three are read
                ' only when its teacher cell is filled. Each later row with a teacher overwrites
                ' Pareja, so the last filled row wins.
                If I = 0 Then
                    If Not IsDBNull(xDGHor.Rows(I).Cells("cProfe" & Division & "").Value) Then
                        Profesor = xDGHor.Rows(I).Cells("cProfe" & Division & "").Value

                        If Not IsDBNull(xDGHor.Rows(I).Cells("cDia" & Division & "").Value) Then
                            DiaTx = xDGHor.Rows(I).Cells("cDia" & Division & "").Value
                        End If

                        If Not IsDBNull(xDGHor.Rows(I).Cells("cHora" & Division & "").Value) Then
                            Hora = xDGHor.Rows(I).Cells("cHora" & Division & "").Value
                        End If

                        If Not IsDBNull(xDGHor.Rows(I).Cells("cHs" & Division & "").Value) Then
                            Horas = xDGHor.Rows(I).Cells("cHs" & Division & "").Value
                        End If
                    End If
                Else
                    If Not IsDBNull(xDGHor.Rows(I).Cells("cProfe" & Division & "").Value) Then Pareja = xDGHor.Rows(I).Cells("cProfe" & Division & "").Value
                End If
            Next

            MaxI = xDG.Rows.Count

            MiXls = New Excel.Application
            xxls = MiXls.Application

            Call xxls.Workbooks.Open(MiUbi & "LAula.xlt")

            ' The template has student rows up to row 43. Row 43 is copied once per extra student,
            ' so 40 students paste it into rows 44 to 48.
            If MaxI > 35 Then
                Col33 = 43
                xxls.Rows("43:43").Select()

                xxls.Selection.Copy()

                For xli = 1 To MaxI - 35
                    Col33 = Col33 + 1
                    xxls.Rows("" & Col33 & ":" & Col33 & "").Select()
                    xxls.ActiveSheet.Paste()
                Next

                xxls.Application.CutCopyMode = False
            End If

            xxls.Range("A1").Select()
            xxls.Range("C1:T1").Value = Carrera
            xxls.Range("C2:T2").Value = Materia
            xxls.Range("C3:T3").Value = Profesor
            xxls.Range("C4:T4").Value = Pareja

            xxls.Range("X1:AA1").Value = AnioLec
            xxls.Range("X2:AA2").Value = "" & AnioAca & "º " & Division & ""

            xxls.Range("X3:AA3").Value = 1
            xxls.Range("X4:AA4").Value = DiaTx

            xxls.Range("AD4:AF4").Value = Hora
            xxls.Range("AI4:AJ4").Value = Horas

            ' Busca33Dias must run before the loop below, because that loop reads Dias33.
            Call Busca33Dias(DiaTx)

            ' These strings are converted with the current culture, so they need a day-first date
            ' format.
            UnidoLec = "15/11/" & AnioLec & ""
            LunesAyuda = "20/07/" & AnioLec & ""
            Dia33 = "10/08/" & AnioLec & ""

            Col33 = 5
            For F33 = 1 To 33

                ' Dates in the gap between LunesAyuda and Dia33 get no column. The loop stops at
                ' the first date after UnidoLec, and each remaining date fills the next column
                ' from F, with the day in row 6 and the month in row 7.
                If Dias33(F33 - 1) > UnidoLec Then Exit For

                If Dias33(F33 - 1) < LunesAyuda Or Dias33(F33 - 1) > Dia33 Then
                    Col33 = Col33 + 1
                    xxls.Cells(6, Col33) = DateAndTime.Day(Dias33(F33 - 1))
                    xxls.Cells(7, Col33) = Month(Dias33(F33 - 1))
                End If
            Next

            MaxFil32 = 8

            For I = 0 To xDG.Rows.Count - 1

                ' The counter is incremented before use, so student n goes to row n+8, starting at
                ' row 9.
                MaxFil32 = MaxFil32 + 1

                If xDG.Rows(I).Cells("Condicion").Value = "Libre" Then
                    xxls.Range("B" & MaxFil32 & ":B" & MaxFil32 & "", Type.Missing).Value = "(L)" & xDG.Rows(I).Cells("ApyNom").Value & ""
                Else
                    xxls.Range("B" & MaxFil32 & ":B" & MaxFil32 & "", Type.Missing).Value = xDG.Rows(I).Cells("ApyNom").Value
                End If

                MiStr = ""
                ' The result is "Cohorte-DNI". With no cohort it becomes "-DNI", and with no DNI
                ' it is the cohort alone.
                If Not IsDBNull(xDG.Rows(I).Cells("Cohorte").Value) Then MiStr = xDG.Rows(I).Cells("Cohorte").Value
                If Not IsDBNull(xDG.Rows(I).Cells("DNI").Value) Then MiStr = "" & MiStr & "-" & xDG.Rows(I).Cells("DNI").Value & ""

                xxls.Range("C" & MaxFil32 & ":C" & MaxFil32 & "", Type.Missing).Value = MiStr

                ' Only rows pasted below 43 are numbered here, so row 44 gets 36.
                If MaxFil32 > 43 Then xxls.Range("A" & MaxFil32 & ":A" & MaxFil32 & "", Type.Missing).Value = MaxFil32 - 8

            Next
            If MaxI > 35 Then
                ' Borders are drawn only on the pasted rows, from 44 to the last student row.
                xxls.Range("B44:AL" & (MaxI + 8) & "", Type.Missing).Select()

                xxls.Selection.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
                xxls.Selection.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
                xxls.Selection.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                xxls.Selection.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
                xxls.Selection.Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous
                xxls.Selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous

            End If

            xxls.Range("A1:A1").Select()

            ' The workbook is shown but not saved or closed, so the user keeps control of it.
            xxls.Visible = True
            xxls = Nothing
            MiXls = Nothing
        Catch ex As Exception
            CierraExcel(MiXls)
            MGral.Menbox(ex.Message)
        End Try
    End Sub

    Private Sub Busca33Dias(xDiaTx As Object)
        Dim DiaTx As String
        Dim D2 As String
        Dim D33 As Integer, J As Integer

        Try
            ' Only the first two letters of the day text are compared. A Spanish prefix also maps
            ' to an English one, so long dates in either language can match, and UCase makes the
            ' comparison case-insensitive.
            DiaTx = Strings.Left(xDiaTx, 2)
            D2 = ""

            Select Case DiaTx
                Case "Lu"
                    D2 = "Mo"
                Case "Ma"
                    D2 = "Tu"
                Case "Mi"
                    D2 = "We"
                Case "Ju"
                    D2 = "Th"
                Case "Vi"
                    D2 = "Fr"
                Case "Sá"
                    D2 = "Sa"
            End Select

            ' The first April day whose long-date text starts with either prefix becomes
            ' Dias33(0). If no day matches, the old Dias33(0) is kept.
            For D33 = 1 To 30

                MiStr = Strings.Left(FormatDateTime(CDate(D33 & "/04/" & AnioLec & ""), DateFormat.LongDate), 2)

                If UCase(MiStr) = UCase(DiaTx) Or UCase(MiStr) = UCase(D2) Then
                    Dias33(0) = D33 & "/04/" & AnioLec & ""
                    Exit For
                End If
            Next

            ' Each entry is seven days after the one before, so Dias33(32) falls 224 days after
            ' Dias33(0).
            For J = 1 To 32
                Dias33(J) = Dias33(J - 1).AddDays(7)
            Next

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub


    Private Sub BtnPlanillaParciales_Click(sender As System.Object, e As System.EventArgs) Handles BtnPlanillaParciales.Click
        Try
            ' When division A's grid is hidden, nothing is generated. When only B's grid is
            ' hidden, A is used without asking.
            If DGDiviA.Visible = False Then Exit Sub

            If DGDiviB.Visible = False Then
                Call PlanillaParciales(DGDiviA, DGHorA)
                Exit Sub
            End If

            Dim xDivision As String = InputBox("Indique A - B o bien C para generar el listado correspondiente", "¿Qué División?")

            ' Input is case-insensitive, and any answer other than A, B or C, including a cancel,
            ' does nothing.
            Select Case UCase(xDivision)
                Case "A"
                    Call PlanillaParciales(DGDiviA, DGHorA)
                Case "B"
                    Call PlanillaParciales(DGDiviB, DGHorB)
                Case "C"
                    Call PlanillaParciales(DGDiviC, DGHorC)
            End Select

        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try
    End Sub

End Class
