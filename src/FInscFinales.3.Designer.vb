Partial Class FInscFinales
    Inherits System.Windows.Forms.Form

End Class
