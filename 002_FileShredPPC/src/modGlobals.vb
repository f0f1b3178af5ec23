' Keeps the shred settings (overwrite count and quit-when-done flag) in module globals, stored as
' two bytes in a preferences file, and queries free disk space. SavePrefs writes the file and then
' calls LoadPrefs to copy the values back into the globals.
Option Strict On

Friend Module modGlobals
    Public overwriteCount As Integer = 3
    Public quitWhenDone As Boolean = False


    Public Sub LoadPrefs()
        ' A missing file is first created with defaults of 3 and False, so the open below finds
        ' it.
        If IO.File.Exists("\my documents\fsPref.dat") = False Then
            SavePrefs(3, False)
        End If

        Dim mf As New IO.FileStream("\my documents\fsPref.dat", IO.FileMode.Open)
        overwriteCount = mf.ReadByte
        quitWhenDone = CBool(mf.ReadByte)

        mf.Close()
    End Sub

    Public Sub SavePrefs(ByVal count As Integer, ByVal quit As Boolean)
        Dim fmo As System.IO.FileMode
        If IO.File.Exists("\my documents\fsPref.dat") = True Then
            fmo = IO.FileMode.Open
        Else
            fmo = IO.FileMode.CreateNew
        End If
        Dim newFile As New IO.FileStream("\my documents\fsPref.dat", fmo)

        ' The count must fit 0 to 255, or CByte throws.
        newFile.WriteByte(CByte(count))
        ' CByte(True) gives 255, which CBool reads back as True; False is stored as 0.
        newFile.WriteByte(CByte(quit))

        newFile.Flush()
        newFile.Close()

        LoadPrefs()
    End Sub

    Private Declare Function GetDiskFreeSpaceEx Lib "coredll.dll" (ByVal directoryName As String, ByRef freeBytesAvailable As Int64, ByRef totalBytes As Int64, ByRef totalFreeBytes As Int64) As Boolean
    Function GetFreeSpace(ByVal path As String) As Int64
        Dim free As Int64 = 0, total As Int64 = 0,
            totalFree As Int64 = 0
        Dim result As Boolean = GetDiskFreeSpaceEx(path, free, total, totalFree)
        ' On failure, zero free bytes is returned instead of an error.
        If result = False Then
            Return 0
        End If
        Return free
    End Function

End Module
