' MNotas' rules, which every grade edit rests on, on a small career: A and B (1st year) are required by C (2nd),
' C by D (3rd). The student's rows come from MNotas.CreaNotasAlumno, as the program creates them.
Public Class MNotasTests
    Private Const Leg As Long = 9200001, A As Long = 9201, B As Long = 9202, C As Long = 9203, D As Long = 9204

    Public Sub New()
        Sesion.Inicia()
        Bd.Vacia("materias", "correlativas", "correleg", "notas")
        Bd.Ejecuta("INSERT INTO evnevia.materias (IdM, IdC, AnioAca, Nombre, Ordenador) VALUES (9201, 92, 1, 'A', 1), (9202, 92, 1, 'B', 2), (9203, 92, 2, 'C', 1), (9204, 92, 3, 'D', 1)")
        Bd.Ejecuta("INSERT INTO evnevia.correlativas (IdC, IdM, IdMReq) VALUES (92, 9203, 9201), (92, 9203, 9202), (92, 9204, 9203)")
        Assert.True(MNotas.CreaNotasAlumno(92, Leg))
    End Sub

    Private Shared Sub Pon(tabla As String, idM As Long, cambios As String)
        Bd.Ejecuta("UPDATE evnevia." & tabla & " SET " & cambios & " WHERE LegajoNro = @p0 AND IdM = @p1", Leg, idM)
    End Sub

    Private Shared Function Situacion(idM As Long) As Integer
        Return CInt(Bd.Valor("SELECT Situacion FROM evnevia.notas WHERE LegajoNro = @p0 AND IdM = @p1", Leg, idM))
    End Function

    <Fact>
    Public Sub Situacion_SegunCursadaFinalCorrelativasYVencimiento()
        Assert.Equal("2 1", Situacion(A) & " " & Situacion(C))
        Assert.Equal(1, MNotas.SitUnaMateUnLeg(Leg, C))
        Pon("correleg", C, "Cursada = 1")
        Assert.Equal(2, MNotas.SitUnaMateUnLeg(Leg, C))
        Pon("notas", C, "AnioCursada = " & (Year(Today) - 1))
        Assert.Equal(4, MNotas.SitUnaMateUnLeg(Leg, C))
        Pon("notas", C, "AnioCursada = " & Year(Today))
        Assert.Equal(3, MNotas.SitUnaMateUnLeg(Leg, C))
        Pon("notas", C, "CursadaAprobada = 1")
        Assert.Equal(6, MNotas.SitUnaMateUnLeg(Leg, C))
        Pon("correleg", C, "Final = 1")
        Assert.Equal(5, MNotas.SitUnaMateUnLeg(Leg, C))
        Pon("notas", C, "CursadaVencida = 1")
        Assert.Equal(8, MNotas.SitUnaMateUnLeg(Leg, C))
        Pon("notas", C, "NotaDefinitiva = 7")
        Assert.Equal(7, MNotas.SitUnaMateUnLeg(Leg, C))

        ' With the prerequisite's own grades: C passed marks D's prerequisite met (cursada and final) before judging D.
        Assert.Equal(1, MNotas.SitUnaMateUnLeg(Leg, D))
        Assert.Equal(2, MNotas.SitUnaMateUnaReqUnLeg(Leg, D, C))
        Assert.Equal("True True", String.Join(" ", Bd.Filas("SELECT Cursada, Final FROM evnevia.correleg WHERE LegajoNro = @p0 AND IdM = @p1", Leg, D).Rows(0).ItemArray))

        ' Coursework expires after five years, six until the end of March.
        Dim Margen = If(Month(Today) > 3, 5, 6)
        Assert.False(MNotas.CursadaVencida(Year(Today) - Margen))
        Assert.True(MNotas.CursadaVencida(Year(Today) - Margen - 1))
    End Sub

    <Fact>
    Public Sub Impactos_DeCursadasYFinalesSobreLasMateriasQueLasRequieren()
        MGral.VoyPor = 0
        MNotas.ProcesaImpactosC(1, A, Leg, True)
        Assert.Equal("1 9203 1 2", String.Join(" ", MGral.VoyPor, MNotas.Modificada(1), MNotas.CambiaA(1), MNotas.AnioMate(1)))
        MNotas.ProcesaImpactosC(1, B, Leg, False)
        Assert.Equal(2, Situacion(C))

        Pon("notas", C, "CursadaAprobada = 1")
        MNotas.ProcesaImpactosC(1, C, Leg, False)
        Assert.Equal(2, Situacion(D))
        MNotas.ProcesaImpactosF(1, A, Leg, False)
        Assert.Equal(6, Situacion(C))
        MNotas.ProcesaImpactosF(1, B, Leg, False)
        Assert.Equal(5, Situacion(C))

        ' Taking grades back: a final removed leaves C owing it; C's coursework removed disables D.
        MNotas.ProcesaImpactosF(0, A, Leg, False)
        Assert.Equal(6, Situacion(C))
        MNotas.ProcesaImpactosC(0, C, Leg, False)
        Assert.Equal(1, Situacion(D))
    End Sub
End Class
