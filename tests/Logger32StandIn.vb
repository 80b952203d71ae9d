Imports System.Collections.Concurrent

' Runs the Logger32 stand-in (stubs/Logger32) as its own program, and reads what it prints.
Friend Class Logger32StandIn
    Implements IDisposable

    Private ReadOnly process As Process
    Private ReadOnly lines As New BlockingCollection(Of String)
    Public ReadOnly TextBoxHandle As IntPtr

    Sub New(Optional arguments As String = "")
        process = StartStandIn("Logger32.exe", arguments)
        AddHandler process.OutputDataReceived, Sub(sender, e) If e.Data IsNot Nothing Then lines.Add(e.Data)
        process.BeginOutputReadLine()
        TextBoxHandle = New IntPtr(CLng(WaitForLine("text box ").Substring(9)))
    End Sub

    ' The next line printed that starts with start; the lines before it are passed over.
    Function WaitForLine(start As String) As String
        Dim line As String = Nothing
        Do
            Assert.True(lines.TryTake(line, 10000), "the Logger32 stand-in did not print " & start)
        Loop Until line.StartsWith(start)
        Return line
    End Function

    Sub Send(command As String)
        process.StandardInput.WriteLine(command)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        If Not process.HasExited Then process.Kill()
        process.WaitForExit()
    End Sub
End Class
