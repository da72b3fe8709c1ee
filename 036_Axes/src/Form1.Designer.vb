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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AdvGraph1 As AxAdvGraphLib.AxAdvGraph
    Friend WithEvents AdvBtnCtrl1 As AxADVBUTTONLib.AxAdvButton
    Friend WithEvents AdvNumEdit2 As AxADVEDITLib.AxAdvNumEdit
    Friend WithEvents AdvNumEdit1 As AxADVEDITLib.AxAdvNumEdit
    Friend WithEvents AdvNumEdit4 As AxADVEDITLib.AxAdvNumEdit
    Friend WithEvents AdvNumEdit3 As AxADVEDITLib.AxAdvNumEdit
    Friend WithEvents AdvBtnCtrl2 As AxADVBUTTONLib.AxAdvButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.AdvGraph1 = New AxAdvGraphLib.AxAdvGraph
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.AdvBtnCtrl1 = New AxADVBUTTONLib.AxAdvButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.AdvNumEdit2 = New AxADVEDITLib.AxAdvNumEdit
        Me.AdvNumEdit1 = New AxADVEDITLib.AxAdvNumEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.AdvBtnCtrl2 = New AxADVBUTTONLib.AxAdvButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.AdvNumEdit4 = New AxADVEDITLib.AxAdvNumEdit
        Me.AdvNumEdit3 = New AxADVEDITLib.AxAdvNumEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        CType(Me.AdvGraph1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AdvBtnCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvNumEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvNumEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AdvBtnCtrl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvNumEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvNumEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AdvGraph1
        '
        Me.AdvGraph1.Location = New System.Drawing.Point(8, 8)
        Me.AdvGraph1.Name = "AdvGraph1"
        Me.AdvGraph1.OcxState = CType(resources.GetObject("AdvGraph1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvGraph1.Size = New System.Drawing.Size(592, 288)
        Me.AdvGraph1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AdvBtnCtrl1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.AdvNumEdit2)
        Me.GroupBox1.Controls.Add(Me.AdvNumEdit1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 304)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 112)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "XAxis Setting"
        '
        'AdvBtnCtrl1
        '
        Me.AdvBtnCtrl1.ContainingControl = Me
        Me.AdvBtnCtrl1.Location = New System.Drawing.Point(208, 40)
        Me.AdvBtnCtrl1.Name = "AdvBtnCtrl1"
        Me.AdvBtnCtrl1.OcxState = CType(resources.GetObject("AdvBtnCtrl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvBtnCtrl1.Size = New System.Drawing.Size(32, 40)
        Me.AdvBtnCtrl1.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(203, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Manual"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(197, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "AutoScale"
        '
        'AdvNumEdit2
        '
        Me.AdvNumEdit2.ContainingControl = Me
        Me.AdvNumEdit2.Location = New System.Drawing.Point(80, 72)
        Me.AdvNumEdit2.Name = "AdvNumEdit2"
        Me.AdvNumEdit2.OcxState = CType(resources.GetObject("AdvNumEdit2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvNumEdit2.Size = New System.Drawing.Size(80, 32)
        Me.AdvNumEdit2.TabIndex = 3
        '
        'AdvNumEdit1
        '
        Me.AdvNumEdit1.ContainingControl = Me
        Me.AdvNumEdit1.Location = New System.Drawing.Point(80, 24)
        Me.AdvNumEdit1.Name = "AdvNumEdit1"
        Me.AdvNumEdit1.OcxState = CType(resources.GetObject("AdvNumEdit1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvNumEdit1.Size = New System.Drawing.Size(80, 32)
        Me.AdvNumEdit1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "X Max"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "X Min"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AdvBtnCtrl2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.AdvNumEdit4)
        Me.GroupBox2.Controls.Add(Me.AdvNumEdit3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(312, 304)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(288, 112)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "YAxis Setting"
        '
        'AdvBtnCtrl2
        '
        Me.AdvBtnCtrl2.ContainingControl = Me
        Me.AdvBtnCtrl2.Location = New System.Drawing.Point(208, 40)
        Me.AdvBtnCtrl2.Name = "AdvBtnCtrl2"
        Me.AdvBtnCtrl2.OcxState = CType(resources.GetObject("AdvBtnCtrl2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvBtnCtrl2.Size = New System.Drawing.Size(32, 40)
        Me.AdvBtnCtrl2.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(204, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Manual"
        '
        'AdvNumEdit4
        '
        Me.AdvNumEdit4.ContainingControl = Me
        Me.AdvNumEdit4.Location = New System.Drawing.Point(80, 72)
        Me.AdvNumEdit4.Name = "AdvNumEdit4"
        Me.AdvNumEdit4.OcxState = CType(resources.GetObject("AdvNumEdit4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvNumEdit4.Size = New System.Drawing.Size(80, 32)
        Me.AdvNumEdit4.TabIndex = 5
        '
        'AdvNumEdit3
        '
        Me.AdvNumEdit3.ContainingControl = Me
        Me.AdvNumEdit3.Location = New System.Drawing.Point(80, 24)
        Me.AdvNumEdit3.Name = "AdvNumEdit3"
        Me.AdvNumEdit3.OcxState = CType(resources.GetObject("AdvNumEdit3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvNumEdit3.Size = New System.Drawing.Size(80, 32)
        Me.AdvNumEdit3.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Y Max"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Y Min"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(197, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "AutoScale"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(608, 422)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AdvGraph1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Graph Example Axes"
        CType(Me.AdvGraph1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.AdvBtnCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvNumEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvNumEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.AdvBtnCtrl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvNumEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvNumEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
