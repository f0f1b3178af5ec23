''' <summary>
''' Shows the three dialogs in turn at the start folder given as the one argument, such as
''' "\tmp\docs", and prints each result on its own line.
''' </summary>
Module Example
    Sub Main(ByVal args() As String)
        Dim open As New FileOpen
        open.Filter = "txt"
        open.LastDirectory = args(0)
        open.ShowOpen()
        Console.WriteLine(open.SelectedFile)

        Dim dir As New DirOpen
        dir.Open()
        Console.WriteLine(dir.SelectedDirectory)

        Dim save As New FileSave
        save.DefaultDirectory = args(0)
        save.DefaultFileName = "new.txt"
        save.ShowSave()
        Console.WriteLine(save.FilePath)
    End Sub
End Module
