Imports CheckCall

Public Class TransferTests
    ' Selects the first word of a text box by dragging over it with the mouse, after a click that
    ' makes its window active.
    Private Shared Sub DragOverJohn(box As TextBox)
        ' Measuring runs through OnUi on the box's thread, and NoPadding makes the width cover
        ' only the glyphs of "John" in the box's own font.
        Dim size = OnUi(box, Function() TextRenderer.MeasureText("John", box.Font, Drawing.Size.Empty, TextFormatFlags.NoPadding))
        ' The drag runs from x 1 to the measured width, so it covers the four letters, which is
        ' where the length 4 in the expected "<USER_2: 4>John" lines comes from.
        Xdotool(box, "move 1 5", "click 1", "sleep 1", "mousedown 1", "move " & size.Width & " 5", "mouseup 1")
    End Sub

    <Fact>
    Sub ClickOnSelectedTextSendsItToTheChosenUserField()
        Using logger32 As New Logger32StandIn()
            Dim form = LookUp(logger32, "K1ABC")
            Try
                Act(form, Sub()
                              form.ToolStripMenuItem1.PerformClick()
                              form.User2ToolStripMenuItem.PerformClick()
                          End Sub)
                ' Choosing User 2 must leave User 1 unchecked, so only one field is chosen at a
                ' time.
                Assert.False(OnUi(form, Function() form.User1ToolStripMenuItem.Checked))
                DragOverJohn(form.TextBox4)
                ' The sent line carries the chosen field, the selection's length and the selected
                ' text.
                Assert.Equal("text <USER_2: 4>John", logger32.WaitForLine("text "))
                ' Sending the selection also clears it.
                Assert.Equal(0, OnUi(form, Function() form.TextBox4.SelectionLength))
                ' With no field chosen, a click on selected text sends nothing: after the stand-in's wait
                ' for more text, the next text to arrive is Send's.
                Act(form, Sub() form.User2ToolStripMenuItem.PerformClick())
                DragOverJohn(form.TextBox4)
                Threading.Thread.Sleep(1000)
                ' Send passes sndText on without a field tag, so it arrives as "text 73".
                Act(form, Sub() form.sndText.Text = "73")
                Click(form.Command1)
                Assert.Equal("text 73", logger32.WaitForLine("text "))
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub FoundEntriesGoToFrmSubAndItsMenuSendsTheSelection()
        Using logger32 As New Logger32StandIn()
            Dim form = LookUp(logger32, "K1ABC")
            Try
                ' frmSub is read on the UI thread, since it is a form that thread owns.
                Dim subForm = OnUi(form, Function() CheckCall.My.MyProject.Forms.frmSub)
                Assert.True(OnUi(form, Function() subForm.Visible))
                ' LookUp for K1ABC must have filled frmSub with both found entries, each ending in
                ' a newline.
                Assert.Equal("John 2023-01-01" & vbNewLine & "Second entry" & vbNewLine, OnUi(form, Function() subForm.TextBox1.Text))
                ' Each pass selects "John" again and right clicks to open the context menu before
                ' choosing one of the four transfer items.
                For Each item In {subForm.TransferToNAMEFieldToolStripMenuItem, subForm.TransferToCOMMENTFieldToolStripMenuItem,
                                  subForm.TransferToNOTESFieldToolStripMenuItem, subForm.TransferToTENTENFieldToolStripMenuItem}
                    DragOverJohn(subForm.TextBox1)
                    Xdotool(subForm.TextBox1, "click 3")
                    Dim bounds = OnUi(form, Function() item.Bounds)
                    ' Offsetting 10 right and 5 down from the item's top-left corner puts the
                    ' click inside that item.
                    Xdotool(subForm.ContextMenuStrip1, "move " & bounds.X + 10 & " " & bounds.Y + 5, "click 1")
                    ' The third space-separated word of the item's caption must be the field tag
                    ' in the sent line.
                    Assert.Equal("text <" & item.Text.Split(" "c)(2) & ": 4>John", logger32.WaitForLine("text "))
                Next
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub

    <Fact>
    Sub FrmSubMovesWithItsTitleLabel()
        Using logger32 As New Logger32StandIn()
            Dim form = LookUp(logger32, "K1ABC")
            Try
                Dim subForm = OnUi(form, Function() CheckCall.My.MyProject.Forms.frmSub)
                Dim before = OnUi(form, Function() subForm.Location)
                ' Dragging the title label from (10, 10) to (40, 30) must move the whole form 30
                ' right and 20 down.
                Xdotool(subForm.Label2, "move 10 10", "mousedown 1", "move 40 30", "mouseup 1")
                Assert.Equal(New Drawing.Point(before.X + 30, before.Y + 20), OnUi(form, Function() subForm.Location))
            Finally
                Program.Close(form)
            End Try
        End Using
    End Sub
End Class
