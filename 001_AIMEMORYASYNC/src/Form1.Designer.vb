Partial Class Form1
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents groupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDataReturnType As System.Windows.Forms.ComboBox
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents chkCylic As System.Windows.Forms.CheckBox
    Friend WithEvents txtSampleRate As System.Windows.Forms.TextBox
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents txtChanNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtStartChan As System.Windows.Forms.TextBox
    Friend WithEvents cmdSetRange As System.Windows.Forms.Button
    Friend WithEvents label18 As System.Windows.Forms.Label
    Friend WithEvents label17 As System.Windows.Forms.Label
    Friend WithEvents label16 As System.Windows.Forms.Label
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSelectDevice As System.Windows.Forms.Button
    Friend WithEvents labResolution As System.Windows.Forms.Label
    Friend WithEvents labDeviceName As System.Windows.Forms.Label
    Friend WithEvents txtDeviceNumber As System.Windows.Forms.TextBox
    Friend WithEvents Resolution As System.Windows.Forms.Label
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents label21 As System.Windows.Forms.Label
    Friend WithEvents label20 As System.Windows.Forms.Label
    Friend WithEvents label19 As System.Windows.Forms.Label
    Friend WithEvents txtTriggerVoltage As System.Windows.Forms.TextBox
    Friend WithEvents txtTriggerAfterTime As System.Windows.Forms.TextBox
    Friend WithEvents cmbPacerSource As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTriggerSource As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTriggerEdge As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTriggerMode As System.Windows.Forms.ComboBox
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents txtTriggerDelayTime As System.Windows.Forms.TextBox
    Friend WithEvents axAICtrl As AxPrineBex.AxAdvAI
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.groupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbDataReturnType = New System.Windows.Forms.ComboBox
        Me.label4 = New System.Windows.Forms.Label
        Me.chkCylic = New System.Windows.Forms.CheckBox
        Me.txtSampleRate = New System.Windows.Forms.TextBox
        Me.txtCount = New System.Windows.Forms.TextBox
        Me.txtChanNumber = New System.Windows.Forms.TextBox
        Me.txtStartChan = New System.Windows.Forms.TextBox
        Me.cmdSetRange = New System.Windows.Forms.Button
        Me.label18 = New System.Windows.Forms.Label
        Me.label17 = New System.Windows.Forms.Label
        Me.label16 = New System.Windows.Forms.Label
        Me.label15 = New System.Windows.Forms.Label
        Me.cmdStop = New System.Windows.Forms.Button
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdSelectDevice = New System.Windows.Forms.Button
        Me.labResolution = New System.Windows.Forms.Label
        Me.labDeviceName = New System.Windows.Forms.Label
        Me.txtDeviceNumber = New System.Windows.Forms.TextBox
        Me.Resolution = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.groupBox2 = New System.Windows.Forms.GroupBox
        Me.label21 = New System.Windows.Forms.Label
        Me.label20 = New System.Windows.Forms.Label
        Me.label19 = New System.Windows.Forms.Label
        Me.txtTriggerVoltage = New System.Windows.Forms.TextBox
        Me.txtTriggerAfterTime = New System.Windows.Forms.TextBox
        Me.cmbPacerSource = New System.Windows.Forms.ComboBox
        Me.cmbTriggerSource = New System.Windows.Forms.ComboBox
        Me.cmbTriggerEdge = New System.Windows.Forms.ComboBox
        Me.cmbTriggerMode = New System.Windows.Forms.ComboBox
        Me.label14 = New System.Windows.Forms.Label
        Me.label13 = New System.Windows.Forms.Label
        Me.label12 = New System.Windows.Forms.Label
        Me.label11 = New System.Windows.Forms.Label
        Me.label10 = New System.Windows.Forms.Label
        Me.label9 = New System.Windows.Forms.Label
        Me.label8 = New System.Windows.Forms.Label
        Me.label7 = New System.Windows.Forms.Label
        Me.txtTriggerDelayTime = New System.Windows.Forms.TextBox
        Me.axAICtrl = New AxPrineBex.AxAdvAI
        Me.groupBox3.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        CType(Me.axAICtrl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(320, 520)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(72, 24)
        Me.cmdExit.TabIndex = 17
        Me.cmdExit.Text = "Exit"
        '
        'cmdStart
        '
        Me.cmdStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.Location = New System.Drawing.Point(16, 520)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(72, 24)
        Me.cmdStart.TabIndex = 15
        Me.cmdStart.Text = "Start"
        '
        'groupBox3
        '
        Me.groupBox3.Controls.Add(Me.cmbDataReturnType)
        Me.groupBox3.Controls.Add(Me.label4)
        Me.groupBox3.Controls.Add(Me.chkCylic)
        Me.groupBox3.Controls.Add(Me.txtSampleRate)
        Me.groupBox3.Controls.Add(Me.txtCount)
        Me.groupBox3.Controls.Add(Me.txtChanNumber)
        Me.groupBox3.Controls.Add(Me.txtStartChan)
        Me.groupBox3.Controls.Add(Me.cmdSetRange)
        Me.groupBox3.Controls.Add(Me.label18)
        Me.groupBox3.Controls.Add(Me.label17)
        Me.groupBox3.Controls.Add(Me.label16)
        Me.groupBox3.Controls.Add(Me.label15)
        Me.groupBox3.Location = New System.Drawing.Point(16, 192)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Size = New System.Drawing.Size(408, 136)
        Me.groupBox3.TabIndex = 14
        Me.groupBox3.TabStop = False
        Me.groupBox3.Text = "General"
        '
        'cmbDataReturnType
        '
        Me.cmbDataReturnType.Location = New System.Drawing.Point(120, 72)
        Me.cmbDataReturnType.Name = "cmbDataReturnType"
        Me.cmbDataReturnType.Size = New System.Drawing.Size(96, 21)
        Me.cmbDataReturnType.TabIndex = 15
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(24, 72)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(96, 24)
        Me.label4.TabIndex = 14
        Me.label4.Text = "Return Data Type"
        '
        'chkCylic
        '
        Me.chkCylic.Location = New System.Drawing.Point(248, 72)
        Me.chkCylic.Name = "chkCylic"
        Me.chkCylic.Size = New System.Drawing.Size(120, 24)
        Me.chkCylic.TabIndex = 13
        Me.chkCylic.Text = "Cyclic Scanning"
        '
        'txtSampleRate
        '
        Me.txtSampleRate.Location = New System.Drawing.Point(320, 48)
        Me.txtSampleRate.Name = "txtSampleRate"
        Me.txtSampleRate.Size = New System.Drawing.Size(72, 20)
        Me.txtSampleRate.TabIndex = 12
        Me.txtSampleRate.Text = "40000"
        '
        'txtCount
        '
        Me.txtCount.Location = New System.Drawing.Point(320, 24)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(72, 20)
        Me.txtCount.TabIndex = 11
        Me.txtCount.Text = "20000"
        '
        'txtChanNumber
        '
        Me.txtChanNumber.Location = New System.Drawing.Point(120, 48)
        Me.txtChanNumber.Name = "txtChanNumber"
        Me.txtChanNumber.Size = New System.Drawing.Size(64, 20)
        Me.txtChanNumber.TabIndex = 10
        Me.txtChanNumber.Text = ""
        '
        'txtStartChan
        '
        Me.txtStartChan.Location = New System.Drawing.Point(120, 24)
        Me.txtStartChan.Name = "txtStartChan"
        Me.txtStartChan.Size = New System.Drawing.Size(64, 20)
        Me.txtStartChan.TabIndex = 9
        Me.txtStartChan.Text = ""
        '
        'cmdSetRange
        '
        Me.cmdSetRange.Location = New System.Drawing.Point(24, 104)
        Me.cmdSetRange.Name = "cmdSetRange"
        Me.cmdSetRange.Size = New System.Drawing.Size(72, 24)
        Me.cmdSetRange.TabIndex = 8
        Me.cmdSetRange.Text = "Set Range"
        '
        'label18
        '
        Me.label18.Location = New System.Drawing.Point(248, 48)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(72, 16)
        Me.label18.TabIndex = 7
        Me.label18.Text = "Sample Rate"
        '
        'label17
        '
        Me.label17.Location = New System.Drawing.Point(248, 24)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(64, 16)
        Me.label17.TabIndex = 6
        Me.label17.Text = "Data Count"
        '
        'label16
        '
        Me.label16.Location = New System.Drawing.Point(24, 48)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(96, 16)
        Me.label16.TabIndex = 5
        Me.label16.Text = "Channel Number"
        '
        'label15
        '
        Me.label15.Location = New System.Drawing.Point(24, 24)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(80, 16)
        Me.label15.TabIndex = 4
        Me.label15.Text = "Start Channel"
        '
        'cmdStop
        '
        Me.cmdStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.Location = New System.Drawing.Point(160, 520)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(72, 24)
        Me.cmdStop.TabIndex = 16
        Me.cmdStop.Text = "Stop"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.cmdSelectDevice)
        Me.groupBox1.Controls.Add(Me.labResolution)
        Me.groupBox1.Controls.Add(Me.labDeviceName)
        Me.groupBox1.Controls.Add(Me.txtDeviceNumber)
        Me.groupBox1.Controls.Add(Me.Resolution)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Location = New System.Drawing.Point(16, 72)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(408, 104)
        Me.groupBox1.TabIndex = 12
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Select Device"
        '
        'cmdSelectDevice
        '
        Me.cmdSelectDevice.Location = New System.Drawing.Point(288, 16)
        Me.cmdSelectDevice.Name = "cmdSelectDevice"
        Me.cmdSelectDevice.Size = New System.Drawing.Size(88, 24)
        Me.cmdSelectDevice.TabIndex = 6
        Me.cmdSelectDevice.Text = "Select Device"
        '
        'labResolution
        '
        Me.labResolution.Location = New System.Drawing.Point(120, 80)
        Me.labResolution.Name = "labResolution"
        Me.labResolution.Size = New System.Drawing.Size(104, 16)
        Me.labResolution.TabIndex = 5
        '
        'labDeviceName
        '
        Me.labDeviceName.Location = New System.Drawing.Point(120, 48)
        Me.labDeviceName.Name = "labDeviceName"
        Me.labDeviceName.Size = New System.Drawing.Size(248, 24)
        Me.labDeviceName.TabIndex = 4
        '
        'txtDeviceNumber
        '
        Me.txtDeviceNumber.Location = New System.Drawing.Point(120, 16)
        Me.txtDeviceNumber.Name = "txtDeviceNumber"
        Me.txtDeviceNumber.Size = New System.Drawing.Size(104, 20)
        Me.txtDeviceNumber.TabIndex = 3
        Me.txtDeviceNumber.Text = "0"
        '
        'Resolution
        '
        Me.Resolution.Location = New System.Drawing.Point(24, 80)
        Me.Resolution.Name = "Resolution"
        Me.Resolution.Size = New System.Drawing.Size(72, 16)
        Me.Resolution.TabIndex = 2
        Me.Resolution.Text = "Resolution"
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(24, 48)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(80, 16)
        Me.label3.TabIndex = 1
        Me.label3.Text = "Device Name"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(24, 16)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(88, 16)
        Me.label2.TabIndex = 0
        Me.label2.Text = "Device Number"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.label1.Location = New System.Drawing.Point(16, 16)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(360, 48)
        Me.label1.TabIndex = 11
        Me.label1.Text = "This example acquires bulk data asynchronously from the scanned channels to memor" & _
            "y with events. The data are converted to analog in terminate event. "
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.label21)
        Me.groupBox2.Controls.Add(Me.label20)
        Me.groupBox2.Controls.Add(Me.label19)
        Me.groupBox2.Controls.Add(Me.txtTriggerVoltage)
        Me.groupBox2.Controls.Add(Me.txtTriggerAfterTime)
        Me.groupBox2.Controls.Add(Me.cmbPacerSource)
        Me.groupBox2.Controls.Add(Me.cmbTriggerSource)
        Me.groupBox2.Controls.Add(Me.cmbTriggerEdge)
        Me.groupBox2.Controls.Add(Me.cmbTriggerMode)
        Me.groupBox2.Controls.Add(Me.label14)
        Me.groupBox2.Controls.Add(Me.label13)
        Me.groupBox2.Controls.Add(Me.label12)
        Me.groupBox2.Controls.Add(Me.label11)
        Me.groupBox2.Controls.Add(Me.label10)
        Me.groupBox2.Controls.Add(Me.label9)
        Me.groupBox2.Controls.Add(Me.label8)
        Me.groupBox2.Controls.Add(Me.label7)
        Me.groupBox2.Controls.Add(Me.txtTriggerDelayTime)
        Me.groupBox2.Location = New System.Drawing.Point(16, 344)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(408, 168)
        Me.groupBox2.TabIndex = 13
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "Advanced"
        '
        'label21
        '
        Me.label21.Location = New System.Drawing.Point(368, 112)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(24, 16)
        Me.label21.TabIndex = 16
        Me.label21.Text = "V"
        '
        'label20
        '
        Me.label20.Location = New System.Drawing.Point(368, 88)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(24, 16)
        Me.label20.TabIndex = 15
        Me.label20.Text = "ms"
        '
        'label19
        '
        Me.label19.Location = New System.Drawing.Point(368, 64)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(24, 24)
        Me.label19.TabIndex = 14
        Me.label19.Text = "ms"
        '
        'txtTriggerVoltage
        '
        Me.txtTriggerVoltage.Location = New System.Drawing.Point(312, 112)
        Me.txtTriggerVoltage.Name = "txtTriggerVoltage"
        Me.txtTriggerVoltage.Size = New System.Drawing.Size(56, 20)
        Me.txtTriggerVoltage.TabIndex = 13
        Me.txtTriggerVoltage.Text = ""
        '
        'txtTriggerAfterTime
        '
        Me.txtTriggerAfterTime.Location = New System.Drawing.Point(312, 88)
        Me.txtTriggerAfterTime.Name = "txtTriggerAfterTime"
        Me.txtTriggerAfterTime.Size = New System.Drawing.Size(56, 20)
        Me.txtTriggerAfterTime.TabIndex = 12
        Me.txtTriggerAfterTime.Text = ""
        '
        'cmbPacerSource
        '
        Me.cmbPacerSource.Location = New System.Drawing.Point(112, 136)
        Me.cmbPacerSource.Name = "cmbPacerSource"
        Me.cmbPacerSource.Size = New System.Drawing.Size(144, 21)
        Me.cmbPacerSource.TabIndex = 11
        '
        'cmbTriggerSource
        '
        Me.cmbTriggerSource.Location = New System.Drawing.Point(112, 112)
        Me.cmbTriggerSource.Name = "cmbTriggerSource"
        Me.cmbTriggerSource.Size = New System.Drawing.Size(80, 21)
        Me.cmbTriggerSource.TabIndex = 10
        '
        'cmbTriggerEdge
        '
        Me.cmbTriggerEdge.Location = New System.Drawing.Point(112, 88)
        Me.cmbTriggerEdge.Name = "cmbTriggerEdge"
        Me.cmbTriggerEdge.Size = New System.Drawing.Size(80, 21)
        Me.cmbTriggerEdge.TabIndex = 9
        '
        'cmbTriggerMode
        '
        Me.cmbTriggerMode.Location = New System.Drawing.Point(112, 64)
        Me.cmbTriggerMode.Name = "cmbTriggerMode"
        Me.cmbTriggerMode.Size = New System.Drawing.Size(80, 21)
        Me.cmbTriggerMode.TabIndex = 8
        '
        'label14
        '
        Me.label14.Location = New System.Drawing.Point(200, 120)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(88, 16)
        Me.label14.TabIndex = 7
        Me.label14.Text = "Trigger Voltage"
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(200, 88)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(112, 32)
        Me.label13.TabIndex = 6
        Me.label13.Text = "Trigger After Time in About Mode"
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(200, 64)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(104, 16)
        Me.label12.TabIndex = 5
        Me.label12.Text = "Trigger Delay Time"
        '
        'label11
        '
        Me.label11.Location = New System.Drawing.Point(24, 136)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(80, 16)
        Me.label11.TabIndex = 4
        Me.label11.Text = "Pacer Source"
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(24, 112)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(80, 16)
        Me.label10.TabIndex = 3
        Me.label10.Text = "Trigger Source"
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(24, 88)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(72, 16)
        Me.label9.TabIndex = 2
        Me.label9.Text = "Trigger Edge"
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(24, 64)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(72, 16)
        Me.label8.TabIndex = 1
        Me.label8.Text = "Trigger Mode"
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(24, 16)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(344, 32)
        Me.label7.TabIndex = 0
        Me.label7.Text = "The advanced properties are only applied to Bus Maser DMA fucntion. Please assure" & _
            " the device supports them."
        '
        'txtTriggerDelayTime
        '
        Me.txtTriggerDelayTime.Location = New System.Drawing.Point(312, 64)
        Me.txtTriggerDelayTime.Name = "txtTriggerDelayTime"
        Me.txtTriggerDelayTime.Size = New System.Drawing.Size(72, 20)
        Me.txtTriggerDelayTime.TabIndex = 7
        Me.txtTriggerDelayTime.Text = ""
        '
        'axAICtrl
        '
        Me.axAICtrl.Enabled = True
        Me.axAICtrl.Location = New System.Drawing.Point(384, 16)
        Me.axAICtrl.Name = "axAICtrl"
        Me.axAICtrl.OcxState = CType(resources.GetObject("axAICtrl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axAICtrl.Size = New System.Drawing.Size(33, 33)
        Me.axAICtrl.TabIndex = 18
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 557)
        Me.Controls.Add(Me.axAICtrl)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.groupBox3)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.groupBox2)
        Me.Name = "Form1"
        Me.Text = "AIMemoryAsync"
        Me.groupBox3.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox2.ResumeLayout(False)
        CType(Me.axAICtrl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
