Imports CheckCall

Public Class LookupTests
    ''' <summary>
    ''' Expected for K1ABC: one line per list line starting with K1ABC and a separator, call left
    ''' out, the comma in "John,2023-01-01" shown as a space; "K1ABCD,Other" must not match.
    ''' </summary>
    Private Shared ReadOnly Entries As String = "John 2023-01-01" & vbNewLine & "Second entry" & vbNewLine

    <Fact>
    Sub CallTagWithOneOrTwoDigitLength()
        Using logger32 As New Logger32StandIn()
            Dim form = LookUp(logger32, "K1ABC")
            Try
                Assert.Equal("K1ABC", Module1.strCall)
                ' This places <CALL:10>VE3ABC/VE3, a two-digit length where K1ABC gave <CALL:5>;
                ' the Label8 wait shows all ten characters were read.
                logger32.Send("call VE3ABC/VE3")
                WaitFor(Function() OnUi(form, Function() form.Label8.Text) = "VE3ABC/VE3")
                ' "Ten" comes from the list line "VE3ABC/VE3,Ten"; Trim drops the line ending.
                Assert.Equal("Ten", OnUi(form, Function() form.TextBox4.Text).Trim())
                ' Typing in RichTextBox1 must not change strCall, which keeps the last tagged
                ' call.
                Act(form, Sub() form.RichTextBox1.Text = "QSO note")
                Assert.Equal("VE3ABC/VE3", Module1.strCall)
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub Code109ShowsEveryEntryOfTheCall()
        Using logger32 As New Logger32StandIn()
            Dim form = LookUp(logger32, "K1ABC")
            Try
                Assert.Equal(Entries, OnUi(form, Function() form.Label4.Text))
                Assert.Equal(Entries, OnUi(form, Function() form.TextBox4.Text))
                ' TextBox4 follows the form's width, and the form is sized to its entries but
                ' never past 450.
                Assert.Equal(OnUi(form, Function() form.Width), OnUi(form, Function() form.TextBox4.Width))
                Assert.InRange(OnUi(form, Function() form.Width), 1, 450)
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub WideEntriesAreCutTo450()
        Using logger32 As New Logger32StandIn()
            ' The extra line is appended to the list; its text is far wider than 450, so the form
            ' and Label8 stop there.
            Dim form = LookUp(logger32, "W1AW", "W1AW,Hiram Percy Maxim, founder of the American Radio Relay League in 1914, Hartford Connecticut")
            Try
                Assert.Equal(450, OnUi(form, Function() form.Width))
                Assert.Equal(450, OnUi(form, Function() form.Label8.Width))
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub UnknownCallAndMissingFile()
        Using logger32 As New Logger32StandIn()
            Dim form = LookUp(logger32, "N0CALL")
            Try
                Assert.Equal("not found", OnUi(form, Function() form.TextBox4.Text))
                Assert.Equal("not found", OnUi(form, Function() form.Label4.Text))
                ' With FileName pointing at a path that does not exist, the next lookup reports
                ' "File not found".
                Module1.FileName &= ".gone"
                logger32.Send("call K1ABC")
                WaitFor(Function() OnUi(form, Function() form.TextBox4.Text) = "File not found")
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub EndOfRecordResetsTheDisplay()
        Using logger32 As New Logger32StandIn()
            Dim form = LookUp(logger32, "K1ABC")
            Try
                ' The lookup shows frmSub; eor must hide it and put back the list's title and the
                ' program's name.
                Assert.True(OnUi(form, Function() CheckCall.My.MyProject.Forms.frmSub.Visible))
                logger32.Send("eor")
                WaitFor(Function() OnUi(form, Function() form.Label4.Text) = "CheckCallList.txt")
                Assert.Equal("CheckCall", OnUi(form, Function() form.Label8.Text))
                Assert.Equal("CheckCallList.txt", OnUi(form, Function() form.TextBox4.Text))
                Assert.False(OnUi(form, Function() CheckCall.My.MyProject.Forms.frmSub.Visible))
                Assert.Equal(FormWindowState.Normal, OnUi(form, Function() form.WindowState))
                ' After ToolStripMenuItem9 is clicked, the same call and eor must leave the window
                ' minimized rather than Normal.
                Act(form, Sub() form.ToolStripMenuItem9.PerformClick())
                logger32.Send("call K1ABC")
                logger32.Send("eor")
                WaitFor(Function() OnUi(form, Function() form.WindowState) = FormWindowState.Minimized)
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub
End Class
