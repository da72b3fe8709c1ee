Partial Class Form1
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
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
	Public WithEvents AdvLED1 As AxADVEDITLib.AxAdvLED
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents AdvGraph1 As AxAdvGraphLib.AxAdvGraph
	Public WithEvents AdvKnob1 As AxADVADJUSTERLib.AxAdvKnob
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.AdvKnob1 = New AxADVADJUSTERLib.AxAdvKnob
		Me.AdvGraph1 = New AxAdvGraphLib.AxAdvGraph
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.AdvLED1 = New AxADVEDITLib.AxAdvLED
		Me.Command1 = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		CType(Me.AdvKnob1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AdvGraph1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		CType(Me.AdvLED1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.AdvKnob1)
		Me.Frame1.Controls.Add(Me.AdvGraph1)
		Me.Frame1.Controls.Add(Me.Frame2)
		Me.Frame1.Controls.Add(Me.Command1)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(0, 0)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(625, 321)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'AdvKnob1
		'
		Me.AdvKnob1.ContainingControl = Me
		Me.AdvKnob1.Location = New System.Drawing.Point(456, 32)
		Me.AdvKnob1.Name = "AdvKnob1"
		Me.AdvKnob1.OcxState = CType(resources.GetObject("AdvKnob1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvKnob1.Size = New System.Drawing.Size(176, 176)
		Me.AdvKnob1.TabIndex = 4
		'
		'AdvGraph1
		'
		Me.AdvGraph1.ContainingControl = Me
		Me.AdvGraph1.Location = New System.Drawing.Point(8, 16)
		Me.AdvGraph1.Name = "AdvGraph1"
		Me.AdvGraph1.OcxState = CType(resources.GetObject("AdvGraph1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvGraph1.Size = New System.Drawing.Size(441, 297)
		Me.AdvGraph1.TabIndex = 6
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.AdvLED1)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(464, 216)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(145, 57)
		Me.Frame2.TabIndex = 2
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Statistic Mean"
		'AdvLED1
		'
		Me.AdvLED1.ContainingControl = Me
		Me.AdvLED1.Location = New System.Drawing.Point(16, 16)
		Me.AdvLED1.Name = "AdvLED1"
		Me.AdvLED1.OcxState = CType(resources.GetObject("AdvLED1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AdvLED1.Size = New System.Drawing.Size(113, 33)
		Me.AdvLED1.TabIndex = 5
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(472, 280)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(129, 25)
		Me.Command1.TabIndex = 1
		Me.Command1.Text = "Generate Data"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(472, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(121, 17)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "         Scale Factor"
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(629, 326)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 34)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Graph Example Annoations"
		Me.Frame1.ResumeLayout(False)
		CType(Me.AdvKnob1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AdvGraph1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		CType(Me.AdvLED1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
