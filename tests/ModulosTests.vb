' The module rules the jobs rest on, through the modules themselves (after mSimbolos, as the start runs it).
Public Class ModulosTests
    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so mSimbolos runs before each test; the comma
    ''' results below depend on it having run.
    ''' </summary>
    Public Sub New()
        mSimbolos()
    End Sub

    <Fact>
    Public Sub Aritmetica_RedondeaYFijaDecimalesConElSignoDeLaCultura()
        Assert.Equal(",", SimD)
        ' Aproxima accepts a point in its input ("7.666") but writes the comma, rounding 7.666 up
        ' to 7,67; text that is not a number gives "0".
        Assert.Equal("12,00", Aproxima("12", 2))
        Assert.Equal("7,67", Aproxima("7.666", 2))
        Assert.Equal("0", Aproxima("abc", 2))
        Assert.Equal("75,00", StrADec2("75", 2))
        Assert.Equal("5,12", StrADec2("5,1234", 2))
        Assert.Equal("5,10", StrADec2("5.1", 2))
    End Sub

    <Fact>
    Public Sub Aritmetica_ImporteEnLetras()
        ' MiPesos pads its words with spaces, so double spaces are collapsed and the ends trimmed
        ' before comparing; cents are always written as NN/100.
        Assert.Equal("DOSCIENTOS CINCUENTA con 00/100", MiPesos("250,00").Replace("  ", " ").Trim())
        Assert.Equal("SIETE con 50/100", MiPesos("7,50").Trim())
        Assert.Contains("MIL", MiPesos("1500,00"))
    End Sub

    <Fact>
    Public Sub Fechas_DiaPrimero()
        Dim d As New Date(2026, 3, 14)
        Assert.Equal("14/03/2026", FechaL(d))
        ' QuitaHora gives year/month/day both from FechaL's day-first text and from a Date with a
        ' time of day, which it drops.
        Assert.Equal("2026/03/14", QuitaHora(FechaL(d)))
        Assert.Equal("2026/03/14", QuitaHora(d.AddHours(15)))
    End Sub

    <Fact>
    Public Sub Textos_TituloYLetrasDeColumna()
        ' Words are split on spaces only, trimmed and capitalised, so after a hyphen "josé" stays
        ' lower case.
        Assert.Equal("Juan Carlos", Tipotitulo("  juan CARLOS "))
        Assert.Equal("María-josé", Tipotitulo("MARÍA-JOSÉ"))
        Assert.Equal("", Tipotitulo(""))
        Assert.Equal("A", MiLetra(0))
        Assert.Equal("F", MiLetra(5))
    End Sub

    <Fact>
    Public Sub Validadores_DNIYCorreo()
        Using Ventanas As New Modales()
            Assert.Equal("", ChequeaDNI("12345678"))
            ' Dots are removed and reported as "Corregido.", with the digits left in MiBox; seven
            ' digits or a hyphen are "No válido.".
            Assert.Equal("Corregido.", ChequeaDNI("12.345.678"))
            Assert.Equal("12345678", MiBox)
            Assert.Equal("No válido.", ChequeaDNI("1234567"))
            Assert.Equal("No válido.", ChequeaDNI("1234-567"))
            Assert.True(ChequeaSoloMail("ana@correo.com"))
            Assert.False(ChequeaSoloMail("ana.correo.com"))
            Assert.False(ChequeaSoloMail("@correo.com"))
            Assert.False(ChequeaSoloMail("ana.com@correo"))
            Application.DoEvents()
        End Using
    End Sub

    <Fact>
    Public Sub Divisiones_AlternanSegunLaCantidad()
        ' The next division after the given one, wrapping round: with 3 divisions B gives C, C
        ' gives A, and an empty one starts at A; with 1 it stays A.
        Assert.Equal("A", xDivLegajo(1, "A"))
        Assert.Equal("B", xDivLegajo(2, "A"))
        Assert.Equal("A", xDivLegajo(2, "B"))
        Assert.Equal("A", xDivLegajo(3, ""))
        Assert.Equal("C", xDivLegajo(3, "B"))
        Assert.Equal("A", xDivLegajo(3, "C"))
    End Sub
End Class
