Imports CheckCall
Imports System.Drawing

Public Class ConnectionTests
    <Fact>
    Sub FindsLogger32StartedLaterWithin5Seconds()
        Dim form = Program.Start()
        Try
            ' CheckCall starts before any Logger32 runs, so its first search finds nothing and
            ' Label6 says so.
            Assert.Equal("Logger32 not found", OnUi(form, Function() form.Label6.Text))
            Using logger32 As New Logger32StandIn()
                Dim started = DateTime.Now
                ' Registration is code 1 on "Logger32 1" with frmMain's handle as lParam; the
                ' handle is read through OnUi, on the window's own thread, to build the exact line
                ' printed.
                logger32.WaitForLine("got Logger32 1: code 1, lParam " & OnUi(form, Function() form.Handle).ToString())
                ' started is taken only after the constructor has seen the "text box" line, so the
                ' window already exists; the range leaves one second over the five in the test's
                ' name.
                Assert.InRange((DateTime.Now - started).TotalSeconds, 0, 6)
                Assert.Equal("Found Logger32 ", OnUi(form, Function() form.Label6.Text))
            End Using
        Finally
            Program.Close(form)
        End Try
    End Sub

    <Fact>
    Sub AcceptedRegistrationConnectsAndSwapsHandles()
        Using logger32 As New Logger32StandIn()
            Dim form = Program.Start()
            Try
                ' WaitForLine passes over earlier lines, so these waits also hold the order:
                ' registration, then code 2 with RichTextBox1 as the window for placed text, then
                ' code 3.
                logger32.WaitForLine("got Logger32 1: code 1, lParam " & OnUi(form, Function() form.Handle).ToString())
                logger32.WaitForLine("got Logger32 1: code 2, lParam " & OnUi(form, Function() form.RichTextBox1.Handle).ToString())
                logger32.WaitForLine("got Logger32 1: code 3")
                ' The answer to code 3 is posted and handled later on CheckCall's thread, hence
                ' the polling.
                WaitFor(Function() Module1.Logger32TextBoxhWnd = logger32.TextBoxHandle)
                Assert.True(Module1.Connected)
                Assert.Equal("Found Logger32 !!!", OnUi(form, Function() form.Label6.Text))
                Assert.Equal("CheckCall", OnUi(form, Function() form.Label8.Text))
                Assert.Equal(Color.LightGreen, OnUi(form, Function() form.Label8.BackColor))
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub FiveRefusalsEndInTooBusy()
        ' --refuse=5 answers each of the first five registrations with lParam 0, one for each name
        ' "Logger32 1" to "Logger32 5".
        Using logger32 As New Logger32StandIn("--refuse=5")
            Dim form = Program.Start()
            Try
                ' Seeing names 2 to 5 in turn shows that each refusal moves CheckCall on to the
                ' next name.
                For i = 2 To 5
                    logger32.WaitForLine("got Logger32 " & i & ": code 1")
                Next
                Dim box As Form = Nothing
                WaitFor(Function()
                            box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "Too busy")
                            Return box IsNot Nothing
                        End Function)
                Assert.Equal("Attempting with Logger32 5", OnUi(form, Function() form.Label2.Text))
                Assert.Equal("Not connected to Logger32", OnUi(form, Function() form.Label8.Text))
                ' While the box is open, Label2 still names the last attempt; only after it closes
                ' does it read "Failed to connect".
                Act(box, Sub() box.Close())
                WaitFor(Function() OnUi(form, Function() form.Label2.Text) = "Failed to connect")
                Assert.False(Module1.Connected)
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub Codes99And105()
        Using logger32 As New Logger32StandIn()
            Dim form = Program.Connect(logger32)
            Try
                ' Both go on the same registered message, and posted messages are handled in
                ' order, so once 105's label shows, RadioInUse is already set.
                logger32.Send("radio 2")
                logger32.Send("105")
                WaitFor(Function() OnUi(form, Function() form.Label3.Text) = "Received message 105")
                Assert.Equal("Using Radio 2", Module1.RadioInUse)
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub SendPutsTextInLogger32sTextBoxUnlessEmpty()
        Using logger32 As New Logger32StandIn()
            Dim form = Program.Connect(logger32)
            Try
                Act(form, Sub() form.sndText.Text = "QSL via bureau")
                Click(form.Command1)
                Assert.Equal("text QSL via bureau", logger32.WaitForLine("text "))
                Act(form, Sub() form.sndText.Text = "")
                Click(form.Command1)
                ' An empty sndText must place nothing; the pause lets any "text" line it caused
                ' arrive, where the next wait would take it and fail against "text 73".
                Threading.Thread.Sleep(1000)
                Act(form, Sub() form.sndText.Text = "73")
                Click(form.Command1)
                Assert.Equal("text 73", logger32.WaitForLine("text "))
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub IndicatorAndRadioButtonsSendTheirCodes()
        Using logger32 As New Logger32StandIn()
            Dim form = Program.Connect(logger32)
            Try
                Click(form.Command2)
                Click(form.Command5)
                Click(form.Command3)
                Click(form.Command4)
                ' Each wait takes the very next "got" line, so a missing, extra or reordered code
                ' fails the equality.
                For Each expected In {"25, lParam 1", "26, lParam 1", "25, lParam 0", "26, lParam 0", "12, lParam 0", "11, lParam 0"}
                    Assert.Equal("got Logger32 1: code " & expected, logger32.WaitForLine("got "))
                Next
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub ClosingWhileConnectedSaysGoodbye()
        Using logger32 As New Logger32StandIn()
            Dim form = Program.Connect(logger32)
            Program.Close(form)
            ' Close has already waited for shutdown, so code 4 was sent while the program closed.
            logger32.WaitForLine("got Logger32 1: code 4")
        End Using
    End Sub
End Class
