''' <summary>
''' Mono validates every control of a form when the form closes (its WM_CLOSE runs ValidateChildren); .NET validates
''' only the focused control, as focus leaves it. The forms that save a field from its Validated handler inherit this
''' class, so that closing them neither writes every field back nor asks about each empty one.
''' </summary>
Public Class FormNoValidaAlCerrar
    Inherits System.Windows.Forms.Form

    Public Overrides Function ValidateChildren() As Boolean
        Return True
    End Function
End Class
