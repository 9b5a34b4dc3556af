Partial Class FormCustomConstructs
    Inherits System.Windows.Forms.Form

End Class
