' Windows form that reads a thermocouple input through the AdvThermo1 component and shows the
' temperature on four slider gauges in Celsius, Fahrenheit, Kelvin and Rankine. Once a device is
' chosen, GetProperties copies the component's settings into the controls, and the combo, text-box
' and button handlers write user changes back to the component. The Scan button starts or stops
' Timer1, whose ticks read the temperature once per scale. Scanning needs a device number of zero
' or more, and the settings frame is disabled while the timer runs.
Option Strict Off
Option Explicit On
Namespace ThermoSlider
Friend Class Form1

    Private Sub cmbDasChannel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbDasChannel.SelectedIndexChanged
        On Error GoTo ErrHand
        Dim lowboundary, highboundary As Double
        Dim Sig As Integer
        ' The component's current channel must change first, because every read below returns
        ' values for ChannelNow. Setting cmbSignal.SelectedIndex also raises its own handler,
        ' which writes the same value back.
        AdvThermo1.ChannelNow = cmbDasChannel.SelectedIndex
        labDataValueRange.Text = AdvThermo1.DataValueRange
        cmbSignal.SelectedIndex = AdvThermo1.ChannelSignalConnection
        AdvThermo1.GetValueRange(AdvThermo1.ChannelNow, lowboundary, highboundary, Sig)
        ' "0.####" keeps at most four decimals and drops trailing zeros, so 10 shows as "10" and
        ' 1.25 as "1.25".
        txtHigh.Text = Format(highboundary, "0.####")
        txtLow.Text = Format(lowboundary, "0.####")
        Me.txtExpChannel.Text = CInt(AdvThermo1.ChannelOfExpansionBoard)
        Exit Sub
ErrHand:
        MsgBox(Err.Description)
        Exit Sub
    End Sub

    Private Sub cmbThermocoupleType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbThermocoupleType.SelectedIndexChanged
        AdvThermo1.ThermocoupleType = cmbThermocoupleType.SelectedIndex
    End Sub

	Private Sub txtExpChannel_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExpChannel.Leave
		On Error GoTo ErrHand
		' An empty box means expansion channel 0.
		If txtExpChannel.Text = vbNullString Then
			AdvThermo1.ChannelOfExpansionBoard = 0
		Else
			AdvThermo1.ChannelOfExpansionBoard = CInt(txtExpChannel.Text)
		End If
		' Reading the property back makes the box show the value the component actually holds
		' after the assignment.
		txtExpChannel.Text = CInt(AdvThermo1.ChannelOfExpansionBoard)
		Exit Sub
ErrHand: 
		' Errors here show the component's own last message rather than the Visual Basic error
		' text.
		MsgBox(AdvThermo1.LastErrorMessage)
		Exit Sub
	End Sub

    Private Sub cmbSignal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSignal.SelectedIndexChanged
        On Error GoTo ErrHand
        AdvThermo1.ChannelSignalConnection = cmbSignal.SelectedIndex
        Exit Sub
ErrHand:
        MsgBox(AdvThermo1.LastErrorMessage)
        Exit Sub
    End Sub

    Private Sub cmdExit_Click()
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub btnScan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnScan.Click
        If AdvThermo1.DeviceNumber < 0 Then
            MsgBox("Please select an Thermo device.")
            Exit Sub
        End If
        ' The same button both starts and stops scanning. Frame3 stays disabled while the timer
        ' runs, so the controls inside it can't be changed during a scan.
        If Timer1.Enabled Then
            Timer1.Enabled = False
            Frame3.Enabled = True
            btnScan.Text = "Scan"
        Else
            Timer1.Enabled = True
            Frame3.Enabled = False
            btnScan.Text = "Stop"
        End If
    End Sub

    Private Sub btnSelectDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelectDevice.Click
        On Error GoTo ErrHand
        Dim ret
        ret = AdvThermo1.SelectDevice
        ' If SelectDevice fails, the device-number box shows the component's error code and the
        ' name label shows its message instead of device details.
        If ret Then
            Call GetProperties()
        Else
            txtDeviceNumber.Text = CStr(AdvThermo1.LastErrorCode)
            labDeviceName.Text = AdvThermo1.LastErrorMessage
        End If
        Exit Sub 'Do not remove this!!
ErrHand:
        MsgBox(Err.Description)
        Exit Sub
    End Sub

    Private Sub btnSetRange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSetRange.Click
        On Error GoTo ErrHand
        Dim lowboundary, highboundary As Double
        Dim Sig As Integer
        If AdvThermo1.DeviceNumber < 0 Then
            MsgBox("Please select an Thermo device.")
            Exit Sub
        End If
        ' CDbl raises an error on text that isn't numeric, which jumps to ErrHand. The range is
        ' then read back so both boxes show what the component stored.
        AdvThermo1.SetValueRange(AdvThermo1.ChannelNow, CDbl(txtLow.Text), CDbl(txtHigh.Text))
        AdvThermo1.GetValueRange(AdvThermo1.ChannelNow, lowboundary, highboundary, Sig)
        txtHigh.Text = Format(highboundary, "0.####")
        txtLow.Text = Format(lowboundary, "0.####")
        Me.labDataValueRange.Text = AdvThermo1.DataValueRange
        Exit Sub
ErrHand:
        MsgBox(Err.Description)
        Exit Sub
    End Sub

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        cmbSignal.Items.Add("Single-Ended")
        cmbSignal.Items.Add("Differential")
        cmbThermocoupleType.Items.Add("J")
        cmbThermocoupleType.Items.Add("K")
        cmbThermocoupleType.Items.Add("S")
        cmbThermocoupleType.Items.Add("T")
        cmbThermocoupleType.Items.Add("B")
        cmbThermocoupleType.Items.Add("R")
        cmbThermocoupleType.Items.Add("E")
        ' All four scales span the same physical interval, from 0 to 100 Celsius. For example, 100
        ' C is 212 F, about 373 K and about 671 R, and 0 C is 32 F, about 273 K and about 491 R.
        AdvSlider1.Maximum = 100 'Set slider 1 maximum to 100
        AdvSlider1.Minimum = 0 'Set slider 1 minimum to 0 
        AdvSlider1.Caption = "Celsius"
        AdvSlider1.Pointers.Item(0).ControlMode = ADVADJUSTERLib.AdvPointerControlMode.advIndicator
        AdvSlider2.Maximum = 212 'Set slider 2 maximum to 212
        AdvSlider2.Minimum = 32 'Set slider 2 minimum to 32 
        AdvSlider2.Caption = "Fahrenheit"
        AdvSlider2.Pointers.Item(0).ControlMode = ADVADJUSTERLib.AdvPointerControlMode.advIndicator
        AdvSlider3.Maximum = 373 'Set slider 3 maximum to 373
        AdvSlider3.Minimum = 273 'Set slider 3 minimum to 273 
        AdvSlider3.Caption = "Kelvin"
        AdvSlider3.Pointers.Item(0).ControlMode = ADVADJUSTERLib.AdvPointerControlMode.advIndicator
        AdvSlider4.Maximum = 671 'Set slider 4 maximum to 671
        AdvSlider4.Minimum = 491 'Set slider 4 minimum to 491
        AdvSlider4.Caption = "Rankine"
        AdvSlider4.Pointers.Item(0).ControlMode = ADVADJUSTERLib.AdvPointerControlMode.advIndicator
        ' A negative device number means no device has been chosen yet, so the controls are filled
        ' only when one is already set.
        If AdvThermo1.DeviceNumber > -1 Then
            Call GetProperties()
        End If
    End Sub

    Private Sub GetProperties()
        On Error GoTo ErrHand
        Dim I As Object
        Dim lowboundary, highboundary As Double
        Dim Sig As Integer
        txtDeviceNumber.Text = Str(AdvThermo1.DeviceNumber)
        labDeviceName.Text = AdvThermo1.DeviceName
        cmbDasChannel.Items.Clear()
        ' This adds one entry per channel, from "Chan0" to "Chan" plus ChannelMaxNumber minus 1.
        ' The next line's SelectedIndex assignment raises cmbDasChannel_SelectedIndexChanged,
        ' which refreshes the channel-specific fields again.
        For I = 0 To AdvThermo1.ChannelMaxNumber - 1
            cmbDasChannel.Items.Add("Chan" & I)
        Next
        cmbDasChannel.SelectedIndex = AdvThermo1.ChannelNow
        cmbSignal.SelectedIndex = AdvThermo1.ChannelSignalConnection
        cmbThermocoupleType.SelectedIndex = AdvThermo1.ThermocoupleType
        Me.txtExpChannel.Text = CInt(AdvThermo1.ChannelOfExpansionBoard)
        labDataValueRange.Text = AdvThermo1.DataValueRange
        AdvThermo1.GetValueRange(AdvThermo1.ChannelNow, lowboundary, highboundary, Sig)
        txtHigh.Text = Format(highboundary, "0.####")
        txtLow.Text = Format(lowboundary, "0.####")
        Exit Sub
ErrHand: 
		MsgBox(Err.Description)
		Exit Sub
	End Sub

	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		On Error GoTo ErrHand
        ' The component returns Temperature in whichever scale was set last, so each scale has to
        ' be set immediately before its read.
        AdvThermo1.TemperatureScale = ValnoTix.TemperatureScale.Celsius
        AdvSlider1.Value = AdvThermo1.Temperature
        AdvThermo1.TemperatureScale = ValnoTix.TemperatureScale.Fahrenheit
        AdvSlider2.Value = AdvThermo1.Temperature
        AdvThermo1.TemperatureScale = ValnoTix.TemperatureScale.Kelvin
        AdvSlider3.Value = AdvThermo1.Temperature
        AdvThermo1.TemperatureScale = ValnoTix.TemperatureScale.Rankine
        AdvSlider4.Value = AdvThermo1.Temperature

        Exit Sub
ErrHand: 
		' Any read failure stops scanning and restores the same state the Stop button leaves, with
		' the timer off, the frame enabled and the caption "Scan".
		Timer1.Enabled = False
		Frame3.Enabled = True
		btnScan.Text = "Scan"
	End Sub
	
	Function ASCII_Num(ByRef iCode As Short) As Boolean
		' The following will return True if
		If (iCode <= 57 And iCode >= 48) Then
			' a numeric key was pressed.
			ASCII_Num = True
		Else
			' No numeric key was pressed.
			ASCII_Num = False
		End If
	End Function

    Private Sub txtExpChannel_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtExpChannel.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' ASCII_Num returns a Boolean that is compared with 0 here, which works because Option
        ' Strict is off. Only codes 48 to 57, the digits 0 to 9, get through. Every other key is
        ' marked Handled, so the text box ignores it.
        If ASCII_Num(KeyAscii) = 0 Then
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
End Namespace
