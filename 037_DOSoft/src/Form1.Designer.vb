Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows ??? Designer ?? "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelDev As System.Windows.Forms.Button
    Friend WithEvents txtDevName As System.Windows.Forms.TextBox
    Friend WithEvents txtDevNum As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnReadDoChan As System.Windows.Forms.Button
    Friend WithEvents btnWriteDoChan As System.Windows.Forms.Button
    Friend WithEvents cmbDoChannels As System.Windows.Forms.ComboBox
    Friend WithEvents txtReadbackDoChan As System.Windows.Forms.TextBox
    Friend WithEvents txtOutChanValue As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnReadBackPorts As System.Windows.Forms.Button
    Friend WithEvents btnWriteDoPorts As System.Windows.Forms.Button
    Friend WithEvents txtReadBackPorts As System.Windows.Forms.TextBox
    Friend WithEvents txtDoPortsOutput As System.Windows.Forms.TextBox
    Friend WithEvents txtPortCount As System.Windows.Forms.TextBox
    Friend WithEvents txtStartPort As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtErrCde As System.Windows.Forms.TextBox
    Friend WithEvents txtErrMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents AxAdvDIO1 As AxAdvDIOLib.AxAdvDIO

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSelDev = New System.Windows.Forms.Button()
        Me.txtDevName = New System.Windows.Forms.TextBox()
        Me.txtDevNum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnReadDoChan = New System.Windows.Forms.Button()
        Me.btnWriteDoChan = New System.Windows.Forms.Button()
        Me.cmbDoChannels = New System.Windows.Forms.ComboBox()
        Me.txtReadbackDoChan = New System.Windows.Forms.TextBox()
        Me.txtOutChanValue = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnReadBackPorts = New System.Windows.Forms.Button()
        Me.btnWriteDoPorts = New System.Windows.Forms.Button()
        Me.txtReadBackPorts = New System.Windows.Forms.TextBox()
        Me.txtDoPortsOutput = New System.Windows.Forms.TextBox()
        Me.txtPortCount = New System.Windows.Forms.TextBox()
        Me.txtStartPort = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtErrCde = New System.Windows.Forms.TextBox()
        Me.txtErrMsg = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.AxAdvDIO1 = New AxAdvDIOLib.AxAdvDIO()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.AxAdvDIO1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 40)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "This example demonstrates how to output digital    values to one single DO chann" & _
        "el or DO ports with the Advantech ActiveDAQ Pro DIO control."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSelDev)
        Me.GroupBox1.Controls.Add(Me.txtDevName)
        Me.GroupBox1.Controls.Add(Me.txtDevNum)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 88)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Device"
        '
        'btnSelDev
        '
        Me.btnSelDev.Location = New System.Drawing.Point(224, 24)
        Me.btnSelDev.Name = "btnSelDev"
        Me.btnSelDev.TabIndex = 4
        Me.btnSelDev.Text = "Select Device"
        '
        'txtDevName
        '
        Me.txtDevName.BackColor = System.Drawing.SystemColors.Control
        Me.txtDevName.Location = New System.Drawing.Point(120, 56)
        Me.txtDevName.Name = "txtDevName"
        Me.txtDevName.ReadOnly = True
        Me.txtDevName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDevName.Size = New System.Drawing.Size(200, 20)
        Me.txtDevName.TabIndex = 3
        Me.txtDevName.Text = ""
        Me.txtDevName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDevNum
        '
        Me.txtDevNum.BackColor = System.Drawing.SystemColors.Control
        Me.txtDevNum.Location = New System.Drawing.Point(120, 24)
        Me.txtDevNum.Name = "txtDevNum"
        Me.txtDevNum.ReadOnly = True
        Me.txtDevNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDevNum.Size = New System.Drawing.Size(64, 20)
        Me.txtDevNum.TabIndex = 2
        Me.txtDevNum.Text = ""
        Me.txtDevNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Device Name"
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
        Me.GroupBox2.Controls.Add(Me.btnReadDoChan)
        Me.GroupBox2.Controls.Add(Me.btnWriteDoChan)
        Me.GroupBox2.Controls.Add(Me.cmbDoChannels)
        Me.GroupBox2.Controls.Add(Me.txtReadbackDoChan)
        Me.GroupBox2.Controls.Add(Me.txtOutChanValue)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(336, 120)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Read/Write DO Channel"
        '
        'btnReadDoChan
        '
        Me.btnReadDoChan.Location = New System.Drawing.Point(240, 88)
        Me.btnReadDoChan.Name = "btnReadDoChan"
        Me.btnReadDoChan.Size = New System.Drawing.Size(88, 23)
        Me.btnReadDoChan.TabIndex = 7
        Me.btnReadDoChan.Text = "Read Back"
        '
        'btnWriteDoChan
        '
        Me.btnWriteDoChan.Location = New System.Drawing.Point(240, 56)
        Me.btnWriteDoChan.Name = "btnWriteDoChan"
        Me.btnWriteDoChan.Size = New System.Drawing.Size(88, 24)
        Me.btnWriteDoChan.TabIndex = 6
        Me.btnWriteDoChan.Text = "Write Channel"
        '
        'cmbDoChannels
        '
        Me.cmbDoChannels.Location = New System.Drawing.Point(120, 24)
        Me.cmbDoChannels.Name = "cmbDoChannels"
        Me.cmbDoChannels.Size = New System.Drawing.Size(72, 21)
        Me.cmbDoChannels.TabIndex = 5
        '
        'txtReadbackDoChan
        '
        Me.txtReadbackDoChan.Location = New System.Drawing.Point(120, 88)
        Me.txtReadbackDoChan.Name = "txtReadbackDoChan"
        Me.txtReadbackDoChan.TabIndex = 4
        Me.txtReadbackDoChan.Text = ""
        Me.txtReadbackDoChan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOutChanValue
        '
        Me.txtOutChanValue.Location = New System.Drawing.Point(120, 56)
        Me.txtOutChanValue.MaxLength = 1
        Me.txtOutChanValue.Name = "txtOutChanValue"
        Me.txtOutChanValue.TabIndex = 3
        Me.txtOutChanValue.Text = ""
        Me.txtOutChanValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Channel Status"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Output  Value"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Select Channel"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Port Start"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Port Count"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(24, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Output Data"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(24, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Port Status"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.btnReadBackPorts)
        Me.GroupBox3.Controls.Add(Me.btnWriteDoPorts)
        Me.GroupBox3.Controls.Add(Me.txtReadBackPorts)
        Me.GroupBox3.Controls.Add(Me.txtDoPortsOutput)
        Me.GroupBox3.Controls.Add(Me.txtPortCount)
        Me.GroupBox3.Controls.Add(Me.txtStartPort)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 272)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(328, 144)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Read/Write DO ports"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(176, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 16)
        Me.Label14.TabIndex = 15
        '
        'btnReadBackPorts
        '
        Me.btnReadBackPorts.Location = New System.Drawing.Point(240, 112)
        Me.btnReadBackPorts.Name = "btnReadBackPorts"
        Me.btnReadBackPorts.TabIndex = 13
        Me.btnReadBackPorts.Text = "Read Back"
        '
        'btnWriteDoPorts
        '
        Me.btnWriteDoPorts.Location = New System.Drawing.Point(240, 88)
        Me.btnWriteDoPorts.Name = "btnWriteDoPorts"
        Me.btnWriteDoPorts.TabIndex = 12
        Me.btnWriteDoPorts.Text = "Write Ports"
        '
        'txtReadBackPorts
        '
        Me.txtReadBackPorts.Location = New System.Drawing.Point(112, 112)
        Me.txtReadBackPorts.Name = "txtReadBackPorts"
        Me.txtReadBackPorts.Size = New System.Drawing.Size(112, 20)
        Me.txtReadBackPorts.TabIndex = 11
        Me.txtReadBackPorts.Text = ""
        Me.txtReadBackPorts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDoPortsOutput
        '
        Me.txtDoPortsOutput.Location = New System.Drawing.Point(112, 88)
        Me.txtDoPortsOutput.Name = "txtDoPortsOutput"
        Me.txtDoPortsOutput.Size = New System.Drawing.Size(112, 20)
        Me.txtDoPortsOutput.TabIndex = 10
        Me.txtDoPortsOutput.Text = ""
        Me.txtDoPortsOutput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPortCount
        '
        Me.txtPortCount.Location = New System.Drawing.Point(112, 56)
        Me.txtPortCount.Name = "txtPortCount"
        Me.txtPortCount.Size = New System.Drawing.Size(56, 20)
        Me.txtPortCount.TabIndex = 9
        Me.txtPortCount.Text = ""
        Me.txtPortCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStartPort
        '
        Me.txtStartPort.Location = New System.Drawing.Point(112, 24)
        Me.txtStartPort.Name = "txtStartPort"
        Me.txtStartPort.Size = New System.Drawing.Size(56, 20)
        Me.txtStartPort.TabIndex = 8
        Me.txtStartPort.Text = ""
        Me.txtStartPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 424)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Error Code"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 448)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Error Message"
        '
        'txtErrCde
        '
        Me.txtErrCde.Location = New System.Drawing.Point(128, 424)
        Me.txtErrCde.Name = "txtErrCde"
        Me.txtErrCde.ReadOnly = True
        Me.txtErrCde.Size = New System.Drawing.Size(72, 20)
        Me.txtErrCde.TabIndex = 11
        Me.txtErrCde.Text = ""
        Me.txtErrCde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtErrMsg
        '
        Me.txtErrMsg.Location = New System.Drawing.Point(128, 448)
        Me.txtErrMsg.Name = "txtErrMsg"
        Me.txtErrMsg.ReadOnly = True
        Me.txtErrMsg.Size = New System.Drawing.Size(200, 20)
        Me.txtErrMsg.TabIndex = 12
        Me.txtErrMsg.Text = ""
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(256, 424)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 13
        Me.btnExit.Text = "Exit"
        '
        'AxAdvDIO1
        '
        Me.AxAdvDIO1.Enabled = True
        Me.AxAdvDIO1.Location = New System.Drawing.Point(296, 16)
        Me.AxAdvDIO1.Name = "AxAdvDIO1"
        Me.AxAdvDIO1.OcxState = CType(resources.GetObject("AxAdvDIO1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxAdvDIO1.Size = New System.Drawing.Size(33, 33)
        Me.AxAdvDIO1.TabIndex = 14
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(352, 478)
        Me.Controls.Add(Me.AxAdvDIO1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.txtErrMsg)
        Me.Controls.Add(Me.txtErrCde)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "DO_Soft"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.AxAdvDIO1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
