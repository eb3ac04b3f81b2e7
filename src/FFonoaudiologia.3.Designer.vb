Partial Class FFonoaudiologia
    Inherits System.Windows.Forms.Form

End Class
