''' <summary>
''' Drives a modal dialog as a user would: while show runs, each tick of a timer runs the next
''' step on the newest open form. A step that throws, or a dialog still open after its last step,
''' closes the form and fails the test.
''' </summary>
Friend Module Ui
    Sub Drive(ByVal show As Action, ByVal ParamArray steps() As Action(Of Form))
        Dim n As Integer = 0
        Dim waited As Integer = 0
        Dim failure As Exception = Nothing
        Dim timer As New Timer
        Dim fail = Sub(f As Form, ex As Exception)
                       If failure Is Nothing Then failure = ex
                       n = steps.Length
                       waited = 40
                       f.Close()
                   End Sub
        timer.Interval = 50
        AddHandler timer.Tick,
            Sub()
                If Application.OpenForms.Count = 0 Then Return
                Dim f As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                If n = steps.Length Then
                    waited += 1
                    If waited >= 40 Then fail(f, New Exception("The dialog stayed open after its last step."))
                    Return
                End If
                Dim s As Action(Of Form) = steps(n)
                n += 1
                ' The step runs after this tick, so that a message box it opens gets ticks too.
                timer.Stop()
                f.BeginInvoke(Sub()
                                  timer.Start()
                                  Try
                                      s(f)
                                  Catch ex As Exception
                                      fail(f, ex)
                                  End Try
                              End Sub)
            End Sub
        timer.Start()
        Try
            show()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("A step failed.", failure)
        Assert.Equal(steps.Length, n)
    End Sub

    ''' <summary>
    ''' Selects the item with this text, as a tap on it does.
    ''' </summary>
    Sub Tap(ByVal lv As ListView, ByVal text As String)
        For Each item As ListViewItem In lv.Items
            If item.Text = text Then
                item.Selected = True
                Return
            End If
        Next
        Throw New Exception("No item " & text & " in " & String.Join(", ", Names(lv)))
    End Sub

    Function Names(ByVal lv As ListView) As String()
        Dim list As New List(Of String)
        For Each item As ListViewItem In lv.Items
            list.Add(item.Text)
        Next
        Return list.ToArray()
    End Function

    ''' <summary>
    ''' Clicks the button of this text on a message box.
    ''' </summary>
    Sub Answer(ByVal box As Form, ByVal text As String)
        For Each c As Control In box.Controls
            If c.Text.Replace("&", "") = text Then
                CType(c, Button).PerformClick()
                Return
            End If
        Next
        Throw New Exception("No button " & text & " on " & box.GetType().Name)
    End Sub
End Module
