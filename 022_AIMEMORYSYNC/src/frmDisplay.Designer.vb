Partial Public Class frmDisplay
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
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents lstVoltage As System.Windows.Forms.ListBox
    Public WithEvents lstRawData As System.Windows.Forms.ListBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.lstVoltage = New System.Windows.Forms.ListBox()
        Me.lstRawData = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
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
        Me.cmdStop.Location = New System.Drawing.Point(208, 216)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(88, 24)
        Me.cmdStop.TabIndex = 16
        Me.cmdStop.Text = "Exit"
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
        Me.lstRawData.Size = New System.Drawing.Size(136, 160)
        Me.lstRawData.TabIndex = 12
        '
        'frmDisplay
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 254)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.lstVoltage)
        Me.Controls.Add(Me.lstRawData)
        Me.Name = "frmDisplay"
        Me.Text = "frmDisplay"
        Me.ResumeLayout(False)

    End Sub

End Class
