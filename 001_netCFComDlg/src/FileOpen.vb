Option Explicit On 

''' <summary>
''' Open dialog component. Set Filter, LastDirectory and Title, call ShowOpen, then read
''' SelectedFile.
''' </summary>
Public Class FileOpen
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
    ''' The empty defaults are what the form receives when a property is never set.
    ''' </summary>
    Private mFile As String = ""
    Private mFilter As String = ""
    Private mLastDir As String = ""
    Private mTitle As String = "Select File..."
    Public ReadOnly Property SelectedFile()
        Get
            SelectedFile = mFile

        End Get
    End Property
    Public WriteOnly Property Filter() As Object
        Set(ByVal Value As Object)
            mFilter = Value.ToString()
        End Set
    End Property
    Public WriteOnly Property LastDirectory() As Object
        Set(ByVal Value As Object)
            mLastDir = Value.ToString
        End Set
    End Property
    Public WriteOnly Property Title() As Object
        Set(ByVal Value As Object)
            mTitle = Value.ToString
        End Set
    End Property
    Public Sub ShowOpen()
        Dim frmOpen As New frmFileOpen
        frmOpen.mFilter = mFilter
        frmOpen.mLastDir = mLastDir
        ' A blank title keeps the form's own caption.
        If Not mTitle.Trim = "" Then
            frmOpen.Text = mTitle
        End If
        frmOpen.ShowDialog()
        ' Read from the form's label once the modal dialog returns.
        mFile = frmOpen.lblFile.Text.Trim
        frmOpen.Dispose()
    End Sub
End Class
