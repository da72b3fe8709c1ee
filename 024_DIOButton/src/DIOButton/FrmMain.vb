' Shows a digital I/O device's ports as rows of eight bit buttons, reading inputs on a 50 ms timer
' and writing outputs when a button changes. Startup or device selection calls SetProperties,
' which sorts the device into input-only, output-only or both, sets the mode radios and starts
' polling in input mode. Mode changes go through ModeSwitch, which toggles the timer and enables
' the matching button frames. In input mode the timer's GetDIState sets the buttons from port
' bytes. In output mode each button change repacks its row into one byte and writes it to that
' port.
Namespace DIOButton
Friend Class FrmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Capability code set by SetProperties: 1 for input ports only, 2 for output ports only, 3 for
	''' both, 0 for neither.
	''' </summary>
	Private deviceType As Integer

	<STAThread()> Public Shared Sub Main()
		Application.Run(New FrmMain())
	End Sub

	Public Sub New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' Resets the value on every change, so this indicator stays on whatever the user clicks; the
	''' low indicator below stays off the same way.
	''' </summary>
	Private Sub AdvButtonHigh_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent) Handles AdvButtonHigh.ValueChanged
		AdvButtonHigh.Value = True
	End Sub
	Private Sub AdvButtonLow_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent) Handles AdvButtonLow.ValueChanged
		AdvButtonLow.Value = False
	End Sub
	Private Sub btnSelectDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelectDevice.Click
		On Error GoTo ErrorHandler

		' Stops polling before the device changes, so a tick cannot read ports while they change;
		' SetProperties restarts it in input mode.
		Timer1.Enabled = False
		AdvDIO1.SelectDevice()
		' A negative device number means no device is selected, so the mode controls stay
		' disabled.
		If (AdvDIO1.DeviceNumber >= 0) Then
			txtDeviceName.Text = AdvDIO1.DeviceName
			EnableCommandControls(True)
			SetProperties()
			EnableButtonFrame(rbDO.Checked)
		Else
			EnableCommandControls(False)
		End If

		Exit Sub
ErrorHandler:

		MsgBox(Err.Description)
	End Sub
	Private Sub FrmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		AdvButtonHigh.Value = True
		AdvButtonLow.Value = False
		Timer1.Interval = 50
		Timer1.Enabled = False
		If (AdvDIO1.DeviceNumber >= 0) Then
			txtDeviceName.Text = AdvDIO1.DeviceName
			EnableCommandControls(True)
			SetProperties()
		Else
			EnableCommandControls(False)
			' EnableButtonFrame(False) can disable the port 1 label, so the next two lines enable
			' it again for the no-device layout.
			EnableButtonFrame(False)
			Me.lblPort1.Enabled = True
			Me.Label9.Enabled = True
		End If

	End Sub
	Private Sub rbDI_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbDI.CheckedChanged
		' Setting one radio also unchecks the other, so both handlers fire; the test makes only
		' the newly checked one run ModeSwitch.
		If eventSender.Checked Then
			ModeSwitch()
		End If
	End Sub

	Private Sub rbDO_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbDO.CheckedChanged
		If eventSender.Checked Then
			ModeSwitch()
		End If
	End Sub

	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		' Polling only happens in input mode; in output mode the buttons hold user-set values.
		If rbDI.Checked Then
			GetDIState()
		End If
	End Sub
#Region "Helper Functions "
	''' <summary>
	''' Reads one byte from each input port and maps bit n onto button n of that row. For example, a
	''' port 0 byte of &amp;H05 turns on buttons 0_0 and 0_2 and shows "5".
	''' </summary>
	Function GetDIState() As Object
		On Error GoTo ErrorHandler
		Dim mask As Integer
		Dim value(0) As Byte

		'Display initial DI state


		Call AdvDIO1.ReadDiPorts(value, 0, 1)
		mask = &H1S
		AdvButton0_0.Value = CBool((mask And value(0)))
		mask = &H2S
		AdvButton0_1.Value = CBool((mask And value(0)))
		mask = &H4S
		AdvButton0_2.Value = CBool((mask And value(0)))
		mask = &H8S
		AdvButton0_3.Value = CBool((mask And value(0)))
		mask = &H10S
		AdvButton0_4.Value = CBool((mask And value(0)))
		mask = &H20S
		AdvButton0_5.Value = CBool((mask And value(0)))
		mask = &H40S
		AdvButton0_6.Value = CBool((mask And value(0)))
		mask = &H80S
		AdvButton0_7.Value = CBool((mask And value(0)))
		Me.lblPort0.Text = Hex(value(0))
		' A device with a single input port has its second row cleared and its label blanked
		' instead of being read.
		If AdvDIO1.DiPortCount > 1 Then

			Call AdvDIO1.ReadDiPorts(value, 1, 1)
			mask = &H1S
			AdvButton1_0.Value = CBool((mask And value(0)))
			mask = &H2S
			AdvButton1_1.Value = CBool((mask And value(0)))
			mask = &H4S
			AdvButton1_2.Value = CBool((mask And value(0)))
			mask = &H8S
			AdvButton1_3.Value = CBool((mask And value(0)))
			mask = &H10S
			AdvButton1_4.Value = CBool((mask And value(0)))
			mask = &H20S
			AdvButton1_5.Value = CBool((mask And value(0)))
			mask = &H40S
			AdvButton1_6.Value = CBool((mask And value(0)))
			mask = &H80S
			AdvButton1_7.Value = CBool((mask And value(0)))
			Me.lblPort1.Text = Hex(value(0))
		Else
			AdvButton1_0.Value = False
			AdvButton1_1.Value = False
			AdvButton1_2.Value = False
			AdvButton1_3.Value = False
			AdvButton1_4.Value = False
			AdvButton1_5.Value = False
			AdvButton1_6.Value = False
			AdvButton1_7.Value = False
			Me.lblPort1.Text = ""
		End If

		Exit Function

ErrorHandler:
		' Stops the timer so a failing read does not bring up a message box every 50 ms.
		Timer1.Enabled = False
		MsgBox(Err.Description)
	End Function
	''' <summary>
	''' Enables or disables the mode radios and their frame together.
	''' </summary>
	Function EnableCommandControls(ByRef value As Boolean) As Object
		Frame3.Enabled = value
		rbDI.Enabled = value
		rbDO.Enabled = value
	End Function
	Function EnableDeviceControls(ByRef value As Boolean) As Object
		Frame2.Enabled = value
		btnSelectDevice.Enabled = value
		txtDeviceName.Enabled = value
	End Function

	''' <summary>
	''' For example, 2 input ports and 0 output ports give deviceType 1. The mode is then fixed to
	''' input and the radios are disabled. A device with both kinds gives 3 and keeps the radios
	''' active, defaulting to input.
	''' </summary>
	Public Sub SetProperties()
		deviceType = 0

		If AdvDIO1.DiPortCount > 0 Then
			deviceType = 1
		End If

		If AdvDIO1.DoPortCount > 0 Then
			deviceType = 2 + deviceType
		End If

		txtDeviceName.Text = AdvDIO1.DeviceName
		If deviceType < 3 Then
			rbDI.Checked = (deviceType = 1)
			rbDO.Checked = Not rbDI.Checked
			EnableCommandControls(False)
			If rbDI.Checked Then
				Timer1.Enabled = True
				EnableButtonFrame(False)
			Else
				EnableButtonFrame(True)
			End If
		Else
			rbDI.Checked = True
			rbDO.Checked = False
			EnableCommandControls(True)
			Timer1.Enabled = True
		End If
	End Sub

	''' <summary>
	''' True sets the output layout, where both button rows can be clicked. False sets the input
	''' layout, where the rows only show state. The port 1 row and label are enabled only when that
	''' direction has at least two ports.
	''' </summary>
	Function EnableButtonFrame(ByRef value As Boolean) As Object
		Frame4.Enabled = value
		Frame5.Enabled = value
		If value Then
			Frame1.Text = "DO"
			If AdvDIO1.DoPortCount < 2 Then
				Label9.Enabled = False
				Frame5.Enabled = False
				lblPort1.Enabled = False
			Else
				Label9.Enabled = True
				Frame5.Enabled = True
				lblPort1.Enabled = True
			End If
		Else
			Frame1.Text = "DI"
            If AdvDIO1.DiPortCount < 2 Then
                Label9.Enabled = False
                lblPort1.Enabled = False
            Else
                Label9.Enabled = True
                lblPort1.Enabled = True
            End If
		End If

	End Function

	Sub ModeSwitch()
		On Error GoTo ErrorHandler
		Dim value As Integer
		Dim data(0) As Byte

		If rbDI.Checked Then
			Timer1.Enabled = True
			EnableButtonFrame(False)
		Else
			Timer1.Enabled = False
			EnableButtonFrame(True)
		End If
		' Entering output mode only recomputes the hex labels from the buttons' current states;
		' the hardware is written later by the row ValueChanged handlers.
		If Not rbDI.Checked Then
			value = 0
			If AdvButton0_0.Value Then value = value + &H1S
			If AdvButton0_1.Value Then value = value + 2
			If AdvButton0_2.Value Then value = value + 4
			If AdvButton0_3.Value Then value = value + 8
			If AdvButton0_4.Value Then value = value + &H10S
			If AdvButton0_5.Value Then value = value + 32
			If AdvButton0_6.Value Then value = value + 64
			If AdvButton0_7.Value Then value = value + &H80S
			lblPort0.Text = Hex(value)
			If AdvDIO1.DoPortCount > 1 Then
				value = 0
				If AdvButton1_0.Value Then value = value + &H1S
				If AdvButton1_1.Value Then value = value + 2
				If AdvButton1_2.Value Then value = value + 4
				If AdvButton1_3.Value Then value = value + 8
				If AdvButton1_4.Value Then value = value + &H10S
				If AdvButton1_5.Value Then value = value + 32
				If AdvButton1_6.Value Then value = value + 64
				If AdvButton1_7.Value Then value = value + &H80S
				lblPort1.Text = Hex(value)
			Else
				lblPort1.Text = ""
			End If
		End If
		Exit Sub

ErrorHandler:
		MsgBox(Err.Description)
	End Sub

#End Region
	Private Sub AdvButton0_ValueChanged(ByVal sender As Object, ByVal e As AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent) Handles AdvButton0_6.ValueChanged, AdvButton0_5.ValueChanged, AdvButton0_4.ValueChanged, AdvButton0_3.ValueChanged, AdvButton0_2.ValueChanged, AdvButton0_0.ValueChanged, AdvButton0_7.ValueChanged, AdvButton0_1.ValueChanged
		Dim active As Boolean
		On Error GoTo ErrorHandler

		Dim data(0) As Byte
		' In input mode GetDIState sets these buttons and raises this event, so the check keeps
		' polled values from being written back as outputs.
		If Not rbDI.Checked Then
			data(0) = 0
			' Each bit weight is added at most once, so the byte never exceeds 255; all eight
			' buttons on gives &HFF.
			If AdvButton0_0.Value Then data(0) = data(0) + &H1S
			If AdvButton0_1.Value Then data(0) = data(0) + 2
			If AdvButton0_2.Value Then data(0) = data(0) + 4
			If AdvButton0_3.Value Then data(0) = data(0) + 8
			If AdvButton0_4.Value Then data(0) = data(0) + &H10S
			If AdvButton0_5.Value Then data(0) = data(0) + 32
			If AdvButton0_6.Value Then data(0) = data(0) + 64
			If AdvButton0_7.Value Then data(0) = data(0) + &H80S
			lblPort0.Text = Hex(data(0))
			' Writes one byte to output port 0; the returned flag is kept in a local variable and
			' not checked.
			active = AdvDIO1.WriteDoPorts(data, 0, 1)
		End If
		Exit Sub
ErrorHandler:
		MsgBox(Err.Description)
	End Sub

	Private Sub AdvButton1_ValueChanged(ByVal sender As Object, ByVal e As AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent) Handles AdvButton1_6.ValueChanged, AdvButton1_5.ValueChanged, AdvButton1_4.ValueChanged, AdvButton1_3.ValueChanged, AdvButton1_2.ValueChanged, AdvButton1_1.ValueChanged, AdvButton1_0.ValueChanged, AdvButton1_7.ValueChanged
		Dim active As Boolean
		On Error GoTo ErrorHandler

		Dim data(0) As Byte
		If Not rbDI.Checked Then
			data(0) = 0
			If AdvButton1_0.Value Then data(0) = data(0) + &H1S
			If AdvButton1_1.Value Then data(0) = data(0) + 2
			If AdvButton1_2.Value Then data(0) = data(0) + 4
			If AdvButton1_3.Value Then data(0) = data(0) + 8
			If AdvButton1_4.Value Then data(0) = data(0) + &H10S
			If AdvButton1_5.Value Then data(0) = data(0) + 32
			If AdvButton1_6.Value Then data(0) = data(0) + 64
			If AdvButton1_7.Value Then data(0) = data(0) + &H80S
			lblPort1.Text = Hex(data(0))
			' Same packing as the port 0 handler, but writes output port 1; for example, buttons
			' 1_1 and 1_7 on give &H82.
			active = AdvDIO1.WriteDoPorts(data, 1, 1)
		End If
		Exit Sub
ErrorHandler:
		MsgBox(Err.Description)
	End Sub
End Class
End Namespace
