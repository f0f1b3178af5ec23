''' <summary>
''' Each test makes docs\a.txt, docs\b.log and docs\work\c.txt in a new folder under /tmp, and
''' browses them through the device path Docs.
''' </summary>
Public Class DialogTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder named by a new GUID in "N" form (32 hex digits, no hyphens),
    ''' so tests never share or clash over files, and the forward-slash form is what the File and
    ''' Directory calls here use.
    ''' </summary>
    Private ReadOnly top As String = "/tmp/" & Guid.NewGuid().ToString("N")
    ''' <summary>
    ''' Docs is the same folder in the backslash form the dialogs show and return; a top of
    ''' "/tmp/abc" gives "\tmp\abc\docs".
    ''' </summary>
    Private ReadOnly Docs As String = top.Replace("/", "\") & "\docs"

    Public Sub New()
        ' CreateDirectory makes docs and its work subfolder in one call, along with any missing
        ' parents.
        Directory.CreateDirectory(top & "/docs/work")
        ' a.txt and b.log differ only in extension, so the "txt" filter can be seen to keep one
        ' and drop the other.
        File.WriteAllText(top & "/docs/a.txt", "a")
        File.WriteAllText(top & "/docs/b.log", "b")
        File.WriteAllText(top & "/docs/work/c.txt", "c")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete removes the files and both folders after every test.
        Directory.Delete(top, True)
    End Sub

    ' DirOpen starts at the root, where names come without a backslash.
    Private Sub OpenDocs(ByVal f As frmDirOpen)
        Tap(f.lvDir, "tmp")
        ' Path.GetFileName(top) is the GUID folder name, listed with a leading backslash below the
        ' root.
        Tap(f.lvDir, "\" & Path.GetFileName(top))
        Tap(f.lvDir, "\docs")
    End Sub

    <Fact>
    Public Sub DirOpenOpensASubfolderAndSelectsIt()
        Dim dlg As New DirOpen
        Drive(AddressOf dlg.Open,
              Sub(f As frmDirOpen)
                  OpenDocs(f)
                  ' After OpenDocs the list holds the subfolders of docs, each with a leading
                  ' backslash.
                  Tap(f.lvDir, "\work")
                  f.btnSelect.PerformClick()
              End Sub)
        Assert.Equal(Docs & "\work", dlg.SelectedDirectory)
    End Sub

    <Fact>
    Public Sub FileOpenPicksAFileOfTheFilterAtLastDirectory()
        Dim dlg As New FileOpen
        dlg.Filter = "txt"
        dlg.LastDirectory = Docs
        Drive(AddressOf dlg.ShowOpen,
              Sub(f As frmFileOpen)
                  ' Only "\a.txt" may appear: b.log fails the filter and the work folder is not
                  ' listed among files.
                  Assert.Equal(New String() {"\a.txt"}, Names(f.lvFile))
                  Tap(f.lvFile, "\a.txt")
                  f.btnSelect.PerformClick()
              End Sub)
        Assert.Equal(Docs & "\a.txt", dlg.SelectedFile)

        ' A start folder that is missing lists nothing, and the dialog stays usable.
        dlg.LastDirectory = Docs & "\gone"
        ' The same dialog object is shown again, so the Cancel below must clear the a.txt chosen
        ' in the first run.
        Drive(AddressOf dlg.ShowOpen,
              Sub(f As frmFileOpen)
                  Assert.Empty(Names(f.lvFile))
                  f.btnCancel.PerformClick()
              End Sub)
        Assert.Equal("", dlg.SelectedFile)
    End Sub

    <Fact>
    Public Sub FileSaveSavesATypedNameInAFolderOfDefaultDirectory()
        Dim dlg As New FileSave
        dlg.DefaultDirectory = Docs
        Drive(AddressOf dlg.ShowSave,
              Sub(f As frmFileSave)
                  Tap(f.lvDir, "\work")
                  f.txtFileName.Text = "new.txt"
                  f.btnSave.PerformClick()
              End Sub)
        ' The typed name is joined to the folder the user moved into, not to DefaultDirectory.
        Assert.Equal(Docs & "\work\new.txt", dlg.FilePath)

        ' At the root the folder and the name are joined by one backslash.
        Dim root As New FileSave
        Drive(AddressOf root.ShowSave,
              Sub(f As frmFileSave)
                  f.txtFileName.Text = "new.txt"
                  f.btnSave.PerformClick()
              End Sub)
        ' Expects "\new.txt", not "\\new.txt".
        Assert.Equal("\new.txt", root.FilePath)
    End Sub

    <Fact>
    Public Sub CancelLeavesNoFolderOrFile()
        Dim dir As New DirOpen
        Drive(AddressOf dir.Open, Sub(f As frmDirOpen) f.btnCancel.PerformClick())
        Assert.Equal("", dir.SelectedDirectory)

        Dim open As New FileOpen
        open.LastDirectory = Docs
        Drive(AddressOf open.ShowOpen,
              Sub(f As frmFileOpen)
                  ' Even with a file selected, Cancel must leave SelectedFile empty.
                  Tap(f.lvFile, "\a.txt")
                  f.btnCancel.PerformClick()
              End Sub)
        Assert.Equal("", open.SelectedFile)

        ' With no DefaultDirectory the dialog opens at the root.
        Dim save As New FileSave
        save.DefaultFileName = "new.txt"
        Drive(AddressOf save.ShowSave,
              Sub(f As frmFileSave)
                  Assert.Equal("\", f.lblPath.Text)
                  f.btnCancel.PerformClick()
              End Sub)
        ' Unlike FileOpen, a cancelled FileSave still reports the start folder joined with
        ' DefaultFileName.
        Assert.Equal("\new.txt", save.FilePath)
    End Sub

    <Fact>
    Public Sub UpGoesBackToTheParent()
        Dim dir As New DirOpen
        Drive(AddressOf dir.Open,
              Sub(f As frmDirOpen)
                  Tap(f.lvDir, "tmp")
                  ' Going up from "\tmp" lands on the root, shown as "\".
                  f.btnCDUP.PerformClick()
                  Assert.Equal("\", f.lblDir.Text)
                  OpenDocs(f)
                  Tap(f.lvDir, "\work")
                  ' Going up from work returns to docs, so Select reports Docs itself.
                  f.btnCDUP.PerformClick()
                  f.btnSelect.PerformClick()
              End Sub)
        Assert.Equal(Docs, dir.SelectedDirectory)

        Dim open As New FileOpen
        open.LastDirectory = Docs & "\work"
        Drive(AddressOf open.ShowOpen,
              Sub(f As frmFileOpen)
                  f.btnCDUP.PerformClick()
                  Tap(f.lvFile, "\a.txt")
                  f.btnSelect.PerformClick()
              End Sub)
        Assert.Equal(Docs & "\a.txt", open.SelectedFile)

        Dim save As New FileSave
        save.DefaultDirectory = Docs & "\work"
        save.DefaultFileName = "new.txt"
        Drive(AddressOf save.ShowSave,
              Sub(f As frmFileSave)
                  ' Saving after going up keeps DefaultFileName and joins it to the parent folder.
                  f.btnCdup.PerformClick()
                  f.btnSave.PerformClick()
              End Sub)
        Assert.Equal(Docs & "\new.txt", save.FilePath)
    End Sub

    <Fact>
    Public Sub SelectWithoutAFileOrSaveWithoutANameKeepsTheDialogOpen()
        Dim open As New FileOpen
        open.LastDirectory = Docs
        ' The Cancel step only runs if Select left the form open, and Drive fails when fewer steps
        ' ran than were given.
        Drive(AddressOf open.ShowOpen,
              Sub(f As frmFileOpen) f.btnSelect.PerformClick(),
              Sub(f As frmFileOpen) f.btnCancel.PerformClick())

        Dim save As New FileSave
        save.DefaultDirectory = Docs
        Drive(AddressOf save.ShowSave,
              Sub(f As frmFileSave) f.btnSave.PerformClick(),
              Sub(f As frmFileSave) f.btnCancel.PerformClick())
    End Sub

    <Fact>
    Public Sub SavingOverAFileAsksFirst()
        Dim save As New FileSave
        save.DefaultDirectory = Docs
        save.DefaultFileName = "a.txt"
        ' The first Save opens a message box, which becomes the newest open form and so receives
        ' the next step; "No" returns to the dialog, and the second Save asks again and "Yes"
        ' accepts the existing file.
        Drive(AddressOf save.ShowSave,
              Sub(f As frmFileSave) f.btnSave.PerformClick(),
              Sub(box As Form) Answer(box, "No"),
              Sub(f As frmFileSave) f.btnSave.PerformClick(),
              Sub(box As Form) Answer(box, "Yes"))
        Assert.Equal(Docs & "\a.txt", save.FilePath)
    End Sub
End Class
