''' <summary>
''' Main form: shows the stored preferences and the free space of the root volume, and saves the
''' preferences as shown.
''' </summary>
Friend Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPrefs()
        nudCount.Value = overwriteCount
        chkQuit.Checked = quitWhenDone
        lblFree.Text = GetFreeSpace("\") & " bytes free"
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SavePrefs(CInt(nudCount.Value), chkQuit.Checked)
    End Sub

End Class
