' Lets the user browse the device's folders one level at a time, starting at the root, and pick
' one. The load, root and up actions and tapping a list item all end in LoadCurDirectories, which
' refills the list and writes curpath into lblDir. DirOpen.Open reads lblDir.Text after the dialog
' closes, so Select returns the folder shown and Cancel blanks it first.
Option Explicit On 

Friend Class frmDirOpen

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Folder whose subfolders are listed. LoadCurDirectories sets it, and child and parent paths
    ''' are built from it.
    ''' </summary>
    Private curpath As String

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Blanked so that the caller, which reads lblDir after close, sees no selection.
        lblDir.Text = ""
        Me.Close()
    End Sub
    Private Sub LoadCurDirectories(ByVal path As String)
        lvDir.Clear()
        Cursor.Current = Cursors.WaitCursor
        curpath = path
        Dim dirCount As Integer
        Dim dirs() As String
        Dim i As Integer
        ' A missing folder leaves the list empty without a message, and any other error is shown.
        ' Either way, curpath and lblDir keep the requested path.
        Try
            dirs = System.IO.Directory.GetDirectories(path)
            dirCount = dirs.Length()
            Dim items(dirCount) As System.Windows.Forms.ListViewItem
            For i = 0 To dirCount - 1
                items(i) = New System.Windows.Forms.ListViewItem
                items(i).Text = GetName(dirs(i))
                items(i).ImageIndex = 0
                lvDir.Items.Add(items(i))

            Next
        Catch ex_dirnotfound As System.IO.DirectoryNotFoundException
        Catch ex As Exception
            MsgBox(Err.Number & ControlChars.CrLf & Err.Description)
            Err.Clear()
        End Try
        Cursor.Current = Cursors.Default
        lblDir.Text = curpath
    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash and keeps that backslash except at the root, so
    ''' curpath &amp; name rebuilds the full path. "\Windows\Fonts" gives "\Fonts", while at the
    ''' root "\Windows" gives "Windows".
    ''' </summary>
    Private Function GetName(ByVal path As String) As String
        Dim name As String
        Dim ilocation As Integer
        path = path.Replace("/", "\")
        ilocation = path.LastIndexOf("\")
        If curpath = "\" Then
            name = Mid(path, ilocation + 2, path.Length - ilocation)
        Else
            name = Mid(path, ilocation + 1, path.Length - ilocation)
        End If
        GetName = name

    End Function
    Private Sub lvDir_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvDir.SelectedIndexChanged
        Dim i As Integer
        Dim selitems As ListView.SelectedIndexCollection = lvDir.SelectedIndices
        Dim dirname As String
        If selitems.Count <= 0 Then
            Exit Sub
        End If
        ' When several indices are selected, the last one wins.
        For Each i In selitems
            dirname = lvDir.Items(i).Text
        Next
        LoadCurDirectories(curpath & dirname)
    End Sub

    Private Sub btnRoot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRoot.Click
        LoadCurDirectories("\")
    End Sub

    Private Sub btnCDUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCDUP.Click
        LoadLastDirectory()
    End Sub
    ''' <summary>
    ''' Counts backslashes to find the parent. "\Windows\Fonts" has two and splits into "",
    ''' "Windows" and "Fonts", so joining the first two parts gives "\Windows". A single backslash
    ''' means the parent is the root.
    ''' </summary>
    Private Sub LoadLastDirectory()
        Dim ch As Char
        Dim sub_path As String
        Dim count As Integer = 0
        Dim ilevel As Integer = 0
        Dim i As Integer
        Dim subs() As String
        For i = 1 To curpath.Length()
            ch = Mid(curpath, i, 1)
            If ch = "\" Then
                count = count + 1
            End If
        Next
        If count = 1 Then
            LoadCurDirectories("\")
            Exit Sub
        End If

        'count = 1 아니라면 
        subs = curpath.Split("\")
        For ilevel = 0 To count - 1
            If ilevel = 0 Then
                sub_path = sub_path & subs(ilevel)
            Else
                sub_path = sub_path & "\" & subs(ilevel)
            End If
        Next
        LoadCurDirectories(sub_path)

    End Sub

    Private Sub frmDirOpen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCurDirectories("\")
    End Sub
End Class
