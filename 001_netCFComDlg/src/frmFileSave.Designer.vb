Partial Friend Class frmFileSave
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lvDir As System.Windows.Forms.ListView
    Friend WithEvents btnCdup As System.Windows.Forms.Button
    Friend WithEvents btnRoot As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents imgDir As System.Windows.Forms.ImageList
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFileSave))
        Me.lvDir = New System.Windows.Forms.ListView
        Me.imgDir = New System.Windows.Forms.ImageList
        Me.lblPath = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnCdup = New System.Windows.Forms.Button
        Me.btnRoot = New System.Windows.Forms.Button
        Me.lvDir.LargeImageList = Me.imgDir
        Me.lvDir.Location = New System.Drawing.Point(8, 8)
        Me.lvDir.Size = New System.Drawing.Size(224, 120)
        Me.lvDir.SmallImageList = Me.imgDir
        Me.lvDir.View = System.Windows.Forms.View.List
        Me.imgDir.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.imgDir.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblPath.Location = New System.Drawing.Point(8, 248)
        Me.lblPath.Size = New System.Drawing.Size(224, 16)
        Me.lblPath.Visible = False
        Me.Label1.Location = New System.Drawing.Point(8, 136)
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.Text = "File Name:"
        Me.txtFileName.Location = New System.Drawing.Point(80, 136)
        Me.txtFileName.Size = New System.Drawing.Size(152, 22)
        Me.txtFileName.Text = ""
        Me.btnSave.Location = New System.Drawing.Point(176, 176)
        Me.btnSave.Size = New System.Drawing.Size(56, 24)
        Me.btnSave.Text = "Save"
        Me.btnCancel.Location = New System.Drawing.Point(112, 176)
        Me.btnCancel.Size = New System.Drawing.Size(56, 24)
        Me.btnCancel.Text = "Cancel"
        Me.btnCdup.Location = New System.Drawing.Point(64, 176)
        Me.btnCdup.Size = New System.Drawing.Size(40, 24)
        Me.btnCdup.Text = ".."
        Me.btnRoot.Location = New System.Drawing.Point(16, 176)
        Me.btnRoot.Size = New System.Drawing.Size(40, 24)
        Me.btnRoot.Text = "/"
        Me.Controls.Add(Me.btnRoot)
        Me.Controls.Add(Me.btnCdup)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPath)
        Me.Controls.Add(Me.lvDir)
        Me.Text = "Save File..."

    End Sub

End Class
