Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnConvertFile As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSetRange As System.Windows.Forms.Button
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents sampleRate As System.Windows.Forms.TextBox
    Friend WithEvents dataCount As System.Windows.Forms.TextBox
    Friend WithEvents channelCount As System.Windows.Forms.TextBox
    Friend WithEvents channelStart As System.Windows.Forms.TextBox
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectDevice As System.Windows.Forms.Button
    Friend WithEvents devResolution As System.Windows.Forms.TextBox
    Friend WithEvents devName As System.Windows.Forms.TextBox
    Friend WithEvents devNumber As System.Windows.Forms.TextBox
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents groupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents label21 As System.Windows.Forms.Label
    Friend WithEvents label19 As System.Windows.Forms.Label
    Friend WithEvents triggerVoltage As System.Windows.Forms.TextBox
    Friend WithEvents triggerDelayTime As System.Windows.Forms.TextBox
    Friend WithEvents pacerSource As System.Windows.Forms.ComboBox
    Friend WithEvents triggerSource As System.Windows.Forms.ComboBox
    Friend WithEvents triggerEdge As System.Windows.Forms.ComboBox
    Friend WithEvents triggerMode As System.Windows.Forms.ComboBox
    Friend WithEvents label17 As System.Windows.Forms.Label
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents axAIControl1 As AxPrineBex.AxAdvAI

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnConvertFile = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.btnStart = New System.Windows.Forms.Button
        Me.groupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSetRange = New System.Windows.Forms.Button
        Me.label9 = New System.Windows.Forms.Label
        Me.sampleRate = New System.Windows.Forms.TextBox
        Me.dataCount = New System.Windows.Forms.TextBox
        Me.channelCount = New System.Windows.Forms.TextBox
        Me.channelStart = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.label7 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSelectDevice = New System.Windows.Forms.Button
        Me.devResolution = New System.Windows.Forms.TextBox
        Me.devName = New System.Windows.Forms.TextBox
        Me.devNumber = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.groupBox3 = New System.Windows.Forms.GroupBox
        Me.label21 = New System.Windows.Forms.Label
        Me.label19 = New System.Windows.Forms.Label
        Me.triggerVoltage = New System.Windows.Forms.TextBox
        Me.triggerDelayTime = New System.Windows.Forms.TextBox
        Me.pacerSource = New System.Windows.Forms.ComboBox
        Me.triggerSource = New System.Windows.Forms.ComboBox
        Me.triggerEdge = New System.Windows.Forms.ComboBox
        Me.triggerMode = New System.Windows.Forms.ComboBox
        Me.label17 = New System.Windows.Forms.Label
        Me.label15 = New System.Windows.Forms.Label
        Me.label14 = New System.Windows.Forms.Label
        Me.label13 = New System.Windows.Forms.Label
        Me.label12 = New System.Windows.Forms.Label
        Me.label11 = New System.Windows.Forms.Label
        Me.label10 = New System.Windows.Forms.Label
        Me.axAIControl1 = New AxPrineBex.AxAdvAI
        Me.groupBox2.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.groupBox3.SuspendLayout()
        CType(Me.axAIControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnExit
        '
        Me.BtnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.Location = New System.Drawing.Point(352, 432)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 24)
        Me.BtnExit.TabIndex = 20
        Me.BtnExit.Text = "Exit"
        '
        'BtnConvertFile
        '
        Me.BtnConvertFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnConvertFile.Location = New System.Drawing.Point(240, 432)
        Me.BtnConvertFile.Name = "BtnConvertFile"
        Me.BtnConvertFile.Size = New System.Drawing.Size(80, 24)
        Me.BtnConvertFile.TabIndex = 19
        Me.BtnConvertFile.Text = "Convert File"
        '
        'btnStop
        '
        Me.btnStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Location = New System.Drawing.Point(128, 432)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(80, 24)
        Me.btnStop.TabIndex = 18
        Me.btnStop.Text = "Stop"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.label1.Location = New System.Drawing.Point(16, 16)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(360, 40)
        Me.label1.TabIndex = 13
        Me.label1.Text = "This example acquires bulk data asynchronously from the scanned channels to a dig" & _
        "ital data file. The file is converted to an analog  data file in terminate event" & _
        ". "
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.Location = New System.Drawing.Point(16, 432)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(80, 24)
        Me.btnStart.TabIndex = 17
        Me.btnStart.Text = "Start"
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.btnSetRange)
        Me.groupBox2.Controls.Add(Me.label9)
        Me.groupBox2.Controls.Add(Me.sampleRate)
        Me.groupBox2.Controls.Add(Me.dataCount)
        Me.groupBox2.Controls.Add(Me.channelCount)
        Me.groupBox2.Controls.Add(Me.channelStart)
        Me.groupBox2.Controls.Add(Me.label8)
        Me.groupBox2.Controls.Add(Me.label7)
        Me.groupBox2.Controls.Add(Me.label6)
        Me.groupBox2.Controls.Add(Me.label5)
        Me.groupBox2.Location = New System.Drawing.Point(16, 168)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(416, 112)
        Me.groupBox2.TabIndex = 15
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "General"
        '
        'btnSetRange
        '
        Me.btnSetRange.Location = New System.Drawing.Point(16, 80)
        Me.btnSetRange.Name = "btnSetRange"
        Me.btnSetRange.Size = New System.Drawing.Size(152, 24)
        Me.btnSetRange.TabIndex = 9
        Me.btnSetRange.Text = "Set Range"
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(360, 52)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(24, 16)
        Me.label9.TabIndex = 8
        Me.label9.Text = "Hz"
        Me.label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sampleRate
        '
        Me.sampleRate.Location = New System.Drawing.Point(304, 48)
        Me.sampleRate.Name = "sampleRate"
        Me.sampleRate.Size = New System.Drawing.Size(56, 20)
        Me.sampleRate.TabIndex = 7
        Me.sampleRate.Text = "200000"
        Me.sampleRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dataCount
        '
        Me.dataCount.Location = New System.Drawing.Point(304, 20)
        Me.dataCount.Name = "dataCount"
        Me.dataCount.Size = New System.Drawing.Size(56, 20)
        Me.dataCount.TabIndex = 6
        Me.dataCount.Text = "20000"
        Me.dataCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'channelCount
        '
        Me.channelCount.Location = New System.Drawing.Point(112, 48)
        Me.channelCount.Name = "channelCount"
        Me.channelCount.Size = New System.Drawing.Size(56, 20)
        Me.channelCount.TabIndex = 5
        Me.channelCount.Text = "1"
        Me.channelCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'channelStart
        '
        Me.channelStart.Location = New System.Drawing.Point(112, 20)
        Me.channelStart.Name = "channelStart"
        Me.channelStart.Size = New System.Drawing.Size(56, 20)
        Me.channelStart.TabIndex = 4
        Me.channelStart.Text = "0"
        Me.channelStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(216, 52)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(80, 16)
        Me.label8.TabIndex = 3
        Me.label8.Text = "Sample Rate:"
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(216, 24)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(80, 16)
        Me.label7.TabIndex = 2
        Me.label7.Text = "Data Count:"
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(16, 52)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(88, 16)
        Me.label6.TabIndex = 1
        Me.label6.Text = "Channel Count:"
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(16, 24)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(80, 16)
        Me.label5.TabIndex = 0
        Me.label5.Text = "Start Channel:"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.btnSelectDevice)
        Me.groupBox1.Controls.Add(Me.devResolution)
        Me.groupBox1.Controls.Add(Me.devName)
        Me.groupBox1.Controls.Add(Me.devNumber)
        Me.groupBox1.Controls.Add(Me.label4)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Location = New System.Drawing.Point(16, 64)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(416, 96)
        Me.groupBox1.TabIndex = 14
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Select Device"
        '
        'btnSelectDevice
        '
        Me.btnSelectDevice.Location = New System.Drawing.Point(312, 16)
        Me.btnSelectDevice.Name = "btnSelectDevice"
        Me.btnSelectDevice.Size = New System.Drawing.Size(88, 24)
        Me.btnSelectDevice.TabIndex = 6
        Me.btnSelectDevice.Text = "Select Device"
        '
        'devResolution
        '
        Me.devResolution.Location = New System.Drawing.Point(112, 68)
        Me.devResolution.MaxLength = 10
        Me.devResolution.Name = "devResolution"
        Me.devResolution.ReadOnly = True
        Me.devResolution.Size = New System.Drawing.Size(56, 20)
        Me.devResolution.TabIndex = 5
        Me.devResolution.Text = "0"
        Me.devResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'devName
        '
        Me.devName.Location = New System.Drawing.Point(112, 44)
        Me.devName.Name = "devName"
        Me.devName.ReadOnly = True
        Me.devName.Size = New System.Drawing.Size(288, 20)
        Me.devName.TabIndex = 4
        Me.devName.Text = "Unknown Device"
        '
        'devNumber
        '
        Me.devNumber.Location = New System.Drawing.Point(112, 20)
        Me.devNumber.MaxLength = 8
        Me.devNumber.Name = "devNumber"
        Me.devNumber.Size = New System.Drawing.Size(56, 20)
        Me.devNumber.TabIndex = 3
        Me.devNumber.Text = "-1"
        Me.devNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(16, 72)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(88, 16)
        Me.label4.TabIndex = 2
        Me.label4.Text = "Resolution:"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(16, 48)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(88, 16)
        Me.label3.TabIndex = 1
        Me.label3.Text = "Device Name:"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(16, 24)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(88, 16)
        Me.label2.TabIndex = 0
        Me.label2.Text = "Device Number:"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'groupBox3
        '
        Me.groupBox3.Controls.Add(Me.label21)
        Me.groupBox3.Controls.Add(Me.label19)
        Me.groupBox3.Controls.Add(Me.triggerVoltage)
        Me.groupBox3.Controls.Add(Me.triggerDelayTime)
        Me.groupBox3.Controls.Add(Me.pacerSource)
        Me.groupBox3.Controls.Add(Me.triggerSource)
        Me.groupBox3.Controls.Add(Me.triggerEdge)
        Me.groupBox3.Controls.Add(Me.triggerMode)
        Me.groupBox3.Controls.Add(Me.label17)
        Me.groupBox3.Controls.Add(Me.label15)
        Me.groupBox3.Controls.Add(Me.label14)
        Me.groupBox3.Controls.Add(Me.label13)
        Me.groupBox3.Controls.Add(Me.label12)
        Me.groupBox3.Controls.Add(Me.label11)
        Me.groupBox3.Controls.Add(Me.label10)
        Me.groupBox3.Location = New System.Drawing.Point(16, 288)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Size = New System.Drawing.Size(416, 128)
        Me.groupBox3.TabIndex = 16
        Me.groupBox3.TabStop = False
        Me.groupBox3.Text = "Advanced"
        '
        'label21
        '
        Me.label21.Location = New System.Drawing.Point(371, 96)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(24, 16)
        Me.label21.TabIndex = 17
        Me.label21.Text = "V"
        Me.label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label19
        '
        Me.label19.Location = New System.Drawing.Point(371, 70)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(24, 16)
        Me.label19.TabIndex = 15
        Me.label19.Text = "ms"
        Me.label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'triggerVoltage
        '
        Me.triggerVoltage.Location = New System.Drawing.Point(312, 96)
        Me.triggerVoltage.Name = "triggerVoltage"
        Me.triggerVoltage.Size = New System.Drawing.Size(56, 20)
        Me.triggerVoltage.TabIndex = 14
        Me.triggerVoltage.Text = ""
        Me.triggerVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'triggerDelayTime
        '
        Me.triggerDelayTime.Location = New System.Drawing.Point(312, 70)
        Me.triggerDelayTime.Name = "triggerDelayTime"
        Me.triggerDelayTime.Size = New System.Drawing.Size(56, 20)
        Me.triggerDelayTime.TabIndex = 12
        Me.triggerDelayTime.Text = ""
        Me.triggerDelayTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pacerSource
        '
        Me.pacerSource.Location = New System.Drawing.Point(312, 43)
        Me.pacerSource.Name = "pacerSource"
        Me.pacerSource.Size = New System.Drawing.Size(88, 21)
        Me.pacerSource.TabIndex = 11
        '
        'triggerSource
        '
        Me.triggerSource.Location = New System.Drawing.Point(104, 95)
        Me.triggerSource.Name = "triggerSource"
        Me.triggerSource.Size = New System.Drawing.Size(96, 21)
        Me.triggerSource.TabIndex = 10
        '
        'triggerEdge
        '
        Me.triggerEdge.Location = New System.Drawing.Point(104, 70)
        Me.triggerEdge.Name = "triggerEdge"
        Me.triggerEdge.Size = New System.Drawing.Size(96, 21)
        Me.triggerEdge.TabIndex = 9
        '
        'triggerMode
        '
        Me.triggerMode.Location = New System.Drawing.Point(104, 43)
        Me.triggerMode.Name = "triggerMode"
        Me.triggerMode.Size = New System.Drawing.Size(96, 21)
        Me.triggerMode.TabIndex = 8
        '
        'label17
        '
        Me.label17.Location = New System.Drawing.Point(216, 96)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(88, 16)
        Me.label17.TabIndex = 7
        Me.label17.Text = "Trigger Voltage:"
        '
        'label15
        '
        Me.label15.Location = New System.Drawing.Point(216, 71)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(104, 17)
        Me.label15.TabIndex = 5
        Me.label15.Text = "TriggerDelayTime:"
        '
        'label14
        '
        Me.label14.Location = New System.Drawing.Point(216, 44)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(88, 16)
        Me.label14.TabIndex = 4
        Me.label14.Text = "Pacer Source:"
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(16, 95)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(88, 21)
        Me.label13.TabIndex = 3
        Me.label13.Text = "Trigger Source:"
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(16, 72)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(88, 16)
        Me.label12.TabIndex = 2
        Me.label12.Text = "Trigger Edge:"
        '
        'label11
        '
        Me.label11.Location = New System.Drawing.Point(16, 43)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(88, 21)
        Me.label11.TabIndex = 1
        Me.label11.Text = "Trigger Mode:"
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(16, 16)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(384, 32)
        Me.label10.TabIndex = 0
        Me.label10.Text = "The advanced properties are only applied to Bus Maser DMA fucntion. Please assure" & _
        " the device supports them."
        '
        'axAIControl1
        '
        Me.axAIControl1.Enabled = True
        Me.axAIControl1.Location = New System.Drawing.Point(392, 16)
        Me.axAIControl1.Name = "axAIControl1"
        Me.axAIControl1.OcxState = CType(resources.GetObject("axAIControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axAIControl1.Size = New System.Drawing.Size(33, 33)
        Me.axAIControl1.TabIndex = 21
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(448, 470)
        Me.Controls.Add(Me.axAIControl1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnConvertFile)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.groupBox3)
        Me.Name = "Form1"
        Me.Text = "AIFileAsync"
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox3.ResumeLayout(False)
        CType(Me.axAIControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
