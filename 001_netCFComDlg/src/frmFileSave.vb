Imports System.IO

Partial Friend Class frmFileSave

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim curpath As String
    Friend DefDir As String

    Private Sub frmFileSave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' An empty DefDir starts at the root.
        If DefDir.Trim = "" Then
            curpath = "\"
        Else
            curpath = DefDir.Trim
        End If

        LoadCurDirectories(curpath)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clearing the path here means a cancel leaves no folder set.
        lblPath.Text = ""
        Me.Close()
    End Sub

    Private Sub LoadCurDirectories(ByVal path As String)
        Dim i As Integer
        Dim arr() As String
        Dim arrCount As Integer
        'Clear listview
        lvDir.Clear()
        'Set cursur as wait
        Cursor.Current = Cursors.WaitCursor
        ' curpath is set before listing, so a folder that can't be listed still becomes current.
        curpath = path
        Dim lstItem() As ListViewItem
        Try
            'Load sub directories of path
            arr = Directory.GetDirectories(path)
            'Get the count of directories of current path
            arrCount = arr.Length
            'Resize the ListViewItem array
            ReDim lstItem(arrCount)
            'Copy all the directories of curpath to ListView
            For i = 0 To arrCount - 1
                'Init the new item
                lstItem(i) = New ListViewItem
                'Get node text (everything after last "\")
                lstItem(i).Text = GetName(arr(i))
                'Set image index to 0 (directory)
                lstItem(i).ImageIndex = 0

                'Add the item to the listview
                lvDir.Items.Add(lstItem(i))
            Next
        Catch ex As System.IO.DirectoryNotFoundException
        Catch ex As Exception
            MsgBox(Err.Number & vbCrLf & Err.Description)
            Err.Clear()
        End Try
        'Display the curpath in label1
        lblPath.Text = curpath
        Cursor.Current = Cursors.Default

    End Sub

    Private Function GetName(ByVal path As String) As String
        Dim intPos As Integer
        path = path.Replace("/", "\")
        'Get the last occur of \
        intPos = path.LastIndexOf("\")
        If curpath = "\" Then
            ' Mid is 1-based, so at the root (path "\Windows", intPos 0) starting at 2 drops the
            ' backslash and gives "Windows". Elsewhere ("\Docs\Work", intPos 5) starting at 6
            ' keeps it and gives "\Work", so curpath & name always forms the full path.
            GetName = Mid(path, intPos + 2, path.Length - intPos)
        Else
            GetName = Mid(path, intPos + 1, path.Length - intPos)
        End If

    End Function

    Private Sub lvDir_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDir.SelectedIndexChanged
        Dim strName As String
        Dim i As Integer
        Dim lvIndex As System.Windows.Forms.ListView.SelectedIndexCollection
        lvIndex = lvDir.SelectedIndices
        If lvIndex.Count <= 0 Then Exit Sub
        ' With several selected, the last one wins.
        For Each i In lvIndex
            strName = lvDir.Items(i).Text
        Next
        LoadCurDirectories(curpath & strName)
    End Sub

    Private Sub btnRoot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRoot.Click
        LoadCurDirectories("\")
    End Sub
    Private Sub btnCDUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCdup.Click
        LoadLastDirectory()
    End Sub

    ''' <summary>
    ''' Drops the last segment. For "\A\B" there are 2 backslashes, the split gives "", "A", "B",
    ''' and joining the first 2 gives "\A". A path with one backslash goes to the root.
    ''' </summary>
    Private Sub LoadLastDirectory()
        Dim i As Integer
        Dim c As Char
        Dim count As Integer = 0
        Dim tmpname As String
        For i = 1 To curpath.Length
            c = Mid(curpath, i, 1)
            If c = "\" Then count += 1
        Next
        If count = 1 Then
            LoadCurDirectories("\")
        Else
            Dim arr() As String = curpath.Split("\"c)
            For i = 0 To count - 1
                If i = 0 Then
                    tmpname = tmpname & arr(i)
                Else
                    tmpname = tmpname & "\" & arr(i)
                End If
            Next
            LoadCurDirectories(tmpname)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtFileName.Text.Trim <> "" Then
            ' The hidden lblPath holds the current folder, which is combined with the typed name.
            ' At the root it is "\" already, so its trailing backslash is dropped first.
            Dim bExists As Boolean = CheckForExist(lblPath.Text.TrimEnd("\"c) & "\" & txtFileName.Text.Trim)
            If bExists = False Then
                Me.Close()
            Else
                txtFileName.Focus()
                txtFileName.SelectionStart = 0
                txtFileName.SelectionLength = txtFileName.Text.Length
            End If
        Else
            txtFileName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and the user answers No. Choosing to overwrite
    ''' returns False so the dialog closes.
    ''' </summary>
    Private Function CheckForExist(ByVal path As String) As Boolean

        If System.IO.File.Exists(path) = True Then
            Dim ret As Integer = MsgBox("File " & path & "exists. Overwrite?", MsgBoxStyle.YesNo, "File Exists")
            If ret = MsgBoxResult.Yes Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If

    End Function


End Class
