' Lets the user browse drives and folders for .silex project files, preview the selected file and
' hand its contents to Form1. On load the drive list is filled and NACITAJ_CESTU opens the startup
' SILEXDATA\PROJECTS folder by expanding tree nodes one level at a time, with
' TreeView1_BeforeExpand filling each level as it opens. Selecting a node that is an existing file
' calls NACITAJ_SUBOR, which rebuilds the public arrays and colours, redraws the preview in
' Form1.BMP2 and sets SUBOR_NACITANY. Button_accept passes those values to Form1 only while that
' flag is True, and every closing reports back through Form1.PREVEZMI_FORMULARU_OTVOR_SUBOR.
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Form_OpenFile
    Structure STRUKTURA_STVORCE
        Dim X, Y As Integer
    End Structure

    Structure INDEXI_OBJEKTOV_PROFILU_STR
        Dim TYP As Boolean
        Dim POZICIA_POLY As Integer
    End Structure
    ''' <summary>
    ''' Text drawn on the placeholder preview when the form opens without a file selected; it is
    ''' public, so a caller can set it before the form is shown.
    ''' </summary>
    Public PREKLAD_TEXT_NAHLAD As String = "Náhľad.."
    Public LOADING_FROM_FORM1 As Boolean = False
    ''' <summary>
    ''' Path of the file NACITAJ_SUBOR read last, put into Form1's title when the file is accepted.
    ''' </summary>
    Dim FULL_FILE_PATH As String = ""

    ''' <summary>
    ''' Drive name joined with the selected node's FullPath; it can point to a folder as well as a
    ''' file.
    ''' </summary>
    Dim SELECTED_PATH As String
    ''' <summary>
    ''' Set once at load and read by Form_OpenFile_Shown to choose between reading SELECTED_PATH and
    ''' drawing the placeholder.
    ''' </summary>
    Dim OVERENIE_CI_IDE_O_SUBOR As Boolean

    ''' <summary>
    ''' B, L, C, WP, WP_INDEX, NB, UP, POS, POLOT, P and G are all rebuilt by NACITAJ_SUBOR and
    ''' passed together to Form1.PREVEZMI_NACITANE_HODNOTY on acceptance.
    ''' </summary>
    Public B() As Form1.B
    Public L() As Form1.USECKA
    Public C() As Form1.KRUH
    Public WP() As Form1.B
    Public WP_INDEX As Integer
    Public NB() As Form1.POCIATOK_FREZOVANIA
    Public UP() As Form1.UNIVERZALNY_PROFIL_STR
    Public POS() As Form1.OBRABACI_POSTUP
    Public POLOT() As Form1.OBRABACI_POLOTOVAR
    Public P As Color
    ''' <summary>
    ''' Four slots, 0 to 3, filled in this order from Form1's GRID_FARBA_ZAMERIAVAC,
    ''' GRID_FARBA_TEXT, GRID_FARBA_RAMCEK and GRID_FARBA_POZADIE_RAMCEKU, or from the matching file
    ''' records.
    ''' </summary>
    Public G(3) As Color

    ''' <summary>
    ''' True only once NACITAJ_SUBOR has finished on a file that exists. NACITAJ_SUBOR clears it
    ''' first, so a read that throws part way leaves it False and the accept button does nothing.
    ''' </summary>
    Dim SUBOR_NACITANY As Boolean = False

    Private Sub Form_OpenFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Lets Form_OpenFile_KeyDown see Escape even while the tree or the combo box has focus.
        Me.KeyPreview = True

        Dim drives As DriveInfo() = DriveInfo.GetDrives()

        ' When Form1's flag is True, no drives are added. Because SelectedIndex = 0 below needs at
        ' least one item, this branch relies on the combo box already holding the drives.
        If Form1.formular_uz_otvoreny_otvor_subor = True Then
        Else
            Dim INDEX_DRIVE As Integer
            For INDEX_DRIVE = 0 To drives.Length - 1
                ComboBox1.Items.Add(drives(INDEX_DRIVE).Name)
                ' Keeps every drive unselected while the list grows, so the tree is filled by the
                ' assignments below and not during the loop.
                ComboBox1.SelectedIndex = -1
            Next
        End If

        ' This fires ComboBox1_SelectedIndexChanged, which lists the root of the first drive.
        ' NACITAJ_CESTU then moves to the drive that holds the startup folder.
        ComboBox1.SelectedIndex = 0
        NACITAJ_CESTU()

        ' FileExists is False for a folder, so Shown draws the placeholder unless the deepest node
        ' that NACITAJ_CESTU matched is a file.
        If My.Computer.FileSystem.FileExists(SELECTED_PATH) Then
            OVERENIE_CI_IDE_O_SUBOR = True
        Else
            OVERENIE_CI_IDE_O_SUBOR = False
        End If
    End Sub

    ''' <summary>
    ''' Lists the top level of the chosen drive. Each subfolder gets one " " child so the tree shows
    ''' an expand sign, and TreeView1_BeforeExpand adds its real children when it is opened.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        TreeView1.Nodes.Clear()
        ' Drive names such as "C:\" are used directly as directory paths here and in BeforeExpand.
        Dim selectedDirectory As String = ComboBox1.SelectedItem.ToString
        Dim selectedDirectoryInfo As New IO.DirectoryInfo(selectedDirectory)
        ' A drive that cannot be read, such as one that is not ready, ends in the message below,
        ' and the tree is left empty or partly filled.
        Try
            Dim directoryList() As IO.DirectoryInfo = selectedDirectoryInfo.GetDirectories
            For Each Dir As IO.DirectoryInfo In directoryList
                Dim dirNode As TreeNode = TreeView1.Nodes.Add(Dir.Name)
                dirNode.Nodes.Add(" ")
            Next
            Dim fileList() As IO.FileInfo = selectedDirectoryInfo.GetFiles
            For Each File As IO.FileInfo In fileList
                ' The extension is compared in lower case, so ".SILEX" is listed as well.
                If File.Extension.ToLower = ".silex" Then
                    Dim fileNode As TreeNode = TreeView1.Nodes.Add(File.Name)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills a folder node's children just before it opens, adding only entries that are not there
    ''' yet. This is why collapsing and expanding again brings in files saved in the meantime.
    ''' </summary>
    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand

        Try
            Dim selectedNode As TreeNode = e.Node
            ' FullPath joins node texts with the tree's path separator, which is "\" by default,
            ' so "C:\" plus "App\SILEXDATA" gives "C:\App\SILEXDATA".
            Dim selectedDirectoryInfo As New IO.DirectoryInfo(ComboBox1.SelectedItem + selectedNode.FullPath)

            Dim Files() As String = Directory.GetFiles(selectedDirectoryInfo.ToString)

            Dim idx As Integer

            For idx = 0 To Files.Length - 1
                Files(idx) = System.IO.Path.GetFileName(Files(idx))
            Next

            ' Texts of the children already present, including the " " placeholder. A folder or
            ' file named here is not added a second time. With no children the upper bound is -1
            ' and the array is empty.
            Dim sChildNodes(selectedNode.Nodes.Count - 1) As String

            For idx = 0 To selectedNode.Nodes.Count - 1
                sChildNodes(idx) = selectedNode.Nodes(idx).Text
            Next idx

            Dim Directories() As String = Directory.GetDirectories(selectedDirectoryInfo.ToString)

            Dim idx2 As Integer

            For idx2 = 0 To Directories.Length - 1
                Directories(idx2) = System.IO.Path.GetFileName(Directories(idx2))
            Next idx2

            Dim sChildNodes2(selectedNode.Nodes.Count - 1) As String

            For idx2 = 0 To selectedNode.Nodes.Count - 1
                sChildNodes2(idx2) = selectedNode.Nodes(idx2).Text
            Next idx2

            For Each Dir As IO.DirectoryInfo In selectedDirectoryInfo.GetDirectories
                Dim E1 As String = Dir.Name
                ' Contains works on the string array through LINQ and compares whole names, so a
                ' name is skipped only when a child with exactly the same text exists.
                If (sChildNodes.Contains(Dir.Name)) Then

                Else
                    Dim dirNode As TreeNode = selectedNode.Nodes.Add(E1)
                    ' New folders get the same placeholder, so they can be expanded in turn.
                    dirNode.Nodes.Add(" ")
                End If
            Next
            For Each File As IO.FileInfo In selectedDirectoryInfo.GetFiles
                Dim file_extension As String = File.Extension
                ' Only .silex files are added, matching the filter of the drive listing.
                If file_extension.ToLower() = ".silex" Then
                    If (sChildNodes.Contains(File.Name)) Then

                    Else
                        Dim fileNode As TreeNode = selectedNode.Nodes.Add(File.Name)

                    End If
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the tree at the projects folder beside the program. For a startup path of C:\App,
    ''' DIR_FILE is "C:\App\SILEXDATA", the split gives {"C:", "App", "SILEXDATA"}, and the extra
    ''' slot makes it {"C:", "App", "SILEXDATA", "PROJECTS"}.
    ''' </summary>
    Private Sub NACITAJ_CESTU()
        Dim DIR_FILE = Application.StartupPath & IO.Path.DirectorySeparatorChar & "SILEXDATA"
        Dim dr As Integer = 0
        Dim i2 As Integer = 0
        For i2 = 0 To ComboBox1.Items.Count - 1

            ' GetPathRoot gives the drive with its separator, such as "C:\", the same form as the
            ' combo box items. If no item matches, dr stays 0 and the first drive is used.
            If ComboBox1.Items(i2) = System.IO.Path.GetPathRoot(DIR_FILE) Then
                dr = i2
            End If
        Next
        ' Choosing a different index refills the tree through SelectedIndexChanged. When the index
        ' is the same, no event fires and the current nodes are searched.
        ComboBox1.SelectedIndex = dr
        Dim folderArg = DIR_FILE.Split(Path.DirectorySeparatorChar)
        Dim polovica As Integer
        ' ReDim Preserve to an upper bound equal to the old length adds exactly one empty slot at
        ' the end.
        ReDim Preserve folderArg(folderArg.Length)
        folderArg(folderArg.Length - 1) = "PROJECTS"
        Dim nodesCol As TreeNodeCollection = TreeView1.Nodes
        ' This starts at 1 to skip the drive segment, which the combo box already covers.
        ' Expanding each matched node fires BeforeExpand, which fills its children before the next
        ' level is searched. If a segment is not found, the remaining segments are searched at the
        ' same level. The tree is collapsed first, so that on every opening the expansion lists
        ' the files saved since the last one.
        TreeView1.CollapseAll()
        For i As Integer = 1 To folderArg.Length - 1
            For j As Integer = 0 To nodesCol.Count - 1
                If folderArg(i) = nodesCol(j).Text Then
                    polovica = j
                    ' Setting SelectedNode fires TreeView1_AfterSelect, which updates
                    ' SELECTED_PATH and reads the node if it is a file.
                    TreeView1.SelectedNode = nodesCol(polovica) ' zvyrazneny node
                    TreeView1.SelectedNode.Expand()


                    nodesCol = nodesCol(polovica).Nodes
                    Exit For
                End If
            Next
        Next
        ' Records the path of the deepest node that matched, the same value AfterSelect stores.
        SELECTED_PATH = ComboBox1.SelectedItem & TreeView1.SelectedNode.FullPath
    End Sub

    ''' <summary>
    ''' Brings the tree back to the startup projects folder after the user has browsed elsewhere.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_set_directory.Click

        NACITAJ_CESTU()

    End Sub

    ''' <summary>
    ''' Runs once the form is on screen, so Panel1 can be drawn on. It uses Form1.G2 and Form1.BMP2,
    ''' which must already exist on Form1.
    ''' </summary>
    Private Sub Form_OpenFile_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If OVERENIE_CI_IDE_O_SUBOR = True Then
            NACITAJ_SUBOR(SELECTED_PATH)
        Else
            Dim fnt1 As Font
            fnt1 = New System.Drawing.Font("Courier New", 8.0F)
            Form1.G2.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' The 300 x 300 fill covers the whole preview area, the same size that NACITAJ_SUBOR
            ' gives BMP2.
            Form1.G2.FillRectangle(Brushes.LightSkyBlue, 0, 0, 300, 300)
            Form1.G2.DrawString(PREKLAD_TEXT_NAHLAD, fnt1, Brushes.White, 20.0F, 50.0F)
            fnt1.Dispose()

            ' Draws the placeholder once straight onto the panel. The BackgroundImage below keeps
            ' it shown after the panel repaints.
            Using gPanel As Graphics = Panel1.CreateGraphics
                gPanel.DrawImage(Form1.BMP2, 0, 0, 300, 300)
            End Using
            Panel1.BackgroundImage = Form1.BMP2
            SUBOR_NACITANY = False
        End If
    End Sub

    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

    End Sub

    Private Sub TreeView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.Click
    End Sub

    ''' <summary>
    ''' SELECTED_PATH follows every selection, folders included. Only a node whose path is an
    ''' existing file is read, under a wait cursor. Folders jump to KONIEC, which only restores the
    ''' cursor.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        SELECTED_PATH = ComboBox1.SelectedItem & TreeView1.SelectedNode.FullPath

        Dim selected_path_string As String = ComboBox1.SelectedItem & TreeView1.SelectedNode.FullPath
        If My.Computer.FileSystem.FileExists(selected_path_string) Then
            SELECTED_PATH = selected_path_string
            Me.Cursor = Cursors.WaitCursor
            NACITAJ_SUBOR(selected_path_string)

        Else
            GoTo KONIEC

        End If

KONIEC:
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TreeView1_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect

    End Sub

    ''' <summary>
    ''' Does nothing until a file has been read. After the hand-over it resets Form1's flags, closes
    ''' the form, and only then redraws Form1 with the new data.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_accept.Click

        If SUBOR_NACITANY = True Then
            Form1.PREVEZMI_NACITANE_HODNOTY(WP_INDEX, WP, B, L, C, NB, UP, P, G, POS, POLOT)
            Form1.formular_uz_otvoreny_otvor_subor = False
            Form1.TREENODE_VYBRANY_RVOK_JUMPER = False
            Form1.Text = "Silex 2D CadCam   " & FULL_FILE_PATH
            Me.Close()
            ' Close returns and the handler goes on, so KRESLIC runs after the closing events have
            ' already called PREVEZMI_FORMULARU_OTVOR_SUBOR.
            Form1.KRESLIC()
        End If

    End Sub

    ''' <summary>
    ''' Runs on every closing, whether by accept, cancel, Escape or the window frame. Together with
    ''' FormClosing, one closing reports to Form1 twice.
    ''' </summary>
    Private Sub Form_OpenFile_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.PREVEZMI_FORMULARU_OTVOR_SUBOR(True)
    End Sub

    Private Sub Form_OpenFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.PREVEZMI_FORMULARU_OTVOR_SUBOR(True)
    End Sub

    ''' <summary>
    ''' Reads a project file written by Form1.PRIPRAV_RETAZEC into WP, WP_INDEX, B, L, C, NB, UP,
    ''' POS, POLOT, P and G, draws its [@M] pixels into Form1.BMP2 and shows the counts. Each line
    ''' is one record, told by its tag, and its values are read by position, with the current
    ''' culture the writer used. A missing or empty file gives the empty project of NOVY_PROJEKT.
    ''' </summary>
    Public Sub NACITAJ_SUBOR(ByVal CESTA As String)
        ' Cleared first, so a read that throws leaves the form unable to hand anything over.
        SUBOR_NACITANY = False
        FULL_FILE_PATH = CESTA

        ' New arrays each time, so Form1 never shares them with a later reading.
        ReDim WP(-1)
        WP_INDEX = 0
        ReDim B(-1)
        ReDim L(-1)
        ReDim C(-1)
        ReDim NB(-1)
        ReDim UP(-1)
        ReDim POS(-1)
        ReDim POLOT(-1)
        ' Colours the file does not hold stay as they are, as NOVY_PROJEKT leaves them.
        P = Form1.FARBA_POZADIA
        G(0) = Form1.GRID_FARBA_ZAMERIAVAC
        G(1) = Form1.GRID_FARBA_TEXT
        G(2) = Form1.GRID_FARBA_RAMCEK
        G(3) = Form1.GRID_FARBA_POZADIE_RAMCEKU

        Dim RIADKY() As String = {}
        ' Without the file RIADKY stays empty, the loop is skipped, and the result is the empty
        ' project with SUBOR_NACITANY False.
        If My.Computer.FileSystem.FileExists(CESTA) Then RIADKY = My.Computer.FileSystem.ReadAllText(CESTA).Split(ControlChars.Lf)
        Dim NAZVY_NUL_BODOV_POSTUPOV() As String = {}
        Dim PIXELY As New List(Of String())

        For Each RIADOK As String In RIADKY
            ' Lines without a tag, blank lines included, are ignored.
            If RIADOK.StartsWith("[@") = False Then Continue For
            Dim H() As String = {}
            ' H holds the texts found between "=:[" and the next "]", in order. For example,
            ' "A=:[1]B=:[x]" gives {"1", "x"}. [@M] lines are split at ":" further down instead.
            If RIADOK.StartsWith("[@M]") = False Then H = EXTRAHUJ_PREMENNE("=:[", "]", RIADOK)

            ' The tag runs up to and including the first "]". A line with no "]" gives an empty
            ' tag, which matches no case and is skipped.
            Select Case RIADOK.Substring(0, RIADOK.IndexOf("]") + 1)
                Case "[@BOD]"
                    ' Grows B by one. Because NACITAJ_SUBOR starts B at length 0, the first record
                    ' goes to index 0. The same pattern is used for every array below.
                    ReDim Preserve B(B.Length - 1 + 1)
                    B(B.Length - 1).X = CDbl(H(0))
                    B(B.Length - 1).Y = CDbl(H(1))
                    B(B.Length - 1).Popis = H(2)
                    ' The three values are red, green and blue, giving an opaque colour.
                    B(B.Length - 1).FARBA = Color.FromArgb(CInt(H(3)), CInt(H(4)), CInt(H(5)))
                    B(B.Length - 1).X_Posun = CDbl(H(6))
                    B(B.Length - 1).Y_Posun = CDbl(H(7))
                    B(B.Length - 1).Mierka = CDbl(H(8))
                    B(B.Length - 1).Uhol = CDbl(H(9))
                    B(B.Length - 1).ID = CInt(H(10))
                    B(B.Length - 1).KOTVA = CBool(H(11))
                Case "[@USECKA]"
                    ReDim Preserve L(L.Length - 1 + 1)
                    L(L.Length - 1).X1 = CDbl(H(0))
                    L(L.Length - 1).Y1 = CDbl(H(1))
                    L(L.Length - 1).X2 = CDbl(H(2))
                    L(L.Length - 1).Y2 = CDbl(H(3))
                    L(L.Length - 1).Nazov = H(4)
                    L(L.Length - 1).Typ_Ciary = CInt(H(5))
                    L(L.Length - 1).Hrubka_Ciary = CInt(H(6))
                    L(L.Length - 1).FARBA = Color.FromArgb(CInt(H(7)), CInt(H(8)), CInt(H(9)))
                    L(L.Length - 1).ID = CInt(H(10))
                    L(L.Length - 1).KOTVA = CBool(H(11))
                Case "[@KRUZNICA]"
                    ReDim Preserve C(C.Length - 1 + 1)
                    C(C.Length - 1).X = CDbl(H(0))
                    C(C.Length - 1).Y = CDbl(H(1))
                    C(C.Length - 1).Polomer = CDbl(H(2))
                    C(C.Length - 1).START_UHOL = CDbl(H(3))
                    C(C.Length - 1).rozstupovy_uhol = CDbl(H(4))
                    C(C.Length - 1).nazov = H(5)
                    C(C.Length - 1).typ_ciary = CInt(H(6))
                    C(C.Length - 1).hrubka_ciary = CInt(H(7))
                    C(C.Length - 1).farba_ciary = Color.FromArgb(CInt(H(8)), CInt(H(9)), CInt(H(10)))
                    C(C.Length - 1).ID = CInt(H(11))
                    C(C.Length - 1).KOTVA = CBool(H(12))
                Case "[@WIEVPORT]"
                    ReDim Preserve WP(WP.Length - 1 + 1)
                    WP(WP.Length - 1).Popis = H(0)
                    WP(WP.Length - 1).X_Posun = CDbl(H(1))
                    WP(WP.Length - 1).Y_Posun = CDbl(H(2))
                    WP(WP.Length - 1).Mierka = CDbl(H(3))
                    WP(WP.Length - 1).Uhol = CDbl(H(4))
                Case "[@WIEVPORT_INDEX]"
                    ' The index is a bare bracket after the tag, so it is the second bracketed text.
                    WP_INDEX = CInt(EXTRAHUJ_PREMENNE("[", "]", RIADOK)(1))
                Case "[@PROFIL]"
                    ' After the name, each object is its type, 4 (line) or 5 (arc) geometry values,
                    ' then 14 values: right and left normal, start and end point, and the two flags.
                    Dim OBJEKTY() As Form1.OBJEKTY_PROFILU = {}
                    ' H(0) is the profile name, so objects start at 1. A line object takes 1 + 4 +
                    ' 14 = 19 values and an arc 1 + 5 + 14 = 20, so after a line and then an arc k
                    ' is 40.
                    Dim k As Integer = 1
                    Do While k < H.Length
                        Dim O As New Form1.OBJEKTY_PROFILU
                        ' Any type value that does not start with "OBJ_TRUE" is read as an arc.
                        If H(k).StartsWith("OBJ_TRUE") Then
                            O.JE_L = True
                            O.L.X1 = CDbl(H(k + 1))
                            O.L.Y1 = CDbl(H(k + 2))
                            O.L.X2 = CDbl(H(k + 3))
                            O.L.Y2 = CDbl(H(k + 4))
                            k = k + 5
                        Else
                            O.JE_K = True
                            O.K.X = CDbl(H(k + 1))
                            O.K.Y = CDbl(H(k + 2))
                            O.K.Polomer = CDbl(H(k + 3))
                            O.K.START_UHOL = CDbl(H(k + 4))
                            O.K.rozstupovy_uhol = CDbl(H(k + 5))
                            k = k + 6
                        End If
                        O.NORMALA_RIGHT.X1 = CDbl(H(k))
                        O.NORMALA_RIGHT.Y1 = CDbl(H(k + 1))
                        O.NORMALA_RIGHT.X2 = CDbl(H(k + 2))
                        O.NORMALA_RIGHT.Y2 = CDbl(H(k + 3))
                        O.NORMALA_LEFT.X1 = CDbl(H(k + 4))
                        O.NORMALA_LEFT.Y1 = CDbl(H(k + 5))
                        O.NORMALA_LEFT.X2 = CDbl(H(k + 6))
                        O.NORMALA_LEFT.Y2 = CDbl(H(k + 7))
                        O.START_P.X = CDbl(H(k + 8))
                        O.START_P.Y = CDbl(H(k + 9))
                        O.END_P.X = CDbl(H(k + 10))
                        O.END_P.Y = CDbl(H(k + 11))
                        O.START_P_USED = CBool(H(k + 12))
                        O.END_P_USED = CBool(H(k + 13))
                        k = k + 14
                        ReDim Preserve OBJEKTY(OBJEKTY.Length - 1 + 1)
                        OBJEKTY(OBJEKTY.Length - 1) = O
                    Loop
                    ReDim Preserve UP(UP.Length - 1 + 1)
                    ' The name is set after the profile is built, so it replaces whatever name the
                    ' builder returned.
                    UP(UP.Length - 1) = Form1.UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV(OBJEKTY)
                    UP(UP.Length - 1).NAZOV = H(0)
                Case "[@POCIATOK]"
                    ' The origin comes first, then the direction, both under the keys X and Y.
                    ReDim Preserve NB(NB.Length - 1 + 1)
                    NB(NB.Length - 1).NAZOV = H(0)
                    NB(NB.Length - 1).POCIATOK.X = CDbl(H(1))
                    NB(NB.Length - 1).POCIATOK.Y = CDbl(H(2))
                    NB(NB.Length - 1).SMER.X = CDbl(H(3))
                    NB(NB.Length - 1).SMER.Y = CDbl(H(4))
                Case "[@POLOTOVAR]"
                    ' Only the input parameters are written; PREVEZMI_NACITANE_HODNOTY computes the rest.
                    Dim V As Form1.PARAMETRE_POLOTOVARU
                    V.NAZOV_POLOTOVARU = H(0)
                    V.NAZOV_NUL_BODU = H(1)
                    V.TYP = CBool(H(2))
                    V.NAZOV_PROFILU = H(3)
                    V.TYP_TRUE_PRIDAVOK_X = CDbl(H(4))
                    V.TYP_TRUE_PRIDAVOK_Y = CDbl(H(5))
                    V.TYP_FALSE_PARAMETER_X1 = CDbl(H(6))
                    V.TYP_FALSE_PARAMETER_Y1 = CDbl(H(7))
                    V.TYP_FALSE_PARAMETER_X2 = CDbl(H(8))
                    V.TYP_FALSE_PARAMETER_Y2 = CDbl(H(9))
                    V.PRIDAVOK_HORNY_Z = CDbl(H(10))
                    V.PRIDAVOK_SPODNY_Z = CDbl(H(11))
                    ReDim Preserve POLOT(POLOT.Length - 1 + 1)
                    POLOT(POLOT.Length - 1).VSTUPNE_PARAMETRE_POLOTOVARU = V
                Case "[@POZADIE]"
                    P = FARBA_Z_HODNOTY(H(0))
                Case "[@UKAZOVATEL]"
                    G(0) = FARBA_Z_HODNOTY(H(0))
                Case "[@FARBA_TEXTU]"
                    G(1) = FARBA_Z_HODNOTY(H(0))
                Case "[@FARBA_RAMCEK]"
                    G(2) = FARBA_Z_HODNOTY(H(0))
                Case "[@FARBA_POZADIE_RAMCEKU]"
                    G(3) = FARBA_Z_HODNOTY(H(0))
                Case "[@POSTUP]"
                    ReDim Preserve POS(POS.Length - 1 + 1)
                    ' EXTRAHUJ_PREMENNE matches whole multi-character delimiters, so the name may
                    ' itself contain brackets as long as it does not contain "]NAZOV_NUL_BODU[".
                    POS(POS.Length - 1).NAZOV_POSTUPU = EXTRAHUJ_PREMENNE("NAZOV_POSTUPU[", "]NAZOV_NUL_BODU[", RIADOK)(0)
                    ' The zero point is written by name only and is looked up once NB is complete.
                    ReDim Preserve NAZVY_NUL_BODOV_POSTUPOV(POS.Length - 1)
                    NAZVY_NUL_BODOV_POSTUPOV(POS.Length - 1) = EXTRAHUJ_PREMENNE("NAZOV_NUL_BODU[", "]OP=:[", RIADOK)(0)
                    ' Each "{" is paired with the first "}" after it, so an operation's text must
                    ' not contain "}".
                    Dim OPERACIE() As String = EXTRAHUJ_PREMENNE("{", "}", RIADOK)
                    ' With no operations the upper bound is -1 and OPERACIE_FREZA is empty.
                    ReDim POS(POS.Length - 1).OPERACIE_FREZA(OPERACIE.Length - 1)
                    For j = 0 To OPERACIE.Length - 1
                        ' Each operation is {code* followed by the sections the writer did not leave out.
                        Dim F As New Form1.FREZOVACIE_OPERACIE
                        ' The operation code is everything before the first "*".
                        F.OPERACIA = CInt(OPERACIE(j).Substring(0, OPERACIE(j).IndexOf("*")))
                        Dim CH() As String = HODNOTY_SEKCIE(OPERACIE(j), "CH")
                        ' Cooling is applied only when all four flags are present. Otherwise the
                        ' four fields keep their default False.
                        If CH.Length = 4 Then
                            F.CHLADENIE.ZIADNE = CBool(CH(0))
                            F.CHLADENIE.VODA = CBool(CH(1))
                            F.CHLADENIE.VNUTORNE = CBool(CH(2))
                            F.CHLADENIE.VZDUCH = CBool(CH(3))
                        End If
                        Dim BD() As String = HODNOTY_SEKCIE(OPERACIE(j), "B")
                        ' Points come in triples of name, X and Y. Seven values give 7 \ 3 = 2
                        ' points, and the seventh is ignored. With no values the upper bound is -1
                        ' and BODY is empty.
                        ReDim F.BODY(BD.Length \ 3 - 1)
                        For i = 0 To F.BODY.Length - 1
                            F.BODY(i).Popis = BD(3 * i)
                            F.BODY(i).X = CDbl(BD(3 * i + 1))
                            F.BODY(i).Y = CDbl(BD(3 * i + 2))
                        Next
                        ' A section the writer left out gives an empty array, so PREPINAC,
                        ' CELE_CISLO, PLAVAJUCE_CISLO, RETAZEC and TVORIACE_PROFILY are never
                        ' Nothing.
                        F.PREPINAC = Array.ConvertAll(HODNOTY_SEKCIE(OPERACIE(j), "J"), Function(X As String) CBool(X))
                        F.CELE_CISLO = Array.ConvertAll(HODNOTY_SEKCIE(OPERACIE(j), "I"), Function(X As String) CInt(X))
                        F.PLAVAJUCE_CISLO = Array.ConvertAll(HODNOTY_SEKCIE(OPERACIE(j), "D"), Function(X As String) CDbl(X))
                        F.RETAZEC = HODNOTY_SEKCIE(OPERACIE(j), "S")
                        F.TVORIACE_PROFILY = HODNOTY_SEKCIE(OPERACIE(j), "P")
                        ' The toolpaths are not written; ZAVED_POSTUP computes them again.
                        ReDim F.PROFILY(-1)
                        POS(POS.Length - 1).OPERACIE_FREZA(j) = F
                    Next
                Case "[@M]"
                    ' PX(0) is the tag itself, PX(1) and PX(2) are X and Y, and PX(3) to PX(5) are
                    ' red, green and blue.
                    PIXELY.Add(RIADOK.Split(":"c))
            End Select
        Next

        ' Done after every line has been read, so a [@POSTUP] may come before the [@POCIATOK] it
        ' names. NAZVY_NUL_BODOV_POSTUPOV was resized together with POS, so the indices match.
        For i = 0 To POS.Length - 1
            POS(i).NUL_BOD = Form1.NULOVY_BOD_PODLA_NAZVU(NAZVY_NUL_BODOV_POSTUPOV(i), NB)
        Next

        If WP.Length = 0 Then
            ' The single view of NOVY_PROJEKT.
            ReDim WP(0)
            WP(0).Popis = "WIEVPORT01"
            WP(0).Mierka = 1
        End If

        ' The preview is drawn into a 300 x 300 BMP2, the size of Panel1, whatever size was saved.
        ' The pixels are written row by row, so the last one gives the saved size.
        Form1.BMP2 = New Bitmap(300, 300)
        Form1.G2 = Graphics.FromImage(Form1.BMP2)
        If PIXELY.Count > 0 Then
            ' If the last pixel is at X 199 and Y 149, the bitmap is 200 x 150, and DrawImage then
            ' stretches it to 300 x 300.
            Dim NAHLAD As New Bitmap(CInt(PIXELY(PIXELY.Count - 1)(1)) + 1, CInt(PIXELY(PIXELY.Count - 1)(2)) + 1)
            For Each PX As String() In PIXELY
                NAHLAD.SetPixel(CInt(PX(1)), CInt(PX(2)), Color.FromArgb(CInt(PX(3)), CInt(PX(4)), CInt(PX(5))))
            Next
            Form1.G2.DrawImage(NAHLAD, 0, 0, 300, 300)
        End If
        Panel1.BackgroundImage = Form1.BMP2

        ' The labels keep their translated caption up to the colon and show the count after it.
        Label_points.Text = Label_points.Text.Split(":"c)(0) & ": " & B.Length
        Label_lines.Text = Label_lines.Text.Split(":"c)(0) & ": " & L.Length
        Label_circles.Text = Label_circles.Text.Split(":"c)(0) & ": " & C.Length

        ' A missing file still leaves the empty project built above, but the flag keeps
        ' Button_accept from handing it over.
        SUBOR_NACITANY = My.Computer.FileSystem.FileExists(CESTA)
    End Sub

    ''' <summary>
    ''' Returns the values of the section /ZNACKA/…\ZNACKA\ of one operation, split at ":", or an
    ''' empty array when the writer left the section out.
    ''' </summary>
    Private Function HODNOTY_SEKCIE(ByVal OPERACIA As String, ByVal ZNACKA As String) As String()
        Dim S() As String = EXTRAHUJ_PREMENNE("/" & ZNACKA & "/", "\" & ZNACKA & "\", OPERACIA)
        ' Only the first occurrence of the section is used.
        If S.Length = 0 Then Return S
        Return Form1.EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(S(0), ":")
    End Function

    ''' <summary>
    ''' Turns a colour written as "r:g:b" into an opaque Color.
    ''' </summary>
    Private Function FARBA_Z_HODNOTY(ByVal X As String) As Color
        Dim RGB() As String = Form1.EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(X, ":")
        Return Color.FromArgb(CInt(RGB(0)), CInt(RGB(1)), CInt(RGB(2)))
    End Function

    Public Function EXTRAHUJ_PREMENNE(ByVal START_CHAR As String, ByVal END_CHAR As String, ByVal INPUT_STRING As String) As String()
        ' Vystupom je pole nazvov spatiel
        Dim INDEX_START As Integer
        Dim DLZKA_TEXTU As Integer
        Dim V_1(-1) As String
        If START_CHAR = END_CHAR Then
            MsgBox("Chybné zadanie vymedzovača start a end!")
            Return V_1
        End If
        If (START_CHAR.Length - 1 = -1) Or (END_CHAR.Length - 1 = -1) Then
            MsgBox("Chybné zadanie vymedzovača start a end!")
            Return V_1
        End If

        Dim STR_D_1(-1) As Form1.INTEGER_INDEX_JUMPER
        Dim STR_D_2(-1) As Form1.INTEGER_INDEX_JUMPER

        Dim i As Integer

        ' Candidates are found by the first character alone. The loops below then keep only those
        ' where the whole delimiter follows.
        For i = 0 To INPUT_STRING.Length - 1

            If START_CHAR(0) = INPUT_STRING(i) Then
                ReDim Preserve STR_D_1(STR_D_1.Length - 1 + 1)
                STR_D_1(STR_D_1.Length - 1).INDEX = i
                STR_D_1(STR_D_1.Length - 1).JUMPER = False
            End If
        Next

        For i = 0 To INPUT_STRING.Length - 1

            If END_CHAR(0) = INPUT_STRING(i) Then
                ReDim Preserve STR_D_2(STR_D_2.Length - 1 + 1)
                STR_D_2(STR_D_2.Length - 1).INDEX = i
                STR_D_2(STR_D_2.Length - 1).JUMPER = False
            End If
        Next

        For i = 0 To STR_D_1.Length - 1
            ' A candidate too close to the end of the string to hold the whole delimiter is left
            ' unconfirmed.
            If STR_D_1(i).INDEX + START_CHAR.Length - 1 > INPUT_STRING.Length - 1 Then
            Else
                If START_CHAR = INPUT_STRING.Substring(STR_D_1(i).INDEX, START_CHAR.Length) Then
                    STR_D_1(i).JUMPER = True
                End If
            End If
        Next

        For i = 0 To STR_D_2.Length - 1
            If STR_D_2(i).INDEX + END_CHAR.Length - 1 > INPUT_STRING.Length - 1 Then
            Else
                If END_CHAR = INPUT_STRING.Substring(STR_D_2(i).INDEX, END_CHAR.Length) Then
                    STR_D_2(i).JUMPER = True
                End If
            End If
        Next
        ' Hladanie dvojic zaciatocna - koncova
        Dim ii As Integer

        Dim extrahovane_pole(-1) As String

        For i = 0 To STR_D_1.Length - 1
            If STR_D_1(i).JUMPER = True Then

                For ii = 0 To STR_D_2.Length - 1
                    If STR_D_2(ii).JUMPER = True Then

                        ' An end that directly follows the start gives an empty string. An end
                        ' inside or before the start delimiter is passed over.
                        If STR_D_1(i).INDEX + START_CHAR.Length <= STR_D_2(ii).INDEX Then
                            INDEX_START = STR_D_1(i).INDEX + START_CHAR.Length
                            DLZKA_TEXTU = STR_D_2(ii).INDEX - INDEX_START
                            ReDim Preserve extrahovane_pole(extrahovane_pole.Length - 1 + 1)
                            extrahovane_pole(extrahovane_pole.Length - 1) = INPUT_STRING.Substring(INDEX_START, DLZKA_TEXTU)
                            ' Ends are listed left to right, so leaving here pairs the start with
                            ' the nearest end after it.
                            Exit For
                        End If
                    End If
                Next

            End If
        Next

        Return extrahovane_pole
    End Function

    ''' <summary>
    ''' Closes without handing anything to Form1. Only the closing events report back.
    ''' </summary>
    Private Sub Button_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cancel.Click
        Me.Close()
    End Sub

    Private Sub Form_OpenFile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub Form_OpenFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape behaves like Cancel, and KeyPreview lets it work from any control.
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub TreeView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyDown

    End Sub
End Class
