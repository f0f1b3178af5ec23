Partial Class frmDirOpen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lvDir As System.Windows.Forms.ListView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents lblDir As System.Windows.Forms.Label
    Friend WithEvents imgDir As System.Windows.Forms.ImageList
    Friend WithEvents btnCDUP As System.Windows.Forms.Button
    Friend WithEvents btnRoot As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDirOpen))
        Me.lvDir = New System.Windows.Forms.ListView
        Me.imgDir = New System.Windows.Forms.ImageList
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSelect = New System.Windows.Forms.Button
        Me.lblDir = New System.Windows.Forms.Label
        Me.btnCDUP = New System.Windows.Forms.Button
        Me.btnRoot = New System.Windows.Forms.Button
        '
        'lvDir
        '
        Me.lvDir.LargeImageList = Me.imgDir
        Me.lvDir.Location = New System.Drawing.Point(8, 8)
        Me.lvDir.Size = New System.Drawing.Size(224, 168)
        Me.lvDir.SmallImageList = Me.imgDir
        Me.lvDir.View = System.Windows.Forms.View.List
        '
        'imgDir
        '
        Me.imgDir.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.imgDir.ImageSize = New System.Drawing.Size(16, 16)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(96, 184)
        Me.btnCancel.Size = New System.Drawing.Size(64, 24)
        Me.btnCancel.Text = "Cancel"
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(168, 184)
        Me.btnSelect.Size = New System.Drawing.Size(64, 24)
        Me.btnSelect.Text = "Select"
        '
        'lblDir
        '
        Me.lblDir.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblDir.Location = New System.Drawing.Point(0, 224)
        Me.lblDir.Size = New System.Drawing.Size(240, 48)
        '
        'btnCDUP
        '
        Me.btnCDUP.Location = New System.Drawing.Point(56, 184)
        Me.btnCDUP.Size = New System.Drawing.Size(32, 24)
        Me.btnCDUP.Text = ".."
        '
        'btnRoot
        '
        Me.btnRoot.Location = New System.Drawing.Point(16, 184)
        Me.btnRoot.Size = New System.Drawing.Size(32, 24)
        Me.btnRoot.Text = "/"
        '
        'frmDirOpen
        '
        Me.Controls.Add(Me.btnRoot)
        Me.Controls.Add(Me.btnCDUP)
        Me.Controls.Add(Me.lblDir)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.lvDir)
        Me.Text = "frmDirOpen"

    End Sub

End Class
