Partial Class FInactivosDatos
    Inherits FormNoValidaAlCerrar

End Class
