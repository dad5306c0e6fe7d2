''' <summary>
''' Lets the user define a new drawing point by typed parameters and previews it while the values
''' change. ComboBox1 picks one of twelve modes (FUNKCIA 0 to 11). Modes 0-3 measure from the
''' origin, modes 4-7 from a stored reference point that Button_definuj_bod asks Form1 to re-pick,
''' and modes 8-11 from a zero point chosen in ComboBox_nul_bod, whose direction rotates the local
''' axes; within each group the inputs are x and y, x and an angle, y and an angle, or a length and
''' an angle. Each selection or value change calls AKTUALIZUJ_NAHLAD_BOD once Form1 has set
''' FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE; it writes the base point, new point, guide
''' lines and angle arc into shared Form1 fields, rebuilds Form1.ZNACKA_BODU and calls
''' Form1.KRESLIC. OK passes the new point to Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV, and
''' every close of the dialog ends in Form1.ZRUS_VSETKY_INSTRUKCIE.
''' </summary>
Public Class Form_coordinate_point_dialog

    Public X_OR_Y As Boolean 'false koordinuje x
    ''' <summary>
    ''' Stays -1 until ComboBox1 first reports a selection. While it is -1, or any value outside 0
    ''' to 11, AKTUALIZUJ_NAHLAD_BOD matches no mode branch and only rebuilds the marker list from
    ''' whatever the shared Form1 fields already hold.
    ''' </summary>
    Public FUNKCIA As Integer = -1 'funkcie urcuju co bude aktualnym systemom. Podla tohto sa urcuje co sa definuje a zobrazi postup a co sa dosadi a zobrazi pri kresleni
    ''' <summary>
    ''' Mirrors ComboBox_nul_bod.SelectedIndex and is used at once to read that item's text. It
    ''' stays -1 until a zero point is chosen.
    ''' </summary>
    Public NP_INDEX As Integer = -1 'urcuje aka funkcia je na vstupe v bode kliku ak je vyuzita funkcia

    Private Sub Form_coordinate_point_dialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub Form_coordinate_point_dialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    ''' <summary>
    ''' Sets FUNKCIA from the combo index and enables only the inputs the chosen mode reads: the x
    ''' and y fields, the angle field, the length field and, for modes 8-11, the zero-point label
    ''' and combo. Every branch sets all eleven controls it touches explicitly, so the layout never
    ''' depends on the mode chosen before. The handler ends by refreshing the preview, except when a
    ''' zero-point branch bails out early.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        FUNKCIA = Me.ComboBox1.SelectedIndex

        ' Mode 0: x and y are typed as offsets from the origin, so both coordinate fields are live
        ' and the length and angle fields are off.
        If FUNKCIA = 0 Then '0; Vzdialenost X aj Y|x;y
            Me.Label_dlzka.Enabled = False
            Me.Label_uhol.Enabled = False
            Me.Label_nul_bod.Enabled = False
            Me.Label_coordinate_x.Enabled = True
            Me.Label_coordinate_y.Enabled = True
            Me.NumericUpDown_dlzka.Enabled = False
            Me.NumericUpDown_uhol.Enabled = False
            Me.NumericUpDown_x_value.Enabled = True
            Me.NumericUpDown_y_value.Enabled = True
            Me.ComboBox_nul_bod.Enabled = False
            Me.Button_definuj_bod.Visible = False
            Me.Button_definuj_bod.Enabled = False
        End If

        ' Mode 1: x plus an angle. The y field is off because the point follows from the x side
        ' and the angle in BOD_V_ROVINE__UHOL__X_SIDE.
        If FUNKCIA = 1 Then 'UHOL A STRANA X |x;uh'
            Me.Label_dlzka.Enabled = False
            Me.Label_uhol.Enabled = True
            Me.Label_nul_bod.Enabled = False
            Me.Label_coordinate_x.Enabled = True
            Me.Label_coordinate_y.Enabled = False
            Me.NumericUpDown_dlzka.Enabled = False
            Me.NumericUpDown_uhol.Enabled = True
            Me.NumericUpDown_x_value.Enabled = True
            Me.NumericUpDown_y_value.Enabled = False
            Me.ComboBox_nul_bod.Enabled = False
            Me.Button_definuj_bod.Visible = False
            Me.Button_definuj_bod.Enabled = False
        End If

        ' Mode 2: y plus an angle, the mirror of mode 1, with the x field off.
        If FUNKCIA = 2 Then 'UHOL A STRANA Y |y;uh'
            Me.Label_dlzka.Enabled = False
            Me.Label_uhol.Enabled = True
            Me.Label_nul_bod.Enabled = False
            Me.Label_coordinate_x.Enabled = False
            Me.Label_coordinate_y.Enabled = True
            Me.NumericUpDown_dlzka.Enabled = False
            Me.NumericUpDown_uhol.Enabled = True
            Me.NumericUpDown_x_value.Enabled = False
            Me.NumericUpDown_y_value.Enabled = True
            Me.ComboBox_nul_bod.Enabled = False
            Me.Button_definuj_bod.Visible = False
            Me.Button_definuj_bod.Enabled = False
        End If

        ' Mode 3: a length and an angle, so neither coordinate field is used.
        If FUNKCIA = 3 Then 'DLZKA A UHOL |d;uh'
            Me.Label_dlzka.Enabled = True
            Me.Label_uhol.Enabled = True
            Me.Label_nul_bod.Enabled = False
            Me.Label_coordinate_x.Enabled = False
            Me.Label_coordinate_y.Enabled = False
            Me.NumericUpDown_dlzka.Enabled = True
            Me.NumericUpDown_uhol.Enabled = True
            Me.NumericUpDown_x_value.Enabled = False
            Me.NumericUpDown_y_value.Enabled = False
            Me.ComboBox_nul_bod.Enabled = False
            Me.Button_definuj_bod.Visible = False
            Me.Button_definuj_bod.Enabled = False
        End If

        ' Modes 4-7 repeat the layouts of modes 0-3 but measure from the stored reference point,
        ' so Button_definuj_bod is made visible and enabled to request a new reference point from
        ' Form1.
        If FUNKCIA = 4 Then '4; Vzdialenost X aj Y|REF:X;Y'
            Me.Label_dlzka.Enabled = False
            Me.Label_uhol.Enabled = False
            Me.Label_nul_bod.Enabled = False
            Me.Label_coordinate_x.Enabled = True
            Me.Label_coordinate_y.Enabled = True
            Me.NumericUpDown_dlzka.Enabled = False
            Me.NumericUpDown_uhol.Enabled = False
            Me.NumericUpDown_x_value.Enabled = True
            Me.NumericUpDown_y_value.Enabled = True
            Me.ComboBox_nul_bod.Enabled = False
            Me.Button_definuj_bod.Visible = True
            Me.Button_definuj_bod.Enabled = True
        End If

        If FUNKCIA = 5 Then 'UHOL A STRANA X |REF:x;uh'
            Me.Label_dlzka.Enabled = False
            Me.Label_uhol.Enabled = True
            Me.Label_nul_bod.Enabled = False
            Me.Label_coordinate_x.Enabled = True
            Me.Label_coordinate_y.Enabled = False
            Me.NumericUpDown_dlzka.Enabled = False
            Me.NumericUpDown_uhol.Enabled = True
            Me.NumericUpDown_x_value.Enabled = True
            Me.NumericUpDown_y_value.Enabled = False
            Me.ComboBox_nul_bod.Enabled = False
            Me.Button_definuj_bod.Visible = True
            Me.Button_definuj_bod.Enabled = True
        End If

        If FUNKCIA = 6 Then 'UHOL A STRANA Y |REF:y;uh'
            Me.Label_dlzka.Enabled = False
            Me.Label_uhol.Enabled = True
            Me.Label_nul_bod.Enabled = False
            Me.Label_coordinate_x.Enabled = False
            Me.Label_coordinate_y.Enabled = True
            Me.NumericUpDown_dlzka.Enabled = False
            Me.NumericUpDown_uhol.Enabled = True
            Me.NumericUpDown_x_value.Enabled = False
            Me.NumericUpDown_y_value.Enabled = True
            Me.ComboBox_nul_bod.Enabled = False
            Me.Button_definuj_bod.Visible = True
            Me.Button_definuj_bod.Enabled = True
        End If

        'Ref:d;uh|DLZKA A UHOL'
        If FUNKCIA = 7 Then
            Me.Label_dlzka.Enabled = True
            Me.Label_uhol.Enabled = True
            Me.Label_nul_bod.Enabled = False
            Me.Label_coordinate_x.Enabled = False
            Me.Label_coordinate_y.Enabled = False
            Me.NumericUpDown_dlzka.Enabled = True
            Me.NumericUpDown_uhol.Enabled = True
            Me.NumericUpDown_x_value.Enabled = False
            Me.NumericUpDown_y_value.Enabled = False
            Me.ComboBox_nul_bod.Enabled = False
            Me.Button_definuj_bod.Visible = True
            Me.Button_definuj_bod.Enabled = True
        End If

        ' Modes 8-11 repeat the same four layouts measured from a zero point, so the zero-point
        ' label and ComboBox_nul_bod are enabled and the reference-point button is hidden again.
        If FUNKCIA = 8 Then 'Vzdialenost X aj Y|x;y'
            Me.Label_dlzka.Enabled = False
            Me.Label_uhol.Enabled = False
            Me.Label_nul_bod.Enabled = True
            Me.Label_coordinate_x.Enabled = True
            Me.Label_coordinate_y.Enabled = True
            Me.NumericUpDown_dlzka.Enabled = False
            Me.NumericUpDown_uhol.Enabled = False
            Me.NumericUpDown_x_value.Enabled = True
            Me.NumericUpDown_y_value.Enabled = True
            Me.ComboBox_nul_bod.Enabled = True
            ' Items.Count - 1 = -1 is the empty-list test. With no zero point to measure from, the
            ' user is told so and ComboBox1 is forced back to mode 0. That assignment raises this
            ' handler again, which applies the mode 0 layout, sets FUNKCIA to 0 and may refresh
            ' the preview, so this outer call only has to exit. The labels and combo enabled above
            ' are reset by that nested call.
            If Me.ComboBox_nul_bod.Items.Count - 1 = -1 Then
                MsgBox(Form1.PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NIEJE_ZIADEN_NULOVY_BOD)
                Me.ComboBox1.SelectedIndex = 0
                Exit Sub
            End If
            Me.Button_definuj_bod.Visible = False
            Me.Button_definuj_bod.Enabled = False
        End If

        If FUNKCIA = 9 Then 'UHOL A STRANA X |x;uh'
            Me.Label_dlzka.Enabled = False
            Me.Label_uhol.Enabled = True
            Me.Label_nul_bod.Enabled = True
            Me.Label_coordinate_x.Enabled = True
            Me.Label_coordinate_y.Enabled = False
            Me.NumericUpDown_dlzka.Enabled = False
            Me.NumericUpDown_uhol.Enabled = True
            Me.NumericUpDown_x_value.Enabled = True
            Me.NumericUpDown_y_value.Enabled = False
            Me.ComboBox_nul_bod.Enabled = True
            ' Same empty-list fallback to mode 0 as in mode 8; Exit Sub keeps the outer call from
            ' touching the button or refreshing twice.
            If Me.ComboBox_nul_bod.Items.Count - 1 = -1 Then
                MsgBox(Form1.PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NIEJE_ZIADEN_NULOVY_BOD)
                Me.ComboBox1.SelectedIndex = 0
                Exit Sub
            End If
            Me.Button_definuj_bod.Visible = False
            Me.Button_definuj_bod.Enabled = False
        End If

        If FUNKCIA = 10 Then 'UHOL A STRANA Y |y;uh'
            Me.Label_dlzka.Enabled = False
            Me.Label_uhol.Enabled = True
            Me.Label_nul_bod.Enabled = True
            Me.Label_coordinate_x.Enabled = False
            Me.Label_coordinate_y.Enabled = True
            Me.NumericUpDown_dlzka.Enabled = False
            Me.NumericUpDown_uhol.Enabled = True
            Me.NumericUpDown_x_value.Enabled = False
            Me.NumericUpDown_y_value.Enabled = True
            Me.ComboBox_nul_bod.Enabled = True
            ' Same empty-list fallback as in modes 8 and 9.
            If Me.ComboBox_nul_bod.Items.Count - 1 = -1 Then
                MsgBox(Form1.PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NIEJE_ZIADEN_NULOVY_BOD)
                Me.ComboBox1.SelectedIndex = 0
                Exit Sub
            End If
            Me.Button_definuj_bod.Visible = False
            Me.Button_definuj_bod.Enabled = False
        End If

        If FUNKCIA = 11 Then 'DLZKA A UHOL |d;uh'
            Me.Label_dlzka.Enabled = True
            Me.Label_uhol.Enabled = True
            Me.Label_nul_bod.Enabled = True
            Me.Label_coordinate_x.Enabled = False
            Me.Label_coordinate_y.Enabled = False
            Me.NumericUpDown_dlzka.Enabled = True
            Me.NumericUpDown_uhol.Enabled = True
            Me.NumericUpDown_x_value.Enabled = False
            Me.NumericUpDown_y_value.Enabled = False
            Me.ComboBox_nul_bod.Enabled = True
            ' Same empty-list fallback as in modes 8 to 10.
            If Me.ComboBox_nul_bod.Items.Count - 1 = -1 Then
                MsgBox(Form1.PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NIEJE_ZIADEN_NULOVY_BOD)
                Me.ComboBox1.SelectedIndex = 0
                Exit Sub
            End If
            Me.Button_definuj_bod.Visible = False
            Me.Button_definuj_bod.Enabled = False
        End If

        ' The preview is refreshed only after Form1 has set
        ' FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE; before that, changing the mode only
        ' adjusts which controls are usable.
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE = True Then AKTUALIZUJ_NAHLAD_BOD()

    End Sub

    ''' <summary>
    ''' Recomputes the preview for the current FUNKCIA and publishes it through shared Form1 fields:
    ''' the base point (BOD_KLIKNUTIA) and the new point (BOD) with their DEFINOVANY flags, four
    ''' axis segments reaching 1000 units from the base, the X_LINE and Y_LINE guides ending at the
    ''' new point, the ABS_LINE from base to new point, and the angle arc in KOTA_UHLA, with
    ''' KOTA_UHLA_LEGITIMITA telling whether the arc may be used. It then rebuilds Form1.ZNACKA_BODU
    ''' and calls Form1.KRESLIC. Button_ok later takes the new point from the same shared field.
    ''' </summary>
    Sub AKTUALIZUJ_NAHLAD_BOD()

        ' Cleared first so that an arc left over from an earlier call never counts as valid. Each
        ' mode branch sets it True once the length check passes and back to False when a later
        ' check fails.
        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False

        ' Geometry is computed only while Form1's input string equals KRESLENIE_BODU. With any
        ' other string the shared fields keep their previous values and only the marker list after
        ' this block is rebuilt from them.
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_RETAZEC_VSTUPU = "KRESLENIE_BODU" Then 'ak nie zakazana definicia graficka vstupu bodu v rolovych menu znamena kreslenie bodu cyklom graficky
            Dim BOD_A As Form1.B
            Dim BOD_B As Form1.B
            Dim N_BOD As Form1.B 'Pomocny bod ktory nieje zapisany
            Dim N_USECKA As Form1.USECKA
            Dim N_USECKA_ABS As Form1.USECKA
            Dim N_USECKA_X_PLUS_AXIS As Form1.USECKA
            Dim N_USECKA_X_MINUS_AXIS As Form1.USECKA
            Dim N_USECKA_Y_PLUS_AXIS As Form1.USECKA
            Dim N_USECKA_Y_MINUS_AXIS As Form1.USECKA
            ' Holds the length of ABS_LINE, which becomes both the arc radius and the gate for
            ' building the arc.
            Dim N_HODNOTA_DOUBLE As Double
            ' Angle passed on to the arc. Modes 0-7 take it from the base-to-new-point direction,
            ' mode 8 takes that direction minus the base angle, and modes 9-11 take the typed
            ' angle, which there is only used for the near-zero check.
            Dim N_UHOL_VEKTORA As Double
            Dim N_BOD_POCIATOK As Form1.B
            Dim N_BOD_CIEL As Form1.B

            ' Mode 0: the base is fixed at the origin with angle 0 and the new point is just the
            ' typed pair. For example, x = 30 and y = 40 give BOD_B = (30, 40).
            If Me.FUNKCIA = 0 Then '0; Vzdialenost X aj Y|x;y'

                BOD_A.X = 0
                BOD_A.Y = 0
                BOD_A.Uhol = 0
                BOD_B.X = Convert.ToDouble(Me.NumericUpDown_x_value.Value)
                BOD_B.Y = Convert.ToDouble(Me.NumericUpDown_y_value.Value)
                ' Base and new point are published together with their DEFINOVANY flags. The
                ' marker rebuild at the end of this method and Button_ok both read these values.
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                ' The axis guides run from the base to 1000 units along +x, -x, +y and -y. Because
                ' the base is the origin here, literal ±1000 endpoints are enough; modes 4-7 add
                ' the base coordinates instead.
                N_BOD.X = 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD.X = -1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = 1000
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = -1000
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                ' X_LINE rises from the base's height straight to the new point, from (30, 0) to
                ' (30, 40) in the example, and Y_LINE then runs level from (0, 40) to (30, 40).
                N_BOD_POCIATOK.X = BOD_B.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_B.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                ' ABS_LINE joins base and new point and is the line whose length and direction
                ' feed the arc and the point markers.
                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                ' A near-zero length, as tested by DVE_HODNOTY_ROVNOST with 0.001 and 0.001,
                ' leaves the arc invalid, because a line with no length gives no direction to
                ' span. In the example the Euclidean length of (0, 0) to (30, 40) is 50.
                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)
                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim B1_uhol As Form1.B
                    Dim B2_uhol As Form1.B

                    ' B1_uhol is the start point on the +x ray at the same distance as the new
                    ' point, (50, 0) in the example, and B2_uhol is the centre at the base.
                    ' KRUZNICA_START_BODOM_A_STREDOM receives both together with the vector angle.
                    B1_uhol.X = BOD_A.X + N_HODNOTA_DOUBLE
                    B1_uhol.Y = BOD_A.Y
                    B2_uhol.X = BOD_A.X
                    B2_uhol.Y = BOD_A.Y

                    N_UHOL_VEKTORA = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B))

                    ' LEGITIMITA_DOUBLE checks the length before it is used. An angle that the
                    ' 0.001 test reads as zero means the new point lies on the +x ray, so there is
                    ' nothing to span and the arc stays invalid.
                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.KRUZNICA_START_BODOM_A_STREDOM(B1_uhol, B2_uhol, False, False, N_UHOL_VEKTORA)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If
                End If

            End If

            ' Mode 1: the base is at the origin and the new point comes from
            ' BOD_V_ROVINE__UHOL__X_SIDE, given the typed x side and the angle. The helper is
            ' called twice with identical arguments, once to read X and once to read Y.
            If Me.FUNKCIA = 1 Then 'UHOL A STRANA X |x;uh'

                BOD_A.X = 0
                BOD_A.Y = 0
                BOD_A.Uhol = 0
                BOD_B.X = Form1.BOD_V_ROVINE__UHOL__X_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_x_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).X
                BOD_B.Y = Form1.BOD_V_ROVINE__UHOL__X_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_x_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).Y

                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                ' From here on the steps repeat mode 0: the axis guides, X_LINE, Y_LINE, ABS_LINE
                ' and the arc depend only on BOD_A and BOD_B, so a change to how BOD_B is found is
                ' all that sets one mode apart from another.
                N_BOD.X = 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD.X = -1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = 1000
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = -1000
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                N_BOD_POCIATOK.X = BOD_B.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_B.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                ' The same length and angle checks as in mode 0 decide whether the arc is
                ' published.
                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim B1_uhol As Form1.B
                    Dim B2_uhol As Form1.B

                    B1_uhol.X = BOD_A.X + N_HODNOTA_DOUBLE
                    B1_uhol.Y = BOD_A.Y
                    B2_uhol.X = BOD_A.X
                    B2_uhol.Y = BOD_A.Y

                    N_UHOL_VEKTORA = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B))

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.KRUZNICA_START_BODOM_A_STREDOM(B1_uhol, B2_uhol, False, False, N_UHOL_VEKTORA)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If

            End If


            ' Mode 2: like mode 1, but the typed y side and the angle go to
            ' BOD_V_ROVINE__UHOL__Y_SIDE.
            If Me.FUNKCIA = 2 Then 'UHOL A STRANA Y |y;uh'

                BOD_A.X = 0
                BOD_A.Y = 0
                BOD_A.Uhol = 0
                BOD_B.X = Form1.BOD_V_ROVINE__UHOL__Y_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_y_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).X
                BOD_B.Y = Form1.BOD_V_ROVINE__UHOL__Y_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_y_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).Y

                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                N_BOD.X = 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD.X = -1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = 1000
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = -1000
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                N_BOD_POCIATOK.X = BOD_B.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_B.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                ' Same arc gate as modes 0 and 1: near-zero length or near-zero angle leaves
                ' KOTA_UHLA_LEGITIMITA False.
                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else

                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim B1_uhol As Form1.B
                    Dim B2_uhol As Form1.B

                    B1_uhol.X = BOD_A.X + N_HODNOTA_DOUBLE
                    B1_uhol.Y = BOD_A.Y
                    B2_uhol.X = BOD_A.X
                    B2_uhol.Y = BOD_A.Y

                    N_UHOL_VEKTORA = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B))

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.KRUZNICA_START_BODOM_A_STREDOM(B1_uhol, B2_uhol, False, False, N_UHOL_VEKTORA)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If

            End If

            ' Mode 3: BOD_V_ROVINE places the new point at the typed length from the base in the
            ' typed direction; the base is the origin with angle 0, so the angle field is used
            ' unchanged.
            If Me.FUNKCIA = 3 Then 'DLZKA A UHOL |d;uh'

                BOD_A.X = 0
                BOD_A.Y = 0
                BOD_A.Uhol = 0
                BOD_B.X = Form1.BOD_V_ROVINE(BOD_A, Convert.ToDouble(Me.NumericUpDown_dlzka.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).X
                BOD_B.Y = Form1.BOD_V_ROVINE(BOD_A, Convert.ToDouble(Me.NumericUpDown_dlzka.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).Y

                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                N_BOD.X = 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD.X = -1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = 1000
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = -1000
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                N_BOD_POCIATOK.X = BOD_B.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_B.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                ' Same arc gate as the other origin-based modes.
                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else

                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim B1_uhol As Form1.B
                    Dim B2_uhol As Form1.B

                    B1_uhol.X = BOD_A.X + N_HODNOTA_DOUBLE
                    B1_uhol.Y = BOD_A.Y
                    B2_uhol.X = BOD_A.X
                    B2_uhol.Y = BOD_A.Y

                    N_UHOL_VEKTORA = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B))

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.KRUZNICA_START_BODOM_A_STREDOM(B1_uhol, B2_uhol, False, False, N_UHOL_VEKTORA)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If

            End If

            ' Mode 4: the base is read from KLIKNUTIA_ZALOHA rather than KLIKNUTIA. Since only
            ' KLIKNUTIA is written below, repeated refreshes always start from the same stored
            ' point. The new point is the base plus the typed offsets, so a base of (10, 5) with x
            ' = 3 and y = -2 gives (13, 3).
            If Me.FUNKCIA = 4 Then ' Ref:x;y|VZDIALENOST X A Y OD BODU'

                BOD_A.X = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA.X
                BOD_A.Y = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA.Y
                BOD_A.Uhol = 0
                BOD_B.X = BOD_A.X + Convert.ToDouble(Me.NumericUpDown_x_value.Value)
                BOD_B.Y = BOD_A.Y + Convert.ToDouble(Me.NumericUpDown_y_value.Value)

                ' Writing the base into KLIKNUTIA with angle 0 means that a later switch to modes
                ' 8-11 starts from this point and angle unless a zero point is picked again in
                ' ComboBox_nul_bod.
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                ' The axis guides are offset from the base: their endpoints are the base ±1000 in
                ' x or y, unlike modes 0-3, where the base is the origin.
                N_BOD.X = BOD_A.X + 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD.X = BOD_A.X - 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = BOD_A.Y + 1000
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = BOD_A.Y - 1000
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                ' X_LINE runs from (BOD_B.X, BOD_A.Y) to the new point, (13, 5) to (13, 3) in the
                ' example, and Y_LINE from (10, 3) to (13, 3).
                N_BOD_POCIATOK.X = BOD_B.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_B.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                ' The length of the base-to-new-point line, √13 ≈ 3.61 for the example, goes
                ' through the same gates as in the origin-based modes.
                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else

                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim B1_uhol As Form1.B
                    Dim B2_uhol As Form1.B

                    B1_uhol.X = BOD_A.X + N_HODNOTA_DOUBLE
                    B1_uhol.Y = BOD_A.Y
                    B2_uhol.X = BOD_A.X
                    B2_uhol.Y = BOD_A.Y

                    N_UHOL_VEKTORA = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B))

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.KRUZNICA_START_BODOM_A_STREDOM(B1_uhol, B2_uhol, False, False, N_UHOL_VEKTORA)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If

            End If

            ' Mode 5: the stored reference point is the base, with angle 0, and
            ' BOD_V_ROVINE__UHOL__X_SIDE gets it together with the typed x side and angle.
            If Me.FUNKCIA = 5 Then 'UHOL A STRANA X |REF:x;uh'

                BOD_A.X = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA.X
                BOD_A.Y = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA.Y
                BOD_A.Uhol = 0
                BOD_B.X = Form1.BOD_V_ROVINE__UHOL__X_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_x_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).X
                BOD_B.Y = Form1.BOD_V_ROVINE__UHOL__X_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_x_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).Y

                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                ' The axis guides and lines below are identical to mode 4, so only the way BOD_B
                ' is found differs.
                N_BOD.X = BOD_A.X + 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD.X = BOD_A.X - 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = BOD_A.Y + 1000
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = BOD_A.Y - 1000
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                N_BOD_POCIATOK.X = BOD_B.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_B.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else

                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim B1_uhol As Form1.B
                    Dim B2_uhol As Form1.B

                    B1_uhol.X = BOD_A.X + N_HODNOTA_DOUBLE
                    B1_uhol.Y = BOD_A.Y
                    B2_uhol.X = BOD_A.X
                    B2_uhol.Y = BOD_A.Y

                    N_UHOL_VEKTORA = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B))

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.KRUZNICA_START_BODOM_A_STREDOM(B1_uhol, B2_uhol, False, False, N_UHOL_VEKTORA)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False

                    End If

                End If

            End If

            ' Mode 6: the stored reference point is the base and BOD_V_ROVINE__UHOL__Y_SIDE gets
            ' the typed y side and angle.
            If Me.FUNKCIA = 6 Then 'UHOL A STRANA Y |REF:y;uh'

                BOD_A.X = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA.X
                BOD_A.Y = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA.Y
                BOD_A.Uhol = 0
                BOD_B.X = Form1.BOD_V_ROVINE__UHOL__Y_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_y_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).X
                BOD_B.Y = Form1.BOD_V_ROVINE__UHOL__Y_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_y_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).Y

                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                N_BOD.X = BOD_A.X + 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD.X = BOD_A.X - 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = BOD_A.Y + 1000
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = BOD_A.Y - 1000
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                N_BOD_POCIATOK.X = BOD_B.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_B.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                ' Same length and angle gates as mode 4 before the arc is built.
                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else

                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim B1_uhol As Form1.B
                    Dim B2_uhol As Form1.B

                    B1_uhol.X = BOD_A.X + N_HODNOTA_DOUBLE
                    B1_uhol.Y = BOD_A.Y
                    B2_uhol.X = BOD_A.X
                    B2_uhol.Y = BOD_A.Y

                    N_UHOL_VEKTORA = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B))

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.KRUZNICA_START_BODOM_A_STREDOM(B1_uhol, B2_uhol, False, False, N_UHOL_VEKTORA)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If

            End If


            ' Mode 7: the new point lies at the typed length and angle from the stored reference
            ' point, with the base angle forced to 0 so that the typed angle is used as it stands.
            If Me.FUNKCIA = 7 Then 'DLZKA A UHOL |REF:d;uh|

                BOD_A.X = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA.X
                BOD_A.Y = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA.Y
                BOD_A.Uhol = 0
                BOD_B.X = Form1.BOD_V_ROVINE(BOD_A, Convert.ToDouble(Me.NumericUpDown_dlzka.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).X
                BOD_B.Y = Form1.BOD_V_ROVINE(BOD_A, Convert.ToDouble(Me.NumericUpDown_dlzka.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).Y

                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                N_BOD.X = BOD_A.X + 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD.X = BOD_A.X - 1000
                N_BOD.Y = BOD_A.Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = BOD_A.Y + 1000
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD.X = BOD_A.X
                N_BOD.Y = BOD_A.Y - 1000
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                N_BOD_POCIATOK.X = BOD_B.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_B.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                ' Same length and angle gates as the other reference-point modes.
                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim B1_uhol As Form1.B
                    Dim B2_uhol As Form1.B

                    B1_uhol.X = BOD_A.X + N_HODNOTA_DOUBLE
                    B1_uhol.Y = BOD_A.Y
                    B2_uhol.X = BOD_A.X
                    B2_uhol.Y = BOD_A.Y

                    N_UHOL_VEKTORA = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B))

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.KRUZNICA_START_BODOM_A_STREDOM(B1_uhol, B2_uhol, False, False, N_UHOL_VEKTORA)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If

            End If


            ' Mode 8: the base and its angle Uhol come from KLIKNUTIA, which ComboBox_nul_bod sets
            ' from the chosen zero point, and the typed x and y are read in that rotated frame.
            ' The angle is kept here, unlike modes 0-7, which force it to 0.
            If Me.FUNKCIA = 8 Then 'Vzdialenost X aj Y od nuloveho bodu|x;y'

                BOD_A.X = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.X
                BOD_A.Y = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.Y
                BOD_A.Uhol = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.Uhol
                Dim N_X_VALUE As Double = Convert.ToDouble(Me.NumericUpDown_x_value.Value)
                Dim N_Y_VALUE As Double = Convert.ToDouble(Me.NumericUpDown_y_value.Value)

                ' A near-zero entry, as tested by DVE_HODNOTY_ROVNOST with 0.0001 and 0.001,
                ' becomes 0.001. With an exact 0 neither the < 0 nor the > 0 branch below would
                ' run, and that leg's endpoint would keep its default value instead of lying on
                ' the axis.
                If Form1.DVE_HODNOTY_ROVNOST(N_X_VALUE, 0.0001, 0.001) = True Then
                    N_X_VALUE = 0.001
                End If
                If Form1.DVE_HODNOTY_ROVNOST(N_Y_VALUE, 0.0001, 0.001) = True Then
                    N_Y_VALUE = 0.001
                End If

                ' The legs start at the base. The x leg runs along Uhol, or Uhol + 180 when x is
                ' negative, and the y leg along Uhol + 90, or Uhol + 270 when y is negative, each
                ' at the absolute typed distance. For example, Uhol = 0 and x = -5 put the x
                ' endpoint 5 units along 180 degrees.
                Dim N_BOD_POCIATOK_X_PRIAMKY As Form1.B = BOD_A
                Dim N_BOD_KONIEC_X_PRIAMKY As New Form1.B

                If N_X_VALUE < 0 Then N_BOD_KONIEC_X_PRIAMKY = Form1.BOD_V_ROVINE(BOD_A, Math.Abs(N_X_VALUE), (BOD_A.Uhol) + 180)
                If N_X_VALUE > 0 Then N_BOD_KONIEC_X_PRIAMKY = Form1.BOD_V_ROVINE(BOD_A, Math.Abs(N_X_VALUE), (BOD_A.Uhol))
                Dim N_BOD_POCIATOK_Y_PRIAMKY As Form1.B = BOD_A
                Dim N_BOD_KONIEC_Y_PRIAMKY As New Form1.B
                If N_Y_VALUE < 0 Then N_BOD_KONIEC_Y_PRIAMKY = Form1.BOD_V_ROVINE(BOD_A, Math.Abs(N_Y_VALUE), BOD_A.Uhol + 270)
                If N_Y_VALUE > 0 Then N_BOD_KONIEC_Y_PRIAMKY = Form1.BOD_V_ROVINE(BOD_A, Math.Abs(N_Y_VALUE), BOD_A.Uhol + 90)

                Dim N_PRIAMKA_X As Form1.USECKA
                Dim N_PRIAMKA_Y As Form1.USECKA
                Dim N_KOLMICA_X As Form1.USECKA
                Dim N_KOLMICA_Y As Form1.USECKA

                ' The new point is priesecnik of the two KOLMICA results built on the legs, called
                ' with the same fixed arguments for both, so it depends on both typed values
                ' together.
                N_PRIAMKA_X = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK_X_PRIAMKY, N_BOD_KONIEC_X_PRIAMKY)
                N_PRIAMKA_Y = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK_Y_PRIAMKY, N_BOD_KONIEC_Y_PRIAMKY)
                N_KOLMICA_X = Form1.KOLMICA(N_PRIAMKA_X, False, True, False, False, False, False, 20, 0, 2)
                N_KOLMICA_Y = Form1.KOLMICA(N_PRIAMKA_Y, False, True, False, False, False, False, 20, 0, 2)

                BOD_B = Form1.priesecnik(N_KOLMICA_X, N_KOLMICA_Y)

                ' KLIKNUTIA is written back with the same base and Uhol it was read from, so
                ' repeated refreshes in modes 8-11 keep the zero point's frame.
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                Dim N_BOD_X_PLUS_AXIS As New Form1.B
                Dim N_BOD_X_MINUS_AXIS As New Form1.B
                Dim N_BOD_Y_PLUS_AXIS As New Form1.B
                Dim N_BOD_Y_MINUS_AXIS As New Form1.B

                ' The axis guides follow the zero point's rotated frame, reaching 1000 units along
                ' Uhol, Uhol + 180, Uhol + 90 and Uhol + 270. Each BOD_V_ROVINE call is made twice
                ' with identical arguments, once per coordinate.
                N_BOD_X_PLUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol).X
                N_BOD_X_PLUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol).Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_X_PLUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD_X_MINUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 180).X
                N_BOD_X_MINUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 180).Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_X_MINUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD_Y_PLUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 90).X
                N_BOD_Y_PLUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 90).Y
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_Y_PLUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD_Y_MINUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 270).X
                N_BOD_Y_MINUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 270).Y
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_Y_MINUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                ' X_LINE starts at the x-leg endpoint and Y_LINE at the y-leg endpoint, both
                ' ending at the new point, so the guides show the rotated x and y distances rather
                ' than global ones.
                N_BOD_POCIATOK = N_BOD_KONIEC_X_PRIAMKY
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_BOD_POCIATOK = N_BOD_KONIEC_Y_PRIAMKY
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK = BOD_A
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    ' The arc starts on the zero point's local +x ray at the new point's distance
                    ' and is centred on the base.
                    Dim BOD_ZACIATOK_LUKU As Form1.B
                    Dim BOD_STREDU_KRUHU As Form1.B
                    BOD_ZACIATOK_LUKU = Form1.BOD_V_ROVINE(BOD_A, N_HODNOTA_DOUBLE, BOD_A.Uhol)
                    BOD_STREDU_KRUHU.X = BOD_A.X
                    BOD_STREDU_KRUHU.Y = BOD_A.Y
                    ' Subtracting Uhol measures the sweep from the zero point's x axis; for
                    ' example, Uhol = 90 and a base-to-new-point direction of 135 give 45. The
                    ' result is not wrapped here, so it falls below zero when the direction is
                    ' smaller than Uhol.
                    N_UHOL_VEKTORA = Form1.uhol_vektora_v_rovine360(Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, BOD_B)) - BOD_A.Uhol

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.KRUZNICA_START_BODOM_A_STREDOM(BOD_ZACIATOK_LUKU, BOD_STREDU_KRUHU, False, False, N_UHOL_VEKTORA)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If

            End If

            ' Mode 9: the base comes from the zero point as in mode 8. BOD_V_ROVINE__UHOL__X_SIDE
            ' receives the full base, Uhol included, and its whole result becomes BOD_B, unlike
            ' modes 1 and 5, which copy only X and Y.
            If Me.FUNKCIA = 9 Then 'UHOL A STRANA X |x;uh'

                BOD_A.X = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.X
                BOD_A.Y = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.Y
                BOD_A.Uhol = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.Uhol

                BOD_B = Form1.BOD_V_ROVINE__UHOL__X_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_x_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value))
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                Dim N_BOD_X_PLUS_AXIS As New Form1.B
                Dim N_BOD_X_MINUS_AXIS As New Form1.B
                Dim N_BOD_Y_PLUS_AXIS As New Form1.B
                Dim N_BOD_Y_MINUS_AXIS As New Form1.B

                ' The rotated axis guides are built exactly as in mode 8.
                N_BOD_X_PLUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol).X
                N_BOD_X_PLUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol).Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_X_PLUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD_X_MINUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 180).X
                N_BOD_X_MINUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 180).Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_X_MINUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD_Y_PLUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 90).X
                N_BOD_Y_PLUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 90).Y
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_Y_PLUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD_Y_MINUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 270).X
                N_BOD_Y_MINUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 270).Y
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_Y_MINUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                ' The guides here are KOLMICA_DO_BODU results from the +x and +y axis segments to
                ' the new point, so they follow the rotated frame without building separate legs
                ' as mode 8 does.
                N_USECKA = Form1.KOLMICA_DO_BODU(N_USECKA_X_PLUS_AXIS, BOD_B)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_USECKA = Form1.KOLMICA_DO_BODU(N_USECKA_Y_PLUS_AXIS, BOD_B)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim BOD_ZACIATOK_LUKU As Form1.B
                    Dim BOD_STREDU_KRUHU As Form1.B

                    ' The arc starts on the local +x ray at the new point's distance and is
                    ' centred on the base, the same as in mode 8.
                    BOD_ZACIATOK_LUKU = Form1.BOD_V_ROVINE(BOD_A, N_HODNOTA_DOUBLE, BOD_A.Uhol)
                    BOD_STREDU_KRUHU.X = BOD_A.X
                    BOD_STREDU_KRUHU.Y = BOD_A.Y

                    ' Only the near-zero check uses the typed angle; the arc itself comes from
                    ' OBLUK__STREDOM__START_BODOM__CIELOVYM_BODOM__SMEROM with centre, start point
                    ' and the new point as its end, so no computed sweep angle is passed.
                    N_UHOL_VEKTORA = Convert.ToDouble(Me.NumericUpDown_uhol.Value)

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.OBLUK__STREDOM__START_BODOM__CIELOVYM_BODOM__SMEROM(BOD_STREDU_KRUHU, BOD_ZACIATOK_LUKU, BOD_B, False)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If
            End If

            ' Mode 10: the y-side counterpart of mode 9, using BOD_V_ROVINE__UHOL__Y_SIDE with the
            ' full base including Uhol, but copying only X and Y into BOD_B.
            If Me.FUNKCIA = 10 Then 'UHOL A STRANA Y |y;uh'

                BOD_A.X = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.X
                BOD_A.Y = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.Y
                BOD_A.Uhol = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.Uhol

                BOD_B.X = Form1.BOD_V_ROVINE__UHOL__Y_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_y_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).X
                BOD_B.Y = Form1.BOD_V_ROVINE__UHOL__Y_SIDE(BOD_A, Convert.ToDouble(Me.NumericUpDown_y_value.Value), Convert.ToDouble(Me.NumericUpDown_uhol.Value)).Y
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                Dim N_BOD_X_PLUS_AXIS As New Form1.B
                Dim N_BOD_X_MINUS_AXIS As New Form1.B
                Dim N_BOD_Y_PLUS_AXIS As New Form1.B
                Dim N_BOD_Y_MINUS_AXIS As New Form1.B

                N_BOD_X_PLUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol).X
                N_BOD_X_PLUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol).Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_X_PLUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD_X_MINUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 180).X
                N_BOD_X_MINUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 180).Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_X_MINUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD_Y_PLUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 90).X
                N_BOD_Y_PLUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 90).Y
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_Y_PLUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD_Y_MINUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 270).X
                N_BOD_Y_MINUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 270).Y
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_Y_MINUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                ' The guide lines, absolute line and arc below are built the same way as in mode
                ' 9.
                N_USECKA = Form1.KOLMICA_DO_BODU(N_USECKA_X_PLUS_AXIS, BOD_B)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_USECKA = Form1.KOLMICA_DO_BODU(N_USECKA_Y_PLUS_AXIS, BOD_B)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim BOD_ZACIATOK_LUKU As Form1.B
                    Dim BOD_STREDU_KRUHU As Form1.B

                    BOD_ZACIATOK_LUKU = Form1.BOD_V_ROVINE(BOD_A, N_HODNOTA_DOUBLE, BOD_A.Uhol)
                    BOD_STREDU_KRUHU.X = BOD_A.X
                    BOD_STREDU_KRUHU.Y = BOD_A.Y

                    ' As in mode 9, a typed angle near zero leaves the arc invalid even when the
                    ' length is fine.
                    N_UHOL_VEKTORA = Convert.ToDouble(Me.NumericUpDown_uhol.Value)

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.OBLUK__STREDOM__START_BODOM__CIELOVYM_BODOM__SMEROM(BOD_STREDU_KRUHU, BOD_ZACIATOK_LUKU, BOD_B, False)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If

            End If

            ' Mode 11: the direction is the base Uhol plus the typed angle. For example, Uhol = 30
            ' and an angle of 60 give a direction of 90, so with length 10 BOD_B lies 10 units
            ' from the base along 90 degrees.
            If Me.FUNKCIA = 11 Then 'DLZKA A UHOL |d;uh'

                BOD_A.X = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.X
                BOD_A.Y = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.Y
                BOD_A.Uhol = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA.Uhol

                BOD_B.X = Form1.BOD_V_ROVINE(BOD_A, Convert.ToDouble(Me.NumericUpDown_dlzka.Value), (BOD_A.Uhol) + Convert.ToDouble(Me.NumericUpDown_uhol.Value)).X
                BOD_B.Y = Form1.BOD_V_ROVINE(BOD_A, Convert.ToDouble(Me.NumericUpDown_dlzka.Value), (BOD_A.Uhol) + Convert.ToDouble(Me.NumericUpDown_uhol.Value)).Y

                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_A
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = BOD_B
                Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True

                Dim N_BOD_X_PLUS_AXIS As New Form1.B
                Dim N_BOD_X_MINUS_AXIS As New Form1.B
                Dim N_BOD_Y_PLUS_AXIS As New Form1.B
                Dim N_BOD_Y_MINUS_AXIS As New Form1.B

                N_BOD_X_PLUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol).X
                N_BOD_X_PLUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol).Y
                N_USECKA_X_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_X_PLUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = N_USECKA_X_PLUS_AXIS

                N_BOD_X_MINUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 180).X
                N_BOD_X_MINUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 180).Y
                N_USECKA_X_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_X_MINUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = N_USECKA_X_MINUS_AXIS

                N_BOD_Y_PLUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 90).X
                N_BOD_Y_PLUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 90).Y
                N_USECKA_Y_PLUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_Y_PLUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = N_USECKA_Y_PLUS_AXIS

                N_BOD_Y_MINUS_AXIS.X = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 270).X
                N_BOD_Y_MINUS_AXIS.Y = Form1.BOD_V_ROVINE(BOD_A, 1000, BOD_A.Uhol + 270).Y
                N_USECKA_Y_MINUS_AXIS = Form1.PRIAMKA_Z_DVOCH_BODOV(BOD_A, N_BOD_Y_MINUS_AXIS)
                Form1.FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = N_USECKA_Y_MINUS_AXIS

                ' The guides, absolute line and arc follow mode 9, so the arc runs from the local
                ' +x ray to the new point.
                N_USECKA = Form1.KOLMICA_DO_BODU(N_USECKA_X_PLUS_AXIS, BOD_B)
                Form1.FORMULAR_DEFINICA_BODU_X_LINE = N_USECKA

                N_USECKA = Form1.KOLMICA_DO_BODU(N_USECKA_Y_PLUS_AXIS, BOD_B)
                Form1.FORMULAR_DEFINICA_BODU_Y_LINE = N_USECKA

                N_BOD_POCIATOK.X = BOD_A.X
                N_BOD_POCIATOK.Y = BOD_A.Y
                N_BOD_CIEL.X = BOD_B.X
                N_BOD_CIEL.Y = BOD_B.Y
                N_USECKA_ABS = Form1.PRIAMKA_Z_DVOCH_BODOV(N_BOD_POCIATOK, N_BOD_CIEL)
                Form1.FORMULAR_DEFINICA_BODU_ABS_LINE = N_USECKA_ABS

                N_HODNOTA_DOUBLE = Form1.DLZKA_USECKY(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)

                If Form1.DVE_HODNOTY_ROVNOST(N_HODNOTA_DOUBLE, 0.001, 0.001) = True Then
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                Else
                    Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = True
                    Dim BOD_ZACIATOK_LUKU As Form1.B
                    Dim BOD_STREDU_KRUHU As Form1.B

                    BOD_ZACIATOK_LUKU = Form1.BOD_V_ROVINE(BOD_A, N_HODNOTA_DOUBLE, BOD_A.Uhol)
                    BOD_STREDU_KRUHU.X = BOD_A.X
                    BOD_STREDU_KRUHU.Y = BOD_A.Y

                    ' The typed angle is relative to Uhol here, so the near-zero test rejects a
                    ' new point lying on the zero point's own x axis.
                    N_UHOL_VEKTORA = Convert.ToDouble(Me.NumericUpDown_uhol.Value)

                    If Form1.LEGITIMITA_DOUBLE(N_HODNOTA_DOUBLE) = True Then
                        If Form1.DVE_HODNOTY_ROVNOST(N_UHOL_VEKTORA, 0.001, 0.001) = True Then
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                        Else
                            Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA = Form1.OBLUK__STREDOM__START_BODOM__CIELOVYM_BODOM__SMEROM(BOD_STREDU_KRUHU, BOD_ZACIATOK_LUKU, BOD_B, False)
                        End If
                    Else
                        Form1.FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
                    End If

                End If


            End If


        End If


        'NACITANIE NOVYCH SYSTEMOVYCH BODOV DO ZOZNAMU
        ReDim Preserve Form1.ZNACKA_BODU(0 To 0)
        ' Just above, the list was cut back to its single element 0, so markers from an earlier
        ' preview are dropped. Each call then appends at most two, the base marker and then the
        ' new-point marker, leaving a length of 1, 2 or 3. This runs even when no geometry was
        ' computed, using whatever the flags and shared fields hold.
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True Then
            ReDim Preserve Form1.ZNACKA_BODU(0 To Form1.ZNACKA_BODU.Length - 1 + 1)
            ' The marker carries the base point, the reference-point caption text from Form1 and a
            ' radius of 150.
            Form1.ZNACKA_BODU(Form1.ZNACKA_BODU.Length - 1).BOD = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA
            Form1.ZNACKA_BODU(Form1.ZNACKA_BODU.Length - 1).KOMENTAR = Form1.PREKLAD_DEFINICIA_BODU_PARAMETRAMI_GRAFIKA_TEXT_NAZOV_REF_BODU
            Form1.ZNACKA_BODU(Form1.ZNACKA_BODU.Length - 1).RADIUS = 150
            Dim N_UHOL As Double
            ' The base marker's angle is the ABS_LINE direction plus 180, so it points opposite to
            ' the new-point marker. For example, a direction of 30 gives 210, and a direction that
            ' fails LEGITIMITA_DOUBLE becomes 0 first, giving 180.
            N_UHOL = Form1.uhol_vektora_v_rovine360(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)
            ' The Then branch is empty, so a legitimate angle passes through unchanged and only an
            ' illegitimate one is replaced by 0.
            If (Form1.LEGITIMITA_DOUBLE(N_UHOL) = True) Then
            Else
                N_UHOL = 0
            End If
            Form1.ZNACKA_BODU(Form1.ZNACKA_BODU.Length - 1).UHOL = N_UHOL + 180
        End If
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = True Then
            ReDim Preserve Form1.ZNACKA_BODU(0 To Form1.ZNACKA_BODU.Length - 1 + 1)
            ' The new-point marker uses the new-point caption and the same radius of 150 as the
            ' base marker.
            Form1.ZNACKA_BODU(Form1.ZNACKA_BODU.Length - 1).BOD = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD
            Form1.ZNACKA_BODU(Form1.ZNACKA_BODU.Length - 1).KOMENTAR = Form1.PREKLAD_DEFINICIA_BODU_PARAMETRAMI_GRAFIKA_TEXT_NAZOV_NOVY_BOD
            Form1.ZNACKA_BODU(Form1.ZNACKA_BODU.Length - 1).RADIUS = 150
            Dim N_UHOL As Double
            ' The new-point marker takes the ABS_LINE direction as it is, 30 in the example above,
            ' or 0 when the direction fails LEGITIMITA_DOUBLE.
            N_UHOL = Form1.uhol_vektora_v_rovine360(Form1.FORMULAR_DEFINICA_BODU_ABS_LINE)
            If (Form1.LEGITIMITA_DOUBLE(N_UHOL) = True) Then
            Else
                N_UHOL = 0
            End If
            Form1.ZNACKA_BODU(Form1.ZNACKA_BODU.Length - 1).UHOL = N_UHOL
        End If

        ' Called at the end of every refresh, including when no mode branch ran.
        Form1.KRESLIC()


    End Sub

    ''' <summary>
    ''' Looks the zero point up by the combo item's text with NULOVY_BOD_PODLA_NAZVU over
    ''' Form1.NULOVY_BOD, so the item text has to match a zero point's name. The base takes the zero
    ''' point's POCIATOK, and its Uhol is the direction from POCIATOK to SMER; modes 8-11 read both
    ''' back from KLIKNUTIA.
    ''' </summary>
    Private Sub ComboBox_nul_bod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_nul_bod.SelectedIndexChanged

        NP_INDEX = Me.ComboBox_nul_bod.SelectedIndex

        Dim BOD_NOVY As Form1.B
        Dim NP As Form1.POCIATOK_FREZOVANIA
        NP = Form1.NULOVY_BOD_PODLA_NAZVU(CStr(Me.ComboBox_nul_bod.Items(NP_INDEX)), Form1.NULOVY_BOD)
        ' A fixed caption for the base point, unlike the localized captions used for the markers
        ' and for the point added on OK.
        BOD_NOVY.Popis = "Východzý bod"
        BOD_NOVY.X = NP.POCIATOK.X
        BOD_NOVY.Y = NP.POCIATOK.Y
        BOD_NOVY.Uhol = Form1.uhol_vektora_v_rovine360(NP.POCIATOK, NP.SMER)
        Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = BOD_NOVY
        ' The flag is set so that the marker rebuild shows the zero point as the base even before
        ' a mode from 8-11 recomputes it.
        Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True
        ' Same guard as the other handlers: nothing is recomputed until Form1 has set the
        ' data-filled flag.
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE = True Then AKTUALIZUJ_NAHLAD_BOD()

    End Sub

    ''' <summary>
    ''' Each of the four numeric fields triggers a full recompute of the preview on any value
    ''' change, but only after Form1 has set FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE.
    ''' </summary>
    Private Sub NumericUpDown_dlzka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_dlzka.ValueChanged
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE = True Then AKTUALIZUJ_NAHLAD_BOD()
    End Sub

    ''' <summary>
    ''' Angle changes recompute the preview with the same guard as the length field.
    ''' </summary>
    Private Sub NumericUpDown_uhol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol.ValueChanged
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE = True Then AKTUALIZUJ_NAHLAD_BOD()
    End Sub

    ''' <summary>
    ''' x changes recompute the preview with the same guard.
    ''' </summary>
    Private Sub NumericUpDown_x_value_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_x_value.ValueChanged
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE = True Then AKTUALIZUJ_NAHLAD_BOD()
    End Sub

    ''' <summary>
    ''' y changes recompute the preview with the same guard.
    ''' </summary>
    Private Sub NumericUpDown_y_value_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_y_value.ValueChanged
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE = True Then AKTUALIZUJ_NAHLAD_BOD()
    End Sub

    ''' <summary>
    ''' Bound to Button_zrusit despite its name. Closing goes through the FormClosed handler below,
    ''' so cancelling also clears Form1's instructions.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every way the dialog closes, OK included, so Form1.ZRUS_VSETKY_INSTRUKCIE is called
    ''' both after a point has been added and after a cancel.
    ''' </summary>
    Private Sub Form_coordinate_point_dialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

    ''' <summary>
    ''' Turns the button red and passes the next point pick to Form1 through
    ''' FORMULAR_DEFINICA_BODU_DEFINICIA_POCIATKU and the input string below. Nothing in this class
    ''' resets the colour.
    ''' </summary>
    Private Sub Button_definuj_bod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_definuj_bod.Click

        'Hlavne kliknutie do okna a definovanie referencneho bodu
        Button_definuj_bod.BackColor = Drawing.Color.Red
        Form1.FORMULAR_DEFINICA_BODU_DEFINICIA_POCIATKU = True
        Form1.DEFINICIA_BODU_KLIKOM_RETAZEC_VSTUPU = "REDEFINE_REFERENE_POIN_ON_MANUAL_DEFINE"

    End Sub

    ''' <summary>
    ''' Adds the previewed point as a real point and closes the dialog.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        ' When FORMULAR_DEFINICA_BODU_KLAVESNICOU is not True the click does nothing and the
        ' dialog stays open.
        If Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU = True Then
            Dim BOD() As Form1.B
            ' A single-element array is built because the Form1 routine takes an array of points.
            ' Popis gets the new-point caption and FARBA is set to black on that element before it
            ' is passed on.
            ReDim BOD(0)
            BOD(0) = Form1.FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD
            BOD(0).Popis = Form1.PREKLAD_DEFINICIA_BODU_PARAMETRAMI_GRAFIKA_TEXT_NAZOV_NOVY_BOD
            BOD(0).FARBA = Drawing.Color.Black
            Form1.PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(BOD)
            ' Closing here fires FormClosed, so Form1's instructions are cleared right after the
            ' point is added.
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Each numeric field sends its key presses through the same Form1 keypress routine for numeric
    ''' up-down fields.
    ''' </summary>
    Private Sub NumericUpDown_dlzka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_dlzka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_uhol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_x_value_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_x_value.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_y_value_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_y_value.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
End Class
