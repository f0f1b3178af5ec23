''' <summary>
''' FileShredPPC's preferences and free space, through frmMain as the program starts it.
''' </summary>
Public Class PrefsTests
    ''' <summary>
    ''' The file holds two bytes, the overwrite count then the quit flag.
    ''' </summary>
    Private Const Prefs As String = "/My Documents/fsPref.dat"

    <Fact>
    Public Sub FirstStartCreatesAndShowsTheDefaults()
        ' With no file, loading falls back to the defaults: count 3, quit off.
        File.Delete(Prefs)
        Drive(Sub() Application.Run(New frmMain),
              Sub(f As frmMain)
                  Assert.Equal(3D, f.nudCount.Value)
                  Assert.False(f.chkQuit.Checked)
                  f.Close()
              End Sub)
        ' The defaults are written at first start, not just shown.
        Assert.Equal(New Byte() {3, 0}, File.ReadAllBytes(Prefs))
    End Sub

    <Fact>
    Public Sub SaveWritesTheShownValuesAndANewFormShowsThem()
        Drive(Sub() Application.Run(New frmMain),
              Sub(f As frmMain)
                  f.nudCount.Value = 7
                  f.chkQuit.Checked = True
                  f.btnSave.PerformClick()
                  f.Close()
              End Sub)
        ' Checked is stored as 255 and unchecked as 0; the count is stored as its byte value.
        Assert.Equal(New Byte() {7, 255}, File.ReadAllBytes(Prefs))
        Drive(Sub() Application.Run(New frmMain),
              Sub(f As frmMain)
                  Assert.Equal(7D, f.nudCount.Value)
                  Assert.True(f.chkQuit.Checked)
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub FreeSpaceIsReadFromTheVolume()
        Assert.True(GetFreeSpace("\") > 0)
        ' A path that does not exist yields 0 rather than throwing.
        Assert.Equal(0L, GetFreeSpace("\no\such\folder"))
    End Sub
End Class
