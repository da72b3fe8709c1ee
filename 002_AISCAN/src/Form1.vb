Namespace AI_SCAN
	Public Class Form1

		''' <summary>
		''' ActiveX controls need a single-threaded apartment.
		''' </summary>
		<STAThread()> _
		Public Shared Sub Main()
			System.Windows.Forms.Application.Run(New Form1())
		End Sub 'Main 


		Public Sub New() 
			MyBase.new()
			'
			'Required for Windows Form Designer support
			'
			InitializeComponent()
		End Sub 'New

		'////////////////////////////////////////////////////////////////////////////
		'exit button
		'////////////////////////////////////////////////////////////////////////////
		Private Sub exitBut_Click(sender As System.Object, e As System.EventArgs) Handles exitBut.Click
			' Disposing the main form ends Application.Run and so the program.
			Me.Dispose()
		End Sub

		'////////////////////////////////////////////////////////////////////////////
		'Set the analog input range
		'////////////////////////////////////////////////////////////////////////////
		Private Sub btnInputRange_Click(sender As System.Object, e As System.EventArgs) Handles btnInputRange.Click
			If axAICtrl.DeviceNumber = - 1 Then
				MessageBox.Show("Select device first!")
				Exit Sub
			End If

			Dim frmGainRange As AI_SCAN.frmGainRange = New AI_SCAN.frmGainRange()
			' The dialog gets the control and both error boxes so it can report into this form.
			frmGainRange.frmGainRange_Init(axAICtrl, txtErrorCode, txtErrorMessage)
			frmGainRange.ShowDialog()
			frmGainRange.Dispose()
		End Sub

		'////////////////////////////////////////////////////////////////////////////
		'press this button will popup a dialog for user to select a device.
		'////////////////////////////////////////////////////////////////////////////
		Private Sub btnSelectDevice_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectDevice.Click
			Try
				axAICtrl.SelectDevice()
				' Refreshes the fields only if SelectDevice did not throw.
				SetProperties()
			Catch ex As Exception
				MessageBox.Show(ex.Message)
			End Try
		End Sub

		'////////////////////////////////////////////////////////////////////////////
		'Read the values of the scanned channels and list them as binary
		'and voltage values.
		'///////////////////////////////////////////////
		Private Sub btnGetValue_Click(sender As System.Object, e As System.EventArgs) Handles btnGetValue.Click
			' DeviceNumber -1 means no device is selected yet.
			If axAICtrl.DeviceNumber = - 1 Then
				MessageBox.Show("Select device first!")
				Exit Sub
			End If

			lstViewScanValue.Items.Clear()
			Try
				' Non-numeric text throws here and lands in the handler below, which shows the
				' conversion message.
				axAICtrl.ChannelScanStart = Convert.ToInt32(txtScanStart.Text)
				axAICtrl.ChannelScanCount = Convert.ToInt32(txtScanNumber.Text)
				' True returns voltages and False raw values, both indexed by scan position i.
				Dim Voltage As Object = axAICtrl.AcquireScanChannelData(True)
				Dim Binary As Object = axAICtrl.AcquireScanChannelData(False)

				Dim intChannelIndex As Integer, i As Integer, intChannel As Long
				Dim listViewItem As ListViewItem
				lstViewScanValue.Items.Clear()

				'Save the current channel
				intChannelIndex = axAICtrl.ChannelNow

				' Starts one below ChannelScanStart so the first increment lands on it.
				intChannel = axAICtrl.ChannelScanStart - 1
				For i = 0 To axAICtrl.ChannelScanCount - 1
					intChannel = intChannel + 1
					axAICtrl.ChannelNow = CInt(intChannel)

					listViewItem = lstViewScanValue.Items.Add("Channel" + Convert.ToString(intChannel))

					' With ChannelSignalConnection 1, each even channel also skips the next
					' number, so a start of 0 lists Channel0, Channel2, Channel4 while the data
					' index i still steps by one.
					If axAICtrl.ChannelSignalConnection = 1 And intChannel Mod 2 = 0 Then
						intChannel = intChannel + 1
					End If
					' Raw value 2047 shows as "7FF H".
					listViewItem.SubItems.Add(Hex(Binary(i)) + " H")
					listViewItem.SubItems.Add(Convert.ToString(Voltage(i)) + "V")
				Next i
				' Puts back the channel saved before the loop.
				axAICtrl.ChannelNow = intChannelIndex
			Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
				MessageBox.Show(ex.Message)
			Catch ex As Exception
				txtErrorCode.Text = Convert.ToString(axAICtrl.LastErrorCode)
				txtErrorMessage.Text = axAICtrl.LastErrorMessage
			End Try
		End Sub


		'////////////////////////////////////////////////////////////////////////////
		'Display current device properties
		'LastErrorCode   -- Get the last error occured through this instance
		'LastErrorMessage -- Get the error message corresponding to the last error code
		'DeviceNumber    -- Set or get the device number of device to be used
		'DeviceName      -- Get the name of hardware to be used
		'Resolution      -- Get resolution of board to be used (in bits)
		'ChannelScanStart    -- Get or set the first channel to be acquired in scan operation
		'ChannelScanCount    -- Get or set the number of channels to be acquired in scan operation
		'////////////////////////////////////////////////////////////////////////////
		Private Sub SetProperties()
			txtDeviceNum.Text = Str(axAICtrl.DeviceNumber)
			labDeviceName.Text = axAICtrl.DeviceName
			labResolution.Text = CStr(axAICtrl.Resolution)
			txtScanStart.Text = CStr(axAICtrl.ChannelScanStart)
			txtScanNumber.Text = CStr(axAICtrl.ChannelScanCount)

			txtErrorCode.Text = Convert.ToString(axAICtrl.LastErrorCode)
			txtErrorMessage.Text = axAICtrl.LastErrorMessage
		End Sub

		Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
			SetProperties()
		End Sub


	End Class 'Form1

End Namespace 
