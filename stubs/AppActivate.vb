' Stand-in for Microsoft.VisualBasic's AppActivate(Title), compiled into CheckCall only where it
' runs on Mono, whose own looks only at the forms of its own process: it activates the window of
' that title through stubs/user32, and throws ArgumentException when there is none.
Module AppActivateStandIn
    Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As IntPtr) As Boolean

    Sub AppActivate(Title As String)
        Dim hWnd As IntPtr = FindWindow(vbNullString, Title)
        If hWnd = 0 Then Throw New ArgumentException("Process '" & Title & "' was not found.")
        SetForegroundWindow(hWnd)
    End Sub
End Module
