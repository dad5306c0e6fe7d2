' Declares the data types that Form1's other partial files pass between one another; there are no
' methods, so every type here is a container. The types are public fields in nested structures:
' Dim inside a Structure is Public. A few building blocks recur throughout: USECKA, which is a
' segment with coordinates and drawing style, B and KRUH. Larger records nest these by value or
' hold them in arrays. Because these are value types, assignment and ByVal passing duplicate the
' nested fields but share whatever arrays and lists they point to. No field has an initializer, so
' everything starts at the type's default.
Option Explicit On

''' <summary>
''' create 3.11.2016
''' </summary>
''' <remarks></remarks>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two plain Integer codes with no enumeration behind them, so any Int32 value can be stored.
    ''' Both start at 0. UNIVERZALNY_PROFIL_STR holds one of these as TYP_NABEHU.
    ''' </summary>
    Public Structure NABEH_VYBEH_TYP
        Public TYP_NABEH As Integer
        Public TYP_VYBEH As Integer
    End Structure

    ''' <summary>
    ''' create 3.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure NAPOJENIE_A_INDEXI
        ''' <summary>
        ''' Both index fields are typed Object, so they can hold an Integer, a String or anything
        ''' else, and value types placed here are boxed. Left unset they are Nothing, which CInt
        ''' turns into 0, so an unset index reads the same as index 0. A stored value that cannot be
        ''' converted throws only at run time.
        ''' </summary>
        Dim INDEX_PROFILU As Object
        Dim INDEX_OBJEKTU As Object
        ''' <summary>
        ''' L and K are both always present, and no flag says which one matters. An unset L has all
        ''' four coordinates 0, so it looks the same as a zero-length segment at the origin.
        ''' </summary>
        Dim L As USECKA
        Dim K As KRUH
    End Structure

    ''' <summary>
    ''' create 3.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure NAJDI_PROFIL_PODLA_ID_STRUKTURA
        ''' <summary>
        ''' JE reports whether PROFIL holds a result. When JE is False, PROFIL is just a default
        ''' OBJEKTY_PROFILU: both type flags are False and ZAREZANIA_WAVE is Nothing. Reading PROFIL
        ''' without first testing JE yields those defaults silently.
        ''' </summary>
        Dim JE As Boolean
        Dim PROFIL As Form1.OBJEKTY_PROFILU
    End Structure


    ''' <summary>
    ''' create 3.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure NABEH_VYBEH_STR
        ''' <summary>
        ''' The four sides are separate USECKA fields rather than an array, so all four exist in
        ''' every instance. Copying a NABEH_VYBEH_STR duplicates each of them, including their
        ''' colour, name and ID.
        ''' </summary>
        Dim TROJUHOLNIK_STRANA_A As USECKA          'doska A
        Dim TROJUHOLNIK_STRANA_B As USECKA          'doska B
        Dim TROJUHOLNIK_STRANA_C As USECKA          'doska C
        Dim TROJUHOLNIK_STRANA_D As USECKA          'doska D
        Dim INTERSEKCIA As B                        'nabeh - vybeh
        ''' <summary>
        ''' C nests an OBLUK_INTERPOLACIA by value, so its KRUH, start and end values and
        ''' interpolation text travel inline with this structure.
        ''' </summary>
        Dim C As OBLUK_INTERPOLACIA                  'nabeh - vybeh ,obluk nabehu, vybehu
        Dim L_NABEH As USECKA
        Dim L_KOLME_PRIBLIZENIE As USECKA
        Dim NASTROJ As KRUH
        ''' <summary>
        ''' KOREKCIA starts as Nothing rather than an empty string. VB's = operator treats Nothing
        ''' and "" as equal, but members such as Length throw on Nothing.
        ''' </summary>
        Dim KOREKCIA As String
    End Structure

    ''' <summary>
    ''' create 3.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure OBJEKTY_PROFILU
        ''' <summary>
        ''' JE_K and JE_L are independent flags choosing whether K or L describes this element. Both
        ''' K and L are stored in every instance, so the type permits both, neither or one, and only
        ''' the flags say which applies. A fresh value has both flags False.
        ''' </summary>
        Dim JE_K As Boolean
        Dim JE_L As Boolean
        Dim K As KRUH
        Dim L As USECKA
        ''' <summary>
        ''' Each end of the element gets its own point, usage flag and Z number. START_P goes with
        ''' START_P_USED and START_P_Z_VALUE, and END_P goes with END_P_USED and END_P_Z_VALUE.
        ''' </summary>
        Dim START_P As B
        Dim END_P As B
        Dim START_P_USED As Boolean
        Dim END_P_USED As Boolean
        ''' <summary>
        ''' ZAREZANIA_WAVE is an array, so only its reference is copied. After a = b on two
        ''' OBJEKTY_PROFILU values, writing a.ZAREZANIA_WAVE(0) also changes what b sees. Writing
        ''' a.POSUV = 5 leaves b.POSUV at its old value.
        ''' </summary>
        Dim ZAREZANIA_WAVE As ZAREZANIE_SPIRALA_A_ROZIDENIE_STR()
        Dim POSUV As Double
        ''' <summary>
        ''' NORMALA_RIGHT and NORMALA_LEFT are full USECKA values, each carrying its own coordinates
        ''' plus colour, dash style, width, name and ID.
        ''' </summary>
        Dim NORMALA_RIGHT As USECKA
        Dim NORMALA_LEFT As USECKA
        Dim POMOCNY_OPERATOR As Boolean
        Dim START_P_Z_VALUE As Double
        Dim END_P_Z_VALUE As Double

    End Structure

    ''' <summary>
    ''' Vystupna struktura pre detekciu
    ''' create 3.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure VYSTUP_DETEKCIA
        Dim PROFIL_START As B
        ''' <summary>
        ''' O is a List of structures, so O(i) returns a copy. The statement O(i).JE_K = True does
        ''' not compile. To change an element, read it into a variable, edit the variable and store
        ''' it back with O(i) = variable. O itself is Nothing until a List is created.
        ''' </summary>
        Dim O As List(Of OBJEKTY_PROFILU)
    End Structure

    ''' <summary>
    ''' Dokument pre vytvorenie struktury objekt WAVE
    ''' create 3.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure OBJEKT_WAVE_STR
        ''' <summary>
        ''' POLE_OBJEKTOV is Nothing until sized. A default instance also has LEGITIMITA False and
        ''' RETAZEC_CHYBY Nothing, so an untouched value carries no array, no flag and no text.
        ''' </summary>
        Dim POLE_OBJEKTOV() As OBJEKTY_PROFILU
        Dim LEGITIMITA As Boolean
        Dim RETAZEC_CHYBY As String
    End Structure

    ''' <summary>
    ''' create 3.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PARAMETRE_OBJEKTU_WAVE_SRT
        ''' <summary>
        ''' All sizes are Doubles with no range checks in the type, and every Boolean switch
        ''' defaults to False. An uninitialised value therefore has every switch off and every
        ''' measure at 0.
        ''' </summary>
        Dim PRIEMER_NASTROJA As Double
        Dim SIRKA_DRAZKY As Double
        Dim ZO_STREDU_NA_ZACIATOK As Boolean
        Dim NABEH_ZAP As Boolean
        Dim NABEH_PLYNULO As Boolean
        Dim NABEH_PARAMETER1 As Double     'zatial je to istota 
        Dim Z_KONCA_DO_STREDU As Boolean
        Dim VYBEH_ZAP As Boolean
        Dim VYBEH_PLYNULO As Boolean
        Dim VYBEH_PARAMETER1 As Double
        Dim SMER_HOD_RUC As Boolean
    End Structure

    ''' <summary>
    ''' create 3.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure OBJEKTY_PROFILU_WAVE
        ''' <summary>
        ''' Has the same fields as OBJEKTY_PROFILU minus ZAREZANIA_WAVE and POSUV. The two are
        ''' distinct types with no conversion between them, so moving data from one to the other
        ''' means copying field by field.
        ''' </summary>
        Dim JE_K As Boolean
        Dim JE_L As Boolean
        Dim K As KRUH
        Dim L As USECKA
        Dim START_P As B
        Dim END_P As B
        Dim START_P_USED As Boolean
        Dim END_P_USED As Boolean
        Dim NORMALA_RIGHT As USECKA
        Dim NORMALA_LEFT As USECKA
        Dim POMOCNY_OPERATOR As Boolean
        Dim START_P_Z_VALUE As Double
        Dim END_P_Z_VALUE As Double
    End Structure

    ''' <summary>
    ''' create 3.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure SEKCIE_DRAZKY_WAVE
        ''' <summary>
        ''' K and L are unrelated arrays. The type does not tie their lengths or indices together,
        ''' and each stays Nothing until sized.
        ''' </summary>
        Dim K As KRUH()
        Dim L As USECKA()
    End Structure

    ''' <summary>
    ''' akumultor nastroja vstupne hodnoty
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PARAMETRE_ZAVITU
        ''' <summary>
        ''' Every measure in this structure is a Double, except REGISTER_KOREKCIE and
        ''' POCET_STUPANI_NASTROJA, which are Integer. A Double written into those two is rounded
        ''' with halves going to the even neighbour, so 2.5 becomes 2 and 3.5 becomes 4.
        ''' </summary>
        Dim VELKY_PRIEMER As Double
        Dim MALY_PRIEMER As Double
        Dim STUPANIE As Double

        Dim PRAVY As Boolean
        Dim VNUTORNY As Boolean
        Dim PREJAZD As Double
        Dim START_Z As Double
        Dim CIEL_Z As Double
        Dim BEZPECNA_VZDIALENOST_NABEH As Double
        Dim START_UHOL As Double
        Dim ZHORA_NA_DOL As Boolean

        ''' <summary>
        ''' S_KOREKCIOU and REGISTER_KOREKCIE are separate fields. A register number can stay set
        ''' while the Boolean is False, so code reading the register has to look at the flag as
        ''' well.
        ''' </summary>
        Dim S_KOREKCIOU As Boolean
        Dim REGISTER_KOREKCIE As Integer

        Dim PRIEMER_NASTROJA As Double
        Dim POCET_STUPANI_NASTROJA As Integer

        Dim POSUV_PRACOVNY As Double
        Dim POSUV_ZAREZANIA_XY As Double
        Dim POSUV_NA_DALSI_ZABER As Double
    End Structure

    ''' <summary>
    ''' create 4.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure OPAKUJUCI_SA_INDEX
        Dim CISLO As Integer
        Dim MNOZSTVO_CISEL As Integer
    End Structure

    ''' <summary>
    ''' create 4.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure VYSLEDOK_BOD_BLIZSIE_KU_ZACIAKU_PRIAMKY
        ''' <summary>
        ''' The four position flags are independent Booleans, and nothing in the type keeps them
        ''' mutually exclusive. The two USECKA fields are full segments stored whether or not any
        ''' flag is set.
        ''' </summary>
        Dim BOD_JE_BLIZSIE_KU_ZACIATKU As Boolean
        Dim BOD_JE_BLIZSIE_KU_KONCU As Boolean
        Dim BOD_JE_V_STREDE_PRIAMKY As Boolean
        Dim BOD_JE_NA_PRIAMKE As Boolean
        Dim UPRAVENA_PRIAMKA_BOD_KU_ZACIATOK_L As USECKA
        Dim UPRAVENA_PRIAMKA_BOD_KU_KONIEC_L As USECKA
    End Structure

    ''' <summary>
    ''' create 4.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure OSTATNE_PARAMETRE_ZAREZANIA
        ''' <summary>
        ''' ST_P is nested by value. The Doubles that follow have no units or ranges fixed by the
        ''' type.
        ''' </summary>
        Dim ST_P As B
        Dim D_NASTROJ As Double

        Dim VELKY_PRIEMER_OTVORU As Double
        Dim SMER_HOD_RUC As Boolean
        Dim START_UHOL As Double

        Dim ROZSTEC_ROZCHADZANIA As Double
        Dim PERCENTO_POLOMERU_FR_PRE_ZAREZANIE As Double
        ''' <summary>
        ''' A Double written here is rounded to the nearest whole number, with halves going to the
        ''' even neighbour: 2.5 becomes 2 and 3.5 becomes 4. A value outside Int32 range raises
        ''' OverflowException.
        ''' </summary>
        Dim SEGMENTOV_NA_OBEH As Integer   'typ integer

        Dim VYBEH_NA_KONCI_OD_STENY As Double

    End Structure

    ''' <summary>
    ''' create 4.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure VYSKY_HLBKY_VYSLEDOK
        ''' <summary>
        ''' POCET_CELYCH_ZABEROV is the only Integer here; the remainder and the three increments
        ''' are Doubles. The positive-value rule noted beside those fields is not enforced by the
        ''' type.
        ''' </summary>
        Dim POCET_CELYCH_ZABEROV As Integer                         '1 CELYCH ZABEROV
        Dim ZVYSOK_DELENIA As Double                                '2 ZVYSOK DELENIA
        Dim INKREMENTALNE_Z_START_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA As Double      '3 INKREMENT Z START OD Z PREJAZDU ,VZDY KLADNA HODNOTA
        Dim INKREMENTALNE_Z_CIELOVA_OD_Z_STARTU_VZDY_KLADNA_HODNOTA As Double        '4 INKREMENT Z CIELOVA OD Z START ,VZDY KLADNA HODNOTA)
        Dim INKREMENTALNE_Z_CIELOVA_OD_Z_PREJAZDU_VZDY_KLADNA_HODNOTA As Double   '5 INKREMENT Z CIELOVA OD Z PREJAZDU ,VZDY KLADNA HODNOTA),
    End Structure

    ''' <summary>
    ''' create 4.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure VYSKY_HLBKY
        Dim PREJAZD As Double                   'je to Nb.5.0
        Dim Z_DO_ZABERU As Double                'hlbka zabera viac ako prejazd, preto je to Nb.100.25
        ''' <summary>
        ''' START_Z and CIELOVA_Z are plain Doubles with no ordering enforced, so any pair of
        ''' values, in either order, can be stored.
        ''' </summary>
        Dim START_Z As Double
        Dim CIELOVA_Z As Double
        Dim UBYTOK_NA_ZABER As Double           'je to ubytok hlbky na posledny zaber kde ZD je -40mm CIELOVA_Z je -50mm a az na poslendny zaber sa odrani front tabule o UBYTOK_NA_ZABER hodnotu
    End Structure

    ''' <summary>
    ''' create 4.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PARAMETRE_ZAREZAT_A_ROZIST_PO_SPIRALE
        ''' <summary>
        ''' VH and OPZ are nested by value. Changing VH on a copy of this structure does not touch
        ''' the original's VH.
        ''' </summary>
        Dim VH As VYSKY_HLBKY
        Dim OPZ As OSTATNE_PARAMETRE_ZAREZANIA
    End Structure

    ''' <summary>
    ''' create 4.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure UNIVERZALNY_PROFIL_STR
        ''' <summary>
        ''' The four OBJEKTY_PROFILU arrays are separate references. Copying the whole structure
        ''' shares those four arrays, and UZLY and VYSKY_Z too, with the copy, while the scalar,
        ''' string and nested-structure fields are duplicated.
        ''' </summary>
        Dim POLE_OBJEKTOV() As OBJEKTY_PROFILU
        Dim POLE_OBJEKTOV_OSTAVAJUCICH1() As OBJEKTY_PROFILU
        Dim POLE_OBJEKTOV_OSTAVAJUCICH2() As OBJEKTY_PROFILU
        Dim POLE_OBJEKTOV_OSTAVAJUCICH3() As OBJEKTY_PROFILU
        Dim UKONCENY As Boolean
        Dim STARTOVACI_BOD As B
        Dim UZLY() As B
        Dim INF As String
        Dim SITUACIA As String
        Dim DLZKA_PROFILU As Double
        Dim UZATVORENY As Boolean
        Dim POMOCNY_OPERATOR As Boolean
        ''' <summary>
        ''' VYSKY_Z is Nothing until sized. Its elements are CIELOVE_PARAMETRE_Z_STR values.
        ''' </summary>
        Dim VYSKY_Z() As CIELOVE_PARAMETRE_Z_STR
        Dim NABEHOVY_VEKTOR As USECKA                               '3.11.2016
        Dim VYBEHOVY_VEKTOR As USECKA                               '3.11.2016
        Dim NABEHOVY_NORMALOVY_VEKTOR As USECKA
        Dim VYBEHOVY_NORMALOVY_VEKTOR As USECKA
        Dim TYP_NABEHU As NABEH_VYBEH_TYP
        ''' <summary>
        ''' NABEH and VYBEH each embed a whole NABEH_VYBEH_STR: four sides, an arc record, two more
        ''' segments, a KRUH and a string. Every ByVal pass of this structure copies all of that.
        ''' </summary>
        Dim NABEH As NABEH_VYBEH_STR
        Dim VYBEH As NABEH_VYBEH_STR
        Dim NAZOV As String
    End Structure

    ''' <summary>
    ''' create 4.11.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PARAM_DRAHA_PROFIL
        ''' <summary>
        ''' Eight arrays of points and segments whose lengths the type does not link. Each one must
        ''' be sized and bounds-checked on its own.
        ''' </summary>
        Dim BODY() As B
        Dim BODY_TRANSFORMOVANE() As B
        Dim BODY_POLOTOVARU() As B
        Dim USECKY_POLOTOVARU() As USECKA
        Dim BODY_POLOTOVARU_TRANS() As B
        Dim USECKY_POLOTOVARU_TRANS() As USECKA
        Dim RIADKY_MEDZI_USECKAMI_POLOTOVARU() As USECKA
        Dim PRIESECNIKY_PROFILOV_A_RIADKOV() As B
    End Structure

    ''' <summary>
    ''' Vyuziva se pri zistovani jestli bod do bodu A sedi k bodu do structury CUD
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure SKUPINA_BODOV
        ''' <summary>
        ''' Two point values with no flags. SKUPINA_BODOV_SPRACOVAVANA below holds the same pair and
        ''' adds a used flag for each point.
        ''' </summary>
        Dim BOD_A As B
        Dim BOD_B As B
    End Structure

    ''' <summary>
    ''' create 19.11.2015 cie struktury sa vyuzivaju pri zistovania ci v dictionary su vsetky indexy od 0 po 231 index = true
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure SKUPINY_ID
        ''' <summary>
        ''' IN_IN_JU is Nothing until sized, so reading its Length before that throws.
        ''' </summary>
        Dim IN_IN_JU() As INTEGER_INDEX_JUMPER
    End Structure

    ''' <summary>
    ''' create 12.06.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PREMENNA_A_INDEX
        Dim INDEX As Integer
        Dim PREMENNA As Double
    End Structure

    ''' <summary>
    ''' create 08.06.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TYP_INDEX_DLZKA_STR
        ''' <summary>
        ''' As in OBJEKTY_PROFILU, JE_L and JE_K are independent flags that both start False. INDEX
        ''' and DLZKA are stored whatever the flags say.
        ''' </summary>
        Dim INDEX As Integer
        Dim JE_L As Boolean
        Dim JE_K As Boolean
        Dim DLZKA As Double
    End Structure

    ''' <summary>
    ''' create 07.07.2016
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure SPOLOCNY_BOD_STRUKTURA
        ''' <summary>
        ''' JE reports whether BOD_SPOLOCNY was filled. With JE False, the point is only its default
        ''' value.
        ''' </summary>
        Dim JE As Boolean
        Dim BOD_SPOLOCNY As B
    End Structure

    ''' <summary>
    ''' zjednotena struktura bodov, usecky ,kruznice
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure SELEKTOVANE
        ''' <summary>
        ''' Three independent Integer arrays. An unset array is Nothing and throws when Length is
        ''' read, whereas an empty one has Length 0, so code must handle the two cases separately.
        ''' </summary>
        Dim BOD() As Integer        'typ integer
        Dim PRIAMKA() As Integer    'typ integer
        Dim KRUZNICA() As Integer   'typ integer
    End Structure

    ''' <summary>
    ''' PodUtvary is an array of Utvar itself. This nesting is allowed only because an array is a
    ''' reference; a field typed Utvar directly would be rejected by the compiler. Copying a Utvar
    ''' shares its PodUtvary array.
    ''' </summary>
    Public Structure Utvar
        Dim Nazov As String
        ''' <summary>
        ''' U is a System.Drawing.Rectangle with Integer coordinates, so any fractional position or
        ''' size is lost when stored here.
        ''' </summary>
        Dim U As Rectangle
        Dim Farba As Color
        Dim Rotovany As Boolean
        Dim Mnozstvo As Integer
        Dim PodUtvary() As Utvar
        Dim PolotovarID As Integer
        Dim UmiestneneMnozstvo As Integer
        Dim ID As Integer
    End Structure

    ''' <summary>
    ''' Struktura pre perimetre polotovariu
    ''' create: 5.06.2015
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PARAMETRE_POLOTOVARU
        ''' <summary>
        ''' TYP selects which of the following field groups applies. The fields of the other group
        ''' stay in the structure and keep whatever values were last written to them.
        ''' </summary>
        Dim TYP As Boolean
        Dim NAZOV_POLOTOVARU As String
        Dim NAZOV_NUL_BODU As String
        Dim NAZOV_PROFILU As String

        'Ak typ = 0 true
        Dim TYP_TRUE_PRIDAVOK_X As Double
        Dim TYP_TRUE_PRIDAVOK_Y As Double

        'Ak typ = 1 false
        Dim TYP_FALSE_PARAMETER_X1 As Double
        Dim TYP_FALSE_PARAMETER_Y1 As Double
        Dim TYP_FALSE_PARAMETER_X2 As Double
        Dim TYP_FALSE_PARAMETER_Y2 As Double


        Dim PRIDAVOK_HORNY_Z As Double
        Dim PRIDAVOK_SPODNY_Z As Double

    End Structure

    ' Creat 04.08.2015
    ''' <summary>
    ''' Struktura obsahuje vstupne a vystupne parametre polotovaru
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure OBRABACI_POLOTOVAR
        ''' <summary>
        ''' Both parameter records are nested by value, so each OBRABACI_POLOTOVAR carries a full
        ''' copy of each one. The point and segment arrays inside the output part are still shared
        ''' between copies.
        ''' </summary>
        Dim VSTUPNE_PARAMETRE_POLOTOVARU As PARAMETRE_POLOTOVARU
        Dim VYSTUPNE_PARAMETRE_POLOTOVARU As PARAMETRE_POLOTOVARU_VYSTUPNE
    End Structure

    ''' <summary>
    ''' Struktura definuje polotovar
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PARAMETRE_POLOTOVARU_VYSTUPNE

        ''' <summary>
        ''' BODY and BODY_TRANSFORMOVANE start as Nothing. The named points and lines below them are
        ''' fixed fields present in every instance.
        ''' </summary>
        Dim BODY() As B


        Dim BODY_TRANSFORMOVANE() As B

        Dim B_A As B
        Dim B_B As B
        Dim B_C As B
        Dim B_D As B

        Dim B_A_TRANS_SPAT As B
        Dim B_B_TRANS_SPAT As B
        Dim B_C_TRANS_SPAT As B
        Dim B_D_TRANS_SPAT As B

        Dim LINE_A As USECKA
        Dim LINE_B As USECKA
        Dim LINE_C As USECKA
        Dim LINE_D As USECKA

        Dim LINE_A_TRANS As USECKA
        Dim LINE_B_TRANS As USECKA
        Dim LINE_C_TRANS As USECKA
        Dim LINE_D_TRANS As USECKA

        ''' <summary>
        ''' Three Doubles per corner, for two corners, stored as flat fields rather than as point
        ''' values.
        ''' </summary>
        Dim VYSTUP_ROH1_HEIDENHAIN_X As Double
        Dim VYSTUP_ROH1_HEIDENHAIN_Y As Double
        Dim VYSTUP_ROH1_HEIDENHAIN_Z As Double

        Dim VYSTUP_ROH2_HEIDENHAIN_X As Double
        Dim VYSTUP_ROH2_HEIDENHAIN_Y As Double
        Dim VYSTUP_ROH2_HEIDENHAIN_Z As Double

    End Structure

    ''' <summary>
    ''' Struktura definuje polotovar
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure POLOTOVAR_V_ROVINE

        ''' <summary>
        ''' POCIATOK is nested by value. L_HRANICE below is an array with no count fixed by the
        ''' type, and it is Nothing until sized.
        ''' </summary>
        Dim POCIATOK As B               'ak je nulty bod na hornej strane tak potom je to UP_LT atd.
        Dim L_HRANICE() As USECKA

    End Structure

    ''' <summary>
    ''' Struktura pre program frezovania
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure OBRABACI_POSTUP

        Dim NAZOV_POSTUPU As String
        ''' <summary>
        ''' NUL_BOD is nested by value. OPERACIE_FREZA is an array, so copies of an OBRABACI_POSTUP
        ''' share the same operations.
        ''' </summary>
        Dim NUL_BOD As POCIATOK_FREZOVANIA
        Dim OPERACIE_FREZA() As FREZOVACIE_OPERACIE

    End Structure

    ''' <summary>
    ''' Create: 26.08.2015
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure POCIATOK_FREZOVANIA                      'vstupny ak je na obrazku bod zelenou barvi znacene s tem tak to je pociatok
        Dim POCIATOK As B
        Dim SMER As B                             'smer frezovania
        Dim NAZOV As String
    End Structure

    ''' <summary>
    ''' miesto na uklada vypocitane params z profilov
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PROFIL_PRE_FREZOVANIE
        ''' <summary>
        ''' JE_PRIAMKA and JE_KRUZNICA are independent flags. L with PARAMETRE_L and K with
        ''' PARAMETRE_K are all stored in every instance, whichever flag is set.
        ''' </summary>
        Dim JE_PRIAMKA As Boolean
        Dim JE_KRUZNICA As Boolean
        Dim K As KRUH
        Dim L As USECKA
        Dim PARAMETRE_K As FREZOVACIE_PARAMATRE_K
        Dim PARAMETRE_L As FREZOVACIE_PARAMETRE_L
    End Structure

    ''' <summary>
    ''' vstupne hodnoty struktura pre vypocet z obrazy
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PARAMETRE_FREZOVANIA_Z_PROFULU_STR
        ''' <summary>
        ''' Two GRUPA arrays, each Nothing until sized and unrelated in length.
        ''' </summary>
        Dim CERVENE_GRUPY() As GRUPA
        Dim CIERNE_GRUPY() As GRUPA
    End Structure

    ''' <summary>
    ''' Priprava na to aby sa zvacsoval pocet objektov vo vystupnom poly
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure VYMAZEVANIE_BODU
        ''' <summary>
        ''' VYMAZEVANIE_BODU, VYMAZEVANIE_PRIAMKY and VYMAZEVANIE_KRUZNICE have identical fields but
        ''' are distinct types, so a value of one cannot be assigned to a variable of another.
        ''' </summary>
        Dim INDEX As Integer  'je INTEGER
        Dim DUPLICITNY As Boolean
    End Structure

    ''' <summary>
    ''' Priprava na to aby sa zvacsoval pocet objektov vo vystupnom poly
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure VYMAZEVANIE_PRIAMKY
        Dim INDEX As Integer  'je Integer
        Dim DUPLICITNY As Boolean
    End Structure

    ''' <summary>
    ''' Priprava na to aby sa zvacsoval pocet objektov vo vystupnom poly
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure VYMAZEVANIE_KRUZNICE
        Dim INDEX As Integer  'je Integer
        Dim DUPLICITNY As Boolean
    End Structure


    ''' <summary>
    ''' struktura pre vratenie z funkcie "zostav_poly_properties_updated" do sub "abdefghij" 01.11.2014
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure VYSTUP_KONTROLY_ID
        Dim KONTROLNY_RETAZEC As String
        Dim JE_CHYBA As Boolean
    End Structure


    ''' <summary>
    ''' struktura pre vratenie z funkcie "zostav_poly_properties_updated" do sub "abdefghij" 31.10.2014
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure SKUPINA_BODOV_SPRACOVAVANA
        ''' <summary>
        ''' Each point has its own used flag. Both flags start False, so a fresh value reads as two
        ''' unused points.
        ''' </summary>
        Dim BOD_A As B
        Dim BOD_B As B
        Dim BOD_A_UZ_POUZITY As Boolean
        Dim BOD_B_UZ_POUZITY As Boolean
    End Structure

    ''' <summary>
    ''' Na vyuitie pri urcovani vzdialenosti bodov PRIAMKOVA kota automaticka   1.08.2014
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PRIAMKA_KOTA_STR
        Dim PRIMARNA_L As USECKA
        Dim UMIESTNENIE_P As B          'obycajny bod z pravym tlacidlom umiestnuje B kde to ma byt vykreslene
        Dim TYP As Integer      'typ integer pre zobrazenie mal. 0 von  z rozsahu vel. 1 v rozsahu velkosti P1 2 typ obdlzniku ci v rozsahu s uhlopriecka z 2 uhlami 
        ''' <summary>
        ''' GRAFIKA is nested by value, so copying a dimension record also copies its graphics data.
        ''' </summary>
        Dim GRAFIKA As GRAFIKA_KOTY_PRIAMKOVEJ
    End Structure

    ''' <summary>
    ''' Na vyuitie pri urcovani vzdialenosti bodov polomerova kota automaticka 1.08.2014
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure POLOMEROVA_KOTA_STR
        Dim K As KRUH
        Dim UMIESTNENIE_P As B          'obycajny bod z pravym tlacidlom umiestnuje B kde to ma byt vykreslene
        Dim GRAFIKA As GRAFIKA_KOTY_POLOMEROVEJ
    End Structure

    ''' <summary>
    ''' Na vyuitie pri urcovani vzdialenosti bodov priemerova kota automaticka 1.08.2014
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure PRIEMEROVA_KOTA_STR
        Dim K As KRUH
        Dim UMIESTNENIE_P As B          'obycajny bod z pravym tlacidlom umiestnuje B kde to ma byt vykreslene
        Dim GRAFIKA As GRAFIKA_KOTY_PRIEMEROVEJ
    End Structure

    ''' <summary>
    ''' Structure na ulozenie vybehu z profilu 15.09.2013
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure VYBEH
        Dim UHOL_VYBEH As Double
        Dim POLOMER_OBLUKU_VYBEH As Double
        Dim DLZKA_VYBEH As Double
        Dim KOLME_PRIBLIZENIE_VYBEH As Double
    End Structure


    ''' <summary>
    ''' Pre okno 27.05.2015
    ''' struktura pre vypocet na zakruleni rohu
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure OBLUK_INTERPOLACIA
        ''' <summary>
        ''' C_START_P and C_END_P are stored apart from C, and nothing in the type ties them to that
        ''' KRUH. TYP_INTERPOLACIE is free text, Nothing by default.
        ''' </summary>
        Dim C As KRUH
        Dim C_START_P As B
        Dim C_END_P As B
        Dim TYP_INTERPOLACIE As String
    End Structure


    ''' <summary>
    ''' Typ cary 18.11.2015
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TYP_CIARY
        Dim NAZOV As String
        Dim HRUBKA As Integer
        ''' <summary>
        ''' FARBA defaults to Color.Empty and STYL to DashStyle.Solid, the zero member of that
        ''' enumeration.
        ''' </summary>
        Dim FARBA As Color
        Dim STYL As Drawing2D.DashStyle
    End Structure

    ''' <summary>
    ''' 16.11.2015
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure SPIRALA_VYSTUP

        ''' <summary>
        ''' LEGITIMITA sits beside six arrays that are each Nothing until sized. A default
        ''' SPIRALA_VYSTUP therefore has LEGITIMITA False and no arrays at all.
        ''' </summary>
        Dim LEGITIMITA As Boolean

        Dim BODY() As B
        Dim USECKY() As USECKA
        Dim KRUZNICE() As KRUH

        Dim KRUZNICE_INTERNE() As KRUH
        Dim KRUZNICE_EXTERNE() As KRUH

        Dim STARTOVACI_BOD As B
        Dim KONCOVY_BOD As B

        Dim VONKAJSI_PRIEMER As KRUH
        Dim VNUTORNY_PRIEMER As KRUH
        Dim OBJEKTY() As OBJEKTY_PROFILU

    End Structure

    ''' <summary>
    ''' create 15.11.2015
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TROJUHOLNIK_SSS
        ''' <summary>
        ''' Three Doubles with no unit, range or sum fixed by the type.
        ''' </summary>
        Dim ALFA As Double
        Dim BETA As Double
        Dim GAMA As Double
    End Structure

    Public Structure OBLUKOVA_KOTA_STR
        Dim START_BOD As B
        Dim KRUZNICA As KRUH
        Dim UMIESTNENIE_P As B
        ''' <summary>
        ''' TYP is an Integer code with no enumeration, so any Int32 value can be stored.
        ''' </summary>
        Dim TYP As Integer
        Dim GRAFIKA As GRAFIKA_KOTY_OBLUKOVEJ
    End Structure

    Public Structure PISMO_PRE_VKLADANIE
        Dim CHARAKTER As String
        ''' <summary>
        ''' PARAMETER_VELKOSTI is a single-precision SizeF, while the two positions are Doubles.
        ''' Moving values between them narrows or widens precision.
        ''' </summary>
        Dim PARAMETER_VELKOSTI As SizeF
        Dim LOKALIZACIA_X As Double
        Dim LOKALIZACIA_Y As Double
    End Structure

    Public Structure POLYGON
        ''' <summary>
        ''' POINT holds single-precision PointF values and is Nothing until sized.
        ''' </summary>
        Dim POINT() As PointF
        Dim FARBA As Color
    End Structure

    Public Structure POSLEDNY_NA_PRVOM_STRUKTURA
        ''' <summary>
        ''' JE reports whether BOD was set. When JE is False, BOD is only its default value.
        ''' </summary>
        Dim JE As Boolean
        Dim BOD As B
    End Structure

    Public Structure PREDLZENA_KRUZNICA
        ''' <summary>
        ''' The extended KRUH is stored even when LEGITIMITA_PREDLZENIA is False, so the flag
        ''' decides whether it may be used. PREDLZENA_PRIAMKA below follows the same pattern with a
        ''' USECKA.
        ''' </summary>
        Dim PREDLZENE_K As KRUH
        Dim LEGITIMITA_PREDLZENIA As Boolean
    End Structure

    Public Structure PREDLZENA_PRIAMKA
        Dim PREDLZENE_L As USECKA
        Dim LEGITIMITA_PREDLZENIA As Boolean
    End Structure

    Public Structure PRIAMKA_A_INDEX
        Dim PRIAMKA As USECKA
        Dim INDEX_V_POLY_USECIEK As Integer
    End Structure

    Public Structure PRIESECNIK_KRUH_KRUH_STRIHANIE
        ''' <summary>
        ''' Each of the two points has its own Boolean. The type can report one, both or neither,
        ''' and KK1 and KK2 are present even when their flag is False.
        ''' </summary>
        Dim SKUTOCNE_SA_PRETINAJU_KK1 As Boolean
        Dim SKUTOCNE_SA_PRETINAJU_KK2 As Boolean
        Dim KK1 As B
        Dim KK2 As B
    End Structure

    Public Structure PRIESECNIK_KRUZNICE_A_USECKY
        ''' <summary>
        ''' Keeps a long set of intermediate Doubles, with a p1 and a p2 variant of most steps,
        ''' followed by per-point flags and two B values. Every number starts at 0 and every flag at
        ''' False, so an unfilled step cannot be told apart from a computed zero.
        ''' </summary>
        Dim DLZKA_K_STRED_A_START_BOD_USECKA_P1 As Double
        Dim DLZKA_K_STRED_A_START_BOD_USECKA_P2 As Double
        Dim DLZKA_P1_P2 As Double
        Dim strana_a As Double
        Dim strana_b As Double
        Dim strana_c As Double
        Dim uhol_alfa_abc As Double
        Dim uhol_beta_abc As Double
        Dim uhol_gama_abc As Double
        Dim vyska_kp1 As Double
        Dim uhol_delta_k1_p1 As Double
        Dim uhol_gama_k1p1 As Double
        Dim uhol_beta_k1p1 As Double
        Dim strana_b_k1p1 As Double
        Dim uhol_priamka_od_p1 As Double
        Dim priesecnik_p1 As B
        Dim vyska_kp2 As Double
        Dim uhol_delta_k1_p2 As Double
        Dim uhol_gama_k1p2 As Double
        Dim uhol_beta_k1p2 As Double
        Dim strana_b_k1p2 As Double
        Dim uhol_priamka_od_p2 As Double
        Dim priesecnik_p2 As B
        Dim priesecniky_neexistuju_urcite As Boolean
        Dim abs_p1 As Double
        Dim abs_p2 As Double
        Dim p1_is_nan As Boolean
        Dim p2_is_nan As Boolean
        Dim p1_math_rounding_ok As Boolean
        Dim p2_math_rounding_ok As Boolean
        Dim p1_ok As Boolean
        Dim p2_ok As Boolean
        Dim p1_je_na_obluku As Boolean
        Dim p2_je_na_obluku As Boolean
        Dim START_BOD As B
        Dim END_BOD As B
    End Structure

    Public Structure PRIESECNIK_KRUZNICE_DVA_BODY
        ''' <summary>
        ''' The three count flags are independent Booleans, and nothing in the type keeps them
        ''' consistent. B1, B2 and B_STRED_TETIVI exist in every instance regardless of the flags.
        ''' </summary>
        Dim EXISTUJE_PRIESECNIK As Boolean
        Dim EXISTUJU_DVA_PRIESECNIKY As Boolean
        Dim EXISTUJE_IBA_JEDEN_PRIESECNIK As Boolean
        Dim B1 As B
        Dim B2 As B
        Dim B_STRED_TETIVI As B
        Dim B1_UHOL_KU_B2 As Double
        Dim STRANA_A As Double
        Dim STRANA_B As Double
        Dim STRANA_C As Double
        Dim UHOL1 As Double
        Dim VYSKA As Double
        Dim TRETI_UHOL_PP As Double
        Dim OD_K1_VZDIALENOST As Double
        Dim UHOL_A_BODU_PO_K1_STRED As Double
    End Structure

    Public Structure PRIESECNIK_NA_PRIAMKACH_STR
        Dim BODY() As B
        Dim PRETINAJU_SA As Boolean
    End Structure

    Public Structure PRIESECNIK_PRIAM_PRIAM_STRIHANIE
        Dim SKUTOCNE_SA_PRETINAJU As Boolean
        Dim PRIESECNIK_P_P As B
    End Structure

    Public Structure PROFIL_START
        Dim K_INDEX As Integer
        Dim L_INDEX As Integer
        Dim JE_K As Boolean
        Dim JE_L As Boolean
        Dim BOD_BLIZSIE_KU_MYSI As B
    End Structure

    ''' <summary>
    ''' PlacementResult is Private, so only code inside Form1 can declare or return it. FreeIndex
    ''' defaults to 0, which is also a valid array index, so Success must be checked before using
    ''' it.
    ''' </summary>
    Private Structure PlacementResult
        Dim Success As Boolean
        Dim Rect As Rectangle
        Dim FreeIndex As Integer
        Dim Rotated As Boolean
    End Structure

    Public Structure PointGroup
        ''' <summary>
        ''' lCount is a separate Integer from Points, so the type does not keep it equal to
        ''' Points.Length. Points is Nothing until sized.
        ''' </summary>
        Dim lCount As Integer
        Dim Points() As B
    End Structure

    Public Structure RETAZEC_A_INDEX_STR
        Dim INDEX As Integer
        Dim RETAZEC As String
    End Structure

    Public Structure RIADKY_A_BODY
        Dim RIADOK As USECKA
        Dim BOD() As B
    End Structure

    Public Structure RIADKY_A_USECKY
        Dim USECKY() As USECKA
    End Structure

    Public Structure RIADOK_A_PROFILY
        Dim PROFIL() As Integer
    End Structure

    Public Structure SELEKTOVANY_PRVOK_PRE_OREZANIE
        Dim VYBRANA_STRIHANA_PRIAMKA_BOLEAN As Boolean
        ''' <summary>
        ''' Each choice pairs a Boolean with an Integer index. Both indices default to 0, which is a
        ''' valid position, so the Boolean decides whether the index means anything.
        ''' </summary>
        Dim VYBRANA_STRIHANA_PRIAMKA_INDEX As Integer
        Dim VYBRANA_STRIHANA_KRUZNICA_BOLEAN As Boolean
        Dim VYBRANA_STRIHANA_KRUZNICA_INDEX As Integer
    End Structure

    Public Structure SMER_HOD_RUC
        ''' <summary>
        ''' Two independent Booleans that can be both True or both False; a fresh value has both
        ''' False. SMER_NORMALY below has the same shape.
        ''' </summary>
        Dim V_SMERE_HOD_RUC As Boolean
        Dim PROTISMER_HOD_RUC As Boolean
    End Structure

    Public Structure SMER_NORMALY
        Dim SMER_A As Boolean
        Dim SMER_B As Boolean
    End Structure

    Public Structure SPOLOCNY_VRCHOL_EKV_PRVKOV_STR
        Dim SPOLOCNY_BOD As B
        Dim LEGITIMITA As Boolean
    End Structure

    ''' <summary>
    ''' STVOREC plus six numbered Rectangle-and-Boolean pairs, 0 to 5. The KRUZNICA variant below
    ''' has eleven pairs, 0 to 10, and the PRIAMKA variant has ten, 0 to 9. Because these are
    ''' separate fields, not arrays, they cannot be looped over by index.
    ''' </summary>
    Public Structure STVORCE_PODSTROMU_BOD_STRUKTURA
        Dim STVOREC As Rectangle
        Dim MYS_NA_POZICII As Boolean
        Dim PODSTROM_0 As Rectangle
        Dim PODSTROM_0_MYS_NA_POZICII As Boolean
        Dim PODSTROM_1 As Rectangle
        Dim PODSTROM_1_MYS_NA_POZICII As Boolean
        Dim PODSTROM_2 As Rectangle
        Dim PODSTROM_2_MYS_NA_POZICII As Boolean
        Dim PODSTROM_3 As Rectangle
        Dim PODSTROM_3_MYS_NA_POZICII As Boolean
        Dim PODSTROM_4 As Rectangle
        Dim PODSTROM_4_MYS_NA_POZICII As Boolean
        Dim PODSTROM_5 As Rectangle
        Dim PODSTROM_5_MYS_NA_POZICII As Boolean
    End Structure

    Public Structure STVORCE_PODSTROMU_KRUZNICA_STRUKTURA
        Dim STVOREC As Rectangle
        Dim MYS_NA_POZICII As Boolean
        Dim PODSTROM_0 As Rectangle
        Dim PODSTROM_0_MYS_NA_POZICII As Boolean
        Dim PODSTROM_1 As Rectangle
        Dim PODSTROM_1_MYS_NA_POZICII As Boolean
        Dim PODSTROM_2 As Rectangle
        Dim PODSTROM_2_MYS_NA_POZICII As Boolean
        Dim PODSTROM_3 As Rectangle
        Dim PODSTROM_3_MYS_NA_POZICII As Boolean
        Dim PODSTROM_4 As Rectangle
        Dim PODSTROM_4_MYS_NA_POZICII As Boolean
        Dim PODSTROM_5 As Rectangle
        Dim PODSTROM_5_MYS_NA_POZICII As Boolean
        Dim PODSTROM_6 As Rectangle
        Dim PODSTROM_6_MYS_NA_POZICII As Boolean
        Dim PODSTROM_7 As Rectangle
        Dim PODSTROM_7_MYS_NA_POZICII As Boolean
        Dim PODSTROM_8 As Rectangle
        Dim PODSTROM_8_MYS_NA_POZICII As Boolean
        Dim PODSTROM_9 As Rectangle
        Dim PODSTROM_9_MYS_NA_POZICII As Boolean
        Dim PODSTROM_10 As Rectangle
        Dim PODSTROM_10_MYS_NA_POZICII As Boolean
    End Structure

    Public Structure STVORCE_PODSTROMU_PRIAMKA_STRUKTURA
        Dim STVOREC As Rectangle
        Dim MYS_NA_POZICII As Boolean
        Dim PODSTROM_0 As Rectangle
        Dim PODSTROM_0_MYS_NA_POZICII As Boolean
        Dim PODSTROM_1 As Rectangle
        Dim PODSTROM_1_MYS_NA_POZICII As Boolean
        Dim PODSTROM_2 As Rectangle
        Dim PODSTROM_2_MYS_NA_POZICII As Boolean
        Dim PODSTROM_3 As Rectangle
        Dim PODSTROM_3_MYS_NA_POZICII As Boolean
        Dim PODSTROM_4 As Rectangle
        Dim PODSTROM_4_MYS_NA_POZICII As Boolean
        Dim PODSTROM_5 As Rectangle
        Dim PODSTROM_5_MYS_NA_POZICII As Boolean
        Dim PODSTROM_6 As Rectangle
        Dim PODSTROM_6_MYS_NA_POZICII As Boolean
        Dim PODSTROM_7 As Rectangle
        Dim PODSTROM_7_MYS_NA_POZICII As Boolean
        Dim PODSTROM_8 As Rectangle
        Dim PODSTROM_8_MYS_NA_POZICII As Boolean
        Dim PODSTROM_9 As Rectangle
        Dim PODSTROM_9_MYS_NA_POZICII As Boolean
    End Structure

    Public Structure STVOREC
        ''' <summary>
        ''' Four corners as eight Doubles rather than a Rectangle, so the type can hold a rotated or
        ''' irregular quadrilateral. No corner order is enforced.
        ''' </summary>
        Dim X1 As Double
        Dim Y1 As Double
        Dim X2 As Double
        Dim Y2 As Double
        Dim X3 As Double
        Dim Y3 As Double
        Dim X4 As Double
        Dim Y4 As Double
    End Structure

    Public Structure USECKA
        ''' <summary>
        ''' The segment runs from (X1, Y1) to (X2, Y2) in Double coordinates. The remaining fields
        ''' carry style and identity. A default USECKA is a zero-length segment at the origin with
        ''' Color.Empty, DashStyle.Solid, width 0, ID 0 and Nazov Nothing.
        ''' </summary>
        Dim X1 As Double
        Dim Y1 As Double
        Dim X2 As Double
        Dim Y2 As Double
        Dim FARBA As Color
        Dim Typ_Ciary As Drawing2D.DashStyle
        Dim Hrubka_Ciary As Integer
        Dim Nazov As String
        Dim ID As Integer
        Dim KOTVA As Boolean
        Dim TREEVIEW As Boolean
    End Structure

    Public Structure USECKA_ROZSIRENA_O_NORMALU
        ''' <summary>
        ''' Has the same coordinates and style fields as USECKA, plus NORMALA and AKTIVNY, but lacks
        ''' ID, KOTVA and TREEVIEW. No conversion exists between the two types, so values are copied
        ''' field by field.
        ''' </summary>
        Dim X1 As Double
        Dim Y1 As Double
        Dim X2 As Double
        Dim Y2 As Double
        Dim NORMALA As SMER_NORMALY
        Dim AKTIVNY As Boolean
        Dim FARBA As Color
        Dim Typ_Ciary As Drawing2D.DashStyle
        Dim Hrubka_Ciary As Integer
        Dim Nazov As String
    End Structure

    Public Structure USECKY_A_INDEX
        Dim INDEX As Integer
        Dim USECKY() As USECKA
    End Structure

    Public Structure UZAVRETY_PROFIL_STRUKTURA
        Dim UZAVRETY_OK As Boolean
        Dim NEUZAVRETY_OK As Boolean
    End Structure

    Public Structure VYBEH_GRAFIKA
        Dim NABEHOVA_KRUZNICA As KRUH
        Dim KOLME_PROBLIZENIE As USECKA
        Dim DLZKA_NABEHU As USECKA
        Dim LEGITIMITA As Boolean
    End Structure

    Public Structure VYSLEDOK_ZRAZENIA
        Dim L1 As USECKA
        Dim L2 As USECKA
        Dim ZRAZENIE As USECKA
        ''' <summary>
        ''' PRIESECIK is present whether or not REALNE is True. The flag, not the point, says
        ''' whether the result applies.
        ''' </summary>
        Dim REALNE As Boolean
        Dim PRIESECIK As B
    End Structure

    Public Structure VYSTUP_NAPOJENIE_PRIAMOK
        Dim UPRAVENA_L1 As USECKA
        Dim UPRAVENA_L2 As USECKA
        ''' <summary>
        ''' The two connection-kind flags and LEGITIMITA_VYSLEDKU are three independent Booleans.
        ''' The segment, KRUH and perpendicular fields for every kind are stored in each instance.
        ''' </summary>
        Dim NAPOJENIE_JE_NA_PRIAMO As Boolean
        Dim NAPOJENIE_JE_PLYNULE As Boolean
        Dim NAPOJENIE_USECKA As USECKA
        Dim NAPOJENIE_KRUZNICA As KRUH
        Dim KOLMICA As USECKA
        Dim LEGITIMITA_VYSLEDKU As Boolean
    End Structure

    Public Structure VYSTUP_OBLUK_TROMA_BODMI
        Dim K_POMOCNA As KRUH
        Dim K As KRUH
        Dim L1 As USECKA
        Dim L2 As USECKA
        Dim KOLMICA_NA_L1 As USECKA
        Dim KOLMICA_NA_L2 As USECKA
        Dim PRIESECNIK As B
        Dim SPOJNICA_START_A_END As USECKA
        Dim SMER_HOD_RUC As Boolean
        Dim NORMALOVY_VEKTOR_SMERU_PLUS As USECKA
        Dim NORMALOVY_VEKTOR_SMERU_MINUS As USECKA
        Dim NORMALOVY_VEKTOR_VELKOSTI_K_PODLA_SMERU As USECKA
        ''' <summary>
        ''' The LEGITIMITA_ fields are five independent Booleans: four specific checks and an
        ''' overall LEGITIMITA. The type does not derive the overall flag from the others.
        ''' </summary>
        Dim VYSLEDNA_K_VACSIA_AKO_180ST As Boolean
        Dim LEGITIMITA_STREDOVY_BOD_OBLUKU_NA_SPOJNICI As Boolean
        Dim LEGITIMITA_START_P__CENTER_P__NA_SEBE As Boolean
        Dim LEGITIMITA_CENTER_P__END_P__NA_SEBE As Boolean
        Dim LEGITIMITA_START_P__END_P__NA_SEBE As Boolean
        Dim LEGITIMITA As Boolean
    End Structure

    Public Structure VYSTUP_PISMO
        Dim O_P() As OBJEKTY_PROFILU
    End Structure

    Public Structure VYSTUP_ROZDELENIA_OBLUKU
        Dim SU_BODY As Boolean
        Dim BODY() As B
        Dim SU_PRIAMKY As Boolean
        Dim PRIAMKY() As USECKA
        Dim SU_KRUZNICE As Boolean
        Dim KRUZNICE() As KRUH
    End Structure

    Public Structure VYSTUP_ROZDELENIA_PRIAMOK
        Dim SU_BODY As Boolean
        Dim BODY() As B
        Dim SU_PRIAMKY As Boolean
        Dim PRIAMKY() As USECKA
    End Structure

    Public Structure VYSTUP_TP
        Dim USECKY() As USECKA
        Dim OBLUKY() As KRUH
        ''' <summary>
        ''' The three arrays are independent of one another and each is Nothing until sized.
        ''' </summary>
        Dim START_BODY() As BOD_I_J_JUMPER
    End Structure

    Public Structure VZDIALENOST_BODOV_B_A_MYS
        Dim X As Double
        Dim Y As Double
        Dim L As Double
        Dim UHOL As Double
        Dim L_CON As Double
        ''' <summary>
        ''' JUMPER is a separate Boolean. It is not derived from X, Y, L, UHOL or L_CON.
        ''' </summary>
        Dim JUMPER As Boolean
    End Structure

    Public Structure VZDIALENOST_KRUZNIC_KRUZNICA_A_MYS
        Dim CENTER_POINT As B
        Dim USECKA_MYS As USECKA
        Dim UHOL_MYS As Double
        Dim START_POINT As B
        Dim END_POINT As B
        Dim POINT_IN_A_CYRCLE As B
        Dim START_ANGLE_CYRCLE As Double
        Dim ROZSTUP_ANGLE_CYRCLE As Double
        Dim CENTER_ANGLE_POINT As B
        Dim CENTER_POINT_ZACHYTENY As Boolean
        Dim START_POINT_ZCHYTENY As Boolean
        Dim END_POINT_ZCHYTENY As Boolean
        Dim POINT_IN_A_CYRCLE_ZACHYTENY As Boolean
        ''' <summary>
        ''' Each of the capture and containment flags is its own Boolean, stored alongside the
        ''' points and angles it refers to. They are not recomputed when those fields change.
        ''' </summary>
        Dim POINT_IS_IN_A_CYCRLE As Boolean
        Dim RETAZEC_VZTAHU_START_A_END_UHLU As String
        Dim BOD_JE_V_ROZSAHU_OBLUKU As Boolean
        Dim CENTER_ANGLE_ZACHYTENY As Boolean
    End Structure

    Public Structure VZDIALENOST_USECIEK_USECKA_A_MYS
        Dim UHOL As Double
        Dim USECKA_X As USECKA
        Dim USECKA2_X As USECKA
        Dim USECKA_Y As USECKA
        Dim USECKA2_Y As USECKA
        Dim PRIESECNIK_X As B
        Dim PRIESECNIK_Y As B
        Dim KVADRANT As Integer
        Dim UHOL_PX As Double
        Dim UHOL_PY As Double
        Dim KVADRANT_PRES_X As Integer
        Dim KVADRANT_PRES_Y As Integer
        ''' <summary>
        ''' The two NaN-or-infinity flags are plain Booleans. They hold whatever was written to them
        ''' and are not recomputed when the related intersection or distance fields change later.
        ''' </summary>
        Dim P1_IS_INFINITY_OR_NaN As Boolean
        Dim P2_IS_INFINITY_OR_NaN As Boolean
        Dim VZDIALENOST_L_OD_MYS_X As Double
        Dim VZDIALENOST_L_OD_MYS_Y As Double
        Dim VZDIALENOST_L As Double
        Dim STREDOVY_BOD_USECKY As B
        Dim ZACHYTENE As Boolean
        Dim ZACHYTENE_LX1Y1 As Boolean
        Dim ZACHYTENE_LX2Y2 As Boolean
        Dim ZACHYTENE_L_CP As Boolean
        Dim BOD_NA_PRIAMKE_ZACHYTENY As B
        Dim JUMPER As Boolean
    End Structure

End Class
