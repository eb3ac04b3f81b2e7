Partial Class FInactivosDatos
    Inherits System.Windows.Forms.Form

End Class
