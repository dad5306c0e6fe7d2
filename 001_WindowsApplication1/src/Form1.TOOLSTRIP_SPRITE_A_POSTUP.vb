' Wires toolbar buttons and a panel to the drawing instructions, and declares public state for the
' sprite-to-profile and move instructions. Each handler is a toggle. If its instruction flag, or
' the flag for its shown form, is set, ZRUS_VSETKY_INSTRUKCIE cancels everything and the click
' ends. Otherwise everything is cancelled first and the matching ZAVED_INSTRUKCIU_ routine starts,
' so only one instruction is active at a time.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' zrealizovane funkcie 

    Public FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL, FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_OBJEKTY() As OBJEKTY_PROFILU
    Public FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL As String
    Public FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL_DEFINOVANY As Boolean
    ''' <summary>
    ''' Read by the move click handlers: True makes the next click cancel instead of starting the
    ''' move.
    ''' </summary>
    Public FORMULAR_POSUNUTIE As Boolean
    Public FORMULAR_POSUNUTIE_CIEL As B
    Public FORMULAR_POSUNUTIE_CIEL_DEFINOVANY As Boolean
    Public FORMULAR_POSUNUTIE_CIEL_DEFINUJ As Boolean
    Public FORMULAR_POSUNUTIE_OBJEKTY_ID() As Integer
    Public FORMULAR_POSUNUTIE_POCIATOK As B
    Public FORMULAR_POSUNUTIE_POCIATOK_DEFINOVANY As Boolean
    Public FORMULAR_POSUNUTIE_POCIATOK_DEFINUJ As Boolean
    Public FORMULAR_POSUNUTIE_VYSTUP_BOD() As B
    Public FORMULAR_POSUNUTIE_VYSTUP_KRUZNICA() As KRUH
    Public FORMULAR_POSUNUTIE_VYSTUP_USECKA() As USECKA
    Public FORMULAR_POSUNUTIE_ZOBRAZENY As Boolean

    'procesy INS

    '##############################################################################################################
    Private Sub ToolStrip_ZAOBLIT_KRUH_KRUH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_ZAOBLIT_KRUH_KRUH.Click

        'test ci sa nejedne o povodnu instrukciu - vsetky instrukcie mozu byt ukoncene bez nalimitovania

        If ZAOBLENIE_HRANY_K_K = True Or FORM_ZAOBLI_KRUH_KRUH_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
            Exit Sub
        End If
        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_ZAOBLI_KRUH_KRUH()
    End Sub
    '#############################################################################
    Private Sub ToolStrip_PRIPNUT_TVAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_PRIPNUT_TVAR.Click

        'deaktivuj vsetky formy v dalsom kroku aktivuj jeden nova instrukcia

        If FORMULAR_PRIPOJIT_SPRITE = True Or FORMULAR_PRIPOJIT_SPRITE_FORMULAR_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
            Exit Sub
        End If
        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE()

    End Sub
    '###################################################################################################
    Private Sub ToolStrip_NULOVY_BOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_NULOVY_BOD.Click
        'deaktivuj vsetky formy v dalsom kroku aktivuj jeden nova instrukcia

        If DEFINICIA_NULOVEHO_BODU = True Then
            ZRUS_VSETKY_INSTRUKCIE()

            Exit Sub
        End If



        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_DEFINICIA_NULOVEHO_BODU()

    End Sub
    '##################################################################################################################
    Private Sub ToolStrip_POSTUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_POSTUP.Click

        If FORMULAR_POSTUP = True Then
            ZRUS_VSETKY_INSTRUKCIE()
            Exit Sub
        End If


        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_POSTUP()


    End Sub
    '#####################################################################################################################
    Private Sub ToolStrip_NC_KOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_NC_KOD.Click

        ' Same toggle for CNC code output, keyed on VYSTUP_CNC alone.
        If VYSTUP_CNC = True Then
            ZRUS_VSETKY_INSTRUKCIE()

            Exit Sub
        End If


        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_CNC_KOD()


    End Sub

    Private Sub Panel_sprite_to_profile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_sprite_to_profile.Click

        ' Or, unlike OrElse, evaluates both flags every time; either being True cancels.
        If FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL = True Or FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_FORMULAR_ZOBRAZENY = True Then
            ZRUS_VSETKY_INSTRUKCIE()
            Exit Sub
        End If


        ZRUS_VSETKY_INSTRUKCIE()
        ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE_NA_PROFIL()


    End Sub



End Class
