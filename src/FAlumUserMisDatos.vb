''' <summary>
''' Declares an empty class that adds no members or event handlers.
''' </summary>
Public Class FAlumUserMisDatos

End Class
