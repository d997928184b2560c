' Finds bridge devices on the local network by UDP broadcast, reads and writes their IP, mask,
' gateway, port, baud, frame and protocol settings, and opens a test TCP connection to one of
' them. Load and iniUDP bind two UDP sockets to the chosen local address and start a
' BackgroundWorker that waits for data. Its completion handler runs on the UI thread, receives one
' datagram, passes it to UDP_Decode and restarts the worker. UDP_Decode fills the combos and text
' boxes and sets the shared flag_trasmesso, which the command sequences in programma_UDP,
' leggi_UDP and reset_UDP poll to learn that the device answered. The TCP side keeps a state code
' in stato, which the connect callback and the buttons write and Timer_Conn turns into status
' text.
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports Microsoft
Imports System.Management

Friend Class tcpComm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Filled by splitting comboMac.Text on ":"; its six hex parts become the six raw MAC bytes
	''' placed in every command.
	''' </summary>
	Dim txtMAC() As String
	''' <summary>
	''' Form-wide Byte used as the loop counter by every method that clears the four-octet fields,
	''' so these loops must not nest.
	''' </summary>
	Dim i As Byte
	''' <summary>
	''' Prefix shown in txtOutput before the number of bridges found.
	''' </summary>
	Dim label_bridge As String
	''' <summary>
	''' The four status texts come from lang.ini; Timer_Conn shows them for stato 6, 0, 7 and 9.
	''' </summary>
	Dim stato_ricerca_con As String
	Dim stato_no_con As String
	Dim stato_connesso As String
	Dim stato_err As String

	' Messages
	Dim message_body(5) As String
	''' <summary>
	''' message_body has six entries and message_title five, because lang.ini holds bodies 4 and 5
	''' before title 4.
	''' </summary>
	Dim message_title(4) As String

	''' <summary>
	''' Question asked during discovery when no bridge answered on the current local address.
	''' </summary>
	Dim message_altra As String

	'UDP 
	Dim localpt As New IPEndPoint(System.Net.IPAddress.Any, localport)
	''' <summary>
	''' Sender address of the datagram being decoded; it is set just before UDP_Decode and cleared
	''' right after, so it holds a value only during that call.
	''' </summary>
	Dim ip_connesso As String
	''' <summary>
	''' Both UDP sockets bind this port, so device replies must be sent back to it.
	''' </summary>
	Const localport As Integer = 30304
	''' <summary>
	''' Commands go to the broadcast address on this port; received datagrams are also matched
	''' against it in the receive endpoint.
	''' </summary>
	Const remoteport As Integer = 30303


	''' <summary>
	''' Receiving socket, read in BW_Receiver_RunWorkerCompleted; it shares localpt with UDPtx,
	''' which is why both set ReuseAddress.
	''' </summary>
	Dim UDPrx As UdpClient
	''' <summary>
	''' Sending socket, connected to the broadcast address so UDP_send can call Send without an
	''' endpoint.
	''' </summary>
	Dim UDPtx As UdpClient

	' TCP
	Dim TCPcon As TcpClient

	''' <summary>
	''' RunWorkerCompleted clears it and skips the receive, so each stop request is used up by
	''' exactly one worker completion.
	''' </summary>
	Dim closeasync As Boolean 'valore booleano per la chiusura delle comunicazioni asincrone

	''' <summary>
	''' Passed as the state object to BeginConnect; tcp_status does not read it.
	''' </summary>
	Private Structure clientSocketParameters
		Dim addrs As String
		Dim prt As Integer
	End Structure

	''' <summary>
	''' Connection state code: 0 not connected, 5 promoted to 6 by the timer, 6 connecting, 7
	''' connected, 9 connect error.
	''' </summary>
	Dim stato As Byte

	''' <summary>
	''' Start time of the current connect attempt. Timer_Conn refreshes it on every tick while stato
	''' is not 6, so it freezes only once a connect begins.
	''' </summary>
	Dim conn_timeout As Double

	''' <summary>
	''' Closing the form raises FormClosed, which closes the sockets and may end the process.
	''' </summary>
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Rebinds both UDP sockets to the local address in comboNetwork and restarts the
	''' receiver. closeasync asks the worker to stop. The loop waits at most 0.5 s for it, pumping
	''' messages so RunWorkerCompleted can run and clear the flag.
	''' </summary>
	Private Sub iniUDP()

		Dim now As Double
		now = DateAndTime.Timer

		Do While (BW_Receiver.IsBusy And (DateAndTime.Timer < (now + 0.5)))
			closeasync = True
			Application.DoEvents()
			Thread.Sleep(20)
		Loop

		' Both old sockets must be closed before the new ones bind the same endpoint.
		UDPtx.Close()
		UDPrx.Close()

		' All later traffic uses this address, so a change in comboNetwork only takes effect at the
		' next call here.
		localpt.Address = System.Net.IPAddress.Parse(comboNetwork.Text)

		' Receiver and sender both bind localpt with ReuseAddress, so the order of these two calls
		' does not change the binding.
		InitializeReceiver()
		InitializeSender()

		' The receive chain is restarted here; after a stop request it stays idle until this call.
		BW_Receiver.RunWorkerAsync()

		Application.DoEvents()
	End Sub

	''' <summary>
	''' Runs discovery. Each pass rebinds, waits 0.2 s, broadcasts "IXREREN" and listens for 0.5 s.
	''' The round lasts 5 / (bridges + 1) seconds: 5 s while none are found, 2.5 s once one is. If
	''' no bridge answers and comboNetwork has more local addresses, the user is asked whether to
	''' try the next one.
	''' </summary>
	Private Sub cmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFind.Click
		Dim now As Double

		' Results from a previous search belong to another device, so every settings field is
		' blanked.
		For i = 0 To 3
			newIP(i).Text = ""
			newMask(i).Text = ""
			newGate(i).Text = ""
		Next i

		newPort.Text = ""

		txtOutput.Text = label_bridge & " " & "0"
		' Commands stay disabled during the search because they would rebind the sockets in the
		' middle of it.
		cmdConn.Enabled = False
		cmdDisc.Enabled = False
		Send.Enabled = False
		Read.Enabled = False
		bt_Reset.Enabled = False


		comboDiscover.Items.Clear()
		comboDiscover.Text = ""
		comboMac.Items.Clear()
		comboMac.Text = ""
		ComboFirmware.Items.Clear()
		ComboFirmware.Text = ""

		Do
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

			' Start of the current round; the inner loop compares against it on every pass.
			Varie.TestTimer = DateAndTime.Timer
			comboDiscover.Items.Clear()
			' The limit is recomputed on each pass, so an answer shortens the round in progress:
			' with 2 bridges listed the limit becomes 5 / 3, about 1.67 s.
			Do While (DateAndTime.Timer < (Varie.TestTimer + (5.0 / (comboDiscover.Items.Count + 1))))

				iniUDP()

				now = DateAndTime.Timer
				' Short pause so the freshly started receiver is polling before the broadcast goes
				' out.
				Do While (DateAndTime.Timer < (now + 0.2))
					Application.DoEvents()
				Loop

				' Replies arrive through BW_Receiver_RunWorkerCompleted during the DoEvents wait
				' below, and UDP_Decode appends them to comboDiscover.
				UDP_send("IXREREN")

				now = DateAndTime.Timer
				Do While (DateAndTime.Timer < (now + 0.5))
					Application.DoEvents()
				Loop
				Application.DoEvents()
			Loop

			' The outer loop repeats only when nothing was found, another local address remains
			' and the user agrees to try it.
			If comboDiscover.Items.Count = 0 Then
				If comboNetwork.SelectedIndex < (comboNetwork.Items.Count() - 1) Then
					If MsgBox(message_altra, MsgBoxStyle.Information + MsgBoxStyle.YesNo, message_title(0)) = MsgBoxResult.Yes Then
						' Changing the index changes comboNetwork.Text, which iniUDP binds to on the
						' next pass.
						comboNetwork.SelectedIndex = comboNetwork.SelectedIndex + 1
					Else
						Exit Do
					End If
				Else
					Exit Do
				End If
			Else
				Exit Do
			End If
		Loop

		' Reached on every exit path, so the buttons come back on even when no bridge was found.
		cmdConn.Enabled = True
		cmdDisc.Enabled = True
		Send.Enabled = True
		Read.Enabled = True
		bt_Reset.Enabled = True
		Me.Cursor = System.Windows.Forms.Cursors.Default

	End Sub

	''' <summary>
	''' UDP_Decode fills comboDiscover, comboMac and ComboFirmware in step, so the same index picks
	''' the matching MAC and firmware. The settings fields are blanked because they described the
	''' previous device.
	''' </summary>
	Private Sub comboDiscover_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comboDiscover.SelectedIndexChanged
		For i = 0 To 3
			newIP(i).Text = ""
			newMask(i).Text = ""
			newGate(i).Text = ""
		Next i

		newPort.Text = ""

		comboMac.SelectedIndex = comboDiscover.SelectedIndex
		ComboFirmware.SelectedIndex = comboDiscover.SelectedIndex

	End Sub

	''' <summary>
	''' Lists the local addresses from WMI in comboNetwork, skipping any that contain "::". The
	''' selected index is set after every add.
	''' </summary>
	Private Sub FindNetworkCard()
		Try
			' Create a new ManagementObjectSearcher instance
			Dim objSearcher As New ManagementObjectSearcher("root\CIMV2", _
						"SELECT * FROM Win32_NetworkAdapterConfiguration")
			Dim objReturnCollection As ManagementObjectCollection
			Dim objItem As ManagementObject
			Dim arrIpAddresses() As String
			Dim strIpAddress As String


			' Execute the query and bind the returned collection
			' to the return collection object
			objReturnCollection = objSearcher.Get()

			' Enumerate through the list.
			For Each objItem In objReturnCollection
				' If IPAddress is NULL then go to the next item
				If objItem("IPAddress") Is Nothing Then
					' NOP
				Else
					' WMI returns IPAddress as a string array that can hold several addresses for
					' one adapter.
					arrIpAddresses = objItem("IPAddress")

					' Enumerate the array
					For Each strIpAddress In arrIpAddresses

						' If it is not an IP v6 address then add it
						If Not strIpAddress.Contains("::") Then
							comboNetwork.Items.Add(strIpAddress)
							' After a reload, the saved index is clamped to the entries added so
							' far. With Save_index 2, the first add selects 0, the second 1 and
							' the third 2.
							If Reset_from_appli = False Then
								comboNetwork.SelectedIndex = 0
							Else
								comboNetwork.SelectedIndex = Math.Min(Save_index, comboNetwork.Items.Count - 1)
							End If

						End If
					Next
				End If
			Next


		Catch objWEx As System.Management.ManagementException
			MessageBox.Show("An error occurred while querying for WMI data: " + objWEx.Message)
		End Try
	End Sub

	''' <summary>
	''' Exceptions are swallowed, so a failed send looks like a missing reply and the caller's retry
	''' loop handles it.
	''' </summary>
	Private Sub UDP_send(ByVal command As String)
		Dim sendbuff() As Byte

		Try
			' Chr and Encoding.Default both use the system ANSI code page, so on a single-byte
			' code page each Chr(n) in the command becomes byte n.
			sendbuff = Encoding.Default.GetBytes(command)

			UDPtx.DontFragment = False
			UDPtx.Send(sendbuff, sendbuff.Length)
		Catch UDP_send_exp As System.Exception

		End Try
	End Sub

	''' <summary>
	''' Runs on a worker thread and only waits: it polls every 20 ms until data is queued or
	''' closeasync asks it to stop. The read happens in RunWorkerCompleted on the UI thread, so
	''' UDP_Decode can update controls.
	''' </summary>
	Private Sub BW_Receiver_DoWork(ByVal sender As Object, _
		ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BW_Receiver.DoWork

		While (UDPrx.Available = 0 And Not closeasync)
			Application.DoEvents()
			Thread.Sleep(20)
		End While

	End Sub

	Private Sub BW_Receiver_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW_Receiver.RunWorkerCompleted

		Dim receivebuff() As Byte
		Dim remotept As New IPEndPoint(System.Net.IPAddress.Any, remoteport)

		Try
			' A stop request: the flag is cleared and the worker is not restarted, leaving it idle
			' for iniUDP.
			If closeasync Then
				closeasync = False
				Exit Sub
			End If
			' Receive fills remotept with the sender, and the 1000 ms ReceiveTimeout bounds the
			' wait. On an exception, such as a closed socket, the catch skips the restart below
			' and the chain stops until iniUDP restarts it.
			receivebuff = UDPrx.Receive(remotept)

			Varie.ricevuto = Encoding.Default.GetString(receivebuff)
			ip_connesso = remotept.Address.ToString()
			UDP_Decode(Varie.ricevuto)    ' inviato al parser 

			Varie.ricevuto = ""
			ip_connesso = ""

			' Restarting only after the decode means datagrams are handled one at a time, in
			' arrival order.
			BW_Receiver.RunWorkerAsync()
		Catch receive_exp As Exception

		End Try

	End Sub

	Private Sub InitializeSender()
		UDPtx = New UdpClient
		' ReuseAddress must be set before Bind so that this socket and UDPrx can share localpt.
		UDPtx.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
		UDPtx.Client.Bind(localpt)
		UDPtx.EnableBroadcast = True

		' EnableBroadcast above is needed before a broadcast destination can be used as the
		' default for Send.
		UDPtx.Connect(My.Settings.BroadcastAddress, remoteport)
	End Sub


	Private Sub InitializeReceiver()
		UDPrx = New UdpClient
		UDPrx.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
		UDPrx.Client.Bind(localpt)

		' Bounds the blocking Receive in the completion handler to 1 s.
		UDPrx.Client.ReceiveTimeout = 1000
	End Sub
	Private Sub tcpComm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' Each failing step is skipped. If comboNetwork is empty, Parse throws and localpt keeps
		' IPAddress.Any.
		On Error Resume Next
		flag_trasmesso = False

		' Must run before comboNetwork.Text is read on the next lines.
		FindNetworkCard()
		closeasync = False
		localpt.Address = System.Net.IPAddress.Parse(comboNetwork.Text)

		InitializeReceiver()
		InitializeSender()
		BW_Receiver.RunWorkerAsync()

		' Cleared only after FindNetworkCard has used it to pick the restored index.
		Reset_from_appli = False

		comboMac.Enabled = False
		comboMac.BackColor = Color.White
		ComboFirmware.Enabled = False
		ComboFirmware.BackColor = Color.White


		' The index order is the wire value: PROGS sends index + 48, and an "S" reply maps 0 to
		' TCP and any other digit to ModbusTCP.
		comboProt.Items.Add("TCP")
		comboProt.Items.Add("ModbusTCP")

		comboProt.SelectedIndex = 0

		' The list position is what goes on the wire. PROGB sends Chr(index + 48) and UDP_Decode
		' maps the digit back, so 9600 at index 5 travels as "5". Reordering or inserting rates
		' changes the meaning.
		ComboBaud.Items.Add("300")
		ComboBaud.Items.Add("600")
		ComboBaud.Items.Add("1200")
		ComboBaud.Items.Add("2400")
		ComboBaud.Items.Add("4800")
		ComboBaud.Items.Add("9600")
		ComboBaud.Items.Add("14400")
		ComboBaud.Items.Add("19200")
		ComboBaud.Items.Add("28800")
		ComboBaud.Items.Add("38400")
		ComboBaud.Items.Add("57600")
		ComboBaud.Items.Add("76800")
		ComboBaud.Items.Add("115200")
		ComboBaud.SelectedIndex = 5 'Setting di default a 9600 baud

		' Same index-as-digit coding as the baud list, used by PROGD and by "D" replies.
		ComboFrame.Items.Add("N81")
		ComboFrame.Items.Add("N82")
		ComboFrame.Items.Add("E71")
		ComboFrame.Items.Add("E81")
		ComboFrame.Items.Add("O71")
		ComboFrame.Items.Add("O81")
		ComboFrame.SelectedIndex = 0 'Setting di default a N81


		For i = 0 To 3
			newIP(i).Text = ""
			newMask(i).Text = ""
			newGate(i).Text = ""
		Next i
		newPort.Text = ""

		flag_mantieni_applicazione = False

		' lang.ini is read one line per control in fixed order, so inserting or dropping a line
		' shifts every text after it.
		fs = CreateObject("Scripting.FileSystemObject")
		If fs.FileExists(My.Application.Info.DirectoryPath & "\lang.ini") Then

			language = fs.OpenTextFile(My.Application.Info.DirectoryPath & "\lang.ini", _
										Scripting.IOMode.ForReading, False, Scripting.Tristate.TristateFalse)

			cmdFind.Text = language.ReadLine
			Send.Text = language.ReadLine
			Read.Text = language.ReadLine
			bt_Reset.text=language.ReadLine
			cmdConn.Text = language.ReadLine
			cmdDisc.Text = language.ReadLine
			cmdExit.Text = language.ReadLine

			lblRicercaBridge.Text = language.ReadLine
			lblIPB.Text = language.ReadLine
			lblMACB.Text = language.ReadLine
			lblFirm.Text = language.ReadLine

			lblImp1.Text = language.ReadLine
			lblImp2.Text = language.ReadLine
			lblImp3.Text = language.ReadLine
			lblImp4.Text = language.ReadLine
			lblImp5.Text = language.ReadLine
			lblImp6.Text = language.ReadLine
			lblImp7.Text = language.ReadLine
			FrameNew.Text = language.ReadLine
			FrameTest.Text = language.ReadLine

			lblImp8.Text = language.ReadLine

			lblImp9.Text = language.ReadLine

			lblTest3.Text = language.ReadLine
			lblTest1.Text = language.ReadLine
			lblTest2.Text = language.ReadLine
			lblTest4.Text = language.ReadLine

			stato_no_con = language.ReadLine
			stato_ricerca_con = language.ReadLine
			stato_connesso = language.ReadLine
			stato_err = language.ReadLine
			label_bridge = language.ReadLine

			message_body(0) = language.ReadLine ' Messaggio nella connessione via UDP
			message_title(0) = language.ReadLine
			message_body(1) = language.ReadLine ' Messaggio relativo allapplicazione
			message_title(1) = language.ReadLine
			message_body(2) = language.ReadLine ' Messaggio relativo alla applicazione
			message_title(2) = language.ReadLine
			message_body(3) = language.ReadLine ' Messaggio relativo alla applicazione
			message_title(3) = language.ReadLine
			message_body(4) = language.ReadLine ' Messaggio relativo alla applicazione
			message_body(5) = language.ReadLine ' Messaggio relativo alla applicazione
			message_title(4) = language.ReadLine

			lblNetwork.Text = language.ReadLine ' Testo label
			message_altra = language.ReadLine ' Messaggio relativo alla applicazione
			lb_test.Text = language.ReadLine ' Testo label

		End If
		language.Close()


		stato = 0


	End Sub

	''' <summary>
	''' Callback from BeginConnect on a pool thread; it only writes stato, and Timer_Conn acts on it
	''' on the UI thread. A failed connect leaves stato at 6, so the timer's 5 s timeout ends the
	''' attempt.
	''' </summary>
	Private Sub tcp_status(ByVal ar As System.IAsyncResult)
		If (Not TCPcon Is Nothing) Then
			If (TCPcon.Connected) Then
				stato = 7
			End If
		Else
			stato = 0
		End If

	End Sub
	Private Sub cmdConn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConn.Click

		On Error GoTo cmdConn_Click_Error

		cmdConn.Enabled = False


		' A new client on every click; the Connected check below is false on a fresh instance.
		TCPcon = New TcpClient

		TCPcon.Client.SendTimeout = 1000

		If TCPcon.Connected Then
			TCPcon.Close()
		End If

		Varie.ServerIP = comboDiscover.Text
		' PortIP is limited to 1–65535 by its Validating handler and is filled from the device's
		' port when a "P" reply is decoded.
		Varie.ServerPort = PortIP.Text

		Dim client As clientSocketParameters
		client.addrs = Varie.ServerIP
		client.prt = CInt(Varie.ServerPort)

		' Set before BeginConnect so the timer freezes conn_timeout and starts the 5 s timeout.
		stato = 6
		TCPcon.BeginConnect(Varie.ServerIP, CInt(Varie.ServerPort), New AsyncCallback(AddressOf tcp_status), client)
		Exit Sub

' Reached when CInt on the port text fails or BeginConnect throws; state 9 makes the timer show
' the error text.
cmdConn_Click_Error:
		stato = 9
		MsgBox(Me.message_body(0), MsgBoxStyle.Information, Me.message_title(0))

		cmdConn.Enabled = True

	End Sub


	''' <summary>
	''' Sends the text raw over the connected socket. Errors, including a TcpClient not yet created,
	''' are swallowed.
	''' </summary>
	Private Sub Bt_test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_test.Click
		Dim data_send() As Byte
		Try


			If TCPcon.Connected = True Then

				data_send = Encoding.Default.GetBytes(tb_test.Text)
				TCPcon.Client.Send(data_send)
			End If

		Catch Exc As Exception
		End Try

	End Sub
	''' <summary>
	''' Sets state 0 at once, so the next timer tick shows the not-connected text. A connect still
	''' pending (state 6) has its socket closed, as the timeout in Timer_Conn does.
	''' </summary>
	Private Sub cmdDisc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisc.Click
		' Nothing to close before the first connect attempt.
		If TCPcon Is Nothing Then Exit Sub

		If (TCPcon.Client Is Nothing = False) Then
			If TCPcon.Connected = True Then
				TCPcon.Close()
			ElseIf stato = 6 Then
				TCPcon.Client.Close()
			End If
		End If


		Bt_test.Enabled = False
		tb_test.Enabled = False

		cmdConn.Enabled = True
		stato = 0

	End Sub

	''' <summary>
	''' State 5 is promoted to 6 here; in every state other than 6, conn_timeout follows the clock.
	''' </summary>
	Private Sub Timer_Conn_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer_Conn.Tick
		If stato <> 6 Then
			If stato = 5 Then
				stato = 6
			End If

			conn_timeout = DateAndTime.Timer
		End If

		' Because conn_timeout is refreshed in every other state, this fires only in state 6. If
		' the last tick before the connect was at 10.0 s, the first tick after 15.0 s closes the
		' socket and returns to state 0.
		If DateAndTime.Timer > conn_timeout + 5 Then
			TCPcon.Client.Close()
			cmdConn.Enabled = True
			stato = 0
		End If

		If stato = 0 Then
			connesso.Text = stato_no_con
		End If
		If stato = 6 Then
			connesso.Text = stato_ricerca_con
		End If
		' The test controls are enabled here and turned off again only by cmdDisc_Click.
		If stato = 7 Then
			connesso.Text = stato_connesso
			Bt_test.Enabled = True
			tb_test.Enabled = True
		End If

		If stato = 9 Then
			connesso.Text = stato_err
		End If

	End Sub

	Private Sub Form_Terminato()
		On Error Resume Next

		' End stops the whole process at once, without further form events.
		TCPcon.Close()

		End
	End Sub

	Private Sub tcpComm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		On Error Resume Next

		' Stops the receive chain before its socket is closed, so the completion handler returns
		' without reading.
		closeasync = True	'valore booleano di chiusura operazioni asincrone UDPRecive

		UDPrx.Close()
		UDPtx.Close()

		TCPcon.Close()

		' Load sets this flag to False, so the process ends unless other code sets it after Load.
		If Not Varie.flag_mantieni_applicazione Then
			End
		End If
	End Sub
	''' <summary>
	''' newGate is a control array of four octet boxes. Non-numeric or out-of-range text becomes
	''' "0", so "300" becomes "0", while decimal text such as "12.5" passes the range test.
	''' </summary>
	Private Sub newGate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles newGate.Validating
		Dim Index As Short = newGate.GetIndex(eventSender)

		If Not IsNumeric(newGate(Index).Text) Then
			newGate(Index).Text = "0"
		ElseIf (Val(newGate(Index).Text) < 0) Or (Val(newGate(Index).Text) > 255) Then
			newGate(Index).Text = "0"
		End If
	End Sub
	''' <summary>
	''' Same 0–255 octet rule for the IP boxes, whose values are later sent with CInt and Chr.
	''' </summary>
	Private Sub newIP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles newIP.Validating
		Dim Index As Short = newIP.GetIndex(eventSender)

		If Not IsNumeric(newIP(Index).Text) Then
			newIP(Index).Text = "0"
		ElseIf (Val(newIP(Index).Text) < 0) Or (Val(newIP(Index).Text) > 255) Then
			newIP(Index).Text = "0"
		End If
	End Sub
	''' <summary>
	''' Same 0–255 octet rule for the mask boxes.
	''' </summary>
	Private Sub newMask_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles newMask.Validating
		Dim Index As Short = newMask.GetIndex(eventSender)

		If Not IsNumeric(newMask(Index).Text) Then
			newMask(Index).Text = "0"
		ElseIf (Val(newMask(Index).Text) < 0) Or (Val(newMask(Index).Text) > 255) Then
			newMask(Index).Text = "0"
		End If
	End Sub
	''' <summary>
	''' The text is left-padded with spaces to five characters because PROGP sends it unchanged and
	''' a "P" reply is read back as five characters. "502" becomes "  502", and the four-character "
	''' 502" fallback also ends up five characters long.
	''' </summary>
	Private Sub newPort_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles newPort.Validating
		If Not IsNumeric(newPort.Text) Then
			newPort.Text = "502"
		End If

		If (Val(newPort.Text) < 1) Or (Val(newPort.Text) > 65535) Then
			newPort.Text = " 502"
		End If

		If Len(newPort.Text) < 5 Then
			For i = 0 To (5 - (Len(newPort.Text))) - 1
				newPort.Text = " " + newPort.Text
			Next
		End If
	End Sub
	''' <summary>
	''' Port for the test TCP connection only; unlike newPort, it is not padded.
	''' </summary>
	Private Sub PortIP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles PortIP.Validating
		If Not IsNumeric(PortIP.Text) Then
			PortIP.Text = 502
		ElseIf (Val(PortIP.Text) > 65535) Or (Val(PortIP.Text) < 1) Then
			PortIP.Text = 502
		End If
	End Sub
	Private Sub Read_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Read.Click
		Dim now As Double

		Read.Enabled = False

		Me.Cursor = System.Windows.Forms.Cursors.AppStarting

		' Rebinding first gives the read sequence fresh sockets and a running receiver, and the
		' 0.2 s pause lets the receiver start polling.
		iniUDP()

		now = DateAndTime.Timer
		Do While (DateAndTime.Timer < (now + 0.2))
			Application.DoEvents()
		Loop

		' Each reply fills its field through UDP_Decode while leggi_UDP waits.
		leggi_UDP()

		Me.Cursor = System.Windows.Forms.Cursors.Default

		Read.Enabled = True

	End Sub
	Private Sub bt_Reset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt_Reset.Click
		On Error Resume Next

		bt_Reset.Enabled = False

		Me.Cursor = System.Windows.Forms.Cursors.AppStarting

		For i = 0 To 3
			newIP(i).Text = ""
			newMask(i).Text = ""
			newGate(i).Text = ""
		Next
		newPort.Text = ""

		' Any TCP connection is dropped first, because the reset reloads the form.
		cmdDisc_Click(cmdDisc, New System.EventArgs())

		iniUDP()

		reset_UDP()

		Me.Cursor = System.Windows.Forms.Cursors.Default
		bt_Reset.Enabled = True
	End Sub
	''' <summary>
	''' Programming is followed by a reset so the device picks up the new settings. The reset then
	''' reloads the form, clearing the fields just sent.
	''' </summary>
	Private Sub Send_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Send.Click
		On Error Resume Next

		Send.Enabled = False

		Me.Cursor = System.Windows.Forms.Cursors.AppStarting

		iniUDP()

		programma_UDP()

		bt_Reset_Click(bt_Reset, New System.EventArgs())


		Send.Enabled = True


		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	Private Sub UDP_Decode(ByVal strData As String)

		' Also keeps the Substring(6, 1) checks below in range, since every string that gets past
		' here has at least seven characters.
		If (strData.Length < 7) Then
			Exit Sub
		End If

		' Discovery reply: a 21-character header, the MAC text at characters 22–38 and an
		' 8-character firmware string at 39–46, with Mid positions counted from 1.
		If (Mid(strData, 1, 21) = "Trovato IXREREN Ether") Then
			For i = 1 To comboDiscover.Items.Count
				' A repeated answer with the same address and MAC jumps past the rest of the
				' method, so repeated broadcasts add no duplicate rows.
				If ((comboDiscover.Items(i - 1) = ip_connesso) AndAlso (comboMac.Items(i - 1) = Mid(strData, 22, 17))) Then
					GoTo Next_decode
				End If
			Next

			comboDiscover.Items.Add(ip_connesso)
			comboMac.Items.Add(Mid(strData, 22, 17))

			ComboFirmware.Items.Add(Mid(strData, 39, 8))


			comboDiscover.SelectedIndex = comboDiscover.Items.Count - 1
			txtOutput.Text = label_bridge & " " & comboDiscover.Items.Count
		ElseIf Mid(strData, 7, 1) = "I" Then
			newIP(0).Text = CStr(Asc(Mid(strData, 8, 1)))
			newIP(1).Text = CStr(Asc(Mid(strData, 9, 1)))
			newIP(2).Text = CStr(Asc(Mid(strData, 10, 1)))
			newIP(3).Text = CStr(Asc(Mid(strData, 11, 1)))
			flag_trasmesso = True
		ElseIf Mid(strData, 7, 1) = "M" Then
			newMask(0).Text = CStr(Asc(Mid(strData, 8, 1)))
			newMask(1).Text = CStr(Asc(Mid(strData, 9, 1)))
			newMask(2).Text = CStr(Asc(Mid(strData, 10, 1)))
			newMask(3).Text = CStr(Asc(Mid(strData, 11, 1)))
			flag_trasmesso = True
		ElseIf Mid(strData, 7, 1) = "G" Then
			newGate(0).Text = CStr(Asc(Mid(strData, 8, 1)))
			newGate(1).Text = CStr(Asc(Mid(strData, 9, 1)))
			newGate(2).Text = CStr(Asc(Mid(strData, 10, 1)))
			newGate(3).Text = CStr(Asc(Mid(strData, 11, 1)))
			flag_trasmesso = True
		ElseIf Mid(strData, 7, 1) = "P" Then
			' Five characters, matching the padded form newPort uses; it is copied to PortIP so
			' the test connection uses the device's port.
			newPort.Text = Mid(strData, 8, 5)
			PortIP.Text = newPort.Text
			flag_trasmesso = True
		ElseIf Mid(strData, 7, 1) = "B" Then
			' Digit minus 48 gives the list index, so "5" selects 9600.
			ComboBaud.SelectedIndex = Asc(Mid(strData, 8, 1)) - 48
			flag_trasmesso = True
		ElseIf Mid(strData, 7, 1) = "D" Then
			ComboFrame.SelectedIndex = Asc(Mid(strData, 8, 1)) - 48
			flag_trasmesso = True

		ElseIf Mid(strData, 7, 1) = "S" Then
			newProtocol = Mid(strData, 8, 1)
			' newProtocol is a Byte, so the assignment turns the one-digit text into its number. 0
			' selects TCP and any other digit selects ModbusTCP.
			If newProtocol = 0 Then
				comboProt.SelectedIndex = 0
			Else
				comboProt.SelectedIndex = 1
			End If
			flag_trasmesso = True
		End If

		' Substring is zero-based, so these tests look at character 6 (a command letter) followed
		' by character 7 with code 6. Any such acknowledgement sets flag_trasmesso for the waiting
		' sequence.
		If (strData.Substring(5, 1) = "I") And (Asc(strData.Substring(6, 1)) = 6) Then
			flag_trasmesso = True
		End If
		If (strData.Substring(5, 1) = "M") And (Asc(strData.Substring(6, 1)) = 6) Then
			flag_trasmesso = True
		End If
		If (strData.Substring(5, 1) = "G") And (Asc(strData.Substring(6, 1)) = 6) Then
			flag_trasmesso = True
		End If
		If (strData.Substring(5, 1) = "P") And (Asc(strData.Substring(6, 1)) = 6) Then
			flag_trasmesso = True
		End If
		If (strData.Substring(5, 1) = "B") And (Asc(strData.Substring(6, 1)) = 6) Then
			flag_trasmesso = True
		End If
		If (strData.Substring(5, 1) = "D") And (Asc(strData.Substring(6, 1)) = 6) Then
			flag_trasmesso = True
		End If
		If (strData.Substring(5, 1) = "S") And (Asc(strData.Substring(6, 1)) = 6) Then
			flag_trasmesso = True
		End If

		If (strData.Substring(5, 1) = "E") And (Asc(strData.Substring(6, 1)) = 6) Then
			flag_trasmesso = True
		End If
		If (strData.Substring(5, 1) = "R") And (Asc(strData.Substring(6, 1)) = 6) Then
			flag_trasmesso = True
		End If

' Duplicate discovery replies land here and skip the acknowledgement checks.
Next_decode:

	End Sub

	''' <summary>
	''' Sends the eight settings in order (I, M, G, P, B, D, S, E). Each command is STX (Chr(2)),
	''' "PROG" and a letter, the six MAC bytes, a payload, then EOT (Chr(4)). Each step sends, waits
	''' up to 2 s (3 s for E) for flag_trasmesso, and on a miss rebinds and retries.
	''' </summary>
	Private Sub programma_UDP()
		Dim temp_MAC As String

		' Non-numeric text in an octet box, or a MAC with fewer than six parts, jumps to the error
		' message.
		On Error GoTo programma_UDP_Error

		txtMAC = Split(comboMac.Text, ":")
		errCount = 0
		' Hex_To_Dec turns each hex pair into a number, which Chr makes one byte, so "0A" becomes
		' Chr(10).
		temp_MAC = Chr(Hex_To_Dec(txtMAC(0))) _
					 + Chr(Hex_To_Dec(txtMAC(1))) _
					 + Chr(Hex_To_Dec(txtMAC(2))) _
					 + Chr(Hex_To_Dec(txtMAC(3))) _
					 + Chr(Hex_To_Dec(txtMAC(4))) _
					 + Chr(Hex_To_Dec(txtMAC(5)))

		Do
			TestTimer = DateAndTime.Timer
			' Pause of up to 0.5 s before sending; it ends early only if flag_trasmesso is already
			' set.
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			' Payload is the four octets as single bytes, each 0–255 after validation.
			UDP_send(Chr(&H2) & "PROGI" & temp_MAC _
							 + Chr(CInt(newIP(0).Text)) _
							 + Chr(CInt(newIP(1).Text)) _
							 + Chr(CInt(newIP(2).Text)) _
							 + Chr(CInt(newIP(3).Text)) _
							 + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 2)))
				Application.DoEvents()
			Loop
			' Retry count: misses with errCount 0 to 3 retry, and the miss with errCount 4 aborts,
			' so a step gets five sends at most.
			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			' Rebinding between retries also restarts a receive chain that an exception may have
			' stopped.
			iniUDP()
		Loop

		' Cleared so the next step waits for its own acknowledgement and not this one.
		flag_trasmesso = False
		errCount = 0

		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGM" & temp_MAC _
							 + Chr(CInt(newMask(0).Text)) _
							 + Chr(CInt(newMask(1).Text)) _
							 + Chr(CInt(newMask(2).Text)) _
							 + Chr(CInt(newMask(3).Text)) _
							 + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 2)))
				Application.DoEvents()
			Loop
			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0


		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGG" & temp_MAC _
							 + Chr(CInt(newGate(0).Text)) _
							 + Chr(CInt(newGate(1).Text)) _
							 + Chr(CInt(newGate(2).Text)) _
							 + Chr(CInt(newGate(3).Text)) + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And ((DateAndTime.Timer < (TestTimer + 2))))
				Application.DoEvents()
			Loop
			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0


		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			newPortStr = newPort.Text
			' The port goes out as the five-character padded text, not as bytes.
			UDP_send(Chr(&H2) & "PROGP" & temp_MAC & newPortStr + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And ((DateAndTime.Timer < (TestTimer + 2))))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0


		'-----
		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			' Index as an ASCII digit, the inverse of the "B" decode.
			UDP_send(Chr(&H2) & "PROGB" & temp_MAC & Chr(ComboBaud.SelectedIndex + 48) + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 2)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0


		'---
		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop
			UDP_send(Chr(&H2) & "PROGD" & temp_MAC & Chr(ComboFrame.SelectedIndex + 48) + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 2)))
				Application.DoEvents()
			Loop

			If flag_trasmesso = True Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0
		'--
		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGS" & temp_MAC & Chr(comboProt.SelectedIndex + 48) + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 2)))
				Application.DoEvents()
			Loop

			If flag_trasmesso = True Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0
		'---
		Do
			TestTimer = DateAndTime.Timer

			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			' PROGE has no payload and gets a longer 3 s wait.
			UDP_send(Chr(&H2) & "PROGE" & temp_MAC & Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 3)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0


		' Shown only after all eight steps were acknowledged; any abort exits earlier.
		MsgBox(Me.message_body(2), MsgBoxStyle.Information, Me.message_title(2))
		Exit Sub

programma_UDP_Error:

		MsgBox(Me.message_body(3), MsgBoxStyle.Critical, Me.message_title(3))

	End Sub

	''' <summary>
	''' Requests each setting with "PROGL" plus a letter, using the same retry scheme with shorter
	''' waits (0.2 s before, 0.5 s after). UDP_Decode fills the matching field from each reply, and
	''' that reply also sets flag_trasmesso.
	''' </summary>
	Private Sub leggi_UDP()
		Dim temp_MAC As String

		On Error Resume Next

		txtMAC = Split(comboMac.Text, ":")
		errCount = 0

		temp_MAC = Chr(Hex_To_Dec(txtMAC(0))) _
					 + Chr(Hex_To_Dec(txtMAC(1))) _
					 + Chr(Hex_To_Dec(txtMAC(2))) _
					 + Chr(Hex_To_Dec(txtMAC(3))) _
					 + Chr(Hex_To_Dec(txtMAC(4))) _
					 + Chr(Hex_To_Dec(txtMAC(5)))

		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.2)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGLI" & temp_MAC + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		' Cleared so the next request is not taken as answered by this reply.
		flag_trasmesso = False
		errCount = 0

		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.2)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGLM" & temp_MAC + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0


		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.2)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGLG" & temp_MAC + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0

		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.2)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGLP" & temp_MAC + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0

		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.2)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGLB" & temp_MAC + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0

		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.2)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGLS" & temp_MAC + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0

		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.2)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGLD" & temp_MAC + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.5)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0

	End Sub
	''' <summary>
	''' Sends PROGR with a 3 s wait per attempt. Whether or not it is acknowledged, it stores the
	''' selected local address index and calls ReloadTcpComm; FindNetworkCard uses Save_index when
	''' Reset_from_appli is True.
	''' </summary>
	Private Sub reset_UDP()
		Dim temp_MAC As String

		On Error Resume Next

		txtMAC = Split(comboMac.Text, ":")
		errCount = 0

		temp_MAC = Chr(Hex_To_Dec(txtMAC(0))) _
					 + Chr(Hex_To_Dec(txtMAC(1))) _
					 + Chr(Hex_To_Dec(txtMAC(2))) _
					 + Chr(Hex_To_Dec(txtMAC(3))) _
					 + Chr(Hex_To_Dec(txtMAC(4))) _
					 + Chr(Hex_To_Dec(txtMAC(5)))

		Do
			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 0.2)))
				Application.DoEvents()
			Loop

			UDP_send(Chr(&H2) & "PROGR" & temp_MAC + Chr(&H4))

			TestTimer = DateAndTime.Timer
			Do While ((Not flag_trasmesso) And (DateAndTime.Timer < (TestTimer + 3)))
				Application.DoEvents()
			Loop

			If flag_trasmesso Then Exit Do
			If errCount >= 4 Then
				MsgBox(Me.message_body(1), MsgBoxStyle.Critical, Me.message_title(1))
				errCount = 0
				' Saved before the reload so the same local address can be selected again.
				Save_index = comboNetwork.SelectedIndex
				ReloadTcpComm()
				Exit Sub
			End If
			errCount = errCount + 1
			iniUDP()
		Loop

		flag_trasmesso = False
		errCount = 0

		Save_index = comboNetwork.SelectedIndex

		ReloadTcpComm()


		' After the reload, the fields are blank and the commands disabled; cmdFind_Click turns
		' them back on after a new search.
		For i = 0 To 3
			newIP(i).Text = ""
			newMask(i).Text = ""
			newGate(i).Text = ""
		Next

		newPort.Text = ""

		txtOutput.Text = label_bridge & " " & "0"
		cmdConn.Enabled = False
		cmdDisc.Enabled = False
		Send.Enabled = False
		Read.Enabled = False
		bt_Reset.Enabled = False

		comboDiscover.Items.Clear()
		comboDiscover.Text = ""
		comboMac.Items.Clear()
		comboMac.Text = ""
		ComboFirmware.Items.Clear()
		ComboFirmware.Text = ""

	End Sub
End Class
