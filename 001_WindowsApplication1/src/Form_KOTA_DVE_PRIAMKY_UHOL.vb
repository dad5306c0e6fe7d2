''' <summary>
''' Collects two line inputs and a placement point for an angular dimension, keeping them all in
''' shared fields on FORM1 rather than on this form. Buttons 1 to 3 each reset one input and raise
''' exactly one of the three _DEFINUJ flags, so only one input is awaiting a pick at a time. The
''' _DEFINOVANY/_DEFINOVANA flags are only ever cleared here, never set true. AKTUALIZUJ_KOTU builds
''' a preview into _VYSLEDOK, Button4 appends a finished entry to FORM1.KOTA, and FormClosing wipes
''' the shared state so the next opening starts empty.
''' </summary>
Public Class Form_KOTA_DVE_PRIAMKY_UHOL


    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts a fresh pick of the primary line: its old value is replaced and its defined flag
        ' cleared, so the checks in AKTUALIZUJ_KOTU and Button4 fail until it is defined again.
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L = New Form1.USECKA
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINOVANY = False
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINUJ = True
        ' Clearing the other two _DEFINUJ flags keeps the three picking modes mutually exclusive.
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINUJ = False 
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Same reset pattern as Button1, applied to the secondary line.
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L = New Form1.USECKA
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINOVANA = False 
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINUJ = True 
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINUJ = False
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Same reset pattern, applied to the placement point.
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_BOD = New Form1.B
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = False  
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINUJ = False 
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINUJ = False
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINUJ = True
    End Sub

    Private Sub Form_KOTA_DVE_PRIAMKY_UHOL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Public Sub AKTUALIZUJ_KOTU()
        ' A preview needs both lines defined and a placement, which is either the picked point or
        ' the live mouse position when the checkbox is ticked; otherwise the previous _VYSLEDOK is
        ' left untouched.
        If FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINOVANY And FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINOVANA And (FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINOVANY Or Me.CheckBox_pozicia_mysi.Checked) Then
            Dim temp As Form1.DVE_PRIAMKY_UHOL_KOTA_STR
            ' Stays -1 if neither radio button is checked, and that -1 is passed on unchanged.
            Dim temp_typ As Integer = -1
            If Me.RadioButton_typ0.Checked Then temp_typ = 0
            If Me.RadioButton_typ1.Checked Then temp_typ = 1
            temp.PRIMARNA_L = FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L
            temp.SEKUNDARNA_L = FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L
            ' Always overwritten below, because the two If blocks test opposite conditions and
            ' exactly one of them runs.
            temp.UMIESTNENIE_P = New Form1.B
            temp.TYP = temp_typ
            If Not Me.CheckBox_pozicia_mysi.Checked Then
                temp.UMIESTNENIE_P = FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_BOD
            End If
            If Me.CheckBox_pozicia_mysi.Checked Then
                ' With the checkbox ticked, the stored placement point is ignored even if it was
                ' defined.
                temp.UMIESTNENIE_P = FORM1.SKUTOCNY_YX_Z_PANELU
            End If
            ' Each call replaces the preview graphic rather than adding to it.
            FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_VYSLEDOK = FORM1.KOTA_DVE_PRIAMKY_OBLUKOVA_GRAFIKA(temp.PRIMARNA_L, temp.SEKUNDARNA_L, temp.UMIESTNENIE_P, temp_typ)
        End If
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Closing goes through FormClosing, so cancelling discards every pick and the preview.
        Me.Close()

    End Sub


    Private Sub Form_KOTA_DVE_PRIAMKY_UHOL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        ' Clears both form-open flags before the inputs are reset.
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL = False
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_FORMULAR_ZOBRAZENY = False


        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L = New Form1.USECKA
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINUJ = False
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINOVANY = False

        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L = New Form1.USECKA
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINUJ = False
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINOVANA = False

        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_BOD = New Form1.B
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINUJ = False
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINOVANY = False

        ' Dropping the preview keeps it from outliving the form.
        FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_VYSLEDOK = Nothing 

    End Sub

    Private Sub RadioButton_typ0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ0.CheckedChanged
        ' Switching the type can fire both radio handlers, so the preview may be rebuilt twice;
        ' each run reads the current radio states.
        Call AKTUALIZUJ_KOTU()
    End Sub

    Private Sub RadioButton_typ1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_typ1.CheckedChanged
        Call AKTUALIZUJ_KOTU()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Same precondition as AKTUALIZUJ_KOTU; when it fails, the user gets a message and the
        ' form stays open.
        If FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L_DEFINOVANY And FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L_DEFINOVANA And (FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_DEFINOVANY Or Me.CheckBox_pozicia_mysi.Checked) Then
            Dim temp As Form1.DVE_PRIAMKY_UHOL_KOTA_STR
            Dim temp_typ As Integer = -1
            If Me.RadioButton_typ0.Checked Then temp_typ = 0
            If Me.RadioButton_typ1.Checked Then temp_typ = 1
            temp.PRIMARNA_L = FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_PRIMARNA_L
            temp.SEKUNDARNA_L = FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_SEKUNDARNA_L
            temp.UMIESTNENIE_P = New Form1.B
            temp.TYP = temp_typ
            If Not Me.CheckBox_pozicia_mysi.Checked Then
                temp.UMIESTNENIE_P = FORM1.FORMULAR_KOTOVACI_PRVOK_DVE_PRIAMKY_UHOL_UMIESTNENIE_KOTY_BOD
            End If
            If Me.CheckBox_pozicia_mysi.Checked Then
                temp.UMIESTNENIE_P = FORM1.SKUTOCNY_YX_Z_PANELU
            End If
            ' Grows FORM1.KOTA by one slot and keeps the existing entries. For example, a length
            ' of 3 is redimensioned to upper bound 3, giving length 4, and the new entry sits at
            ' index 3.
            ReDim Preserve FORM1.KOTA(FORM1.KOTA.Length - 1 + 1)
            ' Marks the new entry as this angular kind so that only its UHLOVA_DVE_PRIAMKY_KOTA
            ' part is filled in.
            FORM1.KOTA(FORM1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA_JE = True
            FORM1.KOTA(FORM1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA.PRIMARNA_L = temp.PRIMARNA_L
            FORM1.KOTA(FORM1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA.SEKUNDARNA_L = temp.SEKUNDARNA_L
            FORM1.KOTA(FORM1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA.UMIESTNENIE_P = temp.UMIESTNENIE_P
            FORM1.KOTA(FORM1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA.TYP = temp.TYP
            ' The graphic is computed once here and stored with the entry, using the same call as
            ' the preview.
            FORM1.KOTA(FORM1.KOTA.Length - 1).UHLOVA_DVE_PRIAMKY_KOTA.GRAFIKA = FORM1.KOTA_DVE_PRIAMKY_OBLUKOVA_GRAFIKA(temp.PRIMARNA_L, temp.SEKUNDARNA_L, temp.UMIESTNENIE_P, temp_typ)
            ' FormClosing then resets the shared input fields; the new KOTA entry has already
            ' received its values.
            Me.Close()
        Else
            MsgBox("Chýbajú vstupné parametre!")
        End If
    End Sub

    Private Sub CheckBox_pozicia_mysi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_pozicia_mysi.CheckedChanged

    End Sub
End Class
