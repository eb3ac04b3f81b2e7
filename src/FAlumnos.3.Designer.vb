Partial Class FAlumnos
    Inherits FormNoValidaAlCerrar

End Class
