' Find, select, read, program and reset, each through the form's buttons, against stand-in bridges.
Public Class BridgeTests

    Const First As String = "00:1E:C0:12:34:56", Second As String = "00:1E:C0:AB:CD:EF"

    ''' <summary>Finds the bridges and selects the one with this MAC.</summary>
    Private Shared Sub FindAndSelect(ByVal mac As String)
        ' No message box is expected. The index of the MAC in comboMac is used as the index in
        ' comboDiscover, which relies on the two lists being filled in the same order.
        Assert.Empty(Click(Function(f) f.cmdFind))
        OnUi(Sub(f) f.comboDiscover.SelectedIndex = f.comboMac.Items.IndexOf(mac))
    End Sub

    Private Shared Function ReadSettings() As String
        ' The combo texts are read after the click. Read fills them from the bridge, so the result
        ' shows the bridge's stored values, not what was selected before.
        Assert.Empty(Click(Function(f) f.Read))
        Return OnUi(Function(f) String.Join(" ", Octets(f.newIP), Octets(f.newMask), Octets(f.newGate),
                                            "[" & f.newPort.Text & "]", f.comboProt.Text, f.ComboBaud.Text, f.ComboFrame.Text))
    End Function

    <Fact>
    Public Sub FindListsEachBridgeOnce()
        Using a As New StandInBridge(First, 1811), b As New StandInBridge(Second, 1812)
            Assert.Empty(Click(Function(f) f.cmdFind))
            OnUi(Sub(f)
                     Assert.Equal({"127.0.0.1", "127.0.0.1"}, f.comboDiscover.Items.Cast(Of String)())
                     ' The MACs are sorted before comparing because the order in which the two
                     ' bridges reply is not fixed.
                     Assert.Equal({First, Second}, f.comboMac.Items.Cast(Of String)().OrderBy(Function(m) m))
                     Assert.Equal({"FW 1.0.3", "FW 1.0.3"}, f.ComboFirmware.Items.Cast(Of String)())
                     Assert.Equal("Bridge trovati: 2", f.txtOutput.Text)
                     Assert.True(f.Send.Enabled And f.Read.Enabled And f.bt_Reset.Enabled And f.cmdConn.Enabled And f.cmdDisc.Enabled)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingABridgeShowsItsMacAndClearsTheSettings()
        Using a As New StandInBridge(First, 1813), b As New StandInBridge(Second, 1814)
            FindAndSelect(First)
            ReadSettings()
            OnUi(Sub(f)
                     ' With exactly two entries, 1 minus the index switches to the other bridge.
                     f.comboDiscover.SelectedIndex = 1 - f.comboDiscover.SelectedIndex
                     Assert.Equal(Second, f.comboMac.Text)
                     Assert.Equal("FW 1.0.3", f.ComboFirmware.Text)
                     Assert.Equal("...", Octets(f.newIP))
                     Assert.Equal("", f.newPort.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ReadShowsTheBridgeSettings()
        Using a As New StandInBridge(First, 1815)
            FindAndSelect(First)
            OnUi(Sub(f)
                     ' These choices differ from the bridge's stored baud index "5", frame "0" and
                     ' protocol "0". The expected 9600, N81 and TCP can therefore only come from
                     ' the read.
                     f.ComboBaud.SelectedIndex = 0
                     f.ComboFrame.SelectedIndex = 3
                     f.comboProt.SelectedIndex = 1
                 End Sub)
            Assert.Equal("192.168.1.50 255.255.255.0 192.168.1.1 [ 1815] TCP 9600 N81", ReadSettings())
            Assert.Equal(" 1815", OnUi(Function(f) f.PortIP.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ProgramStoresTheValuesInTheSelectedBridgeOnly()
        Using a As New StandInBridge(First, 1816), b As New StandInBridge(Second, 1817)
            FindAndSelect(Second)
            ReadSettings()
            OnUi(Sub(f)
                     For i As Short = 0 To 3
                         f.newIP(i).Text = {"10", "200", "0", "7"}(i)
                         f.newMask(i).Text = {"255", "255", "0", "0"}(i)
                         f.newGate(i).Text = {"10", "200", "0", "254"}(i)
                     Next
                     f.newPort.Text = " 2001"
                     f.comboProt.SelectedIndex = 1
                     ' Index 12 is the last of the 13 baud choices, and frame index 4 is O71.
                     f.ComboBaud.SelectedIndex = 12
                     f.ComboFrame.SelectedIndex = 4
                 End Sub)
            Assert.Equal({"Programmazione"}, Click(Function(f) f.Send))
            OnUi(Sub(f)
                     Assert.Equal("...", Octets(f.newIP))
                     ' After programming, the fields and the found list are cleared, so the bridge
                     ' has to be found again before it can be read.
                     Assert.Equal(0, f.comboDiscover.Items.Count)
                 End Sub)

            FindAndSelect(Second)
            Assert.Equal("10.200.0.7 255.255.0.0 10.200.0.254 [ 2001] ModbusTCP 115200 O71", ReadSettings())
            FindAndSelect(First)
            Assert.Equal("192.168.1.50 255.255.255.0 192.168.1.1 [ 1816] TCP 9600 N81", ReadSettings())
        End Using
    End Sub

    <Fact>
    Public Sub ResetIsAcknowledgedAndClearsTheLists()
        Using a As New StandInBridge(First, 1818)
            FindAndSelect(First)
            ReadSettings()
            Assert.Empty(Click(Function(f) f.bt_Reset))
            OnUi(Sub(f)
                     Assert.Equal("...", Octets(f.newMask))
                     Assert.Equal({0, 0, 0}, {f.comboDiscover.Items.Count, f.comboMac.Items.Count, f.ComboFirmware.Items.Count})
                     Assert.Equal("Bridge trovati: 0", f.txtOutput.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ProgramWithNoBridgeFoundFailsAndWritesNothing()
        Using a As New StandInBridge(First, 1819)
            OnUi(Sub(f)
                     f.comboMac.Items.Clear()
                     f.comboMac.Text = ""
                     f.newIP(0).Text = "10"
                 End Sub)
            ' With no MAC selected, programming reports an error. The following read shows that
            ' the "10" typed into the IP box never reached the bridge.
            Dim titles = Click(Function(f) f.Send)
            Assert.Equal("Errore di programmazione", titles.First())
            FindAndSelect(First)
            Assert.StartsWith("192.168.1.50 ", ReadSettings())
        End Using
    End Sub

End Class
