''' <summary>
''' Dialog for arc interpolation under 360 degrees. It reads lead-in, lead-out and tool-radius
''' settings from its controls, passes them to Form1 to redraw, highlights on Form1's drawing the
''' geometry point or icon picked in ListBox1, and builds a text block of G-code. The three fields
''' are the only state the form keeps: DOSAD_NABEHOVE_PARAMETRE copies the controls into them, and
''' every handler that computes geometry calls it first. The arc, the start point, the markers and
''' the drawing all live in shared members of Form1. The two panels reset them so the user can pick
''' the circle and the start point again there.
''' </summary>
Public Class Form_vlastnosti_interpolacie_menej_ako_360
    ''' <summary>
    ''' Tool radius copied from NumericUpDown_R_nastroj by DOSAD_NABEHOVE_PARAMETRE. It is passed as
    ''' the last argument to every Form1 interpolation call in this form.
    ''' </summary>
    Dim NABEHOVE_POLOMER_NASTROJA As Double
    ''' <summary>
    ''' Lead-in settings (angle, length, arc radius, perpendicular approach) filled from four
    ''' controls by DOSAD_NABEHOVE_PARAMETRE. The structure stays at its default values until that
    ''' method first runs.
    ''' </summary>
    Dim NABEHOVE_PARAMETRE As Form1.NABEH
    ''' <summary>
    ''' Lead-out counterpart of NABEHOVE_PARAMETRE, filled from the four VYBEH controls by the same
    ''' method.
    ''' </summary>
    Dim VYBEHOVE_PARAMETRE As Form1.VYBEH
    ''' <summary>
    ''' The close is not cancelled. Form1 is only told through
    ''' ZRUS_INSTRUKCIU_VLASTNOSTI_INTERPOLACIE before the form goes away, so any Form1 state tied
    ''' to this dialog is handled there.
    ''' </summary>
    Private Sub Form_vlastnosti_interpolacie_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.ZRUS_INSTRUKCIU_VLASTNOSTI_INTERPOLACIE()
    End Sub

    ''' <summary>
    ''' Nothing runs on load. The fields keep their defaults until a control change or a list
    ''' selection calls DOSAD_NABEHOVE_PARAMETRE, and every consumer here does that first.
    ''' </summary>
    Private Sub Form_vlastnosti_interpolacie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub



    Private Sub RadioButton_FANUC_XY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same refresh sequence as the value-change handlers: copy the controls into the fields, then
    ''' let Form1 rebuild the interpolation from them.
    ''' </summary>
    Private Sub RadioButton_FANUC_IJ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)

    End Sub


    ''' <summary>
    ''' Makes the user pick the start point again while keeping the chosen arc. The phase goes back
    ''' to 0, the defined flag is cleared and the point is replaced before KRESLIC redraws, so the
    ''' old start point is no longer drawn.
    ''' </summary>
    Private Sub Panel_urci_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_urci_start.Click
        ' Phase 0 is the value both reset panels use to restart Form1's picking sequence.
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_FAZA = 0
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD_DEFINOVANY = False
        ' A fresh Form1.B replaces the old point, so no stale coordinates remain even if the flag
        ' were read late.
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD = New Form1.B
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Full reset: the arc and the start point are both cleared. The start point depends on the
    ''' arc, so keeping it after the circle is discarded would leave a point from a different
    ''' circle.
    ''' </summary>
    Private Sub Panel_urci_kruznicu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_urci_kruznicu.Click
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_FAZA = 0
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK_DEFINOVANY = False
        ' A new Form1.KRUH discards the previous circle's data, and its defined flag was cleared
        ' just above.
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK = New Form1.KRUH
        ' The start point is cleared together with the arc, unlike Panel_urci_start_Click, which
        ' leaves the arc in place.
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD_DEFINOVANY = False
        Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD = New Form1.B
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Any change to the lead-in arc radius re-reads all nine controls, not just this one, so Form1
    ''' always gets a complete and consistent parameter set.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh_R.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' Lead-in angle changed: copy the controls first, then refresh, because OBNOV_INTERPOLACIU
    ''' reads the fields and not the controls.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_nabehu.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' Lead-in length changed; same copy-then-refresh order.
    ''' </summary>
    Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka_nabehu.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' Perpendicular approach distance changed; same copy-then-refresh order.
    ''' </summary>
    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kolme_priblizenie.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click

    End Sub

    ''' <summary>
    ''' Returns True only when the inner-arc button is checked and the outer one is not. Every other
    ''' combination, including both or neither checked, returns False, because the function starts
    ''' from False and only the first test can raise it.
    ''' </summary>
    Function VNUTORNY_VONKAJSI() As Boolean
        VNUTORNY_VONKAJSI = False
        ' With both buttons checked, neither test matches and the initial False stands.
        If RadioButton_vnutorny_obluk.Checked = True And RadioButton_Vonkajsi_obluk.Checked = False Then VNUTORNY_VONKAJSI = True
        If RadioButton_vnutorny_obluk.Checked = False And RadioButton_Vonkajsi_obluk.Checked = True Then VNUTORNY_VONKAJSI = False
    End Function

    ''' <summary>
    ''' Public, so it can be called from outside the form to force a refresh with the current tool
    ''' radius. It uses the same copy-then-refresh order as the other value handlers.
    ''' </summary>
    Public Sub NumericUpDown_R_nastroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_R_nastroj.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub


    ''' <summary>
    ''' Highlights on Form1's drawing the item named by the selected list entry. Point entries fill
    ''' ZNACKA_BODU(0) and icon entries fill ZNACKA_IKONA(0). The tests are separate Ifs; a
    ''' selection equals at most one name, so at most one branch changes a marker, and an unknown
    ''' name changes nothing.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The fields must be current before TYP_INTERPOLACIE_MENSI_AKO_360 is called, because each
        ' branch passes them to it.
        DOSAD_NABEHOVE_PARAMETRE()

        ' Marks the start point of the main arc.
        If ListBox1.SelectedItem = "PRIMAL_C_START_P" Then
            ' ReDim Preserve to upper bound 0 keeps only the first marker and drops any others.
            ' Only one point is highlighted at a time, and fields of element 0 that are not
            ' written below keep their earlier values.
            ReDim Preserve Form1.ZNACKA_BODU(0)
            ' KOMENTAR holds the same text as the list entry, so the drawn marker carries the name
            ' the user picked.
            Form1.ZNACKA_BODU(0).KOMENTAR = "PRIMAL_C_START_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                ' The whole interpolation is computed from the current arc, start point and
                ' parameters, and only one point of the result is used.
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                ' Inside the With, .BOD writes straight into the array element ZNACKA_BODU(0), not
                ' into a copy.
                .BOD = i.START_P
            End With
            ' Each selection gets a new random angle from Form1 and a fixed radius of 150.
            ' Selecting the same entry twice can therefore draw the marker differently.
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            ' Redraw so the new marker appears at once; every branch ends this way.
            Form1.KRESLIC()
        End If
        ' Marks the end point of the main arc. It is built the same way as the start-point branch
        ' but reads END_P.
        If ListBox1.SelectedItem = "PRIMAL_C_END_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "PRIMAL_C_END_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = i.END_P
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' This and the next three branches mark the start and end points of the lead-in arc, for
        ' the outer (OUT) and inner (IN) variant. Each reads the matching K_NABEH_*_P field.
        If ListBox1.SelectedItem = "START_C_START_OUT_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "START_C_START_OUT_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = i.K_NABEH_START_OUT_P
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "START_C_END_OUT_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "START_C_END_OUT_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = i.K_NABEH_END_OUT_P
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' Inner-variant lead-in arc start point.
        If ListBox1.SelectedItem = "START_C_START_IN_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "START_C_START_IN_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = i.K_NABEH_START_IN_P
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "START_C_END_IN_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "START_C_END_IN_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = i.K_NABEH_END_IN_P
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' This and the next three branches do the same for the lead-out arc, reading the
        ' K_VYBEH_*_P fields.
        If ListBox1.SelectedItem = "END_C_START_OUT_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "END_C_START_OUT_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = i.K_VYBEH_START_OUT_P
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "END_C_END_OUT_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "END_C_END_OUT_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = i.K_VYBEH_END_OUT_P
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "END_C_START_IN_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "END_C_START_IN_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = i.K_VYBEH_START_IN_P
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "END_C_END_IN_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "END_C_END_IN_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = i.K_VYBEH_END_IN_P
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' From here the list names line segments instead of points. PARAMETER_L_X1Y1 and
        ' PARAMETER_L_X2Y2 extract one of the two stored endpoints of the line, and that endpoint
        ' becomes the marker position.
        If ListBox1.SelectedItem = "L_NABEH_START_OUT" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_NABEH_START_OUT"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                ' The first endpoint (X1Y1) of the outer lead-in line.
                .BOD = Form1.PARAMETER_L_X1Y1(i.L_NABEH_START_OUT)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_NABEH_END_OUT" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_NABEH_END_OUT"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                ' The second endpoint (X2Y2) of the same outer lead-in line that the previous
                ' branch used.
                .BOD = Form1.PARAMETER_L_X2Y2(i.L_NABEH_START_OUT)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' Inner lead-in line, first endpoint.
        If ListBox1.SelectedItem = "L_NABEH_START_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_NABEH_START_IN"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X1Y1(i.L_NABEH_START_IN)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' Inner lead-in line, second endpoint.
        If ListBox1.SelectedItem = "L_NABEH_END_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_NABEH_END_IN"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X2Y2(i.L_NABEH_START_IN)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_VYBEH_START_OUT" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_VYBEH_START_OUT"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X1Y1(i.L_NABEH_END_OUT)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_VYBEH_END_OUT" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_VYBEH_END_OUT"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X2Y2(i.L_NABEH_END_OUT)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_VYBEH_START_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_VYBEH_START_IN"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X1Y1(i.L_NABEH_END_IN)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_VYBEH_END_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_VYBEH_END_IN"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X2Y2(i.L_NABEH_END_IN)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' This and the following branches mark endpoints of the perpendicular approach lines.
        ' NABEH entries use the *_START_* lines and VYBEH entries the *_END_* lines, each in an
        ' OUT and an IN variant.
        If ListBox1.SelectedItem = "L_NABEH_KOL_OUT_START_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_NABEH_KOL_OUT_START_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                ' The first endpoint of the outer start-side perpendicular approach line.
                .BOD = Form1.PARAMETER_L_X1Y1(i.L_KOLME_PRIBLIZENIE_START_OUT)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_NABEH_KOL_OUT_END_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_NABEH_KOL_OUT_END_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                ' Its second endpoint. Button2_Click uses the same point as the target of the
                ' compensated G01 block.
                .BOD = Form1.PARAMETER_L_X2Y2(i.L_KOLME_PRIBLIZENIE_START_OUT)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_NABEH_KOL_IN_START_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_NABEH_KOL_IN_START_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X1Y1(i.L_KOLME_PRIBLIZENIE_START_IN)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_NABEH_KOL_IN_END_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_NABEH_KOL_IN_END_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X2Y2(i.L_KOLME_PRIBLIZENIE_START_IN)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' End-side perpendicular approach lines, outer variant first.
        If ListBox1.SelectedItem = "L_VYBEH_KOL_OUT_START_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_VYBEH_KOL_OUT_START_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X1Y1(i.L_KOLME_PRIBLIZENIE_END_OUT)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_VYBEH_KOL_OUT_END_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_VYBEH_KOL_OUT_END_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X2Y2(i.L_KOLME_PRIBLIZENIE_END_OUT)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' End-side perpendicular approach line, inner variant.
        If ListBox1.SelectedItem = "L_VYBEH_KOL_IN_START_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_VYBEH_KOL_IN_START_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X1Y1(i.L_KOLME_PRIBLIZENIE_END_IN)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "L_VYBEH_KOL_IN_END_P" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "L_VYBEH_KOL_IN_END_P"
            With Form1.ZNACKA_BODU(0)
                Dim i As Form1.INTERPOLACIA
                i = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
                .BOD = Form1.PARAMETER_L_X2Y2(i.L_KOLME_PRIBLIZENIE_END_IN)
            End With
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        '======================================================IKONY

        If ListBox1.SelectedItem = "INTERPOLACIA_PRIMAL_C" Then
            ' Icon entries keep a single icon the same way the point entries keep a single point
            ' marker.
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            ' G02 is chosen only when the clockwise flag is set and the counter-clockwise flag is
            ' clear. If both flags are equal, neither line matches and OBR keeps the image the
            ' preserved element already had, which is Nothing if the array was just created. The
            ' interpolation is recomputed for every flag read.
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).PRIMAL_C_SMER_HOD_RUC = True And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).PRIMAL_C_PROTISMER_HOD_RUC = False Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G02
            ' The mirror test, which selects G03 when only the counter-clockwise flag is set.
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).PRIMAL_C_SMER_HOD_RUC = False And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).PRIMAL_C_PROTISMER_HOD_RUC = True Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G03
            ' The icon sits at the centre of the main arc itself, not of a circle taken from the
            ' interpolation result.
            Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_CENTER_P(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK)
            ' Redraw so the icon is shown; each icon branch ends this way.
            Form1.KRESLIC()
        End If

        ' Direction icon for the outer lead-in arc, chosen by the same two-flag rule as the main
        ' arc.
        If ListBox1.SelectedItem = "INTERPOLACIA_START_C_OUT" Then
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            ' G02 needs K_NABEH_OUT_SMER_HOD_RUC True and the counter-clockwise flag False; the
            ' next line is the mirror case for G03.
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_OUT_SMER_HOD_RUC = True And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_OUT_PROTISMER_SMER_HOD_RUC = False Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G02
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_OUT_SMER_HOD_RUC = False And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_OUT_PROTISMER_SMER_HOD_RUC = True Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G03
            With Form1.ZNACKA_IKONA(0)
                ' The position is the centre of the lead-in arc circle K_NABEH_OUT_START, taken
                ' from a fresh interpolation result.
                .POZICIA = Form1.PARAMETER_C_CENTER_P(Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_OUT_START)
            End With
            Form1.KRESLIC()
        End If

        ' Direction icon for the outer lead-out arc, using the K_VYBEH_OUT flags.
        If ListBox1.SelectedItem = "INTERPOLACIA_END_C_OUT" Then
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            ' Same two-flag rule. When the flags are equal, the previous icon image stays.
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_VYBEH_OUT_SMER_HOD_RUC = True And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_VYBEH_OUT_PROTISMER_SMER_HOD_RUC = False Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G02
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_VYBEH_OUT_SMER_HOD_RUC = False And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_VYBEH_OUT_PROTISMER_SMER_HOD_RUC = True Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G03
            With Form1.ZNACKA_IKONA(0)
                .POZICIA = Form1.PARAMETER_C_CENTER_P(Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_OUT_END)
            End With

            Form1.KRESLIC()
        End If


        ' Direction icon for the inner lead-in arc.
        If ListBox1.SelectedItem = "INTERPOLACIA_START_C_IN" Then
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            ' The G02 test for the inner lead-in; the next line is the G03 mirror.
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_IN_SMER_HOD_RUC = True And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_IN_PROTISMER_HOD_RUC = False Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G02
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_IN_SMER_HOD_RUC = False And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_IN_PROTISMER_HOD_RUC = True Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G03
            With Form1.ZNACKA_IKONA(0)
                .POZICIA = Form1.PARAMETER_C_CENTER_P(Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_IN_START)
            End With
            Form1.KRESLIC()
        End If
        ' Direction icon for the inner lead-out arc, using the K_VYBEH_IN flags.
        If ListBox1.SelectedItem = "INTERPOLACIA_END_C_IN" Then
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            ' The G02 test for the inner lead-out; the next line is the G03 mirror.
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_VYBEH_IN_SMER_HOD_RUC = True And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_VYBEH_IN_PROTISMER_HOD_RUC = False Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G02
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_VYBEH_IN_SMER_HOD_RUC = False And Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_VYBEH_IN_PROTISMER_HOD_RUC = True Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G03
            With Form1.ZNACKA_IKONA(0)
                .POZICIA = Form1.PARAMETER_C_CENTER_P(Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_IN_END)
            End With
            Form1.KRESLIC()
        End If
        ' Cutter compensation icon for the outer start. The string field is compared with the
        ' exact texts "G41" and "G42". Any other value, including lower case or extra spaces,
        ' matches neither, and the previous image stays.
        If ListBox1.SelectedItem = "KOREKCIA_START_OUT" Then
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            ' A value of "G41" selects the G41 icon and "G42" the G42 icon; both tests read a
            ' fresh interpolation result.
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_START_OUT = "G41" Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G41
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_START_OUT = "G42" Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G42
            With Form1.ZNACKA_IKONA(0)
                ' The icon is placed at the centre of the tool circle drawn at the start, the same
                ' point Button2_Click uses as its rapid-move target.
                .POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).GRAFIKA_NASTROJ_START_OUT)
            End With
            Form1.KRESLIC()
        End If

        ' Compensation icon for the inner start, with the same exact-string rule as the outer
        ' case.
        If ListBox1.SelectedItem = "KOREKCIA_START_IN" Then
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            ' "G41" and "G42" are the only values that change the icon image.
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_START_IN = "G41" Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G41
            If Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_START_IN = "G42" Then Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G42
            With Form1.ZNACKA_IKONA(0)
                .POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).GRAFIKA_NASTROJ_START_IN)
            End With
            Form1.KRESLIC()
        End If
    End Sub

    ''' <summary>
    ''' Copies all nine controls into the three fields. Every computation here reads the fields, so
    ''' this must run before each call that passes them on, or Form1 works from the previous values.
    ''' </summary>
    Sub DOSAD_NABEHOVE_PARAMETRE()
        ' NumericUpDown.Value is Decimal and is converted to Double on assignment. Very large or
        ' very precise values may lose precision in the conversion.
        NABEHOVE_POLOMER_NASTROJA = NumericUpDown_R_nastroj.Value
        ' The lead-in group covers angle, length, arc radius and perpendicular approach.
        NABEHOVE_PARAMETRE.UHOL_NABEH = NumericUpDown_uhol_nabehu.Value
        NABEHOVE_PARAMETRE.DLZKA_NABEH = NumericUpDown_dlzka_nabehu.Value
        NABEHOVE_PARAMETRE.POLOMER_OBLUKU_NABEH = NumericUpDown_nabeh_R.Value
        NABEHOVE_PARAMETRE.KOLME_PRIBLIZENIE_NABEH = NumericUpDown_kolme_priblizenie.Value

        ' The lead-out values come from the four controls whose names contain VYBEH.
        VYBEHOVE_PARAMETRE.UHOL_VYBEH = NumericUpDown_uhol_VYBEHU.Value
        VYBEHOVE_PARAMETRE.DLZKA_VYBEH = NumericUpDown_dlzka_vybehu.Value
        VYBEHOVE_PARAMETRE.POLOMER_OBLUKU_VYBEH = NumericUpDown_VYBEH_R.Value
        VYBEHOVE_PARAMETRE.KOLME_PRIBLIZENIE_VYBEH = NumericUpDown_kolme_priblizenie_VYBEH.Value
    End Sub

    ''' <summary>
    ''' Lead-out angle changed; same copy-then-refresh order as the lead-in handlers.
    ''' </summary>
    Private Sub NumericUpDown_uhol_VYBEHU_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_VYBEHU.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' Lead-out arc radius changed; same refresh sequence.
    ''' </summary>
    Private Sub NumericUpDown_VYBEH_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_VYBEH_R.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' Lead-out length changed; same refresh sequence.
    ''' </summary>
    Private Sub NumericUpDown_dlzka_vybehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka_vybehu.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' Lead-out perpendicular approach changed; same refresh sequence.
    ''' </summary>
    Private Sub NumericUpDown_kolme_priblizenie_VYBEH_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kolme_priblizenie_VYBEH.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' Builds the G-code text shown in RichTextBox1. A block is generated only for the outer arc
    ''' with the FANUC option. Any other choice leaves the prompt text "Select Circle" in the box.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' oZ starts as the prompt and is replaced only when the supported combination produces a
        ' block.
        Dim oZ As String = "Select Circle"
        ' Both radio buttons must be checked. The inner arc, or a control type other than FANUC,
        ' skips generation entirely.
        If RadioButton_Vonkajsi_obluk.Checked = True And RadioButton_fanuc.Checked = True Then

            '========================================================================================================
            'ZOSTAVY
            ' PRIBLIZENIE

            Dim BOD_ZACIATKU_NASTROJA As Form1.B = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).GRAFIKA_NASTROJ_START_OUT)
            ' The block order is: rapid move to the start position, compensated straight approach,
            ' lead-in line, lead-in arc, main arc. Every coordinate is rounded to 3 decimals and
            ' written with a decimal point, whatever the current culture. Whole values print
            ' without a point: 12.34567 gives "X12.346", 5.0 gives "X5". The rapid target is the
            ' centre of the tool circle drawn at the start.
            Dim zostava_priblizenie_LINE As String = "G00 X" _
                                        & SURADNICA_TEXT(BOD_ZACIATKU_NASTROJA.X) _
                                        & " Y" & SURADNICA_TEXT(BOD_ZACIATKU_NASTROJA.Y) _
                                        & Environment.NewLine
            ' Target of the compensated approach move: the second endpoint of the outer start-side
            ' perpendicular approach line.
            Dim STRED_KOLME_PRIBLIZENIE_OUT_START As Form1.B = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_KOLME_PRIBLIZENIE_START_OUT)
            ' The compensation word is inserted exactly as Form1 returns it. For example "G41"
            ' with target (12.5, -3) gives "G01 G41 D01 F200.0 X12.5 Y-3". D01 and F200.0 are
            ' fixed text and do not come from any control.
            Dim KOREKCIA_OUT As String = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_START_OUT
            ' This block switches compensation on while moving onto the approach line, before any
            ' cutting arc begins.
            Dim PRIBLIZENIE_PRED_START_OUT As String = "G01 " _
                                        & KOREKCIA_OUT & " D01 F200.0 X" _
                                        & SURADNICA_TEXT(STRED_KOLME_PRIBLIZENIE_OUT_START.X) _
                                        & " Y" & SURADNICA_TEXT(STRED_KOLME_PRIBLIZENIE_OUT_START.Y) _
                                        & Environment.NewLine

            ' NABEH

            Dim STRED_NABEHU As Form1.B = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_NABEH_START_OUT)
            ' Straight move to the second endpoint of the outer lead-in line. It carries only
            ' coordinates and no compensation or feed words.
            Dim NABEH_PRED_KOLME_PRIBLIZENIE_OUT_START As String = "G01 X" _
                                        & SURADNICA_TEXT(STRED_NABEHU.X) _
                                        & " Y" & SURADNICA_TEXT(STRED_NABEHU.Y) _
                                        & Environment.NewLine
            ' The lead-in arc ends where it meets the main arc, at K_NABEH_END_OUT_P.
            Dim KONIEC_NABEHU As Form1.B
            KONIEC_NABEHU = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_END_OUT_P
            ' Despite the variable name, this string becomes the first word of the lead-in arc
            ' block: the arc command supplied by Form1.
            Dim ROVINA As String = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).INTERPOLACIA_NABEH_OUT_NORMAL
            ' The R value is the radius of the lead-in arc circle K_NABEH_OUT_START, not the
            ' radius of the main arc.
            Dim RADIUS_NABEHU As Double = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).K_NABEH_OUT_START.Polomer
            ' For example, command "G02", end point (10, 5.25) and radius 3 give "G02 X10 Y5.25
            ' R3". The command word comes first because ROVINA is concatenated before the
            ' coordinates.
            Dim INT_NABEH_OUT_NORMAL As String = ROVINA _
                                     & " X" & SURADNICA_TEXT(KONIEC_NABEHU.X) _
                                      & " Y" & SURADNICA_TEXT(KONIEC_NABEHU.Y) _
                                      & " R" & SURADNICA_TEXT(RADIUS_NABEHU) _
                                      & Environment.NewLine

            ' HLAVNA INTERPOLACIA PRIMAL C

            Dim INT_PRIMAL_C As String = ""
            ' The radius form is used up to and including a 180-degree span. For example, a
            ' 90-degree arc of radius 10 ending at (20, 0) with command G03 gives "G03 X20 Y0
            ' R10". Exactly 180 takes this branch, not the I/J one.
            If Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK.rozstupovy_uhol <= 180 Then
                ' The main arc's end point comes from the same interpolation result as the lead-in
                ' blocks, so every block follows from the same inputs.
                Dim KONIEC_INT_PRIMAL_C As Form1.B = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).END_P
                ' The R word is the main arc's own Polomer, read directly from Form1's arc and not
                ' from the interpolation result.
                INT_PRIMAL_C = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).INTERPOLACIA_PRIMAL_C _
                             & " X" & SURADNICA_TEXT(KONIEC_INT_PRIMAL_C.X) _
                             & " Y" & SURADNICA_TEXT(KONIEC_INT_PRIMAL_C.Y) _
                              & " R" & SURADNICA_TEXT(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK.Polomer) _
                             & Environment.NewLine
            End If

            If Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK.rozstupovy_uhol > 180 Then
                ' The command word, end point and start point are each read from a separate,
                ' freshly computed interpolation result.
                Dim ROVINA_INT_PRIMAL_C As String = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).INTERPOLACIA_PRIMAL_C
                Dim KONIEC_INT_PRIMAL_C As Form1.B = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).END_P
                Dim ZACIATOK_INT_PRIMAL_C As Form1.B = Form1.TYP_INTERPOLACIE_MENSI_AKO_360(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK, Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).START_P
                ' The centre is taken from Form1's arc and used as the first argument of the
                ' distance calculation below.
                Dim STRED_KRUZNICE As Form1.B = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.VLASTNOSTI_INTERPOLACIE_OBLUKU__OBLUK)
                Dim KONIEC_PERIMETRA As Form1.B = Form1.INKREMENTALNA_VZDIALENOST_V_ROVINE(STRED_KRUZNICE, ZACIATOK_INT_PRIMAL_C)

                ' The block reads command, X, Y, I, J in that order, all rounded through
                ' SURADNICA_TEXT like every other coordinate.
                INT_PRIMAL_C = ROVINA_INT_PRIMAL_C _
                              & " X" & SURADNICA_TEXT(KONIEC_INT_PRIMAL_C.X) _
                              & " Y" & SURADNICA_TEXT(KONIEC_INT_PRIMAL_C.Y) _
                              & " I" & SURADNICA_TEXT(KONIEC_PERIMETRA.X) _
                              & " J" & SURADNICA_TEXT(KONIEC_PERIMETRA.Y)
            End If
            ' The blocks are joined in motion order: rapid move, compensated approach, lead-in
            ' line, lead-in arc, main arc. Each earlier block already ends with a new line, so
            ' they join without separators.
            Dim ZOSTAVA As String = zostava_priblizenie_LINE _
                                & PRIBLIZENIE_PRED_START_OUT _
                                & NABEH_PRED_KOLME_PRIBLIZENIE_OUT_START _
                                & INT_NABEH_OUT_NORMAL _
                               & INT_PRIMAL_C
            ' The generated program replaces the prompt text only inside this branch.
            oZ = ZOSTAVA

        End If
        ' The text box always receives either the program or the prompt, so old output never
        ' remains after a click.
        RichTextBox1.Text = oZ
    End Sub

    ''' <summary>
    ''' Rounds a value to 3 decimals and writes it with a point as decimal separator, independent
    ''' of the current culture.
    ''' </summary>
    Private Function SURADNICA_TEXT(ByVal hodnota As Double) As String
        ' Math.Round on a Double rounds exact halfway values to even by default. For example
        ' 0.0625 becomes 0.062, not 0.063. Whole results print without a point.
        Return Math.Round(hodnota, 3).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub RadioButton_fanuc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_fanuc.CheckedChanged

    End Sub

    ''' <summary>
    ''' Every NumericUpDown on the form sends its keystrokes through the same Form1 filter.
    ''' Assigning the result to e changes only this local copy of the reference, so any effect on
    ''' the keystroke comes from changes the filter makes to the event-args object it received.
    ''' </summary>
    Private Sub NumericUpDown_R_nastroj_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_R_nastroj.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the lead-in angle.
    ''' </summary>
    Private Sub NumericUpDown_uhol_nabehu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_nabehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the lead-in arc radius.
    ''' </summary>
    Private Sub NumericUpDown_nabeh_R_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_R.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the lead-in length.
    ''' </summary>
    Private Sub NumericUpDown_dlzka_nabehu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka_nabehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the lead-in perpendicular approach.
    ''' </summary>
    Private Sub NumericUpDown_kolme_priblizenie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kolme_priblizenie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the lead-out angle.
    ''' </summary>
    Private Sub NumericUpDown_uhol_VYBEHU_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_VYBEHU.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the lead-out arc radius.
    ''' </summary>
    Private Sub NumericUpDown_VYBEH_R_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_VYBEH_R.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the lead-out length.
    ''' </summary>
    Private Sub NumericUpDown_dlzka_vybehu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka_vybehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the lead-out perpendicular approach, the last of the nine inputs.
    ''' </summary>
    Private Sub NumericUpDown_kolme_priblizenie_VYBEH_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kolme_priblizenie_VYBEH.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
End Class
