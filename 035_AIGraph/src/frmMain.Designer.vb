Option Strict Off
Option Explicit On
Namespace AIGraph
Partial Class FrmMain
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmMain))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.AdvButton1 = New AxADVBUTTONLib.AxAdvButton
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.AdvAI1 = New AxPrineBex.AxAdvAI
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.btnRange = New System.Windows.Forms.Button
		Me.txtInterval = New System.Windows.Forms.TextBox
		Me.txtChanCount = New System.Windows.Forms.TextBox
		Me.txtStartChan = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtDeviceName = New System.Windows.Forms.TextBox
		Me.btnSelectDevice = New System.Windows.Forms.Button
		Me.AdvGraph1 = New AxAdvGraphLib.AxAdvGraph
		Me.Frame3.SuspendLayout()
		CType(Me.AdvButton1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvAI1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.AdvGraph1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.AdvButton1)
		Me.Frame3.Controls.Add(Me.Label6)
		Me.Frame3.Controls.Add(Me.Label5)
		Me.Frame3.Controls.Add(Me.AdvAI1)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(360, 223)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(177, 74)
		Me.Frame3.TabIndex = 3
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Command"
		'
		'AdvButton1
		'
		Me.AdvButton1.ContainingControl = Me
		Me.AdvButton1.Location = New System.Drawing.Point(128, 24)
		Me.AdvButton1.Name = "AdvButton1"
		Me.AdvButton1.OcxState = CType(resources.GetObject("AdvButton1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvButton1.Size = New System.Drawing.Size(32, 40)
		Me.AdvButton1.TabIndex = 4
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(96, 50)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(24, 16)
		Me.Label6.TabIndex = 17
		Me.Label6.Text = "Off"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(96, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(25, 17)
		Me.Label5.TabIndex = 16
		Me.Label5.Text = "On"
		'
		'AdvAI1
		'
		Me.AdvAI1.ContainingControl = Me
		Me.AdvAI1.Enabled = True
		Me.AdvAI1.Location = New System.Drawing.Point(25, 26)
		Me.AdvAI1.Name = "AdvAI1"
		Me.AdvAI1.OcxState = CType(resources.GetObject("AdvAI1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvAI1.Size = New System.Drawing.Size(33, 33)
		Me.AdvAI1.TabIndex = 5
		'
		'Timer1
		'
		Me.Timer1.Interval = 1
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.btnRange)
		Me.Frame2.Controls.Add(Me.txtInterval)
		Me.Frame2.Controls.Add(Me.txtChanCount)
		Me.Frame2.Controls.Add(Me.txtStartChan)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.Controls.Add(Me.Label3)
		Me.Frame2.Controls.Add(Me.Label2)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(360, 96)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(177, 122)
		Me.Frame2.TabIndex = 2
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Setting"
		'
		'btnRange
		'
		Me.btnRange.BackColor = System.Drawing.SystemColors.Control
		Me.btnRange.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnRange.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnRange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnRange.Location = New System.Drawing.Point(56, 88)
		Me.btnRange.Name = "btnRange"
		Me.btnRange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnRange.Size = New System.Drawing.Size(65, 25)
		Me.btnRange.TabIndex = 14
		Me.btnRange.Text = "Set Range"
		'
		'txtInterval
		'
		Me.txtInterval.AcceptsReturn = True
		Me.txtInterval.AutoSize = False
		Me.txtInterval.BackColor = System.Drawing.SystemColors.Window
		Me.txtInterval.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInterval.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInterval.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInterval.Location = New System.Drawing.Point(104, 64)
		Me.txtInterval.MaxLength = 0
		Me.txtInterval.Name = "txtInterval"
		Me.txtInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInterval.Size = New System.Drawing.Size(40, 19)
		Me.txtInterval.TabIndex = 13
		Me.txtInterval.Text = "100"
		'
		'txtChanCount
		'
		Me.txtChanCount.AcceptsReturn = True
		Me.txtChanCount.AutoSize = False
		Me.txtChanCount.BackColor = System.Drawing.SystemColors.Window
		Me.txtChanCount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtChanCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtChanCount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtChanCount.Location = New System.Drawing.Point(104, 40)
		Me.txtChanCount.MaxLength = 0
		Me.txtChanCount.Name = "txtChanCount"
		Me.txtChanCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtChanCount.Size = New System.Drawing.Size(64, 19)
		Me.txtChanCount.TabIndex = 11
		Me.txtChanCount.Text = "1"
		'
		'txtStartChan
		'
		Me.txtStartChan.AcceptsReturn = True
		Me.txtStartChan.AutoSize = False
		Me.txtStartChan.BackColor = System.Drawing.SystemColors.Window
		Me.txtStartChan.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStartChan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStartChan.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStartChan.Location = New System.Drawing.Point(104, 16)
		Me.txtStartChan.MaxLength = 0
		Me.txtStartChan.Name = "txtStartChan"
		Me.txtStartChan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStartChan.Size = New System.Drawing.Size(64, 19)
		Me.txtStartChan.TabIndex = 9
		Me.txtStartChan.Text = "0"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(146, 65)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(24, 17)
		Me.Label4.TabIndex = 15
		Me.Label4.Text = "ms"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 66)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(72, 17)
		Me.Label3.TabIndex = 12
		Me.Label3.Text = "Time Interval"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 42)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(80, 17)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "Channel Count"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(72, 16)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Start Channel"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txtDeviceName)
		Me.Frame1.Controls.Add(Me.btnSelectDevice)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(360, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(177, 80)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Device"
		'
		'txtDeviceName
		'
		Me.txtDeviceName.AcceptsReturn = True
		Me.txtDeviceName.AutoSize = False
		Me.txtDeviceName.BackColor = System.Drawing.SystemColors.Window
		Me.txtDeviceName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDeviceName.Enabled = False
		Me.txtDeviceName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDeviceName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDeviceName.Location = New System.Drawing.Point(8, 48)
		Me.txtDeviceName.MaxLength = 0
		Me.txtDeviceName.Name = "txtDeviceName"
		Me.txtDeviceName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDeviceName.Size = New System.Drawing.Size(161, 22)
		Me.txtDeviceName.TabIndex = 7
		Me.txtDeviceName.Text = "No Device"
		'
		'btnSelectDevice
		'
		Me.btnSelectDevice.BackColor = System.Drawing.SystemColors.Control
		Me.btnSelectDevice.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnSelectDevice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSelectDevice.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSelectDevice.Location = New System.Drawing.Point(8, 16)
		Me.btnSelectDevice.Name = "btnSelectDevice"
		Me.btnSelectDevice.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSelectDevice.Size = New System.Drawing.Size(81, 25)
		Me.btnSelectDevice.TabIndex = 6
		Me.btnSelectDevice.Text = "Select Device"
		'
		'AdvGraph1
		'
		Me.AdvGraph1.Location = New System.Drawing.Point(8, 8)
		Me.AdvGraph1.Name = "AdvGraph1"
		Me.AdvGraph1.OcxState = CType(resources.GetObject("AdvGraph1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvGraph1.Size = New System.Drawing.Size(345, 289)
		Me.AdvGraph1.TabIndex = 0
		'
		'FrmMain
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(544, 306)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.AdvGraph1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 36)
		Me.MaximizeBox = False
		Me.Name = "FrmMain"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "AI&Graph"
		Me.Frame3.ResumeLayout(False)
		CType(Me.AdvButton1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvAI1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me.AdvGraph1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
#End Region 
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents AdvButton1 As AxADVBUTTONLib.AxAdvButton
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents AdvAI1 As AxPrineBex.AxAdvAI
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents txtInterval As System.Windows.Forms.TextBox
	Public WithEvents txtChanCount As System.Windows.Forms.TextBox
	Public WithEvents txtStartChan As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents txtDeviceName As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents AdvGraph1 As AxAdvGraphLib.AxAdvGraph
	Public WithEvents btnSelectDevice As System.Windows.Forms.Button
	Public WithEvents btnRange As System.Windows.Forms.Button
End Class
End Namespace
