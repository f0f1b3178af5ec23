' Lets the user browse folders from the filesystem root and pick a file, with subfolders in
' lvDirectory and files in lvFile. Every change of folder goes through LoadCurDirectories, whether
' from loading, Root, Up or a folder click. It records curpath, fills the folder list, then calls
' LoadCurFiles, which applies the mFilter extension test. lblFile carries the outcome: the current
' folder after each reload, the chosen file's full path once a file is clicked, and empty after
' Cancel.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO

Friend Class frmFileOpen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Current folder. It is "\" at the root, and GetName and the click handlers join child names
    ''' straight onto it.
    ''' </summary>
    Dim curpath As String = "\"

    ''' <summary>
    ''' Extension to show, without its dot, such as "txt". Blank or whitespace shows every file.
    ''' </summary>
    Friend mFilter As String = ""
    ''' <summary>
    ''' Folder opened first when the form loads. Blank means the root.
    ''' </summary>
    Friend mLastDir As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Routines "

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        lblFile.Text = ""
        Me.Close()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim idx As ListView.SelectedIndexCollection = lvFile.SelectedIndices
        ' Closing only once a file is selected leaves lblFile holding the path set by
        ' lvFile_SelectedIndexChanged.
        If idx.Count <= 0 Then
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub btnCDUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCDUP.Click
        LoadLastDirectory()
    End Sub

    Private Sub btnRoot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRoot.Click
        LoadCurDirectories("\")
    End Sub

    Private Sub LoadCurDirectories(ByVal path As String)
        Dim ii As Integer
        Dim dirlist As String()
        Dim imax As Integer
        Dim lvals As ListViewItem()
        lvDirectory.Clear()

        ' LoadCurFiles restores the default cursor, so it must stay the last call here.
        Cursor.Current = Cursors.WaitCursor

        curpath = path
        Try
            dirlist = Directory.GetDirectories(path)
            imax = dirlist.Length
            ReDim lvals(imax)
            For ii = 0 To imax - 1
                lvals(ii) = New ListViewItem
                lvals(ii).Text = GetName(dirlist(ii))
                lvals(ii).ImageIndex = 0
                lvDirectory.Items.Add(lvals(ii))
            Next
        Catch ex As DirectoryNotFoundException
        Catch ex As Exception
            MsgBox(Err.Number & vbNewLine & Err.Description)
            Err.Clear()
        End Try
        lblFile.Text = curpath
        LoadCurFiles(path)
    End Sub

    Private Sub LoadCurFiles(ByVal path As String)
        Dim ii As Integer
        Dim filelist As String()
        Dim imax As Integer
        Dim lvals As ListViewItem()
        lvFile.Clear()
        ' A folder that can't be listed was already reported by LoadCurDirectories, so it shows
        ' no files.
        Try
            filelist = Directory.GetFiles(path)
        Catch ex As Exception
            filelist = New String() {}
        End Try
        imax = filelist.Length
        ReDim lvals(imax)
        For ii = 0 To imax - 1
            lvals(ii) = New ListViewItem
            lvals(ii).Text = GetName(filelist(ii))
            lvals(ii).ImageIndex = 1
            If mFilter.Trim <> "" Then
                Dim ctoks As String() = lvals(ii).Text.Split(CChar("."))
                ' Only the text between the first and second dot is compared, so "notes.txt"
                ' matches "txt", while "a.b.txt" is tested against "b".
                If ctoks.Length > 1 AndAlso ctoks(1) = mFilter Then
                    lvFile.Items.Add(lvals(ii))
                End If
            Else
                lvFile.Items.Add(lvals(ii))
            End If
        Next
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub LoadLastDirectory()
        Dim c As Char
        Dim lastdir As String
        Dim i As Integer
        Dim ctoks As String()
        Dim tdir As String
        Dim ntoks As Integer = 0
        ' determine slash count
        For i = 1 To curpath.Length
            c = CChar(Mid$(curpath, i, 1))
            If c = "\" Then
                ntoks += 1
            End If
        Next i
        ' A single backslash means the root or a top-level folder, whose parent is the root.
        If ntoks = 1 Then
            LoadCurDirectories("\")
            Return
        End If
        ' "\Windows\Fonts" splits into "", "Windows", "Fonts". Joining the first two tokens gives
        ' "\Windows".
        ctoks = curpath.Split(CChar("\"))
        tdir = ""
        For i = 0 To ntoks - 1 Step 1
            If i = 0 Then
                tdir = tdir + ctoks(i)
            Else
                tdir = tdir + "\" + ctoks(i)
            End If
        Next i
        LoadCurDirectories(tdir)
    End Sub

    Private Sub lvFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFile.SelectedIndexChanged
        Dim i As Integer
        Dim idx As ListView.SelectedIndexCollection = lvFile.SelectedIndices
        Dim tfname As String
        If idx.Count <= 0 Then
            Exit Sub
        End If
        ' When several items are selected, the last one in the collection wins.
        For Each i In idx
            tfname = lvFile.Items.Item(i).Text
        Next i
        ' Below the root, the name already starts with a backslash, so "\Windows" plus "\a.txt"
        ' forms the full path.
        lblFile.Text = curpath + tfname
    End Sub

    Private Sub lvDirectory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDirectory.SelectedIndexChanged
        Dim i As Integer
        Dim idx As ListView.SelectedIndexCollection = lvDirectory.SelectedIndices
        Dim tdname As String
        If idx.Count <= 0 Then
            Exit Sub
        End If
        For Each i In idx
            tdname = lvDirectory.Items.Item(i).Text
        Next i
        ' Reloading clears both lists, so this selection does not persist.
        LoadCurDirectories(curpath + tdname)
    End Sub

    Private Sub frmFileOpen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mLastDir.Trim <> "" Then
            curpath = mLastDir
        Else
            curpath = "\"
        End If
        LoadCurDirectories(curpath)
    End Sub

    ''' <summary>
    ''' Mid$ is 1-based. At the root, starting at idx + 2 drops the backslash, so "\Windows" gives
    ''' "Windows". Elsewhere, starting at idx + 1 keeps it, so "\Windows\Fonts" gives "\Fonts".
    ''' Either way, curpath plus the name is a valid path.
    ''' </summary>
    Private Function GetName(ByVal path As String) As String
        path = path.Replace("/", "\")
        Dim idx As Integer = path.LastIndexOf("\")
        If curpath = "\" Then
            GetName = Mid$(path, idx + 2, path.Length - idx)
        Else
            GetName = Mid$(path, idx + 1, path.Length - idx)
        End If
    End Function


#End Region

End Class
