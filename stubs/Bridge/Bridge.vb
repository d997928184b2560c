' Stand-in for the Ethernet-to-RS232/485 bridge, a device. It answers the program's UDP requests on
' port 30303 from one bridge's settings kept in memory, working on raw bytes, and listens for TCP on
' loopback on its port, writing the text it receives to the console as its serial side would send it.
' Start: Bridge.exe [MAC] [TCP port], e.g. Bridge.exe 00:1E:C0:12:34:56 1800
Module Bridge

    Const STX As Byte = 2, EOT As Byte = 4, ACK As Byte = 6

    Private mac(5) As Byte
    Private macText As String = "00:1E:C0:12:34:56"
    Private Const firmware As String = "FW 1.0.3"
    ' The settings, each as the bytes that travel for it: I, M, G four octets, P five characters of
    ' text, B and D the character "0" plus the list index, S "0" (TCP) or "1" (ModbusTCP).
    Private ReadOnly settings As New Dictionary(Of Char, Byte()) From {
        {"I"c, {192, 168, 1, 50}}, {"M"c, {255, 255, 255, 0}}, {"G"c, {192, 168, 1, 1}},
        {"P"c, Encoding.ASCII.GetBytes(" 1800")}, {"B"c, {48 + 5}}, {"D"c, {48}}, {"S"c, {48}}}
    Private ReadOnly valueLength As New Dictionary(Of Char, Integer) From {
        {"I"c, 4}, {"M"c, 4}, {"G"c, 4}, {"P"c, 5}, {"B"c, 1}, {"D"c, 1}, {"S"c, 1}, {"E"c, 0}}
    Private listener As TcpListener

    Sub Main(ByVal args As String())
        If args.Length > 0 Then macText = args(0).ToUpperInvariant()
        If args.Length > 1 Then settings("P"c) = Encoding.ASCII.GetBytes(args(1).PadLeft(5))
        mac = macText.Split(":"c).Select(Function(part) Convert.ToByte(part, 16)).ToArray()

        Dim udp As New UdpClient()
        udp.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        udp.Client.Bind(New IPEndPoint(IPAddress.Any, 30303))
        Listen()
        Console.WriteLine("Bridge {0} on UDP port 30303, TCP port {1}", macText, CurrentPort())

        Do
            Dim sender As New IPEndPoint(IPAddress.Any, 0)
            Dim reply As Byte() = Answer(udp.Receive(sender))
            If reply IsNot Nothing Then udp.Send(reply, reply.Length, sender)
        Loop
    End Sub

    ''' <summary>The answer to one datagram, or Nothing where the bridge stays silent.</summary>
    Function Answer(ByVal data As Byte()) As Byte()
        If Encoding.ASCII.GetString(data) = "IXREREN" Then
            Return Encoding.ASCII.GetBytes("Trovato IXREREN Ether" & macText & firmware)
        End If
        ' STX "PROG" letter [letter read] MAC value EOT
        If data.Length < 13 OrElse data(0) <> STX OrElse Encoding.ASCII.GetString(data, 1, 4) <> "PROG" _
            OrElse data(data.Length - 1) <> EOT Then Return Nothing
        Dim letter As Char = ChrW(data(5))
        Dim read As Boolean = letter = "L"c
        Dim at As Integer = If(read, 7, 6)
        If Not data.Skip(at).Take(6).SequenceEqual(mac) Then Return Nothing
        Dim value As Byte() = data.Skip(at + 6).Take(data.Length - at - 7).ToArray()

        If read Then
            letter = ChrW(data(6))
            If value.Length <> 0 OrElse Not settings.ContainsKey(letter) Then Return Nothing
            Return {STX}.Concat(Encoding.ASCII.GetBytes("PROGL" & letter)).Concat(settings(letter)).ToArray()
        ElseIf letter = "R"c Then
            If value.Length <> 0 Then Return Nothing
            Restart()
        ElseIf valueLength.ContainsKey(letter) AndAlso value.Length = valueLength(letter) Then
            If letter <> "E"c Then settings(letter) = value
        Else
            Return Nothing
        End If
        Return {STX}.Concat(Encoding.ASCII.GetBytes("PROG" & letter)).Concat({ACK}).ToArray()
    End Function

    Private Function CurrentPort() As Integer
        Return CInt(Encoding.ASCII.GetString(settings("P"c)).Trim())
    End Function

    ''' <summary>A reset starts the bridge again with its stored settings: TCP moves to the stored port.</summary>
    Private Sub Restart()
        If CurrentPort() = CType(listener.LocalEndpoint, IPEndPoint).Port Then Return
        listener.Stop()
        Listen()
        Console.WriteLine("TCP port {0}", CurrentPort())
    End Sub

    Private Sub Listen()
        listener = New TcpListener(IPAddress.Loopback, CurrentPort())
        listener.Start()
        Dim current = listener
        Dim accepting As New Threading.Thread(
            Sub()
                Try
                    Do
                        Dim client = current.AcceptTcpClient()
                        Dim serial As New Threading.Thread(Sub() Forward(client)) With {.IsBackground = True}
                        serial.Start()
                    Loop
                Catch ex As SocketException
                    ' The listener was stopped by a reset.
                End Try
            End Sub) With {.IsBackground = True}
        accepting.Start()
    End Sub

    ''' <summary>Writes each piece of text received on the connection to the console, its serial side.</summary>
    Private Sub Forward(ByVal client As TcpClient)
        Using client
            Dim buffer(1023) As Byte
            Dim stream = client.GetStream()
            Do
                Dim count = stream.Read(buffer, 0, buffer.Length)
                If count = 0 Then Exit Do
                Console.WriteLine(Encoding.Default.GetString(buffer, 0, count))
            Loop
        End Using
    End Sub

End Module
