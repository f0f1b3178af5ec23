Partial Friend Class frmFileOpen
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFileOpen))
        Me.lvDirectory = New System.Windows.Forms.ListView()
        Me.imgDir = New System.Windows.Forms.ImageList()
        Me.lvFile = New System.Windows.Forms.ListView()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnCDUP = New System.Windows.Forms.Button()
        Me.btnRoot = New System.Windows.Forms.Button()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lvDirectory.LargeImageList = Me.imgDir
        Me.lvDirectory.Location = New System.Drawing.Point(8, 8)
        Me.lvDirectory.Size = New System.Drawing.Size(224, 104)
        Me.lvDirectory.SmallImageList = Me.imgDir
        Me.lvDirectory.View = System.Windows.Forms.View.List
        Me.imgDir.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.imgDir.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.imgDir.ImageSize = New System.Drawing.Size(16, 16)
        Me.lvFile.LargeImageList = Me.imgDir
        Me.lvFile.Location = New System.Drawing.Point(8, 120)
        Me.lvFile.Size = New System.Drawing.Size(224, 104)
        Me.lvFile.SmallImageList = Me.imgDir
        Me.lvFile.View = System.Windows.Forms.View.List
        Me.btnSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnSelect.Location = New System.Drawing.Point(168, 232)
        Me.btnSelect.Size = New System.Drawing.Size(56, 24)
        Me.btnSelect.Text = "Select"
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnCancel.Location = New System.Drawing.Point(104, 232)
        Me.btnCancel.Size = New System.Drawing.Size(56, 24)
        Me.btnCancel.Text = "Cancel"
        Me.btnCDUP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnCDUP.Location = New System.Drawing.Point(64, 232)
        Me.btnCDUP.Size = New System.Drawing.Size(32, 24)
        Me.btnCDUP.Text = ".."
        Me.btnRoot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnRoot.Location = New System.Drawing.Point(24, 232)
        Me.btnRoot.Size = New System.Drawing.Size(32, 24)
        Me.btnRoot.Text = "/"
        Me.lblFile.Location = New System.Drawing.Point(0, 256)
        Me.lblFile.Size = New System.Drawing.Size(232, 16)
        Me.lblFile.Visible = False
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnCDUP)
        Me.Controls.Add(Me.btnRoot)
        Me.Controls.Add(Me.lvFile)
        Me.Controls.Add(Me.lvDirectory)
        Me.Text = "Select File..."
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Friend WithEvents lvDirectory As System.Windows.Forms.ListView
    Friend WithEvents lvFile As System.Windows.Forms.ListView
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCDUP As System.Windows.Forms.Button
    Friend WithEvents btnRoot As System.Windows.Forms.Button
    Friend WithEvents imgDir As System.Windows.Forms.ImageList
    Friend WithEvents lblFile As System.Windows.Forms.Label

End Class
