''' <summary>
''' Connects to a window titled "Logger32" through user32 messaging and holds the shared state for
''' that link. connectToLogger32 looks the window up by title. If it is missing, it shows this on
''' two labels of frmMain and starts the form's timer with isLogger32There as the interval. If it is
''' found, it stops that timer, registers the message "Logger32 1" and posts it with wParam 1 and
''' GhW as lParam, so GhW must hold a handle first.
''' </summary>
Module Module1
  Public Declare Function PostMessage Lib "user32" ALias "PostMessageA" (ByVal hwnd As IntPtr, ByVal wmsg As IntPtr,
      ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

  Public Const GWL_WNDPROC As Int16 = -4

  Public GhW As IntPtr

  Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As IntPtr,
      ByVal wParam As IntPtr, ByVal lParam As String) As IntPtr

  Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpClassName As String,
    ByVal lpWindowName As String) As IntPtr

  Declare Function RegisterWindowMessage Lib "user32" Alias "RegisterWindowMessageA" (ByVal lpString As String) As IntPtr

   Public L32Msg As IntPtr

   Public L32hWnd As IntPtr

   Public tBuffer As String

   Public Connected As Boolean

   Public Sub connectToLogger32()
     ' Find Logger32
     L32hWnd = FindWindow(vbNullString, "Logger32")
     With frmMain
       If L32hWnd = 0 Then
         .Label6.Text = "Logger32 not found"
         .Label8.Text = "Logger32 not found"
         .Timer.Interval = isLogger32There
         .Timer.Enabled = True
         Exit Sub
       End If
       .Timer.Enabled = False
       .Label6.Text = "Found Logger32 !!!"
       tBuffer = "Logger32 1"
       ' The same string gives the same message number in every process, so both programs agree on
       ' it without a shared constant.
       L32Msg = RegisterWindowMessage("Logger32 1")
       ' PostMessage queues the message and returns without waiting for Logger32 to handle it.
       PostMessage(L32hWnd, L32Msg, 1, GhW)   ' Send msg to Logger32
     End With
   End Sub

  ''' <summary>
  ''' Timer interval in milliseconds used between lookups while Logger32 is absent.
  ''' </summary>
  Public isLogger32There As Int16

  Public rejectRetry As Int16

  Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" (ByVal lpPrevWndFunc As Integer,
      ByVal hwnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

  Public Logger32TextBoxhWnd As IntPtr

  Public RadioInUse As String

   Public FileName As String
   Public FileTitle As String

  Public strCall As String
  Public posCall, lenCall As Integer
  Public strSplitArray() As String
  Public strLine As String

  Public myFont, myForeColor, myBackColor As Object
  Public sndText As String
  Public sTemp As String
  Public tempLine As String
  Public strTitle As String

 End Module
