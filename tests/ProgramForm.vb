' Drives the program's own form, My.Forms.tcpComm, on one thread of its own, as the program does.
' The default instance belongs to the thread that makes it, so every call goes through OnUi.
Friend Module ProgramForm

    Private marshal As Control

    Private Sub StartUi()
        Dim ready As New ManualResetEvent(False)
        Dim ui As New Thread(Sub()
                                 marshal = New Control()
                                 marshal.CreateControl()
                                 PWIN33.My.MySettings.Default("BroadcastAddress") = "127.255.255.255"
                                 PWIN33.My.MyProject.Forms.tcpComm.Show()
                                 ready.Set()
                                 Application.Run()
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs work on the form's thread, with the form loaded and shown.</summary>
    Function OnUi(Of T)(ByVal work As Func(Of PWIN33.tcpComm, T)) As T
        SyncLock GetType(ProgramForm)
            If marshal Is Nothing Then StartUi()
        End SyncLock
        Return CType(marshal.Invoke(Function() work(PWIN33.My.MyProject.Forms.tcpComm)), T)
    End Function

    Sub OnUi(ByVal work As Action(Of PWIN33.tcpComm))
        OnUi(Function(f)
                 work(f)
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' Clicks a button and returns when its handler ends, answering each message box that it shows
    ''' (as the user would, with its default button). Returns the titles of those message boxes.
    ''' </summary>
    Function Click(ByVal button As Func(Of PWIN33.tcpComm, Button)) As List(Of String)
        Return OnUi(Function(f)
                        Dim titles As New List(Of String)
                        Dim answer As New System.Windows.Forms.Timer With {.Interval = 300}
                        AddHandler answer.Tick, Sub()
                                                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(o) o IsNot f).ToList()
                                                        titles.Add(box.Text)
                                                        box.Close()
                                                    Next
                                                End Sub
                        answer.Start()
                        button(f).PerformClick()
                        answer.Dispose()
                        Return titles
                    End Function)
    End Function

    ''' <summary>Lets the form run until the condition holds or the time is up; returns the condition.</summary>
    Function WaitFor(ByVal condition As Func(Of PWIN33.tcpComm, Boolean), ByVal seconds As Double) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until OnUi(condition) OrElse Date.Now > deadline
            Thread.Sleep(50)
        Loop
        Return OnUi(condition)
    End Function

    Function Octets(ByVal boxes As Compatibility.VB6.TextBoxArray) As String
        Return String.Join(".", Enumerable.Range(0, 4).Select(Function(i) boxes(CShort(i)).Text))
    End Function

End Module
