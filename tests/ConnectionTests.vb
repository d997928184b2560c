' The connection test frame: connect, send a test string, disconnect, and its error paths.
Public Class ConnectionTests
    Implements IDisposable

    ''' <summary>Finds the bridges, then presses CONNETTI with this text in the port box.</summary>
    Private Shared Function Connect(ByVal port As String) As List(Of String)
        ' The titles of the find are ignored here; only the connect click's message boxes are
        ' returned.
        Click(Function(f) f.cmdFind)
        OnUi(Sub(f) f.PortIP.Text = port)
        Return Click(Function(f) f.cmdConn)
    End Function

    <Fact>
    Public Sub ConnectReachesTheBridgeAndEnablesTheTest()
        Using bridge As New StandInBridge("00:1E:C0:00:00:21", 1821)
            Connect("1821")
            ' The connection completes after the click returns, so the status is polled.
            Assert.True(WaitFor(Function(f) f.connesso.Text = "Connesso", 5))
            OnUi(Sub(f) Assert.True(f.Bt_test.Enabled And f.tb_test.Enabled And Not f.cmdConn.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub TestSendsTheTextOfItsBoxToTheBridge()
        Using bridge As New StandInBridge("00:1E:C0:00:00:22", 1822)
            Connect("1822")
            Assert.True(WaitFor(Function(f) f.Bt_test.Enabled, 5))
            For Each sent In {"TEST", "ABC12"}
                OnUi(Sub(f) f.tb_test.Text = sent)
                Click(Function(f) f.Bt_test)
                Assert.True(bridge.WaitForLine(Function(l) l = sent, 5), sent)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectReturnsToNotConnected()
        Using bridge As New StandInBridge("00:1E:C0:00:00:23", 1823)
            Connect("1823")
            Assert.True(WaitFor(Function(f) f.connesso.Text = "Connesso", 5))
            Click(Function(f) f.cmdDisc)
            Assert.True(WaitFor(Function(f) f.connesso.Text = "Non connesso", 2))
            OnUi(Sub(f) Assert.True(f.cmdConn.Enabled And Not f.Bt_test.Enabled And Not f.tb_test.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub ConnectToAPortWhereNothingListensGivesUpAfterFiveSeconds()
        Using bridge As New StandInBridge("00:1E:C0:00:00:24", 1824)
            ' The bridge is found, but nothing listens on 1899, so no message box appears. The
            ' attempt runs on after the click.
            Assert.Empty(Connect("1899"))
            Dim started = Date.Now
            Assert.True(WaitFor(Function(f) f.connesso.Text = "Connessione in corso...", 2))
            Assert.True(WaitFor(Function(f) f.connesso.Text = "Non connesso", 10))
            ' The 4 to 7 second window brackets a five-second give-up time, measured from when the
            ' click returned.
            Assert.InRange((Date.Now - started).TotalSeconds, 4, 7)
            Assert.True(OnUi(Function(f) f.cmdConn.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub ConnectWithAnEmptyPortShowsTheError()
        ' An empty port gives one message box titled "Connessione" at once.
        Assert.Equal({"Connessione"}, Connect(""))
        Assert.True(WaitFor(Function(f) f.connesso.Text = "Errore di connessione", 2))
        Assert.True(OnUi(Function(f) f.cmdConn.Enabled))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes each test class instance after its test. Disconnecting here means the
        ' shared form starts the next test not connected.
        Click(Function(f) f.cmdDisc)
    End Sub

End Class
