''' <summary>
''' Drives DesktopForm through its startup path with chosen command lines. It checks the usage
''' message, the layout for one or two pages, the refresh timer, the tray clicks, the Exit item and
''' the refused Close. Each test builds its form through Start and reads private members by
''' reflection.
''' </summary>
Public Class DesktopFormTests
    ' Starts the form as Sub Main does, with the given command line in place of the test host's own:
    ' the form's cmdaddress field is set and mains gets the same array, as Form1_Load passes it.
    Private Shared Function Start(ParamArray args As String()) As DesktopForm
        Dim form As New DesktopForm()
        ' Without this, Form1_Load would also run on Show and give mains the test host's own
        ' command line.
        RemoveHandler form.Load, AddressOf form.Form1_Load
        GetType(DesktopForm).GetField("cmdaddress", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, args)
        AddHandler form.Load, Sub() form.mains(args)
        ' Show raises Load, so mains has run by the time Start returns.
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub TooFewArgumentsShowUsageAndEnd()
        Application.DoEvents() ' takes up a quit message left by an earlier Exit, which would end the box at once
        Dim usage As String = Nothing
        ' Ticks on the UI thread while Start runs, so any other form opened by mains is read and
        ' closed without a user.
        Dim closer As New Timer() With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    ' Copies OpenForms first, since closing a box while looping
                                    ' over the live collection would change it mid-loop.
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
        ' Three entries, one fewer than in the single-page tests, make mains show usage and then
        ' end, which disposes the form.
        Assert.StartsWith("Example: Activedesktop.exe news.example 400 10", usage)
        Assert.EndsWith("Version 1.0", usage)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub OnePageFillsTheRightEdge()
        Dim form = Start("ActiveDesktop.exe", "http://127.0.0.1/a.html", "400", "0")
        ' The 400 on the command line is the width: x 1520 plus 400 puts the right edge at 1920.
        Assert.Equal(New Drawing.Rectangle(1520, 0, 400, 1040), form.Bounds)
        Assert.Equal(Drawing.Point.Empty, form.WebBrowser1.Location)
        Assert.False(form.WebBrowser2.Visible)
        Assert.False(form.Label1.Visible)
    End Sub

    <Fact>
    Public Sub TwoPagesSplitAroundTheDivider()
        Dim form = Start("ActiveDesktop.exe", "http://127.0.0.1/a.html", "http://127.0.0.1/b.html", "400", "0")
        Assert.Equal(New Drawing.Rectangle(1520, 0, 400, 1080), form.Bounds)
        ' Two pages share the height: the first browser takes 538, the divider starts at 540 and
        ' the second browser at 542.
        Assert.Equal(New Drawing.Rectangle(0, 0, 400, 538), form.WebBrowser1.Bounds)
        Assert.Equal(540, form.Label1.Top)
        Assert.Equal(542, form.WebBrowser2.Top)
    End Sub

    <Fact>
    Public Sub MinutesSetTheRefreshTimer()
        Dim every10 = Start("ActiveDesktop.exe", "http://127.0.0.1/a.html", "400", "10")
        Assert.True(every10.UpdateTimer1.Enabled)
        ' Minutes become milliseconds, so 10 × 60 × 1000 = 600000, while 0 leaves the timer off.
        Assert.Equal(600000, every10.UpdateTimer1.Interval)
        Dim never = Start("ActiveDesktop.exe", "http://127.0.0.1/a.html", "http://127.0.0.1/b.html", "400", "0")
        Assert.False(never.UpdateTimer1.Enabled)
    End Sub

    <Fact>
    Public Sub TrayClicksRaiseThePanelOrOpenTheMenu()
        Dim form = Start("ActiveDesktop.exe", "http://127.0.0.1/a.html", "400", "0")
        Dim click = GetType(DesktopForm).GetMethod("NotifyIcon1_MouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The handler is private, so reflection calls it with a made-up left click.
        click.Invoke(form, {form.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.False(form.TopMost)
        Assert.False(form.ContextMenuStrip1.Visible)
        click.Invoke(form, {form.NotifyIcon1, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)})
        Assert.True(form.ContextMenuStrip1.Visible)
        Assert.Contains(form._Exit, form.ContextMenuStrip1.Items.Cast(Of ToolStripItem)())
        form.ContextMenuStrip1.Close()
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgramAndHidesTheIcon()
        Dim form = Start("ActiveDesktop.exe", "http://127.0.0.1/a.html", "400", "0")
        form._Exit.PerformClick()
        Assert.True(form.IsDisposed)
        Assert.False(form.NotifyIcon1.Visible)
    End Sub

    <Fact>
    Public Sub UserCloseIsRefused()
        Dim form = Start("ActiveDesktop.exe", "http://127.0.0.1/a.html", "400", "0")
        ' Unlike Exit, a plain Close leaves the form undisposed and visible.
        form.Close()
        Assert.False(form.IsDisposed)
        Assert.True(form.Visible)
    End Sub
End Class
