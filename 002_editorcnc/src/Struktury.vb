'Datove struktury editora. Su to Structure (nie Class): kod pise do poli a kopii bez New
'a spolieha sa na kopirovanie hodnotou.

'bod v 3D priestore (drahy, kamera, popisy bodov)
Public Structure Point3D
    Public X As Double
    Public Y As Double
    Public Z As Double
    Public POPIS As String
    Public FARBA As Color

    Public Sub New(ByVal X As Double, ByVal Y As Double, ByVal Z As Double)
        Me.X = X
        Me.Y = Y
        Me.Z = Z
    End Sub
End Structure

'usecka drahy, osi alebo mriezky; LINE je riadok programu z ktoreho vznikla
Public Structure Line3D
    Public X1 As Double
    Public Y1 As Double
    Public Z1 As Double
    Public X2 As Double
    Public Y2 As Double
    Public Z2 As Double
    Public STYL As Pen
    Public FARBA As Color
    Public LINE As Integer
End Structure

'jeden znak v editore
Public Structure CHARAKTERY
    Public CH As String
    Public FARBA_TEXTU As Color
    Public FARBA_POZADIA As Color
    Public HODNOTA As String
    Public BOD_X As Single
    Public CHYBA As Boolean
End Structure

'jeden riadok programu: znaky a modalny stav adries po tomto riadku
Public Structure RIADKY
    Public RIADOK As List(Of CHARAKTERY)
    Public PARAMETRE_KODU As PARAMETRE_ADRESY_STR
End Structure

'hodnota jednej adresy a miesto kde bola v texte najdena
Public Structure ADRESA
    Public CELE_C As Integer
    Public PLAVAJUCE_C As Double
    Public OP As Boolean
    Public RET As String
    Public LINE As Integer
    Public INDEX_CHAR As Integer
End Structure

Public Structure PARAMETRE_ADRESY_STR
    Public G_CODES() As ADRESA
    Public M_CODES() As ADRESA
    Public TOOL_CHANGE_M_ALL() As ADRESA
    Public T_ALL() As ADRESA
    Public F As ADRESA
    Public X As ADRESA
    Public Y As ADRESA
    Public Z As ADRESA
    Public I As ADRESA
    Public J As ADRESA
    Public K As ADRESA
    Public P As ADRESA
    Public Q As ADRESA
    Public R As ADRESA
    Public S As ADRESA
    Public H As ADRESA
    Public T_ACT As ADRESA
End Structure

'jedno pravidlo zvyraznovania (jeden subor v SILEXDATA\FRMSETTING_HIGHLIGHTING)
Public Structure HIGHLIGHTING
    Public MENO As String
    Public START_NA_ZACIATKU As Boolean
    Public START_CHAR As String
    Public KONIEC_NA_KONCI As Boolean
    Public KONIEC_CHAR As String
    Public VO_VNUTRY_NESNMIE_MAT As String
    Public VO_VNUTRY_MUSI_MAT As String
    Public IBA_CELY_VYRAZ As Boolean
    Public LIMITOVANA_DLZKA As Boolean
    Public MAX_DLZKA_OD_STARTU As Integer
    Public PRVY_PRED_ZACIATKOM_NESMIE_OBSAHOVAT As String
    Public PO_PRIDRUZIT As Integer
    Public PRVY_PO_KONCI_NESMIE_OBSAHOVAT As String
    Public PRED_PRIDRUZIT As Integer
    Public MUSI_OBSAHOVAT_CELY_AKO_JE As Boolean
    Public MUSI_OBSAHOVAT_ZOHLADNIT_MNOZSTVO As Boolean
    Public IBA_CELY_VYRAZ_STR As String
    Public FARBA_TEXTU As Color
    Public FARBA_POZADIA As Color
    Public FARBA_RAMCEKU As Color
    Public VRATIT_IBA_PRVY_VYSKYT As Boolean
    Public VYLUCENE_Z_ADRESY() As String
End Structure

'cast riadku ktoru naslo jedno pravidlo (START_INDEX..END_INDEX vratane) s hodnotou za nou
Public Structure CAST_OODELENA_SEPARATORMY
    Public NAZOV As String
    Public START_INDEX As Integer
    Public END_INDEX As Integer
    Public OP As Boolean
    Public CHYBA As Boolean
    Public FARBA As Color
    Public FARBA_POZADIA As Color
    Public VYLUCIT_Z_VYBERU() As String
    Public PREMENNA_ZA_ADRESOV As String
    Public PREMENNA_PRED_ADRESOV As String
End Structure

Public Structure STR_INT1_INT2_BOOLEAN
    Public STR As String
    Public CELE_CISLO_1 As Integer
    Public CELE_CISLO_2 As Integer
    Public OP As Boolean
End Structure

'vyber textu: START je miesto kde vyber zacal, END je miesto kurzora (pozicie ako CURSOR_POS_X)
Public Structure SE_AR
    Public START_LINE As Integer
    Public END_LINE As Integer
    Public START_CHAR As Integer
    Public END_CHAR As Integer
    Public VYBRANE As Boolean
End Structure

'stav viewportu editora pred spracovanim klavesy
Public Structure PARAMETRE_VIEW_PORTU
    Public NA_OBR_MENEJ_AKO_CELY_RET As Boolean
    Public NA_OBR_ROVNAKO_AKO_CELY_RET As Boolean
    Public ZBYTOK_DO_HORA_RIADKOV As Integer
    Public ZBYTOK_DO_DOLA_RIADKOV As Integer
    Public COUNT_PRED_EDITACIOU As Integer
    Public CURSOR_LINE_PRED As Integer
    Public CURSOR_X_POS_PRED As Double
End Structure
