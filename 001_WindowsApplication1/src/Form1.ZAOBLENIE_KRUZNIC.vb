' Computes fillets, circles of radius R that touch two circular arcs (KRUH_KRUH_ZAOBLENIE) or an
' arc and a line segment (KRUH_PRIAMKA_ZAOBLENIE), and works out where each input is to be cut at
' the fillet. The three Boolean flags choose one of eight placements: inside or outside each
' input, and which of two mirror-image solutions. Each call returns its result and also writes it
' into table slot 2·first flag + 4·second flag + MIRORED, so a caller that wants all eight
' placements makes eight calls. Both methods build the fillet twice, first with R to place the
' fillet and its touch points, then with R / 2 to get a second touch point that selects the piece
' of each input to cut away. For two arcs the fillet centre comes from a triangle whose sides are
' the centre distance and each radius plus or minus R; for an arc and a line it comes from
' crossing an offset circle with an offset line, and validity flags record when either
' construction fails.
Imports System.Management
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the fillet of radius R between K1 and K2, with its touch points and validity flags,
    ''' and fills the matching slot of ZAOBLENIE_KRUH_KRUH_VYSLEDOK. IN_K1 and IN_K2 choose internal
    ''' contact, where the fillet centre is that circle's Polomer − R from its centre, instead of
    ''' external contact at Polomer + R. MIRORED puts the fillet on the other side of the line
    ''' joining the two centres. R must be positive and, for an internal contact, smaller than that
    ''' circle's radius, or the triangle below gets a side of zero or less.
    ''' </summary>
    Function KRUH_KRUH_ZAOBLENIE(K1 As KRUH, K2 As KRUH, R As Double, IN_K1 As Boolean, IN_K2 As Boolean, ByVal MIRORED As Boolean) As KRUH_KRUH_ZAOBLENIE_VYSLEDOK
        ' VYSLEDOK is a structure that is filled field by field without New, so it starts zeroed.
        ' The lines below give each circle a placeholder and each flag False; the one block that
        ' runs then overwrites what it computes.
        Dim VYSLEDOK As KRUH_KRUH_ZAOBLENIE_VYSLEDOK
        Dim bod_k1 As B
        Dim bod_k2 As B
        VYSLEDOK.BOD_NA_OBLUKU1 = False
        VYSLEDOK.BOD_NA_OBLUKU2 = False
        VYSLEDOK.FUNKCIA_LEGITIMNA = False
        VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False
        bod_k1.Popis = "B_NA_K1"
        ' Until a block overwrites them, the placeholder touch points carry only their
        ' descriptions, and their coordinates are zero.
        VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_k1
        bod_k2.Popis = "B_NA_K2"
        VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_k2
        VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "VYSLEDONA K"
        VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "VYSLEDNE_K"
        ' The placeholder fillet has centre (0, 0), radius 50 and a full 360-degree span. Every
        ' block replaces its centre and radius, so these values survive only in fields that no
        ' block writes.
        VYSLEDOK.VYSLEDNA_KRUZNICA.X = 0
        VYSLEDOK.VYSLEDNA_KRUZNICA.Y = 0
        VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = 50
        VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
        VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = 360
        VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
        VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
        VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2
        VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.nazov = "VYSLEDNA_KRUZNICA_ZMENSENA"
        VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.X = 0
        VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Y = 0
        VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Polomer = 50
        VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.START_UHOL = 0
        VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.rozstupovy_uhol = 360
        ' Only the descriptions of the half-radius points are set on VYSLEDOK. Their coordinates
        ' are written to the table slot alone, so a caller that needs them must read the slot.
        VYSLEDOK.BOD_ZAOBLNIA_NA_K1_ZMENSENY_R.Popis = "BOD_ZAOBLNIA_NA_K1_ZMENSENY_R"
        VYSLEDOK.BOD_ZAOBLNIA_NA_K2_ZMENSENY_R.Popis = "BOD_ZAOBLNIA_NA_K2_ZMENSENY_R"
        VYSLEDOK.BOD_MALY_NA_K1 = False
        VYSLEDOK.BOD_MALY_NA_K2 = False
        ' In the returned value, VYSLEDNA_K1 and VYSLEDNA_K2 keep these placeholders. The trimmed
        ' arcs from OREZ_KRUZNICU and the cut-validity flags go only into the table slot.
        VYSLEDOK.VYSLEDNA_K1.nazov = "UPRAVENA_K1"
        VYSLEDOK.VYSLEDNA_K1.X = 0
        VYSLEDOK.VYSLEDNA_K1.Y = 0
        VYSLEDOK.VYSLEDNA_K1.Polomer = 50
        VYSLEDOK.VYSLEDNA_K1.START_UHOL = 0
        VYSLEDOK.VYSLEDNA_K1.rozstupovy_uhol = 360
        VYSLEDOK.VYSLEDNA_K2.nazov = "UPRAVENA_K2"
        VYSLEDOK.VYSLEDNA_K2.X = 0
        VYSLEDOK.VYSLEDNA_K2.Y = 0
        VYSLEDOK.VYSLEDNA_K2.Polomer = 50
        VYSLEDOK.VYSLEDNA_K2.START_UHOL = 0
        VYSLEDOK.VYSLEDNA_K2.rozstupovy_uhol = 360

        ' Both contacts are external and the fillet lies on the side reached by turning + gama at
        ' K1, so this block fills slot 0. The eight If blocks test each combination of IN_K1,
        ' IN_K2 and MIRORED exactly once. One block, and only one, runs per call, and its slot
        ' number is 2·IN_K1 + 4·IN_K2 + MIRORED.
        If Not (IN_K1) And Not (IN_K2) And Not (MIRORED) Then

            ' Each If block is its own scope, so the locals are declared again in every block. The
            ' blocks share no state except VYSLEDOK, the input circles and the result table.
            Dim alfa As Double
            Dim beta As Double
            Dim gama As Double
            Dim a As Double
            Dim b As Double
            Dim c As Double
            Dim k1_zvacseny As Double
            Dim k2_zvacseny As Double
            Dim text As String
            Dim dlzka_stredov As Double
            Dim uhol_k1_stred As Double
            Dim uhol_k2_stred As Double

            Dim k1_stred_zaoblenia As USECKA
            Dim k2_stred_zaoblenia As USECKA
            Dim kolmica1_k1_vyslednej_zaoblovacej_kruznice As USECKA
            Dim kolmica1_k2_vyslednej_zaoblovacej_kruznice As USECKA

            Dim r_zmensene As Double

            'ROZDELENIE NA CASTI PODLA TYPU ZAOBLENIA

            'ZAOBLENIE OUT OUT
            dlzka_stredov = DLZKA_USECKY(K1.X, K1.Y, K2.X, K2.Y)
            ' For external contact the fillet touches K1 from outside, so its centre must lie
            ' K1.Polomer + R from K1's centre. That distance is side a of the triangle solved
            ' below.
            k1_zvacseny = K1.Polomer + R

            ' Likewise, side c is K2.Polomer + R, the distance the fillet centre must keep from
            ' K2's centre.
            k2_zvacseny = K2.Polomer + R

            ' Side b is the distance between the centres. The half-radius pass reuses it
            ' unchanged, together with the two base directions. With concentric inputs b is 0, and
            ' no triangle is left to solve.
            b = dlzka_stredov

            'najprv kruh zvacsim o polomer zaobolenia ( k1_zvacseny = K1.Polomer + R,  k2_zvacseny = K2.Polomer + R )
            a = k1_zvacseny
            ' A triangle exists only when each side is shorter than the other two together. For
            ' external contact this means b < K1.Polomer + K2.Polomer + 2R, that is R > (b −
            ' K1.Polomer − K2.Polomer) / 2, and also |a − c| < b. Example: for centres 30 apart
            ' and radii 10, R must be more than 5; R = 5 gives a flat triangle with zero angles.
            c = k2_zvacseny

            ' gama must be the angle at K1's centre between sides a and b, and alfa the angle at
            ' K2's centre between c and b; otherwise the rays below would not meet a from K1 and c
            ' from K2. Example: K1 at (0,0), K2 at (30,0), both radius 10, R = 10 gives a = 20, b
            ' = 30, c = 20. Then cos = (400 + 900 − 400) / 1200 = 0.75, so the angle at K1 is
            ' about 41.4 degrees, the same at K2 by symmetry, and about 97.2 degrees at the fillet
            ' centre.
            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA

            text = "strana a = " & a & System.Environment.NewLine &
                   "strana b = " & b & System.Environment.NewLine &
                   "strana c = " & c & System.Environment.NewLine & System.Environment.NewLine &
                   "uhol alfa = " & alfa & System.Environment.NewLine &
                   "uhol beta = " & beta & System.Environment.NewLine &
                   "uhol gama = " & gama & System.Environment.NewLine


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky

            uhol_k1_stred = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
            ' uhol_k2_stred points from K2 back toward K1, so the two base directions face each
            ' other. Turning + gama at K1 and − alfa at K2 swings both rays to the same side of
            ' the centre line. The mirrored blocks reverse both signs.
            uhol_k2_stred = uhol_vektora_v_rovine360(K2.X, K2.Y, K1.X, K1.Y)

            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            ' The ray from K1's centre, length a at base + gama, ends at the fillet centre. In the
            ' 30-apart example it ends at 20·(0.75, 0.661) ≈ (15, 13.2).
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            ' The ray from K2's centre, length c at base − alfa, ends at the same point when the
            ' signs match. In the example that is (30 − 15, 13.2) = (15, 13.2), 20 from both
            ' centres.
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "vysledna_kruznica_zaoblenia"
            ' The centre is the crossing that priesecnik returns for the two rays, not the end of
            ' either ray. A sign mismatch between the two turns therefore shows up as a wrong or
            ' non-finite centre. priesecnik is evaluated once for X and again for Y, with the same
            ' arguments.
            VYSLEDOK.VYSLEDNA_KRUZNICA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            ' At this stage the fillet is a full circle of radius R. It goes into the table slot
            ' before the perpendicular construction and is replaced later by the R_MEDZI_USECKAMI
            ' result.
            VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = R
            VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            ' Width 1 marks this construction circle; the final fillet set later gets width 2.
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA.TREEVIEW = False


            Dim bod_na_k1 As B
            Dim bod_na_k2 As B
            bod_na_k1.Popis = "dotykovy_bod_na_k1"
            ' The tangent point lies on the ray from K1's centre to the fillet centre, at distance
            ' K1.Polomer. In the example it is ≈ (7.5, 6.6), exactly R = 10 from the fillet
            ' centre. It must use the same angle as k1_stred_zaoblenia above.
            bod_na_k1.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            bod_na_k1.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1

            ' In the 30-apart example the K2 touch point is (30 − 7.5, 6.6) = (22.5, 6.6), 10 from
            ' the fillet centre (15, 13.2).
            bod_na_k2.Popis = "dotykovy_bod_na_k2"
            ' This uses the same angle as k2_stred_zaoblenia, so the point lies on the ray from K2's centre to
            ' the fillet centre, at distance K2.Polomer.
            bod_na_k2.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            bod_na_k2.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2


            'NA HISTORY NA ROVINE
            'ak je hodnota True tak bod lezi na obluke nie na zabratom kruhovom obvode
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2
            ' A touch point can lie on K1's full circle but outside the span the arc covers, which
            ' would leave the fillet meeting K1 where no arc is drawn. The result is written to
            ' both VYSLEDOK and the slot and is only reported; it does not enter
            ' FUNKCIA_LEGITIMNA.
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1, K1) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_NA_OBLUKU1 = True
                VYSLEDOK.BOD_NA_OBLUKU1 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_NA_OBLUKU1 = False
                VYSLEDOK.BOD_NA_OBLUKU1 = False
            End If
            ' This test uses the full-R touch point. The BOD_MALY tests further down apply the
            ' same arc test to the half-radius points.
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2, K2) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_NA_OBLUKU2 = True
                VYSLEDOK.BOD_NA_OBLUKU2 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_NA_OBLUKU2 = False
                VYSLEDOK.BOD_NA_OBLUKU2 = False
            End If

            ' Zero angles mean a flat triangle, where both rays run along the centre line and have
            ' no single crossing; in the 30-apart example that happens at R = 5. An angle of NaN
            ' compares unequal to 0 and passes this test, so a NaN angle is caught only if it
            ' makes the centre non-finite in the next test.
            If alfa = 0 Or beta = 0 Or gama = 0 Then
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
            Else
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
            End If

            Dim VYSLEDNA_KRUZNICA_EXISTUJE As Boolean
            ' This tests the centre from the full-R triangle. The circle is replaced by R_MEDZI_USECKAMI below and
            ' the replacement is not tested again.
            If Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Then
                VYSLEDNA_KRUZNICA_EXISTUJE = False
            Else
                VYSLEDNA_KRUZNICA_EXISTUJE = True
            End If

            If VYSLEDNA_KRUZNICA_EXISTUJE Then
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_KRUZNICA_LEGITIMITA = True
            Else
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_KRUZNICA_LEGITIMITA = False
            End If

            ' FUNKCIA_LEGITIMNA is True only when the full-R centre is finite and no triangle
            ' angle is 0. The slot flags tested here were just set from the same values as
            ' VYSLEDOK's, so the four-way Or comes down to those two conditions. Touch points off
            ' the arcs do not affect it.
            If VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False Or VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_KRUZNICA_LEGITIMITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Then
                VYSLEDOK.FUNKCIA_LEGITIMNA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).FUNKCIA_LEGITIMNA = False
            Else
                VYSLEDOK.FUNKCIA_LEGITIMNA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).FUNKCIA_LEGITIMNA = True
            End If

            ' The half-radius pass repeats the triangle with R / 2 and reuses the centre distance
            ' and both base directions. Example: K1 at (0,0), K2 at (25,0), radii 10, R = 10. The
            ' full pass gives cos = 0.625, an angle of about 51.3 degrees at K1. The half pass has
            ' sides 15, 25, 15, cos ≈ 0.833, about 33.6 degrees, so its touch point lies nearer
            ' the centre line than the full one.
            r_zmensene = R / 2
            ' Here the sides grow by only R / 2, so the half triangle can be flat or impossible
            ' when the full one is valid. With the 30-apart example and R = 10, R / 2 = 5 gives
            ' sides 15, 30 and 15, a flat triangle with an angle of 0 at K1. No flag in this block
            ' records that case.
            k1_zvacseny = K1.Polomer + r_zmensene

            k2_zvacseny = K2.Polomer + r_zmensene

            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky
            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.nazov = "vysledna_kruznica_zaoblenia"
            ' The half-radius centre goes only into VYSLEDNA_KRUZNICA_ZMENSENA; the full-R centre
            ' and touch points stay as computed above. In the 25-apart example it is about
            ' 15·(0.833, 0.553) ≈ (12.5, 8.3), 15 from both centres.
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Polomer = r_zmensene
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.TREEVIEW = False


            Dim bod_na_k1_r As B
            Dim bod_na_k2_r As B
            bod_na_k1_r.Popis = "dotykovy_bod_na_k1"
            ' This is the same formula as bod_na_k1, but with the half-radius gama. It gives a point on
            ' K1 near the fillet that does not coincide with the full tangent point or with K1's
            ' end points. It is used in the BOD_MALY tests and as the separate point passed to
            ' OREZ_KRUZNICU.
            bod_na_k1_r.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            bod_na_k1_r.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R = bod_na_k1_r

            bod_na_k2_r.Popis = "dotykovy_bod_na_k2"
            ' The K2 counterpart uses the half-radius alfa from K2's base direction. In the
            ' 25-apart example the point is about (25 − 8.33, 5.53) = (16.67, 5.53).
            bod_na_k2_r.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            bod_na_k2_r.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R = bod_na_k2_r

            ' SPOJENIE BODOV DOTYKOV S ICH PRISLUSNE MI KRUZNICOU CIRCZ DVE KOLMICE PRIECHOD TYMTO BODOM ( PRIESECNIK DVOCH KOLMIC )
            'PRIESECNIK KOLMIC VYSTYCNYCH NA KRUZNICAH ( IVESTOR PRIAMKY )

            'KOLMICA NA SPOJNICU STREDU K1 S BODOM DOTYKU NA OBLUKE K1
            Dim k1_stred_dotyk As USECKA
            ' The end of this radius is read back from the table slot, so the assignment of bod_na_k1 to it
            ' must happen before this point.
            k1_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k1_stred_dotyk.X1 = K1.X
            k1_stred_dotyk.Y1 = K1.Y
            k1_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            k1_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            kolmica1_k1_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K1_DOTYK"
            ' KOLMICA receives the radius segment from K1's centre to the full-R touch point; the
            ' Slovak comment above names the result as the perpendicular to that segment. The
            ' trailing arguments are the same constants in every KOLMICA call in this method.
            kolmica1_k1_vyslednej_zaoblovacej_kruznice = KOLMICA(k1_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'KOLMICA NA SPOJNICU MEDZI STREDOM K2 a BODOM DOTYKU NA KRRUZNICI K2
            Dim k2_stred_dotyk As USECKA
            k2_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k2_stred_dotyk.X1 = K2.X
            k2_stred_dotyk.Y1 = K2.Y
            k2_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            k2_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            kolmica1_k2_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K2_DOTYK"
            kolmica1_k2_vyslednej_zaoblovacej_kruznice = KOLMICA(k2_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'priesecnik tychto kolmic je stred vysledne zaoblenia

            Dim vypocitany_stred_zaoblenej_kruznice As B = priesecnik(kolmica1_k1_vyslednej_zaoblovacej_kruznice, kolmica1_k2_vyslednej_zaoblovacej_kruznice)
            Dim zaoblovacia_priamka_k1 As USECKA
            Dim zaoblovacia_priamka_k2 As USECKA

            zaoblovacia_priamka_k1.Nazov = "ZAOBLOVACIA_PRIAMKA_K1"
            zaoblovacia_priamka_k1.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k1.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k1.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            zaoblovacia_priamka_k1.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            zaoblovacia_priamka_k2.Nazov = "ZAOBLOVACIA_PRIAMKA_K2"
            zaoblovacia_priamka_k2.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k2.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k2.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            zaoblovacia_priamka_k2.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            ' The stored fillet becomes the C member that R_MEDZI_USECKAMI returns for these two
            ' segments and R. The three lines after it reset the line style to red, solid, width
            ' 2, whatever that call put there.
            VYSLEDOK.VYSLEDNA_KRUZNICA = R_MEDZI_USECKAMI(zaoblovacia_priamka_k1, zaoblovacia_priamka_k2, R).C
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2

            ' ROZHODNUE DRUH NA KTOROM K1, K2 JE BOD DOTYKU
            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) = True Then
                VYSLEDOK.BOD_MALY_NA_K1 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K1 = False
            End If

            ' The slot gets the same value, so code that reads only the table sees it.
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_MALY_NA_K1 = VYSLEDOK.BOD_MALY_NA_K1

            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) = True Then
                VYSLEDOK.BOD_MALY_NA_K2 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K2 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_MALY_NA_K2 = VYSLEDOK.BOD_MALY_NA_K2


            Dim bod_na_k1_r_zmensene As B
            bod_na_k1_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R

            Dim bodyNaOrezanie_k1(2) As B
            ' The three cut points are K1's start point, its end point and the full-R touch point;
            ' the half-radius point, passed separately, selects a piece. Example (25-apart case,
            ' taking K1 as an arc from 0 to 180 degrees measured like the touch-point angles): the
            ' cuts fall at 0, 51.3 and 180 degrees. The half point at 33.6 degrees lies in the
            ' piece from 0 to 51.3.
            bodyNaOrezanie_k1(0) = PARAMETER_C_START_P(K1)
            bodyNaOrezanie_k1(1) = PARAMETER_C_END_P(K1)
            bodyNaOrezanie_k1(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K1

            Dim oblukyK1() As KRUH

            ' What OREZ_KRUZNICU returns is decided inside it; this block uses only the array's
            ' length and its first element.
            oblukyK1 = OREZ_KRUZNICU(K1, bodyNaOrezanie_k1, bod_na_k1_r_zmensene)

            Dim bod_na_k2_r_zmensene As B
            bod_na_k2_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R

            Dim bodyNaOrezanie_k2(2) As B
            bodyNaOrezanie_k2(0) = PARAMETER_C_START_P(K2)
            bodyNaOrezanie_k2(1) = PARAMETER_C_END_P(K2)
            bodyNaOrezanie_k2(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYLSEDOK_BOD_ZAOBLENIA_NA_K2

            Dim oblukyK2() As KRUH

            oblukyK2 = OREZ_KRUZNICU(K2, bodyNaOrezanie_k2, bod_na_k2_r_zmensene)

            ' The cut on K1 is valid only when K1 is not a full circle (span 360) and the
            ' half-radius point lies on K1's arc. In that case it stays valid only if
            ' OREZ_KRUZNICU returned one arc, because Length − 1 > 0 means two or more. The flag
            ' is written only to the slot, not to VYSLEDOK.
            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) Or K1.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_K1_LEGITIMITA_STRIHU = True
                If oblukyK1.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
                End If
            End If

            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) Or K2.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_K2_LEGITIMITA_STRIHU = True
                If oblukyK2.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
                End If
            End If

            ' Only the first arc is kept. An empty array from OREZ_KRUZNICU leaves the flag set
            ' True and throws IndexOutOfRangeException here.
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_K1 = oblukyK1(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_K2 = oblukyK2(0)
            ' This final circle replaces the one stored from the full-R triangle. VYSLEDNA_KRUZNICA_ZMENSENA keeps
            ' the centre taken from the half-radius triangle.
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(0).VYSLEDNA_KRUZNICA_ZMENSENA = VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA

        End If

        ' Both contacts are external and the placement is mirrored, so this block fills slot 1. It
        ' is slot 0's block with the turn signs reversed, so the fillet centre is slot 0's
        ' reflected across the centre line: (15, −13.2) in the 30-apart example.
        If Not (IN_K1) And Not (IN_K2) And (MIRORED) Then

            Dim alfa As Double
            Dim beta As Double
            Dim gama As Double
            Dim a As Double
            Dim b As Double
            Dim c As Double
            Dim k1_zvacseny As Double
            Dim k2_zvacseny As Double
            Dim text As String
            Dim dlzka_stredov As Double
            Dim uhol_k1_stred As Double
            Dim uhol_k2_stred As Double

            Dim k1_stred_zaoblenia As USECKA
            Dim k2_stred_zaoblenia As USECKA
            Dim kolmica1_k1_vyslednej_zaoblovacej_kruznice As USECKA
            Dim kolmica1_k2_vyslednej_zaoblovacej_kruznice As USECKA

            'ROZDELENIE NA CASTI PODLA TYPU ZAOBLENIA

            'ZAOBLENIE OUT OUT
            dlzka_stredov = DLZKA_USECKY(K1.X, K1.Y, K2.X, K2.Y)
            ' The sides are the same as in slot 0 and only the turning direction differs. Slots 0
            ' and 1 therefore pass or fail the angle test together.
            k1_zvacseny = K1.Polomer + R

            k2_zvacseny = K2.Polomer + R

            b = dlzka_stredov

            'najprv kruh zvacsim o polomer zaobolenia ( k1_zvacseny = K1.Polomer + R,  k2_zvacseny = K2.Polomer + R )
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA

            text = "strana a = " & a & System.Environment.NewLine &
                   "strana b = " & b & System.Environment.NewLine &
                   "strana c = " & c & System.Environment.NewLine & System.Environment.NewLine &
                   "uhol alfa = " & alfa & System.Environment.NewLine &
                   "uhol beta = " & beta & System.Environment.NewLine &
                   "uhol gama = " & gama & System.Environment.NewLine


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky

            uhol_k1_stred = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
            uhol_k2_stred = uhol_vektora_v_rovine360(K2.X, K2.Y, K1.X, K1.Y)

            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            ' The turns are − gama at K1 and + alfa at K2, the reverse of slot 0, so both rays
            ' swing to the other side of the centre line and still meet.
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "vysledna_kruznica_zaoblenia"
            VYSLEDOK.VYSLEDNA_KRUZNICA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = R
            VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA.TREEVIEW = False

            Dim bod_na_k1 As B
            Dim bod_na_k2 As B
            bod_na_k1.Popis = "dotykovy_bod_na_k1"
            ' This must use the same angle as k1_stred_zaoblenia, so that the tangent point lies on the ray to
            ' the fillet centre.
            bod_na_k1.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            bod_na_k1.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1

            bod_na_k2.Popis = "dotykovy_bod_na_k2"
            ' The K2 touch point is reflected too: (22.5, −6.6) in the 30-apart example.
            bod_na_k2.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            bod_na_k2.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2

            'NA HISTORY NA ROVINE
            'ak je hodnota True tak bod lezi na obluke nie na zabratom kruhovom obvode
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2
            ' The arc test can give a different answer from slot 0, because an arc's span need not
            ' be symmetric about the centre line. A reflected touch point may fall on the arc
            ' where the unreflected one does not, or the reverse.
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1, K1) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_NA_OBLUKU1 = True
                VYSLEDOK.BOD_NA_OBLUKU1 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_NA_OBLUKU1 = False
                VYSLEDOK.BOD_NA_OBLUKU1 = False
            End If
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2, K2) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_NA_OBLUKU2 = True
                VYSLEDOK.BOD_NA_OBLUKU2 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_NA_OBLUKU2 = False
                VYSLEDOK.BOD_NA_OBLUKU2 = False
            End If

            If alfa = 0 Or beta = 0 Or gama = 0 Then
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
            Else
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
            End If

            Dim VYSLEDNA_KRUZNICA_EXISTUJE As Boolean
            If Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Then
                VYSLEDNA_KRUZNICA_EXISTUJE = False
            Else
                VYSLEDNA_KRUZNICA_EXISTUJE = True
            End If

            If VYSLEDNA_KRUZNICA_EXISTUJE Then
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_KRUZNICA_LEGITIMITA = True
            Else
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_KRUZNICA_LEGITIMITA = False
            End If

            If VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False Or VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_KRUZNICA_LEGITIMITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Then
                VYSLEDOK.FUNKCIA_LEGITIMNA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).FUNKCIA_LEGITIMNA = False
            Else
                VYSLEDOK.FUNKCIA_LEGITIMNA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).FUNKCIA_LEGITIMNA = True
            End If

            Dim r_zmensene As Double

            ' This is the half-radius pass, keeping the mirrored signs of the full-R rays.
            r_zmensene = R / 2
            ' This is the mirrored half pass. In the 25-apart example its K1 point is about (8.33,
            ' −5.53).
            k1_zvacseny = K1.Polomer + r_zmensene

            k2_zvacseny = K2.Polomer + r_zmensene
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky
            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.nazov = "vysledna_kruznica_zaoblenia"
            ' In the 25-apart example the mirrored half-radius centre is about (12.5, −8.3).
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Polomer = r_zmensene
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.TREEVIEW = False

            Dim bod_na_k1_r As B
            Dim bod_na_k2_r As B
            bod_na_k1_r.Popis = "dotykovy_bod_na_k1"
            bod_na_k1_r.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            bod_na_k1_r.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R = bod_na_k1_r

            bod_na_k2_r.Popis = "dotykovy_bod_na_k2"
            bod_na_k2_r.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            bod_na_k2_r.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R = bod_na_k2_r

            ' SPOJENIE BODOV DOTYKOV S ICH PRISLUSNE MI KRUZNICOU CIRCZ DVE KOLMICE PRIECHOD TYMTO BODOM ( PRIESECNIK DVOCH KOLMIC )
            'PRIESECNIK KOLMIC VYSTYCNYCH NA KRUZNICAH ( IVESTOR PRIAMKY )

            'KOLMICA NA SPOJNICU STREDU K1 S BODOM DOTYKU NA OBLUKE K1
            Dim k1_stred_dotyk As USECKA
            k1_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k1_stred_dotyk.X1 = K1.X
            k1_stred_dotyk.Y1 = K1.Y
            k1_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            k1_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            kolmica1_k1_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K1_DOTYK"
            kolmica1_k1_vyslednej_zaoblovacej_kruznice = KOLMICA(k1_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'KOLMICA NA SPOJNICU MEDZI STREDOM K2 a BODOM DOTYKU NA KRRUZNICI K2
            Dim k2_stred_dotyk As USECKA
            k2_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k2_stred_dotyk.X1 = K2.X
            k2_stred_dotyk.Y1 = K2.Y
            k2_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            k2_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            kolmica1_k2_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K2_DOTYK"
            kolmica1_k2_vyslednej_zaoblovacej_kruznice = KOLMICA(k2_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'priesecnik tychto kolmic je stred vysledne zaoblenia

            Dim vypocitany_stred_zaoblenej_kruznice As B = priesecnik(kolmica1_k1_vyslednej_zaoblovacej_kruznice, kolmica1_k2_vyslednej_zaoblovacej_kruznice)
            Dim zaoblovacia_priamka_k1 As USECKA
            Dim zaoblovacia_priamka_k2 As USECKA

            zaoblovacia_priamka_k1.Nazov = "ZAOBLOVACIA_PRIAMKA_K1"
            zaoblovacia_priamka_k1.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k1.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k1.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            zaoblovacia_priamka_k1.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            zaoblovacia_priamka_k2.Nazov = "ZAOBLOVACIA_PRIAMKA_K2"
            zaoblovacia_priamka_k2.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k2.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k2.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            zaoblovacia_priamka_k2.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            ' As in slot 0, the R_MEDZI_USECKAMI circle becomes the stored fillet. It is built
            ' from slot 1's own touch points, which are read back from slot 1.
            VYSLEDOK.VYSLEDNA_KRUZNICA = R_MEDZI_USECKAMI(zaoblovacia_priamka_k1, zaoblovacia_priamka_k2, R).C
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2

            ' ROZHODNUE DRUH NA KTOROM K1, K2 JE BOD DOTYKU
            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) = True Then
                VYSLEDOK.BOD_MALY_NA_K1 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K1 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_MALY_NA_K1 = VYSLEDOK.BOD_MALY_NA_K1

            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) = True Then
                VYSLEDOK.BOD_MALY_NA_K2 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K2 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_MALY_NA_K2 = VYSLEDOK.BOD_MALY_NA_K2


            Dim bod_na_k1_r_zmensene As B
            bod_na_k1_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R

            Dim bodyNaOrezanie_k1(2) As B
            bodyNaOrezanie_k1(0) = PARAMETER_C_START_P(K1)
            bodyNaOrezanie_k1(1) = PARAMETER_C_END_P(K1)
            ' The cut on K1 uses slot 1's touch point, and the half-radius point on the mirrored
            ' side selects the piece on that side.
            bodyNaOrezanie_k1(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K1

            Dim oblukyK1() As KRUH

            oblukyK1 = OREZ_KRUZNICU(K1, bodyNaOrezanie_k1, bod_na_k1_r_zmensene)

            Dim bod_na_k2_r_zmensene As B
            bod_na_k2_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R

            Dim bodyNaOrezanie_k2(2) As B
            bodyNaOrezanie_k2(0) = PARAMETER_C_START_P(K2)
            bodyNaOrezanie_k2(1) = PARAMETER_C_END_P(K2)
            bodyNaOrezanie_k2(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYLSEDOK_BOD_ZAOBLENIA_NA_K2

            Dim oblukyK2() As KRUH

            oblukyK2 = OREZ_KRUZNICU(K2, bodyNaOrezanie_k2, bod_na_k2_r_zmensene)

            ' The cut-validity rule is the same as in slot 0.
            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) Or K1.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_K1_LEGITIMITA_STRIHU = True
                If oblukyK1.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
                End If
            End If

            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) Or K2.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_K2_LEGITIMITA_STRIHU = True
                If oblukyK2.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
                End If
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_K1 = oblukyK1(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_K2 = oblukyK2(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(1).VYSLEDNA_KRUZNICA_ZMENSENA = VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA

        End If

        ' K1 is touched from inside and K2 from outside, so this block fills slot 2. The fillet
        ' centre lies inside K1, K1.Polomer − R from its centre.
        If (IN_K1) And Not (IN_K2) And Not (MIRORED) Then

            Dim alfa As Double
            Dim beta As Double
            Dim gama As Double
            Dim a As Double
            Dim b As Double
            Dim c As Double
            Dim k1_zvacseny As Double
            Dim k2_zvacseny As Double
            Dim text As String
            Dim dlzka_stredov As Double
            Dim uhol_k1_stred As Double
            Dim uhol_k2_stred As Double

            Dim k1_stred_zaoblenia As USECKA
            Dim k2_stred_zaoblenia As USECKA
            Dim kolmica1_k1_vyslednej_zaoblovacej_kruznice As USECKA
            Dim kolmica1_k2_vyslednej_zaoblovacej_kruznice As USECKA

            'ROZDELENIE NA CASTI PODLA TYPU ZAOBLENIA

            dlzka_stredov = DLZKA_USECKY(K1.X, K1.Y, K2.X, K2.Y)
            ' Side a shrinks by R instead of growing. R must stay below K1.Polomer: R = K1.Polomer
            ' makes a = 0, and a larger R makes it negative. Example: K1 at (0,0) radius 30, K2 at
            ' (35,0) radius 10, R = 5 give a = 25, b = 35, c = 15.
            k1_zvacseny = K1.Polomer - R
            k2_zvacseny = K2.Polomer + R
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            ' For this mixed contact a + c = K1.Polomer + K2.Polomer for any R, so the circles
            ' must overlap (b < K1.Polomer + K2.Polomer) and b must exceed |K1.Polomer −
            ' K2.Polomer − 2R|. Example: cos = (625 + 1225 − 225) / 1750 ≈ 0.929, an angle at K1
            ' of about 21.8 degrees; the angle at K2 is about 38.2 degrees.
            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA

            text = "strana a = " & a & System.Environment.NewLine &
                   "strana b = " & b & System.Environment.NewLine &
                   "strana c = " & c & System.Environment.NewLine & System.Environment.NewLine &
                   "uhol alfa = " & alfa & System.Environment.NewLine &
                   "uhol beta = " & beta & System.Environment.NewLine &
                   "uhol gama = " & gama & System.Environment.NewLine

            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky

            uhol_k1_stred = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
            uhol_k2_stred = uhol_vektora_v_rovine360(K2.X, K2.Y, K1.X, K1.Y)

            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            ' The ray is a = 25 long, 5 short of K1's rim. It ends at about 25·(0.929, 0.371) ≈
            ' (23.2, 9.3), which is 15 from K2's centre.
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "vysledna_kruznica_zaoblenia"
            VYSLEDOK.VYSLEDNA_KRUZNICA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = R
            VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA.TREEVIEW = False

            Dim bod_na_k1 As B
            Dim bod_na_k2 As B
            ' The touch point lies on K1's rim along the same ray, about 30·(0.929, 0.371) ≈
            ' (27.9, 11.1). That is 5 beyond the fillet centre, because the centre sits R inside
            ' the rim on that radius.
            bod_na_k1.Popis = "dotykovy_bod_na_k1"
            bod_na_k1.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            bod_na_k1.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1

            ' K2 is still touched from outside. Its touch point is K2.Polomer from K2's centre
            ' toward the fillet centre, about (35 − 7.9, 6.2) = (27.1, 6.2), which is 5 from
            ' (23.2, 9.3).
            bod_na_k2.Popis = "dotykovy_bod_na_k2"
            bod_na_k2.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            bod_na_k2.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2

            'NA HISTORY NA ROVINE
            'ak je hodnota True tak bod lezi na obluke nie na zabratom kruhovom obvode
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1, K1) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_NA_OBLUKU1 = True
                VYSLEDOK.BOD_NA_OBLUKU1 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_NA_OBLUKU1 = False
                VYSLEDOK.BOD_NA_OBLUKU1 = False
            End If
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2, K2) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_NA_OBLUKU2 = True
                VYSLEDOK.BOD_NA_OBLUKU2 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_NA_OBLUKU2 = False
                VYSLEDOK.BOD_NA_OBLUKU2 = False
            End If

            If alfa = 0 Or beta = 0 Or gama = 0 Then
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
            Else
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
            End If

            Dim VYSLEDNA_KRUZNICA_EXISTUJE As Boolean
            If Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Then
                VYSLEDNA_KRUZNICA_EXISTUJE = False
            Else
                VYSLEDNA_KRUZNICA_EXISTUJE = True
            End If

            If VYSLEDNA_KRUZNICA_EXISTUJE Then
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_KRUZNICA_LEGITIMITA = True
            Else
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_KRUZNICA_LEGITIMITA = False
            End If

            If VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False Or VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_KRUZNICA_LEGITIMITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Then
                VYSLEDOK.FUNKCIA_LEGITIMNA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).FUNKCIA_LEGITIMNA = False
            Else
                VYSLEDOK.FUNKCIA_LEGITIMNA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).FUNKCIA_LEGITIMNA = True
            End If

            Dim r_zmensene As Double

            r_zmensene = R / 2
            ' In the example the half pass has sides 27.5, 35 and 12.5 and an angle of about 18.5
            ' degrees at K1. The half point therefore lies between the full touch point at 21.8
            ' degrees and the point where the circles cross, about 15.4 degrees.
            k1_zvacseny = K1.Polomer - r_zmensene

            k2_zvacseny = K2.Polomer + r_zmensene
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky
            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y 'stred kruznic
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y  'stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.nazov = "vysledna_kruznica_zaoblenia"
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Polomer = r_zmensene
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.TREEVIEW = False

            Dim bod_na_k1_r As B
            Dim bod_na_k2_r As B
            bod_na_k1_r.Popis = "dotykovy_bod_na_k1"
            ' In the example the K1 half point is about 30·(0.948, 0.317) ≈ (28.4, 9.5).
            bod_na_k1_r.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            bod_na_k1_r.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R = bod_na_k1_r

            bod_na_k2_r.Popis = "dotykovy_bod_na_k2"
            bod_na_k2_r.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            bod_na_k2_r.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R = bod_na_k2_r

            ' SPOJENIE BODOV DOTYKOV S ICH PRISLUSNE MI KRUZNICOU CIRCZ DVE KOLMICE PRIECHOD TYMTO BODOM ( PRIESECNIK DVOCH KOLMIC )
            'PRIESECNIK KOLMIC VYSTYCNYCH NA KRUZNICAH ( IVESTOR PRIAMKY )

            'KOLMICA NA SPOJNICU STREDU K1 S BODOM DOTYKU NA OBLUKE K1
            Dim k1_stred_dotyk As USECKA
            k1_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k1_stred_dotyk.X1 = K1.X
            k1_stred_dotyk.Y1 = K1.Y
            k1_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            k1_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            kolmica1_k1_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K1_DOTYK"
            kolmica1_k1_vyslednej_zaoblovacej_kruznice = KOLMICA(k1_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'KOLMICA NA SPOJNICU MEDZI STREDOM K2 a BODOM DOTYKU NA KRRUZNICI K2
            Dim k2_stred_dotyk As USECKA
            k2_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k2_stred_dotyk.X1 = K2.X
            k2_stred_dotyk.Y1 = K2.Y
            k2_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            k2_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            kolmica1_k2_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K2_DOTYK"
            kolmica1_k2_vyslednej_zaoblovacej_kruznice = KOLMICA(k2_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'priesecnik tychto kolmic je stred vysledne zaoblenia

            Dim vypocitany_stred_zaoblenej_kruznice As B = priesecnik(kolmica1_k1_vyslednej_zaoblovacej_kruznice, kolmica1_k2_vyslednej_zaoblovacej_kruznice)
            Dim zaoblovacia_priamka_k1 As USECKA
            Dim zaoblovacia_priamka_k2 As USECKA

            zaoblovacia_priamka_k1.Nazov = "ZAOBLOVACIA_PRIAMKA_K1"
            zaoblovacia_priamka_k1.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k1.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k1.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            zaoblovacia_priamka_k1.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            zaoblovacia_priamka_k2.Nazov = "ZAOBLOVACIA_PRIAMKA_K2"
            zaoblovacia_priamka_k2.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k2.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k2.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            zaoblovacia_priamka_k2.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            VYSLEDOK.VYSLEDNA_KRUZNICA = R_MEDZI_USECKAMI(zaoblovacia_priamka_k1, zaoblovacia_priamka_k2, R).C
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2

            ' ROZHODNUE DRUH NA KTOROM K1, K2 JE BOD DOTYKU
            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) = True Then
                VYSLEDOK.BOD_MALY_NA_K1 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K1 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_MALY_NA_K1 = VYSLEDOK.BOD_MALY_NA_K1

            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) = True Then
                VYSLEDOK.BOD_MALY_NA_K2 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K2 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_MALY_NA_K2 = VYSLEDOK.BOD_MALY_NA_K2


            Dim bod_na_k1_r_zmensene As B
            bod_na_k1_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R

            ' The half point at 18.5 degrees lies between the touch point and the crossing with
            ' K2, so it selects the piece of K1 on that side of the touch point.
            Dim bodyNaOrezanie_k1(2) As B
            bodyNaOrezanie_k1(0) = PARAMETER_C_START_P(K1)
            bodyNaOrezanie_k1(1) = PARAMETER_C_END_P(K1)
            bodyNaOrezanie_k1(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K1

            Dim oblukyK1() As KRUH

            oblukyK1 = OREZ_KRUZNICU(K1, bodyNaOrezanie_k1, bod_na_k1_r_zmensene)

            Dim bod_na_k2_r_zmensene As B
            bod_na_k2_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R

            Dim bodyNaOrezanie_k2(2) As B
            bodyNaOrezanie_k2(0) = PARAMETER_C_START_P(K2)
            bodyNaOrezanie_k2(1) = PARAMETER_C_END_P(K2)
            bodyNaOrezanie_k2(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYLSEDOK_BOD_ZAOBLENIA_NA_K2

            Dim oblukyK2() As KRUH

            oblukyK2 = OREZ_KRUZNICU(K2, bodyNaOrezanie_k2, bod_na_k2_r_zmensene)

            ' The cut-validity rule is the same as in slot 0.
            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) Or K1.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_K1_LEGITIMITA_STRIHU = True
                If oblukyK1.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
                End If
            End If

            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) Or K2.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_K2_LEGITIMITA_STRIHU = True
                If oblukyK2.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
                End If
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_K1 = oblukyK1(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_K2 = oblukyK2(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(2).VYSLEDNA_KRUZNICA_ZMENSENA = VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA

        End If

        ' K1 is touched from inside and K2 from outside, mirrored, so this block fills slot 3.
        ' With the slot 2 example the fillet centre is (23.2, −9.3) and the K1 touch point is
        ' (27.9, −11.1).
        If (IN_K1) And Not (IN_K2) And (MIRORED) Then

            Dim alfa As Double
            Dim beta As Double
            Dim gama As Double
            Dim a As Double
            Dim b As Double
            Dim c As Double
            Dim k1_zvacseny As Double
            Dim k2_zvacseny As Double
            Dim text As String
            Dim dlzka_stredov As Double
            Dim uhol_k1_stred As Double
            Dim uhol_k2_stred As Double

            Dim k1_stred_zaoblenia As USECKA
            Dim k2_stred_zaoblenia As USECKA
            Dim kolmica1_k1_vyslednej_zaoblovacej_kruznice As USECKA
            Dim kolmica1_k2_vyslednej_zaoblovacej_kruznice As USECKA

            'ROZDELENIE NA CASTI PODLA TYPU ZAOBLENIA

            dlzka_stredov = DLZKA_USECKY(K1.X, K1.Y, K2.X, K2.Y)
            ' The sides are the same as in slot 2, so the same limits on R and b apply.
            k1_zvacseny = K1.Polomer - R
            k2_zvacseny = K2.Polomer + R
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA

            text = "strana a = " & a & System.Environment.NewLine &
                   "strana b = " & b & System.Environment.NewLine &
                   "strana c = " & c & System.Environment.NewLine & System.Environment.NewLine &
                   "uhol alfa = " & alfa & System.Environment.NewLine &
                   "uhol beta = " & beta & System.Environment.NewLine &
                   "uhol gama = " & gama & System.Environment.NewLine

            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky

            uhol_k1_stred = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
            uhol_k2_stred = uhol_vektora_v_rovine360(K2.X, K2.Y, K1.X, K1.Y)

            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            ' The signs are swapped compared with slot 2, which puts the fillet on the other
            ' side of the centre line.
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "vysledna_kruznica_zaoblenia"
            VYSLEDOK.VYSLEDNA_KRUZNICA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = R
            VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA.TREEVIEW = False

            Dim bod_na_k1 As B
            Dim bod_na_k2 As B
            bod_na_k1.Popis = "dotykovy_bod_na_k1"
            ' This must use the same angle as k1_stred_zaoblenia, so the tangent point stays on the ray to the
            ' fillet centre.
            bod_na_k1.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            bod_na_k1.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1

            ' In the slot 2 example the reflected K2 touch point is about (27.1, −6.2).
            bod_na_k2.Popis = "dotykovy_bod_na_k2"
            bod_na_k2.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            bod_na_k2.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2


            'NA HISTORY NA ROVINE
            'ak je hodnota True tak bod lezi na obluke nie na zabratom kruhovom obvode
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1, K1) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_NA_OBLUKU1 = True
                VYSLEDOK.BOD_NA_OBLUKU1 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_NA_OBLUKU1 = False
                VYSLEDOK.BOD_NA_OBLUKU1 = False
            End If
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2, K2) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_NA_OBLUKU2 = True
                VYSLEDOK.BOD_NA_OBLUKU2 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_NA_OBLUKU2 = False
                VYSLEDOK.BOD_NA_OBLUKU2 = False
            End If

            ' This check runs on the full-R angles; the half pass below overwrites them.
            If alfa = 0 Or beta = 0 Or gama = 0 Then
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
            Else
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
            End If

            Dim VYSLEDNA_KRUZNICA_EXISTUJE As Boolean
            If Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Then
                VYSLEDNA_KRUZNICA_EXISTUJE = False
            Else
                VYSLEDNA_KRUZNICA_EXISTUJE = True
            End If

            If VYSLEDNA_KRUZNICA_EXISTUJE Then
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_KRUZNICA_LEGITIMITA = True
            Else
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_KRUZNICA_LEGITIMITA = False
            End If

            If VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False Or VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_KRUZNICA_LEGITIMITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Then
                VYSLEDOK.FUNKCIA_LEGITIMNA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).FUNKCIA_LEGITIMNA = False
            Else
                VYSLEDOK.FUNKCIA_LEGITIMNA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).FUNKCIA_LEGITIMNA = True
            End If

            Dim r_zmensene As Double

            r_zmensene = R / 2
            ' For mixed contacts the half pass also has a + c = K1.Polomer + K2.Polomer, so it
            ' meets b < a + c exactly when the full pass does. Only |a − c| < b can differ, since
            ' here a − c = K1.Polomer − K2.Polomer − R.
            k1_zvacseny = K1.Polomer - r_zmensene

            k2_zvacseny = K2.Polomer + r_zmensene
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky
            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.nazov = "vysledna_kruznica_zaoblenia"
            ' In the slot 2 example the mirrored half-radius centre is about 27.5·(0.948, −0.317)
            ' ≈ (26.1, −8.7).
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Polomer = r_zmensene
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.TREEVIEW = False

            Dim bod_na_k1_r As B
            Dim bod_na_k2_r As B
            bod_na_k1_r.Popis = "dotykovy_bod_na_k1"
            bod_na_k1_r.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            bod_na_k1_r.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R = bod_na_k1_r

            bod_na_k2_r.Popis = "dotykovy_bod_na_k2"
            bod_na_k2_r.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            bod_na_k2_r.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R = bod_na_k2_r

            ' SPOJENIE BODOV DOTYKOV S ICH PRISLUSNE MI KRUZNICOU CIRCZ DVE KOLMICE PRIECHOD TYMTO BODOM ( PRIESECNIK DVOCH KOLMIC )
            'PRIESECNIK KOLMIC VYSTYCNYCH NA KRUZNICAH ( IVESTOR PRIAMKY )

            'KOLMICA NA SPOJNICU STREDU K1 S BODOM DOTYKU NA OBLUKE K1
            Dim k1_stred_dotyk As USECKA
            k1_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k1_stred_dotyk.X1 = K1.X
            k1_stred_dotyk.Y1 = K1.Y
            k1_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            k1_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            kolmica1_k1_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K1_DOTYK"
            kolmica1_k1_vyslednej_zaoblovacej_kruznice = KOLMICA(k1_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'KOLMICA NA SPOJNICU MEDZI STREDOM K2 a BODOM DOTYKU NA KRRUZNICI K2
            Dim k2_stred_dotyk As USECKA
            k2_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k2_stred_dotyk.X1 = K2.X
            k2_stred_dotyk.Y1 = K2.Y
            k2_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            k2_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            kolmica1_k2_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K2_DOTYK"
            kolmica1_k2_vyslednej_zaoblovacej_kruznice = KOLMICA(k2_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'priesecnik tychto kolmic je stred vysledne zaoblenia

            Dim vypocitany_stred_zaoblenej_kruznice As B = priesecnik(kolmica1_k1_vyslednej_zaoblovacej_kruznice, kolmica1_k2_vyslednej_zaoblovacej_kruznice)
            Dim zaoblovacia_priamka_k1 As USECKA
            Dim zaoblovacia_priamka_k2 As USECKA

            zaoblovacia_priamka_k1.Nazov = "ZAOBLOVACIA_PRIAMKA_K1"
            zaoblovacia_priamka_k1.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k1.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k1.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            zaoblovacia_priamka_k1.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            zaoblovacia_priamka_k2.Nazov = "ZAOBLOVACIA_PRIAMKA_K2"
            zaoblovacia_priamka_k2.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k2.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k2.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            zaoblovacia_priamka_k2.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            VYSLEDOK.VYSLEDNA_KRUZNICA = R_MEDZI_USECKAMI(zaoblovacia_priamka_k1, zaoblovacia_priamka_k2, R).C
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2

            ' ROZHODNUE DRUH NA KTOROM K1, K2 JE BOD DOTYKU
            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) = True Then
                VYSLEDOK.BOD_MALY_NA_K1 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K1 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_MALY_NA_K1 = VYSLEDOK.BOD_MALY_NA_K1

            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) = True Then
                VYSLEDOK.BOD_MALY_NA_K2 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K2 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_MALY_NA_K2 = VYSLEDOK.BOD_MALY_NA_K2


            Dim bod_na_k1_r_zmensene As B
            bod_na_k1_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R

            Dim bodyNaOrezanie_k1(2) As B
            bodyNaOrezanie_k1(0) = PARAMETER_C_START_P(K1)
            bodyNaOrezanie_k1(1) = PARAMETER_C_END_P(K1)
            bodyNaOrezanie_k1(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K1

            Dim oblukyK1() As KRUH

            oblukyK1 = OREZ_KRUZNICU(K1, bodyNaOrezanie_k1, bod_na_k1_r_zmensene)

            Dim bod_na_k2_r_zmensene As B
            bod_na_k2_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R

            Dim bodyNaOrezanie_k2(2) As B
            bodyNaOrezanie_k2(0) = PARAMETER_C_START_P(K2)
            bodyNaOrezanie_k2(1) = PARAMETER_C_END_P(K2)
            bodyNaOrezanie_k2(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYLSEDOK_BOD_ZAOBLENIA_NA_K2

            Dim oblukyK2() As KRUH

            oblukyK2 = OREZ_KRUZNICU(K2, bodyNaOrezanie_k2, bod_na_k2_r_zmensene)

            ' The cut-validity rule is the same as in slot 0.
            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) Or K1.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_K1_LEGITIMITA_STRIHU = True
                If oblukyK1.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
                End If
            End If

            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) Or K2.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_K2_LEGITIMITA_STRIHU = True
                If oblukyK2.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
                End If
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_K1 = oblukyK1(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_K2 = oblukyK2(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(3).VYSLEDNA_KRUZNICA_ZMENSENA = VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA

        End If

        ' K1 is touched from outside and K2 from inside, so this block fills slot 4. It is slot 2
        ' with the roles of K1 and K2 swapped, and the fillet centre lies inside K2, K2.Polomer −
        ' R from its centre.
        If Not (IN_K1) And (IN_K2) And Not (MIRORED) Then

            Dim alfa As Double
            Dim beta As Double
            Dim gama As Double
            Dim a As Double
            Dim b As Double
            Dim c As Double
            Dim k1_zvacseny As Double
            Dim k2_zvacseny As Double
            Dim text As String
            Dim dlzka_stredov As Double
            Dim uhol_k1_stred As Double
            Dim uhol_k2_stred As Double

            Dim k1_stred_zaoblenia As USECKA
            Dim k2_stred_zaoblenia As USECKA
            Dim kolmica1_k1_vyslednej_zaoblovacej_kruznice As USECKA
            Dim kolmica1_k2_vyslednej_zaoblovacej_kruznice As USECKA

            'ROZDELENIE NA CASTI PODLA TYPU ZAOBLENIA

            dlzka_stredov = DLZKA_USECKY(K1.X, K1.Y, K2.X, K2.Y)
            k1_zvacseny = K1.Polomer + R
            ' R must stay below K2.Polomer. Example: K1 at (0,0) radius 10, K2 at (35,0) radius
            ' 30, R = 5 give a = 15, b = 35, c = 25, and the angle at K1 is acos(825 / 1050) ≈
            ' 38.2 degrees.
            k2_zvacseny = K2.Polomer - R
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA

            text = "strana a = " & a & System.Environment.NewLine &
                   "strana b = " & b & System.Environment.NewLine &
                   "strana c = " & c & System.Environment.NewLine & System.Environment.NewLine &
                   "uhol alfa = " & alfa & System.Environment.NewLine &
                   "uhol beta = " & beta & System.Environment.NewLine &
                   "uhol gama = " & gama & System.Environment.NewLine

            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky

            uhol_k1_stred = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
            uhol_k2_stred = uhol_vektora_v_rovine360(K2.X, K2.Y, K1.X, K1.Y)

            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            ' In the example the ray of length 15 ends near 15·(0.786, 0.619) ≈ (11.8, 9.3), which
            ' is 25 from K2's centre.
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "vysledna_kruznica_zaoblenia"
            VYSLEDOK.VYSLEDNA_KRUZNICA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = R
            VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA.TREEVIEW = False

            Dim bod_na_k1 As B
            Dim bod_na_k2 As B
            ' K1 is touched from outside, at about 10·(0.786, 0.619) ≈ (7.9, 6.2), which is 5 from
            ' the fillet centre.
            bod_na_k1.Popis = "dotykovy_bod_na_k1"
            bod_na_k1.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            bod_na_k1.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1

            ' K2 is touched from inside. Its touch point is K2.Polomer from K2's centre along the
            ' ray through the fillet centre, about (7.1, 11.1), which lies 5 beyond the centre
            ' (11.8, 9.3) as seen from K2.
            bod_na_k2.Popis = "dotykovy_bod_na_k2"
            bod_na_k2.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            bod_na_k2.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2

            'NA HISTORY NA ROVINE
            'ak je hodnota True tak bod lezi na obluke nie na zabratom kruhovom obvode
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1, K1) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_NA_OBLUKU1 = True
                VYSLEDOK.BOD_NA_OBLUKU1 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_NA_OBLUKU1 = False
                VYSLEDOK.BOD_NA_OBLUKU1 = False
            End If
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2, K2) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_NA_OBLUKU2 = True
                VYSLEDOK.BOD_NA_OBLUKU2 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_NA_OBLUKU2 = False
                VYSLEDOK.BOD_NA_OBLUKU2 = False
            End If

            ' This check runs on the full-R angles, before the half pass below.
            If alfa = 0 Or beta = 0 Or gama = 0 Then
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
            Else
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
            End If

            Dim VYSLEDNA_KRUZNICA_EXISTUJE As Boolean
            If Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Then
                VYSLEDNA_KRUZNICA_EXISTUJE = False
            Else
                VYSLEDNA_KRUZNICA_EXISTUJE = True
            End If

            If VYSLEDNA_KRUZNICA_EXISTUJE Then
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_KRUZNICA_LEGITIMITA = True
            Else
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_KRUZNICA_LEGITIMITA = False
            End If

            If VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False Or VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_KRUZNICA_LEGITIMITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Then
                VYSLEDOK.FUNKCIA_LEGITIMNA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).FUNKCIA_LEGITIMNA = False
            Else
                VYSLEDOK.FUNKCIA_LEGITIMNA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).FUNKCIA_LEGITIMNA = True
            End If

            Dim r_zmensene As Double

            r_zmensene = R / 2
            ' In the example the half pass has sides 12.5, 35 and 27.5 and an angle of about 44.4
            ' degrees at K1. That lies between the full touch point at 38.2 degrees and the
            ' circles' crossing at about 52.6.
            k1_zvacseny = K1.Polomer + r_zmensene

            k2_zvacseny = K2.Polomer - r_zmensene
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky
            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y 'stred kruznic
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y 'stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.nazov = "vysledna_kruznica_zaoblenia"
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Polomer = r_zmensene
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.TREEVIEW = False

            Dim bod_na_k1_r As B
            Dim bod_na_k2_r As B
            bod_na_k1_r.Popis = "dotykovy_bod_na_k1"
            bod_na_k1_r.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            bod_na_k1_r.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R = bod_na_k1_r

            bod_na_k2_r.Popis = "dotykovy_bod_na_k2"
            bod_na_k2_r.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            bod_na_k2_r.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R = bod_na_k2_r

            ' SPOJENIE BODOV DOTYKOV S ICH PRISLUSNE MI KRUZNICOU CIRCZ DVE KOLMICE PRIECHOD TYMTO BODOM ( PRIESECNIK DVOCH KOLMIC )
            'PRIESECNIK KOLMIC VYSTYCNYCH NA KRUZNICAH ( IVESTOR PRIAMKY )

            'KOLMICA NA SPOJNICU STREDU K1 S BODOM DOTYKU NA OBLUKE K1
            Dim k1_stred_dotyk As USECKA
            k1_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k1_stred_dotyk.X1 = K1.X
            k1_stred_dotyk.Y1 = K1.Y
            k1_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            k1_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            kolmica1_k1_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K1_DOTYK"
            kolmica1_k1_vyslednej_zaoblovacej_kruznice = KOLMICA(k1_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'KOLMICA NA SPOJNICU MEDZI STREDOM K2 a BODOM DOTYKU NA KRRUZNICI K2
            Dim k2_stred_dotyk As USECKA
            k2_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k2_stred_dotyk.X1 = K2.X
            k2_stred_dotyk.Y1 = K2.Y
            k2_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            k2_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            kolmica1_k2_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K2_DOTYK"
            kolmica1_k2_vyslednej_zaoblovacej_kruznice = KOLMICA(k2_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'priesecnik tychto kolmic je stred vysledne zaoblenia

            Dim vypocitany_stred_zaoblenej_kruznice As B = priesecnik(kolmica1_k1_vyslednej_zaoblovacej_kruznice, kolmica1_k2_vyslednej_zaoblovacej_kruznice)
            Dim zaoblovacia_priamka_k1 As USECKA
            Dim zaoblovacia_priamka_k2 As USECKA

            zaoblovacia_priamka_k1.Nazov = "ZAOBLOVACIA_PRIAMKA_K1"
            zaoblovacia_priamka_k1.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k1.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k1.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            zaoblovacia_priamka_k1.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            zaoblovacia_priamka_k2.Nazov = "ZAOBLOVACIA_PRIAMKA_K2"
            zaoblovacia_priamka_k2.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k2.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k2.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            zaoblovacia_priamka_k2.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            VYSLEDOK.VYSLEDNA_KRUZNICA = R_MEDZI_USECKAMI(zaoblovacia_priamka_k1, zaoblovacia_priamka_k2, R).C
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2

            ' ROZHODNUE DRUH NA KTOROM K1, K2 JE BOD DOTYKU
            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) = True Then
                VYSLEDOK.BOD_MALY_NA_K1 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K1 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_MALY_NA_K1 = VYSLEDOK.BOD_MALY_NA_K1

            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) = True Then
                VYSLEDOK.BOD_MALY_NA_K2 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K2 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_MALY_NA_K2 = VYSLEDOK.BOD_MALY_NA_K2


            Dim bod_na_k1_r_zmensene As B
            bod_na_k1_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R

            Dim bodyNaOrezanie_k1(2) As B
            bodyNaOrezanie_k1(0) = PARAMETER_C_START_P(K1)
            bodyNaOrezanie_k1(1) = PARAMETER_C_END_P(K1)
            ' The cut on K1 falls at its outside touch point. The half point at 44.4 degrees
            ' selects the piece that runs toward the crossing with K2.
            bodyNaOrezanie_k1(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K1

            Dim oblukyK1() As KRUH

            oblukyK1 = OREZ_KRUZNICU(K1, bodyNaOrezanie_k1, bod_na_k1_r_zmensene)

            Dim bod_na_k2_r_zmensene As B
            bod_na_k2_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R

            Dim bodyNaOrezanie_k2(2) As B
            bodyNaOrezanie_k2(0) = PARAMETER_C_START_P(K2)
            bodyNaOrezanie_k2(1) = PARAMETER_C_END_P(K2)
            bodyNaOrezanie_k2(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYLSEDOK_BOD_ZAOBLENIA_NA_K2

            Dim oblukyK2() As KRUH

            oblukyK2 = OREZ_KRUZNICU(K2, bodyNaOrezanie_k2, bod_na_k2_r_zmensene)

            ' The cut-validity rule is the same as in slot 0.
            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) Or K1.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_K1_LEGITIMITA_STRIHU = True
                If oblukyK1.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
                End If
            End If

            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) Or K2.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_K2_LEGITIMITA_STRIHU = True
                If oblukyK2.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
                End If
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_K1 = oblukyK1(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_K2 = oblukyK2(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(4).VYSLEDNA_KRUZNICA_ZMENSENA = VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA

        End If

        ' K1 is touched from outside and K2 from inside, mirrored, so this block fills slot 5.
        ' With the slot 4 example the fillet centre is (11.8, −9.3).
        If Not (IN_K1) And (IN_K2) And (MIRORED) Then

            Dim alfa As Double
            Dim beta As Double
            Dim gama As Double
            Dim a As Double
            Dim b As Double
            Dim c As Double
            Dim k1_zvacseny As Double
            Dim k2_zvacseny As Double
            Dim text As String
            Dim dlzka_stredov As Double
            Dim uhol_k1_stred As Double
            Dim uhol_k2_stred As Double

            Dim k1_stred_zaoblenia As USECKA
            Dim k2_stred_zaoblenia As USECKA
            Dim kolmica1_k1_vyslednej_zaoblovacej_kruznice As USECKA
            Dim kolmica1_k2_vyslednej_zaoblovacej_kruznice As USECKA

            'ROZDELENIE NA CASTI PODLA TYPU ZAOBLENIA

            dlzka_stredov = DLZKA_USECKY(K1.X, K1.Y, K2.X, K2.Y)
            k1_zvacseny = K1.Polomer + R
            ' The sides are the same as in slot 4, so R must again stay below K2.Polomer and the
            ' circles must overlap.
            k2_zvacseny = K2.Polomer - R
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA

            text = "strana a = " & a & System.Environment.NewLine &
                   "strana b = " & b & System.Environment.NewLine &
                   "strana c = " & c & System.Environment.NewLine & System.Environment.NewLine &
                   "uhol alfa = " & alfa & System.Environment.NewLine &
                   "uhol beta = " & beta & System.Environment.NewLine &
                   "uhol gama = " & gama & System.Environment.NewLine

            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky

            uhol_k1_stred = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
            uhol_k2_stred = uhol_vektora_v_rovine360(K2.X, K2.Y, K1.X, K1.Y)

            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            ' The signs are swapped compared with slot 4. The tangent points below must use the same
            ' angles.
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "vysledna_kruznica_zaoblenia"
            VYSLEDOK.VYSLEDNA_KRUZNICA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = R
            VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA.TREEVIEW = False

            Dim bod_na_k1 As B
            Dim bod_na_k2 As B
            ' In the slot 4 example the touch points are about (7.9, −6.2) on K1 and (7.1, −11.1)
            ' on K2.
            bod_na_k1.Popis = "dotykovy_bod_na_k1"
            bod_na_k1.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            bod_na_k1.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1

            bod_na_k2.Popis = "dotykovy_bod_na_k2"
            bod_na_k2.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            bod_na_k2.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2

            'NA HISTORY NA ROVINE
            'ak je hodnota True tak bod lezi na obluke nie na zabratom kruhovom obvode
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1, K1) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_NA_OBLUKU1 = True
                VYSLEDOK.BOD_NA_OBLUKU1 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_NA_OBLUKU1 = False
                VYSLEDOK.BOD_NA_OBLUKU1 = False
            End If
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2, K2) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_NA_OBLUKU2 = True
                VYSLEDOK.BOD_NA_OBLUKU2 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_NA_OBLUKU2 = False
                VYSLEDOK.BOD_NA_OBLUKU2 = False
            End If

            ' This check runs on the full-R angles, before the half pass below.
            If alfa = 0 Or beta = 0 Or gama = 0 Then
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
            Else
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
            End If

            Dim VYSLEDNA_KRUZNICA_EXISTUJE As Boolean
            If Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Then
                VYSLEDNA_KRUZNICA_EXISTUJE = False
            Else
                VYSLEDNA_KRUZNICA_EXISTUJE = True
            End If

            If VYSLEDNA_KRUZNICA_EXISTUJE Then
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_KRUZNICA_LEGITIMITA = True
            Else
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_KRUZNICA_LEGITIMITA = False
            End If

            If VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False Or VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_KRUZNICA_LEGITIMITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Then
                VYSLEDOK.FUNKCIA_LEGITIMNA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).FUNKCIA_LEGITIMNA = False
            Else
                VYSLEDOK.FUNKCIA_LEGITIMNA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).FUNKCIA_LEGITIMNA = True
            End If

            Dim r_zmensene As Double

            r_zmensene = R / 2
            k1_zvacseny = K1.Polomer + r_zmensene

            k2_zvacseny = K2.Polomer - r_zmensene
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky
            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.nazov = "vysledna_kruznica_zaoblenia"
            ' In the slot 4 example the mirrored half-radius centre is about 12.5·(0.714, −0.700)
            ' ≈ (8.9, −8.7).
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Polomer = r_zmensene
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.TREEVIEW = False

            Dim bod_na_k1_r As B
            Dim bod_na_k2_r As B
            bod_na_k1_r.Popis = "dotykovy_bod_na_k1"
            bod_na_k1_r.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            bod_na_k1_r.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R = bod_na_k1_r

            bod_na_k2_r.Popis = "dotykovy_bod_na_k2"
            bod_na_k2_r.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            bod_na_k2_r.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R = bod_na_k2_r

            ' SPOJENIE BODOV DOTYKOV S ICH PRISLUSNE MI KRUZNICOU CIRCZ DVE KOLMICE PRIECHOD TYMTO BODOM ( PRIESECNIK DVOCH KOLMIC )
            'PRIESECNIK KOLMIC VYSTYCNYCH NA KRUZNICAH ( IVESTOR PRIAMKY )

            'KOLMICA NA SPOJNICU STREDU K1 S BODOM DOTYKU NA OBLUKE K1
            Dim k1_stred_dotyk As USECKA
            k1_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k1_stred_dotyk.X1 = K1.X
            k1_stred_dotyk.Y1 = K1.Y
            k1_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            k1_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            kolmica1_k1_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K1_DOTYK"
            kolmica1_k1_vyslednej_zaoblovacej_kruznice = KOLMICA(k1_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'KOLMICA NA SPOJNICU MEDZI STREDOM K2 a BODOM DOTYKU NA KRRUZNICI K2
            Dim k2_stred_dotyk As USECKA
            k2_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k2_stred_dotyk.X1 = K2.X
            k2_stred_dotyk.Y1 = K2.Y
            k2_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            k2_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            kolmica1_k2_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K2_DOTYK"
            kolmica1_k2_vyslednej_zaoblovacej_kruznice = KOLMICA(k2_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'priesecnik tychto kolmic je stred vysledne zaoblenia

            Dim vypocitany_stred_zaoblenej_kruznice As B = priesecnik(kolmica1_k1_vyslednej_zaoblovacej_kruznice, kolmica1_k2_vyslednej_zaoblovacej_kruznice)
            Dim zaoblovacia_priamka_k1 As USECKA
            Dim zaoblovacia_priamka_k2 As USECKA

            zaoblovacia_priamka_k1.Nazov = "ZAOBLOVACIA_PRIAMKA_K1"
            zaoblovacia_priamka_k1.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k1.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k1.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            zaoblovacia_priamka_k1.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            zaoblovacia_priamka_k2.Nazov = "ZAOBLOVACIA_PRIAMKA_K2"
            zaoblovacia_priamka_k2.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k2.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k2.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            zaoblovacia_priamka_k2.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            VYSLEDOK.VYSLEDNA_KRUZNICA = R_MEDZI_USECKAMI(zaoblovacia_priamka_k1, zaoblovacia_priamka_k2, R).C
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2

            ' ROZHODNUE DRUH NA KTOROM K1, K2 JE BOD DOTYKU
            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) = True Then
                VYSLEDOK.BOD_MALY_NA_K1 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K1 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_MALY_NA_K1 = VYSLEDOK.BOD_MALY_NA_K1

            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) = True Then
                VYSLEDOK.BOD_MALY_NA_K2 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K2 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_MALY_NA_K2 = VYSLEDOK.BOD_MALY_NA_K2


            Dim bod_na_k1_r_zmensene As B
            bod_na_k1_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R

            Dim bodyNaOrezanie_k1(2) As B
            bodyNaOrezanie_k1(0) = PARAMETER_C_START_P(K1)
            bodyNaOrezanie_k1(1) = PARAMETER_C_END_P(K1)
            bodyNaOrezanie_k1(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K1

            Dim oblukyK1() As KRUH

            oblukyK1 = OREZ_KRUZNICU(K1, bodyNaOrezanie_k1, bod_na_k1_r_zmensene)

            Dim bod_na_k2_r_zmensene As B
            bod_na_k2_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R

            Dim bodyNaOrezanie_k2(2) As B
            bodyNaOrezanie_k2(0) = PARAMETER_C_START_P(K2)
            bodyNaOrezanie_k2(1) = PARAMETER_C_END_P(K2)
            bodyNaOrezanie_k2(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYLSEDOK_BOD_ZAOBLENIA_NA_K2

            Dim oblukyK2() As KRUH

            oblukyK2 = OREZ_KRUZNICU(K2, bodyNaOrezanie_k2, bod_na_k2_r_zmensene)

            ' The cut-validity rule is the same as in slot 0.
            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) Or K1.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_K1_LEGITIMITA_STRIHU = True
                If oblukyK1.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
                End If
            End If

            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) Or K2.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_K2_LEGITIMITA_STRIHU = True
                If oblukyK2.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
                End If
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_K1 = oblukyK1(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_K2 = oblukyK2(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(5).VYSLEDNA_KRUZNICA_ZMENSENA = VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA

        End If

        ' Both circles are touched from inside, so this block fills slot 6. The fillet lies inside
        ' both circles and rounds a corner of the region they share.
        If (IN_K1) And (IN_K2) And Not (MIRORED) Then

            Dim alfa As Double
            Dim beta As Double
            Dim gama As Double
            Dim a As Double
            Dim b As Double
            Dim c As Double
            Dim k1_zvacseny As Double
            Dim k2_zvacseny As Double
            Dim text As String
            Dim dlzka_stredov As Double
            Dim uhol_k1_stred As Double
            Dim uhol_k2_stred As Double

            Dim k1_stred_zaoblenia As USECKA
            Dim k2_stred_zaoblenia As USECKA
            Dim kolmica1_k1_vyslednej_zaoblovacej_kruznice As USECKA
            Dim kolmica1_k2_vyslednej_zaoblovacej_kruznice As USECKA

            'ROZDELENIE NA CASTI PODLA TYPU ZAOBLENIA

            dlzka_stredov = DLZKA_USECKY(K1.X, K1.Y, K2.X, K2.Y)
            k1_zvacseny = K1.Polomer - R
            ' Both sides shrink by R, so a + c = K1.Polomer + K2.Polomer − 2R, and the rule b < a
            ' + c becomes R < (K1.Polomer + K2.Polomer − b) / 2. Example: K1 at (0,0) and K2 at
            ' (20,0), both radius 20, give b = 20, so R must stay below 10; with R = 5, a = c =
            ' 15.
            k2_zvacseny = K2.Polomer - R
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            ' In the example the angle at K1 is acos((225 + 400 − 225) / 600) = acos(0.667) ≈ 48.2
            ' degrees, and the angle at K2 is the same by symmetry.
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA

            text = "strana a = " & a & System.Environment.NewLine &
                   "strana b = " & b & System.Environment.NewLine &
                   "strana c = " & c & System.Environment.NewLine & System.Environment.NewLine &
                   "uhol alfa = " & alfa & System.Environment.NewLine &
                   "uhol beta = " & beta & System.Environment.NewLine &
                   "uhol gama = " & gama & System.Environment.NewLine

            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky

            uhol_k1_stred = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
            uhol_k2_stred = uhol_vektora_v_rovine360(K2.X, K2.Y, K1.X, K1.Y)

            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            ' In the example the ray ends at 15·(0.667, 0.745) ≈ (10, 11.2), 15 from both centres.
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "vysledna_kruznica_zaoblenia"
            VYSLEDOK.VYSLEDNA_KRUZNICA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = R
            VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA.TREEVIEW = False

            Dim bod_na_k1 As B
            Dim bod_na_k2 As B
            ' The K1 touch point is 20·(0.667, 0.745) ≈ (13.3, 14.9), on the rim 5 past the fillet
            ' centre.
            bod_na_k1.Popis = "dotykovy_bod_na_k1"
            bod_na_k1.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            bod_na_k1.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1

            ' By symmetry the K2 touch point is (20 − 13.3, 14.9) = (6.7, 14.9).
            bod_na_k2.Popis = "dotykovy_bod_na_k2"
            bod_na_k2.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            bod_na_k2.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2


            'NA HISTORY NA ROVINE
            'ak je hodnota True tak bod lezi na obluke nie na zabratom kruhovom obvode
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1, K1) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_NA_OBLUKU1 = True
                VYSLEDOK.BOD_NA_OBLUKU1 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_NA_OBLUKU1 = False
                VYSLEDOK.BOD_NA_OBLUKU1 = False
            End If
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2, K2) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_NA_OBLUKU2 = True
                VYSLEDOK.BOD_NA_OBLUKU2 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_NA_OBLUKU2 = False
                VYSLEDOK.BOD_NA_OBLUKU2 = False
            End If

            ' This check runs on the full-R angles, before the half pass below.
            If alfa = 0 Or beta = 0 Or gama = 0 Then
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
            Else
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
            End If

            Dim VYSLEDNA_KRUZNICA_EXISTUJE As Boolean
            If Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Then
                VYSLEDNA_KRUZNICA_EXISTUJE = False
            Else
                VYSLEDNA_KRUZNICA_EXISTUJE = True
            End If

            If VYSLEDNA_KRUZNICA_EXISTUJE Then
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_KRUZNICA_LEGITIMITA = True
            Else
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_KRUZNICA_LEGITIMITA = False
            End If

            If VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False Or VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_KRUZNICA_LEGITIMITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Then
                VYSLEDOK.FUNKCIA_LEGITIMNA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).FUNKCIA_LEGITIMNA = False
            Else
                VYSLEDOK.FUNKCIA_LEGITIMNA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).FUNKCIA_LEGITIMNA = True
            End If

            Dim r_zmensene As Double

            r_zmensene = R / 2
            ' In the example the half pass has sides 17.5, 20 and 17.5 and an angle of about 55.2
            ' degrees. That lies between the full touch point at 48.2 degrees and the circles'
            ' crossing at (10, 17.3), 60 degrees from K1's centre. Here the half pass meets the
            ' triangle rule more easily than the full pass, because its sides shrink less.
            k1_zvacseny = K1.Polomer - r_zmensene

            k2_zvacseny = K2.Polomer - r_zmensene
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky
            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.nazov = "vysledna_kruznica_zaoblenia"
            ' In the example the half-radius centre is about 17.5·(0.571, 0.821) ≈ (10, 14.4).
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Polomer = r_zmensene
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.TREEVIEW = False

            Dim bod_na_k1_r As B
            Dim bod_na_k2_r As B
            bod_na_k1_r.Popis = "dotykovy_bod_na_k1"
            ' In the example the K1 half point is about 20·(0.571, 0.821) ≈ (11.4, 16.4).
            bod_na_k1_r.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            bod_na_k1_r.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred + gama, K1.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R = bod_na_k1_r

            bod_na_k2_r.Popis = "dotykovy_bod_na_k2"
            bod_na_k2_r.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            bod_na_k2_r.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred - alfa, K2.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R = bod_na_k2_r

            ' SPOJENIE BODOV DOTYKOV S ICH PRISLUSNE MI KRUZNICOU CIRCZ DVE KOLMICE PRIECHOD TYMTO BODOM ( PRIESECNIK DVOCH KOLMIC )
            'PRIESECNIK KOLMIC VYSTYCNYCH NA KRUZNICAH ( IVESTOR PRIAMKY )

            'KOLMICA NA SPOJNICU STREDU K1 S BODOM DOTYKU NA OBLUKE K1
            Dim k1_stred_dotyk As USECKA
            k1_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k1_stred_dotyk.X1 = K1.X
            k1_stred_dotyk.Y1 = K1.Y
            k1_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            k1_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            kolmica1_k1_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K1_DOTYK"
            kolmica1_k1_vyslednej_zaoblovacej_kruznice = KOLMICA(k1_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'KOLMICA NA SPOJNICU MEDZI STREDOM K2 a BODOM DOTYKU NA KRRUZNICI K2
            Dim k2_stred_dotyk As USECKA
            k2_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k2_stred_dotyk.X1 = K2.X
            k2_stred_dotyk.Y1 = K2.Y
            k2_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            k2_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            kolmica1_k2_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K2_DOTYK"
            kolmica1_k2_vyslednej_zaoblovacej_kruznice = KOLMICA(k2_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'priesecnik tychto kolmic je stred vysledne zaoblenia

            Dim vypocitany_stred_zaoblenej_kruznice As B = priesecnik(kolmica1_k1_vyslednej_zaoblovacej_kruznice, kolmica1_k2_vyslednej_zaoblovacej_kruznice)
            Dim zaoblovacia_priamka_k1 As USECKA
            Dim zaoblovacia_priamka_k2 As USECKA

            zaoblovacia_priamka_k1.Nazov = "ZAOBLOVACIA_PRIAMKA_K1"
            zaoblovacia_priamka_k1.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k1.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k1.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            zaoblovacia_priamka_k1.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            zaoblovacia_priamka_k2.Nazov = "ZAOBLOVACIA_PRIAMKA_K2"
            zaoblovacia_priamka_k2.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k2.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k2.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            zaoblovacia_priamka_k2.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            VYSLEDOK.VYSLEDNA_KRUZNICA = R_MEDZI_USECKAMI(zaoblovacia_priamka_k1, zaoblovacia_priamka_k2, R).C
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2

            ' ROZHODNUE DRUH NA KTOROM K1, K2 JE BOD DOTYKU
            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) = True Then
                VYSLEDOK.BOD_MALY_NA_K1 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K1 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_MALY_NA_K1 = VYSLEDOK.BOD_MALY_NA_K1

            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) = True Then
                VYSLEDOK.BOD_MALY_NA_K2 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K2 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_MALY_NA_K2 = VYSLEDOK.BOD_MALY_NA_K2


            Dim bod_na_k1_r_zmensene As B
            bod_na_k1_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R

            Dim bodyNaOrezanie_k1(2) As B
            bodyNaOrezanie_k1(0) = PARAMETER_C_START_P(K1)
            bodyNaOrezanie_k1(1) = PARAMETER_C_END_P(K1)
            bodyNaOrezanie_k1(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K1

            Dim oblukyK1() As KRUH

            oblukyK1 = OREZ_KRUZNICU(K1, bodyNaOrezanie_k1, bod_na_k1_r_zmensene)

            Dim bod_na_k2_r_zmensene As B
            bod_na_k2_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R

            Dim bodyNaOrezanie_k2(2) As B
            bodyNaOrezanie_k2(0) = PARAMETER_C_START_P(K2)
            bodyNaOrezanie_k2(1) = PARAMETER_C_END_P(K2)
            bodyNaOrezanie_k2(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYLSEDOK_BOD_ZAOBLENIA_NA_K2

            Dim oblukyK2() As KRUH

            oblukyK2 = OREZ_KRUZNICU(K2, bodyNaOrezanie_k2, bod_na_k2_r_zmensene)

            ' The cut-validity rule is the same as in slot 0.
            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) Or K1.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_K1_LEGITIMITA_STRIHU = True
                If oblukyK1.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
                End If
            End If

            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) Or K2.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_K2_LEGITIMITA_STRIHU = True
                If oblukyK2.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
                End If
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_K1 = oblukyK1(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_K2 = oblukyK2(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(6).VYSLEDNA_KRUZNICA_ZMENSENA = VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA

        End If

        ' Both circles are touched from inside, mirrored, so this block fills slot 7. With the
        ' slot 6 example the fillet centre is (10, −11.2), rounding the lower corner of the shared
        ' region, where the circles cross at (10, −17.3).
        If (IN_K1) And (IN_K2) And (MIRORED) Then

            Dim alfa As Double
            Dim beta As Double
            Dim gama As Double
            Dim a As Double
            Dim b As Double
            Dim c As Double
            Dim k1_zvacseny As Double
            Dim k2_zvacseny As Double
            Dim text As String
            Dim dlzka_stredov As Double
            Dim uhol_k1_stred As Double
            Dim uhol_k2_stred As Double

            Dim k1_stred_zaoblenia As USECKA
            Dim k2_stred_zaoblenia As USECKA
            Dim kolmica1_k1_vyslednej_zaoblovacej_kruznice As USECKA
            Dim kolmica1_k2_vyslednej_zaoblovacej_kruznice As USECKA

            'ROZDELENIE NA CASTI PODLA TYPU ZAOBLENIA

            dlzka_stredov = DLZKA_USECKY(K1.X, K1.Y, K2.X, K2.Y)
            k1_zvacseny = K1.Polomer - R
            ' The sides are the same as in slot 6, so the bound R < (K1.Polomer + K2.Polomer − b)
            ' / 2 applies here too.
            k2_zvacseny = K2.Polomer - R
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA

            text = "strana a = " & a & System.Environment.NewLine &
                   "strana b = " & b & System.Environment.NewLine &
                   "strana c = " & c & System.Environment.NewLine & System.Environment.NewLine &
                   "uhol alfa = " & alfa & System.Environment.NewLine &
                   "uhol beta = " & beta & System.Environment.NewLine &
                   "uhol gama = " & gama & System.Environment.NewLine

            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky

            uhol_k1_stred = uhol_vektora_v_rovine360(K1.X, K1.Y, K2.X, K2.Y)
            uhol_k2_stred = uhol_vektora_v_rovine360(K2.X, K2.Y, K1.X, K1.Y)

            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            ' The signs are swapped compared with slot 6. The tangent points below must use the same
            ' angles.
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "vysledna_kruznica_zaoblenia"
            VYSLEDOK.VYSLEDNA_KRUZNICA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = R
            VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA.TREEVIEW = False

            Dim bod_na_k1 As B
            Dim bod_na_k2 As B
            ' In the slot 6 example the touch points are (13.3, −14.9) on K1 and (6.7, −14.9) on
            ' K2.
            bod_na_k1.Popis = "dotykovy_bod_na_k1"
            bod_na_k1.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            bod_na_k1.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1

            bod_na_k2.Popis = "dotykovy_bod_na_k2"
            bod_na_k2.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            bod_na_k2.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2


            'NA HISTORY NA ROVINE
            'ak je hodnota True tak bod lezi na obluke nie na zabratom kruhovom obvode
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K1 = bod_na_k1
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K2 = bod_na_k2
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K1, K1) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_NA_OBLUKU1 = True
                VYSLEDOK.BOD_NA_OBLUKU1 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_NA_OBLUKU1 = False
                VYSLEDOK.BOD_NA_OBLUKU1 = False
            End If
            If BOD_NA_OBLUKU_ARC(VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K2, K2) Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_NA_OBLUKU2 = True
                VYSLEDOK.BOD_NA_OBLUKU2 = True
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_NA_OBLUKU2 = False
                VYSLEDOK.BOD_NA_OBLUKU2 = False
            End If

            ' This check runs on the full-R angles, before the half pass below.
            If alfa = 0 Or beta = 0 Or gama = 0 Then
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False
            Else
                VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = True
            End If

            Dim VYSLEDNA_KRUZNICA_EXISTUJE As Boolean
            If Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.X) Or
                Double.IsNaN(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Or
                Double.IsInfinity(VYSLEDOK.VYSLEDNA_KRUZNICA.Y) Then
                VYSLEDNA_KRUZNICA_EXISTUJE = False
            Else
                VYSLEDNA_KRUZNICA_EXISTUJE = True
            End If

            If VYSLEDNA_KRUZNICA_EXISTUJE Then
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_KRUZNICA_LEGITIMITA = True
            Else
                VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_KRUZNICA_LEGITIMITA = False
            End If

            If VYSLEDOK.VYSLEDNA_KRUZNICA_LEGITIMITA = False Or VYSLEDOK.UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_KRUZNICA_LEGITIMITA = False Or
               ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).UHLY_V_TROJUHOLNIKU_LEGITIMNITA = False Then
                VYSLEDOK.FUNKCIA_LEGITIMNA = False
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).FUNKCIA_LEGITIMNA = False
            Else
                VYSLEDOK.FUNKCIA_LEGITIMNA = True
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).FUNKCIA_LEGITIMNA = True
            End If

            Dim r_zmensene As Double

            r_zmensene = R / 2
            k1_zvacseny = K1.Polomer - r_zmensene

            k2_zvacseny = K2.Polomer - r_zmensene
            b = dlzka_stredov
            a = k1_zvacseny
            c = k2_zvacseny

            alfa = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).ALFA
            beta = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).BETA
            gama = TROJUHOLNIK_STRANA_STRANA_STRANA(a, b, c).GAMA


            ' priamka z K1 do bodu medzi zvacsenych kruznic, stredove usecky
            k1_stred_zaoblenia.Nazov = "priamka_k1_po_stred_zaoblenia"
            k1_stred_zaoblenia.X1 = K1.X
            k1_stred_zaoblenia.Y1 = K1.Y ' stred kruznic
            k1_stred_zaoblenia.X2 = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, a)
            k1_stred_zaoblenia.Y2 = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, a)

            k2_stred_zaoblenia.Nazov = "priamka_k2_po_stred_zaoblenia"
            k2_stred_zaoblenia.X1 = K2.X
            k2_stred_zaoblenia.Y1 = K2.Y ' stred kruznic
            k2_stred_zaoblenia.X2 = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, c)
            k2_stred_zaoblenia.Y2 = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, c)

            'PRIESECNIK US SPAJAJUCICH STREDY ZMENSENYCH O R KRUZNIC ALEBO KRITICKYCH OBLECENI JE STRED VYSLEDNEJ KRUZNICE
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.nazov = "vysledna_kruznica_zaoblenia"
            ' In the slot 6 example the mirrored half-radius centre is about (10, −14.4).
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.X = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).X
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Y = priesecnik(k1_stred_zaoblenia, k2_stred_zaoblenia).Y
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.Polomer = r_zmensene
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.START_UHOL = 0
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.rozstupovy_uhol = 360

            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.hrubka_ciary = 1
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.KOTVA = False
            VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA.TREEVIEW = False

            Dim bod_na_k1_r As B
            Dim bod_na_k2_r As B
            bod_na_k1_r.Popis = "dotykovy_bod_na_k1"
            bod_na_k1_r.X = K1.X + COS_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            bod_na_k1_r.Y = K1.Y + SIN_ALFA_ZMENENY(uhol_k1_stred - gama, K1.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R = bod_na_k1_r

            bod_na_k2_r.Popis = "dotykovy_bod_na_k2"
            bod_na_k2_r.X = K2.X + COS_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            bod_na_k2_r.Y = K2.Y + SIN_ALFA_ZMENENY(uhol_k2_stred + alfa, K2.Polomer)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R = bod_na_k2_r

            ' SPOJENIE BODOV DOTYKOV S ICH PRISLUSNE MI KRUZNICOU CIRCZ DVE KOLMICE PRIECHOD TYMTO BODOM ( PRIESECNIK DVOCH KOLMIC )
            'PRIESECNIK KOLMIC VYSTYCNYCH NA KRUZNICAH ( IVESTOR PRIAMKY )

            'KOLMICA NA SPOJNICU STREDU K1 S BODOM DOTYKU NA OBLUKE K1
            Dim k1_stred_dotyk As USECKA
            k1_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k1_stred_dotyk.X1 = K1.X
            k1_stred_dotyk.Y1 = K1.Y
            k1_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            k1_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            kolmica1_k1_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K1_DOTYK"
            kolmica1_k1_vyslednej_zaoblovacej_kruznice = KOLMICA(k1_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'KOLMICA NA SPOJNICU MEDZI STREDOM K2 a BODOM DOTYKU NA KRRUZNICI K2
            Dim k2_stred_dotyk As USECKA
            k2_stred_dotyk.Nazov = "PRIAMKA_OD_STREDU_K_PO_DOTYK"
            k2_stred_dotyk.X1 = K2.X
            k2_stred_dotyk.Y1 = K2.Y
            k2_stred_dotyk.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            k2_stred_dotyk.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            kolmica1_k2_vyslednej_zaoblovacej_kruznice.Nazov = "KOLMICA1_K2_DOTYK"
            kolmica1_k2_vyslednej_zaoblovacej_kruznice = KOLMICA(k2_stred_dotyk, 0, 1, 0, 0,
                                                                 0, 0, 100, 0, 0)

            'priesecnik tychto kolmic je stred vysledne zaoblenia

            Dim vypocitany_stred_zaoblenej_kruznice As B = priesecnik(kolmica1_k1_vyslednej_zaoblovacej_kruznice, kolmica1_k2_vyslednej_zaoblovacej_kruznice)
            Dim zaoblovacia_priamka_k1 As USECKA
            Dim zaoblovacia_priamka_k2 As USECKA

            zaoblovacia_priamka_k1.Nazov = "ZAOBLOVACIA_PRIAMKA_K1"
            zaoblovacia_priamka_k1.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k1.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k1.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.X
            zaoblovacia_priamka_k1.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K1.Y

            zaoblovacia_priamka_k2.Nazov = "ZAOBLOVACIA_PRIAMKA_K2"
            zaoblovacia_priamka_k2.X1 = vypocitany_stred_zaoblenej_kruznice.X
            zaoblovacia_priamka_k2.Y1 = vypocitany_stred_zaoblenej_kruznice.Y
            zaoblovacia_priamka_k2.X2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.X
            zaoblovacia_priamka_k2.Y2 = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K2.Y

            VYSLEDOK.VYSLEDNA_KRUZNICA = R_MEDZI_USECKAMI(zaoblovacia_priamka_k1, zaoblovacia_priamka_k2, R).C
            VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
            VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
            VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2

            ' ROZHODNUE DRUH NA KTOROM K1, K2 JE BOD DOTYKU
            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) = True Then
                VYSLEDOK.BOD_MALY_NA_K1 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K1 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_MALY_NA_K1 = VYSLEDOK.BOD_MALY_NA_K1

            If BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) = True Then
                VYSLEDOK.BOD_MALY_NA_K2 = True
            Else
                VYSLEDOK.BOD_MALY_NA_K2 = False
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_MALY_NA_K2 = VYSLEDOK.BOD_MALY_NA_K2


            Dim bod_na_k1_r_zmensene As B
            bod_na_k1_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R

            Dim bodyNaOrezanie_k1(2) As B
            bodyNaOrezanie_k1(0) = PARAMETER_C_START_P(K1)
            bodyNaOrezanie_k1(1) = PARAMETER_C_END_P(K1)
            bodyNaOrezanie_k1(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K1

            Dim oblukyK1() As KRUH

            oblukyK1 = OREZ_KRUZNICU(K1, bodyNaOrezanie_k1, bod_na_k1_r_zmensene)

            Dim bod_na_k2_r_zmensene As B
            bod_na_k2_r_zmensene = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R

            Dim bodyNaOrezanie_k2(2) As B
            bodyNaOrezanie_k2(0) = PARAMETER_C_START_P(K2)
            bodyNaOrezanie_k2(1) = PARAMETER_C_END_P(K2)
            bodyNaOrezanie_k2(2) = ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYLSEDOK_BOD_ZAOBLENIA_NA_K2

            Dim oblukyK2() As KRUH

            oblukyK2 = OREZ_KRUZNICU(K2, bodyNaOrezanie_k2, bod_na_k2_r_zmensene)

            ' The cut-validity rule is the same as in slot 0.
            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_ZAOBLNIA_NA_K1_ZMENSENY_R, K1) Or K1.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_K1_LEGITIMITA_STRIHU = True
                If oblukyK1.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_K1_LEGITIMITA_STRIHU = False
                End If
            End If

            If Not BOD_NA_OBLUKU_ARC(ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).BOD_ZAOBLNIA_NA_K2_ZMENSENY_R, K2) Or K2.rozstupovy_uhol = 360 Then
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
            Else
                ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_K2_LEGITIMITA_STRIHU = True
                If oblukyK2.Length - 1 > 0 Then
                    ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_K2_LEGITIMITA_STRIHU = False
                End If
            End If

            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_K1 = oblukyK1(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_K2 = oblukyK2(0)
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA
            ZAOBLENIE_KRUH_KRUH_VYSLEDOK(7).VYSLEDNA_KRUZNICA_ZMENSENA = VYSLEDOK.VYSLEDNA_KRUZNICA_ZMENSENA

        End If

        ' The returned VYSLEDOK holds the values of the one block that ran. The slot holds the
        ' same values plus the trimmed arcs, the cut-validity flags and the half-radius point
        ' coordinates, which VYSLEDOK does not carry.
        Return VYSLEDOK

    End Function

    ''' <summary>
    ''' Computes a fillet of radius R between the arc K and the line L, the counterpart of
    ''' KRUH_KRUH_ZAOBLENIE. The fillet centre lies where the offset line EKVIDISTANTA(L, R, IN_L)
    ''' (IN_L True: right of L seen from X1 to X2, False: left) meets the offset circle
    ''' EKVIDISTANTA_KRUH(K, R, IN_K) (IN_K True: inside K, False: outside). Of the two crossings
    ''' MIRORED takes the one farther along the offset line. Each call fills one slot of
    ''' ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK, numbered as in KRUH_KRUH_ZAOBLENIE: 0 outside K and left
    ''' of L, 1 the same mirrored, 2 inside K, 3 inside K mirrored, 4 to 7 the same on the right of
    ''' L. Form_zaobli_piamka_kruh lists one row per slot of the eight. As in the sibling, a second pass with R / 2 gives touch points lying between
    ''' the fillet and the corner, which tell which piece of K and of L the fillet cuts off.
    ''' </summary>
    Function KRUH_PRIAMKA_ZAOBLENIE(K As KRUH, L As USECKA, R As Double, IN_K As Boolean, IN_L As Boolean, ByVal MIRORED As Boolean) As KRUH_PRIAMKA_ZAOBLENIE_VYSLEDOK
        Dim VYSLEDOK As KRUH_PRIAMKA_ZAOBLENIE_VYSLEDOK
        ' The slot number is 2·IN_K + 4·IN_L + MIRORED, the same scheme as KRUH_KRUH_ZAOBLENIE
        ' with IN_L in place of IN_K2. Example: IN_K False, IN_L True and MIRORED True give 0 + 4
        ' + 1 = 5.
        VYSLEDOK.VYSLEDNE_RIESENIE_INDEX = 0
        If IN_K Then VYSLEDOK.VYSLEDNE_RIESENIE_INDEX = VYSLEDOK.VYSLEDNE_RIESENIE_INDEX + 2
        If IN_L Then VYSLEDOK.VYSLEDNE_RIESENIE_INDEX = VYSLEDOK.VYSLEDNE_RIESENIE_INDEX + 4
        If MIRORED Then VYSLEDOK.VYSLEDNE_RIESENIE_INDEX = VYSLEDOK.VYSLEDNE_RIESENIE_INDEX + 1

        ' K's centre, as a point, anchors both the touch point on K and the segment to the foot on
        ' the offset line.
        Dim STRED_K As B = PARAMETER_C_STRED_KRUZNICE(K)
        ' Index 0 holds the results for R and index 1 the results for R / 2.
        Dim STRED_ZAOBLENIA(1) As B
        Dim BOD_NA_K(1) As B
        Dim BOD_NA_L(1) As B

        ' Pass 0 uses R, pass 1 uses R / 2 for the cut-off points only.
        For PRECHOD As Integer = 0 To 1
            ' Example: R = 8 gives 8 in pass 0 and 4 in pass 1.
            Dim POLOMER As Double = R / (PRECHOD + 1)
            ' Both offsets are rebuilt from the original L and K on every pass, never from the
            ' previous pass.
            Dim EKV_L As USECKA = EKVIDISTANTA(L, POLOMER, IN_L)
            Dim EKV_K As KRUH = EKVIDISTANTA_KRUH(K, POLOMER, IN_K)
            ' The fillet centre must be POLOMER from L and POLOMER from K's rim, so it lies on
            ' both offsets. Both passes take the same one of the two crossings. If the offset line
            ' misses the offset circle, there is no valid crossing, and only pass 0 is checked for
            ' that.
            Dim PK As PRIESECNIK_KRUZNICE_A_USECKY = PRIESECNIK_MYS_KRUH_PRIAMKA(EKV_K, EKV_L)

            If MIRORED Then STRED_ZAOBLENIA(PRECHOD) = PK.priesecnik_p2 Else STRED_ZAOBLENIA(PRECHOD) = PK.priesecnik_p1
            ' The fillet touches L at the foot of the perpendicular from its centre, and K on the
            ' ray from K's centre through its centre.
            If IN_L Then
                ' Stepping POLOMER from the centre at L's direction plus 90 or plus 270 degrees
                ' moves perpendicular to L and back onto it. For the same IN_L, the choice must
                ' point opposite to the side that EKVIDISTANTA shifted toward; otherwise the point
                ' lands 2·POLOMER from L instead of on it.
                BOD_NA_L(PRECHOD) = BOD_V_ROVINE(STRED_ZAOBLENIA(PRECHOD), POLOMER, uhol_vektora_v_rovine360(L) + 90)
            Else
                BOD_NA_L(PRECHOD) = BOD_V_ROVINE(STRED_ZAOBLENIA(PRECHOD), POLOMER, uhol_vektora_v_rovine360(L) + 270)
            End If
            ' The touch point on K lies K.Polomer from K's centre, toward the fillet centre, for
            ' inside and outside fillets alike. Example: with K at (0,0) radius 20, an outside
            ' fillet centre (15, 20) is 25 away and an inside one (9, 12) is 15 away; both give
            ' the touch point (12, 16), 5 from either centre. A fillet centre at K's own centre
            ' leaves the direction undefined.
            BOD_NA_K(PRECHOD) = BOD_V_ROVINE(STRED_K, K.Polomer, uhol_vektora_v_rovine360(STRED_K, STRED_ZAOBLENIA(PRECHOD)))

            If PRECHOD = 0 Then
                ' Only pass 0's offsets are kept in the result for drawing.
                VYSLEDOK.EKVIDISTANTA_L = EKV_L
                VYSLEDOK.EKVIDISTANTA_K = EKV_K
                Dim PATA As B
                ' The midpoint of the two crossings is the foot of the perpendicular from K's
                ' centre to the offset line, because the perpendicular from a circle's centre
                ' bisects every chord. Example: crossings (4, 3) and (−4, 3) on a circle of radius
                ' 5 about the origin give the foot (0, 3).
                PATA.X = (PK.priesecnik_p1.X + PK.priesecnik_p2.X) / 2
                PATA.Y = (PK.priesecnik_p1.Y + PK.priesecnik_p2.Y) / 2
                VYSLEDOK.KOLMICA_STRED_K_NA_EKVIDISTANTU_L = PRIAMKA_Z_DVOCH_BODOV(STRED_K, PATA)
                ' The triangle of K's centre, the foot on the offset line and the fillet centre
                ' exists only when the offset line reaches the offset circle. A shrunk radius of 0
                ' or less leaves no circle to fillet from inside.
                VYSLEDOK.TROJUHOLNIK_UHLY_LEGITIMITA = Not PK.priesecniky_neexistuju_urcite
                VYSLEDOK.KRUZNICA_LEGITIMITA = LEGITIMITA_BODU(STRED_ZAOBLENIA(0)) And EKV_K.Polomer > 0
            End If
        Next
        ' Only pass 0 decides FUNKCIA_LEGITIMNA. A pass 1 with no crossing affects only the cut
        ' points and the control circle.
        VYSLEDOK.FUNKCIA_LEGITIMNA = VYSLEDOK.TROJUHOLNIK_UHLY_LEGITIMITA And VYSLEDOK.KRUZNICA_LEGITIMITA

        ' Only the full-R touch points get descriptions, and they are what the result reports as
        ' the fillet's touch points.
        BOD_NA_K(0).Popis = "dotykovy_bod_na_k"
        BOD_NA_L(0).Popis = "dotykovy_bod_na_l"
        VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_K = BOD_NA_K(0)
        VYSLEDOK.VYLSEDOK_BOD_ZAOBLENIA_NA_L = BOD_NA_L(0)
        'ak je hodnota True tak bod lezi na obluke a na usecke, nie na ich predlzeni
        VYSLEDOK.BOD_NA_OBLUKU = BOD_NA_OBLUKU_ARC(BOD_NA_K(0), K)
        ' The VERIFIKATOR member of BOD_NA_PRIAMKE gives the on-segment answer. Neither this flag
        ' nor BOD_NA_OBLUKU enters FUNKCIA_LEGITIMNA; both feed only the trimming conditions
        ' below.
        VYSLEDOK.BOD_NA_PRIAMKE = BOD_NA_PRIAMKE(BOD_NA_L(0), L).VERIFIKATOR

        ' The fillet is the shorter arc between the two touch points, counterclockwise from the one
        ' it starts at. Example: touch points at 100 and 180 degrees seen from the fillet centre
        ' give the start 100 (START_UHOL 260) and the span 80.
        Dim UHOL_K As Double = uhol_vektora_v_rovine360(STRED_ZAOBLENIA(0), BOD_NA_K(0))
        Dim UHOL_L As Double = uhol_vektora_v_rovine360(STRED_ZAOBLENIA(0), BOD_NA_L(0))
        Dim ROZSTUP As Double = UHOL_L - UHOL_K
        ' A negative difference wraps into 0 to 360. Example: UHOL_K 350 and UHOL_L 10 give −340,
        ' which becomes 20, so the arc starts at 350 and spans 20.
        If ROZSTUP < 0 Then ROZSTUP = ROZSTUP + 360
        ' When the counterclockwise gap exceeds 180 degrees, the arc starts from the L side
        ' instead. Example: UHOL_K 10 and UHOL_L 350 give 340, so the start becomes 350 and the
        ' span 20. Both statements after Then belong to the single-line If. A gap of exactly 180
        ' keeps the K side as the start.
        If ROZSTUP > 180 Then UHOL_K = UHOL_L : ROZSTUP = 360 - ROZSTUP
        VYSLEDOK.VYSLEDNA_KRUZNICA.nazov = "vysledna_kruznica_zaoblenia"
        VYSLEDOK.VYSLEDNA_KRUZNICA.X = STRED_ZAOBLENIA(0).X
        VYSLEDOK.VYSLEDNA_KRUZNICA.Y = STRED_ZAOBLENIA(0).Y
        VYSLEDOK.VYSLEDNA_KRUZNICA.Polomer = R
        ' The start is stored as 360 minus the angle seen from the fillet centre. An angle of 0
        ' would give 360, which the next line folds to 0, so for angles in [0, 360) START_UHOL
        ' stays in [0, 360).
        VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 360 - UHOL_K
        If VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 360 Then VYSLEDOK.VYSLEDNA_KRUZNICA.START_UHOL = 0
        VYSLEDOK.VYSLEDNA_KRUZNICA.rozstupovy_uhol = ROZSTUP
        VYSLEDOK.VYSLEDNA_KRUZNICA.farba_ciary = Color.Red
        VYSLEDOK.VYSLEDNA_KRUZNICA.typ_ciary = Drawing.Drawing2D.DashStyle.Solid
        VYSLEDOK.VYSLEDNA_KRUZNICA.hrubka_ciary = 2
        ' The adjusted fillet is this same arc, copied after all its fields are set.
        VYSLEDOK.VYSLEDNA_UPRAVENA_KRUZNICA = VYSLEDOK.VYSLEDNA_KRUZNICA

        VYSLEDOK.VYSLEDNA_KRUZNICA_KONTROLNA.nazov = "kontrolna_kruznica_zaoblenia"
        ' The control circle uses pass 1's centre and radius R / 2 and is drawn as a full circle.
        VYSLEDOK.VYSLEDNA_KRUZNICA_KONTROLNA.X = STRED_ZAOBLENIA(1).X
        VYSLEDOK.VYSLEDNA_KRUZNICA_KONTROLNA.Y = STRED_ZAOBLENIA(1).Y
        VYSLEDOK.VYSLEDNA_KRUZNICA_KONTROLNA.Polomer = R / 2
        VYSLEDOK.VYSLEDNA_KRUZNICA_KONTROLNA.START_UHOL = 0
        VYSLEDOK.VYSLEDNA_KRUZNICA_KONTROLNA.rozstupovy_uhol = 360
        ' These half-radius touch points are the selectors that the trimming of K and L below
        ' relies on.
        VYSLEDOK.VYSLEDNY_STRIHACI_BOD_PRE_UPRAVU_KRUZNICE = BOD_NA_K(1)
        VYSLEDOK.VYSLEDNY_STRIHACI_BOD_PRE_UPRAVU_PRIAMKY = BOD_NA_L(1)

        ' K loses the piece between its touch point and the end that the half-radius touch point
        ' lies toward. As for two arcs, the cut is valid only on an arc, not a full circle, and only
        ' when one arc is left.
        VYSLEDOK.VYSLEDNA_UPRAVENA_KRUZNICA_KP = K
        ' By default the result holds the untrimmed K with the flag False. A caller that checks
        ' the flag therefore never replaces K with a failed trim.
        VYSLEDOK.VYSLEDNA_KRUZNICA_KRUZNICA_KP_LEGITIMITA = False
        ' Trimming K needs all of these: a valid fillet, both touch points on K's arc, and K not a
        ' full circle. The result is then used only when OREZ_KRUZNICU returns exactly one arc; an
        ' empty or longer array leaves K unchanged.
        If VYSLEDOK.FUNKCIA_LEGITIMNA And VYSLEDOK.BOD_NA_OBLUKU And BOD_NA_OBLUKU_ARC(BOD_NA_K(1), K) And K.rozstupovy_uhol <> 360 Then
            Dim BODY_NA_OREZANIE_K(2) As B
            BODY_NA_OREZANIE_K(0) = PARAMETER_C_START_P(K)
            BODY_NA_OREZANIE_K(1) = PARAMETER_C_END_P(K)
            BODY_NA_OREZANIE_K(2) = BOD_NA_K(0)
            Dim OBLUKY_K() As KRUH = OREZ_KRUZNICU(K, BODY_NA_OREZANIE_K, BOD_NA_K(1))
            If OBLUKY_K.Length = 1 Then
                VYSLEDOK.VYSLEDNA_UPRAVENA_KRUZNICA_KP = OBLUKY_K(0)
                VYSLEDOK.VYSLEDNA_KRUZNICA_KRUZNICA_KP_LEGITIMITA = True
            End If
        End If

        ' L keeps the part from its touch point away from the half-radius touch point, its
        ' direction unchanged.
        VYSLEDOK.VYSLEDNA_UPRAVENA_PRIAMKA = L
        ' The end of L nearer the half-radius touch point is the one cut off. Example: L from
        ' (0,0) to (100,0), touch point (40,0), half point (30,0): since 30 < 40, X1Y1 moves to
        ' (40,0) and L becomes (40,0)–(100,0). With the half point at (50,0), X2Y2 moves instead,
        ' giving (0,0)–(40,0).
        If DLZKA_USECKY(PARAMETER_L_X1Y1(L), BOD_NA_L(1)) < DLZKA_USECKY(PARAMETER_L_X1Y1(L), BOD_NA_L(0)) Then
            VYSLEDOK.VYSLEDNA_UPRAVENA_PRIAMKA.X1 = BOD_NA_L(0).X
            VYSLEDOK.VYSLEDNA_UPRAVENA_PRIAMKA.Y1 = BOD_NA_L(0).Y
        Else
            VYSLEDOK.VYSLEDNA_UPRAVENA_PRIAMKA.X2 = BOD_NA_L(0).X
            VYSLEDOK.VYSLEDNA_UPRAVENA_PRIAMKA.Y2 = BOD_NA_L(0).Y
        End If
        ' The trimmed line is valid only if the fillet is valid, both touch points lie on the
        ' segment itself and more than 0.001 of length is left. A touch point at an end of L
        ' leaves a zero-length piece, which fails the last test.
        VYSLEDOK.VYSLEDNA_UPRAVENA_PRIAMKA_LEGITIMITA = VYSLEDOK.FUNKCIA_LEGITIMNA And VYSLEDOK.BOD_NA_PRIAMKE And BOD_NA_PRIAMKE(BOD_NA_L(1), L).VERIFIKATOR And DLZKA_USECKY(VYSLEDOK.VYSLEDNA_UPRAVENA_PRIAMKA) > 0.001

        ' The same copy is stored in the table slot and returned.
        ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(VYSLEDOK.VYSLEDNE_RIESENIE_INDEX) = VYSLEDOK
        Return VYSLEDOK

    End Function

End Class
