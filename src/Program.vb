''' <summary>
''' Runs a DesktopForm as the application's main window until it closes.
''' </summary>
Module Program
    Public Sub Main()
        Application.Run(New DesktopForm())
    End Sub
End Module
