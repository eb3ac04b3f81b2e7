Partial Class FAlumnosNotasLMatriz
    Inherits System.Windows.Forms.Form

End Class
