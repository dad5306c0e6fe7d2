Partial Class Form_OPERACIE_RIADKOVAT_ZAOBLENIE
    Inherits System.Windows.Forms.Form

End Class
