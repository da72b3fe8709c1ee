Namespace AIGraph
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dlgGainRange
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.btnAllSame = New System.Windows.Forms.Button
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.txtLoBound = New System.Windows.Forms.TextBox
		Me.txtHiBound = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.optSingle = New System.Windows.Forms.RadioButton
		Me.optDifferent = New System.Windows.Forms.RadioButton
		Me.lstViewGain = New System.Windows.Forms.ListView
		Me.columnHeaderChan = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeaderChanLogical = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeaderSignalConnection = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeaderInputRange = New System.Windows.Forms.ColumnHeader
		Me.btnExit = New System.Windows.Forms.Button
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.btnAllSame.BackColor = System.Drawing.SystemColors.Control
		Me.btnAllSame.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnAllSame.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAllSame.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnAllSame.Location = New System.Drawing.Point(336, 16)
		Me.btnAllSame.Name = "btnAllSame"
		Me.btnAllSame.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnAllSame.Size = New System.Drawing.Size(73, 25)
		Me.btnAllSame.TabIndex = 12
		Me.btnAllSame.Text = "All Same"
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.txtLoBound)
		Me.Frame2.Controls.Add(Me.txtHiBound)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.Controls.Add(Me.Label3)
		Me.Frame2.Controls.Add(Me.Label2)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(312, 136)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(120, 72)
		Me.Frame2.TabIndex = 5
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Input Range"
		Me.txtLoBound.AcceptsReturn = True
		Me.txtLoBound.AutoSize = False
		Me.txtLoBound.BackColor = System.Drawing.SystemColors.Window
		Me.txtLoBound.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLoBound.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLoBound.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLoBound.Location = New System.Drawing.Point(48, 48)
		Me.txtLoBound.MaxLength = 0
		Me.txtLoBound.Name = "txtLoBound"
		Me.txtLoBound.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLoBound.Size = New System.Drawing.Size(40, 19)
		Me.txtLoBound.TabIndex = 9
		Me.txtLoBound.Text = "0"
		Me.txtHiBound.AcceptsReturn = True
		Me.txtHiBound.AutoSize = False
		Me.txtHiBound.BackColor = System.Drawing.SystemColors.Window
		Me.txtHiBound.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHiBound.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHiBound.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHiBound.Location = New System.Drawing.Point(48, 24)
		Me.txtHiBound.MaxLength = 0
		Me.txtHiBound.Name = "txtHiBound"
		Me.txtHiBound.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHiBound.Size = New System.Drawing.Size(40, 19)
		Me.txtHiBound.TabIndex = 8
		Me.txtHiBound.Text = "5"
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(88, 48)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(9, 17)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "V"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(88, 26)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(9, 17)
		Me.Label3.TabIndex = 10
		Me.Label3.Text = "V"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 50)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(32, 17)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Low "
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 26)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(32, 17)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "High "
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.optSingle)
		Me.Frame1.Controls.Add(Me.optDifferent)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(312, 56)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(120, 72)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "SignalConnection"
		Me.optSingle.BackColor = System.Drawing.SystemColors.Control
		Me.optSingle.Checked = True
		Me.optSingle.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSingle.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSingle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSingle.Location = New System.Drawing.Point(16, 24)
		Me.optSingle.Name = "optSingle"
		Me.optSingle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSingle.Size = New System.Drawing.Size(89, 16)
		Me.optSingle.TabIndex = 4
		Me.optSingle.TabStop = True
		Me.optSingle.Text = "Single-Ended"
		Me.optDifferent.BackColor = System.Drawing.SystemColors.Control
		Me.optDifferent.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDifferent.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDifferent.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDifferent.Location = New System.Drawing.Point(16, 48)
		Me.optDifferent.Name = "optDifferent"
		Me.optDifferent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDifferent.Size = New System.Drawing.Size(80, 17)
		Me.optDifferent.TabIndex = 3
		Me.optDifferent.Text = "Differential"
		Me.lstViewGain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeaderChan, Me.ColumnHeaderChanLogical, Me.ColumnHeaderSignalConnection, Me.ColumnHeaderInputRange})
		Me.lstViewGain.FullRowSelect = True
		Me.lstViewGain.HideSelection = False
		Me.lstViewGain.Location = New System.Drawing.Point(16, 16)
		Me.lstViewGain.MultiSelect = False
		Me.lstViewGain.Name = "lstViewGain"
		Me.lstViewGain.Size = New System.Drawing.Size(281, 225)
		Me.lstViewGain.TabIndex = 1
		Me.lstViewGain.View = System.Windows.Forms.View.Details
		Me.columnHeaderChan.Text = "Channel"
		Me.columnHeaderChan.Width = 55
		Me.ColumnHeaderChanLogical.Text = "Channel Logical"
		Me.ColumnHeaderChanLogical.Width = 94
		Me.ColumnHeaderSignalConnection.Text = "Signal Connection"
		Me.ColumnHeaderSignalConnection.Width = 98
		Me.ColumnHeaderInputRange.Text = "InputRange"
		Me.ColumnHeaderInputRange.Width = 99
		Me.btnExit.BackColor = System.Drawing.SystemColors.Control
		Me.btnExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnExit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnExit.Location = New System.Drawing.Point(336, 216)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnExit.Size = New System.Drawing.Size(73, 24)
		Me.btnExit.TabIndex = 0
		Me.btnExit.Text = "Exit"
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(442, 254)
		Me.Controls.Add(Me.btnAllSame)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.lstViewGain)
		Me.Controls.Add(Me.btnExit)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(184, 250)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgGainRange"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Input Range"
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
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
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtLoBound As System.Windows.Forms.TextBox
	Public WithEvents txtHiBound As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents optSingle As System.Windows.Forms.RadioButton
	Public WithEvents optDifferent As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents lstViewGain As System.Windows.Forms.ListView
	Friend WithEvents AdvAI1 As AxPrineBex.AxAdvAI
	Friend WithEvents columnHeaderChan As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeaderChanLogical As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeaderSignalConnection As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeaderInputRange As System.Windows.Forms.ColumnHeader
	Public WithEvents btnAllSame As System.Windows.Forms.Button
	Public WithEvents btnExit As System.Windows.Forms.Button
#End Region
End Class
End Namespace
