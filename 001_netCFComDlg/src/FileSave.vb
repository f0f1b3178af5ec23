Option Explicit On 

''' <summary>
''' Save dialog component. Set the properties, call ShowSave, then read FilePath.
''' </summary>
Public Class FileSave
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

    Private mSavePath As String
    Private mTitle As String
    Private mDefaultName As String
    Private mDefaultDir As String = ""

    Public ReadOnly Property FilePath()
        Get
            FilePath = mSavePath
        End Get
    End Property

    Public WriteOnly Property DefaultDirectory() As Object
        Set(ByVal Value As Object)
            ' Surrounding spaces are removed. Passing Nothing throws.
            mDefaultDir = Value.ToString().Trim
        End Set
    End Property
    Public WriteOnly Property Title() As Object
        Set(ByVal Value As Object)
            mTitle = Value.ToString
        End Set
    End Property
    Public WriteOnly Property DefaultFileName() As Object
        Set(ByVal Value As Object)
            mDefaultName = Value.ToString()
        End Set
    End Property


    Public Sub ShowSave()
        Dim frmSave As New frmFileSave

        ' A blank title keeps the form's own caption.
        If Not Trim(mTitle) = "" Then
            frmSave.Text = mTitle
        End If
        If Not Trim(mDefaultName) = "" Then
            frmSave.txtFileName.Text = mDefaultName
        End If
        frmSave.DefDir = mDefaultDir
        frmSave.ShowDialog()
        ' Built after the dialog closes, whichever way it was closed. A folder of "\My Documents"
        ' and a name of "a.txt" give "\My Documents\a.txt", and the root "\" gives "\a.txt".
        mSavePath = frmSave.lblPath.Text.Trim.TrimEnd("\"c) & "\" & frmSave.txtFileName.Text.Trim
        frmSave.Dispose()
    End Sub
End Class
