''' <summary>
''' Declares a class that has no fields, methods or logic.
''' </summary>
Public Class FReclamos

End Class
