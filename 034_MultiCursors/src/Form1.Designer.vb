Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.AdvGraph1 = New AxAdvGraphLib.AxAdvGraph
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.AdvLED2 = New AxADVEDITLib.AxAdvLED
        Me.AdvLED1 = New AxADVEDITLib.AxAdvLED
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.AdvLED6 = New AxADVEDITLib.AxAdvLED
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.AdvLED5 = New AxADVEDITLib.AxAdvLED
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.AdvLED4 = New AxADVEDITLib.AxAdvLED
        Me.AdvLED3 = New AxADVEDITLib.AxAdvLED
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.AdvBtnCtrl1 = New AxADVBUTTONLib.AxAdvButton
        CType(Me.AdvGraph1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AdvLED2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvLED1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AdvLED6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvLED5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.AdvLED4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvLED3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.AdvBtnCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AdvGraph1
        '
        Me.AdvGraph1.Location = New System.Drawing.Point(8, 8)
        Me.AdvGraph1.Name = "AdvGraph1"
        Me.AdvGraph1.OcxState = CType(resources.GetObject("AdvGraph1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvGraph1.Size = New System.Drawing.Size(617, 304)
        Me.AdvGraph1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.AdvLED2)
        Me.GroupBox1.Controls.Add(Me.AdvLED1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 312)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 104)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cursor1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Y Position"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "X Position"
        '
        'AdvLED2
        '
        Me.AdvLED2.ContainingControl = Me
        Me.AdvLED2.Location = New System.Drawing.Point(72, 64)
        Me.AdvLED2.Name = "AdvLED2"
        Me.AdvLED2.OcxState = CType(resources.GetObject("AdvLED2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvLED2.Size = New System.Drawing.Size(80, 32)
        Me.AdvLED2.TabIndex = 1
        '
        'AdvLED1
        '
        Me.AdvLED1.ContainingControl = Me
        Me.AdvLED1.Location = New System.Drawing.Point(72, 24)
        Me.AdvLED1.Name = "AdvLED1"
        Me.AdvLED1.OcxState = CType(resources.GetObject("AdvLED1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvLED1.Size = New System.Drawing.Size(80, 32)
        Me.AdvLED1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AdvLED6)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.AdvLED5)
        Me.GroupBox2.Location = New System.Drawing.Point(176, 312)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(152, 104)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Statistics"
        '
        'AdvLED6
        '
        Me.AdvLED6.ContainingControl = Me
        Me.AdvLED6.Location = New System.Drawing.Point(64, 64)
        Me.AdvLED6.Name = "AdvLED6"
        Me.AdvLED6.OcxState = CType(resources.GetObject("AdvLED6.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvLED6.Size = New System.Drawing.Size(80, 32)
        Me.AdvLED6.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Delta Y"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Delta X"
        '
        'AdvLED5
        '
        Me.AdvLED5.ContainingControl = Me
        Me.AdvLED5.Location = New System.Drawing.Point(64, 24)
        Me.AdvLED5.Name = "AdvLED5"
        Me.AdvLED5.OcxState = CType(resources.GetObject("AdvLED5.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvLED5.Size = New System.Drawing.Size(80, 32)
        Me.AdvLED5.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.AdvLED4)
        Me.GroupBox3.Controls.Add(Me.AdvLED3)
        Me.GroupBox3.Location = New System.Drawing.Point(336, 312)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 104)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cursor2"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Y Position"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "X Position"
        '
        'AdvLED4
        '
        Me.AdvLED4.ContainingControl = Me
        Me.AdvLED4.Location = New System.Drawing.Point(72, 64)
        Me.AdvLED4.Name = "AdvLED4"
        Me.AdvLED4.OcxState = CType(resources.GetObject("AdvLED4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvLED4.Size = New System.Drawing.Size(80, 32)
        Me.AdvLED4.TabIndex = 5
        '
        'AdvLED3
        '
        Me.AdvLED3.ContainingControl = Me
        Me.AdvLED3.Location = New System.Drawing.Point(72, 24)
        Me.AdvLED3.Name = "AdvLED3"
        Me.AdvLED3.OcxState = CType(resources.GetObject("AdvLED3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvLED3.Size = New System.Drawing.Size(80, 32)
        Me.AdvLED3.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.AdvBtnCtrl1)
        Me.GroupBox4.Location = New System.Drawing.Point(504, 312)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(120, 104)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cursor Snapmode"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(38, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Floating"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(38, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Locked"
        '
        'AdvBtnCtrl1
        '
        Me.AdvBtnCtrl1.ContainingControl = Me
        Me.AdvBtnCtrl1.Location = New System.Drawing.Point(40, 32)
        Me.AdvBtnCtrl1.Name = "AdvBtnCtrl1"
        Me.AdvBtnCtrl1.OcxState = CType(resources.GetObject("AdvBtnCtrl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvBtnCtrl1.Size = New System.Drawing.Size(40, 40)
        Me.AdvBtnCtrl1.TabIndex = 0
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 422)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AdvGraph1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Graph Example MultiCursors"
        CType(Me.AdvGraph1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.AdvLED2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvLED1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.AdvLED6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvLED5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.AdvLED4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvLED3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.AdvBtnCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AdvGraph1 As AxAdvGraphLib.AxAdvGraph
    Friend WithEvents AdvLED2 As AxADVEDITLib.AxAdvLED
    Friend WithEvents AdvLED1 As AxADVEDITLib.AxAdvLED
    Friend WithEvents AdvLED6 As AxADVEDITLib.AxAdvLED
    Friend WithEvents AdvLED5 As AxADVEDITLib.AxAdvLED
    Friend WithEvents AdvLED4 As AxADVEDITLib.AxAdvLED
    Friend WithEvents AdvLED3 As AxADVEDITLib.AxAdvLED
    Friend WithEvents AdvBtnCtrl1 As AxADVBUTTONLib.AxAdvButton

End Class
