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
    Public PREKLAD_TEXT_NAHLAD As String = "Náhľad.."
    Public LOADING_FROM_FORM1 As Boolean = False
    Dim FULL_FILE_PATH As String = ""

    Dim SELECTED_PATH As String
    Dim OVERENIE_CI_IDE_O_SUBOR As Boolean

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
    Public G(3) As Color

    Dim SUBOR_NACITANY As Boolean = False

    Private Sub Form_OpenFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Escape reaches Form_OpenFile_KeyDown even while the tree has focus.
        Me.KeyPreview = True

        Dim drives As DriveInfo() = DriveInfo.GetDrives()

        ' When Form1 flags the dialog as already opened, the drive list is not filled here.
        If Form1.formular_uz_otvoreny_otvor_subor = True Then
        Else
            Dim INDEX_DRIVE As Integer
            For INDEX_DRIVE = 0 To drives.Length - 1
                ComboBox1.Items.Add(drives(INDEX_DRIVE).Name)
                ComboBox1.SelectedIndex = -1
            Next
        End If

        ' This fires SelectedIndexChanged, which fills the root level before NACITAJ_CESTU walks
        ' it.
        ComboBox1.SelectedIndex = 0
        NACITAJ_CESTU()

        If My.Computer.FileSystem.FileExists(SELECTED_PATH) Then
            OVERENIE_CI_IDE_O_SUBOR = True
        Else
            OVERENIE_CI_IDE_O_SUBOR = False
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        TreeView1.Nodes.Clear()
        Dim selectedDirectory As String = ComboBox1.SelectedItem.ToString
        Dim selectedDirectoryInfo As New IO.DirectoryInfo(selectedDirectory)
        Try
            Dim directoryList() As IO.DirectoryInfo = selectedDirectoryInfo.GetDirectories
            For Each Dir As IO.DirectoryInfo In directoryList
                Dim dirNode As TreeNode = TreeView1.Nodes.Add(Dir.Name)
                ' The placeholder child makes the node show an expand glyph. BeforeExpand then
                ' adds the real contents next to it.
                dirNode.Nodes.Add(" ")
            Next
            Dim fileList() As IO.FileInfo = selectedDirectoryInfo.GetFiles
            For Each File As IO.FileInfo In fileList
                ' Only .silex files are listed, compared case-insensitively.
                If File.Extension.ToLower = ".silex" Then
                    Dim fileNode As TreeNode = TreeView1.Nodes.Add(File.Name)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand

        Try
            Dim selectedNode As TreeNode = e.Node
            ' The drive name already ends in a separator and FullPath uses "\" between node texts,
            ' so plain concatenation gives the folder path. For example, "C:\" + "Users\Docs"
            ' gives "C:\Users\Docs".
            Dim selectedDirectoryInfo As New IO.DirectoryInfo(ComboBox1.SelectedItem + selectedNode.FullPath)

            Dim Files() As String = Directory.GetFiles(selectedDirectoryInfo.ToString)

            Dim idx As Integer

            For idx = 0 To Files.Length - 1
                Files(idx) = System.IO.Path.GetFileName(Files(idx))
            Next

            ' These are the child texts from before this expansion, including the " " placeholder.
            ' Checking against them keeps a second expansion from adding the same folders and
            ' files again.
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
                If (sChildNodes.Contains(Dir.Name)) Then

                Else
                    Dim dirNode As TreeNode = selectedNode.Nodes.Add(E1)
                    dirNode.Nodes.Add(" ")
                End If
            Next
            For Each File As IO.FileInfo In selectedDirectoryInfo.GetFiles
                Dim file_extension As String = File.Extension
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
    Private Sub NACITAJ_CESTU()
        Dim DIR_FILE = Application.StartupPath & IO.Path.DirectorySeparatorChar & "SILEXDATA"
        Dim dr As Integer = 0
        Dim i2 As Integer = 0
        For i2 = 0 To ComboBox1.Items.Count - 1

            If ComboBox1.Items(i2) = System.IO.Path.GetPathRoot(DIR_FILE) Then
                dr = i2
            End If
        Next
        ' Only when this changes the index does SelectedIndexChanged rebuild the root level of the
        ' tree from that drive.
        ComboBox1.SelectedIndex = dr
        ' The path is split into segments and "PROJECTS" is appended. ReDim with the old Length as
        ' the upper bound grows the array by one. For example, "C:\App\SILEXDATA" becomes {"C:",
        ' "App", "SILEXDATA", "PROJECTS"}.
        Dim folderArg = DIR_FILE.Split(Path.DirectorySeparatorChar)
        Dim polovica As Integer
        ReDim Preserve folderArg(folderArg.Length)
        folderArg(folderArg.Length - 1) = "PROJECTS"
        Dim nodesCol As TreeNodeCollection = TreeView1.Nodes
        ' This starts at 1 to skip the drive segment, which the combo box already covers.
        ' Expanding each matched node fires BeforeExpand, which fills its children before the next
        ' level is searched. If a segment is not found, the remaining segments are searched at the
        ' same level.
        For i As Integer = 1 To folderArg.Length - 1
            For j As Integer = 0 To nodesCol.Count - 1
                If folderArg(i) = nodesCol(j).Text Then
                    polovica = j
                    TreeView1.SelectedNode = nodesCol(polovica) ' zvyrazneny node
                    TreeView1.SelectedNode.Expand()


                    nodesCol = nodesCol(polovica).Nodes
                    Exit For
                End If
            Next
        Next
        SELECTED_PATH = ComboBox1.SelectedItem & TreeView1.SelectedNode.FullPath
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_set_directory.Click

        NACITAJ_CESTU()

    End Sub

    Private Sub Form_OpenFile_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The preview is drawn here and not in Load, so that it is painted once the form is
        ' visible.
        If OVERENIE_CI_IDE_O_SUBOR = True Then
            NACITAJ_SUBOR(SELECTED_PATH)
        Else
            Dim fnt1 As Font
            fnt1 = New System.Drawing.Font("Courier New", 8.0F)
            Form1.G2.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' This is a 300 x 300 placeholder, the same size as Panel1.
            Form1.G2.FillRectangle(Brushes.LightSkyBlue, 0, 0, 300, 300)
            Form1.G2.DrawString(PREKLAD_TEXT_NAHLAD, fnt1, Brushes.White, 20.0F, 50.0F)

            Panel1.CreateGraphics.DrawImage(Form1.BMP2, 0, 0, 300, 300)
            Panel1.BackgroundImage = Form1.BMP2
            SUBOR_NACITANY = False
        End If
    End Sub

    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

    End Sub

    Private Sub TreeView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.Click
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        SELECTED_PATH = ComboBox1.SelectedItem & TreeView1.SelectedNode.FullPath

        Dim selected_path_string As String = ComboBox1.SelectedItem & TreeView1.SelectedNode.FullPath
        ' Only an existing file is loaded, under a wait cursor. Selecting a folder just updates
        ' SELECTED_PATH. Both branches end at KONIEC, which restores the cursor.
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

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_accept.Click

        ' Ok does nothing unless SUBOR_NACITANY is True. Shown sets it to False when no file is
        ' previewed.
        If SUBOR_NACITANY = True Then
            Form1.PREVEZMI_NACITANE_HODNOTY(WP_INDEX, WP, B, L, C, NB, UP, P, G, POS, POLOT)
            Form1.formular_uz_otvoreny_otvor_subor = False
            Form1.TREENODE_VYBRANY_RVOK_JUMPER = False
            Form1.Text = "Silex 2D CadCam   " & FULL_FILE_PATH
            ' Close raises FormClosing and then FormClosed before Form1 redraws. Both handlers
            ' call PREVEZMI_FORMULARU_OTVOR_SUBOR(True), as do Cancel and Escape.
            Me.Close()
            Form1.KRESLIC()
        End If

    End Sub

    Private Sub Form_OpenFile_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.PREVEZMI_FORMULARU_OTVOR_SUBOR(True)
    End Sub

    Private Sub Form_OpenFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.PREVEZMI_FORMULARU_OTVOR_SUBOR(True)
    End Sub

    ''' <summary>
    ''' This returns the text between each START_CHAR and the first END_CHAR after it. For example,
    ''' "[" and "]" on "a[bc]d[e]" give {"bc", "e"}. A start with no later end adds nothing, and
    ''' "[[x]" gives {"[x", "x"}.
    ''' </summary>
    Public Function EXTRAHUJ_PREMENNE(ByVal START_CHAR As String, ByVal END_CHAR As String, ByVal INPUT_STRING As String) As String()
        ' Vystupom je pole nazvov spatiel
        Dim INDEX_START As Integer
        Dim INDEX_END As Integer
        Dim V_1(-1) As String
        If START_CHAR = END_CHAR Then
            MsgBox("Chybné zadanie vymedzovača start a end!")
            Return V_1
        End If
        ' An empty delimiter would make the (0) indexing below throw.
        If (START_CHAR.Length - 1 = -1) Or (END_CHAR.Length - 1 = -1) Then
            MsgBox("Chybné zadanie vymedzovača start a end!")
            Return V_1
        End If

        Dim STR_D_1(-1) As Form1.INTEGER_INDEX_JUMPER
        Dim STR_D_2(-1) As Form1.INTEGER_INDEX_JUMPER

        Dim i As Integer

        For i = 0 To INPUT_STRING.Length - 1

            ' Positions are first gathered by the delimiter's first character only. Full
            ' multi-character matches are confirmed afterwards.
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
            ' A candidate whose delimiter would run past the end of the input is left unconfirmed,
            ' so Substring is never called out of range.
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

                        If STR_D_1(i).INDEX < STR_D_2(ii).INDEX Then
                            INDEX_START = STR_D_1(i).INDEX + START_CHAR.Length
                            ' INDEX_END is the length of the inner text, not an end position.
                            INDEX_END = STR_D_2(ii).INDEX - INDEX_START
                            ReDim Preserve extrahovane_pole(extrahovane_pole.Length - 1 + 1)
                            extrahovane_pole(extrahovane_pole.Length - 1) = INPUT_STRING.Substring(INDEX_START, INDEX_END)
                            Exit For
                        End If
                    End If
                Next

            End If
        Next

        Return extrahovane_pole
    End Function

    Private Sub Button_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cancel.Click
        Me.Close()
    End Sub

    Private Sub Form_OpenFile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub Form_OpenFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub TreeView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyDown

    End Sub
End Class
