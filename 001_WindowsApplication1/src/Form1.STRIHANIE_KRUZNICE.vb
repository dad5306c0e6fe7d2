' Splits a whole circle, or an arc of one, at the angles where the cut entries B meet it, and
' picks out the piece that holds the clicked position P. Each angle is measured about the centre
' of C and compared with the click's angle. The piece holding the click is written to the shared
' array STRIHANIE_VYSEC_KRUH, and the remaining pieces go to
' STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA. Start angles are built as 360 minus a cut angle.
' RIESENIE_AKTUALNE_CISLO_RIESENIA records which case decided the result. The whole-circle cases
' also return two marker entries, the arc cases return an empty array, and a path that finds no
' piece empties both shared arrays.
Imports System.Management
Partial Public Class Form1
    Inherits Form
    ''' <summary>
    ''' Holds the label of the case the last call took. It is set to "ZIADNE" at each call's start,
    ''' then to "1" through "11" or to "10_1" through "10_3". Arc tests overwrite it as they run, so
    ''' a label such as "7" can remain even when that case fell through and a later test, or the
    ''' final clearing, decided the result.
    ''' </summary>
    Public RIESENIE_AKTUALNE_CISLO_RIESENIA As String


    ''' <summary>
    ''' C is the circle or arc, B the cut entries, and P the click. TYP True treats C as a whole
    ''' circle. TYP False treats it as the arc given by C.START_UHOL and C.rozstupovy_uhol. The
    ''' result reaches the caller mainly through the two shared arrays, which are resized here with
    ''' ReDim Preserve to upper bound 0 or 1, so any longer array left by an earlier call is cut
    ''' down. The returned array holds only the two whole-circle markers, or nothing.
    ''' </summary>
    Public Function VRAT_VYSLEDNE_BODY_OSTRIHANEJ_KRUZNICE(ByVal C As KRUH, ByVal B() As B, ByVal P As B, ByVal TYP As Boolean) As B()


        ' Reset first, so a call that matches no case reports "ZIADNE" instead of the previous
        ' call's label.
        RIESENIE_AKTUALNE_CISLO_RIESENIA = "ZIADNE"
        ' Starts with no elements and is filled only by the whole-circle cases 1 to 6. Every arc
        ' path returns it still empty.
        Dim VYSLEDNE_BODY() As B = {}
        '' AK TYP JE TRUE vypocet je cast kruznice ak TYP JE false tak je to vypocet s vysekou
        Dim OSTRI_O_KRUZNICE As Boolean = False
        ' The click's angle about the centre of C. Every case is chosen by comparing it with the
        ' cut angles, and the tests compare it with 0 and 360 as its bounds. The arc cases also
        ' compare it with 360 - C.START_UHOL.
        Dim UHOL_VSTUPNEHO_BODU360 As Double = uhol_vektora_v_rovine360(C.X, C.Y, P.X, P.Y)
        'Ak sa jedna o cast kruznice 
        If TYP = True Then


            '' ak nemame ziadne body niesu vypocitane ziaden ostrihaný bod
            If B.Length = 0 Then
                ' With no cut entries there is nothing to split the circle at. Jumping with the
                ' flag still False empties both shared arrays and returns an empty array.
                OSTRI_O_KRUZNICE = False
                GoTo CAST_KRUHU_VYSEK_KRUHU


                '' ak mame len jeden bod do kruhu tak sa nedtrihne nic 
            ElseIf B.Length = 1 Then
                ' A single cut angle cannot bound an arc, because an arc needs two ends, so this
                ' is handled exactly like no entries.
                OSTRI_O_KRUZNICE = False
                GoTo CAST_KRUHU_VYSEK_KRUHU


                '' ak mame presne dva body do strany 
            ElseIf B.Length = 2 Then
                '' najprv zistyime uhol u kazdeho vybodua
                Dim UHLY(1) As Double
                ' Both cut angles come from the same function as the click's angle, so all three
                ' are measured the same way about the centre.
                UHLY(0) = uhol_vektora_v_rovine360(C.X, C.Y, B(0).X, B(0).Y)
                UHLY(1) = uhol_vektora_v_rovine360(C.X, C.Y, B(1).X, B(1).Y)
                ' Two cut angles that match to two decimals mean both entries sit at one place on
                ' the circle. For example, 45.004 and 45.001 both round to 45.00. No arc can be
                ' cut out, so the call ends with empty shared arrays.
                If Math.Round(UHLY(0), 2, MidpointRounding.AwayFromZero) = Math.Round(UHLY(1), 2, MidpointRounding.AwayFromZero) Then
                    OSTRI_O_KRUZNICE = False
                    GoTo CAST_KRUHU_VYSEK_KRUHU
                End If
                '' musime ich zotriediet
                Array.Sort(UHLY)


                ' Cases 1 and 2 both mean the click lies in the gap that wraps through 0 from the
                ' larger angle to the smaller, and they write identical records. Only this test
                ' rounds to two decimals. A click exactly equal to the smaller angle matches none
                ' of the three cases, so nothing is trimmed.
                If Math.Round(UHOL_VSTUPNEHO_BODU360, 2, MidpointRounding.AwayFromZero) < Math.Round(UHLY(0), 2, MidpointRounding.AwayFromZero) And Math.Round(UHOL_VSTUPNEHO_BODU360, 2, MidpointRounding.AwayFromZero) >= 0 And Math.Round(UHOL_VSTUPNEHO_BODU360, 2, MidpointRounding.AwayFromZero) < Math.Round(UHLY(1), 2, MidpointRounding.AwayFromZero) And Math.Round(UHOL_VSTUPNEHO_BODU360, 2, MidpointRounding.AwayFromZero) < Convert.ToDouble(Math.Round(360, 2, MidpointRounding.AwayFromZero)) Then
                    '' prvy scenar vstupny bod je ostrihany tymy bodmi 
                    RIESENIE_AKTUALNE_CISLO_RIESENIA = "1"
                    ' Case 1: the click's angle is below both cut angles, so the arc holding it
                    ' runs from the larger angle round through 0 to the smaller one. Bound 1 gives
                    ' two slots, one marker per cut angle.
                    ReDim Preserve VYSLEDNE_BODY(1)

                    ' Each marker is the centre plus the offsets that COS_ALFA_ZMENENY and
                    ' SIN_ALFA_ZMENENY give for that angle and C.Polomer. After the sort, the red
                    ' marker sits at the smaller angle and the green one at the larger.
                    VYSLEDNE_BODY(0).X = C.X + COS_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    ' The Popis text joins a fixed prefix to the angle the marker was placed at.
                    VYSLEDNE_BODY(0).Popis = "CAST1_OD_ALFA 0st: " & UHLY(0)
                    VYSLEDNE_BODY(0).FARBA = Color.Red


                    VYSLEDNE_BODY(1).X = C.X + COS_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Popis = "CAST2_OD_ALFA 0st: " & UHLY(1)
                    VYSLEDNE_BODY(1).FARBA = Color.Green
                    OSTRI_O_KRUZNICE = True
                    ' Bound 0 keeps exactly one record and drops any extra record an earlier call
                    ' left. This record describes the arc that holds the click.
                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    ' Worked example: cut angles 30 and 120 with the click at 10 give a start of
                    ' 360 - 120 = 240 and a span of (360 - 120) + 30 = 270. That is the arc from
                    ' 120 round through 0 to 30, which contains 10.
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY(1)
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = (360 - UHLY(1)) + UHLY(0)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1  ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    ' Line colour, type and thickness are copied from C unchanged onto each record
                    ' this method writes.
                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ' This array receives the rest of the circle, the part that does not hold the
                    ' click.
                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    ' Continuing the example: start 360 - 30 = 330 and span 360 - 270 = 90, the
                    ' arc from 30 to 120. Because the span is taken as 360 minus the other span,
                    ' the two spans add up to 360.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = 360 - STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                ElseIf UHOL_VSTUPNEHO_BODU360 >= UHLY(1) And UHOL_VSTUPNEHO_BODU360 <= 360 And UHOL_VSTUPNEHO_BODU360 >= 0 And UHOL_VSTUPNEHO_BODU360 >= UHLY(0) Then
                    '' druhy scenar vstupny bod je ostrihany tymy bodmi 
                    RIESENIE_AKTUALNE_CISLO_RIESENIA = "2"
                    ' Reached when the click is at or past the larger cut angle. For example, cut
                    ' angles 30 and 120 with the click at 200 give the same records as the case 1
                    ' example: start 240 and span 270 for the click's arc, start 330 and span 90
                    ' for the rest.
                    ReDim Preserve VYSLEDNE_BODY(1)

                    VYSLEDNE_BODY(0).X = C.X + COS_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Popis = "CAST1_OD_ALFA 0st: " & UHLY(0)
                    VYSLEDNE_BODY(0).FARBA = Color.Red

                    VYSLEDNE_BODY(1).X = C.X + COS_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Popis = "CAST2_OD_ALFA 0st: " & UHLY(1)
                    VYSLEDNE_BODY(1).FARBA = Color.Green
                    OSTRI_O_KRUZNICE = True

                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY(1)
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = (360 - UHLY(1)) + UHLY(0)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:2  ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = 360 - STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary


                ElseIf UHOL_VSTUPNEHO_BODU360 > UHLY(0) And UHOL_VSTUPNEHO_BODU360 < UHLY(1) And UHOL_VSTUPNEHO_BODU360 > 0 And UHOL_VSTUPNEHO_BODU360 < 360 Then
                    ''treti scenar vstupny bod je ostrihany tymy bodmi 
                    RIESENIE_AKTUALNE_CISLO_RIESENIA = "3"
                    ' Case 3: the click lies strictly between the two cut angles, so the arc
                    ' holding it does not cross 0, and its span is just the difference of the two
                    ' angles.
                    ReDim Preserve VYSLEDNE_BODY(1)

                    VYSLEDNE_BODY(0).X = C.X + COS_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Popis = "CAST1_OD_ALFA 0st: " & UHLY(0)
                    VYSLEDNE_BODY(0).FARBA = Color.Red

                    VYSLEDNE_BODY(1).X = C.X + COS_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Popis = "CAST2_OD_ALFA 0st: " & UHLY(1)
                    VYSLEDNE_BODY(1).FARBA = Color.Green
                    OSTRI_O_KRUZNICE = True

                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    ' Example: cut angles 30 and 120 with the click at 60 give start 360 - 30 =
                    ' 330 and span 120 - 30 = 90 for the arc holding the click.
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY(0)
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY(1) - UHLY(0)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:3  ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol

                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    ' The rest runs from the larger cut angle round through 0 to the smaller one.
                    ' In the same example that is start 360 - 120 = 240 and span 360 - 90 = 270.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY(1)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = 360 - STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary



                End If


                '' AK MAME VIAC AKO DVA PRIESECNIKY S KRUHOM ----------------------------------------------------------------------------------------------------------------------------------------
            ElseIf B.Length > 2 Then
                '' aj ich zotriedit a zistime ci ho   ostriha 
                Dim UHLY(B.Length - 1) As Double
                ' For three or more cut entries, every angle is taken and then sorted ascending,
                ' so UHLY(0) is the smallest and the last slot the largest.
                For i = 0 To UHLY.Length - 1


                    UHLY(i) = uhol_vektora_v_rovine360(C.X, C.Y, B(i).X, B(i).Y)
                Next

                Array.Sort(UHLY)


                ' Case 4 applies when the click, rounded to two decimals, is below every cut
                ' angle. The arc holding it then runs from the largest angle through 0 to the
                ' smallest. The later tests do not round, so a click that rounds equal to the
                ' smallest angle while still lying below it matches none of the three cases.
                If Math.Round(UHOL_VSTUPNEHO_BODU360, 2, MidpointRounding.AwayFromZero) < Math.Round(UHLY(0), 2, MidpointRounding.AwayFromZero) And Math.Round(UHOL_VSTUPNEHO_BODU360, 2, MidpointRounding.AwayFromZero) >= 0 And Math.Round(UHOL_VSTUPNEHO_BODU360, 2, MidpointRounding.AwayFromZero) < Math.Round(UHLY(UHLY.Length - 1), 2, MidpointRounding.AwayFromZero) And Math.Round(UHOL_VSTUPNEHO_BODU360, 2, MidpointRounding.AwayFromZero) < Convert.ToDouble(Math.Round(360, 2, MidpointRounding.AwayFromZero)) Then
                    '' 1. Prvu moznost ze os x  k obsahuje vstupny bod
                    RIESENIE_AKTUALNE_CISLO_RIESENIA = "4"
                    ' The two markers always go at UHLY(0) and UHLY(1), the two smallest cut
                    ' angles. The arc records below use the angles that actually bound the click.
                    ReDim Preserve VYSLEDNE_BODY(1)

                    VYSLEDNE_BODY(0).X = C.X + COS_ALFA_ZMENENY(UHLY(0), C.Polomer)


                    VYSLEDNE_BODY(0).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Popis = "CAST1_OD_ALFA 0st: " & UHLY(0)
                    VYSLEDNE_BODY(0).FARBA = Color.Red

                    VYSLEDNE_BODY(1).X = C.X + COS_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Popis = "CAST2_OD_ALFA 0st: " & UHLY(1)
                    VYSLEDNE_BODY(1).FARBA = Color.Green
                    OSTRI_O_KRUZNICE = True

                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    ' Example with cut angles 20, 100, 200 and 300 and the click at 10: start 360
                    ' - 300 = 60 and span 360 - 300 + 20 = 80, the arc from 300 through 0 to 20.
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY(UHLY.Length - 1)
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = 360 - UHLY(UHLY.Length - 1) + UHLY(0)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1VACSIE AKO 2  ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    ' The rest is a single record from the smallest cut angle onward: start 340
                    ' and span 360 - 80 = 280 in that example. The inner angles 100 and 200 do not
                    ' split it.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = 360 - STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA VACSIE AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                ElseIf UHOL_VSTUPNEHO_BODU360 >= UHLY(UHLY.Length - 1) And UHOL_VSTUPNEHO_BODU360 <= 360 And UHOL_VSTUPNEHO_BODU360 >= 0 And UHOL_VSTUPNEHO_BODU360 >= UHLY(0) Then
                    '' 2. moznost ze os x k neobsahuje vstupny bod

                    RIESENIE_AKTUALNE_CISLO_RIESENIA = "5"
                    ' Case 5: the click is at or past the largest cut angle. With the same angles
                    ' and the click at 330, it writes the same records as the case 4 example.
                    ReDim Preserve VYSLEDNE_BODY(1)

                    VYSLEDNE_BODY(0).X = C.X + COS_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Popis = "CAST1_OD_ALFA 0st: " & UHLY(0)
                    VYSLEDNE_BODY(0).FARBA = Color.Red

                    VYSLEDNE_BODY(1).X = C.X + COS_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Popis = "CAST2_OD_ALFA 0st: " & UHLY(1)
                    VYSLEDNE_BODY(1).FARBA = Color.Green


                    OSTRI_O_KRUZNICE = True

                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY(UHLY.Length - 1)
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = 360 - UHLY(UHLY.Length - 1) + UHLY(0)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:2 vacsie ako 2 ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = 360 - STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA vycsie ako 2 ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary


                ElseIf UHOL_VSTUPNEHO_BODU360 > UHLY(0) And UHOL_VSTUPNEHO_BODU360 < UHLY(UHLY.Length - 1) And UHOL_VSTUPNEHO_BODU360 > 0 And UHOL_VSTUPNEHO_BODU360 < 360 Then
                    '' 3. moznost vstupny bod je uzatvoreny medzi bodmi
                    RIESENIE_AKTUALNE_CISLO_RIESENIA = "6"
                    ' Case 6: the click lies strictly between the smallest and largest cut angles.
                    ' At least one angle is therefore below it and one above, which keeps
                    ' MENSIE(0) and VACSIE(0) in range further down.
                    ReDim Preserve VYSLEDNE_BODY(1)

                    VYSLEDNE_BODY(0).X = C.X + COS_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(0), C.Polomer)
                    VYSLEDNE_BODY(0).Popis = "CAST1_OD_ALFA 0st: " & UHLY(0)
                    VYSLEDNE_BODY(0).FARBA = Color.Red

                    VYSLEDNE_BODY(1).X = C.X + COS_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Y = C.Y + SIN_ALFA_ZMENENY(UHLY(1), C.Polomer)
                    VYSLEDNE_BODY(1).Popis = "CAST2_OD_ALFA 0st: " & UHLY(1)
                    VYSLEDNE_BODY(1).FARBA = Color.Green
                    OSTRI_O_KRUZNICE = True


                    ''treba zistit vacsi a mensi uhol od vstupneho bodu ako ma lexikograficky prvy
                    '' mensi
                    Dim MENSIE() As Double = {}
                    Dim VACSIE() As Double = {}
                    ' UHLY is already ascending, so both lists fill in ascending order, and an
                    ' angle equal to the click joins neither. Reversing MENSIE afterwards puts the
                    ' nearest angle below the click at MENSIE(0). VACSIE(0) is already the nearest
                    ' angle above.
                    For i = 0 To UHLY.Length - 1
                        If UHLY(i) < UHOL_VSTUPNEHO_BODU360 Then
                            ReDim Preserve MENSIE(MENSIE.Length)
                            MENSIE(MENSIE.Length - 1) = UHLY(i)
                        ElseIf UHLY(i) > UHOL_VSTUPNEHO_BODU360 Then
                            ReDim Preserve VACSIE(VACSIE.Length)
                            VACSIE(VACSIE.Length - 1) = UHLY(i)
                        End If
                    Next
                    ''otocim MENSIE
                    Array.Reverse(MENSIE)
                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    ' Example with cut angles 20, 100, 200 and 300 and the click at 150: MENSIE
                    ' becomes 100, 20 and VACSIE becomes 200, 300. That gives start 360 - 100 =
                    ' 260 and span 200 - 100 = 100 for the piece holding the click.
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - MENSIE(0)
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = VACSIE(0) - MENSIE(0)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:3 VACSIE AKO 2  ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    ' The rest is one record from the nearest angle above round to the nearest
                    ' angle below: start 360 - 200 = 160 and span 360 - 100 = 260 in that example.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - VACSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = 360 - STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                End If
            End If
            ''   VYSECNIK  upl>U-1
            ''   obsahuje jeden bod alebo 2 body
            ''   dalsie podmienky upl je < RO a ReO je < 360
        ElseIf TYP = False Then
            ' For an arc, exactly two cut entries give no result. The jump leaves the flag False,
            ' so both shared arrays are emptied and an empty array is returned.
            If B.Length = 2 Then
                GoTo CAST_KRUHU_VYSEK_KRUHU
            End If

            ' Case 7: in the 360-minus form, the arc runs from 360 - C.START_UHOL to that value
            ' plus C.rozstupovy_uhol. This test needs the end below 360, so the arc does not cross
            ' 0, and the click strictly inside. For example, START_UHOL 300 and span 200 give 60
            ' to 260, and a click at 150 qualifies. With START_UHOL 0 the start becomes 360 and
            ' this test cannot hold, so that arc is left to case 8.
            If UHOL_VSTUPNEHO_BODU360 > 360 - C.START_UHOL And UHOL_VSTUPNEHO_BODU360 < (360 - C.START_UHOL) + C.rozstupovy_uhol And ((360 - C.START_UHOL) + C.rozstupovy_uhol) < 360 Then
                ''1 možno čosi
                RIESENIE_AKTUALNE_CISLO_RIESENIA = "7"

                ' Only three or more cut entries are handled here. With fewer, which here means 0
                ' or 1, the label stays "7" and control goes on to the later tests.
                If B.Length > 2 Then
                    Dim UHLY(B.Length - 1) As Double
                    For i = 0 To UHLY.Length - 1


                        ' Angles of all the cut entries. They are not sorted until after the split
                        ' below.
                        UHLY(i) = uhol_vektora_v_rovine360(C.X, C.Y, B(i).X, B(i).Y)
                    Next
                    '' idem prehladat body ktore su mensie ako g(x) a zobrat najvacsi a ktore su vacsie ako g(x) a zobrat najmensi
                    Dim VACSIE() As Double = {}
                    Dim MENSIE() As Double = {}
                    ' VACSIE collects angles above the click and MENSIE angles below it. An angle
                    ' equal to the click goes to neither list.
                    For i = 0 To UHLY.Length - 1
                        '' najst vacsi 
                        If UHLY(i) > UHOL_VSTUPNEHO_BODU360 Then
                            ReDim Preserve VACSIE(VACSIE.Length)
                            VACSIE(VACSIE.Length - 1) = UHLY(i)
                        End If


                        If UHLY(i) < UHOL_VSTUPNEHO_BODU360 Then
                            ReDim Preserve MENSIE(MENSIE.Length)

                            MENSIE(MENSIE.Length - 1) = UHLY(i)

                        End If
                    Next


                    '' sprint VACSIE
                    Dim MENSIE_STR As String = ""
                    ' Builds MENSIE_STR from VACSIE first, then a dashed separator line, then
                    ' MENSIE, one angle per line, in the order they were collected.
                    For i = 0 To VACSIE.Length - 1
                        MENSIE_STR = MENSIE_STR & VACSIE(i) & Environment.NewLine

                    Next

                    MENSIE_STR = MENSIE_STR & Environment.NewLine & " ------------- " & Environment.NewLine
                    '' sprint MENSIE
                    For i = 0 To MENSIE.Length - 1
                        MENSIE_STR = MENSIE_STR & MENSIE(i) & Environment.NewLine

                    Next


                    '' zotriedin

                    Array.Sort(VACSIE)
                    ' After sorting, MENSIE ends with the nearest angle below the click and VACSIE
                    ' starts with the nearest angle above it. Three layouts are handled: one above
                    ' with two or more below, one below with two or more above, or two or more on
                    ' each side. Exactly one on each side, or an empty side, matches none and
                    ' falls through to the next test.
                    Array.Sort(MENSIE)
                    '' ked g dosiahne VY<HV4 VOL < 360  prkryva p2  alebo ked dosiahne najvacsi MEN jeho najmensi alebo 
                    If VACSIE.Length - 1 = 0 And MENSIE.Length - 1 > 0 Then
                        ' One cut angle above the click and two or more below. Example for the arc
                        ' 60 to 260 with the click at 150 and cut angles 60, 100 and 260: MENSIE
                        ' sorts to 60, 100 and VACSIE holds 260. The click's piece then starts at
                        ' 360 - 100 = 260 with span 260 - 100 = 160.
                        ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                        STRIHANIE_VYSEC_KRUH(0).X = C.X
                        STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                        STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - MENSIE(MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = VACSIE(0) - MENSIE(MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                        ' The rest of the arc below the click runs from the lowest to the highest
                        ' angle in MENSIE: start 360 - 60 = 300 and span 100 - 60 = 40 in the
                        ' example. Nothing is written for the part above, because VACSIE holds
                        ' only the one angle that closes the click's piece.
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = MENSIE(MENSIE.Length - 1) - MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                        ' Returning here skips the clearing at the label, so both shared arrays
                        ' keep what was just written. VYSLEDNE_BODY is still empty at this point.
                        Return VYSLEDNE_BODY

                    ElseIf MENSIE.Length - 1 = 0 And VACSIE.Length - 1 > 0 Then
                        ' One cut angle below the click and two or more above. The click's piece
                        ' runs from MENSIE(0), the only lower angle, up to the nearest angle
                        ' above.
                        ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                        STRIHANIE_VYSEC_KRUH(0).X = C.X
                        STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                        STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - MENSIE(0)
                        STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = VACSIE(0) - MENSIE(0)
                        STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                        ' The remaining piece covers all of VACSIE, from its smallest to its
                        ' largest angle. For example, VACSIE holding 200 and 260 gives start 160
                        ' and span 60.
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = VACSIE(VACSIE.Length - 1) - VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                        Return VYSLEDNE_BODY

                    ElseIf MENSIE.Length - 1 > 0 And VACSIE.Length - 1 > 0 Then
                        ' Two or more angles on each side. The click's piece lies between the
                        ' nearest angles on either side, and the rest comes back as two records.
                        ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                        STRIHANIE_VYSEC_KRUH(0).X = C.X
                        STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                        STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - MENSIE(MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = VACSIE(0) - MENSIE(MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                        ' Bound 1 keeps exactly two records: slot 0 spans the angles below the
                        ' click and slot 1 the angles above it. Example: MENSIE 60, 100 and VACSIE
                        ' 200, 260 with the click at 150 give the click's piece start 260 and span
                        ' 100, slot 0 start 300 and span 40, and slot 1 start 160 and span 60.
                        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1)

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = MENSIE(MENSIE.Length - 1) - MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Polomer = C.Polomer
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL = 360 - VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol = VACSIE(VACSIE.Length - 1) - VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).hrubka_ciary = C.hrubka_ciary

                        Return VYSLEDNE_BODY
                    End If

                End If
            End If

            ' Case 8 handles an arc whose C.START_UHOL is 0. That arc runs from 0 to
            ' C.rozstupovy_uhol in the angle measure, and the click must lie strictly inside it
            ' with the span below 360. For example, span 180 with a click at 90 qualifies. The
            ' handling below matches case 7 step for step.
            If C.START_UHOL = 0 And UHOL_VSTUPNEHO_BODU360 > C.START_UHOL And UHOL_VSTUPNEHO_BODU360 < C.rozstupovy_uhol And C.rozstupovy_uhol < 360 Then
                ''2mozno čosi
                RIESENIE_AKTUALNE_CISLO_RIESENIA = "8"

                ' As in case 7, only three or more cut entries are handled. Otherwise the label
                ' stays "8" and control goes on to the next tests.
                If B.Length > 2 Then
                    Dim UHLY(B.Length - 1) As Double
                    For i = 0 To UHLY.Length - 1


                        UHLY(i) = uhol_vektora_v_rovine360(C.X, C.Y, B(i).X, B(i).Y)
                    Next
                    '' idem prehladat body ktore su mensie ako g(x) a zobrat najvacsi a ktore su vacsie ako g(x) a zobrat najmensi
                    Dim VACSIE() As Double = {}
                    Dim MENSIE() As Double = {}
                    ' Same split as case 7: angles above the click go to VACSIE, angles below to
                    ' MENSIE, and ties go to neither.
                    For i = 0 To UHLY.Length - 1
                        '' najst vacsi 
                        If UHLY(i) > UHOL_VSTUPNEHO_BODU360 Then
                            ReDim Preserve VACSIE(VACSIE.Length)
                            VACSIE(VACSIE.Length - 1) = UHLY(i)
                        End If


                        If UHLY(i) < UHOL_VSTUPNEHO_BODU360 Then
                            ReDim Preserve MENSIE(MENSIE.Length)

                            MENSIE(MENSIE.Length - 1) = UHLY(i)

                        End If
                    Next


                    '' sprint VACSIE
                    Dim MENSIE_STR As String = ""
                    For i = 0 To VACSIE.Length - 1
                        MENSIE_STR = MENSIE_STR & VACSIE(i) & Environment.NewLine

                    Next

                    MENSIE_STR = MENSIE_STR & Environment.NewLine & " ------------- " & Environment.NewLine
                    '' sprint MENSIE
                    For i = 0 To MENSIE.Length - 1
                        MENSIE_STR = MENSIE_STR & MENSIE(i) & Environment.NewLine

                    Next


                    '' zotriedin

                    Array.Sort(VACSIE)
                    Array.Sort(MENSIE)
                    '' ked g dosiahne VY<HV4 VOL < 360  prkryva p2  alebo ked dosiahne najvacsi MEN jeho najmensi alebo 
                    If VACSIE.Length - 1 = 0 And MENSIE.Length - 1 > 0 Then
                        ' Example with span 180, the click at 90 and cut angles 10, 40 and 180:
                        ' MENSIE sorts to 10, 40 and VACSIE holds 180. The click's piece gets
                        ' start 360 - 40 = 320 and span 140, and the rest gets start 350 and span
                        ' 30.
                        ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                        STRIHANIE_VYSEC_KRUH(0).X = C.X
                        STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                        STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - MENSIE(MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = VACSIE(0) - MENSIE(MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = MENSIE(MENSIE.Length - 1) - MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary
                        Return VYSLEDNE_BODY

                    ElseIf MENSIE.Length - 1 = 0 And VACSIE.Length - 1 > 0 Then
                        ' One lower angle and two or more higher ones. The records are built
                        ' exactly as in the matching case 7 branch.
                        ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                        STRIHANIE_VYSEC_KRUH(0).X = C.X
                        STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                        STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - MENSIE(0)
                        STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = VACSIE(0) - MENSIE(0)
                        STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = VACSIE(VACSIE.Length - 1) - VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary
                        Return VYSLEDNE_BODY

                    ElseIf MENSIE.Length - 1 > 0 And VACSIE.Length - 1 > 0 Then
                        ' Two or more angles on each side. As in case 7, this writes the click's
                        ' piece plus two remaining pieces.
                        ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                        STRIHANIE_VYSEC_KRUH(0).X = C.X
                        STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                        STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - MENSIE(MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = VACSIE(0) - MENSIE(MENSIE.Length - 1)


                        STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                        ' Grows the array to two slots so that the lower run and the upper run
                        ' each get a record.
                        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1)

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = MENSIE(MENSIE.Length - 1) - MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Polomer = C.Polomer
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL = 360 - VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol = VACSIE(VACSIE.Length - 1) - VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).hrubka_ciary = C.hrubka_ciary

                        ' Each successful branch returns before the label, so the clearing there
                        ' never touches these records.
                        Return VYSLEDNE_BODY

                    End If
                    '' vstupny bod vo vysek nie je
                End If
            End If

            ' Case 9: the arc's end, 360 - C.START_UHOL + C.rozstupovy_uhol, passes 360, so the
            ' arc crosses 0. This test takes a click in the part after 0, between 0 and end - 360.
            ' Example: START_UHOL 60 and span 120 give 300 to 420, that is 300 to 360 and then 0
            ' to 60, and a click at 30 qualifies. There is no count guard here, so 0 or 1 entries
            ' also reach the code below and match no branch.
            If 360 - C.START_UHOL + C.rozstupovy_uhol > 360 And 360 - C.START_UHOL + C.rozstupovy_uhol - 360 > UHOL_VSTUPNEHO_BODU360 And 0 < UHOL_VSTUPNEHO_BODU360 Then
                '' 3 alt
                ''medzi 0 a R-O
                RIESENIE_AKTUALNE_CISLO_RIESENIA = "9"
                ' One angle per cut entry. A bound of B.Length - 1 gives an empty array when B has
                ' no entries.
                Dim UHOL_BODOV((B.Length - 1)) As Double
                For j = 0 To UHOL_BODOV.Length - 1


                    UHOL_BODOV(j) = uhol_vektora_v_rovine360(C.X, C.Y, B(j).X, B(j).Y)
                Next
                '' ak je uhol oboch bodov medzi nulou a Ruhol-Sulhom tak to pryc 
                Dim presnost As Integer = 3
                Dim UHLY_PREHODIT As Boolean
                Dim k2 As Boolean
                ' Every angle from 0 up to end - 360, compared at three decimals, gets 360 added.
                ' The whole arc then becomes one increasing run from 360 - C.START_UHOL to the
                ' end. In the example, cut angles 300, 330, 10 and 60 become 300, 330, 370 and
                ' 420.
                For k = 0 To B.Length - 1


                    UHLY_PREHODIT = Math.Round(UHOL_BODOV(k), presnost, MidpointRounding.AwayFromZero) >= 0
                    k2 = Math.Round(UHOL_BODOV(k), presnost, MidpointRounding.AwayFromZero) <= Math.Round(360 - C.START_UHOL + C.rozstupovy_uhol - 360, presnost, MidpointRounding.AwayFromZero)


                    If Math.Round(UHOL_BODOV(k), presnost, MidpointRounding.AwayFromZero) >= 0 And Math.Round(UHOL_BODOV(k), presnost, MidpointRounding.AwayFromZero) <= Math.Round(360 - C.START_UHOL + C.rozstupovy_uhol - 360, presnost, MidpointRounding.AwayFromZero) Then
                        UHOL_BODOV(k) = UHOL_BODOV(k) + 360
                    End If
                Next

                ''andom najdem body ktory su mensi ako u1 a vacsi ako u2 a zislim ktory z dsposobov ostrihania to je
                Array.Sort(UHOL_BODOV)

                ' Lists the shifted, sorted angles into the string UHLY, one per line.
                Dim UHLY As String = ""
                For i = 0 To UHOL_BODOV.Length - 1
                    UHLY = UHLY & UHOL_BODOV(i) & Environment.NewLine

                Next

                ' The click lies in the shifted part, so it is compared as click + 360. In the
                ' example, 390 splits the angles into UHLY_MENSIE 300, 330, 370 and UHLY_VACSIE
                ' 420. Both lists come out ascending because UHOL_BODOV is sorted, and an angle
                ' equal to click + 360 joins neither.
                Dim UHLY_MENSIE() As Double = {}
                Dim UHLY_VACSIE() As Double = {}
                For i = 0 To UHOL_BODOV.Length - 1
                    If UHOL_BODOV(i) < UHOL_VSTUPNEHO_BODU360 + 360 Then
                        ReDim Preserve UHLY_MENSIE(UHLY_MENSIE.Length)
                        UHLY_MENSIE(UHLY_MENSIE.Length - 1) = UHOL_BODOV(i)
                    ElseIf UHOL_BODOV(i) > UHOL_VSTUPNEHO_BODU360 + 360 Then
                        ReDim Preserve UHLY_VACSIE(UHLY_VACSIE.Length)
                        UHLY_VACSIE(UHLY_VACSIE.Length - 1) = UHOL_BODOV(i)

                    End If
                Next

                ' Text of the split, with lower angles prefixed "L " and upper angles prefixed
                ' "P".
                Dim MENSIE_STR As String = ""
                For i = 0 To UHLY_MENSIE.Length - 1
                    MENSIE_STR = MENSIE_STR & "L " & UHLY_MENSIE(i) & Environment.NewLine

                Next

                For i = 0 To UHLY_VACSIE.Length - 1
                    MENSIE_STR = MENSIE_STR & "P" & UHLY_VACSIE(i) & Environment.NewLine

                Next
                '' pozn√°mka ak je len jeden uhol vacsi alebo menši tak to treba nejakým spogsobom pregnirovat teda co mensi alebo vacsi pokial aspoň jeden 
                If UHLY_MENSIE.Length - 1 = 0 And UHLY_VACSIE.Length - 1 > 0 Then

                    ' One angle below the click and two or more above. The click's piece spans
                    ' from UHLY_MENSIE(0) to UHLY_VACSIE(0).
                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY_VACSIE(0) - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    ' Every value in UHLY_VACSIE is above click + 360, so 360 minus one of them is
                    ' negative, and adding 360 brings the start back into range. For example, an
                    ' upper angle of 380 gives 360 - 380 + 360 = 340.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY_VACSIE(0) + 360
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = UHLY_VACSIE(UHLY_VACSIE.Length - 1) - UHLY_VACSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                    Return VYSLEDNE_BODY

                ElseIf UHLY_VACSIE.Length - 1 = 0 And UHLY_MENSIE.Length - 1 > 0 Then

                    ' One angle above the click and two or more below. In the example, the click's
                    ' piece starts at 360 - 370 + 360 = 350 with span 420 - 370 = 50. That is the
                    ' arc from 10 to 60, which holds the click at 30.
                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY_MENSIE(UHLY_MENSIE.Length - 1) + 360
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY_VACSIE(UHLY_VACSIE.Length - 1) - UHLY_MENSIE(UHLY_MENSIE.Length - 1)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    ' The rest is the lower run: start 360 - 300 = 60 and span 370 - 300 = 70 in
                    ' the example. That is the arc from 300 through 0 to 10.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = UHLY_MENSIE(UHLY_MENSIE.Length - 1) - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                    Return VYSLEDNE_BODY

                ElseIf UHLY_VACSIE.Length - 1 > 0 And UHLY_MENSIE.Length - 1 > 0 Then
                    ' Two or more angles on each side. This writes the click's piece between the
                    ' nearest angles, plus two records for the rest.
                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    ' The nearest lower angle may or may not have been shifted, so the start is
                    ' formed with an extra 360 and then brought back. For example, 360 - 330 + 360
                    ' = 390 becomes 30. A lower angle of exactly 360 gives 360, which is written
                    ' as 0.
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY_MENSIE(UHLY_MENSIE.Length - 1) + 360

                    If STRIHANIE_VYSEC_KRUH(0).START_UHOL > 360 Then
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = STRIHANIE_VYSEC_KRUH(0).START_UHOL - 360
                    End If
                    If STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 Then
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 0
                    End If


                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY_VACSIE(0) - UHLY_MENSIE(UHLY_MENSIE.Length - 1)


                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    ' Slot 0 covers the lower run from its first angle to its last.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = UHLY_MENSIE(UHLY_MENSIE.Length - 1) - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                    ' ReDim Preserve to bound 1 keeps slot 0 and adds slot 1 for the upper run.
                    ' Its start gets the same +360 as in the first branch, because every upper
                    ' angle is above 360.
                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Polomer = C.Polomer
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL = 360 - UHLY_VACSIE(0) + 360
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol = UHLY_VACSIE(UHLY_VACSIE.Length - 1) - UHLY_VACSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).hrubka_ciary = C.hrubka_ciary

                    Return VYSLEDNE_BODY
                End If
            End If

            ' Case 10: the same kind of arc that crosses 0, but the click lies in the part before
            ' 0, between 360 - C.START_UHOL and 360. With START_UHOL 60 and span 120, a click at
            ' 320 qualifies. As in case 9 there is no count guard.
            If 360 - C.START_UHOL + C.rozstupovy_uhol > 360 And 360 - C.START_UHOL < UHOL_VSTUPNEHO_BODU360 And 360 > UHOL_VSTUPNEHO_BODU360 Then
                ''medzi S-O a 360
                RIESENIE_AKTUALNE_CISLO_RIESENIA = "10"
                Dim UHOL_BODOV((B.Length - 1)) As Double
                For j = 0 To UHOL_BODOV.Length - 1


                    UHOL_BODOV(j) = uhol_vektora_v_rovine360(C.X, C.Y, B(j).X, B(j).Y)
                Next
                '' ak je uhol bodu medzi nulou a Ruhol-Sulhom tak sa posunie o 360
                Dim presnost As Integer = 3
                Dim UHLY_PREHODIT As Boolean
                Dim k2 As Boolean
                ' Same shift as case 9. With the arc 300 to 420, cut angles 300, 310, 340, 20 and
                ' 60 become 300, 310, 340, 380 and 420.
                For k = 0 To B.Length - 1


                    UHLY_PREHODIT = Math.Round(UHOL_BODOV(k), presnost, MidpointRounding.AwayFromZero) >= 0
                    k2 = Math.Round(UHOL_BODOV(k), presnost, MidpointRounding.AwayFromZero) <= Math.Round(360 - C.START_UHOL + C.rozstupovy_uhol - 360, presnost, MidpointRounding.AwayFromZero)


                    If Math.Round(UHOL_BODOV(k), presnost, MidpointRounding.AwayFromZero) >= 0 And Math.Round(UHOL_BODOV(k), presnost, MidpointRounding.AwayFromZero) <= Math.Round(360 - C.START_UHOL + C.rozstupovy_uhol - 360, presnost, MidpointRounding.AwayFromZero) Then
                        UHOL_BODOV(k) = UHOL_BODOV(k) + 360
                    End If
                Next

                Array.Sort(UHOL_BODOV)

                Dim UHLY As String = ""
                For i = 0 To UHOL_BODOV.Length - 1
                    UHLY = UHLY & UHOL_BODOV(i) & Environment.NewLine

                Next

                ' Here the click already lies in the unshifted range, so it is compared as it
                ' stands. A click at 320 splits the example into UHLY_MENSIE 300, 310 and
                ' UHLY_VACSIE 340, 380, 420.
                Dim UHLY_MENSIE() As Double = {}
                Dim UHLY_VACSIE() As Double = {}
                For i = 0 To UHOL_BODOV.Length - 1
                    If UHOL_BODOV(i) < UHOL_VSTUPNEHO_BODU360 Then
                        ReDim Preserve UHLY_MENSIE(UHLY_MENSIE.Length)
                        UHLY_MENSIE(UHLY_MENSIE.Length - 1) = UHOL_BODOV(i)
                    ElseIf UHOL_BODOV(i) > UHOL_VSTUPNEHO_BODU360 Then
                        ReDim Preserve UHLY_VACSIE(UHLY_VACSIE.Length)
                        UHLY_VACSIE(UHLY_VACSIE.Length - 1) = UHOL_BODOV(i)

                    End If
                Next

                Dim MENSIE_STR As String = ""
                For i = 0 To UHLY_MENSIE.Length - 1
                    MENSIE_STR = MENSIE_STR & "L " & UHLY_MENSIE(i) & Environment.NewLine

                Next

                For i = 0 To UHLY_VACSIE.Length - 1
                    MENSIE_STR = MENSIE_STR & "P" & UHLY_VACSIE(i) & Environment.NewLine

                Next

                If UHLY_MENSIE.Length - 1 = 0 And UHLY_VACSIE.Length - 1 > 0 Then
                    ' One angle below the click and two or more above. The click's piece runs from
                    ' that angle to the nearest angle above.
                    RIESENIE_AKTUALNE_CISLO_RIESENIA = "10_1"

                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY_VACSIE(0) - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    ' Upper angles may or may not have been shifted, so 360 is added and then
                    ' taken off again when the result passes 360. For example, 340 gives 380 and
                    ' then 20, while a shifted 380 gives 340 and is kept. A result of exactly 360
                    ' becomes 0.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY_VACSIE(0) + 360

                    If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL > 360 Then
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL - 360
                    End If
                    If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 Then
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 0
                    End If

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = UHLY_VACSIE(UHLY_VACSIE.Length - 1) - UHLY_VACSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                    Return VYSLEDNE_BODY

                ElseIf UHLY_VACSIE.Length - 1 = 0 And UHLY_MENSIE.Length - 1 > 0 Then
                    ' One angle above the click and two or more below.
                    RIESENIE_AKTUALNE_CISLO_RIESENIA = "10_2"

                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    ' Every lower angle here is below the click, which is below 360, so none was
                    ' shifted. The start therefore comes out 360 above the plain form, for example
                    ' 310 gives 410.
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY_MENSIE(UHLY_MENSIE.Length - 1) + 360
                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY_VACSIE(UHLY_VACSIE.Length - 1) - UHLY_MENSIE(UHLY_MENSIE.Length - 1)
                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = UHLY_MENSIE(UHLY_MENSIE.Length - 1) - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                    Return VYSLEDNE_BODY

                ElseIf UHLY_VACSIE.Length - 1 > 0 And UHLY_MENSIE.Length - 1 > 0 Then
                    ' Two or more angles on each side. Example with the click at 320 and sorted
                    ' angles 300, 310, 340, 380, 420: the click's piece gets start 410, brought
                    ' back to 50, and span 340 - 310 = 30.
                    RIESENIE_AKTUALNE_CISLO_RIESENIA = "10_3"

                    ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                    STRIHANIE_VYSEC_KRUH(0).X = C.X
                    STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                    STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                    STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY_MENSIE(UHLY_MENSIE.Length - 1) + 360

                    If STRIHANIE_VYSEC_KRUH(0).START_UHOL > 360 Then
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = STRIHANIE_VYSEC_KRUH(0).START_UHOL - 360
                    End If
                    If STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 Then
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 0
                    End If


                    STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY_VACSIE(0) - UHLY_MENSIE(UHLY_MENSIE.Length - 1)


                    STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                    ' Slot 0 holds the lower run: start 60 and span 10 in the example. The range
                    ' checks after it leave such values unchanged.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = UHLY_MENSIE(UHLY_MENSIE.Length - 1) - UHLY_MENSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                    If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL > 360 Then
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL - 360
                    End If
                    If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 Then
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 0
                    End If

                    ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1)

                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).X = C.X
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Y = C.Y
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Polomer = C.Polomer
                    ' Slot 1 holds the upper run: start 360 - 340 + 360 = 380, brought back to 20
                    ' by the checks below, and span 420 - 340 = 80.
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL = 360 - UHLY_VACSIE(0) + 360
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol = UHLY_VACSIE(UHLY_VACSIE.Length - 1) - UHLY_VACSIE(0)
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol


                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).farba_ciary = C.farba_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).typ_ciary = C.typ_ciary
                    STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).hrubka_ciary = C.hrubka_ciary

                    If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL > 360 Then
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL = STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL - 360
                    End If
                    If STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL = 360 Then
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL = 0
                    End If
                    Return VYSLEDNE_BODY
                End If
            End If

            ' Case 11: when C.START_UHOL equals C.rozstupovy_uhol, the arc's end is exactly 360,
            ' so cases 7, 9 and 10 cannot apply. The click must lie strictly between the arc's
            ' start and 360. For example, both values at 90 give the arc 270 to 360, and a click
            ' at 300 qualifies.
            If C.START_UHOL = C.rozstupovy_uhol And UHOL_VSTUPNEHO_BODU360 > (360 - C.START_UHOL) And UHOL_VSTUPNEHO_BODU360 < 360 Then
                '' 4 alt
                '' medzi u2 a 360
                RIESENIE_AKTUALNE_CISLO_RIESENIA = "11"
                ' Only three or more cut entries are handled. With fewer, the label stays "11",
                ' and since this is the last test, the clearing at the label empties both arrays.
                If B.Length > 2 Then
                    Dim UHOL_BODOV(B.Length - 1) As Double
                    For j = 0 To UHOL_BODOV.Length - 1


                        UHOL_BODOV(j) = uhol_vektora_v_rovine360(C.X, C.Y, B(j).X, B(j).Y)
                        ' An angle of exactly 0 is the arc's end at 360, so it is moved there and
                        ' counts as above the click rather than below it.
                        If UHOL_BODOV(j) = 0 Then
                            UHOL_BODOV(j) = 360
                        End If
                    Next

                    '' andom najdem body ktory su mensi ako u1 a vacsi ako u2 a zislim ktory z dsposibov ostrihania to je
                    Dim UHLY_VACSIE() As Double = {}
                    Dim UHLY_MENSIE() As Double = {}

                    For i = 0 To UHOL_BODOV.Length - 1
                        ' As in case 7, UHLY_VACSIE collects angles above the click and
                        ' UHLY_MENSIE angles below it.
                        If UHOL_BODOV(i) > UHOL_VSTUPNEHO_BODU360 Then
                            ReDim Preserve UHLY_VACSIE(UHLY_VACSIE.Length)
                            UHLY_VACSIE(UHLY_VACSIE.Length - 1) = UHOL_BODOV(i)
                        End If
                        If UHOL_BODOV(i) < UHOL_VSTUPNEHO_BODU360 Then
                            ReDim Preserve UHLY_MENSIE(UHLY_MENSIE.Length)
                            UHLY_MENSIE(UHLY_MENSIE.Length - 1) = UHOL_BODOV(i)
                        End If
                    Next
                    '' zistime kere su vacsie
                    Dim MENSIE_STR As String = ""
                    For i = 0 To UHLY_VACSIE.Length - 1
                        MENSIE_STR = MENSIE_STR & UHLY_VACSIE(i) & Environment.NewLine

                    Next

                    MENSIE_STR = MENSIE_STR & Environment.NewLine & " ------------- " & Environment.NewLine
                    For i = 0 To UHLY_MENSIE.Length - 1
                        MENSIE_STR = MENSIE_STR & UHLY_MENSIE(i) & Environment.NewLine

                    Next
                    '' pozn√°mka ak je len jeden uhol vacsi alebo menši tak to treba nejakým spogsobom pregnirovat teda co mensi alebo vacsi pokial aspoň jeden
                    '' zotriedim ich 
                    Array.Sort(UHLY_VACSIE)
                    Array.Sort(UHLY_MENSIE)
                    ' Same three layouts as case 7. Example with the arc 270 to 360, the click at
                    ' 300 and cut angles 270, 290, 330 and 0: UHLY_MENSIE is 270, 290 and
                    ' UHLY_VACSIE is 330, 360, which leads to the last branch.
                    If UHLY_VACSIE.Length - 1 = 0 And UHLY_MENSIE.Length - 1 > 0 Then

                        ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                        STRIHANIE_VYSEC_KRUH(0).X = C.X
                        STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                        STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                        ' A single upper angle. The click's piece runs from the nearest lower
                        ' angle up to it, and the rest is the lower run alone.
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY_MENSIE(UHLY_MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY_VACSIE(0) - UHLY_MENSIE(UHLY_MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY_MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = UHLY_MENSIE(UHLY_MENSIE.Length - 1) - UHLY_MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                        Return VYSLEDNE_BODY

                    ElseIf UHLY_MENSIE.Length - 1 = 0 And UHLY_VACSIE.Length - 1 > 0 Then
                        ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                        STRIHANIE_VYSEC_KRUH(0).X = C.X
                        STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                        STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                        ' A single lower angle. The click's piece starts there, and the rest is
                        ' the whole upper run.
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY_MENSIE(0)
                        STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY_VACSIE(0) - UHLY_MENSIE(0)
                        STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0)

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY_VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = UHLY_VACSIE(UHLY_VACSIE.Length - 1) - UHLY_VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                        Return VYSLEDNE_BODY

                    ElseIf UHLY_MENSIE.Length - 1 > 0 And UHLY_VACSIE.Length - 1 > 0 Then
                        ReDim Preserve STRIHANIE_VYSEC_KRUH(0)

                        STRIHANIE_VYSEC_KRUH(0).X = C.X
                        STRIHANIE_VYSEC_KRUH(0).Y = C.Y
                        STRIHANIE_VYSEC_KRUH(0).Polomer = C.Polomer
                        ' In the example, the click's piece starts at 360 - 290 = 70 with span 330
                        ' - 290 = 40.
                        STRIHANIE_VYSEC_KRUH(0).START_UHOL = 360 - UHLY_MENSIE(UHLY_MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol = UHLY_VACSIE(0) - UHLY_MENSIE(UHLY_MENSIE.Length - 1)
                        STRIHANIE_VYSEC_KRUH(0).nazov = "RIESENIE=:1 VACSIE AKO 2 (NEZAVRETA K) ST_U=: " & STRIHANIE_VYSEC_KRUH(0).START_UHOL & " RO_U=: " & STRIHANIE_VYSEC_KRUH(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_KRUH(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_KRUH(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_KRUH(0).hrubka_ciary = C.hrubka_ciary

                        ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1)

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).Polomer = C.Polomer
                        ' Slot 0 gets start 360 - 270 = 90 and span 20. Slot 1 gets start 360 -
                        ' 330 = 30 and span 30, the part from 330 to the arc's end at 360.
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL = 360 - UHLY_MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol = UHLY_MENSIE(UHLY_MENSIE.Length - 1) - UHLY_MENSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(0).hrubka_ciary = C.hrubka_ciary

                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).X = C.X
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Y = C.Y
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).Polomer = C.Polomer
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL = 360 - UHLY_VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol = UHLY_VACSIE(UHLY_VACSIE.Length - 1) - UHLY_VACSIE(0)
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).nazov = "VYSLEDOK STRIHANIA RIES 3 VACSIA AKO 2  ST=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).START_UHOL & " RU=: " & STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).rozstupovy_uhol


                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).farba_ciary = C.farba_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).typ_ciary = C.typ_ciary
                        STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(1).hrubka_ciary = C.hrubka_ciary
                        Return VYSLEDNE_BODY
                    End If
                End If
            End If

        End If

' Reached by the early jumps, after any whole-circle case, and whenever no arc case returned.
CAST_KRUHU_VYSEK_KRUHU:
        ' The flag is False whenever no whole-circle case cut the circle. ReDim Preserve to bound
        ' -1 then leaves each shared array with zero elements, so records from an earlier call do
        ' not remain.
        If OSTRI_O_KRUZNICE = False Then
            ReDim Preserve STRIHANIE_VYSEC_KRUH(-1)
            ReDim Preserve STRIHANIE_VYSEC_VYSLEDOK_STRIHANIA_KRUZNICA(-1)


        End If
        ' The arc branch never fills VYSLEDNE_BODY, so this returns the two markers only after
        ' cases 1 to 6, and an empty array otherwise.
        Return VYSLEDNE_BODY
    End Function
End Class
