' Drives up to two analog output channels of a device from two sliders, with a panel for picking
' the device and setting a channel's value range, output type and voltage reference. Form1_Load
' and the device-select button run SetProperties when DeviceNumber is above -1. SetProperties
' fills the channel list, probes which settings the device accepts and sets the slider limits;
' when no device is set, the setting controls are disabled instead. chanCount, capped at 2,
' decides whether the second slider writes any output. All writes go through AdvAO1.ChannelNow, so
' each slider handler switches it for one write and then restores it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System

Namespace AOSlider
	Partial Friend Class Form1
		Inherits System.Windows.Forms.Form
		
		''' <summary>
		''' Number of usable output channels, read from ChannelMaxNumber in SetProperties and capped
		''' at 2. It stays 0 until SetProperties runs, so slider 2 writes nothing before then.
		''' </summary>
		Dim chanCount As Integer
		Dim isRunning As Boolean
		
		<System.STAThread()> _
		Public Shared Sub Main()
			System.Windows.Forms.Application.Run(New Form1())
		End Sub
		
		Public Sub New()
			MyBase.New()
			InitializeComponent()
		End Sub
		
		Private Sub AdvSlider1_PointerValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As AxADVADJUSTERLib._IAdvSliderEvents_PointerValueChangedEvent) Handles AdvSlider1.PointerValueChanged
			Dim AdValue1 As Double
			Dim chan As Integer
			
			' The LED mirrors the pointer, and the value is always written to channel 0, whichever
			' channel the combo box shows.
			AdvLED1.Value = AdvSlider1.Value
			AdValue1 = AdvSlider1.Value
			' ChannelNow is shared with the other slider and the channel list, so it is set before
			' every write and given back afterwards, for the type and reference buttons.
			chan = AdvAO1.ChannelNow
			AdvAO1.ChannelNow = 0 ' set current AnalogOut channel
			AdvAO1.DataAnalog = AdValue1
			AdvAO1.ChannelNow = chan
		End Sub
		
		Private Sub AdvSlider2_PointerValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As AxADVADJUSTERLib._IAdvSliderEvents_PointerValueChangedEvent) Handles AdvSlider2.PointerValueChanged
			Dim AdValue2 As Double
			Dim chan As Integer
			
			AdvLED2.Value = AdvSlider2.Value
			AdValue2 = AdvSlider2.Value
			' Writes only when SetProperties found two channels. With a one-channel device
			' chanCount is 1, so a move just updates the LED.
			If chanCount = 2 Then
				chan = AdvAO1.ChannelNow
				AdvAO1.ChannelNow = 1 ' set current AnalogOut channel
				AdvAO1.DataAnalog = AdValue2
				AdvAO1.ChannelNow = chan
			End If
		End Sub
		
		Private Sub btnSelectDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelectDevice.Click
			
			AdvAO1.SelectDevice()
			' A DeviceNumber of -1 means no device is selected, so the setting controls are
			' disabled and SetProperties is skipped.
			If AdvAO1.DeviceNumber > - 1 Then
				EnableSetting(True)
				SetProperties()
			Else
				EnableSetting(False)
			End If
		End Sub
		
		Private Sub cmbCurrentChannel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCurrentChannel.SelectedIndexChanged
			Dim chan As Integer
			Dim Low As Double
			Dim High As Double
			Dim DataPhysic As Integer
			Dim DataReference As Integer
			
			' Switching channel reloads that channel's range into the text boxes and makes it
			' ChannelNow, so later type and reference changes apply to it. The radio states are
			' then read back from the device.
			chan = CInt(cmbCurrentChannel.Text)
			AdvAO1.GetValueRange(chan, Low, High)
			txtLowRange.Text = CStr(Low)
			txtHighRange.Text = CStr(High)
			AdvAO1.ChannelNow = chan
			DataPhysic = AdvAO1.DataPhysics
			If DataPhysic = 0 Then
				rbVoltageType.Checked = True
				rbCurrentType.Checked = False
			Else
				rbCurrentType.Checked = True
				rbVoltageType.Checked = False
			End If
			DataReference = AdvAO1.DataReferenceSource
			If DataReference = 0 Then
				rbInternal.Checked = True
				rbExternal.Checked = False
			Else
				rbInternal.Checked = False
				rbExternal.Checked = True
			End If
		End Sub
		
		Private Sub rbCurrentType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbCurrentType.CheckedChanged
			Dim chan As Integer
			Dim Low As Double
			Dim High As Double

			' CheckedChanged fires for both the radio turned on and the one turned off, so only
			' the newly checked one writes. After the type changes, the range boxes are refreshed
			' from the device for the selected channel.
			If eventSender.Checked Then
				AdvAO1.DataPhysics = 1 ' set current output type
				chan = CInt(cmbCurrentChannel.Text)
				AdvAO1.GetValueRange(chan, Low, High)
				txtLowRange.Text = CStr(Low)
				txtHighRange.Text = CStr(High)
			End If
		End Sub
		
		Private Sub rbExternal_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbExternal.CheckedChanged
			' Only the checked radio writes. Together with rbInternal, which writes 0, this keeps
			' DataReferenceSource at 0 or 1.
			If eventSender.Checked Then
				AdvAO1.DataReferenceSource = 1 ' set external voltage reference
			End If
		End Sub
		
		Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
			
			isRunning = False
			' If the control already has a device at startup, the panel is filled now. Otherwise
			' btnUpdate and the settings stay disabled until a device is selected.
			If AdvAO1.DeviceNumber > - 1 Then
				btnUpdate.Enabled = True
				EnableSetting(True)
				SetProperties()
			Else
				btnUpdate.Enabled = False
				EnableSetting(False)
			End If
			
			AdvSlider1.Caption = "Ch 0"
			AdvSlider2.Caption = "Ch 1"
		End Sub
		
		Private Sub rbInternal_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbInternal.CheckedChanged
			If eventSender.Checked Then
				AdvAO1.DataReferenceSource = 0 ' set internal voltage reference
			End If
		End Sub
		
		Private Sub rbVoltageType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbVoltageType.CheckedChanged
			Dim chan As Integer
			Dim Low As Double
			Dim High As Double
			
			If eventSender.Checked Then
				AdvAO1.DataPhysics = 0 ' set voltage output type
				chan = CInt(cmbCurrentChannel.Text)
				AdvAO1.GetValueRange(chan, Low, High)
				txtLowRange.Text = CStr(Low)
				txtHighRange.Text = CStr(High)
			End If
		End Sub
		
		Public Function SetProperties()
			' A call the device rejects skips only that line, so the rest of the setup still runs.
			On Error Resume Next
			
			Dim chan As Integer
			Dim retcode As Boolean
			Dim LowRange As Double
			Dim HighRange As Double
			Dim DataPhysic As Integer
			Dim DataReference As Integer
			
			txtDeviceName.Text = AdvAO1.DeviceName
			retcode = AdvAO1.GetValueRange(0, LowRange, HighRange)
			txtLowRange.Text = CStr(LowRange)
			txtHighRange.Text = CStr(HighRange)
			chanCount = AdvAO1.ChannelMaxNumber
			' Only two sliders exist, so a 4-channel device gives chanCount 2 and lists just
			' channels 0 and 1.
			If chanCount > 2 Then chanCount = 2
			
			' set channels
			cmbCurrentChannel.Items.Clear()
			For chan = 0 To chanCount - 1
				cmbCurrentChannel.Items.Add((CStr(chan)))
			Next 
			cmbCurrentChannel.Text = CStr(0)
			
			' initialize data physics and reference
			DataPhysic = AdvAO1.DataPhysics
			If DataPhysic = 0 Then
				rbVoltageType.Checked = True
				rbCurrentType.Checked = False
			Else
				rbCurrentType.Checked = True
				rbVoltageType.Checked = False
			End If
			DataReference = AdvAO1.DataReferenceSource
			If DataReference = 0 Then
				rbInternal.Checked = True
				rbExternal.Checked = False
			Else
				rbInternal.Checked = False
				rbExternal.Checked = True
			End If
			
			' check if board supports setting Voltage/Current mode 
			DataPhysic = AdvAO1.DataPhysics
			' This probe writes type 1 and reads it back. If the device still reports 0, the
			' change did not take, so the type controls are disabled and voltage is shown.
			' Otherwise the saved type is restored; for example, a saved 0 with a read-back of 1
			' enables the controls and returns DataPhysics to 0.
			AdvAO1.DataPhysics = 1
			If AdvAO1.DataPhysics = 0 Then
				EnableDataPhysic(False)
				rbVoltageType.Checked = True
				rbCurrentType.Checked = False
			Else
				EnableDataPhysic(True)
				AdvAO1.DataPhysics = DataPhysic
			End If
			
			' check if board supports setting internal/external voltage reference
			DataReference = AdvAO1.DataReferenceSource
			' The same probe for the reference writes external (1) and reads it back. A 0 means
			' the setting did not take, so internal is shown and its controls are disabled;
			' otherwise the saved source is put back.
			AdvAO1.DataReferenceSource = 1
			If AdvAO1.DataReferenceSource = 0 Then
				EnableDataReference(False)
				rbInternal.Checked = True
				rbExternal.Checked = False
			Else
				EnableDataReference(True)
				AdvAO1.DataReferenceSource = DataReference
			End If
			
			' LowRange and HighRange still hold channel 0's range here, because the probes above
			' do not touch them.
			AdvSlider1.Minimum = LowRange
			AdvSlider1.Maximum = HighRange
			
			If chanCount = 2 Then
				retcode = AdvAO1.GetValueRange(1, LowRange, HighRange)
				AdvSlider2.Minimum = LowRange
				AdvSlider2.Maximum = HighRange
				AdvSlider2.Enabled = True
			Else
				' With one channel, slider 2 is disabled and keeps its earlier limits.
				AdvSlider2.Enabled = False
			End If
			
		End Function
		
		Public Function EnableDeviceControls(ByRef Value As Boolean)
			' enable/ disable all controls concerned with the device
			Frame3.Enabled = Value
			btnSelectDevice.Enabled = Value
		End Function
		
		Public Function EnableDataPhysic(ByRef Value As Boolean)
			' enable/ disable all controls concerned with data physics
			Frame4.Enabled = Value
			rbVoltageType.Enabled = Value
			rbCurrentType.Enabled = Value
		End Function
		
		Public Function EnableDataReference(ByRef Value As Boolean)
			' enable/ disable all controls concerned with data reference
			Frame5.Enabled = Value
			rbInternal.Enabled = Value
			rbExternal.Enabled = Value
		End Function
		
		''' <summary>
		''' This cascades into EnableDataPhysic and EnableDataReference, so passing True re-enables
		''' both groups. SetProperties runs afterwards and disables them again if a probe fails.
		''' </summary>
		Public Function EnableSetting(ByRef Value As Boolean)
			' enable/ disable all controls concerned with channel setting
			Frame2.Enabled = Value
			Label6.Enabled = Value
			cmbCurrentChannel.Enabled = Value
			Label7.Enabled = Value
			txtLowRange.Enabled = Value
			Label8.Enabled = Value
			txtHighRange.Enabled = Value
			EnableDataPhysic(Value)
			EnableDataReference(Value)
			btnUpdate.Enabled = Value
		End Function
		
		Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
			On Error GoTo L0
			Dim retcode As Short
			Dim chan As Integer
			Dim Low As Double
			Dim High As Double
			
			
			' The typed range is checked, sent to the device for the chosen channel, and then
			' copied to that channel's slider. Channel 0 maps to slider 1 and any other channel to
			' slider 2.
			chan = CInt(cmbCurrentChannel.Text)
			' IsNumeric keeps CDbl from raising on non-numeric text. On bad input the message box
			' is shown and nothing is sent.
			If Not IsNumeric(txtLowRange.Text) Then
				MsgBox("LowRange error")
				Exit Sub
			End If
			Low = CDbl(txtLowRange.Text)
			
			If Not IsNumeric(txtHighRange.Text) Then
				MsgBox("HighRange error")
				Exit Sub
			End If
			High = CDbl(txtHighRange.Text)
			
			retcode = AdvAO1.SetValueRange(chan, Low, High)
			If retcode <> 0 Then
				MsgBox("Set parameters ok")
			End If
			
			If chan = 0 Then
				AdvSlider1.Minimum = Low
				AdvSlider1.Maximum = High
			Else
				AdvSlider2.Minimum = Low
				AdvSlider2.Maximum = High
			End If
			Exit Sub
			
' Any runtime error above jumps here and shows the output control's last error message.
L0: 
			MsgBox(AdvAO1.LastErrorMessage)
		End Sub
	End Class
End Namespace
