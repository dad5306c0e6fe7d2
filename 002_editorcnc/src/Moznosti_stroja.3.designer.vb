Partial Class Moznosti_stroja
    Inherits System.Windows.Forms.Form

End Class
