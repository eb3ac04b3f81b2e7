''' <summary>
''' Converts numeric text between the machine's decimal mark and a point, truncating, padding or
''' rounding it to a set number of decimals. It also validates typed arithmetic operations, computes
''' a rounded line amount and running total, and spells peso amounts in Spanish words. The
''' converters depend on SimD and noSimD, so mSimbolos has to run before any of them. Most
''' converters catch their own exceptions, put the message in Resul and return 0. For spelling
''' amounts, MiPesos stores the integer digits in ParteEnt, then MiCifra calls NumL once per digit,
''' and the two share the position and digit through the module fields K, mDigito and Car.
''' </summary>
Module MAritmetico

    Friend Cantidad As Double
    ''' <summary>
    ''' Position of the digit MiCifra is spelling, counted from the right (1 = units, 4 = thousands
    ''' units, 7 = millions units). NumL reads it to choose between hundreds, tens and units words.
    ''' </summary>
    Friend K As Long
    Friend L As Long
    Friend WW As Long
    Friend P1 As Decimal
    Friend P2 As Decimal
    Friend P3 As Decimal
    Friend P4 As Decimal
    Friend P5 As Decimal
    Friend Px As Decimal
    ''' <summary>
    ''' Operator found by ExtraeNum, one of "*", "/", "+" or "-", or empty when none was found.
    ''' </summary>
    Friend MiOpe As String
    ''' <summary>
    ''' Operand found by ExtraeNum, with a point as decimal mark and at most two decimals.
    ''' </summary>
    Friend NumOpe As String
    ''' <summary>
    ''' Price times quantity from mNeto, rounded to two decimals.
    ''' </summary>
    Friend Neto As Decimal
    ''' <summary>
    ''' Value from SoloTotal plus Neto, rounded to two decimals by mNeto.
    ''' </summary>
    Friend Total As Decimal
    ''' <summary>
    ''' Decimal mark of the current culture's currency format, set by mSimbolos. The converters
    ''' treat it as the one decimal separator.
    ''' </summary>
    Friend SimD As String
    ''' <summary>
    ''' Group separator of the current culture's currency format, set by mSimbolos.
    ''' </summary>
    Friend SimM As String
    ''' <summary>
    ''' Whichever of comma and point is not SimD. Converters map it onto SimD so that either key
    ''' works as the decimal mark.
    ''' </summary>
    Friend noSimD As String
    Friend noSimM As String
    Friend MiDec As Single
    ''' <summary>
    ''' Cents text built by MiPesos, such as " con 56/100".
    ''' </summary>
    Friend ParteDec As String
    ''' <summary>
    ''' Holds the integer digits while MiCifra runs, because NumL reads neighbouring digits from it.
    ''' MiPesos then overwrites it with the spelled words.
    ''' </summary>
    Friend ParteEnt As String
    ''' <summary>
    ''' Index, counted from the left, of the digit MiCifra passes to NumL. NumL uses it to look at
    ''' the digit before or after in ParteEnt.
    ''' </summary>
    Friend mDigito As Integer
    Friend mSingCalcu As String
    Friend Idioma As String
    Public NoIdio As String
    Public S1 As Decimal
    Public S2 As Decimal
    Public S3 As Decimal

    '--REDONDEAR UN NÚMERO - ** 2 ** - (Estándar)
    Friend Function Aproxima(ByVal xVal As String, ByVal Q As Integer) As String
        ' Non-numeric input, or any exception, leaves this 0, so the caller gets the text "0".
        ' Each successful path assigns just before it exits.
        Aproxima = 0
        Try
            ' Maps noSimD onto SimD, so "3.5" and "3,5" are read alike.
            xVal = Replace(xVal, noSimD, SimD)
            If Not IsNumeric(xVal) Then Exit Function
            Dim mSitio As Integer
            Dim mCantDec As Integer
            Dim mXX As Long = 1
            Dim MArr As Decimal = 0
            mCantDec = 0
            Dim mParteEnt, mParteDec, mParteDecFin As String
            mParteEnt = ""
            mParteDec = ""
            mSitio = InStr(xVal, SimD)
            ' A number with no decimal part is never rounded, only padded. "7" with Q = 2 gives
            ' "7,00", and with Q = 0 it stays "7".
            If mSitio = 0 Then
                If Q > 0 Then
                    '--AGREGAR EN EL NÚMERO 'Q' DECIMALES
                    xVal = "" & xVal & SimD & ""
                    For i = 1 To Q
                        xVal = "" & xVal & "0"
                    Next
                End If
                Aproxima = xVal
                Exit Function
            End If
            mParteEnt = Left(xVal, mSitio - 1)
            mParteDec = Right(xVal, Len(xVal) - mSitio)
            mCantDec = Len(xVal) - mSitio
            ' Having Q decimals or fewer never rounds. The text is returned as is, or padded with
            ' zeros: "3,4" with Q = 3 gives "3,400".
            If mCantDec = Q Then
                Aproxima = xVal
                Exit Function
            ElseIf mCantDec < Q Then
                For i = mCantDec + 1 To Q
                    xVal = "" & xVal & "0"
                Next
                Aproxima = xVal
                Exit Function
            End If
            ' Dig counts the decimals to drop. Only the first of them decides the rounding: below
            ' 5 truncates, and 5 or more moves one unit away from zero.
            Dim Dig As Integer = mCantDec - Q
            mParteDecFin = Right(mParteDec, Dig)
            '--TOMO EL PRIMER DECIMAL DE LA FUTURA BOLA DE NIEVE
            Dim Uno As Integer = Left(mParteDecFin, 1)
            ' "3,454" with Q = 2 drops the "4" and returns "3,45".
            If Uno < 5 Then
                mParteDec = Left(mParteDec, Q)
                Aproxima = "" & mParteEnt & SimD & mParteDec & ""
                Exit Function
            ElseIf Q = 0 Then
                ' With Q = 0 and a dropped digit of 5 or more, the integer part moves one unit away
                ' from zero: "7,6" gives 8 and "-7,6" gives -8.
                Aproxima = CLng(mParteEnt) + If(Left(Trim(mParteEnt), 1) = "-", -1, 1)
                Exit Function
            Else
                ' mXX becomes 1 followed by Q zeros, that is 10^Q, so MArr is one unit in the last
                ' kept place. With Q = 2, MArr is 0.01.
                For i = 1 To Q
                    mXX = "" & mXX & "0"
                Next
                MArr = 1 / mXX
                If Left(Trim(mParteEnt), 1) = "-" Then MArr = -MArr
                mParteDec = Left(mParteDec, Q)
                xVal = "" & mParteEnt & SimD & mParteDec & ""
                ' Adding a number to the string converts the string in the current culture, and
                ' SimD comes from that same culture. So "3,456" with Q = 2 gives "3,45" + 0.01 =
                ' "3,46", and "-3,456" gives -3.45 - 0.01 = "-3,46".
                xVal = xVal + MArr
                Aproxima = xVal
                Exit Function
            End If
            '--ESTE OK 03.11.2010 18:46 HS.
        Catch Ex As Exception
            Resul = Ex.Message
        End Try
    End Function

    '--EN LUGAR DE DECIMAL DEVUELVE SIMPLE
    Friend Function SngCalcu(ByVal xVal As String) As Single
        ' Builds the value as the integer part plus (minus, if negative) the decimal digits over a power of ten, so
        ' leading zeros in the decimals count: "12,05" gives 12 + 5/100 = 12.05. Returns 0 on
        ' failure, with the message in Resul.
        SngCalcu = 0
        '--(EXTERNO) CONVIERTE UN NÚMERO STRING EN UN SIMPLE
        Try
            xVal = Replace(xVal, noSimD, SimD)
            Dim mSitio As Integer
            Dim mBase As Long
            Dim mParteDec As String
            Dim mAuxDec As Long
            ' Without a decimal mark, the whole text goes straight through CSng.
            mSitio = InStr(xVal, SimD)
            If mSitio = 0 Then
                SngCalcu = CSng(xVal)
                Exit Function
            End If
            ' The integer part is converted on its own. The decimal digits are then added as a
            ' fraction.
            SngCalcu = CLng(Left(xVal, mSitio - 1))
            mAuxDec = CLng(Right(xVal, Len(xVal) - mSitio))
            mParteDec = Right(xVal, Len(xVal) - mSitio)
            mBase = 1
            ' mBase grows to 10 raised to the number of decimal digits, which keeps leading zeros.
            ' "05" gives 5/100, not 5/10.
            For i As Integer = 1 To Len(mParteDec)
                mBase = "" & mBase & "0"
            Next
            ' The sign is taken from the text, not from the integer part, because "-0" converts to
            ' 0. For "-0,5": 0 - 5/10 = -0.5.
            If Left(Trim(xVal), 1) = "-" Then
                SngCalcu = SngCalcu - (mAuxDec / mBase)
            Else
                SngCalcu = SngCalcu + (mAuxDec / mBase)
            End If
        Catch Ex As Exception
            Resul = Ex.Message
        End Try
    End Function

    '--NUEVO 'StrDecDec' --- ESTO SI - EN DECIMAL, REDONDEA - ** 1 ** - (Decimal) No lo uso
    Friend Function StrADec(ByVal xVal As String, ByVal Q As Integer) As Decimal
        ' Cuts to Q decimals without rounding and converts the text to Decimal in the current
        ' culture. "12,349" with Q = 2 gives 12.34. Non-numeric text or an exception gives 0.
        StrADec = 0
        Try
            xVal = Replace(xVal, noSimD, SimD)
            If Not IsNumeric(xVal) Then Exit Function
            Dim mSitio As Integer
            Dim mCantDec As Integer
            mSitio = InStr(xVal, SimD)
            mCantDec = 0
            If mSitio > 0 Then
                mCantDec = Len(xVal) - mSitio
            End If
            ' Only surplus decimals are removed. Shorter inputs pass through unchanged.
            If mCantDec > Q Then
                xVal = Left(xVal, Len(xVal) - (mCantDec - Q))
            End If
            StrADec = xVal
        Catch ex As Exception
            Resul = ex.Message
        End Try
    End Function

    '--DEVUELVE EL VALOR DEC A STRING 2 DECIMALES EXACTO:-9999,99 --- USO NO APROXIMACIÓN. ** 2 **: SE COMPLETA
    Friend Function StrADec2(ByVal xVal As String, ByVal Q As Integer) As String
        '--DEVUELVE EL VALOR DEC A STRING 2 DECIMALES EXACTO:-9999,99
        StrADec2 = 0
        Try
            ' Returns text with exactly Q decimals, cutting surplus digits without rounding.
            ' Non-numeric text returns "0".
            xVal = Replace(xVal, noSimD, SimD)
            If Not IsNumeric(xVal) Then Exit Function
            Dim mSitio As Integer
            Dim mCantDec As Integer
            mSitio = InStr(xVal, SimD)
            mCantDec = 0
            If mSitio > 0 Then
                mCantDec = Len(xVal) - mSitio
            Else
                mCantDec = 0
                xVal = "" & xVal & SimD & ""
                Do While mCantDec < Q
                    xVal = "" & xVal & "0"
                    mCantDec = mCantDec + 1
                Loop
            End If
            If mCantDec > Q Then
                xVal = Left(xVal, Len(xVal) - (mCantDec - Q))
            ElseIf mCantDec < Q Then
                Do While mCantDec < Q
                    xVal = "" & xVal & "0"
                    mCantDec = mCantDec + 1
                Loop
            End If
            StrADec2 = xVal
        Catch ex As Exception
            Resul = ex.Message
        End Try
    End Function

    '--PASAR STRING COMA A PUNTO DECIMAL SEGÚN DEF. --- USO NO APROXIMACIÓN. ** 1 ** - A '-9999,99' (Externo)
    Friend Function StrAStrCDec(ByVal xVal As String, ByVal Q As Integer, ByVal Aprox As Boolean) As String
        ' Non-numeric text, after the marks are normalised, or an exception returns "0".
        StrAStrCDec = 0
        Try
            '--TOMO EL SÍMBOLO DECIMAL CARTEL - LO BARRO - LO VUELO FORMAL
            '--TOMO HASTA DOS DECIMALES
            Dim mCarDec, mCarEnt As String
            Dim mIndica As Boolean
            mCarDec = ""
            mCarEnt = ""
            mIndica = False
            ' Scans right to left. The first mark found, SimD or noSimD, becomes SimD, and every
            ' mark to its left is removed. With SimD ",", both "1.234,5" and "1,234.5" become
            ' "1234,5". A single mark is always taken as decimal, so "1.234" becomes "1,234".
            For i As Integer = 0 To Len(xVal) - 1
                mCarEnt = Mid(xVal, Len(xVal) - i, 1)
                If Not mIndica Then
                    If mCarEnt = noSimD Then
                        mCarEnt = SimD
                        mIndica = True
                    ElseIf mCarEnt = SimD Then
                        mIndica = True
                    End If
                Else
                    If mCarEnt = noSimD Or mCarEnt = SimD Then mCarEnt = ""
                End If
                mCarDec = "" & mCarEnt & "" & mCarDec & ""
            Next
            xVal = mCarDec
            If Not IsNumeric(xVal) Then Exit Function
            Dim mSitio As Integer
            Dim mCantDec As Integer
            Dim Arr As String
            mSitio = InStr(xVal, SimD)
            mCantDec = 0
            If mSitio > 0 Then
                mCantDec = Len(xVal) - mSitio
            Else
                mCantDec = 0
                ' With Q = 0, no decimal mark is added to a whole number.
                If Q > 0 Then
                    xVal = "" & xVal & SimD & ""
                    Do While mCantDec < Q
                        xVal = "" & xVal & "0"
                        mCantDec = mCantDec + 1
                    Loop
                End If
            End If
            If mCantDec > Q Then
                ' Aprox picks the method: False cuts surplus decimals, and True rounds them.
                If Not Aprox Then
                    xVal = Left(xVal, Len(xVal) - (mCantDec - Q))
                Else
                    ' The value is parsed with a point in invariant culture. Decimal.Round then
                    ' rounds a midpoint to the even digit, so "2,345" with Q = 2 gives "2,34" and
                    ' "2,355" gives "2,36". Aproxima gives "2,35" for the first.
                    Arr = Replace(xVal, SimD, ".")
                    xVal = Decimal.Round(Decimal.Parse(Arr, Globalization.CultureInfo.InvariantCulture), Q)
                    ' Converting the rounded Decimal back to text follows the current culture, and
                    ' any point left is then turned into SimD.
                    xVal = Replace(xVal, ".", SimD)
                End If
            ElseIf mCantDec < Q Then
                Do While mCantDec < Q
                    xVal = "" & xVal & "0"
                    mCantDec = mCantDec + 1
                Loop
            End If
            StrAStrCDec = xVal
            '--ESTE OK 04.11.2010 21:36 HS. NO APROXIMACION
        Catch Ex As Exception
            Resul = Ex.Message
        End Try
    End Function

    '--EN LUGAR DE STRING DEVUELVE SIMPLE. --- USO NO APROXIMACION
    Friend Function StrASing(ByVal xVal As String, ByVal Q As Integer, ByVal Aprox As Boolean) As Single
        StrASing = 0
        Try
            '--HAGO SINGLE, LO DECIMALIZO MENDIANTE 'SimD'
            Dim mVal As String = StrAStrCDec(xVal, Q, Aprox)
            Dim mFin As String = Replace(mVal, SimD, ".")
            StrASing = Single.Parse(mFin, Globalization.CultureInfo.InvariantCulture)
        Catch Ex As Exception
            Resul = Ex.Message
        End Try
    End Function

    '--PASA A SINGLE CON PUNTO DESDE UN NÚMERO EN STRING CON '--SimD--', Y LO SIMPLIFICA (GUARDAR)
    Friend Function ASingSave(ByVal xVal As String) As Single
        ASingSave = 0
        Try
            ' Only SimD is mapped to a point. The invariant-culture parse makes the result
            ' independent of the machine's settings. Text that fails to parse returns 0, with the
            ' message in Resul.
            Dim Arr As String = Replace(xVal, SimD, ".")
            ASingSave = Single.Parse(Arr, Globalization.CultureInfo.InvariantCulture)
        Catch Ex As Exception
            Resul = Ex.Message
        End Try
    End Function

    Friend Sub mSimbolos() '--ACTIVAR AL CARGAR FORMPRINCIPAL
        ' SimD and noSimD must be set here before any converter runs, since those converters
        ' replace one with the other. A culture whose currency mark is "," gives noSimD ".", and
        ' any other gives ",".
        SimD = Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
        If SimD = "," Then noSimD = "." Else noSimD = ","
        SimM = Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyGroupSeparator
    End Sub

    Public Function ExtraeNum(ByVal mXX As String) As Boolean
        ' The operator is chosen in the fixed order "*", "/", "+", "-", not by position, and every
        ' copy of it is removed. " * 3,456" gives MiOpe "*" and NumOpe "3.45". "+-5" gives MiOpe
        ' "+" and NumOpe "-5". On failure it shows a message and returns False.
        ExtraeNum = False
        '--(EXTERNO)
        Do While InStr(mXX, " ") <> 0
            mXX = Replace(mXX, " ", "")
        Loop
        MiOpe = ""
        If InStr(mXX, "*") <> 0 Then
            MiOpe = "*"
        ElseIf InStr(mXX, "/") <> 0 Then
            MiOpe = "/"
        ElseIf InStr(mXX, "+") <> 0 Then
            MiOpe = "+"
        ElseIf InStr(mXX, "-") <> 0 Then
            MiOpe = "-"
        End If
        If MiOpe = "" Then
            Menbox("No se presentó ninguna operación: '+' '-' '*' ó '/'")
            Exit Function
        End If
        mXX = Replace(mXX, MiOpe, "")
        If Not IsNumeric(mXX) Then
            Menbox("El valor presentado NO es numérico")
            Exit Function
        End If
        ' DecAmy turns the operand into point-decimal text, cut (not rounded) to two decimals.
        NumOpe = DecAmy(mXX, 2) '--ESTE OK 04.11.2010 21:40HS.
        Return True
    End Function

    Friend Function DecAmy(ByVal xVal As String, ByVal Q As Integer)
        ' IsNumeric is tested on the text as given, in the current culture. Only then does every
        ' comma become a point and the decimals get cut to Q: "7,891" with Q = 2 gives "7.89".
        ' Non-numeric text gives 0.
        DecAmy = 0
        '--PASA STRING A DECIMAL FORMA AMY (CON PUNTO DECIMAL) --- USO NO APROXIMACIÓN
        If Not IsNumeric(xVal) Then Exit Function
        xVal = Replace(xVal, ",", ".")
        Dim mSitio As Integer
        Dim mCantDec As Integer
        mSitio = InStr(xVal, ".")
        mCantDec = 0
        If mSitio > 0 Then mCantDec = Len(xVal) - mSitio
        If mCantDec > Q Then
            xVal = Left(xVal, Len(xVal) - (mCantDec - Q))
        End If
        DecAmy = xVal
        '--ESTE OK 04.11.2010 21:40HS.
    End Function

    Friend Function fxDec(ByVal xVal As String, ByVal Q As Integer)
        ' Works the other way to DecAmy: a point becomes SimD, the text is read as a Single in the
        ' current culture, and the result is rounded to Q decimals with midpoints going to the
        ' even digit. Non-numeric text gives 0.
        fxDec = 0
        If Not IsNumeric(xVal) Then Exit Function
        fxDec = Replace(xVal, ".", SimD)
        fxDec = CSng(fxDec)
        fxDec = Decimal.Round(CDec(fxDec), Q)
    End Function

    Friend Function mNeto(ByVal xPre As Decimal, ByVal xCant As Decimal, ByVal mTbl As String, ByVal mCpo As String, ByVal mWW As String) As Boolean
        mNeto = False
        ' Price times quantity, rounded with midpoints to even: 3 × 1.255 = 3.765 gives 3.76.
        ' Total then adds this to the rounded SoloTotal result and rounds again.
        Neto = xPre * xCant
        Neto = Decimal.Round(Neto, 2)
        Total = Decimal.Round(SoloTotal(mTbl, mCpo, mWW) + Neto, 2)
        ' Returns True whenever it gets here. Exceptions from SoloTotal are not caught in this
        ' method.
        Return True
    End Function

    Friend Function SoloTotal(ByVal xxtbl As String, ByVal xCpoS As String, ByVal XWW As String) As Decimal
        SoloTotal = 0
        ' Passes the three strings unchanged to MUpD.mySuma and rounds its result to two decimals,
        ' with midpoints to even.
        SoloTotal = Decimal.Round(MUpD.mySuma(xxtbl, xCpoS, XWW), 2)
    End Function

    '--FUNCIÓN USADA AL COMPLETAR DESDE 'AbrirOperacionCompleja()'
    Friend OpeComple As String = ""
    '--FUNCIÓN USADA AL COMPLETAR DESDE 'AbrirOperacionCompleja()'
    Friend Function ComponeOperacion(ByVal mXX As String) As Boolean
        ' Checks a typed expression and copies it, cleaned, into OpeComple. It must start with
        ' "+", "-", "*", "/" or "=", and may contain only digits, those signs, parentheses and a
        ' point. On the first broken rule it shows a message and returns False, leaving OpeComple
        ' partly built. "+ 1,5 / 2" becomes "+1.5/2".
        ComponeOperacion = False
        OpeComple = ""
        Dim mCarInd As String = ""
        Dim mCarAnt As String
        Dim mCarTot As String
        mCarAnt = ""
        mCarTot = ""
        Dim mCantPar As Integer = 0
        ' Spaces are removed and commas become points before any check, so both decimal keys are
        ' accepted.
        Do While InStr(mXX, " ") <> 0
            mXX = Replace(mXX, " ", "")
        Loop
        Do While InStr(mXX, ",") <> 0
            mXX = Replace(mXX, ",", ".")
        Loop
        '--CHEQUEO DE OPERACIONES
        If Left(mXX, 1) <> "+" And _
        Left(mXX, 1) <> "-" And _
        Left(mXX, 1) <> "*" And _
        Left(mXX, 1) <> "/" And _
        Left(mXX, 1) <> "=" Then
            Menbox("La operación debe comenzar con un operador '+' '-' '*' '/' '='. Se cancelará la operación")
            Exit Function
        End If
        ' Digits collect in mCarTot. The number is flushed into OpeComple when an operator or
        ' parenthesis arrives, or at the last character. mCarAnt keeps the previous character for
        ' the operator-pair check.
        For i As Integer = 1 To Len(mXX)
            mCarInd = Mid(mXX, i, 1)
            If Not IsNumeric(mCarInd) And _
            mCarInd <> "+" And mCarInd <> "-" And _
            mCarInd <> "*" And mCarInd <> "/" And _
            mCarInd <> "(" And mCarInd <> ")" And _
            mCarInd <> "." And mCarInd <> "=" Then
                Menbox("Caracter NO válido " & mCarInd & ". Se cancelará la operación")
                Exit Function
            End If
            If IsNumeric(mCarInd) Then
                '--NÚMERO
                mCarTot = mCarTot & mCarInd
                mCarAnt = mCarInd
                '--POR SI HAY UN SOLO DÍGITO DE FINAL
                If i = Len(mXX) Then
                    If Right(OpeComple, 1) = "/" And CType(mCarTot, Decimal) = 0 Then
                        Menbox("División por CERO. Se cancelará la operación")
                        Exit Function
                    End If
                    OpeComple = OpeComple & mCarTot
                    mCarTot = ""
                End If
                Continue For
            End If
            ' A point needs digits before it and may appear once per number: "+.5" and "+1.2.3"
            ' are both rejected.
            If mCarInd = "." Then
                '--DECIMAL
                If mCarTot = "" Then
                    Menbox("Parte DECIMAL sin parte ENTERA. Se cancelará la operación")
                    Exit Function
                ElseIf mCarTot <> "" Then
                    If InStr(mCarTot, ".") <> 0 Then
                        Menbox("Más de un signo DECIMAL en el mismo número. Se cancelará la operación")
                        Exit Function
                    End If
                End If
                mCarTot = mCarTot & mCarInd
                mCarAnt = mCarInd
            Else
                ' Flushing a number: it must not end in a point, and "+5/0+1" is rejected as a
                ' division by zero while "+5/0.5" passes.
                If mCarTot <> "" Then
                    If Right(mCarTot, 1) = "." Then
                        Menbox("Parte ENTERA sin parte DECIMAL. Se cancelará la operación")
                        Exit Function
                    End If
                    If OpeComple <> "" Then
                        If Right(OpeComple, 1) = "/" And CType(mCarTot, Decimal) = 0 Then
                            Menbox("División por CERO. Se cancelará la operación")
                            Exit Function
                        End If
                    End If
                    OpeComple = OpeComple & mCarTot
                    mCarTot = ""
                End If
                ' Parentheses only adjust a running count here. Balance is checked after the loop.
                If mCarInd = "(" Then
                    mCantPar = mCantPar + 1
                ElseIf mCarInd = ")" Then
                    mCantPar = mCantPar - 1
                Else
                    ' An operator after another operator is refused for the listed pairs only.
                    ' "+3*+2" fails, while "+3*-2" passes, which allows a negative operand. After
                    ' "(", ")" or "=", any operator may follow.
                    If mCarAnt <> "" Then
                        If Not IsNumeric(mCarAnt) Then
                            Dim OpComple As String = "" & mCarAnt & mCarInd & ""
                            If OpComple = "*+" Or _
                            OpComple = "*/" Or _
                            OpComple = "/+" Or _
                            OpComple = "/*" Or _
                            OpComple = "+*" Or _
                            OpComple = "+/" Or _
                            OpComple = "-*" Or _
                            OpComple = "-/" Or _
                            OpComple = "-+" Then
                                Menbox("Combinatoria no válida <" & mCarAnt & mCarInd & ">. Se cancelará la operación")
                                Exit Function
                            End If
                        End If
                    End If
                End If
                OpeComple = OpeComple & mCarInd
                mCarAnt = mCarInd
            End If
        Next
        ' Compares the final count of opened minus closed parentheses: "+(2*(3+1)" leaves 1
        ' unclosed.
        If mCantPar > 0 Then
            Menbox("Paréntesis sin cerrar <" & mCantPar & ">. Se cancelará la operación")
            Exit Function
        ElseIf mCantPar < 0 Then
            Menbox("Sobra Paréntesis de cierre <" & (mCantPar * -1) & ">. Se cancelará la operación")
            Exit Function
        End If
        ' Walks back from the end, skipping parentheses. The first other character must be a
        ' digit, so "+(2*3)" passes and "+2*" is rejected.
        For i As Integer = 0 To Len(OpeComple) - 1
            mCarInd = Mid(OpeComple, Len(OpeComple) - i, 1)
            If mCarInd <> "(" And mCarInd <> ")" Then
                If Not IsNumeric(mCarInd) Then
                    Menbox("Falta el valor numérico de la última operación. Se cancelará la operación")
                    Exit Function
                End If
                Exit For
            End If
        Next
        Return True
    End Function

    '--DEVUELVE NÚMERO COMPLETO DE PESOS A STRING SEGÚN CIFRAS
    Friend Function MiPesos(ByVal x As String) As String
        ' x must end in a decimal mark and two cents digits: "1234,56" gives " con 56/100" and
        ' integer part "1234". ParteEnt is filled before MiCifra runs because NumL reads
        ' neighbouring digits from it, and is then replaced by the words.
        ParteDec = " con " & Right(x, 2) & "/100"
        ParteEnt = Left(x, Len(x) - 3)
        ParteEnt = MiCifra(ParteEnt)
        MiPesos = "" & ParteEnt & "" & ParteDec & ""
    End Function

    '--DEVUELVE LA CIFRA COMPLETA EN LETRAS DESDE EL ENTERO DE PESOS (solo pesos)
    Friend Function MiCifra(ByVal x As String)
        ' CarDef accumulates the words. Car carries each digit into NumL and its word back out.
        Car = ""
        CarDef = ""
        Dim mCantC As Integer = Len(x)
        For i As Integer = 1 To mCantC
            ' K is the place counted from the right, and mDigito the index from the left, both
            ' read by NumL. The places up to 9 are covered. With ParteEnt "1500", the result is
            ' "UN MIL QUINIENTOS ", and zeros add nothing.
            K = Len(x) - i + 1
            Car = Mid(x, i, 1)
            mDigito = i
            Car = NumL(Car)
            CarDef = "" & CarDef & "" & Car & ""
            ' Million and thousand words follow the digit in places 7 and 4. The singular MILLÓN
            ' is used only when the millions amount is one.
            If K = 7 Then
                If Val(Left(x, i)) = 1 Then
                    CarDef = "" & CarDef & " MILLÓN "
                Else
                    CarDef = "" & CarDef & " MILLONES "
                End If
            ElseIf K = 4 And Val(Right(Left(x, i), 3)) <> 0 Then
                CarDef = "" & CarDef & " MIL "
            End If
        Next
        '--AQUI TERMINA EL NÚMERO FINAL
        Return CarDef
    End Function

    ''' <summary>
    ''' Digit passed into NumL and the word it returns, shared by MiCifra and NumL.
    ''' </summary>
    Friend Car As String = ""
    ''' <summary>
    ''' Words gathered so far by MiCifra.
    ''' </summary>
    Friend CarDef As String = ""

    Friend Function NumL(ByVal MiX As String) As String
        ' Works from the module field Car, which MiCifra sets to the same digit it passes in. The
        ' word depends on K and on the digits at mDigito - 1 and mDigito + 1 in ParteEnt, and is
        ' stored back in Car.
        Dim mNum = Car
        Select Case mNum

            '--CERO
            Case 0
                ' CERO only when the whole integer is one digit. Zeros elsewhere add nothing, so
                ' "105" gives "CIENTO CINCO".
                If Len(ParteEnt) = 1 Then
                    Car = "CERO"
                Else
                    Car = ""
                End If

            '--UNO
            Case 1
                ' CIEN only when the next two digits are "00": "100" gives "CIEN ", and "120"
                ' gives "CIENTO VEINTE ".
                If K = 9 Or K = 6 Or K = 3 Then
                    Car = "CIENTO "
                    If (Mid(ParteEnt, mDigito + 1, 2)) = "00" Then
                        Car = "CIEN "
                    End If
                ElseIf K = 8 Or K = 5 Or K = 2 Then
                    Dim Arr = Mid(ParteEnt, mDigito + 1, 1)
                    If Arr = "0" Then
                        Car = "DIEZ "
                    ElseIf Arr = "1" Then
                        Car = "ONCE "
                    ElseIf Arr = "2" Then
                        Car = "DOCE "
                    ElseIf Arr = "3" Then
                        Car = "TRECE "
                    ElseIf Arr = "4" Then
                        Car = "CATORCE "
                    ElseIf Arr = "5" Then
                        Car = "QUINCE "
                    ElseIf Arr = "6" Then
                        Car = "DIECISÉIS "
                    ElseIf Arr = "7" Then
                        Car = "DIECISIETE "
                    ElseIf Arr = "8" Then
                        Car = "DIECIOCHO "
                    ElseIf Arr = "9" Then
                        Car = "DIECINUEVE "
                    End If
                ElseIf K = 7 Or K = 4 Then
                    ' A one before MIL or MILLÓN is "UN", or "" after a teen. "21000" gives
                    ' "VEINTI" + "UN" followed by " MIL ".
                    If mDigito - 1 > 0 Then
                        If Mid(ParteEnt, mDigito - 1, 1) = "2" Then
                            Car = "UN"
                        ElseIf Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "UN"
                        End If
                    Else
                        Car = "UN"
                    End If
                ElseIf K = 1 Then
                    ' A final unit one is "UNO", so "21" gives "VEINTIUNO".
                    If mDigito - 1 > 0 Then
                        If Mid(ParteEnt, mDigito - 1, 1) = "2" Then
                            Car = "UNO"
                        ElseIf Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "UNO"
                        End If
                    Else
                        Car = "UNO"
                    End If
                End If

            '--DOS
            Case 2
                If K = 9 Or K = 6 Or K = 3 Then
                    Car = "DOSCIENTOS "
                ElseIf K = 8 Or K = 5 Or K = 2 Then
                    Dim Arr = Mid(ParteEnt, mDigito + 1, 1)
                    If Arr = "0" Then
                        Car = "VEINTE "
                    Else
                        Car = "VEINTI"
                    End If
                ElseIf K = 7 Or K = 4 Or K = 1 Then
                    ' After a "2", the accented form completes the VEINTI prefix: "22" gives
                    ' "VEINTIDÓS". After a "1", the teen is already written.
                    If mDigito - 1 > 0 Then
                        If Mid(ParteEnt, mDigito - 1, 1) = "2" Then
                            Car = "DÓS"
                        ElseIf Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "DOS"
                        End If
                    Else
                        Car = "DOS"
                    End If
                End If

            '--TRES
            Case 3
                If K = 9 Or K = 6 Or K = 3 Then
                    Car = "TRESCIENTOS "
                ElseIf K = 8 Or K = 5 Or K = 2 Then
                    ' Before a zero the tens word has no "Y": "30" gives "TREINTA", and "35" gives
                    ' "TREINTA Y CINCO".
                    Dim Arr = Mid(ParteEnt, mDigito + 1, 1)
                    If Arr = 0 Then
                        Car = "TREINTA"
                    Else
                        Car = "TREINTA Y "
                    End If
                ElseIf K = 7 Or K = 4 Or K = 1 Then
                    If mDigito - 1 > 0 Then
                        If Mid(ParteEnt, mDigito - 1, 1) = "2" Then
                            Car = "TRÉS"
                        ElseIf Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "TRES"
                        End If
                    Else
                        Car = "TRES"
                    End If
                End If

            '--CUATRO
            Case 4
                If K = 9 Or K = 6 Or K = 3 Then
                    Car = "CUATROCIENTOS "
                ElseIf K = 8 Or K = 5 Or K = 2 Then
                    Dim Arr = Mid(ParteEnt, mDigito + 1, 1)
                    If Arr = 0 Then
                        Car = "CUARENTA"
                    Else
                        Car = "CUARENTA Y "
                    End If
                ElseIf K = 7 Or K = 4 Or K = 1 Then
                    ' Only a preceding "1" changes this unit. After "2", the plain word joins
                    ' VEINTI: "24" gives "VEINTICUATRO".
                    If mDigito - 1 > 0 Then
                        If Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "CUATRO"
                        End If
                    Else
                        Car = "CUATRO"
                    End If
                End If

            '--CINCO
            Case 5
                If K = 9 Or K = 6 Or K = 3 Then
                    Car = "QUINIENTOS "
                ElseIf K = 8 Or K = 5 Or K = 2 Then
                    Dim Arr = Mid(ParteEnt, mDigito + 1, 1)
                    If Arr = 0 Then
                        Car = "CINCUENTA"
                    Else
                        Car = "CINCUENTA Y "
                    End If
                ElseIf K = 7 Or K = 4 Or K = 1 Then
                    If mDigito - 1 > 0 Then
                        If Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "CINCO"
                        End If
                    Else
                        Car = "CINCO"
                    End If
                End If

            '--SEIS
            Case 6
                If K = 9 Or K = 6 Or K = 3 Then
                    Car = "SEISCIENTOS "
                ElseIf K = 8 Or K = 5 Or K = 2 Then
                    Dim Arr = Mid(ParteEnt, mDigito + 1, 1)
                    If Arr = 0 Then
                        Car = "SESENTA"
                    Else
                        Car = "SESENTA Y "
                    End If
                ElseIf K = 7 Or K = 4 Or K = 1 Then
                    If mDigito - 1 > 0 Then
                        ' After "2" the accented SÉIS joins VEINTI: "26" gives "VEINTISÉIS".
                        If Mid(ParteEnt, mDigito - 1, 1) = "2" Then
                            Car = "SÉIS"
                        ElseIf Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "SEIS"
                        End If
                    Else
                        Car = "SEIS"
                    End If
                End If

            '--SIETE
            Case 7
                If K = 9 Or K = 6 Or K = 3 Then
                    Car = "SETECIENTOS "
                ElseIf K = 8 Or K = 5 Or K = 2 Then
                    Dim Arr = Mid(ParteEnt, mDigito + 1, 1)
                    If Arr = 0 Then
                        Car = "SETENTA"
                    Else
                        Car = "SETENTA Y "
                    End If
                ElseIf K = 7 Or K = 4 Or K = 1 Then
                    If mDigito - 1 > 0 Then
                        If Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "SIETE"
                        End If
                    Else
                        Car = "SIETE"
                    End If
                End If

            '--OCHO
            Case 8
                If K = 9 Or K = 6 Or K = 3 Then
                    Car = "OCHOCIENTOS "
                ElseIf K = 8 Or K = 5 Or K = 2 Then
                    Dim Arr = Mid(ParteEnt, mDigito + 1, 1)
                    If Arr = 0 Then
                        Car = "OCHENTA"
                    Else
                        Car = "OCHENTA Y "
                    End If
                ElseIf K = 7 Or K = 4 Or K = 1 Then
                    If mDigito - 1 > 0 Then
                        If Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "OCHO"
                        End If
                    Else
                        Car = "OCHO"
                    End If
                End If

            '--NUEVE
            Case 9
                If K = 9 Or K = 6 Or K = 3 Then
                    Car = "NOVECIENTOS "
                ElseIf K = 8 Or K = 5 Or K = 2 Then
                    Dim Arr = Mid(ParteEnt, mDigito + 1, 1)
                    If Arr = 0 Then
                        Car = "NOVENTA"
                    Else
                        Car = "NOVENTA Y "
                    End If
                ElseIf K = 7 Or K = 4 Or K = 1 Then
                    If mDigito - 1 > 0 Then
                        If Mid(ParteEnt, mDigito - 1, 1) = "1" Then
                            Car = ""
                        Else
                            Car = "NUEVE"
                        End If
                    Else
                        Car = "NUEVE"
                    End If
                End If

        End Select
        ' Also left in Car, where MiCifra reads it back.
        Return (Car)

    End Function

End Module
