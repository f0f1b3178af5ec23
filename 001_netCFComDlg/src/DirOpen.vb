Option Explicit On 

''' <summary>
''' Folder picker component. Call Open, then read SelectedDirectory.
''' </summary>
Public Class DirOpen
    Inherits System.ComponentModel.Component

#Region " Component Designer generated code "

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region
    ''' <summary>
    ''' Stays Nothing until Open has run.
    ''' </summary>
    Friend DirSelected As String
    Friend DlgTitle As String = "Select Directory"
    Public ReadOnly Property SelectedDirectory()
        Get
            SelectedDirectory = DirSelected
        End Get
    End Property
    Public WriteOnly Property Title() As Object
        Set(ByVal Value As Object)
            DlgTitle = Value.ToString
        End Set
    End Property
    Public Sub Open()
        Dim frmOpen As New frmDirOpen
        frmOpen.Text = DlgTitle
        frmOpen.ShowDialog()
        ' Empty after Cancel.
        DirSelected = frmOpen.lblDir.Text
        frmOpen.Dispose()
    End Sub
End Class
