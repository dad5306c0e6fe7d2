Partial Class Form_NASTAVENIA
    Inherits System.Windows.Forms.Form

End Class
