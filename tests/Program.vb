Imports System.Collections.Concurrent
Imports System.Threading

' Runs CheckCall as it runs alone, through My.Application's start, on one STA thread: each
' Start is one run of the program, until its window closes.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Program
    Private ReadOnly starts As New BlockingCollection(Of Boolean)
    Private ReadOnly stopped As New ManualResetEventSlim(True)
    Private thread As Thread
    Private failure As Exception

    ' Starts the program, with the settings' defaults unless fresh is False, and returns its window
    ' once it has loaded.
    Function Start(Optional fresh As Boolean = True) As CheckCall.frmMain
        If thread Is Nothing Then
            thread = New Thread(AddressOf RunStarts)
            thread.IsBackground = True
            thread.SetApartmentState(ApartmentState.STA)
            thread.Start()
        End If
        stopped.Reset()
        starts.Add(fresh)
        Dim form As CheckCall.frmMain = Nothing
        WaitFor(Function()
                    form = Application.OpenForms.OfType(Of CheckCall.frmMain)().FirstOrDefault()
                    Return form IsNot Nothing AndAlso form.IsHandleCreated
                End Function)
        ' Timer1 is started at the end of frmMain_Load.
        WaitFor(Function() OnUi(form, Function() form.Visible AndAlso form.Timer1.Enabled))
        Return form
    End Function

    ' Starts CheckCall beside a running Logger32 stand-in, and waits until it has the stand-in's
    ' text box.
    Function Connect(logger32 As Logger32StandIn) As CheckCall.frmMain
        Dim form = Start()
        logger32.WaitForLine("sent Logger32 1: code 3")
        WaitFor(Function() CheckCall.Module1.Logger32TextBoxhWnd = logger32.TextBoxHandle)
        Return form
    End Function

    ' Connects CheckCall to the stand-in with a small list (and more lines) as the lookup file, and
    ' looks up call.
    Function LookUp(logger32 As Logger32StandIn, [call] As String, ParamArray more As String()) As CheckCall.frmMain
        Dim form = Connect(logger32)
        CheckCall.Module1.FileTitle = "CheckCallList.txt"
        CheckCall.Module1.FileName = IO.Path.Combine(IO.Path.GetTempPath(), CheckCall.Module1.FileTitle)
        IO.File.WriteAllLines(CheckCall.Module1.FileName, {"K1ABC,John,2023-01-01", "W1AW=Hiram Maxim", "K1ABC Second entry", "K1ABCD,Other", "VE3ABC/VE3,Ten"}.Concat(more))
        logger32.Send("call " & [call])
        WaitFor(Function() OnUi(form, Function() form.Label8.Text) = [call])
        Return form
    End Function

    Private Sub RunStarts()
        For Each fresh In starts.GetConsumingEnumerable()
            Try
                ' On this thread, as in the program, so that the settings are saved at its shutdown.
                If fresh Then
                    For Each setting As Configuration.SettingsProperty In CheckCall.My.MySettings.Default.Properties
                        CheckCall.My.MySettings.Default(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
                    Next
                End If
                CheckCall.My.MyApplication.Main(New String() {})
                ' The windows still open, such as frmSub, would end with the program's process.
                For Each form In Application.OpenForms.Cast(Of Form)().ToList()
                    form.Dispose()
                Next
            Catch e As Exception
                failure = e
            End Try
            stopped.Set()
        Next
    End Sub

    Function Running() As Boolean
        Return Not stopped.IsSet
    End Function

    ' Closes the window and waits until the program has shut down.
    Sub Close(form As Form)
        If Not stopped.IsSet Then Act(form, Sub() form.Close())
        Assert.True(stopped.Wait(10000), "the program did not shut down")
        If failure IsNot Nothing Then
            Dim e = failure
            failure = Nothing
            Throw New Exception("the program failed", e)
        End If
    End Sub

    ' Starts a stand-in program built beside the tests, reading its standard input and output.
    Function StartStandIn(program As String, arguments As String) As Process
        Dim info As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, program) & """ " & arguments)
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        Return Process.Start(info)
    End Function

    Sub Click(button As Button)
        Act(button, Sub() button.PerformClick())
    End Sub

    Sub Act(control As Control, action As Action)
        control.Invoke(action)
    End Sub

    ' Moves the mouse and presses buttons and keys for real, with xdotool's commands ("click 3",
    ' "mousedown 1", "type text", "key ctrl+a"); "move x y" is a point in control's coordinates.
    Sub Xdotool(control As Control, ParamArray steps As String())
        Dim arguments As New List(Of String)
        For Each [step] In steps
            Dim words = [step].Split(" "c)
            If words(0) = "move" Then
                Dim p = OnUi(control, Function() control.PointToScreen(New Drawing.Point(CInt(words(1)), CInt(words(2)))))
                arguments.Add("mousemove " & p.X & " " & p.Y)
            Else
                arguments.Add([step])
            End If
            arguments.Add("sleep 0.2")
        Next
        Using xdotool = Process.Start("xdotool", String.Join(" ", arguments))
            xdotool.WaitForExit()
        End Using
    End Sub

    ' Starts the program again, with the settings that it saved when it shut down.
    Function Restart(form As Form) As CheckCall.frmMain
        Close(form)
        CheckCall.My.MySettings.Default.Reload()
        Return Start(False)
    End Function

    Function OnUi(Of T)(control As Control, read As Func(Of T)) As T
        Return CType(control.Invoke(read), T)
    End Function

    Sub WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 10000)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do Until condition()
            Assert.True(DateTime.Now < until, "timed out")
            Thread.Sleep(50)
        Loop
    End Sub
End Module
