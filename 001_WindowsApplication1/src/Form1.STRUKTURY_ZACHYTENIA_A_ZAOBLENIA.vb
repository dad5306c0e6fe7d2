' Declares only data structures nested in Form1, with no methods, so each is a plain value type
' whose fields other Form1 code fills and reads. Every Dim inside a Structure is a public field. A
' New or default instance starts with zero numbers, False booleans and Nothing for arrays, strings
' and bitmaps. Several structures pair an integer FAZA with input and output members, so one value
' holds both what went in and what came out. Assigning any of them copies its fields, but array
' and Bitmap fields stay references shared by both copies.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sequential layout keeps the fields in declared order; a structure already gets this by
    ''' default, so the attribute states the layout rather than changing it.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZACHYTENY_BOD

        Dim ZACHYTENY_BOD_INDEX As Integer

    End Structure

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZACHYTENY_NULOVY_BOD

        Dim ZACHYTENY_NULOVY_BOD_INDEX As Integer

    End Structure

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZACHYTENA_USECKA

        Dim ZACHYTENA_USECKA_INDEX As Integer
        ''' <summary>
        ''' These Boolean flags are separate fields, so nothing in the structure keeps them mutually
        ''' exclusive; several can be True at once and the reading code decides which one counts.
        ''' </summary>
        Dim ZACHYTENA_USECKA_BOD_ZACIATOCNY As Boolean
        Dim ZACHYTENA_USECKA_BOD_KONCOVY As Boolean
        Dim ZACHYTENA_USECKA_BOD_STREDOVY As Boolean
        Dim ZACHYTENA_USECKA_BOD_NA_PRIAMKE As Boolean
        Dim ZACHYTENA_USECKA_CELKOVO As Boolean
        Dim ZACHYTENA_USECKA_BOD_NA_USECKE As B
    End Structure

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZACHYTENY_OBLUK

        Dim ZACHYTENY_OBLUK_INDEX As Integer
        Dim ZACHYTENY_OBLUK_STRED_KRUZNICE As Boolean
        Dim ZACHYTENY_OBLUK_ZACHYTENY_POLOMER As Boolean
        Dim ZACHYTENY_OBLUK_MEDZI_START_A_KONCOM As Boolean
        Dim ZACHYTENY_OBLUK_START_BOD As Boolean
        Dim ZACHYTENY_OBLUK_KONCOVY_BOD As Boolean
        Dim ZACHYTENY_OBLUK_STRED_OBLUKU As Boolean
    End Structure

    ''' <summary>
    ''' A fresh value has LEGITIMITA False, a Nothing array and a Nothing string, so code must check
    ''' POLE_OBJEKTOV_PROFILU for Nothing before indexing it.
    ''' </summary>
    Public Structure ZAREZANIE_SPIRALA_A_ROZIDENIE_STR

        Dim POLE_OBJEKTOV_PROFILU() As OBJEKTY_PROFILU
        Dim RETAZEC_CHYBY As String
        Dim LEGITIMITA As Boolean

    End Structure

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZAOBLENIE_V_LISTBOXE
        Dim K As KRUH
        Dim VERIFIKATOR As Boolean
        ''' <summary>
        ''' A default value holds 0 here, which is also the index of the first list item, so 0 alone
        ''' does not show whether an item was really chosen.
        ''' </summary>
        Dim VYBRANY_INDEX_V_LISTBOXE As Integer
    End Structure

    Public Structure nove_zaoblenie_vysledok

        ''' <summary>
        ''' One Dim with implicit line continuation after each comma declares all these fields; each
        ''' name takes the type written right after it.
        ''' </summary>
        Dim l1_vystup_neuparveny As USECKA, l2_vystup_neupraveny As USECKA, priesecnik_priamok As B, ekvidistanta_l1_ab As USECKA, ekvidistanta_l1_ba As USECKA,
                ekvidistanta_l2_ab As USECKA, ekvidistanta_l2_ba As USECKA, pries_ekv_a As B, pries_ekv_b As B, vektor_a As USECKA, vektor_b As USECKA, stred_obluku As B,
                 rovnobeznost As Boolean
        Dim dotykovy_bod_na_l1 As B, dotykovy_bod_na_l2 As B, vysledna_kruznica As KRUH, uhol_od_stredu_zaoblenia_po_dotyk_na_l1 As Double, uhol_od_stredu_zaoblenia_po_dotyk_na_l2 As Double, vnutorny_uhol_priamok As Double,
                vysledok_pre_porovnanie_l1 As B, vysledok_pre_porovnanie_l2 As B
        Dim L_od_stredu_zaoblenia_po_dotykovy_bod_na_l1 As USECKA, L_od_stredu_zaoblenia_po_dotykovy_bod_na_l2 As USECKA, stredova_priamka_medzi_l1_a_l2 As USECKA,
        l1_vystup_upraveny As USECKA, l2_vystup_upraveny As USECKA


    End Structure

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZAOBLENIA_EKVIDISTANTY

        ''' <summary>
        ''' Copying this structure keeps the same OBJEKTY array, so changing an element through one
        ''' copy changes it in the other; only assigning a new array separates them.
        ''' </summary>
        Dim OBJEKTY() As OBJEKTY_PROFILU
        Dim TYP_LL As Boolean
        Dim TYP_LK As Boolean
        Dim TYP_KL As Boolean
        Dim TYP_KK As Boolean

    End Structure

    Public Structure ZAOBLENY_ROH

        Dim C As KRUH
        Dim L1_VYSTUPNA As USECKA
        Dim L2_VYSTUPNA As USECKA

    End Structure

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZRKADLENIE_UDALOST

        ''' <summary>
        ''' FAZA starts at 0 in a new value, so a phase of 0 and a never-set value look the same.
        ''' </summary>
        Dim FAZA As Integer
        Dim OSA_ZRKADLENIA As USECKA
        Dim VSTUPNE_BODY_ZRKADLENIA() As BOD_A_INDEX
        Dim VSTUPNE_PRIAMKY_ZRKADLENIA() As PRIAMKA_A_INDEX
        Dim VSTUPNE_KRUZNICE_ZRKADLENIA() As KRUH_A_INDEX
        Dim VYSLEDOK_ZRKADLENIA_BOD() As B
        Dim VYSLEDOK_ZRKADLENIA_PRIAMKA() As USECKA
        Dim VYSLEDOK_ZRKADLENIA_KRUZNICA() As KRUH
        Dim POMOCNA As String

    End Structure

    Public Structure ZNACKA_OBRAZOK

        ''' <summary>
        ''' OBR is a reference, so every copy of this structure points at the same Bitmap, and
        ''' disposing it through one copy leaves the others holding a disposed image.
        ''' </summary>
        Dim OBR As Bitmap
        Dim POZICIA As B

    End Structure

    Public Structure ZNACKA_OBYCAJNA
        Dim BOD As B
        Dim RADIUS As Double
        ''' <summary>
        ''' UHOL is Single while RADIUS is Double; when they are used together UHOL widens to Double
        ''' but keeps only Single precision.
        ''' </summary>
        Dim UHOL As Single
        Dim KOMENTAR As String

    End Structure

    Public Structure ZNACKA_OBYCAJNA_SIPKA_STR

        Dim VEKTOR As USECKA

    End Structure

    Public Structure ZNACKA_POPISOK
        Dim POZICIA As B
        Dim POPIS As String
    End Structure

    Public Structure ZNACKA_SIPKA

        Dim PRIAMKA As USECKA
        Dim FARBA As System.Drawing.Color

    End Structure


    ''' <summary>
    ''' Chamfer shapes for ZRAZ_HRANU_PS.TYP_HRANY; 1 to 7 are the panels of Form_zraz_hranu, and
    ''' PRAVA, the unset 0, is shown as DEFAULT_PRAVA.
    ''' </summary>
    Public Enum STRANA
        ''' <summary>
        ''' PRAVA is 0, so a ZRAZ_HRANU_PS created with New or left at its default already has
        ''' TYP_HRANY equal to PRAVA.
        ''' </summary>
        PRAVA = 0
        DEFAULT_PRAVA = 1
        LAVA = 2
        RADENA = 3
        OBLUK = 4
        ZAKRIVENA = 5
        KRUHOVA_LAVA = 6
        NATIAHNUTA = 7
    End Enum

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZRAZ_HRANU_PS

        ''' <summary>
        ''' TYP_HRANY is an Integer, not STRANA, so any integer can be stored without error;
        ''' comparing it with a STRANA member goes through that member's Integer value.
        ''' </summary>
        Dim TYP_HRANY As Integer
        Dim FAZA As Integer
        Dim P1_VSTUP As PRIAMKA_A_INDEX
        Dim P2_VSTUP As PRIAMKA_A_INDEX
        Dim P1_VYSTUP As USECKA
        Dim P2_VYSTUP As USECKA
        Dim P3_VYSTUP As USECKA
        Dim UHOL As Double
        Dim VELKOST As Double
        Dim VELKOST2 As Double
        Dim REALNE As Boolean
        Dim PRIESECNIK As B

    End Structure

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZAOBLI_HRANU_OBLUK_OBLUK

        Dim FAZA As Integer
        Dim C1_VSTUP As KRUH_A_INDEX
        Dim C1_VYSTUP As KRUH
        Dim C2_VSTUP As KRUH_A_INDEX
        Dim C2_VYSTUP As KRUH
        Dim C_VYSTUP As KRUH
        Dim VELKOST As Double
        Dim REALNE As Boolean

    End Structure

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZAOBLI_HRANU_OBLUK_PRIAMKA

        Dim FAZA As Integer
        Dim P1_VSTUP As PRIAMKA_A_INDEX
        Dim P1_VYSTUP As USECKA
        Dim C1_VSTUP As KRUH_A_INDEX
        Dim C1_VYSTUP As KRUH
        Dim C_VYSTUP As KRUH
        Dim VELKOST As Double
        Dim REALNE As Boolean


    End Structure

    <System.Runtime.InteropServices.StructLayout(LayoutKind.Sequential)>
    Public Structure ZAOBLI_HRANU_PS

        Dim FAZA As Integer
        Dim P1_VSTUP As PRIAMKA_A_INDEX
        Dim P2_VSTUP As PRIAMKA_A_INDEX
        Dim P1_VYSTUP As USECKA
        Dim P2_VYSTUP As USECKA
        Dim C_VYSTUP As KRUH
        Dim VELKOST As Double
        Dim REALNE As Boolean
        Dim PRIESECNIK As B


    End Structure

    ''' <summary>
    ''' Carries no StructLayout attribute, yet as a structure it gets the same sequential layout as
    ''' the ones that do.
    ''' </summary>
    Public Structure ZAOBLENIE_PK
        Dim K_NOVA As KRUH
        Dim K_UPRAVENA As KRUH
        Dim p_UPRAVENA As USECKA
    End Structure

End Class
