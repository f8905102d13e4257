Public Class DesktopFormTests
    ' Starts the form as Sub Main does, with the given command line in place of the test host's own:
    ' the form's cmdaddress field is set and mains gets the same array, as Form1_Load passes it.
    Private Shared Function Start(ParamArray args As String()) As DesktopForm
        Dim form As New DesktopForm()
        RemoveHandler form.Load, AddressOf form.Form1_Load
        GetType(DesktopForm).GetField("cmdaddress", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, args)
        AddHandler form.Load, Sub() form.mains(args)
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub TooFewArgumentsShowUsageAndEnd()
        Dim usage As String = Nothing
        Dim closer As New Timer() With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In New ArrayList(Application.OpenForms)
                                        If TypeOf box IsNot DesktopForm Then
                                            usage = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                            box.Close()
                                        End If
                                    Next
                                End Sub
        closer.Start()
        Dim form = Start("ActiveDesktop.exe", "http://127.0.0.1/", "400")
        closer.Stop()
        Assert.StartsWith("Example: Activedesktop.exe news.example 400 10", usage)
        Assert.EndsWith("Version 1.0", usage)
        Assert.True(form.IsDisposed)
    End Sub
End Class
