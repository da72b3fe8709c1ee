Partial Class Form1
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDeviceNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtDeviceName As System.Windows.Forms.TextBox
    Friend WithEvents txtErrorCode As System.Windows.Forms.TextBox
    Friend WithEvents txtErrorMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtResolution As System.Windows.Forms.TextBox
    Friend WithEvents txtDataValueRange As System.Windows.Forms.TextBox
    Friend WithEvents txtLowBoundary As System.Windows.Forms.TextBox
    Friend WithEvents txtHighBoundary As System.Windows.Forms.TextBox
    Friend WithEvents txtDataAnalog As System.Windows.Forms.TextBox
    Friend WithEvents cmbChannelNow As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSignalConnection As System.Windows.Forms.ComboBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents btnSetRange As System.Windows.Forms.Button
    Friend WithEvents btnSelectDevice As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtExpChan As System.Windows.Forms.TextBox
    Friend WithEvents AdvAI1 As AxPrineBex.AxAdvAI
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSelectDevice = New System.Windows.Forms.Button
        Me.txtResolution = New System.Windows.Forms.TextBox
        Me.txtDeviceName = New System.Windows.Forms.TextBox
        Me.txtDeviceNumber = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtExpChan = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnSetRange = New System.Windows.Forms.Button
        Me.cmbSignalConnection = New System.Windows.Forms.ComboBox
        Me.cmbChannelNow = New System.Windows.Forms.ComboBox
        Me.txtHighBoundary = New System.Windows.Forms.TextBox
        Me.txtLowBoundary = New System.Windows.Forms.TextBox
        Me.txtDataValueRange = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnScan = New System.Windows.Forms.Button
        Me.txtDataAnalog = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtErrorCode = New System.Windows.Forms.TextBox
        Me.txtErrorMessage = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.Timer1 = New System.Timers.Timer
        Me.AdvAI1 = New AxPrineBex.AxAdvAI
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvAI1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(304, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "This example acquires data (analog) through the expansion board."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSelectDevice)
        Me.GroupBox1.Controls.Add(Me.txtResolution)
        Me.GroupBox1.Controls.Add(Me.txtDeviceName)
        Me.GroupBox1.Controls.Add(Me.txtDeviceNumber)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 88)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Device"
        '
        'btnSelectDevice
        '
        Me.btnSelectDevice.Location = New System.Drawing.Point(248, 16)
        Me.btnSelectDevice.Name = "btnSelectDevice"
        Me.btnSelectDevice.Size = New System.Drawing.Size(96, 24)
        Me.btnSelectDevice.TabIndex = 6
        Me.btnSelectDevice.Text = "Select Device"
        '
        'txtResolution
        '
        Me.txtResolution.Location = New System.Drawing.Point(128, 64)
        Me.txtResolution.Name = "txtResolution"
        Me.txtResolution.ReadOnly = True
        Me.txtResolution.Size = New System.Drawing.Size(72, 20)
        Me.txtResolution.TabIndex = 5
        Me.txtResolution.Text = ""
        '
        'txtDeviceName
        '
        Me.txtDeviceName.Location = New System.Drawing.Point(128, 40)
        Me.txtDeviceName.Name = "txtDeviceName"
        Me.txtDeviceName.ReadOnly = True
        Me.txtDeviceName.Size = New System.Drawing.Size(216, 20)
        Me.txtDeviceName.TabIndex = 4
        Me.txtDeviceName.Text = ""
        '
        'txtDeviceNumber
        '
        Me.txtDeviceNumber.Location = New System.Drawing.Point(128, 16)
        Me.txtDeviceNumber.Name = "txtDeviceNumber"
        Me.txtDeviceNumber.ReadOnly = True
        Me.txtDeviceNumber.Size = New System.Drawing.Size(80, 20)
        Me.txtDeviceNumber.TabIndex = 3
        Me.txtDeviceNumber.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Resolution"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Device Name"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Device Number"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtExpChan)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.btnSetRange)
        Me.GroupBox2.Controls.Add(Me.cmbSignalConnection)
        Me.GroupBox2.Controls.Add(Me.cmbChannelNow)
        Me.GroupBox2.Controls.Add(Me.txtHighBoundary)
        Me.GroupBox2.Controls.Add(Me.txtLowBoundary)
        Me.GroupBox2.Controls.Add(Me.txtDataValueRange)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(376, 176)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Channel Setting"
        '
        'txtExpChan
        '
        Me.txtExpChan.Location = New System.Drawing.Point(136, 48)
        Me.txtExpChan.Name = "txtExpChan"
        Me.txtExpChan.Size = New System.Drawing.Size(112, 20)
        Me.txtExpChan.TabIndex = 16
        Me.txtExpChan.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "ExpChan"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(240, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 16)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "V"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(240, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 24)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "V"
        '
        'btnSetRange
        '
        Me.btnSetRange.Location = New System.Drawing.Point(288, 144)
        Me.btnSetRange.Name = "btnSetRange"
        Me.btnSetRange.Size = New System.Drawing.Size(72, 24)
        Me.btnSetRange.TabIndex = 12
        Me.btnSetRange.Text = "Set Range"
        '
        'cmbSignalConnection
        '
        Me.cmbSignalConnection.Location = New System.Drawing.Point(136, 96)
        Me.cmbSignalConnection.Name = "cmbSignalConnection"
        Me.cmbSignalConnection.Size = New System.Drawing.Size(112, 21)
        Me.cmbSignalConnection.TabIndex = 11
        '
        'cmbChannelNow
        '
        Me.cmbChannelNow.Location = New System.Drawing.Point(136, 24)
        Me.cmbChannelNow.Name = "cmbChannelNow"
        Me.cmbChannelNow.Size = New System.Drawing.Size(112, 21)
        Me.cmbChannelNow.TabIndex = 10
        '
        'txtHighBoundary
        '
        Me.txtHighBoundary.Location = New System.Drawing.Point(136, 144)
        Me.txtHighBoundary.Name = "txtHighBoundary"
        Me.txtHighBoundary.Size = New System.Drawing.Size(96, 20)
        Me.txtHighBoundary.TabIndex = 9
        Me.txtHighBoundary.Text = ""
        '
        'txtLowBoundary
        '
        Me.txtLowBoundary.Location = New System.Drawing.Point(136, 120)
        Me.txtLowBoundary.Name = "txtLowBoundary"
        Me.txtLowBoundary.Size = New System.Drawing.Size(96, 20)
        Me.txtLowBoundary.TabIndex = 8
        Me.txtLowBoundary.Text = ""
        '
        'txtDataValueRange
        '
        Me.txtDataValueRange.Location = New System.Drawing.Point(136, 72)
        Me.txtDataValueRange.Name = "txtDataValueRange"
        Me.txtDataValueRange.Size = New System.Drawing.Size(112, 20)
        Me.txtDataValueRange.TabIndex = 7
        Me.txtDataValueRange.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "High Boundary"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Low Boundary"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "SignalConnection"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "DataValueRange"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "ChannelNow"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.btnScan)
        Me.GroupBox3.Controls.Add(Me.txtDataAnalog)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(24, 344)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(376, 48)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Scan"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(256, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 24)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "V"
        '
        'btnScan
        '
        Me.btnScan.Location = New System.Drawing.Point(288, 16)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(72, 24)
        Me.btnScan.TabIndex = 10
        Me.btnScan.Text = "Scan"
        '
        'txtDataAnalog
        '
        Me.txtDataAnalog.Location = New System.Drawing.Point(136, 16)
        Me.txtDataAnalog.Name = "txtDataAnalog"
        Me.txtDataAnalog.Size = New System.Drawing.Size(112, 20)
        Me.txtDataAnalog.TabIndex = 8
        Me.txtDataAnalog.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "DataAnalog"
        '
        'txtErrorCode
        '
        Me.txtErrorCode.Location = New System.Drawing.Point(160, 400)
        Me.txtErrorCode.Name = "txtErrorCode"
        Me.txtErrorCode.Size = New System.Drawing.Size(112, 20)
        Me.txtErrorCode.TabIndex = 11
        Me.txtErrorCode.Text = ""
        '
        'txtErrorMessage
        '
        Me.txtErrorMessage.Location = New System.Drawing.Point(160, 432)
        Me.txtErrorMessage.Name = "txtErrorMessage"
        Me.txtErrorMessage.Size = New System.Drawing.Size(224, 20)
        Me.txtErrorMessage.TabIndex = 12
        Me.txtErrorMessage.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(40, 400)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Error Code"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(40, 432)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 16)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Error Message"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(312, 400)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 15
        Me.btnExit.Text = "Exit"
        '
        'Timer1
        '
        Me.Timer1.SynchronizingObject = Me
        '
        'AdvAI1
        '
        Me.AdvAI1.Enabled = True
        Me.AdvAI1.Location = New System.Drawing.Point(352, 16)
        Me.AdvAI1.Name = "AdvAI1"
        Me.AdvAI1.OcxState = CType(resources.GetObject("AdvAI1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvAI1.Size = New System.Drawing.Size(33, 33)
        Me.AdvAI1.TabIndex = 16
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(408, 493)
        Me.Controls.Add(Me.AdvAI1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtErrorMessage)
        Me.Controls.Add(Me.txtErrorCode)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "AI_EXP"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvAI1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
