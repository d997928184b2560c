' Runs the bridge stand-in of stubs/Bridge as a child process and collects what it writes.
Friend Class StandInBridge
    Implements IDisposable

    Private ReadOnly child As Process
    ''' <summary>
    ''' Lines are added on the output-reading thread and scanned by WaitForLine, so every access is
    ''' locked.
    ''' </summary>
    Private ReadOnly lines As New List(Of String)

    Sub New(ByVal mac As String, ByVal port As Integer)
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Bridge.exe")
        child = New Process With {.StartInfo = New ProcessStartInfo("mono", $"""{exe}"" {mac} {port}") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}}
        AddHandler child.OutputDataReceived, Sub(s, e)
                                                 ' Data is Nothing when the output stream closes.
                                                 If e.Data Is Nothing Then Return
                                                 SyncLock lines
                                                     lines.Add(e.Data)
                                                 End SyncLock
                                             End Sub
        child.Start()
        child.BeginOutputReadLine()
        If Not WaitForLine(Function(l) l.StartsWith("Bridge "), 20) Then Throw New TimeoutException("The bridge stand-in did not start.")
    End Sub

    ''' <summary>Waits until the stand-in has written a line that matches; returns whether it did.</summary>
    Function WaitForLine(ByVal match As Func(Of String, Boolean), ByVal seconds As Double) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do
            SyncLock lines
                ' Every line since start is searched, not only new ones.
                If lines.Any(match) Then Return True
            End SyncLock
            Thread.Sleep(50)
        Loop Until Date.Now > deadline
        Return False
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        If Not child.HasExited Then child.Kill()
        child.WaitForExit()
    End Sub

End Class
