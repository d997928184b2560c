<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub StartListsLocalAddressesChoicesAndTextsOfLangIni()
        ' "Non connesso" is taken as the sign that the form's startup has finished.
        Assert.True(WaitFor(Function(f) f.connesso.Text = "Non connesso", 5))
        OnUi(Sub(f)
                 Dim networks = f.comboNetwork.Items.Cast(Of String)().ToList()
                 Assert.Contains("127.0.0.1", networks)
                 Assert.DoesNotContain(networks, Function(a) a.Contains(":"))
                 Assert.Equal({"TCP", "ModbusTCP"}, f.comboProt.Items.Cast(Of String)())
                 Assert.Equal(13, f.ComboBaud.Items.Count)
                 Assert.Equal({"N81", "N82", "E71", "E81", "O71", "O81"}, f.ComboFrame.Items.Cast(Of String)())
                 ' These are the defaults shown before anything is chosen.
                 Assert.Equal({"TCP", "9600", "N81"}, {f.comboProt.Text, f.ComboBaud.Text, f.ComboFrame.Text})
                 Assert.Equal("RICERCA BRIDGE", f.cmdFind.Text)
                 Assert.Equal("Stringa test", f.lb_test.Text)
             End Sub)
    End Sub

End Class
