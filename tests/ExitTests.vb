' ESCI ends the whole process (End), so the program runs in a child process: this test executable
' started with the argument "exit" runs the program's own Main and presses ESCI once the window is up.
Public Class ExitTests

    <Fact>
    Public Sub ExitClosesTheWindowAndEndsTheProcess()
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PWIN33.Tests.exe")
        Using child = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" exit") With {.UseShellExecute = False})
            Assert.True(child.WaitForExit(60000), "the program did not end")
            Assert.Equal(0, child.ExitCode)
        End Using
    End Sub

    Shared Sub Main(ByVal args As String())
        If args.FirstOrDefault() <> "exit" Then Return
        PWIN33.My.MySettings.Default("BroadcastAddress") = "127.255.255.255"
        AddHandler Application.Idle, Sub() Application.OpenForms.OfType(Of PWIN33.tcpComm)().FirstOrDefault()?.cmdExit.PerformClick()
        PWIN33.My.MyApplication.Main(args)
        Environment.Exit(1)
    End Sub

End Class
