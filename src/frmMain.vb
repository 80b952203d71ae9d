' Runs a small window that registers with the host logging program through registered window
' messages, receives callsigns the host writes into RichTextBox1, and looks each one up in a
' user-chosen text file. Timer_Tick finds the host window and posts a registration under "Logger32
' 1", moving up to "Logger32 5" each time WndProc reports a rejection. Once accepted, WndProc
' stores the host's text box handle, and command 109 runs Check_2 against the strCall that
' RichTextBox1_TextChanged last parsed. Matches appear in Label4, TextBox4 and frmSub, highlighted
' text can be sent back as a USER field, and display choices persist in My.Settings.
Imports System.IO
Imports System.Runtime
Imports System.Net


Public Class frmMain
    ''' <summary>
    ''' Holds the matching lines Check_2 collects, one per line; it is cleared at the start of each
    ''' search.
    ''' </summary>
    Private tempString As String
    ''' <summary>
    ''' Cursor offset inside Label8 when the left button went down; Label8_MouseMove measures the
    ''' drag from this point.
    ''' </summary>
    Private mousePoint As Point

    ''' <summary>
    ''' Only messages whose ID equals the registered L32Msg are examined: WParam picks the command
    ''' and LParam carries its argument, and every other message goes straight to the base handler.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        'Handles WndProc messages
        If CType(m.Msg, IntPtr) = L32Msg Then 'Check for Logger Messages
            Select Case m.WParam
                Case 0 'Check for a new connection

                    ' An LParam of zero means the registration was refused. The timer is rearmed
                    ' at rejectRetry, and because that interval differs from isLogger32There, the
                    ' next Timer_Tick retries under the next message name.
                    If m.LParam = 0 Then
                        Connected = False
                        Label8.Text = "Not connected to Logger32"
                        Me.Timer.Interval = rejectRetry
                        Timer.Enabled = True
                    Else
                        Connected = True
                        Label8.BackColor = Color.LightGreen
                        Label8.Text = "CheckCall"
                        ' The host receives RichTextBox1's handle so it can write call data there,
                        ' which RichTextBox1_TextChanged then parses.
                        PostMessage(L32hWnd, L32Msg, 2, (RichTextBox1.Handle))        'Register with Logger32 
                        PostMessage(L32hWnd, L32Msg, 3, 0)        'Ask for Logger32 TextBox handle
                    End If
                Case 1 'Closeing down

                Case 3 'This is the Logger32 TextBox handle
                    ' Command1_Click and TextBox4_Click write text to this handle; it stays zero
                    ' until this reply arrives.
                    Logger32TextBoxhWnd = m.LParam
                Case 99
                    RadioInUse = "Using Radio " & CInt(m.LParam)

                Case 100 'New Call 

                Case 101

                Case 105
                    Label3.Text = "Received message 105"

                Case 109
                    ' Check_2 opens FileName with no check of its own, so the lookup only runs
                    ' when the file exists; otherwise the message is shown and the handler returns
                    ' at once.
                    If File.Exists(FileName) Then

                    Else
                        TextBox4.Text = "File not found"
                        Exit Sub
                    End If

                    ' Searches for the strCall most recently parsed from RichTextBox1.
                    Check_2()
                Case Else
            End Select
        End If
        MyBase.WndProc(m) 'Pass these back to Windows  to handle

    End Sub

    Private Sub Command1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command1.Click
        'Send some text back to Logger32

        sTemp = sndText.Text
        ' Empty text is never sent, and a zero handle means the host's text box handle has not
        ' arrived yet.
        If Len(sTemp) > 0 And Logger32TextBoxhWnd <> 0 Then
            SendMessage(Logger32TextBoxhWnd, 12, 0, sTemp) ' Some text back
        End If
        ' Returns focus to the host by its window title; the other command buttons end the same
        ' way.
        AppActivate("Logger32")

    End Sub

    Private Sub Command2_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command2.Click
        'Turn both CheckCall indicators ON
        PostMessage(L32hWnd, L32Msg, 25, 1)
        PostMessage(L32hWnd, L32Msg, 26, 1)

        AppActivate("Logger32")
    End Sub

    Private Sub Command3_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command3.Click
        'Assume radio control
        PostMessage(L32hWnd, L32Msg, 12, 0)
        AppActivate("Logger32")
    End Sub

    Private Sub Command4_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command4.Click
        'Release radio control
        PostMessage(L32hWnd, L32Msg, 11, 0)
        AppActivate("Logger32")
    End Sub

    Private Sub Command5_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command5.Click
        'Turn both CheckCall indicators OFF
        PostMessage(L32hWnd, L32Msg, 25, 0)
        PostMessage(L32hWnd, L32Msg, 26, 0)
        AppActivate("Logger32")
    End Sub

    Private Sub frmMain_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        ' This is overridden at 128 by the saved AlwaysOntop choice.
        Me.TopMost = True
        'Setup the form and look for L32
        strTitle = "CheckCall ver7"
        GhW = Me.Handle       'Our handle
        Timer.Enabled = False 'Don't start yet
        ' The two intervals must differ, because Timer_Tick tells a host search from a
        ' registration retry only by comparing Timer.Interval with isLogger32There.
        rejectRetry = 200 'mSec to wait between retries after failure
        isLogger32There = 5000 'ms time to wait after asking Windows if Logger32 is running

        connectToLogger32()
        FileName = TextBox1.Text
        FileTitle = TextBox2.Text
        ' An empty title means no lookup file has been chosen yet.
        If FileTitle = "" Then
            Label4.Text = "Select text file first"
        Else
            Label4.Text = FileTitle
        End If
        TextBox4.Text = Label4.Text
        TextBox4.TextAlign = HorizontalAlignment.Center
        Label4.Font = My.Settings.myFont
        TextBox4.Font = My.Settings.myFont
        Label4.ForeColor = My.Settings.myForeColor
        TextBox4.ForeColor = My.Settings.myForeColor
        Label4.BackColor = My.Settings.myBackColor
        TextBox4.BackColor = My.Settings.myBackColor
        Me.BackColor = Label4.BackColor
        ToolStripMenuItem1.Checked = My.Settings.EnableTransfer
        User1ToolStripMenuItem.Checked = My.Settings.User_1
        User2ToolStripMenuItem.Checked = My.Settings.User_2
        User3ToolStripMenuItem.Checked = My.Settings.User_3
        ToolStripMenuItem9.Checked = My.Settings.AlwaysOntop
        If ToolStripMenuItem9.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        ToolStripMenuItem10.Checked = My.Settings.OpenMinimized
        ' Timer1 applies the OpenMinimized choice on its first tick, after Load has finished.
        Timer1.Enabled = True
        sizeAdjust()

    End Sub

    ''' <summary>
    ''' Font, colours, transfer and USER choices are saved here. AlwaysOntop and OpenMinimized are
    ''' saved as soon as their menu items are clicked.
    ''' </summary>
    Private Sub frmMain_FormClosed(eventSender As Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'Goodbye (either before any messaging or after).  Also send a goodbye message
        If Connected = True Then
            ' SendMessage waits until the host has handled the goodbye, unlike the PostMessage
            ' calls used elsewhere.
            SendMessage(L32hWnd, L32Msg, 4, 0) 'This is a goodbye message.
        End If
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        My.Settings.myFont = Label4.Font
        My.Settings.myForeColor = Label4.ForeColor
        My.Settings.myBackColor = Label4.BackColor
        My.Settings.EnableTransfer = ToolStripMenuItem1.Checked
        My.Settings.User_1 = User1ToolStripMenuItem.Checked
        My.Settings.User_2 = User2ToolStripMenuItem.Checked
        My.Settings.User_3 = User3ToolStripMenuItem.Checked
    End Sub

    Private Sub Timer_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles Timer.Tick
        'Do this on the Timer if we arrive here then the timer has ticked
        'Connection to Logger32
        If Timer.Interval = isLogger32There Then
            'We have just checked for Logger32
            L32hWnd = FindWindow(vbNullString, "Logger32")
            ' Returning here leaves the timer running, so the search is repeated on the next tick.
            If (L32hWnd = 0) Then   'Not found so nothing to do
                Return
            End If

            Label6.Text = "Found Logger32 "
            Timer.Enabled = False 'Timer no longer needed for now.

            'Register a message and send it to L32 ..try 1 
            L32Msg = RegisterWindowMessage("Logger32 1")  'Get the registered form of this message

            tBuffer = "Logger32 1"
            ' The accept or reject reply comes back to WndProc as command 0.
            PostMessage(L32hWnd, L32Msg, 1, GhW)        'Register with Logger32 
            Return
        End If

        ' RegisterWindowMessage returns the same ID for the same string, so comparing L32Msg with
        ' each name's ID shows which attempt just failed. For example, a rejection under "Logger32
        ' 2" leads to a new post under "Logger32 3".
        If L32Msg = RegisterWindowMessage("Logger32 1") Then
            'Try another message ..try 2
            tBuffer = "Logger32 2"
            L32Msg = RegisterWindowMessage("Logger32 2")  'Get the registered form of this message

            PostMessage(L32hWnd, L32Msg, 1, GhW)        'Register with Logger32 
            Label2.Text = "Attempting with Logger32 2"
        ElseIf L32Msg = RegisterWindowMessage("Logger32 2") Then
            'Try another message ..try 3
            tBuffer = "Logger32 3"
            L32Msg = RegisterWindowMessage("Logger32 3")  'Get the registered form of this message

            PostMessage(L32hWnd, L32Msg, 1, GhW)        'Register with Logger32 
            Label2.Text = "Attempting with Logger32 3"
        ElseIf L32Msg = RegisterWindowMessage("Logger32 3") Then
            'Try another message ..try 4
            tBuffer = "Logger32 4"
            L32Msg = RegisterWindowMessage("Logger32 4")  'Get the registered form of this message

            PostMessage(L32hWnd, L32Msg, 1, GhW)        'Register with Logger32 
            Label2.Text = "Attempting with Logger32 4"
        ElseIf L32Msg = RegisterWindowMessage("Logger32 4") Then
            'Try another message ..try 5
            tBuffer = "Logger32 5"
            L32Msg = RegisterWindowMessage("Logger32 5")  'Get the registered form of this message

            PostMessage(L32hWnd, L32Msg, 1, GhW)        'Register with Logger32 
            Label2.Text = "Attempting with Logger32 5"
        ElseIf L32Msg = RegisterWindowMessage("Logger32 5") Then
            'All five messages were rejected
            Timer.Enabled = False
            MsgBox("Unable to connect to Logger32.  I tried 5 different registered messages and all were rejected", , "Too busy")
            Label6.Text = "Connection failed.  Too busy"
            Label2.Text = "Failed to connect"
        End If
        ' Each attempt now waits for the host's reply, and WndProc rearms the timer only on a
        ' rejection.
        Timer.Enabled = False  'Stop Timer 

    End Sub

    Private Sub Check_1()

    End Sub


    Private Sub Check_2()
        'Search file for call and show every entry found for it
        WindowState = FormWindowState.Normal
        Me.TopMost = True
        Dim NotFoundEntry As String = ""

        Dim EntryFound As Boolean = False
        tempString = ""
        tempLine = ""
        Label8.Text = strCall

        ' Encoding.Default reads the file in the system's ANSI code page.
        Using MyReader As New System.IO.StreamReader(FileName, System.Text.Encoding.Default)
            Do While MyReader.Peek() > -1
                strLine = MyReader.ReadLine()

                ' "=" and spaces become field separators, so "K1ABC=A B" splits into K1ABC, A and
                ' B, and the rest is rejoined as "A B". Empty fields from adjacent separators
                ' still add a space, and TrimEnd removes only the trailing ones.
                strLine = Replace(strLine, "=", ",")
                strLine = Replace(strLine, " ", ",")
                strSplitArray = Split(strLine, ",")
                ' The whole first field must equal strCall, and every matching line in the file is
                ' collected, not just the first.
                If strSplitArray(0) = strCall Then  'Check first element or current call line

                    EntryFound = True
                    For i = 1 To strSplitArray.Length - 1
                        tempLine = tempLine & strSplitArray(i) & " "
                    Next i
                    tempLine = tempLine.TrimEnd
                    tempString = tempString & tempLine & vbNewLine
                    tempLine = ""

                End If
            Loop
            If EntryFound Then
                Label4.Text = tempString
                TextBox4.Text = Label4.Text
                TextBox4.TextAlign = HorizontalAlignment.Left
                ' frmSub shows the same result text in a separate window.
                frmSub.TextBox1.Text = tempString
                frmSub.Show()

                sizeAdjust()
            Else
                Label4.Text = "not found"
                TextBox4.Text = "not found"
                TextBox4.TextAlign = HorizontalAlignment.Center
                sizeAdjust()
            End If

            MyReader.Close()

        End Using

        AppActivate("Logger32")  'Make it the active Window so Logger32 can see us

    End Sub

    ''' <summary>
    ''' Fits the form to Label4's text. For example, a 300-pixel label gives a 310-pixel text box
    ''' and form, while a 500-pixel label is capped at 450. The height is Label8 plus TextBox4.
    ''' </summary>
    Sub sizeAdjust()
        TextBox4.Width = Label4.Width + 10
        TextBox4.Height = Label4.Height + 5
        Me.Width = TextBox4.Width
        If Me.Width > 450 Then Me.Width = 450
        Me.Height = Label8.Height + TextBox4.Height
        Label8.Width = Me.Width
        Label4.Width = Me.Width
        TextBox4.Width = Me.Width

    End Sub


    Private Sub Label8_MouseDown(sender As Object, e As MouseEventArgs) Handles Label8.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Label8 acts as the drag handle for the window.
            mousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Label8_MouseMove(sender As Object, e As MouseEventArgs) Handles Label8.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Moves the form by how far the cursor has travelled from the press point, so the
            ' grabbed spot stays under the cursor.
            Me.Location = New Point(Me.Location.X + e.X - mousePoint.X, Me.Location.Y + e.Y - mousePoint.Y)
        End If
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        'End of record received, so reset the display
        If RichTextBox1.Text = "<EOR>" Then
            TextBox4.TextAlign = HorizontalAlignment.Center
            TextBox3.Text = ""
            Label8.Text = "CheckCall"
            frmSub.Hide()
            Label4.Text = FileTitle
            TextBox4.Text = Label4.Text
            TextBox4.Text = TextBox4.Text.Trim()
            TextBox4.Width = Label4.Width + 10
            TextBox4.Height = Label4.Height + 10
            sizeAdjust()
            If ToolStripMenuItem9.Checked = True Then
                'Keep CheckCall on screen
            Else
                Me.WindowState = FormWindowState.Minimized
            End If
            Exit Sub
        End If

        If RichTextBox1.Text <> "" Then
            ' Moves the caret to the end of the text the host wrote.
            RichTextBox1.SelectionStart = Len(RichTextBox1.Text)
            ' InStr is 1-based and returns 0 when the tag is absent; the digits start 6 characters
            ' after posCall.
            posCall = InStr(RichTextBox1.Text, "<CALL:")
            If posCall = 0 Then     'Not found so go away
                Exit Sub
            End If

            ' For "<CALL:5>K1ABC", posCall is 1, the character at 8 is ">", the length is 5, and
            ' the call is read from position 9 as "K1ABC".
            If Mid(RichTextBox1.Text, posCall + 7, 1) = ">" Then 'Check if single digit call
                'Call < 10 char (case 1)
                lenCall = Val(Mid(RichTextBox1.Text, posCall + 6, 1))
                strCall = Mid(RichTextBox1.Text, posCall + 8, lenCall)

            Else   'Multiple digit call  (case 2)
                ' For "<CALL:10>", the length digits are at 7 and 8 and the call starts at 10. If
                ' Val meets a non-digit it gives 0, which leaves strCall empty.
                lenCall = Val(Mid(RichTextBox1.Text, posCall + 6, 2))
                strCall = Mid(RichTextBox1.Text, posCall + 9, lenCall)

            End If
            'End of new call or renew entry for new call or operator
        End If


    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' Cancelling keeps the current file.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        FileName = OpenFileDialog1.FileName
        TextBox1.Text = FileName
        ' FileTitle holds only the file name; it is shown whenever no call result is on display.
        FileTitle = Path.GetFileName(FileName)
        TextBox2.Text = FileTitle
        Label4.Text = FileTitle
        TextBox4.Text = Label4.Text
        sizeAdjust()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' Preloading the current font means that cancelling the dialog simply reapplies the same
        ' font. The colour dialogs below are preloaded for the same reason.
        FontDialog1.Font = Label4.Font
        FontDialog1.ShowDialog()
        Label4.Font = FontDialog1.Font
        TextBox4.Font = FontDialog1.Font
        sizeAdjust()

    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ColorDialog1.Color = Label4.ForeColor
        ColorDialog1.ShowDialog()
        Label4.ForeColor = ColorDialog1.Color
        TextBox4.ForeColor = ColorDialog1.Color

    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        ColorDialog2.Color = Label4.BackColor
        ColorDialog2.ShowDialog()
        Label4.BackColor = ColorDialog2.Color
        TextBox4.BackColor = ColorDialog2.Color
        Me.BackColor = Label4.BackColor
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Dim mySaveFileDialog As New SaveFileDialog()
        mySaveFileDialog.FileName = "AGMemberListDated.txt"

        If mySaveFileDialog.ShowDialog = DialogResult.OK Then
            Dim myWebClient As New WebClient
            ' DownloadFile runs synchronously, so the form does not respond until the transfer
            ' ends.
            myWebClient.DownloadFile("http://www.eqsl.cc/qslcard/DownloadedFiles/AGMemberListDated.txt", mySaveFileDialog.FileName)
        End If
    End Sub

    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the three display controls as wide as the form.
        Label8.Width = Me.Width
        Label4.Width = Me.Width
        TextBox4.Width = Me.Width
    End Sub


    Private Sub TextBox4_Click(sender As Object, e As EventArgs) Handles TextBox4.Click
        'Collect the data that is hilighted
        If ToolStripMenuItem1.Checked = True And Len(TextBox4.SelectedText) <> 0 Then
            If User1ToolStripMenuItem.Checked = True Then
                ' Str puts a space before positive numbers, so a 5-character selection "ABCDE"
                ' gives "<USER_1: 5>ABCDE".
                sTemp = "<USER_1:" & Str(Len(TextBox4.SelectedText)) & ">" & TextBox4.SelectedText

            ElseIf User2ToolStripMenuItem.Checked = True Then
                sTemp = "<USER_2:" & Str(Len(TextBox4.SelectedText)) & ">" & TextBox4.SelectedText
            ElseIf User3ToolStripMenuItem.Checked = True Then
                sTemp = "<USER_3:" & Str(Len(TextBox4.SelectedText)) & ">" & TextBox4.SelectedText
            Else
                Exit Sub
            End If

            SendMessage(Logger32TextBoxhWnd, 12, 0, sTemp)
            ' Clearing the selection means a further click sends nothing until new text is
            ' highlighted.
            TextBox4.SelectionStart = 0
            TextBox4.SelectionLength = 0
        End If

    End Sub

    Private Sub User1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles User1ToolStripMenuItem.Click
        ' These three handlers keep at most one USER item checked. Unchecking the only checked
        ' item leaves none, which stops transfers.
        If User1ToolStripMenuItem.Checked = True Then
            User2ToolStripMenuItem.Checked = False
            User3ToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub User2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles User2ToolStripMenuItem.Click
        If User2ToolStripMenuItem.Checked = True Then
            User1ToolStripMenuItem.Checked = False
            User3ToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub User3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles User3ToolStripMenuItem.Click
        If User3ToolStripMenuItem.Checked = True Then
            User1ToolStripMenuItem.Checked = False
            User2ToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        If ToolStripMenuItem9.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        ' This choice is saved at once, not at close.
        My.Settings.AlwaysOntop = ToolStripMenuItem9.Checked
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        My.Settings.OpenMinimized = ToolStripMenuItem10.Checked
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes this a single tick after startup.
        Timer1.Enabled = False
        If ToolStripMenuItem10.Checked = True Then
            Me.WindowState = FormWindowState.Minimized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub
End Class
