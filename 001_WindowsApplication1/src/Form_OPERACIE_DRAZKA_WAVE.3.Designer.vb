Partial Class Form_OPERACIE_DRAZKA_WAVE
    Inherits System.Windows.Forms.Form

End Class
