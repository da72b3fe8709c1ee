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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDevName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDevNum As System.Windows.Forms.TextBox
    Friend WithEvents btnSelDev As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents lstPortScan As System.Windows.Forms.ListView
    Friend WithEvents txtPortCount As System.Windows.Forms.TextBox
    Friend WithEvents txtPortStart As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMask As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColumnPorts As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnaStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtErrCde As System.Windows.Forms.TextBox
    Friend WithEvents AxAdvDIO1 As AxAdvDIOLib.AxAdvDIO
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtErrMsg As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lstDiPMPorts As System.Windows.Forms.ComboBox
    Friend WithEvents chkEnable As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusChCount As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtDevName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDevNum = New System.Windows.Forms.TextBox
        Me.btnSelDev = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtStatusChCount = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSet = New System.Windows.Forms.Button
        Me.lstPortScan = New System.Windows.Forms.ListView
        Me.ColumnPorts = New System.Windows.Forms.ColumnHeader
        Me.ColumnaStatus = New System.Windows.Forms.ColumnHeader
        Me.txtPortCount = New System.Windows.Forms.TextBox
        Me.txtPortStart = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMask = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstDiPMPorts = New System.Windows.Forms.ComboBox
        Me.chkEnable = New System.Windows.Forms.CheckBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtErrCde = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtErrMsg = New System.Windows.Forms.TextBox
        Me.AxAdvDIO1 = New AxAdvDIOLib.AxAdvDIO
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AxAdvDIO1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 40)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "This example demonstrates how to handle DI Status Change events with Advantech Ac" & _
        "tiveDAQ Pro DIO control."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDevName)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDevNum)
        Me.GroupBox1.Controls.Add(Me.btnSelDev)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 72)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Device"
        '
        'txtDevName
        '
        Me.txtDevName.Location = New System.Drawing.Point(104, 40)
        Me.txtDevName.Name = "txtDevName"
        Me.txtDevName.ReadOnly = True
        Me.txtDevName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDevName.Size = New System.Drawing.Size(200, 20)
        Me.txtDevName.TabIndex = 4
        Me.txtDevName.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Device Name"
        '
        'txtDevNum
        '
        Me.txtDevNum.Location = New System.Drawing.Point(104, 16)
        Me.txtDevNum.Name = "txtDevNum"
        Me.txtDevNum.ReadOnly = True
        Me.txtDevNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDevNum.Size = New System.Drawing.Size(64, 20)
        Me.txtDevNum.TabIndex = 2
        Me.txtDevNum.Text = ""
        '
        'btnSelDev
        '
        Me.btnSelDev.Location = New System.Drawing.Point(216, 16)
        Me.btnSelDev.Name = "btnSelDev"
        Me.btnSelDev.Size = New System.Drawing.Size(88, 24)
        Me.btnSelDev.TabIndex = 1
        Me.btnSelDev.Text = "Select Device"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Device Number"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtStatusChCount)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.btnSet)
        Me.GroupBox2.Controls.Add(Me.lstPortScan)
        Me.GroupBox2.Controls.Add(Me.txtPortCount)
        Me.GroupBox2.Controls.Add(Me.txtPortStart)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtMask)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lstDiPMPorts)
        Me.GroupBox2.Controls.Add(Me.chkEnable)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 192)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pattern Match"
        '
        'txtStatusChCount
        '
        Me.txtStatusChCount.Location = New System.Drawing.Point(240, 152)
        Me.txtStatusChCount.Name = "txtStatusChCount"
        Me.txtStatusChCount.Size = New System.Drawing.Size(56, 20)
        Me.txtStatusChCount.TabIndex = 14
        Me.txtStatusChCount.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(128, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Status Change Count"
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(64, 152)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(64, 23)
        Me.btnSet.TabIndex = 11
        Me.btnSet.Text = "Set"
        '
        'lstPortScan
        '
        Me.lstPortScan.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnPorts, Me.ColumnaStatus})
        Me.lstPortScan.Location = New System.Drawing.Point(176, 16)
        Me.lstPortScan.Name = "lstPortScan"
        Me.lstPortScan.Size = New System.Drawing.Size(136, 120)
        Me.lstPortScan.TabIndex = 10
        Me.lstPortScan.View = System.Windows.Forms.View.Details
        '
        'ColumnPorts
        '
        Me.ColumnPorts.Text = "Ports"
        Me.ColumnPorts.Width = 64
        '
        'ColumnaStatus
        '
        Me.ColumnaStatus.Text = "Status"
        Me.ColumnaStatus.Width = 68
        '
        'txtPortCount
        '
        Me.txtPortCount.Location = New System.Drawing.Point(104, 112)
        Me.txtPortCount.Name = "txtPortCount"
        Me.txtPortCount.Size = New System.Drawing.Size(64, 20)
        Me.txtPortCount.TabIndex = 9
        Me.txtPortCount.Text = ""
        '
        'txtPortStart
        '
        Me.txtPortStart.Location = New System.Drawing.Point(104, 80)
        Me.txtPortStart.MaxLength = 2
        Me.txtPortStart.Name = "txtPortStart"
        Me.txtPortStart.Size = New System.Drawing.Size(64, 20)
        Me.txtPortStart.TabIndex = 8
        Me.txtPortStart.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 23)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Port Count"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Start Port"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 23)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Mask"
        '
        'txtMask
        '
        Me.txtMask.Location = New System.Drawing.Point(104, 48)
        Me.txtMask.MaxLength = 2
        Me.txtMask.Name = "txtMask"
        Me.txtMask.Size = New System.Drawing.Size(64, 20)
        Me.txtMask.TabIndex = 2
        Me.txtMask.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Port"
        '
        'lstDiPMPorts
        '
        Me.lstDiPMPorts.Location = New System.Drawing.Point(104, 16)
        Me.lstDiPMPorts.Name = "lstDiPMPorts"
        Me.lstDiPMPorts.Size = New System.Drawing.Size(64, 21)
        Me.lstDiPMPorts.TabIndex = 22
        '
        'chkEnable
        '
        Me.chkEnable.Location = New System.Drawing.Point(8, 152)
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.Size = New System.Drawing.Size(64, 24)
        Me.chkEnable.TabIndex = 23
        Me.chkEnable.Text = "Enable"
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(16, 344)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.TabIndex = 14
        Me.btnStart.Text = "Start"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(120, 344)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.TabIndex = 15
        Me.btnStop.Text = "Stop"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(232, 344)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 16
        Me.btnExit.Text = "Exit"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 376)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Error Code"
        '
        'txtErrCde
        '
        Me.txtErrCde.Location = New System.Drawing.Point(120, 376)
        Me.txtErrCde.Name = "txtErrCde"
        Me.txtErrCde.ReadOnly = True
        Me.txtErrCde.Size = New System.Drawing.Size(64, 20)
        Me.txtErrCde.TabIndex = 18
        Me.txtErrCde.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 408)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Error Message"
        '
        'txtErrMsg
        '
        Me.txtErrMsg.Location = New System.Drawing.Point(120, 408)
        Me.txtErrMsg.Name = "txtErrMsg"
        Me.txtErrMsg.ReadOnly = True
        Me.txtErrMsg.Size = New System.Drawing.Size(200, 20)
        Me.txtErrMsg.TabIndex = 20
        Me.txtErrMsg.Text = ""
        '
        'AxAdvDIO1
        '
        Me.AxAdvDIO1.Enabled = True
        Me.AxAdvDIO1.Location = New System.Drawing.Point(288, 8)
        Me.AxAdvDIO1.Name = "AxAdvDIO1"
        Me.AxAdvDIO1.OcxState = CType(resources.GetObject("AxAdvDIO1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxAdvDIO1.Size = New System.Drawing.Size(33, 33)
        Me.AxAdvDIO1.TabIndex = 21
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(336, 438)
        Me.Controls.Add(Me.AxAdvDIO1)
        Me.Controls.Add(Me.txtErrMsg)
        Me.Controls.Add(Me.txtErrCde)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "DI Status Change"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.AxAdvDIO1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
