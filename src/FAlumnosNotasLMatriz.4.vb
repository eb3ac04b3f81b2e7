' Prints student certificates from Excel templates. The Constancias button offers two choices in
' an options dialog, and the chosen caption selects which printing path runs. Each path first
' makes sure its template file is in MiUbi, downloading it with the FTP user and password from
' settings when it is absent. The template is filled and printed only when that check returns
' True; errors are shown in a message box.
Imports CalriLia.MEvnevia

Partial Public Class FAlumnosNotasLMatriz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only two captions are offered, so the remaining radio buttons are hidden before the dialog
    ''' opens.
    ''' </summary>
    Private Sub BtnConstancias_Click(sender As Object, e As EventArgs) Handles BtnConstancias.Click
        Try
            EMisOptions.RB1.Text = "% Materias Aprobadas"
            EMisOptions.RB2.Text = "Analítico Parcial"
            EMisOptions.RB3.Visible = False
            EMisOptions.RB4.Visible = False
            EMisOptions.RB5.Visible = False
            EMisOptions.ShowDialog()

            ' xOption is compared with the same captions set above, so changing a caption means
            ' changing the comparison too; any other value prints nothing.
            If xOption = "% Materias Aprobadas" Then
                ImprimeConstPorcentaje()
            ElseIf xOption = "Analítico Parcial" Then
                ImprimeAnaParcial()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Sub ImprimeConstPorcentaje()
        Try
            If ChequeaPlantillaConstancia() Then
                ConsMatApro()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub

    Private Function ChequeaPlantillaConstancia() As Boolean

        ' Stays False if the download throws, so the caller skips printing.
        ChequeaPlantillaConstancia = False

        Try
            ' The download runs only when the file is missing, so an existing local copy is reused
            ' as it is.
            If Not IO.File.Exists("" + MiUbi + "ConstMatApro2018.xltx") Then
                My.Computer.Network.DownloadFile("" + My.Resources.micasaAV + "ConstMatApro2018.xltx", "" + MiUbi + "ConstMatApro2018.xltx", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If
            ChequeaPlantillaConstancia = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Function

    Private Sub ConsMatApro()

        Dim xApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xldo As Microsoft.Office.Interop.Excel.Application
        Dim QMatApro As Long
        Try
            ' Counts the notas rows with Situacion 7 for the current record number.
            QMatApro = CuantosMy("evnevia.notas", "IdCursante", "WHERE LegajoNro = " & LegajoNro & " AND Situacion =7")

            xApp = New Microsoft.Office.Interop.Excel.Application
            xldo = xApp.Application
            xldo.Workbooks.Open("" + MiUbi + "ConstMatApro2018.xltx")

            xldo.Cells(2, 2) = TxAlumnoActivo.Text
            xldo.Cells(3, 3) = MEvnevia.aluDNI
            xldo.Cells(5, 4) = CBCarreras.Text
            xldo.Cells(6, 4) = QMaterias
            xldo.Cells(7, 4) = QMatApro
            ' Pending subjects and the percentage come from the same counts, e.g. 40 subjects with
            ' 10 passed gives 30 pending and 10*100/40 = 25.
            xldo.Cells(8, 4) = (QMaterias - QMatApro)
            xldo.Cells(9, 6) = StrADec2(CStr((QMatApro * 100) / QMaterias), 2)
            ' The leading apostrophe makes Excel keep the long date as text.
            xldo.Cells(11, 3) = "'" + MFechas.FechaL(Today) + ""

            xldo.ActiveWorkbook.PrintOut()
            ' Closing without saving leaves the template file unchanged for the next certificate.
            xldo.ActiveWorkbook.Close(SaveChanges:=0)
            xldo.Quit()

            xldo = Nothing
            xApp = Nothing

        Catch ex As Exception
            ' Errors are stored in Resul and shown here; they never reach ImprimeConstPorcentaje's catch.
            Resul = ex.Message
            Menbox(ex.Message)
            ' xApp is still Nothing if the failure came before Excel was created.
            CierraExcel(xApp)
        End Try

    End Sub
    Private Sub ImprimeAnaParcial()
        Try
            If ChequeaPlantillaAnaPar() Then
                AnaPar()
            End If
        Catch ex As Exception
            Menbox(ex.Message)
        End Try
    End Sub
    Private Function ChequeaPlantillaAnaPar() As Boolean
        ' Same pattern as ChequeaPlantillaConstancia, applied to the partial transcript template.
        ChequeaPlantillaAnaPar = False

        Try
            If Not IO.File.Exists("" + MiUbi + "AnaParCUECorto.xltx") Then
                My.Computer.Network.DownloadFile("" + My.Resources.micasaAV + "AnaParCUECorto.xltx", "" + MiUbi + "AnaParCUECorto.xltx", My.Settings.FtpUsuario, My.Settings.FtpClave, False, 30000, True)
            End If
            ChequeaPlantillaAnaPar = True
        Catch ex As Exception
            Menbox(ex.Message)
        End Try

    End Function

End Class
