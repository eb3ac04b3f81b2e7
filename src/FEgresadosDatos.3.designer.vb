Partial Class FEgresadosDatos
    Inherits FormNoValidaAlCerrar

End Class
