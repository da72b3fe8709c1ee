Option Strict Off
Option Explicit On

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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDevNum As System.Windows.Forms.TextBox
    Friend WithEvents txtDevName As System.Windows.Forms.TextBox
    Friend WithEvents btnSelDev As System.Windows.Forms.Button
    Friend WithEvents txtPortStart As System.Windows.Forms.TextBox
    Friend WithEvents txtPortCount As System.Windows.Forms.TextBox
    Friend WithEvents TriggerOpt1 As System.Windows.Forms.RadioButton
    Friend WithEvents TriggerOpt2 As System.Windows.Forms.RadioButton
    Friend WithEvents TriggerOpt3 As System.Windows.Forms.RadioButton
    Friend WithEvents lstData As System.Windows.Forms.ListView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSetDiInterrupt As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtErrCde As System.Windows.Forms.TextBox
    Friend WithEvents txtErrMsg As System.Windows.Forms.TextBox
    Friend WithEvents ColumnPorts As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtIntCount As System.Windows.Forms.TextBox
    Friend WithEvents cmbShowChan As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChanSetting As System.Windows.Forms.ComboBox
    Friend WithEvents ChkEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents AxAdvDIO1 As AxAdvDIOLib.AxAdvDIO
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDevNum = New System.Windows.Forms.TextBox
        Me.txtDevName = New System.Windows.Forms.TextBox
        Me.btnSelDev = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSetDiInterrupt = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPortStart = New System.Windows.Forms.TextBox
        Me.txtPortCount = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TriggerOpt1 = New System.Windows.Forms.RadioButton
        Me.TriggerOpt2 = New System.Windows.Forms.RadioButton
        Me.TriggerOpt3 = New System.Windows.Forms.RadioButton
        Me.lstData = New System.Windows.Forms.ListView
        Me.ColumnPorts = New System.Windows.Forms.ColumnHeader
        Me.ColumnStatus = New System.Windows.Forms.ColumnHeader
        Me.txtIntCount = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbShowChan = New System.Windows.Forms.ComboBox
        Me.cmbChanSetting = New System.Windows.Forms.ComboBox
        Me.ChkEnabled = New System.Windows.Forms.CheckBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtErrCde = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtErrMsg = New System.Windows.Forms.TextBox
        Me.AxAdvDIO1 = New AxAdvDIOLib.AxAdvDIO
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.AxAdvDIO1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "This example demonstrates how to handle DI interrupt events with Advantech ActiveD" & _
            "AQ Pro DIO control"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Device Number"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Device Name"
        '
        'txtDevNum
        '
        Me.txtDevNum.BackColor = System.Drawing.SystemColors.Control
        Me.txtDevNum.Location = New System.Drawing.Point(120, 24)
        Me.txtDevNum.Name = "txtDevNum"
        Me.txtDevNum.ReadOnly = True
        Me.txtDevNum.Size = New System.Drawing.Size(64, 20)
        Me.txtDevNum.TabIndex = 4
        Me.txtDevNum.Text = ""
        Me.txtDevNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDevName
        '
        Me.txtDevName.BackColor = System.Drawing.SystemColors.Control
        Me.txtDevName.Location = New System.Drawing.Point(120, 56)
        Me.txtDevName.Name = "txtDevName"
        Me.txtDevName.ReadOnly = True
        Me.txtDevName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDevName.Size = New System.Drawing.Size(240, 20)
        Me.txtDevName.TabIndex = 5
        Me.txtDevName.Text = ""
        '
        'btnSelDev
        '
        Me.btnSelDev.Location = New System.Drawing.Point(264, 24)
        Me.btnSelDev.Name = "btnSelDev"
        Me.btnSelDev.Size = New System.Drawing.Size(88, 23)
        Me.btnSelDev.TabIndex = 6
        Me.btnSelDev.Text = "Select Device"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDevName)
        Me.GroupBox1.Controls.Add(Me.txtDevNum)
        Me.GroupBox1.Controls.Add(Me.btnSelDev)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 88)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Device"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSetDiInterrupt)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.lstData)
        Me.GroupBox2.Controls.Add(Me.txtIntCount)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.cmbShowChan)
        Me.GroupBox2.Controls.Add(Me.cmbChanSetting)
        Me.GroupBox2.Controls.Add(Me.ChkEnabled)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(376, 152)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DI Interrupt"
        '
        'btnSetDiInterrupt
        '
        Me.btnSetDiInterrupt.Location = New System.Drawing.Point(176, 120)
        Me.btnSetDiInterrupt.Name = "btnSetDiInterrupt"
        Me.btnSetDiInterrupt.Size = New System.Drawing.Size(64, 23)
        Me.btnSetDiInterrupt.TabIndex = 4
        Me.btnSetDiInterrupt.Text = "Set"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Set Channel"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtPortStart)
        Me.GroupBox4.Controls.Add(Me.txtPortCount)
        Me.GroupBox4.Location = New System.Drawing.Point(120, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(120, 88)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Scan Range"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Port Count"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 23)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Start Port"
        '
        'txtPortStart
        '
        Me.txtPortStart.Location = New System.Drawing.Point(72, 24)
        Me.txtPortStart.Name = "txtPortStart"
        Me.txtPortStart.Size = New System.Drawing.Size(40, 20)
        Me.txtPortStart.TabIndex = 9
        Me.txtPortStart.Text = ""
        '
        'txtPortCount
        '
        Me.txtPortCount.Location = New System.Drawing.Point(72, 56)
        Me.txtPortCount.Name = "txtPortCount"
        Me.txtPortCount.Size = New System.Drawing.Size(40, 20)
        Me.txtPortCount.TabIndex = 3
        Me.txtPortCount.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TriggerOpt1)
        Me.GroupBox3.Controls.Add(Me.TriggerOpt2)
        Me.GroupBox3.Controls.Add(Me.TriggerOpt3)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(104, 72)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Trigger"
        '
        'TriggerOpt1
        '
        Me.TriggerOpt1.Location = New System.Drawing.Point(16, 16)
        Me.TriggerOpt1.Name = "TriggerOpt1"
        Me.TriggerOpt1.Size = New System.Drawing.Size(72, 16)
        Me.TriggerOpt1.TabIndex = 3
        Me.TriggerOpt1.Text = "Rising"
        '
        'TriggerOpt2
        '
        Me.TriggerOpt2.Location = New System.Drawing.Point(16, 32)
        Me.TriggerOpt2.Name = "TriggerOpt2"
        Me.TriggerOpt2.Size = New System.Drawing.Size(56, 16)
        Me.TriggerOpt2.TabIndex = 4
        Me.TriggerOpt2.Text = "Falling"
        '
        'TriggerOpt3
        '
        Me.TriggerOpt3.Location = New System.Drawing.Point(16, 48)
        Me.TriggerOpt3.Name = "TriggerOpt3"
        Me.TriggerOpt3.Size = New System.Drawing.Size(72, 16)
        Me.TriggerOpt3.TabIndex = 5
        Me.TriggerOpt3.Text = "Both"
        '
        'lstData
        '
        Me.lstData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnPorts, Me.ColumnStatus})
        Me.lstData.Location = New System.Drawing.Point(248, 64)
        Me.lstData.Name = "lstData"
        Me.lstData.Size = New System.Drawing.Size(120, 80)
        Me.lstData.TabIndex = 2
        Me.lstData.View = System.Windows.Forms.View.Details
        '
        'ColumnPorts
        '
        Me.ColumnPorts.Text = "Ports"
        Me.ColumnPorts.Width = 56
        '
        'ColumnStatus
        '
        Me.ColumnStatus.Text = "Status"
        '
        'txtIntCount
        '
        Me.txtIntCount.Location = New System.Drawing.Point(320, 40)
        Me.txtIntCount.Name = "txtIntCount"
        Me.txtIntCount.Size = New System.Drawing.Size(40, 20)
        Me.txtIntCount.TabIndex = 10
        Me.txtIntCount.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(256, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 23)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Int Count"
        '
        'cmbShowChan
        '
        Me.cmbShowChan.Location = New System.Drawing.Point(248, 16)
        Me.cmbShowChan.Name = "cmbShowChan"
        Me.cmbShowChan.Size = New System.Drawing.Size(121, 21)
        Me.cmbShowChan.TabIndex = 16
        '
        'cmbChanSetting
        '
        Me.cmbChanSetting.Location = New System.Drawing.Point(80, 120)
        Me.cmbChanSetting.Name = "cmbChanSetting"
        Me.cmbChanSetting.Size = New System.Drawing.Size(88, 21)
        Me.cmbChanSetting.TabIndex = 16
        '
        'ChkEnabled
        '
        Me.ChkEnabled.Location = New System.Drawing.Point(24, 96)
        Me.ChkEnabled.Name = "ChkEnabled"
        Me.ChkEnabled.Size = New System.Drawing.Size(80, 16)
        Me.ChkEnabled.TabIndex = 16
        Me.ChkEnabled.Text = "Enabled"
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(32, 296)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(64, 24)
        Me.btnStart.TabIndex = 9
        Me.btnStart.Text = "Start"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(176, 296)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(64, 24)
        Me.btnStop.TabIndex = 10
        Me.btnStop.Text = "Stop"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(296, 296)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "Exit"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 328)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 23)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Error Code"
        '
        'txtErrCde
        '
        Me.txtErrCde.Location = New System.Drawing.Point(112, 328)
        Me.txtErrCde.Name = "txtErrCde"
        Me.txtErrCde.ReadOnly = True
        Me.txtErrCde.Size = New System.Drawing.Size(56, 20)
        Me.txtErrCde.TabIndex = 13
        Me.txtErrCde.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 360)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 23)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Error Message"
        '
        'txtErrMsg
        '
        Me.txtErrMsg.Location = New System.Drawing.Point(112, 360)
        Me.txtErrMsg.Name = "txtErrMsg"
        Me.txtErrMsg.ReadOnly = True
        Me.txtErrMsg.Size = New System.Drawing.Size(248, 20)
        Me.txtErrMsg.TabIndex = 15
        Me.txtErrMsg.Text = ""
        '
        'AxAdvDIO1
        '
        Me.AxAdvDIO1.Enabled = True
        Me.AxAdvDIO1.Location = New System.Drawing.Point(336, 8)
        Me.AxAdvDIO1.Name = "AxAdvDIO1"
        Me.AxAdvDIO1.OcxState = CType(resources.GetObject("AxAdvDIO1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxAdvDIO1.Size = New System.Drawing.Size(33, 33)
        Me.AxAdvDIO1.TabIndex = 16
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 390)
        Me.Controls.Add(Me.AxAdvDIO1)
        Me.Controls.Add(Me.txtErrMsg)
        Me.Controls.Add(Me.txtErrCde)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "DI_Int"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.AxAdvDIO1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
