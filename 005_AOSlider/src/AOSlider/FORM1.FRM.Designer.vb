Namespace AOSlider
Partial Class Form1
	Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
	

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
	Public WithEvents txtDeviceName As System.Windows.Forms.TextBox
	Public WithEvents AdvAO1 As AxMitaVan.AxAdvAO
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents AdvLED2 As AxADVEDITLib.AxAdvLED
	Public WithEvents AdvLED1 As AxADVEDITLib.AxAdvLED
	Public WithEvents AdvSlider2 As AxADVADJUSTERLib.AxAdvSlider
	Public WithEvents AdvSlider1 As AxADVADJUSTERLib.AxAdvSlider
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents btnSelectDevice As System.Windows.Forms.Button
	Public WithEvents btnUpdate As System.Windows.Forms.Button
	Public WithEvents cmbCurrentChannel As System.Windows.Forms.ComboBox
	Public WithEvents txtLowRange As System.Windows.Forms.TextBox
	Public WithEvents txtHighRange As System.Windows.Forms.TextBox
	Public WithEvents rbVoltageType As System.Windows.Forms.RadioButton
	Public WithEvents rbCurrentType As System.Windows.Forms.RadioButton
	Public WithEvents rbInternal As System.Windows.Forms.RadioButton
	Public WithEvents rbExternal As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.btnSelectDevice = New System.Windows.Forms.Button
        Me.txtDeviceName = New System.Windows.Forms.TextBox
        Me.AdvAO1 = New AxMitaVan.AxAdvAO
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.cmbCurrentChannel = New System.Windows.Forms.ComboBox
        Me.txtLowRange = New System.Windows.Forms.TextBox
        Me.txtHighRange = New System.Windows.Forms.TextBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.rbVoltageType = New System.Windows.Forms.RadioButton
        Me.rbCurrentType = New System.Windows.Forms.RadioButton
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.rbInternal = New System.Windows.Forms.RadioButton
        Me.rbExternal = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.AdvLED2 = New AxADVEDITLib.AxAdvLED
        Me.AdvLED1 = New AxADVEDITLib.AxAdvLED
        Me.AdvSlider2 = New AxADVADJUSTERLib.AxAdvSlider
        Me.AdvSlider1 = New AxADVADJUSTERLib.AxAdvSlider
        Me.Frame3.SuspendLayout()
        CType(Me.AdvAO1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.AdvLED2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvLED1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvSlider2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvSlider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUpdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUpdate.Location = New System.Drawing.Point(24, 128)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUpdate.Size = New System.Drawing.Size(88, 25)
        Me.btnUpdate.TabIndex = 20
        Me.btnUpdate.Text = "Update"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.btnSelectDevice)
        Me.Frame3.Controls.Add(Me.txtDeviceName)
        Me.Frame3.Controls.Add(Me.AdvAO1)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(240, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(321, 97)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Device"
        '
        'btnSelectDevice
        '
        Me.btnSelectDevice.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDevice.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSelectDevice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectDevice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelectDevice.Location = New System.Drawing.Point(8, 24)
        Me.btnSelectDevice.Name = "btnSelectDevice"
        Me.btnSelectDevice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelectDevice.Size = New System.Drawing.Size(81, 25)
        Me.btnSelectDevice.TabIndex = 18
        Me.btnSelectDevice.Text = "Select Device"
        '
        'txtDeviceName
        '
        Me.txtDeviceName.AcceptsReturn = True
        Me.txtDeviceName.AutoSize = False
        Me.txtDeviceName.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeviceName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeviceName.Enabled = False
        Me.txtDeviceName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeviceName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeviceName.Location = New System.Drawing.Point(8, 56)
        Me.txtDeviceName.MaxLength = 0
        Me.txtDeviceName.Name = "txtDeviceName"
        Me.txtDeviceName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeviceName.Size = New System.Drawing.Size(305, 25)
        Me.txtDeviceName.TabIndex = 17
        Me.txtDeviceName.Text = "No Device"
        '
        'AdvAO1
        '
        Me.AdvAO1.ContainingControl = Me
        Me.AdvAO1.Enabled = True
        Me.AdvAO1.Location = New System.Drawing.Point(280, 16)
        Me.AdvAO1.Name = "AdvAO1"
        Me.AdvAO1.OcxState = CType(resources.GetObject("AdvAO1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvAO1.Size = New System.Drawing.Size(33, 33)
        Me.AdvAO1.TabIndex = 19
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmbCurrentChannel)
        Me.Frame2.Controls.Add(Me.txtLowRange)
        Me.Frame2.Controls.Add(Me.txtHighRange)
        Me.Frame2.Controls.Add(Me.Frame4)
        Me.Frame2.Controls.Add(Me.Frame5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.btnUpdate)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(240, 112)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(321, 168)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Setting"
        '
        'cmbCurrentChannel
        '
        Me.cmbCurrentChannel.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCurrentChannel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCurrentChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrentChannel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCurrentChannel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCurrentChannel.Location = New System.Drawing.Point(64, 24)
        Me.cmbCurrentChannel.Name = "cmbCurrentChannel"
        Me.cmbCurrentChannel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCurrentChannel.Size = New System.Drawing.Size(48, 22)
        Me.cmbCurrentChannel.TabIndex = 10
        '
        'txtLowRange
        '
        Me.txtLowRange.AcceptsReturn = True
        Me.txtLowRange.AutoSize = False
        Me.txtLowRange.BackColor = System.Drawing.SystemColors.Window
        Me.txtLowRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLowRange.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLowRange.Location = New System.Drawing.Point(64, 56)
        Me.txtLowRange.MaxLength = 0
        Me.txtLowRange.Name = "txtLowRange"
        Me.txtLowRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLowRange.Size = New System.Drawing.Size(48, 20)
        Me.txtLowRange.TabIndex = 9
        Me.txtLowRange.Text = "0"
        '
        'txtHighRange
        '
        Me.txtHighRange.AcceptsReturn = True
        Me.txtHighRange.AutoSize = False
        Me.txtHighRange.BackColor = System.Drawing.SystemColors.Window
        Me.txtHighRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHighRange.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHighRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHighRange.Location = New System.Drawing.Point(64, 88)
        Me.txtHighRange.MaxLength = 0
        Me.txtHighRange.Name = "txtHighRange"
        Me.txtHighRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHighRange.Size = New System.Drawing.Size(48, 20)
        Me.txtHighRange.TabIndex = 8
        Me.txtHighRange.Text = "5"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.rbVoltageType)
        Me.Frame4.Controls.Add(Me.rbCurrentType)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(144, 16)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(169, 64)
        Me.Frame4.TabIndex = 5
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Data Type"
        '
        'rbVoltageType
        '
        Me.rbVoltageType.BackColor = System.Drawing.SystemColors.Control
        Me.rbVoltageType.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbVoltageType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVoltageType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbVoltageType.Location = New System.Drawing.Point(8, 32)
        Me.rbVoltageType.Name = "rbVoltageType"
        Me.rbVoltageType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbVoltageType.Size = New System.Drawing.Size(57, 17)
        Me.rbVoltageType.TabIndex = 7
        Me.rbVoltageType.TabStop = True
        Me.rbVoltageType.Text = "Voltage"
        '
        'rbCurrentType
        '
        Me.rbCurrentType.BackColor = System.Drawing.SystemColors.Control
        Me.rbCurrentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbCurrentType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCurrentType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbCurrentType.Location = New System.Drawing.Point(96, 32)
        Me.rbCurrentType.Name = "rbCurrentType"
        Me.rbCurrentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbCurrentType.Size = New System.Drawing.Size(64, 17)
        Me.rbCurrentType.TabIndex = 6
        Me.rbCurrentType.TabStop = True
        Me.rbCurrentType.Text = "Current"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.rbInternal)
        Me.Frame5.Controls.Add(Me.rbExternal)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(144, 88)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(169, 64)
        Me.Frame5.TabIndex = 2
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Voltage Reference"
        '
        'rbInternal
        '
        Me.rbInternal.BackColor = System.Drawing.SystemColors.Control
        Me.rbInternal.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbInternal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbInternal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbInternal.Location = New System.Drawing.Point(8, 32)
        Me.rbInternal.Name = "rbInternal"
        Me.rbInternal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbInternal.Size = New System.Drawing.Size(64, 17)
        Me.rbInternal.TabIndex = 4
        Me.rbInternal.TabStop = True
        Me.rbInternal.Text = "Internal"
        '
        'rbExternal
        '
        Me.rbExternal.BackColor = System.Drawing.SystemColors.Control
        Me.rbExternal.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbExternal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbExternal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbExternal.Location = New System.Drawing.Point(96, 32)
        Me.rbExternal.Name = "rbExternal"
        Me.rbExternal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbExternal.Size = New System.Drawing.Size(64, 17)
        Me.rbExternal.TabIndex = 3
        Me.rbExternal.TabStop = True
        Me.rbExternal.Text = "External"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Channel :"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(25, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Low:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(24, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(30, 17)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "High"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.AdvLED2)
        Me.Frame1.Controls.Add(Me.AdvLED1)
        Me.Frame1.Controls.Add(Me.AdvSlider2)
        Me.Frame1.Controls.Add(Me.AdvSlider1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(225, 272)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Output"
        '
        'AdvLED2
        '
        Me.AdvLED2.ContainingControl = Me
        Me.AdvLED2.Location = New System.Drawing.Point(128, 224)
        Me.AdvLED2.Name = "AdvLED2"
        Me.AdvLED2.OcxState = CType(resources.GetObject("AdvLED2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvLED2.Size = New System.Drawing.Size(80, 32)
        Me.AdvLED2.TabIndex = 22
        '
        'AdvLED1
        '
        Me.AdvLED1.ContainingControl = Me
        Me.AdvLED1.Location = New System.Drawing.Point(16, 224)
        Me.AdvLED1.Name = "AdvLED1"
        Me.AdvLED1.OcxState = CType(resources.GetObject("AdvLED1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvLED1.Size = New System.Drawing.Size(80, 32)
        Me.AdvLED1.TabIndex = 21
        '
        'AdvSlider2
        '
        Me.AdvSlider2.ContainingControl = Me
        Me.AdvSlider2.Location = New System.Drawing.Point(128, 24)
        Me.AdvSlider2.Name = "AdvSlider2"
        Me.AdvSlider2.OcxState = CType(resources.GetObject("AdvSlider2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvSlider2.Size = New System.Drawing.Size(80, 192)
        Me.AdvSlider2.TabIndex = 15
        '
        'AdvSlider1
        '
        Me.AdvSlider1.ContainingControl = Me
        Me.AdvSlider1.Location = New System.Drawing.Point(16, 24)
        Me.AdvSlider1.Name = "AdvSlider1"
        Me.AdvSlider1.OcxState = CType(resources.GetObject("AdvSlider1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AdvSlider1.Size = New System.Drawing.Size(80, 192)
        Me.AdvSlider1.TabIndex = 14
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(570, 288)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 34)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "AO&Slider"
        Me.Frame3.ResumeLayout(False)
        CType(Me.AdvAO1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.AdvLED2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvLED1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvSlider2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvSlider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
