' Declares the nested Structure types that the other parts of the partial Form1 class use to carry
' geometry, annotation, operation, history and UI state between methods. B and KRUH are the base
' records, and many of the other structures are built from them and from USECKA. No structure has
' constructors, methods or field initializers. Every field therefore starts at its type's default:
' 0, False, Nothing, Color.Empty or DashStyle.Solid. Members declared with Dim inside a Structure
' are Public, so every part of Form1 reads and writes them directly. CIELOVE_PARAMETRE_Z_STR and
' MINI_SIPKA_STR exist only when the ZDVOJENA_DEKLARACIA constant evaluates True.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Combines two B values with a whole INTERPOLACIA, so assigning this structure or passing it
    ''' ByVal copies every nested B, KRUH and USECKA field. The INTERPOLACIA array fields
    ''' (BODY_PLUS, BODY_MINUS, BODY_NA_OBLUKU) are only referenced, so their contents stay shared
    ''' between copies.
    ''' </summary>
    Structure FREZOVACIE_PARAMATRE_K

        Dim BOD_ZAC As B
        Dim BOD_KON As B
        Dim TYP_INTERPOLACIE As INTERPOLACIA

    End Structure


    ''' <summary>
    ''' Has the same two B fields as FREZOVACIE_PARAMATRE_K but no INTERPOLACIA member. Because the
    ''' two are distinct types, one cannot be assigned to the other; the fields must be copied one
    ''' by one.
    ''' </summary>
    Structure FREZOVACIE_PARAMETRE_L

        Dim BOD_ZAC As B
        Dim BOD_KON As B

    End Structure


    ''' <summary>
    ''' Four independent Booleans that all start False. Nothing here makes exactly one of them True,
    ''' so code reading it has to cope with none or several being set.
    ''' </summary>
    Structure CHLADENIE_STR

        Dim VZDUCH As Boolean
        Dim VODA As Boolean
        Dim VNUTORNE As Boolean
        Dim ZIADNE As Boolean

    End Structure

    ''' <summary>
    ''' Pairs an Integer OPERACIA with arrays grouped by element type, and the structure does not
    ''' fix how many elements each array holds. Every array starts as Nothing, so it must be ReDim'd
    ''' before indexing, and UBound on a Nothing array throws ArgumentNullException.
    ''' </summary>
    Structure FREZOVACIE_OPERACIE

        Dim OPERACIA As Integer
        Dim RETAZEC() As String
        Dim PREPINAC() As Boolean
        Dim CELE_CISLO() As Integer
        Dim PLAVAJUCE_CISLO() As Double
        Dim BODY() As B
        ''' <summary>
        ''' Stored inline as a value, so a copy of the operation gets its own flags, while the array
        ''' fields around it are shared between copies.
        ''' </summary>
        Dim CHLADENIE As CHLADENIE_STR
        Dim PROFILY() As UNIVERZALNY_PROFIL_STR
        Dim TVORIACE_PROFILY() As String

    End Structure

    ''' <summary>
    ''' Four Doubles that default to 0, with no range or sign check. NABEH has the same shape under
    ''' different names, but as a separate type it cannot be assigned from this one.
    ''' </summary>
    Structure NABEH_VYBEH_PARAMETRE

        Dim UHOL As Double
        Dim POLOMER As Double
        Dim DLZKA As Double
        Dim KOLME_PRIB As Double

    End Structure

    ''' <summary>
    ''' ID defaults to 0, which cannot be told apart from a stored 0 by looking at ID alone. JE is
    ''' the only field here that can tell them apart, and it stays False unless set.
    ''' </summary>
    Structure ID_PROFILU_NA_KTOROM_JE_BOD_STRUKTURA
        Dim JE As Boolean
        Dim ID As Integer
    End Structure


    ''' <summary>
    ''' Holds seven payloads of different types, each followed by a Boolean companion. The structure
    ''' enforces no exclusivity, so any number of the _JE flags may be True at once, and a payload
    ''' keeps its old values when its flag is cleared.
    ''' </summary>
    Structure KOTOVACI_PRVOK
        Dim PRIAMKA_KOTA As PRIAMKA_KOTA_STR
        Dim PRIAMKA_KOTA_JE As Boolean
        Dim DVA_BODY_KOTA As DVA_BODY_KOTA_STR
        Dim DVA_BODY_KOTA_JE As Boolean
        Dim UHLOVA_DVE_PRIAMKY_KOTA As DVE_PRIAMKY_UHOL_KOTA_STR
        Dim UHLOVA_DVE_PRIAMKY_KOTA_JE As Boolean
        Dim OBLUKOVA_UHLOVA_KOTA As OBLUKOVA_KOTA_STR
        Dim OBLUKOVA_UHLOVA_KOTA_JE As Boolean
        Dim POLOMEROVA_KOTA As POLOMEROVA_KOTA_STR
        Dim POLOMEROVA_KOTA_JE As Boolean
        Dim PRIEMEROVA_KOTA As PRIEMEROVA_KOTA_STR
        Dim PRIEMEROVA_KOTA_JE As Boolean
        Dim DVE_SUSTREDNE_K_KOTA As DVE_SUSTREDNE_KRUZNICE_KOTA_STR
        Dim DVE_SUSTREDNE_K_KOTA_JE As Boolean
    End Structure

    ''' <summary>
    ''' TYP is a plain Integer, not an Enum, so the type itself allows any value. It defaults to 0
    ''' like the rest.
    ''' </summary>
    Structure DVA_BODY_KOTA_STR
        Dim PRIMARNY_P As B
        Dim SEKUNDARNY_P As B
        Dim UMIESTNENIE_P As B
        Dim TYP As Integer
        Dim GRAFIKA As GRAFIKA_KOTY_DVA_BODY
    End Structure

    ''' <summary>
    ''' Reuses GRAFIKA_KOTY_OBLUKOVEJ, whose KOTA is a KRUH rather than a USECKA, and which also
    ''' carries its own TYP separate from the TYP declared here.
    ''' </summary>
    Structure DVE_PRIAMKY_UHOL_KOTA_STR
        Dim PRIMARNA_L As USECKA
        Dim SEKUNDARNA_L As USECKA
        Dim UMIESTNENIE_P As B
        Dim TYP As Integer
        Dim GRAFIKA As GRAFIKA_KOTY_OBLUKOVEJ
    End Structure

    ''' <summary>
    ''' The two KRUH values are stored as independent copies, so a later change to a source KRUH is
    ''' not seen here.
    ''' </summary>
    Structure DVE_SUSTREDNE_KRUZNICE_KOTA_STR
        Dim PRIMARNA_K As KRUH
        Dim SEKUNDARNA_K As KRUH
        Dim UMIESTNENIE_P As B
        Dim TYP As Integer
        Dim GRAFIKA As GRAFIKA_KOTY_DVE_K_SUSTREDNE
    End Structure

    ''' <summary>
    ''' Differs from GRAFIKA_KOTY_POLOMEROVEJ only by the second USECKA, VEKTOR_SIPKY2. Both store
    ''' KOTA as a KRUH.
    ''' </summary>
    Structure GRAFIKA_KOTY_PRIEMEROVEJ


        Dim USECKA1 As USECKA
        Dim KOTA As KRUH

        Dim VEKTOR_SIPKY1 As USECKA
        Dim VEKTOR_SIPKY2 As USECKA

        ''' <summary>
        ''' HODNOTA is a Double and RETAZEC_PREVEDENIA a separate String, and nothing in the
        ''' structure keeps them in step. Whoever changes one has to refresh the other.
        ''' </summary>
        Dim HODNOTA As Double
        Dim BOD_UMIESTNENIA_KOTY As B

        Dim RETAZEC_PREVEDENIA As String

    End Structure

    Structure GRAFIKA_KOTY_POLOMEROVEJ


        Dim USECKA1 As USECKA
        Dim KOTA As KRUH
        Dim VEKTOR_SIPKY1 As USECKA
        Dim HODNOTA As Double
        Dim BOD_UMIESTNENIA_KOTY As B
        Dim RETAZEC_PREVEDENIA As String

    End Structure
    ''' <summary>
    ''' Has exactly the same field list as GRAFIKA_KOTY_DVA_BODY. As distinct types, the two still
    ''' cannot be assigned to each other even though their layouts match.
    ''' </summary>
    Structure GRAFIKA_KOTY_PRIAMKOVEJ


        Dim USECKA1 As USECKA
        Dim USECKA2 As USECKA
        Dim KOTA As USECKA

        Dim VEKTOR_SIPKY1 As USECKA
        Dim VEKTOR_SIPKY2 As USECKA

        Dim HODNOTA As Double
        Dim BOD_UMIESTNENIA_KOTY As B

        Dim RETAZEC_PREVEDENIA As String

    End Structure

    Structure GRAFIKA_KOTY_DVA_BODY

        Dim USECKA1 As USECKA
        Dim USECKA2 As USECKA
        Dim KOTA As USECKA

        Dim VEKTOR_SIPKY1 As USECKA
        Dim VEKTOR_SIPKY2 As USECKA

        Dim HODNOTA As Double
        Dim BOD_UMIESTNENIA_KOTY As B

        Dim RETAZEC_PREVEDENIA As String

    End Structure

    ''' <summary>
    ''' Unlike the straight-line variants, it stores KOTA as a KRUH and adds an Integer TYP. That
    ''' TYP defaults to 0 and is independent of the TYP in the structure that embeds it.
    ''' </summary>
    Structure GRAFIKA_KOTY_OBLUKOVEJ

        Dim USECKA1 As USECKA
        Dim USECKA2 As USECKA
        Dim KOTA As KRUH

        Dim VEKTOR_SIPKY1 As USECKA
        Dim VEKTOR_SIPKY2 As USECKA

        Dim HODNOTA As Double
        Dim BOD_UMIESTNENIA_KOTY As B

        Dim RETAZEC_PREVEDENIA As String

        Dim TYP As Integer

    End Structure
    ''' <summary>
    ''' Combines one USECKA KOTA with two KRUH values, OBLUK_KOTA1 and OBLUK_KOTA2. It has no
    ''' USECKA1 or USECKA2, unlike the other GRAFIKA_KOTY structures.
    ''' </summary>
    Structure GRAFIKA_KOTY_DVE_K_SUSTREDNE

        Dim KOTA As USECKA

        Dim VEKTOR_SIPKY1 As USECKA
        Dim VEKTOR_SIPKY2 As USECKA

        Dim OBLUK_KOTA1 As KRUH
        Dim OBLUK_KOTA2 As KRUH

        Dim HODNOTA As Double
        Dim BOD_UMIESTNENIA_KOTY As B

        Dim RETAZEC_PREVEDENIA As String


    End Structure


    ''' <summary>
    ''' The base record used throughout the class. Besides X and Y it carries Uhol, X_Posun, Y_Posun
    ''' and Mierka as Doubles, all 0 until set. Any product with Mierka is therefore 0 unless Mierka
    ''' was assigned first.
    ''' </summary>
    Structure B
        Dim X As Double
        Dim Y As Double
        Dim Uhol As Double

        ''' <summary>
        ''' Structures get no = operator, and ValueType.Equals compares every field. Two B values
        ''' with the same X and Y but a different Popis, FARBA, ID or flag are not Equal, so compare
        ''' X and Y directly when only position matters.
        ''' </summary>
        Dim Popis As String
        ''' <summary>
        ''' Defaults to Color.Empty, whose alpha is 0, not to an opaque color.
        ''' </summary>
        Dim FARBA As Color

        Dim X_Posun As Double
        Dim Y_Posun As Double

        Dim Mierka As Double

        Dim ID As Integer

        Dim KOTVA As Boolean

        Dim TREEVIEW As Boolean
    End Structure

    ''' <summary>
    ''' Both arrays start as Nothing. Growing one with ReDim Preserve allocates a new array and
    ''' copies all existing elements each time.
    ''' </summary>
    Structure DXF_IMPORT
        Dim L() As USECKA
        Dim K() As KRUH
    End Structure


    ''' <summary>
    ''' The three arrays are independent, so their lengths are not tied together.
    ''' </summary>
    Structure KOTOVANIE_VSTUPNE_DATA_STR
        Dim BODY() As B
        Dim PRIAMKY() As USECKA
        Dim KRUZNICE() As KRUH
    End Structure

    ''' <summary>
    ''' Stores X, Y and Polomer together with START_UHOL, rozstupovy_uhol and line attributes. The
    ''' structure does not record an angle unit, and no field is range-checked.
    ''' </summary>
    Structure KRUH

        Dim X As Double
        Dim Y As Double
        Dim Polomer As Double

        Dim START_UHOL As Double
        Dim rozstupovy_uhol As Double
        ''' <summary>
        ''' The default value of DashStyle is Solid, because Solid is the enumeration's zero member.
        ''' </summary>
        Dim typ_ciary As DashStyle
        Dim hrubka_ciary As Integer
        ''' <summary>
        ''' Like FARBA in B, this starts as Color.Empty with alpha 0 until assigned.
        ''' </summary>
        Dim farba_ciary As System.Drawing.Color
        Dim nazov As String

        Dim ID As Integer

        Dim KOTVA As Boolean

        Dim TREEVIEW As Boolean

    End Structure

    ''' <summary>
    ''' BODY_VNUTORNE is a jagged array. ReDim of the outer dimension leaves each inner array
    ''' Nothing, so every inner array needs its own ReDim before use.
    ''' </summary>
    Structure GRUPA
        Dim VSETKY_BODY() As B
        Dim BODY_VONKAJSIE() As B
        Dim BODY_VNUTORNE()() As B
    End Structure

    ''' <summary>
    ''' Same four-Double shape as NABEH_VYBEH_PARAMETRE under different field names. Values move
    ''' between the two only field by field.
    ''' </summary>
    Structure NABEH

        Dim UHOL_NABEH As Double
        Dim POLOMER_OBLUKU_NABEH As Double
        Dim DLZKA_NABEH As Double
        Dim KOLME_PRIBLIZENIE_NABEH As Double

    End Structure

    ''' <summary>
    ''' LEGITIMITA starts False, so a value that was declared but never filled carries False
    ''' alongside zeroed geometry.
    ''' </summary>
    Structure NABEH_GRAFIKA

        Dim NABEHOVA_KRUZNICA As KRUH
        Dim KOLME_PROBLIZENIE As USECKA
        Dim DLZKA_NABEHU As USECKA
        Dim LEGITIMITA As Boolean

    End Structure

    ''' <summary>
    ''' Each Boolean starts False, and each KRUH or B stays zeroed unless code sets it. A
    ''' never-filled KRUH looks like one at X 0, Y 0 with Polomer 0, so it cannot be told apart from
    ''' real data by its fields alone.
    ''' </summary>
    Structure KRUH_KRUH_ZAOBLENIE_VYSLEDOK

        Dim FUNKCIA_LEGITIMNA As Boolean

        Dim BOD_NA_OBLUKU1 As Boolean
        Dim BOD_NA_OBLUKU2 As Boolean
        Dim VYSLEDNA_KRUZNICA As KRUH

        Dim VYLSEDOK_BOD_ZAOBLENIA_NA_K1 As B
        Dim VYLSEDOK_BOD_ZAOBLENIA_NA_K2 As B

        Dim UHLY_V_TROJUHOLNIKU_LEGITIMNITA As Boolean

        Dim VYSLEDNA_KRUZNICA_LEGITIMITA As Boolean
        Dim VYSLEDNA_KRUZNICA_ZMENSENA As KRUH

        Dim BOD_ZAOBLNIA_NA_K1_ZMENSENY_R As B
        Dim BOD_ZAOBLNIA_NA_K2_ZMENSENY_R As B

        Dim BOD_MALY_NA_K1 As Boolean
        Dim BOD_MALY_NA_K2 As Boolean

        Dim VYSLEDNA_K1 As KRUH
        Dim VYSLEDNA_K2 As KRUH

        Dim VYSLEDNA_K1_LEGITIMITA_STRIHU As Boolean
        Dim VYSLEDNA_K2_LEGITIMITA_STRIHU As Boolean

    End Structure

    ''' <summary>
    ''' RETAZEC_CHYBY is Nothing until assigned, and the three Booleans start False independently of
    ''' each other.
    ''' </summary>
    Structure AUTOMATICKY_PRIEMER_ZAREZANIA_STR
        Dim LEGITIMITA As Boolean
        Dim PRIEMER_ZAREZANIA As Double
        Dim PRIEMER_ZAREZANIA_JE_VELKYM_PRIEMEROM As Boolean
        Dim PRIEMER_ZAREZANIA_JE_SO_ZBYTKOM_KU_STENE As Boolean
        Dim RETAZEC_CHYBY As String
    End Structure

    ''' <summary>
    ''' Holds only two Doubles. Moving them into a B requires copying X_new and Y_new by hand, and
    ''' the other B fields stay at their defaults.
    ''' </summary>
    Structure BOD_NOVY

        Dim X_new As Double
        Dim Y_new As Double

    End Structure

    ''' <summary>
    ''' VYSLEDNE_RIESENIE_INDEX defaults to 0, the same value as a real first index. Like the KRUH
    ''' and USECKA results, it carries no marker of whether it was ever set.
    ''' </summary>
    Structure KRUH_PRIAMKA_ZAOBLENIE_VYSLEDOK

        Dim FUNKCIA_LEGITIMNA As Boolean
        Dim BOD_NA_PRIAMKE As Boolean
        Dim BOD_NA_OBLUKU As Boolean
        Dim TROJUHOLNIK_UHLY_LEGITIMITA As Boolean
        Dim KRUZNICA_LEGITIMITA As Boolean
        Dim VYSLEDNA_KRUZNICA As KRUH
        Dim VYLSEDOK_BOD_ZAOBLENIA_NA_K As B
        Dim VYLSEDOK_BOD_ZAOBLENIA_NA_L As B
        Dim EKVIDISTANTA_L As USECKA
        Dim EKVIDISTANTA_K As KRUH
        Dim KOLMICA_STRED_K_NA_EKVIDISTANTU_L As USECKA
        Dim VYSLEDNA_UPRAVENA_KRUZNICA As KRUH
        Dim VYSLEDNA_UPRAVENA_PRIAMKA As USECKA
        Dim VYSLEDNA_UPRAVENA_PRIAMKA_LEGITIMITA As Boolean
        Dim VYSLEDNY_STRIHACI_BOD_PRE_UPRAVU_KRUZNICE As B
        Dim VYSLEDNY_STRIHACI_BOD_PRE_UPRAVU_PRIAMKY As B

        Dim VYSLEDNA_UPRAVENA_KRUZNICA_KP As KRUH
        Dim VYSLEDNA_KRUZNICA_KONTROLNA As KRUH

        Dim VYSLEDNA_KRUZNICA_KRUZNICA_KP_LEGITIMITA As Boolean
        Dim VYSLEDNE_RIESENIE_INDEX As Integer

    End Structure

    ''' <summary>
    ''' Three Integer arrays with no link between their lengths, each Nothing until ReDim'd.
    ''' </summary>
    Structure INDEXI_OBJEKTOV
        Dim P() As Integer
        Dim L() As Integer
        Dim K() As Integer
    End Structure

    ''' <summary>
    ''' ZABER_JE_NULOVY and LEGITIMITA are independent Booleans, so nothing makes one imply the
    ''' other.
    ''' </summary>
    Structure LEGITIMITA_UROVNI_Z_STR
        Dim LEGITIMITA As Boolean
        Dim RETAZEC_CHYBY As String
        Dim ZABER_JE_NULOVY As Boolean

    End Structure

    ''' <summary>
    ''' NEDOLEZITE_POMOCNE_INDIKATOR_POCTU is an ordinary Integer field, and it takes part in
    ''' ValueType.Equals like any other field.
    ''' </summary>
    Structure BODY_UZLOV_STR
        Dim BOD As B
        Dim ID_PRVKU As Integer
        Dim NEDOLEZITE_POMOCNE_INDIKATOR_POCTU As Integer
    End Structure

#If ZDVOJENA_DEKLARACIA Then
    ''' <summary>
    ''' Compiled only when ZDVOJENA_DEKLARACIA evaluates True. An undefined conditional constant
    ''' counts as Nothing, which #If treats as False, so the structure then does not exist.
    ''' </summary>
    Structure CIELOVE_PARAMETRE_Z_STR
        Dim BEZPECNY_Z_ZAREZANIA As Double
        Dim START_Z As Double
        Dim CIEL_Z As Double
    End Structure
#End If


    ''' <summary>
    ''' JE_NA_X1Y1, JE_NA_X2Y2 and VERIFIKATOR are separate flags. The structure allows any
    ''' combination of them, and SURADNICA keeps whatever was last written.
    ''' </summary>
    Structure BOD_NA_L
        Dim VERIFIKATOR As Boolean
        Dim SURADNICA As B
        Dim JE_NA_X1Y1 As Boolean
        Dim JE_NA_X2Y2 As Boolean
    End Structure

    ''' <summary>
    ''' Three Booleans that nothing keeps mutually exclusive. All of them start False.
    ''' </summary>
    Structure BOD_NA_STRANE_L_STR
        Dim Z_LAVA As Boolean
        Dim Z_PRAVA As Boolean
        Dim NA_OSE As Boolean
    End Structure

    Structure GRID_DATASET_OLD
        Dim MIN_A As Double
        Dim MAX_A As Double
        Dim INDEX As Integer
    End Structure

    ''' <summary>
    ''' Extends GRID_DATASET_OLD with a second MIN_B and MAX_B pair. Neither type checks that MIN is
    ''' not greater than MAX.
    ''' </summary>
    Structure GRID_DATASET
        Dim MIN_A As Double
        Dim MAX_A As Double
        Dim MIN_B As Double
        Dim MAX_B As Double
        Dim INDEX As Integer
    End Structure

    ''' <summary>
    ''' Every field except DATUM_HYSTORIA is an array, and assigning an existing array to one of
    ''' them shares it rather than copying it. Later changes to that source array therefore show
    ''' through this structure. DATUM_HYSTORIA is a String, not a Date.
    ''' </summary>
    Structure HYSTORIA_OBJEKTY

        Dim BOD_HYSTORIA() As B
        Dim PRIAMKA_HYSTORIA() As USECKA
        Dim KRUZNICA_HYSTORIA() As KRUH

        Dim DATUM_HYSTORIA As String

        Dim ZNACKA_OBYC() As ZNACKA_OBYCAJNA
        Dim PROFILY_HYSTORIA() As UNIVERZALNY_PROFIL_STR
        Dim NUL_BOD_HYSTORIA() As POCIATOK_FREZOVANIA

        Dim POHLAD_HYSTORIA() As B

    End Structure


    ''' <summary>
    ''' Uses Integer coordinates, unlike the Double fields of B. Converting a Double into these
    ''' fields rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Structure KOMPAS
        Dim X As Integer
        Dim Y As Integer
    End Structure

    ''' <summary>
    ''' SMER_A_DO_B and SMER_B_DO_A are independent flags that may both be True or both False. The
    ''' VSTUPNE input arrays and the VYSLEDOK result arrays are separate and each starts as Nothing.
    ''' </summary>
    Structure LINEARNE_P_S

        Dim FAZA As Integer

        Dim SMER_A_DO_B As Boolean
        Dim SMER_B_DO_A As Boolean

        Dim POCET_OPAKOVANI As Integer
        Dim ROZSTUP_PRVKOV As Double

        Dim VEKTOR_POLA As USECKA

        Dim VSTUPNE_BODY_LINEARNEHO_POLA() As BOD_A_INDEX
        Dim VSTUPNE_PRIAMKY_LINEARNEHO_POLA() As PRIAMKA_A_INDEX
        Dim VSTUPNE_KRUZNICE_LINEARNEHO_POLA() As KRUH_A_INDEX

        Dim VYSLEDOK_LINEARNEHO_POLA_BOD() As B
        Dim VYSLEDOK_LINEARNEHO_POLA_PRIAMKA() As USECKA
        Dim VYSLEDOK_LINEARNEHO_POLA_KRUZNICA() As KRUH

        Dim SMEROVY_VEKTOR_DEFINOVANY As Boolean

    End Structure

    ''' <summary>
    ''' Mirrors LINEARNE_P_S field for field, except that a KRUH, KRUZNICA_POLA with its
    ''' KRUZNICA_DEFINOVANA flag, takes the place of the USECKA, VEKTOR_POLA.
    ''' </summary>
    Structure KRUHOVE_P_S

        Dim FAZA As Integer

        Dim SMER_A_DO_B As Boolean
        Dim SMER_B_DO_A As Boolean

        Dim POCET_OPAKOVANI As Integer
        Dim ROZSTUP_PRVKOV As Double

        Dim KRUZNICA_POLA As KRUH

        Dim VSTUPNE_BODY_KRUHOVEHO_POLA() As BOD_A_INDEX
        Dim VSTUPNE_PRIAMKY_KRUHOVEHO_POLA() As PRIAMKA_A_INDEX
        Dim VSTUPNE_KRUZNICE_KRUHOVEHO_POLA() As KRUH_A_INDEX

        Dim VYSLEDOK_KRUHOVEHO_POLA_BOD() As B
        Dim VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA() As USECKA
        Dim VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA() As KRUH

        Dim KRUZNICA_DEFINOVANA As Boolean

    End Structure

    ''' <summary>
    ''' Pairs an Integer count with two Doubles. Assigning a fractional Double to CELOCISELNY_VYSKYT
    ''' rounds half to even rather than truncating.
    ''' </summary>
    Structure DELENIE_VYSLEDOK
        Dim CELOCISELNY_VYSKYT As Integer
        Dim ZVYSOK_DELENIA As Double
        Dim VELKOST_JEDNEHO_CELOCISELNEHO_VYSKITU As Double
    End Structure

    ''' <summary>
    ''' The three Double lengths are stored separately, so nothing makes the two partial lengths add
    ''' up to DLZKA_PRIMARNEHO_PROFILU.
    ''' </summary>
    Structure BOD_NA_PROFILE_VYSLEDOK
        Dim P As B
        Dim INDEX_PRVKU_PROFILU_NA_KTOROM_JE_BOD As Integer
        Dim UPRAVENY_PROFIL_OD_ZACIATKU As UNIVERZALNY_PROFIL_STR
        Dim UPRAVENY_PROFIL_OD_BODU_DO_KONCA As UNIVERZALNY_PROFIL_STR
        Dim DLZKA_PRIMARNEHO_PROFILU As Double
        Dim DLZKA_PROFILU_OD_ZACIATKU_PO_BOD As Double
        Dim DLZKA_PROFILU_OD_BODU_PO_KONIEC As Double
        Dim NORMALOVY_VEKTOR_RIGHT As USECKA
        Dim NORMALOVY_VEKTOR_LEFT As USECKA
    End Structure

    ''' <summary>
    ''' X and Y are Doubles even though mouse positions arrive as Integers. All the Boolean state
    ''' flags are independent and start False.
    ''' </summary>
    Structure MYS_PANEL

        Dim X As Double
        Dim Y As Double

        Dim X_POSLEDNY_PANEL As Double
        Dim Y_POSLEDNY_PANEL As Double

        Dim X_POSLEDNY_POS_BOD0 As Double
        Dim Y_POSLEDNY_POS_BOD0 As Double

        Dim PRAVE_TLACITKO_STLAC As Boolean
        Dim LAVE_TLACITKO_STLAC As Boolean

        Dim POSUVAM_KRESLENIE_PRIAMKA As Boolean
        Dim POSUVAM_KRESLENIE_KRUZNICA As Boolean
        Dim POSUVAM_KRESLENIE_BODU As Boolean
        Dim POSUVAM_ZRKADLENIE As Boolean
        Dim POSUVAM_LINEARNE_POLE As Boolean
        Dim POSUVAM_ZAOBLENIE_KRUH_PRIAMKA As Boolean

        Dim POSUVAM_SKICU As Boolean

    End Structure

    Structure BOD_INDEX_JUMPER
        Dim BOD As B
        Dim INDEX As Integer
        Dim JUMPER As Boolean
    End Structure

    ''' <summary>
    ''' I, J and INDEX are three separate Integers, each defaulting to 0.
    ''' </summary>
    Structure BOD_I_J_JUMPER
        Dim BOD As B
        Dim I As Integer
        Dim J As Integer
        Dim JUMPER As Boolean
        Dim INDEX As Integer
    End Structure

    Structure INTEGER_INDEX_JUMPER
        Dim CELE_CISLO As Integer
        Dim INDEX As Integer
        Dim JUMPER As Boolean
    End Structure

    Structure INTEGER_JUMPER

        Dim CELE_CISLO As Integer
        Dim JUMPER As Boolean

    End Structure

    Structure DOUBLE_A_INDEX
        Dim HODNOTA As Double
        Dim INDEX As Integer
    End Structure

    ''' <summary>
    ''' r, g and b are Bytes. Converting a value outside 0 to 255 into them raises OverflowException
    ''' unless integer overflow checks are turned off for the project.
    ''' </summary>
    Structure INF_PIXEL
        Dim x As Integer
        Dim y As Integer

        Dim r As Byte
        Dim g As Byte
        Dim b As Byte
    End Structure

    ''' <summary>
    ''' A large value type. Every assignment or ByVal pass copies all of its USECKA, KRUH and B
    ''' members, while its three B arrays stay shared. The SMER_HOD_RUC and PROTISMER pairs are
    ''' independent Booleans.
    ''' </summary>
    Structure INTERPOLACIA

        Dim PRIMAL_C_SMER_HOD_RUC As Boolean
        Dim PRIMAL_C_PROTISMER_HOD_RUC As Boolean

        Dim END_P As B
        Dim START_P As B
        Dim BODY_PLUS() As B
        Dim BODY_MINUS() As B
        Dim BODY_NA_OBLUKU() As B

        Dim PRIAMKA_START_OUT As USECKA
        Dim PRIAMKA_END_OUT As USECKA
        Dim PRIAMKA_START_IN As USECKA
        Dim PRIAMKA_END_IN As USECKA

        Dim KOLMICA_START_OUT As USECKA
        Dim KOLMICA_END_OUT As USECKA
        Dim KOLMICA_START_IN As USECKA
        Dim KOLMICA_END_IN As USECKA

        Dim INTERSEKCIA As B

        Dim TROJUHOLNIK_NABEH_START_A_OUT As USECKA
        Dim TROJUHOLNIK_NABEH_START_B_OUT As USECKA
        Dim TROJUHOLNIK_NABEH_START_C_OUT As USECKA

        Dim TROJUHOLNIK_NABEH_END_A_OUT As USECKA
        Dim TROJUHOLNIK_NABEH_END_B_OUT As USECKA
        Dim TROJUHOLNIK_NABEH_END_C_OUT As USECKA


        Dim TROJUHOLNIK_NABEH_START_A_IN As USECKA
        Dim TROJUHOLNIK_NABEH_START_B_IN As USECKA
        Dim TROJUHOLNIK_NABEH_START_C_IN As USECKA

        Dim TROJUHOLNIK_NABEH_END_A_IN As USECKA
        Dim TROJUHOLNIK_NABEH_END_B_IN As USECKA
        Dim TROJUHOLNIK_NABEH_END_C_IN As USECKA

        Dim TROJUHOLNIK_NABEH_KOLMICA_OUT_START As USECKA
        Dim TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_START As B
        Dim K_NABEH_OUT_START As KRUH

        Dim TROJUHOLNIK_NABEH_KOLMICA_OUT_END As USECKA
        Dim TROJUHOLNIK_NABEH_INTERSEKCIA_OUT_END As B
        Dim K_NABEH_OUT_END As KRUH

        Dim TROJUHOLNIK_NABEH_KOLMICA_IN_START As USECKA
        Dim TROJUHOLNIK_NABEH_INTERSEKCIA_IN_START As B
        Dim K_NABEH_IN_START As KRUH

        Dim TROJUHOLNIK_NABEH_KOLMICA_IN_END As USECKA
        Dim TROJUHOLNIK_NABEH_INTERSEKCIA_IN_END As B
        Dim K_NABEH_IN_END As KRUH

        Dim L_NABEH_START_OUT As USECKA
        Dim L_NABEH_END_OUT As USECKA
        Dim L_NABEH_START_IN As USECKA
        Dim L_NABEH_END_IN As USECKA


        Dim L_KOLME_PRIBLIZENIE_START_OUT As USECKA
        Dim L_KOLME_PRIBLIZENIE_END_OUT As USECKA
        Dim L_KOLME_PRIBLIZENIE_START_IN As USECKA
        Dim L_KOLME_PRIBLIZENIE_END_IN As USECKA

        Dim GRAFIKA_NASTROJ_START_OUT As KRUH
        Dim GRAFIKA_NASTROJ_END_OUT As KRUH
        Dim GRAFIKA_NASTROJ_START_IN As KRUH
        Dim GRAFIKA_NASTROJ_END_IN As KRUH


        Dim K_NABEH_START_OUT_P As B
        Dim K_NABEH_END_OUT_P As B
        Dim K_NABEH_START_IN_P As B
        Dim K_NABEH_END_IN_P As B

        Dim K_VYBEH_START_OUT_P As B
        Dim K_VYBEH_END_OUT_P As B
        Dim K_VYBEH_START_IN_P As B
        Dim K_VYBEH_END_IN_P As B

        Dim K_NABEH_OUT_SMER_HOD_RUC As Boolean
        Dim K_NABEH_OUT_PROTISMER_SMER_HOD_RUC As Boolean

        Dim K_NABEH_IN_SMER_HOD_RUC As Boolean
        Dim K_NABEH_IN_PROTISMER_HOD_RUC As Boolean

        Dim K_VYBEH_OUT_SMER_HOD_RUC As Boolean
        Dim K_VYBEH_OUT_PROTISMER_SMER_HOD_RUC As Boolean

        Dim K_VYBEH_IN_SMER_HOD_RUC As Boolean
        Dim K_VYBEH_IN_PROTISMER_HOD_RUC As Boolean

        Dim KOLMICA_KOREKCIA_START_OUT_LEFT As USECKA
        Dim KOLMICA_KOREKCIA_START_OUT_RIGHT As USECKA
        Dim KOLMICA_KOREKCIA_START_IN_LEFT As USECKA
        Dim KOLMICA_KOREKCIA_START_IN_RIGHT As USECKA

        Dim KOREKCIA_START_OUT As String
        Dim KOREKCIA_START_IN As String


        Dim INTERPOLACIA_NABEH_OUT_NORMAL As String
        Dim INTERPOLACIA_VYBEH_OUT_NORMAL As String
        Dim INTERPOLACIA_NABEH_IN_NORMAL As String
        Dim INTERPOLACIA_VYBEH_IN_NORMAL As String
        Dim INTERPOLACIA_PRIMAL_C As String

    End Structure


    ''' <summary>
    ''' Also a large value type made entirely of inline B, USECKA, KRUH and String fields, with no
    ''' arrays. A copy of it is therefore fully independent of the original.
    ''' </summary>
    Structure INTERPOLACIA_360

        Dim PRIMAL_START_AND_END_P As B
        Dim PRIMAL_C_CIRCLE_CENTER_P As B
        Dim PRIMAL_C_INTERPOLACIA_OUT_NORMAL As String

        Dim KOLMICA_NABEH_OUT_NORMAL As USECKA
        Dim TROJUHOLNIK_NABEH_OUT_STR_A_NORMAL As USECKA
        Dim TROJUHOLNIK_NABEH_OUT_STR_B_NORMAL As USECKA
        Dim TROJUHOLNIK_NABEH_OUT_STR_C_NORMAL As USECKA
        Dim KOLMICA_NABEH_OUT_NORMAL_PRE_ZAOBLENIE As USECKA
        Dim INTERSEKCIA_NABEH_OUT_NORMAL As B
        Dim K_NABEH_OUT_NORMAL As KRUH
        Dim L_DLZKA_NABEHU_OUT_NORMAL As USECKA
        Dim L_KOLME_PRIB_NABEH_OUT_NORMAL As USECKA
        Dim K_NASTROJ_NABEH_OUT_NORMAL As KRUH

        Dim STARTOVACI_BOD_POLOMERU_NABEHU_OUT_NORMAL As B
        Dim KONCOVY_BOD_POLOMERU_NABEHU_OUT_NORMAL As B

        Dim K_NABEH_OUT_NORMAL_INTERPOLACIA As String
        Dim KOREKCIA_NABEH_OUT_NORMAL As String

        Dim KOLMICA_VYBEH_OUT_NORMAL As USECKA
        Dim TROJUHOLNIK_VYBEH_OUT_STR_A_NORMAL As USECKA
        Dim TROJUHOLNIK_VYBEH_OUT_STR_B_NORMAL As USECKA
        Dim TROJUHOLNIK_VYBEH_OUT_STR_C_NORMAL As USECKA
        Dim KOLMICA_VYBEH_OUT_NORMAL_PRE_ZAOBLENIE As USECKA
        Dim INTERSEKCIA_VYBEH_OUT_NORMAL As B
        Dim K_VYBEH_OUT_NORMAL As KRUH
        Dim L_DLZKA_VYBEHU_OUT_NORMAL As USECKA
        Dim L_KOLME_PRIB_VYBEH_OUT_NORMAL As USECKA
        Dim K_NASTROJ_VYBEH_OUT_NORMAL As KRUH

        Dim STARTOVACI_BOD_POLOMERU_VYBEHU_OUT_NORMAL As B
        Dim KONCOVY_BOD_POLOMERU_VYBEHU_OUT_NORMAL As B

        Dim K_VYBEH_OUT_NORMAL_INTERPOLACIA As String

        Dim KOLMICA_NABEH_IN_NORMAL As USECKA
        Dim TROJUHOLNIK_NABEH_IN_STR_A_NORMAL As USECKA
        Dim TROJUHOLNIK_NABEH_IN_STR_B_NORMAL As USECKA
        Dim TROJUHOLNIK_NABEH_IN_STR_C_NORMAL As USECKA
        Dim KOLMICA_NABEH_IN_NORMAL_PRE_ZAOBLENIE As USECKA
        Dim INTERSEKCIA_NABEH_IN_NORMAL As B
        Dim K_NABEH_IN_NORMAL As KRUH
        Dim L_DLZKA_NABEHU_IN_NORMAL As USECKA
        Dim L_KOLME_PRIB_NABEH_IN_NORMAL As USECKA
        Dim K_NASTROJ_NABEH_IN_NORMAL As KRUH

        Dim STARTOVACI_BOD_POLOMERU_NABEHU_IN_NORMAL As B
        Dim KONCOVY_BOD_POLOMERU_NABEHU_IN_NORMAL As B

        Dim K_NABEH_IN_NORMAL_INTERPOLACIA As String
        Dim KOREKCIA_NABEH_IN_NORMAL As String

        Dim KOLMICA_VYBEH_IN_NORMAL As USECKA
        Dim TROJUHOLNIK_VYBEH_IN_STR_A_NORMAL As USECKA
        Dim TROJUHOLNIK_VYBEH_IN_STR_B_NORMAL As USECKA
        Dim TROJUHOLNIK_VYBEH_IN_STR_C_NORMAL As USECKA
        Dim KOLMICA_VYBEH_IN_NORMAL_PRE_ZAOBLENIE As USECKA
        Dim INTERSEKCIA_VYBEH_IN_NORMAL As B
        Dim K_VYBEH_IN_NORMAL As KRUH
        Dim L_DLZKA_VYBEHU_IN_NORMAL As USECKA
        Dim L_KOLME_PRIB_VYBEH_IN_NORMAL As USECKA
        Dim K_NASTROJ_VYBEH_IN_NORMAL As KRUH

        Dim STARTOVACI_BOD_POLOMERU_VYBEHU_IN_NORMAL As B
        Dim KONCOVY_BOD_POLOMERU_VYBEHU_IN_NORMAL As B

        Dim K_VYBEH_IN_NORMAL_INTERPOLACIA As String

    End Structure

    ''' <summary>
    ''' Its four groups repeat the same eight-field pattern of KRUH, USECKA, B and String members,
    ''' so adding a field to one group does not add it to the others.
    ''' </summary>
    Structure INTERPOLACIA_LINEARNA


        Dim NORMALA_NABEH As USECKA
        Dim NORMALA_VYBEH As USECKA

        Dim C_NABEH_OUT As KRUH
        Dim L_NABEH_OUT As USECKA
        Dim L_KOLME_PRIBLIZENIE_NABEH_OUT As USECKA
        Dim C_NASTROJ_NABEH_OUT As KRUH
        Dim P_START_OBLUK_NABEH_OUT As B
        Dim P_END_OBLUK_NABEH_OUT As B
        Dim C_NABEH_INTERPOLACIA_OUT As String
        Dim KOREKCIA_NABEH_OUT As String

        Dim C_VYBEH_OUT As KRUH
        Dim L_VYBEH_OUT As USECKA
        Dim L_KOLME_PRIBLIZENIE_VYBEH_OUT As USECKA
        Dim C_NASTROJ_VYBEH_OUT As KRUH
        Dim P_START_OBLUK_VYBEH_OUT As B
        Dim P_END_OBLUK_VYBEH_OUT As B
        Dim C_VYBEH_INTERPOLACIA_OUT As String
        Dim KOREKCIA_VYBEH_OUT As String


        Dim C_NABEH_IN As KRUH
        Dim L_NABEH_IN As USECKA
        Dim L_KOLME_PRIBLIZENIE_NABEH_IN As USECKA
        Dim C_NASTROJ_NABEH_IN As KRUH
        Dim P_START_OBLUK_NABEH_IN As B
        Dim P_END_OBLUK_NABEH_IN As B
        Dim C_NABEH_INTERPOLACIA_IN As String
        Dim KOREKCIA_NABEH_IN As String

        Dim C_VYBEH_IN As KRUH
        Dim L_VYBEH_IN As USECKA
        Dim L_KOLME_PRIBLIZENIE_VYBEH_IN As USECKA
        Dim C_NASTROJ_VYBEH_IN As KRUH
        Dim P_START_OBLUK_VYBEH_IN As B
        Dim P_END_OBLUK_VYBEH_IN As B
        Dim C_VYBEH_INTERPOLACIA_IN As String
        Dim KOREKCIA_VYBEH_IN As String

    End Structure


    ''' <summary>
    ''' BODY is an array of BODY_A_INDEX, each holding its own B array. After ReDim of BODY, every
    ''' inner BODY array is still Nothing.
    ''' </summary>
    Structure JEDNOTKOVY_GRID_STR
        Dim CIARY_X() As USECKA
        Dim CIARY_Y() As USECKA
        Dim BODY() As BODY_A_INDEX
    End Structure

    Structure BODY_A_INDEX
        Dim INDEX As Integer
        Dim BODY() As B
    End Structure

    Structure BOD_A_INDEX
        Dim POINT As B
        Dim INDEX_V_POLY_BODOV As Integer
    End Structure

    Structure KRUH_A_INDEX
        Dim KRUZNICA As KRUH
        Dim INDEX_V_POLY_KRUZNIC As Integer
    End Structure

    ''' <summary>
    ''' PREPINAC starts False and TYP and INDEX start at 0. X and Y are Doubles, matching B rather
    ''' than KOMPAS.
    ''' </summary>
    Structure BODY_TEXTU
        Dim X As Double
        Dim Y As Double
        Dim TYP As Integer
        Dim INDEX As Integer
        Dim PREPINAC As Boolean
    End Structure

    Structure BODY_TEXTU_CHARAKTEROV
        Dim BODY() As BODY_TEXTU
        Dim CHARAKTER As String
    End Structure

#If ZDVOJENA_DEKLARACIA Then
    ''' <summary>
    ''' Present only when ZDVOJENA_DEKLARACIA evaluates True, under the same #If rule as
    ''' CIELOVE_PARAMETRE_Z_STR.
    ''' </summary>
    Structure MINI_SIPKA_STR
        Dim X() As B
        Dim FARBA As Color
    End Structure
#End If

    ''' <summary>
    ''' Z_COOR and X_COOR are Doubles paired with an Integer INDEX. There is no Y field here, unlike
    ''' B.
    ''' </summary>
    Structure HRANA_SIMULATOR_STR
        Dim INDEX As Integer
        Dim Z_COOR As Double
        Dim X_COOR As Double
    End Structure

End Class
