' Stand-in for Logger32, the logging program that CheckCall works beside, which can't be had here.
' It plays Logger32's side of the messages as CheckCall uses them, through stubs/user32, and no
' more: a window titled "Logger32" with one text box; a registration (code 1) with "Logger32 1" to
' "Logger32 5" is answered with code 0, refused (lParam 0) for the first N when started with
' --refuse=N, else accepted; code 2 names the window where it places text; code 3 is answered with
' code 3 and the text box's handle. It prints each message it gets or sends, and each text that
' arrives in its text box. Commands on standard input, one a line:
'   call K1ABC   places <CALL:5>K1ABC in CheckCall's text window, then sends code 109
'   eor          places <EOR>
'   radio 2      sends code 99 with radio 2
'   105          sends code 105
Module Logger32
    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As IntPtr, ByVal wmsg As IntPtr,
        ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As IntPtr,
        ByVal wParam As IntPtr, ByVal lParam As String) As IntPtr

    Declare Function RegisterWindowMessage Lib "user32" Alias "RegisterWindowMessageA" (ByVal lpString As String) As IntPtr

    Sub Main(args As String())
        Dim refusals As Integer = 0
        For Each arg In args
            If arg.StartsWith("--refuse=") Then refusals = CInt(arg.Substring(9))
        Next
        Application.Run(New Logger32Window(refusals))
    End Sub
End Module

Class Logger32Window
    Inherits Form

    Private ReadOnly TextBox As New TextBox With {.Multiline = True, .Dock = DockStyle.Fill}
    ' Text arrives one character at a time; it is printed once none has come for a while.
    Private WithEvents Arrived As New Timer With {.Interval = 300}
    Private ReadOnly Names As New Dictionary(Of IntPtr, String)
    Private refusals As Integer
    Private checkCall, textWindow, message As IntPtr

    Sub New(refusals As Integer)
        Me.refusals = refusals
        Text = "Logger32"
        Controls.Add(TextBox)
        For i = 1 To 5
            Names(RegisterWindowMessage("Logger32 " & i)) = "Logger32 " & i
        Next
        AddHandler TextBox.TextChanged, Sub()
                                            Arrived.Stop()
                                            Arrived.Start()
                                        End Sub
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        Console.WriteLine("text box " & TextBox.Handle.ToString())
        Dim reader As New Threading.Thread(AddressOf ReadCommands)
        reader.IsBackground = True
        reader.Start()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        Dim name As String = Nothing
        If Names.TryGetValue(CType(m.Msg, IntPtr), name) Then
            Console.WriteLine("got {0}: code {1}, lParam {2}", name, m.WParam, m.LParam)
            Select Case CInt(m.WParam)
                Case 1
                    checkCall = m.LParam
                    message = CType(m.Msg, IntPtr)
                    If refusals > 0 Then
                        refusals -= 1
                        Post(0, IntPtr.Zero)
                    Else
                        Post(0, Handle)
                    End If
                Case 2
                    textWindow = m.LParam
                Case 3
                    Post(3, TextBox.Handle)
            End Select
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub Post(code As Integer, lParam As IntPtr)
        Console.WriteLine("sent {0}: code {1}, lParam {2}", Names(message), code, lParam)
        PostMessage(checkCall, message, code, lParam)
    End Sub

    Private Sub Place(text As String)
        Console.WriteLine("placed " & text)
        SendMessage(textWindow, 12, 0, text)
    End Sub

    Private Sub Arrived_Tick(sender As Object, e As EventArgs) Handles Arrived.Tick
        Arrived.Stop()
        Console.WriteLine("text " & TextBox.Text)
    End Sub

    Private Sub ReadCommands()
        Dim line = Console.ReadLine()
        Do While line IsNot Nothing
            Dim command = line.Trim()
            Invoke(Sub() Run(command))
            line = Console.ReadLine()
        Loop
        Invoke(Sub() Close())
    End Sub

    Private Sub Run(command As String)
        Dim words = command.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        If words.Length = 0 Then Return
        Select Case words(0)
            Case "call"
                If words.Length < 2 Then Return
                Place("<CALL:" & words(1).Length & ">" & words(1))
                Post(109, IntPtr.Zero)
            Case "eor"
                Place("<EOR>")
            Case "radio"
                If words.Length < 2 Then Return
                Post(99, CType(Val(words(1)), IntPtr))
            Case "105"
                Post(105, IntPtr.Zero)
            Case Else
                Console.WriteLine("commands: call CALL, eor, radio N, 105")
        End Select
    End Sub
End Class
