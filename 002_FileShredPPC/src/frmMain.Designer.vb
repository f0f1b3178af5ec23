Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkQuit As System.Windows.Forms.CheckBox
    Friend WithEvents lblFree As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudCount = New System.Windows.Forms.NumericUpDown
        Me.chkQuit = New System.Windows.Forms.CheckBox
        Me.lblFree = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Size = New System.Drawing.Size(104, 20)
        Me.Label1.Text = "Overwrite count:"
        Me.nudCount.Location = New System.Drawing.Point(120, 8)
        Me.nudCount.Maximum = New Decimal(255)
        Me.nudCount.Size = New System.Drawing.Size(64, 22)
        Me.chkQuit.Location = New System.Drawing.Point(8, 40)
        Me.chkQuit.Size = New System.Drawing.Size(176, 20)
        Me.chkQuit.Text = "Quit when done"
        Me.lblFree.Location = New System.Drawing.Point(8, 72)
        Me.lblFree.Size = New System.Drawing.Size(224, 20)
        Me.btnSave.Location = New System.Drawing.Point(176, 104)
        Me.btnSave.Size = New System.Drawing.Size(56, 24)
        Me.btnSave.Text = "Save"
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblFree)
        Me.Controls.Add(Me.chkQuit)
        Me.Controls.Add(Me.nudCount)
        Me.Controls.Add(Me.Label1)
        Me.Text = "FileShredPPC"

    End Sub

End Class
