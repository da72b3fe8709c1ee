Option Strict Off
Option Explicit On
Namespace ThermoSlider
Partial Class Form1
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public Sub New() 
		MyBase.New() 
		InitializeComponent()
	End Sub

    ''' <summary> 
    ''' Clean up any resources being used. 
    ''' </summary> 
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean) 
        If Disposing Then 
            If Not components Is Nothing Then components.Dispose() 
        End If 
        MyBase.Dispose(Disposing) 
    End Sub

	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.AdvSlider4 = New AxADVADJUSTERLib.AxAdvSlider
        Me.AdvSlider3 = New AxADVADJUSTERLib.AxAdvSlider
        Me.AdvSlider2 = New AxADVADJUSTERLib.AxAdvSlider
        Me.AdvSlider1 = New AxADVADJUSTERLib.AxAdvSlider
        Me.cmbThermocoupleType = New System.Windows.Forms.ComboBox
        Me.btnScan = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.txtDeviceNumber = New System.Windows.Forms.TextBox
        Me.btnSelectDevice = New System.Windows.Forms.Button
        Me.labDeviceName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.cmbDasChannel = New System.Windows.Forms.ComboBox
        Me.txtExpChannel = New System.Windows.Forms.TextBox
        Me.cmbSignal = New System.Windows.Forms.ComboBox
        Me.txtHigh = New System.Windows.Forms.TextBox
        Me.txtLow = New System.Windows.Forms.TextBox
        Me.btnSetRange = New System.Windows.Forms.Button
        Me.AdvThermo1 = New AxValnoTix.AxAdvThermo
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.labDataValueRange = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        CType(Me.AdvSlider4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvSlider3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvSlider2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvSlider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.AdvThermo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.AdvSlider4)
        Me.Frame1.Controls.Add(Me.AdvSlider3)
        Me.Frame1.Controls.Add(Me.AdvSlider2)
        Me.Frame1.Controls.Add(Me.AdvSlider1)
        Me.Frame1.Controls.Add(Me.cmbThermocoupleType)
        Me.Frame1.Controls.Add(Me.btnScan)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(312, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(337, 288)
        Me.Frame1.TabIndex = 19
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Scan"
        '
        'AdvSlider4
        '
        Me.AdvSlider4.ContainingControl = Me
        Me.AdvSlider4.Location = New System.Drawing.Point(263, 72)
        Me.AdvSlider4.Name = "AdvSlider4"
        Me.AdvSlider4.OcxState = CType(resources.GetObject("AdvSlider4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvSlider4.Size = New System.Drawing.Size(64, 192)
        Me.AdvSlider4.TabIndex = 30
        '
        'AdvSlider3
        '
        Me.AdvSlider3.ContainingControl = Me
        Me.AdvSlider3.Location = New System.Drawing.Point(178, 72)
        Me.AdvSlider3.Name = "AdvSlider3"
        Me.AdvSlider3.OcxState = CType(resources.GetObject("AdvSlider3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvSlider3.Size = New System.Drawing.Size(64, 192)
        Me.AdvSlider3.TabIndex = 29
        '
        'AdvSlider2
        '
        Me.AdvSlider2.ContainingControl = Me
        Me.AdvSlider2.Location = New System.Drawing.Point(93, 72)
        Me.AdvSlider2.Name = "AdvSlider2"
        Me.AdvSlider2.OcxState = CType(resources.GetObject("AdvSlider2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvSlider2.Size = New System.Drawing.Size(64, 192)
        Me.AdvSlider2.TabIndex = 28
        '
        'AdvSlider1
        '
        Me.AdvSlider1.ContainingControl = Me
        Me.AdvSlider1.Location = New System.Drawing.Point(8, 72)
        Me.AdvSlider1.Name = "AdvSlider1"
        Me.AdvSlider1.OcxState = CType(resources.GetObject("AdvSlider1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvSlider1.Size = New System.Drawing.Size(64, 192)
        Me.AdvSlider1.TabIndex = 26
        '
        'cmbThermocoupleType
        '
        Me.cmbThermocoupleType.BackColor = System.Drawing.SystemColors.Window
        Me.cmbThermocoupleType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbThermocoupleType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThermocoupleType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbThermocoupleType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbThermocoupleType.Location = New System.Drawing.Point(128, 26)
        Me.cmbThermocoupleType.Name = "cmbThermocoupleType"
        Me.cmbThermocoupleType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbThermocoupleType.Size = New System.Drawing.Size(57, 22)
        Me.cmbThermocoupleType.TabIndex = 22
        '
        'btnScan
        '
        Me.btnScan.BackColor = System.Drawing.SystemColors.Control
        Me.btnScan.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnScan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnScan.Location = New System.Drawing.Point(248, 24)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnScan.Size = New System.Drawing.Size(65, 24)
        Me.btnScan.TabIndex = 20
        Me.btnScan.Text = "Scan"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(24, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(104, 17)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "ThermocoupleType"
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txtDeviceNumber)
        Me.Frame3.Controls.Add(Me.btnSelectDevice)
        Me.Frame3.Controls.Add(Me.labDeviceName)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(297, 88)
        Me.Frame3.TabIndex = 13
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Select Device"
        '
        'txtDeviceNumber
        '
        Me.txtDeviceNumber.AcceptsReturn = True
        Me.txtDeviceNumber.AutoSize = False
        Me.txtDeviceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeviceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeviceNumber.Enabled = False
        Me.txtDeviceNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeviceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeviceNumber.Location = New System.Drawing.Point(104, 16)
        Me.txtDeviceNumber.MaxLength = 0
        Me.txtDeviceNumber.Name = "txtDeviceNumber"
        Me.txtDeviceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeviceNumber.Size = New System.Drawing.Size(72, 21)
        Me.txtDeviceNumber.TabIndex = 15
        Me.txtDeviceNumber.Text = ""
        '
        'btnSelectDevice
        '
        Me.btnSelectDevice.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDevice.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSelectDevice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectDevice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelectDevice.Location = New System.Drawing.Point(192, 16)
        Me.btnSelectDevice.Name = "btnSelectDevice"
        Me.btnSelectDevice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelectDevice.Size = New System.Drawing.Size(89, 24)
        Me.btnSelectDevice.TabIndex = 14
        Me.btnSelectDevice.Text = "Select Device"
        '
        'labDeviceName
        '
        Me.labDeviceName.BackColor = System.Drawing.SystemColors.Control
        Me.labDeviceName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labDeviceName.Cursor = System.Windows.Forms.Cursors.Default
        Me.labDeviceName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDeviceName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labDeviceName.Location = New System.Drawing.Point(104, 48)
        Me.labDeviceName.Name = "labDeviceName"
        Me.labDeviceName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDeviceName.Size = New System.Drawing.Size(176, 32)
        Me.labDeviceName.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Device Name"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Device Number"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmbDasChannel)
        Me.Frame2.Controls.Add(Me.txtExpChannel)
        Me.Frame2.Controls.Add(Me.cmbSignal)
        Me.Frame2.Controls.Add(Me.txtHigh)
        Me.Frame2.Controls.Add(Me.txtLow)
        Me.Frame2.Controls.Add(Me.btnSetRange)
        Me.Frame2.Controls.Add(Me.AdvThermo1)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.labDataValueRange)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 104)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(296, 192)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Channel Setting"
        '
        'cmbDasChannel
        '
        Me.cmbDasChannel.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDasChannel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbDasChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDasChannel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDasChannel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbDasChannel.Location = New System.Drawing.Point(104, 24)
        Me.cmbDasChannel.Name = "cmbDasChannel"
        Me.cmbDasChannel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbDasChannel.Size = New System.Drawing.Size(73, 22)
        Me.cmbDasChannel.TabIndex = 25
        '
        'txtExpChannel
        '
        Me.txtExpChannel.AcceptsReturn = True
        Me.txtExpChannel.AutoSize = False
        Me.txtExpChannel.BackColor = System.Drawing.SystemColors.Window
        Me.txtExpChannel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExpChannel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpChannel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExpChannel.Location = New System.Drawing.Point(104, 54)
        Me.txtExpChannel.MaxLength = 0
        Me.txtExpChannel.Name = "txtExpChannel"
        Me.txtExpChannel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExpChannel.Size = New System.Drawing.Size(73, 20)
        Me.txtExpChannel.TabIndex = 24
        Me.txtExpChannel.Text = ""
        '
        'cmbSignal
        '
        Me.cmbSignal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSignal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSignal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSignal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSignal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSignal.Location = New System.Drawing.Point(104, 108)
        Me.cmbSignal.Name = "cmbSignal"
        Me.cmbSignal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSignal.Size = New System.Drawing.Size(121, 22)
        Me.cmbSignal.TabIndex = 4
        '
        'txtHigh
        '
        Me.txtHigh.AcceptsReturn = True
        Me.txtHigh.AutoSize = False
        Me.txtHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtHigh.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHigh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHigh.Location = New System.Drawing.Point(104, 160)
        Me.txtHigh.MaxLength = 0
        Me.txtHigh.Name = "txtHigh"
        Me.txtHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHigh.Size = New System.Drawing.Size(57, 20)
        Me.txtHigh.TabIndex = 3
        Me.txtHigh.Text = ""
        '
        'txtLow
        '
        Me.txtLow.AcceptsReturn = True
        Me.txtLow.AutoSize = False
        Me.txtLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtLow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLow.Location = New System.Drawing.Point(104, 136)
        Me.txtLow.MaxLength = 0
        Me.txtLow.Name = "txtLow"
        Me.txtLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLow.Size = New System.Drawing.Size(57, 20)
        Me.txtLow.TabIndex = 2
        Me.txtLow.Text = ""
        '
        'btnSetRange
        '
        Me.btnSetRange.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSetRange.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetRange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSetRange.Location = New System.Drawing.Point(200, 155)
        Me.btnSetRange.Name = "btnSetRange"
        Me.btnSetRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSetRange.Size = New System.Drawing.Size(81, 25)
        Me.btnSetRange.TabIndex = 1
        Me.btnSetRange.Text = "Set Range"
        '
        'AdvThermo1
        '
        Me.AdvThermo1.ContainingControl = Me
        Me.AdvThermo1.Enabled = True
        Me.AdvThermo1.Location = New System.Drawing.Point(248, 24)
        Me.AdvThermo1.Name = "AdvThermo1"
        Me.AdvThermo1.OcxState = CType(resources.GetObject("AdvThermo1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvThermo1.Size = New System.Drawing.Size(33, 33)
        Me.AdvThermo1.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(72, 17)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "EXP Channel"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(168, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(17, 17)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "V"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(168, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(17, 17)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "V"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(80, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Low Boundary"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(80, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "High Boundary"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(96, 17)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "SignalConnection"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "DAS Channel"
        '
        'labDataValueRange
        '
        Me.labDataValueRange.BackColor = System.Drawing.SystemColors.Control
        Me.labDataValueRange.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labDataValueRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.labDataValueRange.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDataValueRange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labDataValueRange.Location = New System.Drawing.Point(104, 82)
        Me.labDataValueRange.Name = "labDataValueRange"
        Me.labDataValueRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDataValueRange.Size = New System.Drawing.Size(121, 18)
        Me.labDataValueRange.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(89, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "DataValueRange"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(664, 302)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Thermo&Slider"
        Me.Frame1.ResumeLayout(False)
        CType(Me.AdvSlider4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvSlider3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvSlider2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvSlider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        CType(Me.AdvThermo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents AdvSlider4 As AxADVADJUSTERLib.AxAdvSlider
    Public WithEvents AdvSlider3 As AxADVADJUSTERLib.AxAdvSlider
    Public WithEvents cmbThermocoupleType As System.Windows.Forms.ComboBox
    Public WithEvents txtDeviceNumber As System.Windows.Forms.TextBox
    Public WithEvents labDeviceName As System.Windows.Forms.Label
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents AdvSlider2 As AxADVADJUSTERLib.AxAdvSlider
    Public WithEvents cmbDasChannel As System.Windows.Forms.ComboBox
    Public WithEvents txtExpChannel As System.Windows.Forms.TextBox
    Public WithEvents cmbSignal As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtHigh As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtLow As System.Windows.Forms.TextBox
    Public WithEvents AdvThermo1 As AxValnoTix.AxAdvThermo
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents labDataValueRange As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents btnSetRange As System.Windows.Forms.Button
    Public WithEvents btnSelectDevice As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents btnScan As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents AdvSlider1 As AxADVADJUSTERLib.AxAdvSlider
#End Region 
End Class 
End Namespace
