Partial Class FFonoaudiologia
    Inherits FormNoValidaAlCerrar

End Class
