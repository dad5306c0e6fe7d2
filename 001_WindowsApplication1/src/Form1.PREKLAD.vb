' Switches the form's fixed texts to another language. PREKLAD takes a two-letter code, passes the
' matching "LANG_" name to PREKLAD_ZO_SUBORU, and then shows that code's IKONA_ bitmap on
' Panel_LANGUAGE_SETTING.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Management ' LIST PC HARDWARE

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There is one bitmap per supported code, and none is assigned here. A field still left as
    ''' Nothing clears the panel's background image when its language is chosen.
    ''' </summary>
    Public IKONA_CZ As Bitmap
    Public IKONA_DE As Bitmap
    Public IKONA_EN As Bitmap
    Public IKONA_FR As Bitmap
    Public IKONA_IT As Bitmap
    Public IKONA_PL As Bitmap
    Public IKONA_RU As Bitmap
    Public IKONA_SK As Bitmap
    Public IKONA_SP As Bitmap


    ' ///////////////////// MAKRO PRELOZE FIXNE TEXTY ///////////////////////////////////////

    Public Sub PREKLAD(ByVal JAZYK As String)

        ' /LANG_DAT/

        If JAZYK = "EN" Then

            ' The texts are loaded before the panel image changes. The name passed is always
            ' "LANG_" followed by the code, so adding a language needs that name and a new If
            ' block.
            PREKLAD_ZO_SUBORU("LANG_EN")

            Panel_LANGUAGE_SETTING.BackgroundImage = IKONA_EN

        End If

        ' The blocks are separate Ifs rather than ElseIf, but each tests a different code, so at
        ' most one runs. An unlisted code such as "XX" leaves both the texts and the image
        ' unchanged.
        If JAZYK = "PL" Then

            ''''''''''''''''''''''''''''
            PREKLAD_ZO_SUBORU("LANG_PL")

            Panel_LANGUAGE_SETTING.BackgroundImage = IKONA_PL

        End If

        If JAZYK = "DE" Then

            ''''''''''''''''''''''''''''
            PREKLAD_ZO_SUBORU("LANG_DE")

            Panel_LANGUAGE_SETTING.BackgroundImage = IKONA_DE

        End If

        If JAZYK = "CZ" Then

            ''''''''''''''''''''''''''''
            PREKLAD_ZO_SUBORU("LANG_CZ")

            Panel_LANGUAGE_SETTING.BackgroundImage = IKONA_CZ
        End If


        If JAZYK = "RU" Then

            ''''''''''''''''''''''''''''
            PREKLAD_ZO_SUBORU("LANG_RU")

            Panel_LANGUAGE_SETTING.BackgroundImage = IKONA_RU
        End If


        If JAZYK = "SK" Then

            ''''''''''''''''''''''''''''
            PREKLAD_ZO_SUBORU("LANG_SK")

            Panel_LANGUAGE_SETTING.BackgroundImage = IKONA_SK
        End If

        If JAZYK = "IT" Then

            ''''''''''''''''''''''''''''
            PREKLAD_ZO_SUBORU("LANG_IT")

            Panel_LANGUAGE_SETTING.BackgroundImage = IKONA_IT
        End If

        If JAZYK = "SP" Then

            ''''''''''''''''''''''''''''
            PREKLAD_ZO_SUBORU("LANG_SP")

            Panel_LANGUAGE_SETTING.BackgroundImage = IKONA_SP
        End If

        If JAZYK = "FR" Then

            ''''''''''''''''''''''''''''
            PREKLAD_ZO_SUBORU("LANG_FR")

            Panel_LANGUAGE_SETTING.BackgroundImage = IKONA_FR
        End If

    End Sub

    ' ////////////////////////////////////////////////////////////////////////////////////////

End Class
