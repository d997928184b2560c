' The Validating handlers, run as the user runs them: by typing into a box and leaving it.
Public Class FieldCheckTests

    ''' <summary>Types text into a box and moves the focus on; returns what the box then holds.</summary>
    Private Shared Function Typed(ByVal box As Func(Of PWIN33.tcpComm, TextBox), ByVal text As String) As String
        Return OnUi(Function(f)
                        box(f).Focus()
                        box(f).Text = text
                        f.txtOutput.Focus()
                        Application.DoEvents()
                        Return box(f).Text
                    End Function)
    End Function

    <Fact>
    Public Sub OctetBoxesKeepZeroTo255AndTurnTheRestIntoZero()
        Assert.Equal("0", Typed(Function(f) f.newIP(0), "300"))
        Assert.Equal("0", Typed(Function(f) f.newMask(2), "abc"))
        Assert.Equal("0", Typed(Function(f) f.newGate(3), "256"))
        Assert.Equal("255", Typed(Function(f) f.newGate(1), "255"))
    End Sub

    <Fact>
    Public Sub ServerPortIsPaddedToFiveCharactersAndReplacedBy502WhenInvalid()
        Assert.Equal("  502", Typed(Function(f) f.newPort, "abc"))
        Assert.Equal("  502", Typed(Function(f) f.newPort, "70000"))
        Assert.Equal("   80", Typed(Function(f) f.newPort, "80"))
    End Sub

    <Fact>
    Public Sub TestPortBecomes502WhenInvalid()
        Assert.Equal("502", Typed(Function(f) f.PortIP, "abc"))
        Assert.Equal("502", Typed(Function(f) f.PortIP, "0"))
        Assert.Equal("1800", Typed(Function(f) f.PortIP, "1800"))
    End Sub

End Class
