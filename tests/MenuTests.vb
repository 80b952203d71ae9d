Imports CheckCall
Imports System.Drawing
Imports System.IO

Public Class MenuTests
    ' Right-clicks Label8 (clicked first, so that the window is active and keeps the menu open) and
    ' clicks item in the menu that opens.
    Private Shared Sub Choose(form As frmMain, item As ToolStripItem)
        ' One xdotool run, each step followed by 0.2 s: point (20, 5) of Label8, a left click,
        ' then a right click.
        Xdotool(form.Label8, "move 20 5", "click 1", "click 3")
        ' Item bounds are in the menu's coordinates and are read once it shows; the move below
        ' goes 20 in and to the item's middle, so an item at Y 26, height 22, is clicked at Y 37.
        WaitFor(Function() OnUi(form, Function() form.ContextMenuStrip1.Visible))
        Dim bounds = OnUi(form, Function() item.Bounds)
        Xdotool(form.ContextMenuStrip1, "move " & bounds.X + 20 & " " & bounds.Y + bounds.Height \ 2, "click 1")
    End Sub

    ' The dialog that the program has open.
    Private Shared Function Dialog(form As frmMain) As Form
        Dim found As Form = Nothing
        WaitFor(Function()
                    ' A dialog opened with ShowDialog is Modal; requiring Visible passes over ones
                    ' already closing. OpenForms is read on the program's thread.
                    found = OnUi(form, Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible))
                    Return found IsNot Nothing
                End Function)
        Return found
    End Function

    ' Clicks the dialog's button and waits until the dialog has closed.
    Private Shared Sub ClickButton(form As frmMain, dialog As Form, text As String)
        ' Only a visible button with exactly this text is taken; First throws if there is none,
        ' failing the test.
        Dim button = OnUi(dialog, Function() dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = text AndAlso b.Visible))
        Xdotool(button, "move 10 10", "click 1")
        ' Waiting until the dialog is hidden lets the next step see its result.
        WaitFor(Function() Not OnUi(form, Function() dialog.Visible))
    End Sub

    ' Answers an open or save dialog with a file name.
    Private Shared Sub AnswerFileDialog(form As frmMain, fileName As String, button As String)
        Dim fileDialog = Dialog(form)
        ' The exact type check leaves out ComboBox subclasses; of those left, the topmost is taken
        ' as the file name box.
        Dim box = OnUi(fileDialog, Function() fileDialog.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First())
        Act(fileDialog, Sub() box.Text = fileName)
        ClickButton(form, fileDialog, button)
    End Sub

    ' Answers the font dialog with a size.
    Private Shared Sub AnswerFontSize(form As frmMain, size As String)
        Dim fontDialog = Dialog(form)
        ' The rightmost TextBox is taken as the size box; ctrl+a selects its text so typing
        ' replaces it, and Tab leaves the box so the size is taken in.
        Dim box = OnUi(fontDialog, Function() fontDialog.Controls.OfType(Of TextBox)().OrderBy(Function(b) b.Left).Last())
        Xdotool(box, "move 5 5", "click 1", "key ctrl+a", "type " & size, "key Tab")
        ClickButton(form, fontDialog, "OK")
    End Sub

    ' Answers a colour dialog with one of its base colours, counted from the top left.
    Private Shared Sub AnswerColour(form As frmMain, column As Integer, row As Integer)
        Dim colourDialog = Dialog(form)
        Dim baseColours = OnUi(colourDialog, Function() colourDialog.Controls.Cast(Of Control)().First(Function(c) c.GetType().Name = "BaseColorControl"))
        ' Cells are taken as 25 by 23 pixels, the first centred at (12, 26): column 2, row 0 is
        ' clicked at (62, 26); column 0, row 1 at (12, 49).
        Xdotool(baseColours, "move " & column * 25 + 12 & " " & row * 23 + 26, "click 1")
        ClickButton(form, colourDialog, "OK")
    End Sub

    <Fact>
    Sub OpenTextFileIsKeptForTheNextStart()
        Dim list = Path.Combine(Path.GetTempPath(), "CheckCallOpened.txt")
        ' A one-line list in the temporary folder; Label4 should show its file name once opened.
        File.WriteAllText(list, "K1ABC,John" & vbNewLine)
        Dim form = Program.Start()
        Try
            Choose(form, form.ToolStripMenuItem2)
            AnswerFileDialog(form, list, "Open")
            Assert.Equal("CheckCallOpened.txt", OnUi(form, Function() form.Label4.Text))
            Assert.Equal(list, Module1.FileName)
            ' Restart closes, reloads the saved settings and starts without resetting them, so the
            ' file name must come from what was saved.
            form = Program.Restart(form)
            Assert.Equal("CheckCallOpened.txt", OnUi(form, Function() form.TextBox4.Text))
            Assert.Equal(list, Module1.FileName)
            ' A cancelled dialog keeps the file.
            Choose(form, form.ToolStripMenuItem2)
            ClickButton(form, Dialog(form), "Cancel")
            Assert.Equal("CheckCallOpened.txt", OnUi(form, Function() form.Label4.Text))
            Assert.Equal(list, Module1.FileName)
        Finally
            Program.Close(form)
        End Try
    End Sub

    <Fact>
    Sub FontAndColoursAreAppliedAndKept()
        Dim form = Program.Start()
        Try
            Choose(form, form.ToolStripMenuItem4)
            AnswerFontSize(form, "14")
            Choose(form, form.ToolStripMenuItem5)
            AnswerColour(form, 0, 1)
            Choose(form, form.ToolStripMenuItem6)
            AnswerColour(form, 2, 0)
            ' The colours are read back from the dialogs, not fixed here; they only need to differ
            ' from the black and white checked next.
            Dim fore = OnUi(form, Function() form.ColorDialog1.Color)
            Dim back = OnUi(form, Function() form.ColorDialog2.Color)
            Assert.NotEqual(Color.Black.ToArgb(), fore.ToArgb())
            Assert.NotEqual(Color.White.ToArgb(), back.ToArgb())
            ' The second round runs after a restart, so font and colours must also come back from
            ' the saved settings.
            For i = 1 To 2
                Assert.Equal(14, OnUi(form, Function() form.Label4.Font.SizeInPoints))
                Assert.Equal(14, OnUi(form, Function() form.TextBox4.Font.SizeInPoints))
                Assert.Equal(fore.ToArgb(), OnUi(form, Function() form.Label4.ForeColor.ToArgb()))
                Assert.Equal(fore.ToArgb(), OnUi(form, Function() form.TextBox4.ForeColor.ToArgb()))
                Assert.Equal(back.ToArgb(), OnUi(form, Function() form.TextBox4.BackColor.ToArgb()))
                Assert.Equal(back.ToArgb(), OnUi(form, Function() form.BackColor.ToArgb()))
                If i = 1 Then form = Program.Restart(form)
            Next
        Finally
            Program.Close(form)
        End Try
    End Sub

    <Fact>
    Sub AlwaysOnTopAndOpenMinimizedAreKept()
        Dim form = Program.Start()
        Try
            Choose(form, form.ToolStripMenuItem9)
            ' Polled because the click is handled on the program's thread after xdotool returns.
            WaitFor(Function() Not CheckCall.My.MySettings.Default.AlwaysOntop)
            Assert.False(OnUi(form, Function() form.TopMost))
            Choose(form, form.ToolStripMenuItem10)
            WaitFor(Function() CheckCall.My.MySettings.Default.OpenMinimized)
            form = Program.Restart(form)
            Assert.False(OnUi(form, Function() form.TopMost))
            Assert.Equal(FormWindowState.Normal, OnUi(form, Function() form.WindowState))
            ' After the restart the window shows Normal first and must turn minimized within five
            ' seconds.
            WaitFor(Function() OnUi(form, Function() form.WindowState) = FormWindowState.Minimized, 5000)
        Finally
            Program.Close(form)
        End Try
    End Sub

    <Fact>
    Sub ExitClosesTheProgramAndSavesTheSettings()
        Dim form = Program.Start()
        Try
            Choose(form, form.ToolStripMenuItem1)
            ' The check mark is awaited before Exit so the change is in place when shutdown saves
            ' the settings.
            WaitFor(Function() OnUi(form, Function() form.ToolStripMenuItem1.Checked))
            Choose(form, form.ExitToolStripMenuItem1)
            WaitFor(Function() Not Program.Running())
            ' Reload drops the values in memory and reads the saved ones, so EnableTransfer is
            ' checked as written at shutdown.
            CheckCall.My.MySettings.Default.Reload()
            Assert.True(CheckCall.My.MySettings.Default.EnableTransfer)
        Finally
            Program.Close(form)
        End Try
    End Sub

    <Fact>
    Sub Label8DragsTheWindowAndResizingKeepsTheWidths()
        Dim form = Program.Start()
        Try
            Dim before = OnUi(form, Function() form.Location)
            ' The button goes down at (10, 5) of Label8 and up at (60, 35), 50 right and 30 down,
            ' so the window must move by the same.
            Xdotool(form.Label8, "move 10 5", "mousedown 1", "move 60 35", "mouseup 1")
            WaitFor(Function() OnUi(form, Function() form.Location) = New Point(before.X + 50, before.Y + 30))
            ' Label8 and TextBox4 must follow the new width.
            Act(form, Sub() form.Width = 300)
            WaitFor(Function() OnUi(form, Function() form.Label8.Width) = 300)
            Assert.Equal(300, OnUi(form, Function() form.TextBox4.Width))
        Finally
            Program.Close(form)
        End Try
    End Sub

    <Fact>
    Sub DownloadedListAnswersALookup()
        ' Port 0 lets the system pick a free port; the listener stops at once so the eqsl program
        ' can bind it.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Using eqsl = StartStandIn("eqsl.exe", CStr(port)), logger32 As New Logger32StandIn()
            Dim form As frmMain = Nothing
            Try
                ' The "serving" line shows the listener is up before CheckCall downloads.
                Assert.StartsWith("serving", eqsl.StandardOutput.ReadLine())
                ' CheckCall runs in this process, so this variable sends its request for the list
                ' to the eqsl program.
                Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
                ' A folder named by the port keeps this saved list apart from other runs.
                Dim saved = Path.Combine(Path.GetTempPath(), "CheckCall" & port, "AGMemberListDated.txt")
                Directory.CreateDirectory(Path.GetDirectoryName(saved))
                form = Program.Connect(logger32)
                ' The list is saved to the file answered in the save dialog, then that same file
                ' is opened for lookups.
                Choose(form, form.ToolStripMenuItem3)
                AnswerFileDialog(form, saved, "Save")
                Choose(form, form.ToolStripMenuItem2)
                AnswerFileDialog(form, saved, "Open")
                logger32.Send("call VE3XYZ")
                WaitFor(Function() OnUi(form, Function() form.Label8.Text) = "VE3XYZ")
                ' The date is what the served list holds for VE3XYZ, shown with a line ending.
                Assert.Equal("2022-02-14" & vbNewLine, OnUi(form, Function() form.TextBox4.Text))
            Finally
                Program.Close(form)
                eqsl.Kill()
            End Try
        End Using
    End Sub
End Class
