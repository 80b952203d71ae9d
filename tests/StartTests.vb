''' <summary>
''' Starts the form through Program.Start and checks that both file fields ask for a text file,
''' Label8 reports Logger32 missing, and the timer runs every 5000 ms, closing the form even on
''' failure.
''' </summary>
Public Class StartTests
    <Fact>
    Sub StartShowsChosenFileAndLooksForLogger32()
        Dim form = Program.Start()
        Try
            Assert.Equal("Select text file first", OnUi(form, Function() form.Label4.Text))
            Assert.Equal("Select text file first", OnUi(form, Function() form.TextBox4.Text))
            Assert.Equal("Logger32 not found", OnUi(form, Function() form.Label8.Text))
            Assert.Equal(5000, OnUi(form, Function() If(form.Timer.Enabled, form.Timer.Interval, 0)))
        Finally
            Program.Close(form)
        End Try
    End Sub
End Class
