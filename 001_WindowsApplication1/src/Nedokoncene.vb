' Placeholders, one line each, for the routines that have their own issue. Each is removed from
' this file when it is written for real.
Partial Public Class Form1
End Class
