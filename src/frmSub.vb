''' <summary>
''' A small window that can be dragged by Label2 and that forwards text picked in TextBox1 to
''' another window. Right-clicking the text box stores its trimmed selection in sndText. A context
''' menu item then prefixes that text with a field tag holding its length, and SendToLogger32 sends
''' the result to the handle in Logger32TextBoxhWnd. The right-click has to come before the menu
''' choice, because each menu handler reads sndText as the press left it.
''' </summary>
Public Class frmSub
    ''' <summary>
    ''' Holds the grab offset inside Label2: it is set on the left press and read on each move.
    ''' </summary>
    Dim mousePoint As Point

    Private Sub Label2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            mousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Label2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' The form moves by the pointer's distance from the grab point, so the grabbed spot
            ' stays under the cursor.
            Me.Left = Me.Left + (e.X - mousePoint.X)
            Me.Top = Me.Top + (e.Y - mousePoint.Y)
        End If
    End Sub

    Private Sub TextBox1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseDown
        ' Implements the right-click operation and assigns the right-clicked text to a string variable.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            sndText = TextBox1.SelectedText()
            ' Trimming comes before the tag is built, so the length in the tag counts only the
            ' kept characters.
            sndText = sndText.TrimEnd()
        End If
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Me.Hide()
    End Sub

    Private Sub TransferToNAMEFieldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferToNAMEFieldToolStripMenuItem.Click
        ' Str puts a leading space before a non-negative number, so the selection "ABC" becomes
        ' "<NAME: 3>ABC".
        sndText = "<NAME:" & Str(Len(sndText)) & ">" & sndText
        SendToLogger32()
    End Sub

    Private Sub TransferToCOMMENTFieldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferToCOMMENTFieldToolStripMenuItem.Click
        sndText = "<COMMENT:" & Str(Len(sndText)) & ">" & sndText
        SendToLogger32()
    End Sub

    Private Sub TransferToNOTESFieldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferToNOTESFieldToolStripMenuItem.Click
        sndText = "<NOTES:" & Str(Len(sndText)) & ">" & sndText
        SendToLogger32()
    End Sub

    Private Sub TransferToTENTENFieldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferToTENTENFieldToolStripMenuItem.Click
        sndText = "<TEN_TEN:" & Str(Len(sndText)) & ">" & sndText
        SendToLogger32()
    End Sub

    Private Sub SendToLogger32()
        ' Nothing is sent unless text follows the tag and a target window handle has been found.
        If Len(Mid(sndText, InStr(sndText, ">") + 1)) > 0 And Logger32TextBoxhWnd <> 0 Then
            SendMessage(Logger32TextBoxhWnd, 12, 0&, sndText)
        End If
        ' The caret moves to the end of the text whether or not anything was sent.
        TextBox1.SelectionStart = Len(TextBox1.Text)
    End Sub

    Private Sub frmSub_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono gives a TextBox its own edit menu, which is shown instead of ContextMenuStrip1.
        TextBox1.ContextMenu = Nothing
    End Sub
End Class
