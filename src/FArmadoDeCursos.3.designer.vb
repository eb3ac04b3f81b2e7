Partial Class FArmadoDeCursos
    Inherits System.Windows.Forms.Form

End Class
