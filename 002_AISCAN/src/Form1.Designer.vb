Namespace AI_SCAN
	Partial Class Form1
		Inherits System.Windows.Forms.Form
		Private components As System.ComponentModel.IContainer

		'Clean up any resources being used.
		Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing Then
				If (Not (components Is Nothing)) Then
					components.Dispose()
				End If
			End If
			MyBase.Dispose(disposing)
		End Sub


		Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
		Friend WithEvents btnSelectDevice As System.Windows.Forms.Button
		Friend WithEvents labResolution As System.Windows.Forms.Label
		Friend WithEvents labDeviceName As System.Windows.Forms.Label
		Friend WithEvents txtDeviceNum As System.Windows.Forms.TextBox
		Friend WithEvents label4 As System.Windows.Forms.Label
		Friend WithEvents label3 As System.Windows.Forms.Label
		Friend WithEvents label2 As System.Windows.Forms.Label
		Friend WithEvents label1 As System.Windows.Forms.Label
		Friend WithEvents txtErrorCode As System.Windows.Forms.TextBox
		Friend WithEvents label7 As System.Windows.Forms.Label
		Friend WithEvents label8 As System.Windows.Forms.Label
		Friend WithEvents txtErrorMessage As System.Windows.Forms.TextBox
		Friend WithEvents columnHeaderChannel As System.Windows.Forms.ColumnHeader
		Friend WithEvents columnHeaderBinary As System.Windows.Forms.ColumnHeader
		Friend WithEvents columnHeaderVoltage As System.Windows.Forms.ColumnHeader
		Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
		Friend WithEvents btnGetValue As System.Windows.Forms.Button
		Friend WithEvents btnInputRange As System.Windows.Forms.Button
		Friend WithEvents groupBox3 As System.Windows.Forms.GroupBox
		Friend WithEvents txtScanStart As System.Windows.Forms.TextBox
		Friend WithEvents txtScanNumber As System.Windows.Forms.TextBox
		Friend WithEvents label6 As System.Windows.Forms.Label
		Friend WithEvents label5 As System.Windows.Forms.Label
		Friend WithEvents lstViewScanValue As System.Windows.Forms.ListView
		Friend WithEvents exitBut As System.Windows.Forms.Button
		Friend WithEvents axAICtrl As AxPrineBex.AxAdvAI
		'NOTE: The following procedure is required by the Windows Form Designer
		'It can be modified using the Windows Form Designer. 
		'Do not modify it using the code editor.
		<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
            Me.groupBox1 = New System.Windows.Forms.GroupBox
            Me.btnSelectDevice = New System.Windows.Forms.Button
            Me.labResolution = New System.Windows.Forms.Label
            Me.labDeviceName = New System.Windows.Forms.Label
            Me.txtDeviceNum = New System.Windows.Forms.TextBox
            Me.label4 = New System.Windows.Forms.Label
            Me.label3 = New System.Windows.Forms.Label
            Me.label2 = New System.Windows.Forms.Label
            Me.label1 = New System.Windows.Forms.Label
            Me.txtErrorCode = New System.Windows.Forms.TextBox
            Me.label7 = New System.Windows.Forms.Label
            Me.label8 = New System.Windows.Forms.Label
            Me.txtErrorMessage = New System.Windows.Forms.TextBox
            Me.columnHeaderChannel = New System.Windows.Forms.ColumnHeader
            Me.columnHeaderBinary = New System.Windows.Forms.ColumnHeader
            Me.columnHeaderVoltage = New System.Windows.Forms.ColumnHeader
            Me.groupBox2 = New System.Windows.Forms.GroupBox
            Me.btnGetValue = New System.Windows.Forms.Button
            Me.btnInputRange = New System.Windows.Forms.Button
            Me.groupBox3 = New System.Windows.Forms.GroupBox
            Me.txtScanStart = New System.Windows.Forms.TextBox
            Me.txtScanNumber = New System.Windows.Forms.TextBox
            Me.label6 = New System.Windows.Forms.Label
            Me.label5 = New System.Windows.Forms.Label
            Me.lstViewScanValue = New System.Windows.Forms.ListView
            Me.exitBut = New System.Windows.Forms.Button
            Me.axAICtrl = New AxPrineBex.AxAdvAI
            Me.groupBox1.SuspendLayout()
            Me.groupBox2.SuspendLayout()
            Me.groupBox3.SuspendLayout()
            CType(Me.axAICtrl, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'groupBox1
            '
            Me.groupBox1.Controls.Add(Me.btnSelectDevice)
            Me.groupBox1.Controls.Add(Me.labResolution)
            Me.groupBox1.Controls.Add(Me.labDeviceName)
            Me.groupBox1.Controls.Add(Me.txtDeviceNum)
            Me.groupBox1.Controls.Add(Me.label4)
            Me.groupBox1.Controls.Add(Me.label3)
            Me.groupBox1.Controls.Add(Me.label2)
            Me.groupBox1.Location = New System.Drawing.Point(16, 48)
            Me.groupBox1.Name = "groupBox1"
            Me.groupBox1.Size = New System.Drawing.Size(408, 112)
            Me.groupBox1.TabIndex = 13
            Me.groupBox1.TabStop = False
            Me.groupBox1.Text = "Select Device"
            '
            'btnSelectDevice
            '
            Me.btnSelectDevice.Location = New System.Drawing.Point(252, 20)
            Me.btnSelectDevice.Name = "btnSelectDevice"
            Me.btnSelectDevice.Size = New System.Drawing.Size(128, 24)
            Me.btnSelectDevice.TabIndex = 13
            Me.btnSelectDevice.Text = "Select Device"
            '
            'labResolution
            '
            Me.labResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.labResolution.Location = New System.Drawing.Point(116, 76)
            Me.labResolution.Name = "labResolution"
            Me.labResolution.Size = New System.Drawing.Size(40, 16)
            Me.labResolution.TabIndex = 12
            '
            'labDeviceName
            '
            Me.labDeviceName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.labDeviceName.Location = New System.Drawing.Point(116, 52)
            Me.labDeviceName.Name = "labDeviceName"
            Me.labDeviceName.Size = New System.Drawing.Size(264, 16)
            Me.labDeviceName.TabIndex = 11
            '
            'txtDeviceNum
            '
            Me.txtDeviceNum.Location = New System.Drawing.Point(116, 25)
            Me.txtDeviceNum.Name = "txtDeviceNum"
            Me.txtDeviceNum.Size = New System.Drawing.Size(32, 20)
            Me.txtDeviceNum.TabIndex = 10
            Me.txtDeviceNum.Text = "-1"
            '
            'label4
            '
            Me.label4.Location = New System.Drawing.Point(28, 76)
            Me.label4.Name = "label4"
            Me.label4.Size = New System.Drawing.Size(72, 16)
            Me.label4.TabIndex = 9
            Me.label4.Text = "Resolution"
            '
            'label3
            '
            Me.label3.Location = New System.Drawing.Point(28, 52)
            Me.label3.Name = "label3"
            Me.label3.Size = New System.Drawing.Size(88, 16)
            Me.label3.TabIndex = 8
            Me.label3.Text = "Device Name"
            '
            'label2
            '
            Me.label2.Location = New System.Drawing.Point(28, 28)
            Me.label2.Name = "label2"
            Me.label2.Size = New System.Drawing.Size(88, 16)
            Me.label2.TabIndex = 7
            Me.label2.Text = "Device Number"
            '
            'label1
            '
            Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.label1.Location = New System.Drawing.Point(16, 8)
            Me.label1.Name = "label1"
            Me.label1.Size = New System.Drawing.Size(360, 32)
            Me.label1.TabIndex = 12
            Me.label1.Text = "This example acquires data (analog and digital) from the scanned channels. "
            '
            'txtErrorCode
            '
            Me.txtErrorCode.Location = New System.Drawing.Point(128, 376)
            Me.txtErrorCode.Name = "txtErrorCode"
            Me.txtErrorCode.Size = New System.Drawing.Size(56, 20)
            Me.txtErrorCode.TabIndex = 17
            Me.txtErrorCode.Text = "0"
            '
            'label7
            '
            Me.label7.Location = New System.Drawing.Point(40, 376)
            Me.label7.Name = "label7"
            Me.label7.Size = New System.Drawing.Size(64, 24)
            Me.label7.TabIndex = 15
            Me.label7.Text = "Error Code"
            '
            'label8
            '
            Me.label8.Location = New System.Drawing.Point(40, 408)
            Me.label8.Name = "label8"
            Me.label8.Size = New System.Drawing.Size(80, 24)
            Me.label8.TabIndex = 16
            Me.label8.Text = "Error Message"
            '
            'txtErrorMessage
            '
            Me.txtErrorMessage.Location = New System.Drawing.Point(128, 408)
            Me.txtErrorMessage.Name = "txtErrorMessage"
            Me.txtErrorMessage.Size = New System.Drawing.Size(272, 20)
            Me.txtErrorMessage.TabIndex = 18
            Me.txtErrorMessage.Text = ""
            '
            'columnHeaderChannel
            '
            Me.columnHeaderChannel.Text = "Channel"
            Me.columnHeaderChannel.Width = 80
            '
            'columnHeaderBinary
            '
            Me.columnHeaderBinary.Text = "binary"
            '
            'columnHeaderVoltage
            '
            Me.columnHeaderVoltage.Text = "voltage"
            Me.columnHeaderVoltage.Width = 62
            '
            'groupBox2
            '
            Me.groupBox2.Controls.Add(Me.btnGetValue)
            Me.groupBox2.Controls.Add(Me.btnInputRange)
            Me.groupBox2.Controls.Add(Me.groupBox3)
            Me.groupBox2.Controls.Add(Me.lstViewScanValue)
            Me.groupBox2.Location = New System.Drawing.Point(16, 168)
            Me.groupBox2.Name = "groupBox2"
            Me.groupBox2.Size = New System.Drawing.Size(408, 200)
            Me.groupBox2.TabIndex = 14
            Me.groupBox2.TabStop = False
            Me.groupBox2.Text = "Scan"
            '
            'btnGetValue
            '
            Me.btnGetValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnGetValue.Location = New System.Drawing.Point(282, 160)
            Me.btnGetValue.Name = "btnGetValue"
            Me.btnGetValue.Size = New System.Drawing.Size(80, 24)
            Me.btnGetValue.TabIndex = 3
            Me.btnGetValue.Text = "Get Value"
            '
            'btnInputRange
            '
            Me.btnInputRange.Location = New System.Drawing.Point(281, 118)
            Me.btnInputRange.Name = "btnInputRange"
            Me.btnInputRange.Size = New System.Drawing.Size(80, 24)
            Me.btnInputRange.TabIndex = 2
            Me.btnInputRange.Text = "Set Range"
            '
            'groupBox3
            '
            Me.groupBox3.Controls.Add(Me.txtScanStart)
            Me.groupBox3.Controls.Add(Me.txtScanNumber)
            Me.groupBox3.Controls.Add(Me.label6)
            Me.groupBox3.Controls.Add(Me.label5)
            Me.groupBox3.Location = New System.Drawing.Point(240, 19)
            Me.groupBox3.Name = "groupBox3"
            Me.groupBox3.Size = New System.Drawing.Size(160, 80)
            Me.groupBox3.TabIndex = 1
            Me.groupBox3.TabStop = False
            Me.groupBox3.Text = "Scan"
            '
            'txtScanStart
            '
            Me.txtScanStart.Location = New System.Drawing.Point(112, 22)
            Me.txtScanStart.Name = "txtScanStart"
            Me.txtScanStart.Size = New System.Drawing.Size(32, 20)
            Me.txtScanStart.TabIndex = 3
            Me.txtScanStart.Text = "0"
            '
            'txtScanNumber
            '
            Me.txtScanNumber.Location = New System.Drawing.Point(112, 45)
            Me.txtScanNumber.Name = "txtScanNumber"
            Me.txtScanNumber.Size = New System.Drawing.Size(32, 20)
            Me.txtScanNumber.TabIndex = 2
            Me.txtScanNumber.Text = "1"
            '
            'label6
            '
            Me.label6.Location = New System.Drawing.Point(9, 48)
            Me.label6.Name = "label6"
            Me.label6.Size = New System.Drawing.Size(95, 16)
            Me.label6.TabIndex = 1
            Me.label6.Text = "Channel Number"
            '
            'label5
            '
            Me.label5.Location = New System.Drawing.Point(9, 24)
            Me.label5.Name = "label5"
            Me.label5.Size = New System.Drawing.Size(79, 16)
            Me.label5.TabIndex = 0
            Me.label5.Text = "Start Channel"
            '
            'lstViewScanValue
            '
            Me.lstViewScanValue.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeaderChannel, Me.columnHeaderBinary, Me.columnHeaderVoltage})
            Me.lstViewScanValue.FullRowSelect = True
            Me.lstViewScanValue.Location = New System.Drawing.Point(16, 24)
            Me.lstViewScanValue.Name = "lstViewScanValue"
            Me.lstViewScanValue.Size = New System.Drawing.Size(208, 160)
            Me.lstViewScanValue.TabIndex = 0
            Me.lstViewScanValue.View = System.Windows.Forms.View.Details
            '
            'exitBut
            '
            Me.exitBut.Location = New System.Drawing.Point(304, 376)
            Me.exitBut.Name = "exitBut"
            Me.exitBut.Size = New System.Drawing.Size(72, 24)
            Me.exitBut.TabIndex = 19
            Me.exitBut.Text = "Exit"
            '
            'axAICtrl
            '
            Me.axAICtrl.Enabled = True
            Me.axAICtrl.Location = New System.Drawing.Point(392, 8)
            Me.axAICtrl.Name = "axAICtrl"
            Me.axAICtrl.OcxState = CType(resources.GetObject("axAICtrl.OcxState"), System.Windows.Forms.AxHost.State)
            Me.axAICtrl.Size = New System.Drawing.Size(33, 33)
            Me.axAICtrl.TabIndex = 20
            '
            'Form1
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(440, 454)
            Me.Controls.Add(Me.axAICtrl)
            Me.Controls.Add(Me.exitBut)
            Me.Controls.Add(Me.groupBox1)
            Me.Controls.Add(Me.label1)
            Me.Controls.Add(Me.txtErrorCode)
            Me.Controls.Add(Me.label7)
            Me.Controls.Add(Me.label8)
            Me.Controls.Add(Me.txtErrorMessage)
            Me.Controls.Add(Me.groupBox2)
            Me.Name = "Form1"
            Me.Text = "AIScan"
            Me.groupBox1.ResumeLayout(False)
            Me.groupBox2.ResumeLayout(False)
            Me.groupBox3.ResumeLayout(False)
            CType(Me.axAICtrl, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub 'InitializeComponent

	End Class

End Namespace
