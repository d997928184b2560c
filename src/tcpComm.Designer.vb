<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class tcpComm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Static fTerminatingCalled As Boolean
		If Disposing Then
			If Not fTerminatingCalled Then
				Form_Terminato()
				fTerminatingCalled = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents comboNetwork As System.Windows.Forms.ComboBox
	Public WithEvents ComboFirmware As System.Windows.Forms.ComboBox
	Public WithEvents comboMac As System.Windows.Forms.ComboBox
	Public WithEvents comboDiscover As System.Windows.Forms.ComboBox
	Public WithEvents Picture As System.Windows.Forms.PictureBox
	Public WithEvents cmdConn As System.Windows.Forms.Button
	Public WithEvents cmdDisc As System.Windows.Forms.Button
	Public WithEvents PortIP As System.Windows.Forms.TextBox
	Public WithEvents connesso As System.Windows.Forms.TextBox
	Public WithEvents lblTest1 As System.Windows.Forms.Label
	Public WithEvents lblTest4 As System.Windows.Forms.Label
	Public WithEvents lblTest3 As System.Windows.Forms.Label
	Public WithEvents lblTest2 As System.Windows.Forms.Label
	Public WithEvents FrameTest As System.Windows.Forms.GroupBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents Timer_Conn As System.Windows.Forms.Timer
	Public WithEvents txtOutput As System.Windows.Forms.TextBox
	Public WithEvents cmdFind As System.Windows.Forms.Button
	Public WithEvents Read As System.Windows.Forms.Button
	Public WithEvents Send As System.Windows.Forms.Button
	Public WithEvents ComboFrame As System.Windows.Forms.ComboBox
	Public WithEvents ComboBaud As System.Windows.Forms.ComboBox
	Public WithEvents _newGate_3 As System.Windows.Forms.TextBox
	Public WithEvents _newGate_2 As System.Windows.Forms.TextBox
	Public WithEvents _newGate_1 As System.Windows.Forms.TextBox
	Public WithEvents _newGate_0 As System.Windows.Forms.TextBox
	Public WithEvents comboProt As System.Windows.Forms.ComboBox
	Public WithEvents newPort As System.Windows.Forms.TextBox
	Public WithEvents _newMask_3 As System.Windows.Forms.TextBox
	Public WithEvents _newMask_2 As System.Windows.Forms.TextBox
	Public WithEvents _newMask_1 As System.Windows.Forms.TextBox
	Public WithEvents _newMask_0 As System.Windows.Forms.TextBox
	Public WithEvents _newIP_3 As System.Windows.Forms.TextBox
	Public WithEvents _newIP_2 As System.Windows.Forms.TextBox
	Public WithEvents _newIP_1 As System.Windows.Forms.TextBox
	Public WithEvents _newIP_0 As System.Windows.Forms.TextBox
	Public WithEvents lblImp7 As System.Windows.Forms.Label
	Public WithEvents lblImp9 As System.Windows.Forms.Label
	Public WithEvents lblImp6 As System.Windows.Forms.Label
	Public WithEvents lblImp8 As System.Windows.Forms.Label
	Public WithEvents lblImp3 As System.Windows.Forms.Label
	Public WithEvents lblImp5 As System.Windows.Forms.Label
	Public WithEvents lblImp4 As System.Windows.Forms.Label
	Public WithEvents lblImp2 As System.Windows.Forms.Label
	Public WithEvents lblImp1 As System.Windows.Forms.Label
	Public WithEvents FrameNew As System.Windows.Forms.GroupBox
	Public WithEvents lblNetwork As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblFirm As System.Windows.Forms.Label
	Public WithEvents lblMACB As System.Windows.Forms.Label
	Public WithEvents lblIPB As System.Windows.Forms.Label
	Public WithEvents lblRicercaBridge As System.Windows.Forms.Label
	Public WithEvents newGate As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents newIP As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents newMask As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tcpComm))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.comboNetwork = New System.Windows.Forms.ComboBox()
    Me.ComboFirmware = New System.Windows.Forms.ComboBox()
    Me.comboMac = New System.Windows.Forms.ComboBox()
    Me.comboDiscover = New System.Windows.Forms.ComboBox()
    Me.Picture = New System.Windows.Forms.PictureBox()
    Me.FrameTest = New System.Windows.Forms.GroupBox()
    Me.lb_test = New System.Windows.Forms.Label()
    Me.tb_test = New System.Windows.Forms.TextBox()
    Me.Bt_test = New System.Windows.Forms.Button()
    Me.cmdConn = New System.Windows.Forms.Button()
    Me.cmdDisc = New System.Windows.Forms.Button()
    Me.PortIP = New System.Windows.Forms.TextBox()
    Me.connesso = New System.Windows.Forms.TextBox()
    Me.lblTest1 = New System.Windows.Forms.Label()
    Me.lblTest4 = New System.Windows.Forms.Label()
    Me.lblTest3 = New System.Windows.Forms.Label()
    Me.lblTest2 = New System.Windows.Forms.Label()
    Me.cmdExit = New System.Windows.Forms.Button()
    Me.Timer_Conn = New System.Windows.Forms.Timer(Me.components)
    Me.txtOutput = New System.Windows.Forms.TextBox()
    Me.cmdFind = New System.Windows.Forms.Button()
    Me.FrameNew = New System.Windows.Forms.GroupBox()
    Me.bt_Reset = New System.Windows.Forms.Button()
    Me.Read = New System.Windows.Forms.Button()
    Me.Send = New System.Windows.Forms.Button()
    Me.ComboFrame = New System.Windows.Forms.ComboBox()
    Me.ComboBaud = New System.Windows.Forms.ComboBox()
    Me._newGate_3 = New System.Windows.Forms.TextBox()
    Me._newGate_2 = New System.Windows.Forms.TextBox()
    Me._newGate_1 = New System.Windows.Forms.TextBox()
    Me._newGate_0 = New System.Windows.Forms.TextBox()
    Me.comboProt = New System.Windows.Forms.ComboBox()
    Me.newPort = New System.Windows.Forms.TextBox()
    Me._newMask_3 = New System.Windows.Forms.TextBox()
    Me._newMask_2 = New System.Windows.Forms.TextBox()
    Me._newMask_1 = New System.Windows.Forms.TextBox()
    Me._newMask_0 = New System.Windows.Forms.TextBox()
    Me._newIP_3 = New System.Windows.Forms.TextBox()
    Me._newIP_2 = New System.Windows.Forms.TextBox()
    Me._newIP_1 = New System.Windows.Forms.TextBox()
    Me._newIP_0 = New System.Windows.Forms.TextBox()
    Me.lblImp7 = New System.Windows.Forms.Label()
    Me.lblImp9 = New System.Windows.Forms.Label()
    Me.lblImp6 = New System.Windows.Forms.Label()
    Me.lblImp8 = New System.Windows.Forms.Label()
    Me.lblImp3 = New System.Windows.Forms.Label()
    Me.lblImp5 = New System.Windows.Forms.Label()
    Me.lblImp4 = New System.Windows.Forms.Label()
    Me.lblImp2 = New System.Windows.Forms.Label()
    Me.lblImp1 = New System.Windows.Forms.Label()
    Me.lblNetwork = New System.Windows.Forms.Label()
    Me.lblVersion = New System.Windows.Forms.Label()
    Me.lblFirm = New System.Windows.Forms.Label()
    Me.lblMACB = New System.Windows.Forms.Label()
    Me.lblIPB = New System.Windows.Forms.Label()
    Me.lblRicercaBridge = New System.Windows.Forms.Label()
    Me.newGate = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
    Me.newIP = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
    Me.newMask = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
    Me.BW_Receiver = New System.ComponentModel.BackgroundWorker()
    CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.FrameTest.SuspendLayout()
    Me.FrameNew.SuspendLayout()
    CType(Me.newGate, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.newIP, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.newMask, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'comboNetwork
    '
    Me.comboNetwork.Cursor = System.Windows.Forms.Cursors.Default
    Me.comboNetwork.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.comboNetwork.ForeColor = System.Drawing.SystemColors.WindowText
    Me.comboNetwork.Location = New System.Drawing.Point(590, 9)
    Me.comboNetwork.Name = "comboNetwork"
    Me.comboNetwork.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comboNetwork.Size = New System.Drawing.Size(253, 24)
    Me.comboNetwork.TabIndex = 50
    '
    'ComboFirmware
    '
    Me.ComboFirmware.Cursor = System.Windows.Forms.Cursors.Default
    Me.ComboFirmware.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
    Me.ComboFirmware.Enabled = False
    Me.ComboFirmware.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ComboFirmware.ForeColor = System.Drawing.SystemColors.WindowText
    Me.ComboFirmware.Location = New System.Drawing.Point(168, 198)
    Me.ComboFirmware.Name = "ComboFirmware"
    Me.ComboFirmware.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ComboFirmware.Size = New System.Drawing.Size(262, 34)
    Me.ComboFirmware.TabIndex = 4
    '
    'comboMac
    '
    Me.comboMac.Cursor = System.Windows.Forms.Cursors.Default
    Me.comboMac.DropDownHeight = 105
    Me.comboMac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
    Me.comboMac.Enabled = False
    Me.comboMac.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.comboMac.ForeColor = System.Drawing.SystemColors.WindowText
    Me.comboMac.IntegralHeight = False
    Me.comboMac.Location = New System.Drawing.Point(168, 154)
    Me.comboMac.Name = "comboMac"
    Me.comboMac.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comboMac.Size = New System.Drawing.Size(262, 34)
    Me.comboMac.TabIndex = 3
    '
    'comboDiscover
    '
    Me.comboDiscover.BackColor = System.Drawing.SystemColors.Window
    Me.comboDiscover.Cursor = System.Windows.Forms.Cursors.Default
    Me.comboDiscover.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.comboDiscover.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.comboDiscover.ForeColor = System.Drawing.SystemColors.WindowText
    Me.comboDiscover.ItemHeight = 22
    Me.comboDiscover.Location = New System.Drawing.Point(168, 112)
    Me.comboDiscover.Name = "comboDiscover"
    Me.comboDiscover.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comboDiscover.Size = New System.Drawing.Size(262, 30)
    Me.comboDiscover.TabIndex = 2
    '
    'Picture
    '
    Me.Picture.BackColor = System.Drawing.SystemColors.Window
    Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Picture.Cursor = System.Windows.Forms.Cursors.Default
    Me.Picture.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Picture.Image = CType(resources.GetObject("Picture.Image"), System.Drawing.Image)
    Me.Picture.Location = New System.Drawing.Point(448, 43)
    Me.Picture.Name = "Picture"
    Me.Picture.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Picture.Size = New System.Drawing.Size(395, 192)
    Me.Picture.TabIndex = 40
    Me.Picture.TabStop = False
    '
    'FrameTest
    '
    Me.FrameTest.Controls.Add(Me.lb_test)
    Me.FrameTest.Controls.Add(Me.tb_test)
    Me.FrameTest.Controls.Add(Me.Bt_test)
    Me.FrameTest.Controls.Add(Me.cmdConn)
    Me.FrameTest.Controls.Add(Me.cmdDisc)
    Me.FrameTest.Controls.Add(Me.PortIP)
    Me.FrameTest.Controls.Add(Me.connesso)
    Me.FrameTest.Controls.Add(Me.lblTest1)
    Me.FrameTest.Controls.Add(Me.lblTest4)
    Me.FrameTest.Controls.Add(Me.lblTest3)
    Me.FrameTest.Controls.Add(Me.lblTest2)
    Me.FrameTest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FrameTest.ForeColor = System.Drawing.SystemColors.ControlText
    Me.FrameTest.Location = New System.Drawing.Point(448, 241)
    Me.FrameTest.Name = "FrameTest"
    Me.FrameTest.Padding = New System.Windows.Forms.Padding(0)
    Me.FrameTest.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.FrameTest.Size = New System.Drawing.Size(395, 355)
    Me.FrameTest.TabIndex = 35
    Me.FrameTest.TabStop = False
    Me.FrameTest.Text = "Test connessione Bridge"
    '
    'lb_test
    '
    Me.lb_test.Cursor = System.Windows.Forms.Cursors.Default
    Me.lb_test.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lb_test.Location = New System.Drawing.Point(244, 211)
    Me.lb_test.Name = "lb_test"
    Me.lb_test.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lb_test.Size = New System.Drawing.Size(137, 19)
    Me.lb_test.TabIndex = 50
    Me.lb_test.Text = "Stringa test"
    Me.lb_test.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'tb_test
    '
    Me.tb_test.AcceptsReturn = True
    Me.tb_test.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.tb_test.Enabled = False
    Me.tb_test.ForeColor = System.Drawing.SystemColors.WindowText
    Me.tb_test.Location = New System.Drawing.Point(251, 233)
    Me.tb_test.MaxLength = 5
    Me.tb_test.Name = "tb_test"
    Me.tb_test.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.tb_test.Size = New System.Drawing.Size(130, 26)
    Me.tb_test.TabIndex = 49
    Me.tb_test.Text = "TEST"
    '
    'Bt_test
    '
    Me.Bt_test.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Bt_test.BackColor = System.Drawing.SystemColors.Control
    Me.Bt_test.Cursor = System.Windows.Forms.Cursors.Default
    Me.Bt_test.Enabled = False
    Me.Bt_test.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Bt_test.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Bt_test.Location = New System.Drawing.Point(142, 302)
    Me.Bt_test.Name = "Bt_test"
    Me.Bt_test.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Bt_test.Size = New System.Drawing.Size(113, 44)
    Me.Bt_test.TabIndex = 48
    Me.Bt_test.Text = "TEST"
    Me.Bt_test.UseVisualStyleBackColor = True
    '
    'cmdConn
    '
    Me.cmdConn.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.cmdConn.BackColor = System.Drawing.SystemColors.Control
    Me.cmdConn.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdConn.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdConn.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdConn.Location = New System.Drawing.Point(23, 302)
    Me.cmdConn.Name = "cmdConn"
    Me.cmdConn.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdConn.Size = New System.Drawing.Size(113, 44)
    Me.cmdConn.TabIndex = 25
    Me.cmdConn.Text = "CONNETTI"
    Me.cmdConn.UseVisualStyleBackColor = True
    '
    'cmdDisc
    '
    Me.cmdDisc.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.cmdDisc.BackColor = System.Drawing.SystemColors.Control
    Me.cmdDisc.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdDisc.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdDisc.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdDisc.Location = New System.Drawing.Point(268, 302)
    Me.cmdDisc.Name = "cmdDisc"
    Me.cmdDisc.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdDisc.Size = New System.Drawing.Size(113, 44)
    Me.cmdDisc.TabIndex = 26
    Me.cmdDisc.Text = "DISCONNETTI"
    Me.cmdDisc.UseVisualStyleBackColor = True
    '
    'PortIP
    '
    Me.PortIP.AcceptsReturn = True
    Me.PortIP.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.PortIP.ForeColor = System.Drawing.SystemColors.WindowText
    Me.PortIP.Location = New System.Drawing.Point(19, 155)
    Me.PortIP.MaxLength = 5
    Me.PortIP.Name = "PortIP"
    Me.PortIP.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.PortIP.Size = New System.Drawing.Size(94, 26)
    Me.PortIP.TabIndex = 23
    Me.PortIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'connesso
    '
    Me.connesso.AcceptsReturn = True
    Me.connesso.BackColor = System.Drawing.Color.Silver
    Me.connesso.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.connesso.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.connesso.Location = New System.Drawing.Point(19, 233)
    Me.connesso.MaxLength = 0
    Me.connesso.Name = "connesso"
    Me.connesso.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.connesso.Size = New System.Drawing.Size(206, 26)
    Me.connesso.TabIndex = 24
    Me.connesso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblTest1
    '
    Me.lblTest1.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblTest1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTest1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblTest1.Location = New System.Drawing.Point(9, 36)
    Me.lblTest1.Name = "lblTest1"
    Me.lblTest1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblTest1.Size = New System.Drawing.Size(383, 82)
    Me.lblTest1.TabIndex = 47
    Me.lblTest1.Text = resources.GetString("lblTest1.Text")
    '
    'lblTest4
    '
    Me.lblTest4.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblTest4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblTest4.Location = New System.Drawing.Point(19, 138)
    Me.lblTest4.Name = "lblTest4"
    Me.lblTest4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblTest4.Size = New System.Drawing.Size(197, 19)
    Me.lblTest4.TabIndex = 38
    Me.lblTest4.Text = "Server Port:"
    '
    'lblTest3
    '
    Me.lblTest3.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblTest3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblTest3.Location = New System.Drawing.Point(19, 216)
    Me.lblTest3.Name = "lblTest3"
    Me.lblTest3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblTest3.Size = New System.Drawing.Size(206, 19)
    Me.lblTest3.TabIndex = 37
    Me.lblTest3.Text = "Stato Connessione:"
    Me.lblTest3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblTest2
    '
    Me.lblTest2.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblTest2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblTest2.Location = New System.Drawing.Point(119, 158)
    Me.lblTest2.Name = "lblTest2"
    Me.lblTest2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblTest2.Size = New System.Drawing.Size(262, 19)
    Me.lblTest2.TabIndex = 36
    Me.lblTest2.Text = "(default port: 1800)"
    '
    'cmdExit
    '
    Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
    Me.cmdExit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExit.Location = New System.Drawing.Point(730, 602)
    Me.cmdExit.Name = "cmdExit"
    Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdExit.Size = New System.Drawing.Size(113, 44)
    Me.cmdExit.TabIndex = 28
    Me.cmdExit.Text = "ESCI"
    Me.cmdExit.UseVisualStyleBackColor = True
    '
    'Timer_Conn
    '
    Me.Timer_Conn.Enabled = True
    '
    'txtOutput
    '
    Me.txtOutput.AcceptsReturn = True
    Me.txtOutput.BackColor = System.Drawing.SystemColors.InactiveCaptionText
    Me.txtOutput.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtOutput.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtOutput.ForeColor = System.Drawing.Color.White
    Me.txtOutput.Location = New System.Drawing.Point(168, 17)
    Me.txtOutput.MaxLength = 0
    Me.txtOutput.Name = "txtOutput"
    Me.txtOutput.ReadOnly = True
    Me.txtOutput.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtOutput.Size = New System.Drawing.Size(262, 38)
    Me.txtOutput.TabIndex = 1
    '
    'cmdFind
    '
    Me.cmdFind.BackColor = System.Drawing.SystemColors.Control
    Me.cmdFind.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdFind.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdFind.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdFind.Location = New System.Drawing.Point(9, 17)
    Me.cmdFind.Name = "cmdFind"
    Me.cmdFind.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdFind.Size = New System.Drawing.Size(150, 44)
    Me.cmdFind.TabIndex = 0
    Me.cmdFind.Text = "RICERCA BRIDGE"
    Me.cmdFind.UseVisualStyleBackColor = True
    '
    'FrameNew
    '
    Me.FrameNew.Controls.Add(Me.bt_Reset)
    Me.FrameNew.Controls.Add(Me.Read)
    Me.FrameNew.Controls.Add(Me.Send)
    Me.FrameNew.Controls.Add(Me.ComboFrame)
    Me.FrameNew.Controls.Add(Me.ComboBaud)
    Me.FrameNew.Controls.Add(Me._newGate_3)
    Me.FrameNew.Controls.Add(Me._newGate_2)
    Me.FrameNew.Controls.Add(Me._newGate_1)
    Me.FrameNew.Controls.Add(Me._newGate_0)
    Me.FrameNew.Controls.Add(Me.comboProt)
    Me.FrameNew.Controls.Add(Me.newPort)
    Me.FrameNew.Controls.Add(Me._newMask_3)
    Me.FrameNew.Controls.Add(Me._newMask_2)
    Me.FrameNew.Controls.Add(Me._newMask_1)
    Me.FrameNew.Controls.Add(Me._newMask_0)
    Me.FrameNew.Controls.Add(Me._newIP_3)
    Me.FrameNew.Controls.Add(Me._newIP_2)
    Me.FrameNew.Controls.Add(Me._newIP_1)
    Me.FrameNew.Controls.Add(Me._newIP_0)
    Me.FrameNew.Controls.Add(Me.lblImp7)
    Me.FrameNew.Controls.Add(Me.lblImp9)
    Me.FrameNew.Controls.Add(Me.lblImp6)
    Me.FrameNew.Controls.Add(Me.lblImp8)
    Me.FrameNew.Controls.Add(Me.lblImp3)
    Me.FrameNew.Controls.Add(Me.lblImp5)
    Me.FrameNew.Controls.Add(Me.lblImp4)
    Me.FrameNew.Controls.Add(Me.lblImp2)
    Me.FrameNew.Controls.Add(Me.lblImp1)
    Me.FrameNew.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FrameNew.ForeColor = System.Drawing.SystemColors.ControlText
    Me.FrameNew.Location = New System.Drawing.Point(9, 241)
    Me.FrameNew.Name = "FrameNew"
    Me.FrameNew.Padding = New System.Windows.Forms.Padding(0)
    Me.FrameNew.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.FrameNew.Size = New System.Drawing.Size(430, 355)
    Me.FrameNew.TabIndex = 29
    Me.FrameNew.TabStop = False
    Me.FrameNew.Text = "Impostazioni"
    '
    'bt_Reset
    '
    Me.bt_Reset.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.bt_Reset.BackColor = System.Drawing.SystemColors.Control
    Me.bt_Reset.Cursor = System.Windows.Forms.Cursors.Default
    Me.bt_Reset.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.bt_Reset.ForeColor = System.Drawing.SystemColors.ControlText
    Me.bt_Reset.Location = New System.Drawing.Point(308, 302)
    Me.bt_Reset.Name = "bt_Reset"
    Me.bt_Reset.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.bt_Reset.Size = New System.Drawing.Size(113, 44)
    Me.bt_Reset.TabIndex = 45
    Me.bt_Reset.Text = "RESET"
    Me.bt_Reset.UseVisualStyleBackColor = True
    '
    'Read
    '
    Me.Read.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Read.BackColor = System.Drawing.SystemColors.Control
    Me.Read.Cursor = System.Windows.Forms.Cursors.Default
    Me.Read.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Read.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Read.Location = New System.Drawing.Point(131, 302)
    Me.Read.Name = "Read"
    Me.Read.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Read.Size = New System.Drawing.Size(113, 44)
    Me.Read.TabIndex = 22
    Me.Read.Text = "LEGGI"
    Me.Read.UseVisualStyleBackColor = True
    '
    'Send
    '
    Me.Send.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.Send.BackColor = System.Drawing.SystemColors.Control
    Me.Send.Cursor = System.Windows.Forms.Cursors.Default
    Me.Send.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Send.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Send.Location = New System.Drawing.Point(9, 302)
    Me.Send.Name = "Send"
    Me.Send.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Send.Size = New System.Drawing.Size(113, 44)
    Me.Send.TabIndex = 21
    Me.Send.Text = "PROGRAMMA"
    Me.Send.UseVisualStyleBackColor = True
    '
    'ComboFrame
    '
    Me.ComboFrame.Cursor = System.Windows.Forms.Cursors.Default
    Me.ComboFrame.ForeColor = System.Drawing.SystemColors.WindowText
    Me.ComboFrame.Location = New System.Drawing.Point(131, 241)
    Me.ComboFrame.Name = "ComboFrame"
    Me.ComboFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ComboFrame.Size = New System.Drawing.Size(131, 27)
    Me.ComboFrame.TabIndex = 20
    '
    'ComboBaud
    '
    Me.ComboBaud.Cursor = System.Windows.Forms.Cursors.Default
    Me.ComboBaud.ForeColor = System.Drawing.SystemColors.WindowText
    Me.ComboBaud.Location = New System.Drawing.Point(131, 207)
    Me.ComboBaud.Name = "ComboBaud"
    Me.ComboBaud.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ComboBaud.Size = New System.Drawing.Size(131, 27)
    Me.ComboBaud.TabIndex = 19
    '
    '_newGate_3
    '
    Me._newGate_3.AcceptsReturn = True
    Me._newGate_3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newGate_3.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newGate.SetIndex(Me._newGate_3, CType(3, Short))
    Me._newGate_3.Location = New System.Drawing.Point(299, 103)
    Me._newGate_3.MaxLength = 3
    Me._newGate_3.Name = "_newGate_3"
    Me._newGate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newGate_3.Size = New System.Drawing.Size(47, 26)
    Me._newGate_3.TabIndex = 16
    '
    '_newGate_2
    '
    Me._newGate_2.AcceptsReturn = True
    Me._newGate_2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newGate_2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newGate.SetIndex(Me._newGate_2, CType(2, Short))
    Me._newGate_2.Location = New System.Drawing.Point(243, 103)
    Me._newGate_2.MaxLength = 3
    Me._newGate_2.Name = "_newGate_2"
    Me._newGate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newGate_2.Size = New System.Drawing.Size(47, 26)
    Me._newGate_2.TabIndex = 15
    '
    '_newGate_1
    '
    Me._newGate_1.AcceptsReturn = True
    Me._newGate_1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newGate_1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newGate.SetIndex(Me._newGate_1, CType(1, Short))
    Me._newGate_1.Location = New System.Drawing.Point(187, 103)
    Me._newGate_1.MaxLength = 3
    Me._newGate_1.Name = "_newGate_1"
    Me._newGate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newGate_1.Size = New System.Drawing.Size(47, 26)
    Me._newGate_1.TabIndex = 14
    '
    '_newGate_0
    '
    Me._newGate_0.AcceptsReturn = True
    Me._newGate_0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newGate_0.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newGate.SetIndex(Me._newGate_0, CType(0, Short))
    Me._newGate_0.Location = New System.Drawing.Point(131, 103)
    Me._newGate_0.MaxLength = 3
    Me._newGate_0.Name = "_newGate_0"
    Me._newGate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newGate_0.Size = New System.Drawing.Size(47, 26)
    Me._newGate_0.TabIndex = 13
    '
    'comboProt
    '
    Me.comboProt.Cursor = System.Windows.Forms.Cursors.Default
    Me.comboProt.ForeColor = System.Drawing.SystemColors.WindowText
    Me.comboProt.Location = New System.Drawing.Point(131, 173)
    Me.comboProt.Name = "comboProt"
    Me.comboProt.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comboProt.Size = New System.Drawing.Size(131, 27)
    Me.comboProt.TabIndex = 18
    '
    'newPort
    '
    Me.newPort.AcceptsReturn = True
    Me.newPort.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.newPort.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newPort.Location = New System.Drawing.Point(131, 138)
    Me.newPort.MaxLength = 5
    Me.newPort.Name = "newPort"
    Me.newPort.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.newPort.Size = New System.Drawing.Size(56, 26)
    Me.newPort.TabIndex = 17
    '
    '_newMask_3
    '
    Me._newMask_3.AcceptsReturn = True
    Me._newMask_3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newMask_3.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newMask.SetIndex(Me._newMask_3, CType(3, Short))
    Me._newMask_3.Location = New System.Drawing.Point(299, 69)
    Me._newMask_3.MaxLength = 3
    Me._newMask_3.Name = "_newMask_3"
    Me._newMask_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newMask_3.Size = New System.Drawing.Size(47, 26)
    Me._newMask_3.TabIndex = 12
    '
    '_newMask_2
    '
    Me._newMask_2.AcceptsReturn = True
    Me._newMask_2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newMask_2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newMask.SetIndex(Me._newMask_2, CType(2, Short))
    Me._newMask_2.Location = New System.Drawing.Point(243, 69)
    Me._newMask_2.MaxLength = 3
    Me._newMask_2.Name = "_newMask_2"
    Me._newMask_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newMask_2.Size = New System.Drawing.Size(47, 26)
    Me._newMask_2.TabIndex = 11
    '
    '_newMask_1
    '
    Me._newMask_1.AcceptsReturn = True
    Me._newMask_1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newMask_1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newMask.SetIndex(Me._newMask_1, CType(1, Short))
    Me._newMask_1.Location = New System.Drawing.Point(187, 69)
    Me._newMask_1.MaxLength = 3
    Me._newMask_1.Name = "_newMask_1"
    Me._newMask_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newMask_1.Size = New System.Drawing.Size(47, 26)
    Me._newMask_1.TabIndex = 10
    '
    '_newMask_0
    '
    Me._newMask_0.AcceptsReturn = True
    Me._newMask_0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newMask_0.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newMask.SetIndex(Me._newMask_0, CType(0, Short))
    Me._newMask_0.Location = New System.Drawing.Point(131, 69)
    Me._newMask_0.MaxLength = 3
    Me._newMask_0.Name = "_newMask_0"
    Me._newMask_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newMask_0.Size = New System.Drawing.Size(47, 26)
    Me._newMask_0.TabIndex = 9
    '
    '_newIP_3
    '
    Me._newIP_3.AcceptsReturn = True
    Me._newIP_3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newIP_3.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newIP.SetIndex(Me._newIP_3, CType(3, Short))
    Me._newIP_3.Location = New System.Drawing.Point(299, 36)
    Me._newIP_3.MaxLength = 3
    Me._newIP_3.Name = "_newIP_3"
    Me._newIP_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newIP_3.Size = New System.Drawing.Size(47, 26)
    Me._newIP_3.TabIndex = 8
    '
    '_newIP_2
    '
    Me._newIP_2.AcceptsReturn = True
    Me._newIP_2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newIP_2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newIP.SetIndex(Me._newIP_2, CType(2, Short))
    Me._newIP_2.Location = New System.Drawing.Point(243, 36)
    Me._newIP_2.MaxLength = 3
    Me._newIP_2.Name = "_newIP_2"
    Me._newIP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newIP_2.Size = New System.Drawing.Size(47, 26)
    Me._newIP_2.TabIndex = 7
    '
    '_newIP_1
    '
    Me._newIP_1.AcceptsReturn = True
    Me._newIP_1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newIP_1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newIP.SetIndex(Me._newIP_1, CType(1, Short))
    Me._newIP_1.Location = New System.Drawing.Point(187, 36)
    Me._newIP_1.MaxLength = 3
    Me._newIP_1.Name = "_newIP_1"
    Me._newIP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newIP_1.Size = New System.Drawing.Size(47, 26)
    Me._newIP_1.TabIndex = 6
    '
    '_newIP_0
    '
    Me._newIP_0.AcceptsReturn = True
    Me._newIP_0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._newIP_0.ForeColor = System.Drawing.SystemColors.WindowText
    Me.newIP.SetIndex(Me._newIP_0, CType(0, Short))
    Me._newIP_0.Location = New System.Drawing.Point(131, 36)
    Me._newIP_0.MaxLength = 3
    Me._newIP_0.Name = "_newIP_0"
    Me._newIP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._newIP_0.Size = New System.Drawing.Size(47, 26)
    Me._newIP_0.TabIndex = 5
    '
    'lblImp7
    '
    Me.lblImp7.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblImp7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImp7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblImp7.Location = New System.Drawing.Point(18, 245)
    Me.lblImp7.Name = "lblImp7"
    Me.lblImp7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblImp7.Size = New System.Drawing.Size(113, 19)
    Me.lblImp7.TabIndex = 44
    Me.lblImp7.Text = "Frame Dati"
    '
    'lblImp9
    '
    Me.lblImp9.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblImp9.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImp9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblImp9.Location = New System.Drawing.Point(271, 212)
    Me.lblImp9.Name = "lblImp9"
    Me.lblImp9.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblImp9.Size = New System.Drawing.Size(150, 22)
    Me.lblImp9.TabIndex = 43
    Me.lblImp9.Text = "Relativi a RS232/485"
    '
    'lblImp6
    '
    Me.lblImp6.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblImp6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImp6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblImp6.Location = New System.Drawing.Point(18, 211)
    Me.lblImp6.Name = "lblImp6"
    Me.lblImp6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblImp6.Size = New System.Drawing.Size(113, 19)
    Me.lblImp6.TabIndex = 42
    Me.lblImp6.Text = "Baud Rate"
    '
    'lblImp8
    '
    Me.lblImp8.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblImp8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblImp8.Location = New System.Drawing.Point(196, 148)
    Me.lblImp8.Name = "lblImp8"
    Me.lblImp8.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblImp8.Size = New System.Drawing.Size(225, 19)
    Me.lblImp8.TabIndex = 39
    Me.lblImp8.Text = " "
    '
    'lblImp3
    '
    Me.lblImp3.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblImp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImp3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblImp3.Location = New System.Drawing.Point(18, 108)
    Me.lblImp3.Name = "lblImp3"
    Me.lblImp3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblImp3.Size = New System.Drawing.Size(113, 19)
    Me.lblImp3.TabIndex = 34
    Me.lblImp3.Text = "Gateway"
    '
    'lblImp5
    '
    Me.lblImp5.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblImp5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImp5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblImp5.Location = New System.Drawing.Point(18, 174)
    Me.lblImp5.Name = "lblImp5"
    Me.lblImp5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblImp5.Size = New System.Drawing.Size(113, 19)
    Me.lblImp5.TabIndex = 33
    Me.lblImp5.Text = "Protocollo"
    '
    'lblImp4
    '
    Me.lblImp4.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblImp4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImp4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblImp4.Location = New System.Drawing.Point(18, 141)
    Me.lblImp4.Name = "lblImp4"
    Me.lblImp4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblImp4.Size = New System.Drawing.Size(113, 19)
    Me.lblImp4.TabIndex = 32
    Me.lblImp4.Text = "Server Port"
    '
    'lblImp2
    '
    Me.lblImp2.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblImp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImp2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblImp2.Location = New System.Drawing.Point(18, 74)
    Me.lblImp2.Name = "lblImp2"
    Me.lblImp2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblImp2.Size = New System.Drawing.Size(113, 19)
    Me.lblImp2.TabIndex = 31
    Me.lblImp2.Text = "Subnetmask"
    '
    'lblImp1
    '
    Me.lblImp1.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblImp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImp1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblImp1.Location = New System.Drawing.Point(18, 39)
    Me.lblImp1.Name = "lblImp1"
    Me.lblImp1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblImp1.Size = New System.Drawing.Size(113, 19)
    Me.lblImp1.TabIndex = 30
    Me.lblImp1.Text = "Indirizzo  IP"
    '
    'lblNetwork
    '
    Me.lblNetwork.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblNetwork.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblNetwork.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblNetwork.Location = New System.Drawing.Point(459, 11)
    Me.lblNetwork.Name = "lblNetwork"
    Me.lblNetwork.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblNetwork.Size = New System.Drawing.Size(141, 27)
    Me.lblNetwork.TabIndex = 51
    Me.lblNetwork.Text = "Reti disponibili:"
    '
    'lblVersion
    '
    Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblVersion.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVersion.Location = New System.Drawing.Point(28, 621)
    Me.lblVersion.Name = "lblVersion"
    Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblVersion.Size = New System.Drawing.Size(197, 19)
    Me.lblVersion.TabIndex = 49
    Me.lblVersion.Text = "PWIN33 Rev.0.8"
    '
    'lblFirm
    '
    Me.lblFirm.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblFirm.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFirm.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblFirm.Location = New System.Drawing.Point(27, 201)
    Me.lblFirm.Name = "lblFirm"
    Me.lblFirm.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblFirm.Size = New System.Drawing.Size(135, 27)
    Me.lblFirm.TabIndex = 48
    Me.lblFirm.Text = "Firmware:"
    '
    'lblMACB
    '
    Me.lblMACB.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblMACB.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblMACB.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblMACB.Location = New System.Drawing.Point(27, 157)
    Me.lblMACB.Name = "lblMACB"
    Me.lblMACB.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblMACB.Size = New System.Drawing.Size(135, 27)
    Me.lblMACB.TabIndex = 46
    Me.lblMACB.Text = "MAC Bridge:"
    '
    'lblIPB
    '
    Me.lblIPB.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblIPB.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIPB.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIPB.Location = New System.Drawing.Point(27, 115)
    Me.lblIPB.Name = "lblIPB"
    Me.lblIPB.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblIPB.Size = New System.Drawing.Size(135, 27)
    Me.lblIPB.TabIndex = 45
    Me.lblIPB.Text = "IP Bridge:"
    '
    'lblRicercaBridge
    '
    Me.lblRicercaBridge.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblRicercaBridge.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblRicercaBridge.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblRicercaBridge.Location = New System.Drawing.Point(27, 69)
    Me.lblRicercaBridge.Name = "lblRicercaBridge"
    Me.lblRicercaBridge.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblRicercaBridge.Size = New System.Drawing.Size(402, 36)
    Me.lblRicercaBridge.TabIndex = 41
    Me.lblRicercaBridge.Text = "Selezionare uno dei bridge Ethernet-RS232/RS485 rilevati, tramite il menu ""IP Bri" &
    "dge"""
    Me.lblRicercaBridge.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'newGate
    '
    '
    'newIP
    '
    '
    'newMask
    '
    '
    'BW_Receiver
    '
    Me.BW_Receiver.WorkerReportsProgress = True
    Me.BW_Receiver.WorkerSupportsCancellation = True
    '
    'tcpComm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.LightBlue
    Me.ClientSize = New System.Drawing.Size(852, 652)
    Me.Controls.Add(Me.comboNetwork)
    Me.Controls.Add(Me.ComboFirmware)
    Me.Controls.Add(Me.comboMac)
    Me.Controls.Add(Me.comboDiscover)
    Me.Controls.Add(Me.Picture)
    Me.Controls.Add(Me.FrameTest)
    Me.Controls.Add(Me.cmdExit)
    Me.Controls.Add(Me.txtOutput)
    Me.Controls.Add(Me.cmdFind)
    Me.Controls.Add(Me.FrameNew)
    Me.Controls.Add(Me.lblNetwork)
    Me.Controls.Add(Me.lblVersion)
    Me.Controls.Add(Me.lblFirm)
    Me.Controls.Add(Me.lblMACB)
    Me.Controls.Add(Me.lblIPB)
    Me.Controls.Add(Me.lblRicercaBridge)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(70, 29)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "tcpComm"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "TCPServer Configurator"
    CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
    Me.FrameTest.ResumeLayout(False)
    Me.FrameTest.PerformLayout()
    Me.FrameNew.ResumeLayout(False)
    Me.FrameNew.PerformLayout()
    CType(Me.newGate, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.newIP, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.newMask, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

	End Sub
	Friend WithEvents BW_Receiver As System.ComponentModel.BackgroundWorker
	Public WithEvents Bt_test As System.Windows.Forms.Button
	Public WithEvents bt_Reset As System.Windows.Forms.Button
  Public WithEvents lb_test As System.Windows.Forms.Label
  Public WithEvents tb_test As System.Windows.Forms.TextBox
#End Region
End Class
