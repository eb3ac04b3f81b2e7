' Formats dates as text in several layouts and converts between dates and day numbers counted from
' 1 January 2000. MiFnro turns a date into such a number, and MiDia and ConvFnro2000DateMy turn
' one back into text. MisVenci takes a due date and fills shared module fields with the labels,
' bounds and day numbers of the month before it, the month of it, and the month two before it.
' NextVenci then reads FIni from that state, so MisVenci must run first. Several routines catch
' errors, show the message in a box and return 0 or an empty string.
Imports MySql.Data.Types
Module MFechas
    Friend Hoy As Long
    Friend HoyEs As Long
    ''' <summary>
    ''' MiFeRef is the base date that MiDia adds days to, while MiFnro and ConvFnro2000DateMy
    ''' hard-code the same 2000-01-01, so changing this field moves only MiDia's results.
    ''' </summary>
    Friend FechaHoy, FechaHoyEs As Object, MyMes As String, MiFeRef As Date = #1/1/2000#

    ''' <summary>
    ''' MisVenci sets D, M and A from the due date, and NextVenci later overwrites M and A with
    ''' FIni's month and year.
    ''' </summary>
    Friend D, M, A As Integer, Fnro, MiCaduca As Long, MiFecha As Date
    ''' <summary>
    ''' Day numbers from MiFnro for the due date and for each period bound that MisVenci computes.
    ''' </summary>
    Friend FnroVence, FnroIni, FnroFin, FnroIniProx, FnroFinProx, FnroIniAnt, FnroFinAnt As Long
    ''' <summary>
    ''' These have no As clause, so they are Object. MisVenci stores day-first "dd/mm/yyyy" strings
    ''' in them, and Peri holds the period label.
    ''' </summary>
    Friend FIni, FFin, FIniProx, FFinProx, FIniAnt, FFinAnt, Peri

    ''' <summary>
    ''' FechaHora fills xFecha as "yyyy/mm/dd" and xHora as "HH:mm".
    ''' </summary>
    Friend xFecha As String, xHora As String, FHoy As String, FHoyMy As String, xFnro As Long
    ''' <summary>
    ''' Each of these four arrays has 12 slots, with index 0 for January, and they stay Nothing
    ''' until Meses runs.
    ''' </summary>
    Friend MiMesEspLargo(11) As String
    Friend MiMesEspCorto(11) As String
    Friend MiMesIngLargo(11) As String
    Friend MiMesIngCorto(11) As String

    ''' <summary>
    ''' mFecha is untyped, and Year, Month and Day convert it. For example, 5 March 2024 at 14:30
    ''' gives "2024/03/05".
    ''' </summary>
    Friend Function QuitaHora(ByVal mFecha) As String
        Dim qq As Date
        qq = mFecha
        'Devuelve una Fecha Larga sin Hora (con Ceros a la Izq).
        QuitaHora = "" & Format(Year(mFecha), "0000") & "/" & Format(Month(mFecha), "00") _
         & "/" & Format(Microsoft.VisualBasic.DateAndTime.Day(mFecha), "00") & ""

    End Function

    ''' <summary>
    ''' Both fields come from the clock, the date from Today and the hour and minute from Now, and
    ''' the result is always True once they are set.
    ''' </summary>
    Friend Function FechaHora() As Boolean
        FechaHora = False


        xFecha = "" & Format(Year(Today), "0000") & "/" & Format(Month(Today), "00") & "/" & Format(Microsoft.VisualBasic.DateAndTime.Day(Today), "00") & ""
        xHora = "" & Format(Hour(Now), "00") & ":" & Format(Minute(Now), "00") & ""
        FechaHora = True
    End Function

    ''' <summary>
    ''' For example, 5 March 2024 gives "05/03/2024".
    ''' </summary>
    Friend Function FechaL(ByVal mFecha) As String
        'Devuelve dd/mm/yyyy
        FechaL = "" & Format(Microsoft.VisualBasic.DateAndTime.Day(mFecha), "00") & "/" _
        & "" & Format(Month(mFecha), "00") & "/" & Format(Year(mFecha), "0000") & ""
    End Function

    ''' <summary>
    ''' Left keeps at most five characters, so "14:30:15" gives "14:30" and a shorter string comes
    ''' back whole.
    ''' </summary>
    Friend Function Hora5(ByVal mHora As String) As String
        Hora5 = Left(mHora, 5)
    End Function

    ''' <summary>
    ''' This is the same as FechaL with day and month swapped: 5 March 2024 gives "03/05/2024".
    ''' </summary>
    Friend Function FechaLMesDia(ByVal mFecha) As String
        'Devuelve mm/dd/yyyy
        FechaLMesDia = "" & Format(Month(mFecha), "00") & "/" & Format(Microsoft.VisualBasic.DateAndTime.Day(mFecha), "00") & "/" & Format(Year(mFecha), "0000") & ""
    End Function

    ''' <summary>
    ''' This is FechaL's layout with a leading backquote character.
    ''' </summary>
    Friend Function FechaLTX(ByVal mFecha) As String
        'Devuelve `dd/mm/yyyy
        FechaLTX = "`" & Format(Microsoft.VisualBasic.DateAndTime.Day(mFecha), "00") & "/" & Format(Month(mFecha), "00") & "/" & Format(Year(mFecha), "0000") & ""
    End Function
    Friend Function FechaLatinaTx(ByVal mFecha As String) As String
        ' CDate parses the text under the current culture, and "MMM" takes the month abbreviation
        ' from that culture too.
        Return Format(CDate(mFecha), "dd/MMM/yyyy")
    End Function

    ''' <summary>
    ''' Unlike FechaLatinaTx, the month abbreviation here is the fixed Spanish one whatever the
    ''' culture is. For example, 5 March 2024 gives "05/Mar/2024".
    ''' </summary>
    Friend Function FechaLetrasMes(ByVal mFecha) As String
        Dim MiMes As String = ""
        Select Case Month(mFecha)
            Case 1
                MiMes = "Ene"
            Case 2
                MiMes = "Feb"
            Case 3
                MiMes = "Mar"
            Case 4
                MiMes = "Abr"
            Case 5
                MiMes = "May"
            Case 6
                MiMes = "Jun"
            Case 7
                MiMes = "Jul"
            Case 8
                MiMes = "Ago"
            Case 9
                MiMes = "Sep"
            Case 10
                MiMes = "Oct"
            Case 11
                MiMes = "Nov"
            Case 12
                MiMes = "Dic"
        End Select

        Return "" & Format(Microsoft.VisualBasic.DateAndTime.Day(mFecha), "00") & "/" & MiMes & "/" & Format(Year(mFecha), "0000") & ""
    End Function

    Friend Function FechaMyAFecha(ByVal fMy As MySqlDateTime) As String
        'SE ENTARA CON UNA FECHA MYSQL  EJ  {1950-01-31} %%
        Dim Fmm As String
        ' The value becomes a Date, then culture-formatted text with braces removed. Day, Month
        ' and Year below parse that text again, so the result is day-first "dd/mm/yyyy".
        Fmm = Replace(CStr(CDate(fMy)), "{", "", 1, -1, CompareMethod.Binary)
        Fmm = Replace(Fmm, "}", "", 1, -1, CompareMethod.Binary)

        FechaMyAFecha = "" & Format(Microsoft.VisualBasic.DateAndTime.Day(Fmm), "00") & "/" & Format(Month(Fmm), "00") & "/" & Format(Year(Fmm), "0000") & ""

    End Function

    ''' <summary>
    ''' This is the inverse of MiFnro and returns "yyyy/mm/dd". An empty string counts as 0 and
    ''' gives "2000/01/01", and "30" gives "2000/01/31".
    ''' </summary>
    Friend Function ConvFnro2000DateMy(ByVal mFnro As String) As String
        Dim FechaMy As String = "", MiCalc As Date
        Try
            Dim fecha1 As Date = CDate("01/01/2000")
            Dim Xnro As Long = 0
            If mFnro <> "" Then
                Xnro = CLng(mFnro)
            End If

            MiCalc = fecha1.AddDays(Xnro)

            FechaMy = "" & Format(Year(MiCalc), "0000") & "/" & Format(Month(MiCalc), "00") & "/" & Format(Microsoft.VisualBasic.DateAndTime.Day(MiCalc), "00") & ""
        Catch ex As Exception
            ' On a non-numeric or out-of-range input, the message goes to Resul and the function
            ' returns "".
            Resul = ex.Message
        End Try
        Return FechaMy
    End Function
    ''' <summary>
    ''' This counts whole days from 2000-01-01, so 31 January 2000 gives 30 and earlier dates give
    ''' negative numbers. If the value does not parse, a message box appears and the result is 0.
    ''' </summary>
    Friend Function MiFnro(ByVal mFecha) As Long
        MiFnro = 0
        Try
            Dim fecha1 As Date = CDate("01/01/2000")
            Dim fecha2 As Date = CDate(mFecha)
            MiFnro = DateDiff(Microsoft.VisualBasic.DateInterval.Day, fecha1, CDate(mFecha))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function


    Friend Function MiDia(ByVal MiNum) As String
        Dim MiCalc As Date
        Dim FechaMy As String = ""
        Try
            ' This is the reverse of MiFnro: 30 gives "31/01/2000". A value that cannot become a
            ' Double shows a message box and returns "".
            MiCalc = MiFeRef.AddDays(CDbl(MiNum))
            FechaMy = "" & Format(Microsoft.VisualBasic.DateAndTime.Day(MiCalc), "00") & "/" & Format(Month(MiCalc), "00") & "/" & Format(Year(MiCalc), "0000") & ""
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        MiDia = FechaMy
    End Function

    ''' <summary>
    ''' Returns 0 when a value is not a date.
    ''' </summary>
    Friend Function Dias(ByVal FeD, ByVal FeH) As Long
        Dim MiVar As Long = 0
        Try
            ' The count is FeH minus FeD, so from "01/03/2024" to "05/03/2024" gives 4, and
            ' swapping the two gives -4.
            MiVar = DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(FeD), CDate(FeH))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Dias = MiVar
    End Function


    ''' <summary>
    ''' FV is a due date. The period filled here is the month before FV's month, "Prox" is FV's own
    ''' month, and "Ant" is the month two before it.
    ''' </summary>
    Friend Sub MisVenci(ByVal FV)
        Try
            FnroVence = MiFnro(FV)
            ' If FV does not parse, MiFnro has already shown its own message and returned 0. CDate
            ' then throws into the outer catch, and the fields from any earlier call are left as
            ' they were.
            D = Microsoft.VisualBasic.DateAndTime.Day(CDate(FV))
            M = Month(CDate(FV))
            A = Year(CDate(FV))

            Select Case M
                Case 1
                    ' Subtraction binds tighter than &, so A - 1 is computed first. A January 2024
                    ' due date gives "Diciembre - 2023", and the Ant bounds fall in November 2023.
                    Peri = "Diciembre - " & A - 1 & ""
                    FIni = "01/12/" & A - 1 & ""
                    FFin = "31/12/" & A - 1 & ""
                    FIniProx = "01/01/" & A & ""
                    FFinProx = "31/01/" & A & ""
                    FIniAnt = "01/11/" & A - 1 & ""
                    FFinAnt = "30/11/" & A - 1 & ""
                Case 2
                    Peri = "Enero - " & A & ""
                    FIni = "01/01/" & A & ""
                    FFin = "31/01/" & A & ""
                    FIniProx = "01/02/" & A & ""
                    ' DaysInMonth gives February's real length, so FFinProx is "29/02/2024" in a
                    ' leap year and "28/02/2023" otherwise.
                    FFinProx = Date.DaysInMonth(A, 2) & "/02/" & A & ""
                    FIniAnt = "01/12/" & A - 1 & ""
                    FFinAnt = "31/12/" & A - 1 & ""
                Case 3
                    Peri = "Febrero - " & A & ""
                    FIni = "01/02/" & A & ""
                    ' For FV = 15/03/2024 this gives FFin "29/02/2024", with FIniProx and FFinProx
                    ' covering March 2024 and FIniAnt and FFinAnt covering January 2024.
                    FFin = Date.DaysInMonth(A, 2) & "/02/" & A & ""
                    FIniProx = "01/03/" & A & ""
                    FFinProx = "31/03/" & A & ""
                    FIniAnt = "01/01/" & A & ""
                    FFinAnt = "31/01/" & A & ""
                Case 4
                    Peri = "Marzo - " & A & ""
                    FIni = "01/03/" & A & ""
                    FFin = "31/03/" & A & ""
                    FIniProx = "01/04/" & A & ""
                    FFinProx = "30/04/" & A & ""
                    FIniAnt = "01/02/" & A & ""
                    FFinAnt = Date.DaysInMonth(A, 2) & "/02/" & A & ""
                Case 5
                    Peri = "Abril - " & A & ""
                    FIni = "01/04/" & A & ""
                    FFin = "30/04/" & A & ""
                    FIniProx = "01/05/" & A & ""
                    FFinProx = "31/05/" & A & ""
                    FIniAnt = "01/03/" & A & ""
                    FFinAnt = "31/03/" & A & ""
                Case 6
                    Peri = "Mayo - " & A & ""
                    FIni = "01/05/" & A & ""
                    FFin = "31/05/" & A & ""
                    FIniProx = "01/06/" & A & ""
                    FFinProx = "30/06/" & A & ""
                    FIniAnt = "01/04/" & A & ""
                    FFinAnt = "30/04/" & A & ""
                Case 7
                    Peri = "Junio - " & A & ""
                    FIni = "01/06/" & A & ""
                    FFin = "30/06/" & A & ""
                    FIniProx = "01/07/" & A & ""
                    FFinProx = "31/07/" & A & ""
                    FIniAnt = "01/05/" & A & ""
                    FFinAnt = "31/05/" & A & ""
                Case 8
                    Peri = "Julio - " & A & ""
                    FIni = "01/07/" & A & ""
                    FFin = "31/07/" & A & ""
                    FIniProx = "01/08/" & A & ""
                    FFinProx = "31/08/" & A & ""
                    FIniAnt = "01/06/" & A & ""
                    FFinAnt = "30/06/" & A & ""
                Case 9
                    Peri = "Agosto - " & A & ""
                    FIni = "01/08/" & A & ""
                    FFin = "31/08/" & A & ""
                    FIniProx = "01/09/" & A & ""
                    FFinProx = "30/09/" & A & ""
                    FIniAnt = "01/07/" & A & ""
                    FFinAnt = "31/07/" & A & ""
                Case 10
                    Peri = "Septiembre - " & A & ""
                    FIni = "01/09/" & A & ""
                    FFin = "30/09/" & A & ""
                    FIniProx = "01/10/" & A & ""
                    FFinProx = "31/10/" & A & ""
                    FIniAnt = "01/08/" & A & ""
                    FFinAnt = "31/08/" & A & ""
                Case 11
                    Peri = "Octubre - " & A & ""
                    FIni = "01/10/" & A & ""
                    FFin = "31/10/" & A & ""
                    FIniProx = "01/11/" & A & ""
                    FFinProx = "30/11/" & A & ""
                    FIniAnt = "01/09/" & A & ""
                    FFinAnt = "30/09/" & A & ""
                Case 12
                    Peri = "Noviembre - " & A & ""
                    FIni = "01/11/" & A & ""
                    FFin = "30/11/" & A & ""
                    FIniProx = "01/12/" & A & ""
                    FFinProx = "31/12/" & A & ""
                    FIniAnt = "01/10/" & A & ""
                    FFinAnt = "31/10/" & A & ""
            End Select
            ' The bound strings are built day-first, so converting them through MiFnro's CDate
            ' assumes the current culture reads the day first.
            FnroIni = MiFnro(FIni)
            FnroFin = MiFnro(FFin)
            FnroIniProx = MiFnro(FIniProx)
            FnroFinProx = MiFnro(FFinProx)
            FnroIniAnt = MiFnro(FIniAnt)
            FnroFinAnt = MiFnro(FFinAnt)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' This uses FIni from the last MisVenci call, so MisVenci must run first, and it overwrites
    ''' the shared M and A.
    ''' </summary>
    Friend Function NextVenci(ByVal DP, ByVal MP, ByVal CL) As String
        Dim MiV As String = ""
        Try
            M = Month(FIni)
            A = Year(FIni)
            ' When CL is 2, the month is moved forward by at most one so that it is even when MP
            ' is 1 and odd when MP is 0. Other MP values leave it as is. For example, FIni
            ' 01/03/2024 with MP 1 and DP 10 gives "10/04/2024".
            If CL = 2 Then
                ' Int(M / 2) * 2 rounds M down to even, so M being larger than it means M is odd.
                If M > Int(M / 2) * 2 Then
                    If MP = 1 Then
                        M = M + 1
                    End If
                ElseIf M = (Int(M / 2)) * 2 Then
                    If MP = 0 Then
                        M = M + 1
                    End If
                End If
                ' Only December with MP 0 reaches 13, which wraps to January of the next year.
                If M = 13 Then
                    M = 1
                    A = A + 1
                End If
            End If
            ' DP goes in as given, without being checked against the month's length.
            MiV = "" & Format(CInt(DP), "00") & "/" & Format(M, "00") & "/" & Format(A, "0000") & ""
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        NextVenci = MiV
    End Function
    ''' <summary>
    ''' This must run before any code reads the four month arrays.
    ''' </summary>
    Friend Sub Meses()
        Try
            MiMesEspLargo(0) = "Enero"
            MiMesEspLargo(1) = "Febrero"
            MiMesEspLargo(2) = "Marzo"
            MiMesEspLargo(3) = "Abril"
            MiMesEspLargo(4) = "Mayo"
            MiMesEspLargo(5) = "Junio"
            MiMesEspLargo(6) = "Julio"
            MiMesEspLargo(7) = "Agosto"
            MiMesEspLargo(8) = "Septiembre"
            MiMesEspLargo(9) = "Octubre"
            MiMesEspLargo(10) = "Noviembre"
            MiMesEspLargo(11) = "Diciembre"

            MiMesEspCorto(0) = "Ene"
            MiMesEspCorto(1) = "Feb"
            MiMesEspCorto(2) = "Mar"
            MiMesEspCorto(3) = "Abr"
            MiMesEspCorto(4) = "May"
            MiMesEspCorto(5) = "Jun"
            MiMesEspCorto(6) = "Jul"
            MiMesEspCorto(7) = "Ago"
            MiMesEspCorto(8) = "Sep"
            MiMesEspCorto(9) = "Oct"
            MiMesEspCorto(10) = "Nov"
            MiMesEspCorto(11) = "Dic"


            MiMesIngLargo(0) = "January"
            MiMesIngLargo(1) = "February"
            MiMesIngLargo(2) = "March"
            MiMesIngLargo(3) = "April"
            MiMesIngLargo(4) = "May"
            MiMesIngLargo(5) = "June"
            MiMesIngLargo(6) = "July"
            MiMesIngLargo(7) = "August"
            MiMesIngLargo(8) = "September"
            MiMesIngLargo(9) = "October"
            MiMesIngLargo(10) = "November"
            MiMesIngLargo(11) = "December"

            MiMesIngCorto(0) = "Jan"
            MiMesIngCorto(1) = "Feb"
            MiMesIngCorto(2) = "Mar"
            MiMesIngCorto(3) = "Apr"
            MiMesIngCorto(4) = "May"
            MiMesIngCorto(5) = "Jun"
            MiMesIngCorto(6) = "Jul"
            MiMesIngCorto(7) = "Aug"
            MiMesIngCorto(8) = "Sep"
            MiMesIngCorto(9) = "Oct"
            MiMesIngCorto(10) = "Nov"
            MiMesIngCorto(11) = "Dec"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Friend Xmes As Integer
    Friend AnioActual As Integer
    ''' <summary>
    ''' This gives the same names as MiMesEspLargo(MesNum - 1) but needs no call to Meses. A number
    ''' outside 1 to 12 returns "".
    ''' </summary>
    Public Function MesLeter(ByVal MesNum As Integer) As String
        Dim MiRetorno As String = ""
        Select Case MesNum
            Case 1
                MiRetorno = "Enero"
            Case 2
                MiRetorno = "Febrero"
            Case 3
                MiRetorno = "Marzo"
            Case 4
                MiRetorno = "Abril"
            Case 5
                MiRetorno = "Mayo"
            Case 6
                MiRetorno = "Junio"
            Case 7
                MiRetorno = "Julio"
            Case 8
                MiRetorno = "Agosto"
            Case 9
                MiRetorno = "Septiembre"
            Case 10
                MiRetorno = "Octubre"
            Case 11
                MiRetorno = "Noviembre"
            Case 12
                MiRetorno = "Diciembre"
        End Select
        Return MiRetorno
    End Function

    ' Grids show a MySqlDateTime (AllowZeroDateTime) day-first, as FechaMyAFecha writes it: MySql.Data's own text is
    ' month-first whatever the culture. FPrincipal.Inicio registers it for the type; the cell's value stays a
    ' MySqlDateTime.
    Friend Class FechaMyTexto
        Inherits ComponentModel.TypeConverter
        ''' <summary>
        ''' The value's Day, Month and Year are read late-bound, and culture and destinationType
        ''' play no part. A value for 5 March 2024 shows as "05/03/2024".
        ''' </summary>
        Public Overrides Function ConvertTo(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
            Return Format(value.Day, "00") & "/" & Format(value.Month, "00") & "/" & Format(value.Year, "0000")
        End Function
    End Class
End Module
