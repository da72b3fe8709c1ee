' Runs a timed analog-input scan and charts each scanned channel's voltage against elapsed
' seconds. Selecting a device enables the settings and the start toggle. Turning the toggle on
' copies the start channel and count into AdvAI1, builds one plot per channel, records a start
' tick count and starts Timer1. Each tick appends one point per channel to that channel's plot.
' Errors stop scanning and turn the toggle off, and the Leave handlers reset bad text to defaults.
Option Strict Off
Option Explicit On
Namespace AIGraph
Friend Class FrmMain
	Inherits System.Windows.Forms.Form
	Private Declare Function GetTickCount Lib "kernel32" () As Integer

	''' <summary>
	''' Millisecond tick count taken when scanning starts; Timer1_Tick subtracts it to get each
	''' point's x value.
	''' </summary>
	Dim nAIInitialTickCount As Integer

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private Sub AdvButton1_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent) Handles AdvButton1.ValueChanged

		On Error GoTo ERR_AdvButton1_ValueChanged

		Dim k As Integer
		If AdvButton1.Value = True Then
			AdvAI1.ChannelScanStart = txtStartChan.Text
			AdvAI1.ChannelScanCount = txtChanCount.Text
			AdvGraph1.ClearData()

			AdvGraph1.Axes.Item(0).Minimum = 0

			AdvGraph1.Plots.RemoveAll()
			' Timer1_Tick indexes Plots by channel offset 0 to count-1, so there must be exactly
			' one plot per scanned channel. Too few plots would make Item fail inside the tick's
			' error handler.
			For k = 0 To AdvAI1.ChannelScanCount - 1
				AdvGraph1.Plots.Add()
			Next k
			AdvGraph1.Axes.Item(0).Minimum = 0
			'Start Scanning
			Timer1.Interval = CInt(txtInterval.Text)
			Timer1.Enabled = True
			' Taken before the first tick can fire, so the first point lands just after zero
			' seconds.
			nAIInitialTickCount = GetTickCount()

			' Locking the settings while scanning keeps ChannelScanCount equal to the number of
			' plots built above.
			EnableSettingControls(False)
			EnableDeviceControls(False)
		Else
			Timer1.Enabled = False
			EnableSettingControls(True)
			EnableDeviceControls(True)
		End If

		Exit Sub

		' Reached if any step above fails, for example non-numeric text or a driver error. It
		' shows the driver's last message and turns the toggle back off.
		ERR_AdvButton1_ValueChanged:
		MsgBox(AdvAI1.LastErrorMessage)
		AdvButton1.Value = False
	End Sub


	Private Sub btnRange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRange.Click
		If AdvAI1.DeviceNumber = -1 Then
			System.Windows.Forms.MessageBox.Show("Select device first!")
			Exit Sub
		End If
		Dim frmNew As New dlgGainRange

		' ShowDialog does not dispose the form, so it is disposed explicitly once the modal dialog
		' closes.
		frmNew.frmGainRange_Init(AdvAI1)
		frmNew.ShowDialog()
		frmNew.Dispose()
	End Sub

	Private Sub btnSelectDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelectDevice.Click
		AdvAI1.SelectDevice()
		txtDeviceName.Text = AdvAI1.DeviceName
		' A negative DeviceNumber means no device is selected, so the settings and command
		' controls stay disabled.
		If AdvAI1.DeviceNumber >= 0 Then
			EnableSettingControls(True)
			EnableCommandControls(True)
		Else
			EnableSettingControls(False)
			EnableCommandControls(False)
		End If
	End Sub


	'Initialization of controls default values is done here
	Private Sub FrmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'Load form and continue

		txtDeviceName.Enabled = False
		txtDeviceName.Text = AdvAI1.DeviceName
		If AdvAI1.DeviceNumber >= 0 Then
			EnableSettingControls(True)
			EnableCommandControls(True)
		Else
			EnableSettingControls(False)
			EnableCommandControls(False)
		End If
		AdvGraph1.Axes.Item(0).Caption = "Time/Sec"
		AdvGraph1.Axes.Item(1).Caption = "Voltage/V"
	End Sub
	'Timer1 Control Event  Handles Timer
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

		On Error GoTo ERR_Timer1_Timer

		'Timer1 Tick event
		Dim nChanCount As Short
		Dim data As Object
		Dim ChartXValues(0) As Double
		Dim ChartYValues(0) As Double
		Dim sTime As Double

		data = AdvAI1.AcquireScanChannelData(True)

		' Integer milliseconds are divided into Double seconds. For example, a start of 10000 and
		' a tick of 12500 give 2.5.
		sTime = (GetTickCount() - nAIInitialTickCount) / 1000
		ChartXValues(0) = sTime

		For nChanCount = 0 To AdvAI1.ChannelScanCount - 1
			' The one-element arrays make each ChartXvsY call add a single point for this channel.
			ChartYValues(0) = data(nChanCount)
			AdvGraph1.Plots.Item((nChanCount)).ChartXvsY(ChartXValues, ChartYValues)
		Next nChanCount

		Exit Sub

		ERR_Timer1_Timer:
		Timer1.Enabled = False
		MsgBox(AdvAI1.LastErrorMessage)
		AdvButton1.Value = False
	End Sub

	Private Sub txtChanCount_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChanCount.Leave
		'Error Checking For Edit Boxes

		On Error GoTo ERR_txtChanCount_LostFocus
		Dim result As Integer
		' CInt is used only as a check; a failure jumps to the handler, which resets the text to
		' "1".
		result = CInt(txtChanCount.Text)

		Exit Sub

		ERR_txtChanCount_LostFocus:
		MsgBox("please input a valid number")
		txtChanCount.Text = "1"

	End Sub
	Private Sub txtInterval_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterval.Leave
		'Error Checking For Edit Boxes

		On Error GoTo ERR_txtInterval1_LostFocus
		Dim result As Integer
		result = CInt(txtInterval.Text)
		' A value such as "70000" parses but exceeds the limit, so it is replaced by "100", the
		' same default used for unparsable text.
		If result > 65535 Then
			MsgBox("Time interval should not be greagter than 65535")
			txtInterval.Text = "100"
		End If

		Exit Sub

		ERR_txtInterval1_LostFocus:
		MsgBox("please input a valid number")
		txtInterval.Text = "100"

	End Sub
	Private Sub txtStartChan_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartChan.Leave
		'Error Checking For Edit Boxes

		On Error GoTo ERR_txtStartChan_LostFocus
		Dim result As Integer

		result = CInt(txtStartChan.Text)

		Exit Sub

		ERR_txtStartChan_LostFocus:
		MsgBox("please input a valid number")
		txtStartChan.Text = "0"
	End Sub
	''' <summary>
	''' The value is only read, so ByRef has no effect on the caller.
	''' </summary>
	Public Function EnableSettingControls(ByRef value As Boolean)
		Frame2.Enabled = value
		Label1.Enabled = value
		txtStartChan.Enabled = value
		Label2.Enabled = value
		txtChanCount.Enabled = value
		Label3.Enabled = value
		txtInterval.Enabled = value
		Label4.Enabled = value
		btnRange.Enabled = value
	End Function
	Public Function EnableCommandControls(ByRef value As Boolean)
		Frame3.Enabled = value
		Label5.Enabled = value
		Label6.Enabled = value
		AdvButton1.Enabled = value
	End Function
	Public Function EnableDeviceControls(ByRef value As Boolean)
		Frame1.Enabled = value
		btnSelectDevice.Enabled = value
		txtDeviceName.Enabled = value
	End Function
End Class
End Namespace
