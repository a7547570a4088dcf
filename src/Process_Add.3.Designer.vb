Partial Class Process_Add
    Inherits System.Windows.Forms.Form

End Class
