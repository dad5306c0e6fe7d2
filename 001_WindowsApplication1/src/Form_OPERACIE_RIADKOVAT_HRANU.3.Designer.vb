Partial Class Form_OPERACIE_RIADKOVAT_HRANU
    Inherits System.Windows.Forms.Form

End Class
