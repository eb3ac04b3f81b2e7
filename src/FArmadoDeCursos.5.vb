' Fills an Excel exam sheet for one course division from two grids: a student grid (xDG) and a
' schedule grid (xDGHor). The template is downloaded only when it is missing locally. Header text
' comes from the shared MEvnevia fields, so Carrera, Materia, AnioLec and AnioAca must already be
' set before the call. Teacher names are taken from the schedule grid, and each student fills one
' row starting at row 12. The workbook is left open and visible, and on any error Excel is closed
' through CierraExcel before the message is shown.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class FArmadoDeCursos

    Private Sub PlanillaParciales(ByVal xDG As DataGridView, ByVal xDGHor As DataGridView)
        Dim oExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            Dim f As Long
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks
            Dim oSheets As Microsoft.Office.Interop.Excel.Sheets
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim CantidadAprobados As Long
            If Not File.Exists(MiUbi & "PlantiParciales2.xlt") Then
                My.Computer.Network.DownloadFile(My.Resources.micasaAV & "PlantiParciales2.xlt",
                                                 MiUbi & "PlantiParciales2.xlt",
                                                 My.Settings.FtpUsuario,
                                                 My.Settings.FtpClave, False, 30000, True)
            End If
            MEvnevia.Profesor = ""
            MEvnevia.Pareja = ""
            MEvnevia.DiaTx = ""
            MEvnevia.Hora = ""
            MEvnevia.Horas = 0
            ' The division is the last character of the schedule grid's name, so a grid named
            ' "dgHorB" reads its teachers from column "cProfeB".
            MEvnevia.Division = Microsoft.VisualBasic.Right(xDGHor.Name, 1)
            ' Row 0 supplies the main teacher, and any later non-null row overwrites Pareja, so
            ' the last one wins. With no rows, the header shows "Profesor/a:  / ".
            For f = 0 To xDGHor.Rows.Count - 1
                If Not f = 0 Then
                    If Not IsDBNull(xDGHor.Rows(f).Cells("cProfe" & MEvnevia.Division & "").Value) Then
                        MEvnevia.Pareja = xDGHor.Rows(f).Cells("cProfe" & MEvnevia.Division & "").Value
                    End If
                Else
                    If Not IsDBNull(xDGHor.Rows(f).Cells("cProfe" & MEvnevia.Division & "").Value) Then
                        MEvnevia.Profesor = xDGHor.Rows(f).Cells("cProfe" & MEvnevia.Division & "").Value
                    End If
                End If
            Next
            CantidadAprobados = xDG.Rows.Count
            oExcel = New Microsoft.Office.Interop.Excel.Application
            oBooks = oExcel.Application.Workbooks
            oBooks.Open(MiUbi & "PlantiParciales2.xlt")
            oSheets = oBooks.Item(1).Worksheets
            oSheet = oSheets.Item(1)
            oSheet.Application.Range("A1").Select()
            oSheet.Application.Range("B3:B3").Value = "Carrera: " & MEvnevia.Carrera & ""
            oSheet.Application.Range("H3:H3").Value = "Profesor/a: " & MEvnevia.Profesor & " / " & MEvnevia.Pareja & ""
            oSheet.Application.Range("C5:C5").Value = "Espacio/Perspectiva: " & MEvnevia.Materia & ""
            oSheet.Application.Range("R5:R5").Value = "Ciclo Lectivo: " & MEvnevia.AnioLec & ""
            oSheet.Application.Range("B5:B5").Value = "Curso: " & MEvnevia.AnioAca & "º " & MEvnevia.Division & ""
            ' nX is incremented before each write, so student g lands on row g + 12, e.g. the
            ' first student on row 12 and the 33rd on row 44.
            Dim nX As Integer = 11
            For g As Long = 0 To xDG.Rows.Count - 1
                nX += 1
                MiStr = ""
                If Not IsDBNull(xDG.Rows(g).Cells("Cohorte").Value) Then
                    MiStr = xDG.Rows(g).Cells("Cohorte").Value
                End If
                ' Students whose condition is "Libre" get an "(L)" prefix, and the cohort, when
                ' present, follows the name.
                If xDG.Rows(g).Cells("Condicion").Value = "Libre" Then
                    MiStr = "(L)" & xDG.Rows(g).Cells("ApyNom").Value & " " & MiStr & ""
                Else
                    MiStr = "" & xDG.Rows(g).Cells("ApyNom").Value & " " & MiStr & ""
                End If
                oSheet.Application.Range("B" & nX & ":B" & nX & "").Value = MiStr
                MiStr = ""
                If Not IsDBNull(xDG.Rows(g).Cells("DNI").Value) Then
                    MiStr = xDG.Rows(g).Cells("DNI").Value
                End If
                oSheet.Application.Range("C" & nX & ":C" & nX & "").Value = MiStr
                ' Only rows past 44 get a number in column A, computed as nX - 11, so the 34th
                ' student on row 45 is numbered 34.
                If nX > 44 Then
                    oSheet.Application.Range("A" & nX & ":A" & nX & "").Value = nX - 11
                End If
            Next
            ' More than 33 students means rows beyond 44 were written. Borders are drawn from A45
            ' through column U of the last row, e.g. 40 students gives A45:U51.
            If CantidadAprobados > 33 Then
                oSheet.Application.Range("A45:U" & nX & "").Select()
                With oSheet.Application.Selection.Borders(Excel.XlBordersIndex.xlEdgeLeft)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                End With
                With oSheet.Application.Selection.Borders(Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                End With
                With oSheet.Application.Selection.Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                End With
                With oSheet.Application.Selection.Borders(Excel.XlBordersIndex.xlEdgeRight)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                End With
                With oSheet.Application.Selection.Borders(Excel.XlBordersIndex.xlInsideVertical)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                End With
                With oSheet.Application.Selection.Borders(Excel.XlBordersIndex.xlInsideHorizontal)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                End With
            End If

            oSheet.Application.Range("A1:A1").Select()
            oExcel.Visible = True       'pasa a mostrar el libro por pantalla
            ' References are dropped without quitting, so the visible Excel instance stays open
            ' for the user.
            oExcel = Nothing
            oSheet = Nothing
            oBooks = Nothing
        Catch ex As Exception
            CierraExcel(oExcel)
            Menbox(ex.Message)
        End Try
    End Sub
End Class
