<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisplay
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.labOverrun = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.cmdStop = New System.Windows.Forms.Button
        Me.labCount = New System.Windows.Forms.Label
        Me.Status = New System.Windows.Forms.Label
        Me.lstVoltage = New System.Windows.Forms.ListBox
        Me.lstRawData = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'labOverrun
        '
        Me.labOverrun.ForeColor = System.Drawing.Color.Red
        Me.labOverrun.Location = New System.Drawing.Point(320, 152)
        Me.labOverrun.Name = "labOverrun"
        Me.labOverrun.Size = New System.Drawing.Size(88, 24)
        Me.labOverrun.TabIndex = 22
        Me.labOverrun.Text = "0"
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(320, 128)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(96, 24)
        Me.label5.TabIndex = 21
        Me.label5.Text = "Overrun Count"
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(320, 80)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(112, 16)
        Me.label4.TabIndex = 20
        Me.label4.Text = "Buffer Change Count"
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(320, 16)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(80, 24)
        Me.label3.TabIndex = 19
        Me.label3.Text = "Status"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(168, 16)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(88, 24)
        Me.label2.TabIndex = 18
        Me.label2.Text = "Analog Value"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(24, 16)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(72, 16)
        Me.label1.TabIndex = 17
        Me.label1.Text = "Digital Value"
        '
        'cmdStop
        '
        Me.cmdStop.Location = New System.Drawing.Point(320, 192)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(88, 32)
        Me.cmdStop.TabIndex = 16
        Me.cmdStop.Text = "Stop"
        '
        'labCount
        '
        Me.labCount.ForeColor = System.Drawing.Color.Red
        Me.labCount.Location = New System.Drawing.Point(320, 96)
        Me.labCount.Name = "labCount"
        Me.labCount.Size = New System.Drawing.Size(88, 24)
        Me.labCount.TabIndex = 15
        Me.labCount.Text = "0"
        '
        'Status
        '
        Me.Status.ForeColor = System.Drawing.Color.Red
        Me.Status.Location = New System.Drawing.Point(320, 40)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(88, 24)
        Me.Status.TabIndex = 14
        Me.Status.Text = "0"
        '
        'lstVoltage
        '
        Me.lstVoltage.Location = New System.Drawing.Point(168, 40)
        Me.lstVoltage.Name = "lstVoltage"
        Me.lstVoltage.Size = New System.Drawing.Size(136, 160)
        Me.lstVoltage.TabIndex = 13
        '
        'lstRawData
        '
        Me.lstRawData.Location = New System.Drawing.Point(16, 40)
        Me.lstRawData.Name = "lstRawData"
        Me.lstRawData.Size = New System.Drawing.Size(120, 160)
        Me.lstRawData.TabIndex = 12
        '
        'frmDisplay
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(440, 238)
        Me.Controls.Add(Me.labOverrun)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.labCount)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.lstVoltage)
        Me.Controls.Add(Me.lstRawData)
        Me.Name = "frmDisplay"
        Me.Text = "frmDisplay"
        Me.ResumeLayout(False)

    End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents labOverrun As System.Windows.Forms.Label
	Friend WithEvents label5 As System.Windows.Forms.Label
	Friend WithEvents label4 As System.Windows.Forms.Label
	Friend WithEvents label3 As System.Windows.Forms.Label
	Friend WithEvents label2 As System.Windows.Forms.Label
	Friend WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents labCount As System.Windows.Forms.Label
    Public WithEvents Status As System.Windows.Forms.Label
    Public WithEvents lstVoltage As System.Windows.Forms.ListBox
    Public WithEvents lstRawData As System.Windows.Forms.ListBox
#End Region
End Class
