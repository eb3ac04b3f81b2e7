Partial Class FAlumnos
    Inherits System.Windows.Forms.Form

End Class
