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
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnSelDev As System.Windows.Forms.Button
    Friend WithEvents txtDevName As System.Windows.Forms.TextBox
    Friend WithEvents txtMask As System.Windows.Forms.TextBox
    Friend WithEvents txtPattern As System.Windows.Forms.TextBox
    Friend WithEvents txtPortCount As System.Windows.Forms.TextBox
    Friend WithEvents lstPortScan As System.Windows.Forms.ListView
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtErrCde As System.Windows.Forms.TextBox
    Friend WithEvents txtErrMsg As System.Windows.Forms.TextBox
    Friend WithEvents txtDevNum As System.Windows.Forms.TextBox
    Friend WithEvents ColumnPorts As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnaStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkEnable As System.Windows.Forms.CheckBox
    Friend WithEvents lstDiPMPorts As System.Windows.Forms.ComboBox
    Friend WithEvents txtPatternCount As System.Windows.Forms.TextBox
    Friend WithEvents txtPortStart As System.Windows.Forms.TextBox
    Friend WithEvents AxAdvDIO1 As AxAdvDIOLib.AxAdvDIO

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
        Me.txtPatternCount = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnSet = New System.Windows.Forms.Button
        Me.lstPortScan = New System.Windows.Forms.ListView
        Me.ColumnPorts = New System.Windows.Forms.ColumnHeader
        Me.ColumnaStatus = New System.Windows.Forms.ColumnHeader
        Me.txtPortCount = New System.Windows.Forms.TextBox
        Me.txtPortStart = New System.Windows.Forms.TextBox
        Me.txtPattern = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMask = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkEnable = New System.Windows.Forms.CheckBox
        Me.lstDiPMPorts = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtErrCde = New System.Windows.Forms.TextBox
        Me.txtErrMsg = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.AxAdvDIO1 = New AxAdvDIOLib.AxAdvDIO
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AxAdvDIO1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 40)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "This example demonstrates how to handle DI Pattern Match events with Advantech Ac" & _
        "tiveDAQ Pro DIO Control."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDevName)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDevNum)
        Me.GroupBox1.Controls.Add(Me.btnSelDev)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 80)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Device"
        '
        'txtDevName
        '
        Me.txtDevName.Location = New System.Drawing.Point(104, 48)
        Me.txtDevName.Name = "txtDevName"
        Me.txtDevName.ReadOnly = True
        Me.txtDevName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDevName.Size = New System.Drawing.Size(200, 20)
        Me.txtDevName.TabIndex = 4
        Me.txtDevName.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Device Name"
        '
        'txtDevNum
        '
        Me.txtDevNum.Location = New System.Drawing.Point(104, 24)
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
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Device Number"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPatternCount)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.btnSet)
        Me.GroupBox2.Controls.Add(Me.lstPortScan)
        Me.GroupBox2.Controls.Add(Me.txtPortCount)
        Me.GroupBox2.Controls.Add(Me.txtPortStart)
        Me.GroupBox2.Controls.Add(Me.txtPattern)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtMask)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.chkEnable)
        Me.GroupBox2.Controls.Add(Me.lstDiPMPorts)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 200)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pattern Match"
        '
        'txtPatternCount
        '
        Me.txtPatternCount.Location = New System.Drawing.Point(240, 168)
        Me.txtPatternCount.Name = "txtPatternCount"
        Me.txtPatternCount.Size = New System.Drawing.Size(64, 20)
        Me.txtPatternCount.TabIndex = 14
        Me.txtPatternCount.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(160, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 23)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Pattern Count"
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(96, 168)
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
        Me.lstPortScan.Size = New System.Drawing.Size(136, 144)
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
        Me.txtPortCount.Location = New System.Drawing.Point(104, 136)
        Me.txtPortCount.Name = "txtPortCount"
        Me.txtPortCount.Size = New System.Drawing.Size(64, 20)
        Me.txtPortCount.TabIndex = 9
        Me.txtPortCount.Text = ""
        '
        'txtPortStart
        '
        Me.txtPortStart.Location = New System.Drawing.Point(104, 104)
        Me.txtPortStart.Name = "txtPortStart"
        Me.txtPortStart.Size = New System.Drawing.Size(64, 20)
        Me.txtPortStart.TabIndex = 8
        Me.txtPortStart.Text = ""
        '
        'txtPattern
        '
        Me.txtPattern.Location = New System.Drawing.Point(104, 72)
        Me.txtPattern.MaxLength = 2
        Me.txtPattern.Name = "txtPattern"
        Me.txtPattern.Size = New System.Drawing.Size(64, 20)
        Me.txtPattern.TabIndex = 7
        Me.txtPattern.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 23)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Port Count"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 23)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Start Port"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 23)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Pattern"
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
        'chkEnable
        '
        Me.chkEnable.Location = New System.Drawing.Point(16, 168)
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.Size = New System.Drawing.Size(72, 24)
        Me.chkEnable.TabIndex = 16
        Me.chkEnable.Text = "Enable"
        '
        'lstDiPMPorts
        '
        Me.lstDiPMPorts.Location = New System.Drawing.Point(104, 24)
        Me.lstDiPMPorts.Name = "lstDiPMPorts"
        Me.lstDiPMPorts.Size = New System.Drawing.Size(64, 21)
        Me.lstDiPMPorts.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 384)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Error Code"
        '
        'txtErrCde
        '
        Me.txtErrCde.Location = New System.Drawing.Point(112, 384)
        Me.txtErrCde.Name = "txtErrCde"
        Me.txtErrCde.ReadOnly = True
        Me.txtErrCde.Size = New System.Drawing.Size(64, 20)
        Me.txtErrCde.TabIndex = 5
        Me.txtErrCde.Text = ""
        '
        'txtErrMsg
        '
        Me.txtErrMsg.Location = New System.Drawing.Point(112, 416)
        Me.txtErrMsg.Name = "txtErrMsg"
        Me.txtErrMsg.ReadOnly = True
        Me.txtErrMsg.Size = New System.Drawing.Size(200, 20)
        Me.txtErrMsg.TabIndex = 6
        Me.txtErrMsg.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 416)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Error Message"
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(24, 344)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.TabIndex = 13
        Me.btnStart.Text = "Start"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(120, 344)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.TabIndex = 14
        Me.btnStop.Text = "Stop"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(232, 344)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 15
        Me.btnExit.Text = "Exit"
        '
        'AxAdvDIO1
        '
        Me.AxAdvDIO1.Enabled = True
        Me.AxAdvDIO1.Location = New System.Drawing.Point(280, 16)
        Me.AxAdvDIO1.Name = "AxAdvDIO1"
        Me.AxAdvDIO1.OcxState = CType(resources.GetObject("AxAdvDIO1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxAdvDIO1.Size = New System.Drawing.Size(33, 33)
        Me.AxAdvDIO1.TabIndex = 16
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(336, 446)
        Me.Controls.Add(Me.AxAdvDIO1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtErrMsg)
        Me.Controls.Add(Me.txtErrCde)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "DI Pattern Match"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.AxAdvDIO1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
