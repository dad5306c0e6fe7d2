''' <summary>
''' Dialog that collects lead-in and lead-out settings for cutting along a line, hands them to
''' Form1, and either prints a Fanuc block sequence or marks single geometric elements on Form1's
''' drawing. DOSAD_NABEHOVE_PARAMETRE copies the nine numeric controls into three form fields. The
''' nine ValueChanged handlers each refresh those fields first and then pass them to
''' Form1.OBNOV_INTERPOLACIU_PRIAMKA. Button2 and the list box recompute the path with
''' Form1.TYP_INTERPOLACIE_LINEARNA from the line and start point stored on Form1, then write text
''' or fill Form1's marker arrays and call Form1.KRESLIC. Closing the dialog calls
''' Form1.ZRUS_INSTRUKCIU_VLASTNOSTI_INTERPOLACIE_PRIAMKA.
''' </summary>
Public Class Form_interpolacia_priamka
    ''' <summary>
    ''' Tool radius taken from NumericUpDown_R_nastroj. It stays 0 until DOSAD_NABEHOVE_PARAMETRE
    ''' runs for the first time, and it is passed as the last argument to both
    ''' Form1.TYP_INTERPOLACIE_LINEARNA and Form1.OBNOV_INTERPOLACIU_PRIAMKA.
    ''' </summary>
    Dim NABEHOVE_POLOMER_NASTROJA As Double
    ''' <summary>
    ''' Lead-in angle, length, arc radius and perpendicular approach, filled member by member in
    ''' DOSAD_NABEHOVE_PARAMETRE and then handed to Form1 as one value.
    ''' </summary>
    Dim NABEHOVE_PARAMETRE As Form1.NABEH
    ''' <summary>
    ''' Lead-out counterpart of NABEHOVE_PARAMETRE, filled by the same refresh method even though
    ''' that method's name mentions only the lead-in.
    ''' </summary>
    Dim VYBEHOVE_PARAMETRE As Form1.VYBEH

    ''' <summary>
    ''' REF: bloky Fanuc pre rez po priamke "Z vonku" do RichTextBox1, s tymi istymi blokmi nabehu
    ''' ako REF dialogu Form_vlastnosti_interpolacie_menej_ako_360 pri obluku: rychloposuv k nastroju,
    ''' priblizenie s korekciou, nabehova priamka, nabehovy oblúk, rez po priamku k vybehovemu obluku,
    ''' vybehovy oblúk, vybehova priamka a odchod so zrusenim korekcie (G40). Ina kombinacia alebo
    ''' neurcena priamka vrati text "Select Line".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim oZ As String = "Select Line"
        ' All four must hold: outside-contour mode, Fanuc dialect, and both the line and its start
        ' point already defined on Form1. If any one is false, the path is not computed at all.
        If RadioButton_Vonkajsi_obluk.Checked = True And RadioButton_fanuc.Checked = True And Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA_DEFINOVANA = True And Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD_DEFINOVANY = True Then
            ' Reread the controls so that the generated text matches what is on screen, even when
            ' no ValueChanged event has fired since the dialog opened.
            DOSAD_NABEHOVE_PARAMETRE()
            ' The path is computed once here, and T is then read for every block, so all blocks
            ' come from one consistent result.
            Dim T As Form1.INTERPOLACIA_LINEARNA = Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
            ' Formats a point as " X… Y…" rounded to three decimals. For example, X=12.34567 and
            ' Y=-4.5 give " X12.346 Y-4.5", because trailing zeros are not padded. Math.Round on
            ' Double rounds halves to even, and concatenation formats the number with the current
            ' culture.
            Dim XY = Function(P As Form1.B) " X" & Math.Round(P.X, 3) & " Y" & Math.Round(P.Y, 3)
            Dim NL As String = Environment.NewLine
            ' The block order is: a rapid move to the centre of the tool circle, then a feed move
            ' with the correction code from T, D01 and F200.0 to the end of the perpendicular
            ' approach. Next come a feed to the end of the lead-in line, the lead-in arc with the
            ' G02/G03 word from T, and a straight cut to the start of the lead-out arc. Last come
            ' the lead-out arc, a feed to the end of the lead-out line, and the exit move carrying
            ' T's lead-out correction word. Every block, including the last one, ends with a
            ' newline.
            oZ = "G00" & XY(Form1.PARAMETER_C_STRED_KRUZNICE(T.C_NASTROJ_NABEH_OUT)) & NL _
               & "G01 " & T.KOREKCIA_NABEH_OUT & " D01 F200.0" & XY(Form1.PARAMETER_L_X2Y2(T.L_KOLME_PRIBLIZENIE_NABEH_OUT)) & NL _
               & "G01" & XY(Form1.PARAMETER_L_X2Y2(T.L_NABEH_OUT)) & NL _
               & T.C_NABEH_INTERPOLACIA_OUT & XY(T.P_END_OBLUK_NABEH_OUT) & " R" & Math.Round(T.C_NABEH_OUT.Polomer, 3) & NL _
               & "G01" & XY(T.P_START_OBLUK_VYBEH_OUT) & NL _
               & T.C_VYBEH_INTERPOLACIA_OUT & XY(T.P_END_OBLUK_VYBEH_OUT) & " R" & Math.Round(T.C_VYBEH_OUT.Polomer, 3) & NL _
               & "G01" & XY(Form1.PARAMETER_L_X2Y2(T.L_VYBEH_OUT)) & NL _
               & "G01 " & T.KOREKCIA_VYBEH_OUT & XY(Form1.PARAMETER_L_X2Y2(T.L_KOLME_PRIBLIZENIE_VYBEH_OUT)) & NL
        End If
        ' The text is written on every click, either the generated blocks or the default message.
        RichTextBox1.Text = oZ
    End Sub

    ''' <summary>
    ''' Nothing is prepared on load. The geometry fields hold their defaults until a control
    ''' changes, an item is chosen, or Button2 is clicked.
    ''' </summary>
    Private Sub Form_interpolacia_priamka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Copies every numeric control into the three fields, whichever control triggered the call.
    ''' Because it is cheap and complete, each handler calls it before using the fields, so Form1
    ''' never receives stale values.
    ''' </summary>
    Public Sub DOSAD_NABEHOVE_PARAMETRE()
        ' NABEH
        NABEHOVE_POLOMER_NASTROJA = NumericUpDown_R_nastroj.Value
        ' The lead-in group is read from the four controls on the lead-in side.
        NABEHOVE_PARAMETRE.UHOL_NABEH = NumericUpDown_uhol_nabehu.Value
        NABEHOVE_PARAMETRE.DLZKA_NABEH = NumericUpDown_dlzka_nabehu.Value
        NABEHOVE_PARAMETRE.POLOMER_OBLUKU_NABEH = NumericUpDown_nabeh_R.Value
        NABEHOVE_PARAMETRE.KOLME_PRIBLIZENIE_NABEH = NumericUpDown_kolme_priblizenie.Value
        ' The lead-out group is read from the four matching lead-out controls.
        VYBEHOVE_PARAMETRE.UHOL_VYBEH = NumericUpDown_uhol_VYBEHU.Value
        VYBEHOVE_PARAMETRE.DLZKA_VYBEH = NumericUpDown_dlzka_vybehu.Value
        VYBEHOVE_PARAMETRE.POLOMER_OBLUKU_VYBEH = NumericUpDown_VYBEH_R.Value
        VYBEHOVE_PARAMETRE.KOLME_PRIBLIZENIE_VYBEH = NumericUpDown_kolme_priblizenie_VYBEH.Value
    End Sub
    ''' <summary>
    ''' This is the only public ValueChanged handler. The order matters: the fields are refreshed
    ''' first so that Form1 recomputes with the new value rather than the previous one.
    ''' </summary>
    Public Sub NumericUpDown_R_nastroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_R_nastroj.ValueChanged
        ' This refreshes all nine values, not only the tool radius.
        DOSAD_NABEHOVE_PARAMETRE()
        ' Form1 receives the same three values that the list box and Button2 later pass to
        ' TYP_INTERPOLACIE_LINEARNA.
        Form1.OBNOV_INTERPOLACIU_PRIAMKA(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' The lead-in angle uses the same pattern: refresh every field, then push all three to Form1.
    ''' </summary>
    Private Sub NumericUpDown_uhol_nabehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_nabehu.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU_PRIAMKA(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' The lead-in arc radius is handled like the other controls, by a full refresh followed by a
    ''' push to Form1.
    ''' </summary>
    Private Sub NumericUpDown_nabeh_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh_R.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU_PRIAMKA(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub


    ''' <summary>
    ''' The lead-in length is handled by a full refresh and a push, so a change here also resends
    ''' the lead-out values.
    ''' </summary>
    Private Sub NumericUpDown_dlzka_nabehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka_nabehu.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU_PRIAMKA(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' The lead-in perpendicular approach is handled by the same refresh-then-push sequence.
    ''' </summary>
    Private Sub NumericUpDown_kolme_priblizenie_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kolme_priblizenie.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU_PRIAMKA(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' The lead-out angle is handled the same way; NABEHOVE_PARAMETRE is refilled as well.
    ''' </summary>
    Private Sub NumericUpDown_uhol_VYBEHU_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol_VYBEHU.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU_PRIAMKA(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' The lead-out arc radius is handled by a full refresh and a push to Form1.
    ''' </summary>
    Private Sub NumericUpDown_VYBEH_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_VYBEH_R.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU_PRIAMKA(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' The lead-out length is handled by the same pattern as every other numeric control.
    ''' </summary>
    Private Sub NumericUpDown_dlzka_vybehu_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka_vybehu.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU_PRIAMKA(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' The lead-out perpendicular approach is the last of the nine controls handled by the
    ''' refresh-then-push pattern.
    ''' </summary>
    Private Sub NumericUpDown_kolme_priblizenie_VYBEH_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_kolme_priblizenie_VYBEH.ValueChanged
        DOSAD_NABEHOVE_PARAMETRE()
        Form1.OBNOV_INTERPOLACIU_PRIAMKA(NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA)
    End Sub

    ''' <summary>
    ''' Runs whenever the dialog begins closing, so Form1 drops the pending line-interpolation
    ''' instruction.
    ''' </summary>
    Private Sub Form_interpolacia_priamka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.ZRUS_INSTRUKCIU_VLASTNOSTI_INTERPOLACIE_PRIAMKA()
    End Sub

    ''' <summary>
    ''' Each of the 24 item strings selects one element of the path: a single point, both end points
    ''' of a line, an arc direction icon, or a correction icon. The handler fills Form1's marker
    ''' arrays and redraws. The arrays belong to Form1 and are reused across selections, so whatever
    ''' a branch does not resize keeps its previous content.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Without this refresh, the markers would come from values read at the last control
        ' change.
        DOSAD_NABEHOVE_PARAMETRE()
        ' The branches are separate Ifs rather than ElseIf. Since the strings are distinct, at
        ' most one branch matches a selection.
        If ListBox1.SelectedItem = "NABEH_C_START_P_NORMAL_OUT" Then
            ' ReDim Preserve keeps element 0 (or creates the array if it is Nothing) and drops any
            ' further point markers. Every member of element 0 is overwritten next, so only the
            ' new point remains.
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "NABEH_C_START_P_NORMAL_OUT"
            ' The path is computed again here from the current fields, and only the start point of
            ' the lead-in arc is taken.
            Form1.ZNACKA_BODU(0).BOD = Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).P_START_OBLUK_NABEH_OUT
            ' A random angle from Form1 is assigned to each point marker, so repeated selection of
            ' the same item can place it differently.
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            ' Every point marker in this handler gets the same fixed value of 150.
            Form1.ZNACKA_BODU(0).RADIUS = 150
            ' Redraws Form1 using the updated marker arrays.
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "NABEH_C_END_P_NORMAL_OUT" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "NABEH_C_END_P_NORMAL_OUT"
            Form1.ZNACKA_BODU(0).BOD = Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).P_END_OBLUK_NABEH_OUT
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' For a line, both end points are marked: X1Y1 is stored in element 0 and X2Y2 in element
        ' 1.
        If ListBox1.SelectedItem = "NABEH_L_NABEH_NORMAL_OUT" Then
            ' The array is resized to two elements. A third marker left from an earlier selection
            ' is dropped, and both remaining entries are overwritten below.
            ReDim Preserve Form1.ZNACKA_BODU(1)

            ' The stored label adds the X1Y1/X2Y2 suffix, so it differs from the list item text.
            Form1.ZNACKA_BODU(0).KOMENTAR = "NABEH_L_NABEH_NORMAL_X1Y1_OUT"
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_L_X1Y1(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_NABEH_OUT)
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150

            Form1.ZNACKA_BODU(1).KOMENTAR = "NABEH_L_NABEH_NORMAL_X2Y2_OUT"
            Form1.ZNACKA_BODU(1).BOD = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_NABEH_OUT)
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' An arc is shown only as a direction icon at its centre, with no point markers.
        If ListBox1.SelectedItem = "NABEH_C_INTERPOLACIA_NORMAL_OUT" Then
            ' Upper bound -1 yields an empty array, which removes all point markers before the
            ' icon is set.
            ReDim Preserve Form1.ZNACKA_BODU(-1)

            ' The icon is chosen by comparing the direction string from the computed path. If it
            ' is neither G02 nor G03, ZNACKA_IKONA is left as it was.
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NABEH_INTERPOLACIA_OUT = "G02" Then
                ReDim Preserve Form1.ZNACKA_IKONA(0)
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G02
                Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NABEH_OUT)
            End If
            ' The G03 branch repeats the layout of the G02 branch; only the image differs, and the
            ' position is again the centre of C_NABEH_OUT.
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NABEH_INTERPOLACIA_OUT = "G03" Then
                ReDim Preserve Form1.ZNACKA_IKONA(0)
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G03
                Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NABEH_OUT)
            End If
            ' KRESLIC runs even when neither direction matched.
            Form1.KRESLIC()
        End If
        ' A correction item puts one icon at the centre of the tool circle. The point markers are
        ' not touched, so earlier points stay in ZNACKA_BODU.
        If ListBox1.SelectedItem = "NABEH_L_NABEH_KOREKCIA_NORMAL_OUT" Then
            ' The array is cut to a single icon before the image is chosen. If the code matches
            ' none of G41, G42 or G40, element 0 keeps its previous image.
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            ' The path is recomputed for each of the three comparisons and again for the position
            ' below. All four calls use the same inputs.
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_NABEH_OUT = "G41" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G41
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_NABEH_OUT = "G42" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G42
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_NABEH_OUT = "G40" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G40
            End If
            ' The icon sits at the centre of the lead-in tool circle, the same point that Button2
            ' reaches with its rapid move.
            Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NASTROJ_NABEH_OUT)
            Form1.KRESLIC()
        End If
        ' For the perpendicular approach, the two end points are marked in the same layout as the
        ' lead-in line.
        If ListBox1.SelectedItem = "NABEH_L_KOLME_PRIBLIZENIE_NORMAL_OUT" Then
            ' The array holds two elements: X1Y1 at 0 and X2Y2 at 1.
            ReDim Preserve Form1.ZNACKA_BODU(1)

            Form1.ZNACKA_BODU(0).KOMENTAR = "NABEH_L_KOLME_PRIBLIZENIE_NORMAL_X1Y1_OUT"
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_L_X1Y1(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_KOLME_PRIBLIZENIE_NABEH_OUT)
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150

            Form1.ZNACKA_BODU(1).KOMENTAR = "NABEH_L_KOLME_PRIBLIZENIE_NORMAL_X2Y2_OUT"
            Form1.ZNACKA_BODU(1).BOD = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_KOLME_PRIBLIZENIE_NABEH_OUT)
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.KRESLIC()
        End If
        'VYBEH
        If ListBox1.SelectedItem = "VYBEH_C_START_P_NORMAL_OUT" Then
            ' The lead-out items mirror the lead-in items and read the *_VYBEH_OUT members of the
            ' computed path.
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "VYBEH_C_START_P_NORMAL_OUT"
            Form1.ZNACKA_BODU(0).BOD = Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).P_START_OBLUK_VYBEH_OUT
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "VYBEH_C_END_P_NORMAL_OUT" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "VYBEH_C_END_P_NORMAL_OUT"
            Form1.ZNACKA_BODU(0).BOD = Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).P_END_OBLUK_VYBEH_OUT
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' The end points of the lead-out line are stored under labels built with the text NABEH;
        ' the geometry itself comes from L_VYBEH_OUT.
        If ListBox1.SelectedItem = "VYBEH_L_VYBEH_NORMAL_OUT" Then
            ReDim Preserve Form1.ZNACKA_BODU(1)

            Form1.ZNACKA_BODU(0).KOMENTAR = "VYBEH_L_NABEH_NORMAL_X1Y1_OUT"
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_L_X1Y1(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_VYBEH_OUT)
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150

            Form1.ZNACKA_BODU(1).KOMENTAR = "VYBEH_L_NABEH_NORMAL_X2Y2_OUT"
            Form1.ZNACKA_BODU(1).BOD = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_VYBEH_OUT)
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' The lead-out arc direction icon is placed at the centre of C_VYBEH_OUT after all point
        ' markers are cleared.
        If ListBox1.SelectedItem = "VYBEH_C_INTERPOLACIA_NORMAL_OUT" Then
            ' An empty point array leaves only the direction icon to draw.
            ReDim Preserve Form1.ZNACKA_BODU(-1)

            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_VYBEH_INTERPOLACIA_OUT = "G02" Then
                ReDim Preserve Form1.ZNACKA_IKONA(0)
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G02
                Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_VYBEH_OUT)
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_VYBEH_INTERPOLACIA_OUT = "G03" Then
                ReDim Preserve Form1.ZNACKA_IKONA(0)
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G03
                Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_VYBEH_OUT)
            End If
            Form1.KRESLIC()
        End If
        ' The lead-out correction icon is placed at the centre of the lead-out tool circle. It
        ' checks G40 first, but since the values are distinct the order does not change the
        ' result.
        If ListBox1.SelectedItem = "VYBEH_L_VYBEH_KOREKCIA_NORMAL_OUT" Then
            ' The icon array is cut to one element, and that element is reused if no code matches.
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_VYBEH_OUT = "G40" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G40
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_VYBEH_OUT = "G41" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G41
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_VYBEH_OUT = "G42" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G42
            End If

            ' The position comes from C_NASTROJ_VYBEH_OUT rather than the lead-in tool circle.
            Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NASTROJ_VYBEH_OUT)
            Form1.KRESLIC()
        End If
        ' The lead-out perpendicular approach marks both end points of
        ' L_KOLME_PRIBLIZENIE_VYBEH_OUT.
        If ListBox1.SelectedItem = "VYBEH_L_KOLME_PRIBLIZENIE_NORMAL_OUT" Then
            ReDim Preserve Form1.ZNACKA_BODU(1)

            Form1.ZNACKA_BODU(0).KOMENTAR = "VYBEH_L_KOLME_PRIBLIZENIE_NORMAL_X1Y1_OUT"
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_L_X1Y1(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_KOLME_PRIBLIZENIE_VYBEH_OUT)
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150

            Form1.ZNACKA_BODU(1).KOMENTAR = "VYBEH_L_KOLME_PRIBLIZENIE_NORMAL_X2Y2_OUT"
            Form1.ZNACKA_BODU(1).BOD = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_KOLME_PRIBLIZENIE_VYBEH_OUT)
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' The *_IN items repeat the whole OUT set but read the *_IN members of the same computed
        ' path. Button2 never emits these.
        If ListBox1.SelectedItem = "NABEH_C_START_P_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "NABEH_C_START_P_NORMAL_IN"
            ' This is the start point of the lead-in arc for the IN variant.
            Form1.ZNACKA_BODU(0).BOD = Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).P_START_OBLUK_NABEH_IN
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "NABEH_C_END_P_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "NABEH_C_END_P_NORMAL_IN"
            Form1.ZNACKA_BODU(0).BOD = Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).P_END_OBLUK_NABEH_IN
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' This marks both end points of L_NABEH_IN as elements 0 and 1.
        If ListBox1.SelectedItem = "NABEH_L_NABEH_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(1)

            Form1.ZNACKA_BODU(0).KOMENTAR = "NABEH_L_NABEH_NORMAL_X1Y1_IN"
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_L_X1Y1(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_NABEH_IN)
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150

            Form1.ZNACKA_BODU(1).KOMENTAR = "NABEH_L_NABEH_NORMAL_X2Y2_IN"
            Form1.ZNACKA_BODU(1).BOD = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_NABEH_IN)
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' This is the IN lead-in arc direction icon, placed at the centre of C_NABEH_IN.
        If ListBox1.SelectedItem = "NABEH_C_INTERPOLACIA_NORMAL_IN" Then
            ' All point markers are cleared, as in the OUT arc branches.
            ReDim Preserve Form1.ZNACKA_BODU(-1)

            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NABEH_INTERPOLACIA_IN = "G02" Then
                ReDim Preserve Form1.ZNACKA_IKONA(0)
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G02
                Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NABEH_IN)
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NABEH_INTERPOLACIA_IN = "G03" Then
                ReDim Preserve Form1.ZNACKA_IKONA(0)
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G03
                Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NABEH_IN)
            End If
            Form1.KRESLIC()
        End If
        ' This is the IN lead-in correction icon, placed at the centre of C_NASTROJ_NABEH_IN.
        If ListBox1.SelectedItem = "NABEH_L_NABEH_KOREKCIA_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_NABEH_IN = "G41" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G41
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_NABEH_IN = "G42" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G42
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_NABEH_IN = "G40" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G40
            End If
            ' The position is set even if none of the three codes matched.
            Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NASTROJ_NABEH_IN)

            Form1.KRESLIC()
        End If
        ' This marks both end points of the IN perpendicular approach line.
        If ListBox1.SelectedItem = "NABEH_L_KOLME_PRIBLIZENIE_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(1)

            Form1.ZNACKA_BODU(0).KOMENTAR = "NABEH_L_KOLME_PRIBLIZENIE_NORMAL_X1Y1_IN"
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_L_X1Y1(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_KOLME_PRIBLIZENIE_NABEH_IN)
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150

            Form1.ZNACKA_BODU(1).KOMENTAR = "NABEH_L_KOLME_PRIBLIZENIE_NORMAL_X2Y2_IN"
            Form1.ZNACKA_BODU(1).BOD = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_KOLME_PRIBLIZENIE_NABEH_IN)
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.KRESLIC()
        End If
        'VYBEH
        If ListBox1.SelectedItem = "VYBEH_C_START_P_NORMAL_IN" Then
            ' This is the start point of the IN lead-out arc, with a single point marker.
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "VYBEH_C_START_P_NORMAL_IN"
            Form1.ZNACKA_BODU(0).BOD = Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).P_START_OBLUK_VYBEH_IN
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        If ListBox1.SelectedItem = "VYBEH_C_END_P_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(0)
            Form1.ZNACKA_BODU(0).KOMENTAR = "VYBEH_C_END_P_NORMAL_IN"
            Form1.ZNACKA_BODU(0).BOD = Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).P_END_OBLUK_VYBEH_IN
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' This marks both end points of L_VYBEH_IN; the labels use the NABEH text, as in the OUT
        ' branch.
        If ListBox1.SelectedItem = "VYBEH_L_VYBEH_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(1)

            Form1.ZNACKA_BODU(0).KOMENTAR = "VYBEH_L_NABEH_NORMAL_X1Y1_IN"
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_L_X1Y1(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_VYBEH_IN)
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150

            Form1.ZNACKA_BODU(1).KOMENTAR = "VYBEH_L_NABEH_NORMAL_X2Y2_IN"
            Form1.ZNACKA_BODU(1).BOD = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_VYBEH_IN)
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.KRESLIC()
        End If
        ' This is the IN lead-out arc direction icon at the centre of C_VYBEH_IN, after the point
        ' markers are emptied.
        If ListBox1.SelectedItem = "VYBEH_C_INTERPOLACIA_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(-1)

            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_VYBEH_INTERPOLACIA_IN = "G02" Then
                ReDim Preserve Form1.ZNACKA_IKONA(0)
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G02
                Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_VYBEH_IN)
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_VYBEH_INTERPOLACIA_IN = "G03" Then
                ReDim Preserve Form1.ZNACKA_IKONA(0)
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G03
                Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_VYBEH_IN)
            End If
            Form1.KRESLIC()
        End If
        ' This is the IN lead-out correction icon at the centre of C_NASTROJ_VYBEH_IN, with G40
        ' checked first.
        If ListBox1.SelectedItem = "VYBEH_L_VYBEH_KOREKCIA_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_IKONA(0)
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_VYBEH_IN = "G40" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G40
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_VYBEH_IN = "G41" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G41
            End If
            If Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).KOREKCIA_VYBEH_IN = "G42" Then
                Form1.ZNACKA_IKONA(0).OBR = Form1.IKONA_G42
            End If

            ' The icon position is taken from the IN lead-out tool circle.
            Form1.ZNACKA_IKONA(0).POZICIA = Form1.PARAMETER_C_STRED_KRUZNICE(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).C_NASTROJ_VYBEH_IN)

            Form1.KRESLIC()
        End If
        ' This marks both end points of L_KOLME_PRIBLIZENIE_VYBEH_IN; it is the last selectable
        ' item.
        If ListBox1.SelectedItem = "VYBEH_L_KOLME_PRIBLIZENIE_NORMAL_IN" Then
            ReDim Preserve Form1.ZNACKA_BODU(1)

            Form1.ZNACKA_BODU(0).KOMENTAR = "VYBEH_L_KOLME_PRIBLIZENIE_NORMAL_X1Y1_IN"
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_L_X1Y1(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_KOLME_PRIBLIZENIE_VYBEH_IN)
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(0).RADIUS = 150

            Form1.ZNACKA_BODU(1).KOMENTAR = "VYBEH_L_KOLME_PRIBLIZENIE_NORMAL_X2Y2_IN"
            Form1.ZNACKA_BODU(1).BOD = Form1.PARAMETER_L_X2Y2(Form1.TYP_INTERPOLACIE_LINEARNA(Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_PRIAMKA, Form1.VLASTNOSTI_INTERPOLACIE_PRIAMKY_STARTOVACI_BOD, NABEHOVE_PARAMETRE, VYBEHOVE_PARAMETRE, NABEHOVE_POLOMER_NASTROJA).L_KOLME_PRIBLIZENIE_VYBEH_IN)
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360
            Form1.ZNACKA_BODU(1).RADIUS = 150
            ' This redraw covers the final branch. An item matching none of the strings reaches
            ' here having only refreshed the fields.
            Form1.KRESLIC()
        End If
    End Sub

    ''' <summary>
    ''' Each of the nine numeric controls passes its key presses to a shared Form1 helper.
    ''' </summary>
    Private Sub NumericUpDown_R_nastroj_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_R_nastroj.KeyPress
        ' e is passed ByVal, so assigning the result only rebinds the local parameter. The control
        ' sees only changes the helper makes on the argument object itself.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' The lead-in angle uses the same key handling as the tool radius.
    ''' </summary>
    Private Sub NumericUpDown_uhol_nabehu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_nabehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_nabeh_R_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_R.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_dlzka_nabehu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka_nabehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_kolme_priblizenie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kolme_priblizenie.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_uhol_VYBEHU_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol_VYBEHU.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_VYBEH_R_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_VYBEH_R.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_dlzka_vybehu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka_vybehu.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' The last control uses the same handling, so all nine numeric inputs filter keys identically.
    ''' </summary>
    Private Sub NumericUpDown_kolme_priblizenie_VYBEH_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_kolme_priblizenie_VYBEH.KeyPress
        ' Any change to this filtering should go into Form1's helper so that every control stays
        ' consistent.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub


End Class
