Namespace DIOButton
Partial Class FrmMain
	Inherits System.Windows.Forms.Form
#Region "Windows 窗体设计器生成的代码 "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmMain))
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.lblPort1 = New System.Windows.Forms.Label
		Me.lblPort0 = New System.Windows.Forms.Label
		Me.AdvButtonLow = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButtonHigh = New AxADVBUTTONLib.AxAdvButton
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me.AdvButton1_0 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton1_1 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton1_2 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton1_3 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton1_4 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton1_5 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton1_6 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton1_7 = New AxADVBUTTONLib.AxAdvButton
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.AdvButton0_5 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton0_0 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton0_1 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton0_2 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton0_7 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton0_6 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton0_3 = New AxADVBUTTONLib.AxAdvButton
		Me.AdvButton0_4 = New AxADVBUTTONLib.AxAdvButton
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.rbDO = New System.Windows.Forms.RadioButton
		Me.rbDI = New System.Windows.Forms.RadioButton
		Me.AdvDIO1 = New AxAdvDIOLib.AxAdvDIO
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.btnSelectDevice = New System.Windows.Forms.Button
		Me.txtDeviceName = New System.Windows.Forms.TextBox
		Me.Frame1.SuspendLayout()
		CType(Me.AdvButtonLow, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButtonHigh, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame5.SuspendLayout()
		CType(Me.AdvButton1_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton1_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton1_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton1_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton1_4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton1_5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton1_6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton1_7, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame4.SuspendLayout()
		CType(Me.AdvButton0_5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton0_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton0_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton0_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton0_7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton0_6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton0_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvButton0_4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame3.SuspendLayout()
		CType(Me.AdvDIO1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.lblPort1)
		Me.Frame1.Controls.Add(Me.lblPort0)
		Me.Frame1.Controls.Add(Me.AdvButtonLow)
		Me.Frame1.Controls.Add(Me.AdvButtonHigh)
		Me.Frame1.Controls.Add(Me.Frame5)
		Me.Frame1.Controls.Add(Me.Frame4)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label9)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(400, 176)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "DIO"
		'
		'lblPort1
		'
		Me.lblPort1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPort1.Location = New System.Drawing.Point(60, 138)
		Me.lblPort1.Name = "lblPort1"
		Me.lblPort1.Size = New System.Drawing.Size(32, 16)
		Me.lblPort1.TabIndex = 125
		Me.lblPort1.Text = "0"
		Me.lblPort1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblPort0
		'
		Me.lblPort0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPort0.Location = New System.Drawing.Point(60, 98)
		Me.lblPort0.Name = "lblPort0"
		Me.lblPort0.Size = New System.Drawing.Size(32, 17)
		Me.lblPort0.TabIndex = 124
		Me.lblPort0.Text = "0"
		Me.lblPort0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'AdvButtonLow
		'
		Me.AdvButtonLow.ContainingControl = Me
		Me.AdvButtonLow.Location = New System.Drawing.Point(240, 24)
		Me.AdvButtonLow.Name = "AdvButtonLow"
		Me.AdvButtonLow.OcxState = CType(resources.GetObject("AdvButtonLow.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButtonLow.Size = New System.Drawing.Size(24, 16)
		Me.AdvButtonLow.TabIndex = 16
		'
		'AdvButtonHigh
		'
		Me.AdvButtonHigh.ContainingControl = Me
		Me.AdvButtonHigh.Location = New System.Drawing.Point(152, 24)
		Me.AdvButtonHigh.Name = "AdvButtonHigh"
		Me.AdvButtonHigh.OcxState = CType(resources.GetObject("AdvButtonHigh.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButtonHigh.Size = New System.Drawing.Size(24, 16)
		Me.AdvButtonHigh.TabIndex = 15
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.AdvButton1_0)
		Me.Frame5.Controls.Add(Me.AdvButton1_1)
		Me.Frame5.Controls.Add(Me.AdvButton1_2)
		Me.Frame5.Controls.Add(Me.AdvButton1_3)
		Me.Frame5.Controls.Add(Me.AdvButton1_4)
		Me.Frame5.Controls.Add(Me.AdvButton1_5)
		Me.Frame5.Controls.Add(Me.AdvButton1_6)
		Me.Frame5.Controls.Add(Me.AdvButton1_7)
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(100, 128)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(289, 33)
		Me.Frame5.TabIndex = 7
		Me.Frame5.TabStop = False
		'
		'AdvButton1_0
		'
		Me.AdvButton1_0.ContainingControl = Me
		Me.AdvButton1_0.Location = New System.Drawing.Point(264, 10)
		Me.AdvButton1_0.Name = "AdvButton1_0"
		Me.AdvButton1_0.OcxState = CType(resources.GetObject("AdvButton1_0.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton1_0.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton1_0.TabIndex = 30
		'
		'AdvButton1_1
		'
		Me.AdvButton1_1.ContainingControl = Me
		Me.AdvButton1_1.Location = New System.Drawing.Point(228, 10)
		Me.AdvButton1_1.Name = "AdvButton1_1"
		Me.AdvButton1_1.OcxState = CType(resources.GetObject("AdvButton1_1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton1_1.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton1_1.TabIndex = 31
		'
		'AdvButton1_2
		'
		Me.AdvButton1_2.ContainingControl = Me
		Me.AdvButton1_2.Location = New System.Drawing.Point(191, 10)
		Me.AdvButton1_2.Name = "AdvButton1_2"
		Me.AdvButton1_2.OcxState = CType(resources.GetObject("AdvButton1_2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton1_2.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton1_2.TabIndex = 32
		'
		'AdvButton1_3
		'
		Me.AdvButton1_3.ContainingControl = Me
		Me.AdvButton1_3.Location = New System.Drawing.Point(155, 10)
		Me.AdvButton1_3.Name = "AdvButton1_3"
		Me.AdvButton1_3.OcxState = CType(resources.GetObject("AdvButton1_3.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton1_3.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton1_3.TabIndex = 33
		'
		'AdvButton1_4
		'
		Me.AdvButton1_4.ContainingControl = Me
		Me.AdvButton1_4.Location = New System.Drawing.Point(118, 10)
		Me.AdvButton1_4.Name = "AdvButton1_4"
		Me.AdvButton1_4.OcxState = CType(resources.GetObject("AdvButton1_4.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton1_4.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton1_4.TabIndex = 34
		'
		'AdvButton1_5
		'
		Me.AdvButton1_5.ContainingControl = Me
		Me.AdvButton1_5.Location = New System.Drawing.Point(82, 10)
		Me.AdvButton1_5.Name = "AdvButton1_5"
		Me.AdvButton1_5.OcxState = CType(resources.GetObject("AdvButton1_5.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton1_5.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton1_5.TabIndex = 35
		'
		'AdvButton1_6
		'
		Me.AdvButton1_6.ContainingControl = Me
		Me.AdvButton1_6.Location = New System.Drawing.Point(45, 10)
		Me.AdvButton1_6.Name = "AdvButton1_6"
		Me.AdvButton1_6.OcxState = CType(resources.GetObject("AdvButton1_6.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton1_6.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton1_6.TabIndex = 36
		'
		'AdvButton1_7
		'
		Me.AdvButton1_7.ContainingControl = Me
		Me.AdvButton1_7.Location = New System.Drawing.Point(8, 10)
		Me.AdvButton1_7.Name = "AdvButton1_7"
		Me.AdvButton1_7.OcxState = CType(resources.GetObject("AdvButton1_7.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton1_7.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton1_7.TabIndex = 37
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.AdvButton0_5)
		Me.Frame4.Controls.Add(Me.AdvButton0_0)
		Me.Frame4.Controls.Add(Me.AdvButton0_1)
		Me.Frame4.Controls.Add(Me.AdvButton0_2)
		Me.Frame4.Controls.Add(Me.AdvButton0_7)
		Me.Frame4.Controls.Add(Me.AdvButton0_6)
		Me.Frame4.Controls.Add(Me.AdvButton0_3)
		Me.Frame4.Controls.Add(Me.AdvButton0_4)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(100, 88)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(289, 33)
		Me.Frame4.TabIndex = 6
		Me.Frame4.TabStop = False
		'
		'AdvButton0_5
		'
		Me.AdvButton0_5.ContainingControl = Me
		Me.AdvButton0_5.Location = New System.Drawing.Point(82, 10)
		Me.AdvButton0_5.Name = "AdvButton0_5"
		Me.AdvButton0_5.OcxState = CType(resources.GetObject("AdvButton0_5.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton0_5.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton0_5.TabIndex = 25
		'
		'AdvButton0_0
		'
		Me.AdvButton0_0.ContainingControl = Me
		Me.AdvButton0_0.Location = New System.Drawing.Point(264, 10)
		Me.AdvButton0_0.Name = "AdvButton0_0"
		Me.AdvButton0_0.OcxState = CType(resources.GetObject("AdvButton0_0.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton0_0.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton0_0.TabIndex = 20
		'
		'AdvButton0_1
		'
		Me.AdvButton0_1.ContainingControl = Me
		Me.AdvButton0_1.Location = New System.Drawing.Point(228, 10)
		Me.AdvButton0_1.Name = "AdvButton0_1"
		Me.AdvButton0_1.OcxState = CType(resources.GetObject("AdvButton0_1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton0_1.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton0_1.TabIndex = 21
		'
		'AdvButton0_2
		'
		Me.AdvButton0_2.ContainingControl = Me
		Me.AdvButton0_2.Location = New System.Drawing.Point(191, 10)
		Me.AdvButton0_2.Name = "AdvButton0_2"
		Me.AdvButton0_2.OcxState = CType(resources.GetObject("AdvButton0_2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton0_2.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton0_2.TabIndex = 22
		'
		'AdvButton0_7
		'
		Me.AdvButton0_7.ContainingControl = Me
		Me.AdvButton0_7.Location = New System.Drawing.Point(8, 10)
		Me.AdvButton0_7.Name = "AdvButton0_7"
		Me.AdvButton0_7.OcxState = CType(resources.GetObject("AdvButton0_7.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton0_7.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton0_7.TabIndex = 27
		'
		'AdvButton0_6
		'
		Me.AdvButton0_6.ContainingControl = Me
		Me.AdvButton0_6.Location = New System.Drawing.Point(45, 10)
		Me.AdvButton0_6.Name = "AdvButton0_6"
		Me.AdvButton0_6.OcxState = CType(resources.GetObject("AdvButton0_6.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton0_6.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton0_6.TabIndex = 26
		'
		'AdvButton0_3
		'
		Me.AdvButton0_3.ContainingControl = Me
		Me.AdvButton0_3.Location = New System.Drawing.Point(155, 10)
		Me.AdvButton0_3.Name = "AdvButton0_3"
		Me.AdvButton0_3.OcxState = CType(resources.GetObject("AdvButton0_3.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton0_3.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton0_3.TabIndex = 23
		'
		'AdvButton0_4
		'
		Me.AdvButton0_4.ContainingControl = Me
		Me.AdvButton0_4.Location = New System.Drawing.Point(118, 10)
		Me.AdvButton0_4.Name = "AdvButton0_4"
		Me.AdvButton0_4.OcxState = CType(resources.GetObject("AdvButton0_4.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton0_4.Size = New System.Drawing.Size(24, 16)
		Me.AdvButton0_4.TabIndex = 24
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(64, 72)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(25, 17)
		Me.Label4.TabIndex = 123
		Me.Label4.Text = "Hex"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(235, 72)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(25, 17)
		Me.Label6.TabIndex = 19
		Me.Label6.Text = "Bits"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(264, 25)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(40, 17)
		Me.Label2.TabIndex = 18
		Me.Label2.Text = "Low(0)"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(112, 25)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(40, 17)
		Me.Label1.TabIndex = 17
		Me.Label1.Text = "High(1)"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(24, 138)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(9, 17)
		Me.Label9.TabIndex = 12
		Me.Label9.Text = "1"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(24, 100)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(17, 17)
		Me.Label8.TabIndex = 11
		Me.Label8.Text = "0"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 72)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(48, 17)
		Me.Label3.TabIndex = 10
		Me.Label3.Text = "Port No."
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(368, 72)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(17, 17)
		Me.Label7.TabIndex = 9
		Me.Label7.Text = "0"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(112, 72)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(8, 17)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "7"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.rbDO)
		Me.Frame3.Controls.Add(Me.rbDI)
		Me.Frame3.Controls.Add(Me.AdvDIO1)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(416, 111)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(177, 73)
		Me.Frame3.TabIndex = 3
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Command"
		'
		'rbDO
		'
		Me.rbDO.BackColor = System.Drawing.SystemColors.Control
		Me.rbDO.Cursor = System.Windows.Forms.Cursors.Default
		Me.rbDO.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbDO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbDO.Location = New System.Drawing.Point(112, 30)
		Me.rbDO.Name = "rbDO"
		Me.rbDO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rbDO.Size = New System.Drawing.Size(41, 25)
		Me.rbDO.TabIndex = 101
		Me.rbDO.TabStop = True
		Me.rbDO.Text = "DO"
		'
		'rbDI
		'
		Me.rbDI.BackColor = System.Drawing.SystemColors.Control
		Me.rbDI.Cursor = System.Windows.Forms.Cursors.Default
		Me.rbDI.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbDI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbDI.Location = New System.Drawing.Point(64, 30)
		Me.rbDI.Name = "rbDI"
		Me.rbDI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rbDI.Size = New System.Drawing.Size(33, 25)
		Me.rbDI.TabIndex = 100
		Me.rbDI.TabStop = True
		Me.rbDI.Text = "DI"
		'
		'AdvDIO1
		'
		Me.AdvDIO1.ContainingControl = Me
		Me.AdvDIO1.Enabled = True
		Me.AdvDIO1.Location = New System.Drawing.Point(8, 24)
		Me.AdvDIO1.Name = "AdvDIO1"
		Me.AdvDIO1.OcxState = CType(resources.GetObject("AdvDIO1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvDIO1.Size = New System.Drawing.Size(33, 33)
		Me.AdvDIO1.TabIndex = 4
		'
		'Timer1
		'
		Me.Timer1.Interval = 1
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.btnSelectDevice)
		Me.Frame2.Controls.Add(Me.txtDeviceName)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(416, 8)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(177, 97)
		Me.Frame2.TabIndex = 0
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Device"
		'
		'btnSelectDevice
		'
		Me.btnSelectDevice.BackColor = System.Drawing.SystemColors.Control
		Me.btnSelectDevice.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnSelectDevice.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSelectDevice.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSelectDevice.Location = New System.Drawing.Point(8, 24)
		Me.btnSelectDevice.Name = "btnSelectDevice"
		Me.btnSelectDevice.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSelectDevice.Size = New System.Drawing.Size(81, 25)
		Me.btnSelectDevice.TabIndex = 2
		Me.btnSelectDevice.Text = "Select Device"
		'
		'txtDeviceName
		'
		Me.txtDeviceName.AcceptsReturn = True
		Me.txtDeviceName.AutoSize = False
		Me.txtDeviceName.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeviceName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeviceName.Enabled = False
		Me.txtDeviceName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeviceName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeviceName.Location = New System.Drawing.Point(8, 56)
		Me.txtDeviceName.MaxLength = 0
		Me.txtDeviceName.Name = "txtDeviceName"
		Me.txtDeviceName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeviceName.Size = New System.Drawing.Size(161, 24)
		Me.txtDeviceName.TabIndex = 1
		Me.txtDeviceName.Text = "No Device"
		'
		'FrmMain
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(602, 192)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 34)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmMain"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "DIO&Button"
		Me.Frame1.ResumeLayout(False)
		CType(Me.AdvButtonLow, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButtonHigh, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame5.ResumeLayout(False)
		CType(Me.AdvButton1_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton1_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton1_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton1_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton1_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton1_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton1_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton1_7, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame4.ResumeLayout(False)
		CType(Me.AdvButton0_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton0_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton0_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton0_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton0_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton0_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton0_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvButton0_4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame3.ResumeLayout(False)
		CType(Me.AdvDIO1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	'窗体重写 dispose 以清理组件列表。
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows 窗体设计器所必需的
	Private components As System.ComponentModel.IContainer

	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。
	'不要使用代码编辑器修改它。
	Public WithEvents AdvButtonLow As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButtonHigh As AxADVBUTTONLib.AxAdvButton
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents AdvDIO1 As AxAdvDIOLib.AxAdvDIO
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents txtDeviceName As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents AdvButton1_0 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton1_1 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton1_2 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton1_3 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton1_4 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton1_5 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton1_6 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton1_7 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents btnSelectDevice As System.Windows.Forms.Button
	Public WithEvents rbDI As System.Windows.Forms.RadioButton
	Public WithEvents rbDO As System.Windows.Forms.RadioButton
	Friend WithEvents lblPort0 As System.Windows.Forms.Label
	Friend WithEvents lblPort1 As System.Windows.Forms.Label
	Public WithEvents AdvButton0_5 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton0_0 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton0_1 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton0_2 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton0_7 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton0_6 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton0_3 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents AdvButton0_4 As AxADVBUTTONLib.AxAdvButton
#End Region
End Class
End Namespace
