Partial Class FEgresadosDatos
    Inherits System.Windows.Forms.Form

End Class
