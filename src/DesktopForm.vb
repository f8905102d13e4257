''' <summary>
''' A WinForms window that docks one or two web pages along the right edge of the primary screen,
''' set by command-line arguments. The load handler passes the arguments to mains, which checks
''' their count and decides between single and dual mode from whether the second argument is
''' numeric. Form1_Load2 then sizes the window, lays out the browsers and starts the refresh timer
''' from the field holding the same argument array. The timer tick refreshes the visible browsers.
''' Closing by the user is cancelled, so the tray menu's exit item is the way out.
''' </summary>
Public Class DesktopForm
    ''' <summary>
    ''' Index 0 holds the executable path, so user arguments start at index 1.
    ''' </summary>
    Private cmdaddress As Array = System.Environment.GetCommandLineArgs()
    Dim dual As Boolean 'True if both url's are given

    Public Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            mains(System.Environment.GetCommandLineArgs())
            Exit Sub
        Catch ex As Exception
            MsgBox("Form1_Load" & ex.Message)
        Finally
        End Try
    End Sub
    Public Sub mains(ByVal cmdaddress As String())
        Try
            ' Three or fewer entries means fewer than three user arguments, which is too few for
            ' either form, so usage is shown and the app exits.
            If cmdaddress.Length <= 3 Then
                MsgBox("Example: Activedesktop.exe news.example 400 10" & vbNewLine & vbNewLine & "OR" & vbNewLine & vbNewLine & "Activedesktop.exe news.example www.google.com 400 10" & vbNewLine & vbNewLine & "400 is the width of the window. 10 is update interval in minutes(0 = disabled update)" & vbNewLine & vbNewLine & "Version " & Mid(Me.ProductVersion, 1, 3))
                Application.Exit()
            Else
                Try
                    ' In single mode the second user argument is the width, so a number there
                    ' means one URL. Anything else is taken as a second URL.
                    If IsNumeric(cmdaddress(2)) Then
                        dual = False
                    Else
                        dual = True
                    End If
                Catch ex As Exception
                End Try
                Form1_Load2()
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox("mains" & ex.Message)
            Me.Close()
        Finally
        End Try
    End Sub
    Public Sub Form1_Load2()
        Dim width, height As Integer
        Try
            width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
            height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
            If dual = False Then
                Try
                    ' A non-numeric interval throws here, and the catch below shows a message,
                    ' skipping the layout steps that follow.
                    If cmdaddress(3) = 0 Then
                        UpdateTimer1.Stop()
                    Else
                        ' Minutes become milliseconds: 10 gives 10 * 1000 * 60 = 600000.
                        UpdateTimer1.Interval = cmdaddress(3) * 1000 * 60
                        UpdateTimer1.Start()
                    End If
                    Label1.Visible = False
                    ' This right-aligns the window: width 400 on a 1920-pixel screen places it at
                    ' x = 1520.
                    Dim x_pos As Integer = width - cmdaddress(2)
                    Me.Location = New System.Drawing.Point(x_pos, 0)
                    Me.Size = New System.Drawing.Size(cmdaddress(2), height - 40)
                    WebBrowser1.Location = New System.Drawing.Point(0, 0)
                    WebBrowser1.Size = New System.Drawing.Size(cmdaddress(2), height)
                    WebBrowser1.Navigate(cmdaddress(1))
                    WebBrowser2.Visible = False
                Catch ex As Exception
                    MsgBox("Single" & ex.Message)
                End Try
            ElseIf dual = True Then
                Try
                    If cmdaddress(4) = 0 Then
                        UpdateTimer1.Stop()
                    Else
                        UpdateTimer1.Interval = cmdaddress(4) * 1000 * 60
                        UpdateTimer1.Start()
                    End If

                    Dim x_pos As Integer = width - cmdaddress(3)
                    Me.Location = New System.Drawing.Point(x_pos, 0)
                    Me.Size = New System.Drawing.Size(cmdaddress(3), height)

                    WebBrowser1.Location = New System.Drawing.Point(0, 0)
                    ' The screen height is split in half. With a height of 1080, the top browser
                    ' is 538 tall, Label1 is a 4-pixel divider at y 540, and the bottom browser
                    ' starts at y 542.
                    WebBrowser1.Size = New System.Drawing.Size(cmdaddress(3), height / 2 - 2)
                    WebBrowser1.Navigate(cmdaddress(1))
                    Label1.Text = ""
                    Label1.Location = New System.Drawing.Point(0, height / 2)
                    Label1.Size = New System.Drawing.Size(cmdaddress(3), 4)
                    WebBrowser2.Location = New System.Drawing.Point(0, height / 2 + 2)
                    WebBrowser2.Size = New System.Drawing.Size(cmdaddress(3), height / 2 + 2)

                    WebBrowser2.Navigate(cmdaddress(2))


                Catch ex As Exception
                    MsgBox("dual" & ex.Message)
                End Try
            End If

            Exit Sub
        Catch ex As Exception
            MsgBox("Form1_Load2" & ex.Message)
        Finally
        End Try
    End Sub
    Private Sub DesktopForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only an Application.Exit call lets the form close. The tray icon is hidden and disposed
        ' so it does not linger after the process ends.
        If e.CloseReason = CloseReason.ApplicationExitCall Then
            NotifyIcon1.Visible = False
            NotifyIcon1.Dispose()
        ElseIf e.CloseReason = CloseReason.UserClosing Then
            ' Cancelling a user close keeps the docked window alive.
            e.Cancel = True
        End If
    End Sub
    Private Sub UpdateTimer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateTimer1.Tick
        WebBrowser1.Refresh()
        ' The second browser is refreshed only in dual mode, because it is hidden in single mode.
        If dual = True Then
            WebBrowser2.Refresh()
        End If
    End Sub
    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ContextMenuStrip1.Show()
        Else
            ' Setting TopMost on and then off brings the window to the front without keeping it
            ' above other windows.
            Me.TopMost = True
            Me.TopMost = False
        End If
    End Sub
    Private Sub _Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Exit.Click
        Try
            Application.Exit()
            Exit Sub
        Catch ex As Exception
            MsgBox("_Exit_Click" & ex.Message)
        Finally
        End Try
    End Sub
End Class
