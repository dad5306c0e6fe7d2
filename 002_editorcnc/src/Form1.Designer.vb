<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel_CODE As Panel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SúborToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NovyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OtvoritToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UlozitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UlozitAkoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ZatvoritToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NastavenieToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NastavenieZvýraznovaniaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel_3DVIEW As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents MožnostiStrojaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_ABS_INC As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox_T_ACT As TextBox
    Friend WithEvents TextBox_X As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox_Y As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox_Z As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox_I As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBox_J As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBox_K As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox_R As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBox_Q As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TextBox_P As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_T_NEXT As TextBox
    Friend WithEvents TextBox_F As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TextBox_S As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox_H As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Panel_3D_REFRESH As Panel
    Friend WithEvents Label_pocet_vykresleni_editora As Label
    Friend WithEvents Label_SIZE_Y As Label
    Friend WithEvents HľadaťToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Fanuc_ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Heidenhain_SyntaxToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel_save_file As Panel
    Friend WithEvents Panel_open_file As Panel
    Friend WithEvents Panel_new_file As Panel

    Public DEFINOVANY_ARGUMENTOM As Boolean
    Public DEFINOVANY_ARGUMENTOM_FILE As String
    Public ICO_3D_REFRESH As Bitmap = New System.ComponentModel.ComponentResourceManager(GetType(Form1)).GetObject("ICO_3D_REFRESH")
    Public ICO_SAVE_FILE As Bitmap = New System.ComponentModel.ComponentResourceManager(GetType(Form1)).GetObject("ICO_SAVE_FILE")
    Public ICO_OPEN_FILE As Bitmap = New System.ComponentModel.ComponentResourceManager(GetType(Form1)).GetObject("ICO_OPEN_FILE")
    Public ICO_NEW_FILE As Bitmap = New System.ComponentModel.ComponentResourceManager(GetType(Form1)).GetObject("ICO_NEW_FILE")
    Public ICO_VIEWPORT_KEY As Bitmap = New System.ComponentModel.ComponentResourceManager(GetType(Form1)).GetObject("ICO_VIEWPORT_KEY")
    Public ICO_VIEWPORT_MOUSE As Bitmap = New System.ComponentModel.ComponentResourceManager(GetType(Form1)).GetObject("ICO_VIEWPORT_MOUSE")

    Private CASOVAC_VIZUALIZACIE_INT As Integer
    ' Počet spustení metody na prekreslenie 3D grafiky
    Private POCET_VYKRESLENI_EDITORA As Integer
    Private POCET_KRESLENI As Integer

    Private CameraPos As New Point3D(100, -100, 100), CameraTarget As New Point3D(0, 0, 0)
    Private ZoomFactor As Double
    Private UpVector As New Point3D(0, 0, 1)
    Private WorldPoint() As Point3D = {}
    ' osi X, Y, Z z nuly stroja
    Private WorldLine() As Line3D = {New Line3D With {.X2 = 100, .FARBA = Color.Red}, New Line3D With {.Y2 = 100, .FARBA = Color.Green}, New Line3D With {.Z2 = 100, .FARBA = Color.Blue}}

    Private BODYDRAHY As New List(Of Point3D)

    ' lista bodov kliknutia - vykreslí hotovú traektóriu
    Private MOUSE_POINTS As New List(Of Point3D)

    ' lines of toolpath
    Private TOOLPATH() As Line3D

    Private TOOLPATH_ERRORS() As String = {}

    ' lines of Grid, XY, ... lines
    Private gridlines() As Line3D = VytvorGrid(New Point3D(0, 0, 0), 100, 5, Pens.LightGray, Color.LightGray).ToArray

    ' line for highliting under cursor or othe actions
    Private TOOLPATH_HIGLIGHTED() As Line3D

    ' list of gcode line and Tool path lines association mapping
    Private GCODE_SEGMENT_MAP As Dictionary(Of Integer, List(Of Integer))


    '------------------------

    Private isPanning As Boolean : Private lastMouseX As Integer : Private lastMouseY As Integer
    Private isRotating As Boolean

    Private CISLA() As String = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}
    Private PLAVAJUCE_CISLA() As String = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "-", "+"}
    Private SEPARATORY() As String = {"."}
    Private MATEMATICKE_VYRAZY() As String
    Private ZOZNAM_TYPOV_POSUVU(8) As Integer
    Private ZOZNAM_ROVIN_FREZOVANIA(2) As Integer
    Private ZOZNAM_TYPOV_KOREKCIE(2) As Integer
    Private ZOZNAM_NULOVYCH_BODOV(4) As Integer
    Private ZOZNAM_TYP_PROGRAMOVANIA_ABS_INC(1) As Integer
    Private ZOZNAM_OVLADANIA_VRETENA(4) As Integer
    Private ZOZNAM_OVLADANIA_CHLADENIA(2) As Integer
    Public HI_AR() As HIGHLIGHTING
    Public KONTROLNY_RETAZEC() As String
    Private VIEWPORT_POS As Point
    Private VELKOST_X_PANEL_CODE As Integer
    Private NA_POSUVNIKU_CISEL As Boolean
    Private NA_POSUVNIKU_CISEL_CLICK As Boolean
    Private NA_POSUVNIKU_CISEL_STARY_BOD As Point
    Private NA_POSUVNIKU_3DVIEW As Boolean
    Private NA_POSUVNIKU_3DVIEW_CLICK As Boolean
    Private NA_POSUVNIKU_3DVIEW_STARY_BOD As Point
    Private SCROOL_VERTICAL_PERCENT As Double
    Private SCROOL_VERTICAL_POSITION_MIN_VALUE As Double
    Private SCROOL_VERTICAL_POSITION_MAX_VALUE As Double
    Private SCROOL_VERICAL_AREA_RANGE As Rectangle
    Private SCROOL_VERTICAL_AREA_RANGE_IN As Boolean
    Private SCROOL_VERTICAL_AREA_RANGE_IN_STLACENY As Boolean
    Private SCROOL_VERTICAL_AREA_RANGE_COLOR_OFF As Color = Color.Gray
    Private SCROOL_VERTICAL_AREA_RANGE_COLOR_ON As Color = Color.DimGray
    Private SCROOL_VERTICAL_PO_STLACENI_POS_Y As Integer
    Private SCROOL_VERTICAL_UP_BUTTON_AREA As Rectangle
    Private SCROOL_VERTICAL_DOWN_BUTTON_AREA As Rectangle
    Private SCROOL_RANGE_UP As Rectangle
    Private SCROOL_RANGE_DOWN As Rectangle
    Private MOUSE_POS_ABSOLUTNA_OD_OKRAJA_FORMU As Point
    Private MOUSE_POS As Point
    Private MOUSE_POS_STLACENE As Point
    Private MOUSE_POS_UVOLNENE As Point
    Private VIEWPORT_PARAM As PARAMETRE_VIEW_PORTU
    Private STRING_CODE As String
    Private CURSOR_POS_X As Double
    Private CURSOR_LINE As Integer
    Private VELKOST_TEXTU As Single = 16
    Private FONT_TEXT As Font = New Font("Courier New", 10)
    Public RETAZEC As List(Of RIADKY)
    Private SELECTED_AREA As SE_AR
    Private SHIFT As Boolean
    Private COPIED_TEXT As List(Of RIADKY)
    Private PovoleneZnaky As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789.,-+*/=()[]#%;:_<>!?&$@'"""

End Class
