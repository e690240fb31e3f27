''' <summary>
''' The stand-in meter of stubs/meter.py on its serial line, for as long as the test holds it;
''' Writes gathers what it prints of each write it gets.
''' </summary>
Public Class Meter
    Implements IDisposable

    Public Const Line As String = "/dev/ttyUSB9"
    Public ReadOnly Writes As New Collections.Concurrent.ConcurrentQueue(Of String)
    Private ReadOnly p As Process

    Public Sub New(args As String)
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.File.Exists(IO.Path.Combine(dir, "stubs", "meter.py"))
            dir = IO.Path.GetDirectoryName(dir.TrimEnd("/"c))
        End While
        Dim info As New ProcessStartInfo("/usr/bin/python3", IO.Path.Combine(dir, "stubs", "meter.py") & " --line " & Line & " " & args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        p = Process.Start(info)
        Dim ready As New Threading.ManualResetEvent(False)
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             If e.Data Is Nothing Then Return
                                             If e.Data.StartsWith("write") Then Writes.Enqueue(e.Data) Else ready.Set()
                                         End Sub
        p.BeginOutputReadLine()
        Assert.True(ready.WaitOne(10000), "the meter did not start")
        Threading.Thread.Sleep(500)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", "-TERM " & p.Id).WaitForExit()
        p.WaitForExit()
    End Sub

End Class
