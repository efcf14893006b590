''' <summary>
''' Test helper: runs the bed sensor stand-in (stubs/BedSensor, built beside the tests) on a
''' loopback address until disposed. Arguments as BedSensor.exe takes them.
''' </summary>
Friend Class SensorStandIn
    Implements IDisposable
    Private ReadOnly mmProcess As Process
    ''' <summary>What the stand-in printed: "listening ..." and one "command -> answer" a command.</summary>
    Public ReadOnly Output As New Concurrent.ConcurrentQueue(Of String)

    Public Sub New(address As String, ParamArray args() As String)
        Dim info As New ProcessStartInfo("mono", """" & IO.Path.Combine(Ui.Folder, "BedSensor.exe") & """ " & address & " " & String.Join(" ", args))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim listening As New Threading.ManualResetEvent(False)
        mmProcess = New Process With {.StartInfo = info}
        AddHandler mmProcess.OutputDataReceived, Sub(s, e)
                                                     If e.Data Is Nothing Then Exit Sub
                                                     Output.Enqueue(e.Data)
                                                     If e.Data.StartsWith("listening") Then listening.Set()
                                                 End Sub
        mmProcess.Start()
        mmProcess.BeginOutputReadLine()
        listening.WaitOne(10000)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mmProcess.Kill()
        mmProcess.WaitForExit()
    End Sub
End Class
