''' <summary>
''' Okno s priebehom pocas zvyraznovania riadkov pri otvarani suboru (OPEN_FILE pise do Label1).
''' </summary>
Public Class Form_DETECT_ADRESS

End Class
