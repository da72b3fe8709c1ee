''' <summary>
''' Configures an analog-input control from this form, acquires one bulk block of samples into
''' memory, and shows the first values in a shared display form. On load, the combo boxes are filled
''' and the control's current settings are copied into the fields. The display form is then handed
''' the control and the Start and Stop buttons. Start writes the fields back onto the control,
''' acquires and converts raw values to voltages, and lists them. Stop and Exit end acquisition and
''' hide or dispose the display form. Combo item order must match the control's numeric property
''' values, because selected indices are assigned to those properties directly.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1())
    End Sub
    'Form activation code that configures the form at start up 
    Public frmDisp As frmDisplay = New frmDisplay()

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The items must be added before setproperties runs, or its SelectedIndex assignments
        ' would have nothing to select.
        cmbTriggerMode.Items.Add("None")
        cmbTriggerMode.Items.Add("Post")
        cmbTriggerMode.Items.Add("Delay")
        cmbTriggerEdge.Items.Add("Raising Edge")
        cmbTriggerEdge.Items.Add("Falling Edge")
        cmbTriggerSource.Items.Add("Digital")
        cmbTriggerSource.Items.Add("AI or A0")
        cmbTriggerSource.Items.Add("AI1")
        cmbTriggerSource.Items.Add("AI2")
        cmbTriggerSource.Items.Add("AI3")
        cmbPacerSource.Items.Add("Internal")
        cmbPacerSource.Items.Add("External or External clock 0")
        cmbPacerSource.Items.Add("External clock 1")

        Call setproperties()
        Call frmDisp.AICtrlInit(axAICtrl, cmdStart, cmdStop)
    End Sub

    'Retrieves the properities from the configuration and sets up related UI objects to allow user selection
    'of the desired values
    Private Sub setproperties()
        txtDeviceNumber.Text = axAICtrl.DeviceNumber.ToString()
        labDeviceName.Text = axAICtrl.DeviceName.ToString()
        labResolution.Text = axAICtrl.Resolution.ToString()
        'interfaces for advanced general properties:  Trigger Mode etc. 
        cmbTriggerMode.SelectedIndex = axAICtrl.TraceTriggerMode
        cmbTriggerEdge.SelectedIndex = axAICtrl.TraceTriggerEdge
        cmbTriggerSource.SelectedIndex = axAICtrl.TraceTriggerSource
        cmbPacerSource.SelectedIndex = axAICtrl.DataPacerSource
        txtTriggerDelayTime.Text = axAICtrl.TraceTriggerDelayTime.ToString()
        txtTriggerVoltage.Text = axAICtrl.TraceTriggerValue.ToString()
        'properities for general properities: Start Channel, Channel Number etc
        txtSampleRate.Text = axAICtrl.DataSampleRate.ToString()
        txtStartChan.Text = axAICtrl.ChannelScanStart.ToString()
        txtChanNumber.Text = axAICtrl.ChannelScanCount.ToString()
    End Sub

    'Begins acquisition of data and displays to user
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' Both are left untyped so the control can fill them by reference; they are indexed as
        ' arrays afterwards.
        Dim data As Object
        Dim voltage As Object

        Dim i As Integer = 0
        Dim dataCount As Integer = 0

        Try
            ' CInt throws on non-numeric text, and the Catch below then reports the message.
            dataCount = CInt(txtCount.Text)
            axAICtrl.TraceTriggerMode = cmbTriggerMode.SelectedIndex
            axAICtrl.TraceTriggerEdge = cmbTriggerEdge.SelectedIndex
            axAICtrl.TraceTriggerSource = cmbTriggerSource.SelectedIndex
            axAICtrl.DataPacerSource = cmbPacerSource.SelectedIndex
            ' Text is assigned straight to the control's properties through implicit conversion,
            ' so invalid text also ends up in the Catch.
            axAICtrl.TraceTriggerDelayTime = txtTriggerDelayTime.Text
            axAICtrl.TraceTriggerValue = txtTriggerVoltage.Text

            axAICtrl.ChannelScanStart = txtStartChan.Text
            axAICtrl.ChannelScanCount = txtChanNumber.Text
            axAICtrl.DataSampleRate = txtSampleRate.Text

            axAICtrl.DataReturnType = PrineBex.DataReturnType.DigitalValue

            ' The requested count goes in and the count actually returned replaces it; conversion,
            ' the count box and the listing all use the returned value.
            dataCount = axAICtrl.AcquireBulkDataToMemory(dataCount, data, 0, False, True)
            axAICtrl.StopAcquireBulkData(0)
            ' Shows the rate the control reports after acquiring, not the typed value.
            txtSampleRate.Text = axAICtrl.DataSampleRate.ToString()

            axAICtrl.ConvertDigitalValueToAnalog(data, voltage, dataCount)

            frmDisp.Show()

            frmDisp.lstRawData.Items.Clear()
            frmDisp.lstVoltage.Items.Clear()

            txtCount.Text = dataCount.ToString()
            ' Lists one sample per scanned channel, capped by the samples returned: 4 channels and
            ' 1000 samples list indices 0 to 3, while 4 channels and 2 samples list only 0 and 1.
            For i = 0 To Math.Min(axAICtrl.ChannelScanCount, dataCount) - 1
                frmDisp.lstRawData.Items.Add(Hex(data(i)))
                frmDisp.lstVoltage.Items.Add(Format(voltage(i), "0.000000"))
            Next i
            cmdStart.Enabled = False
            cmdStop.Enabled = True
        Catch ex As Exception
            ' Stop is called on any failure, including failures raised before acquisition began.
            axAICtrl.StopAcquireBulkData(0)
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    'Launches the set ranges dialog for user to specify the gain range
    Private Sub cmdSetRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetRange.Click
        ' A device number of -1 means no device has been chosen yet.
        If (axAICtrl.DeviceNumber = -1) Then
            MessageBox.Show("Select Device First!")
            Return
        End If
        Dim dlgGainRange As New dlgGainRange()
        dlgGainRange.frmGainRange_Init(axAICtrl)
        dlgGainRange.Show()
    End Sub

    'Cancels the current acquisition process
    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        axAICtrl.StopAcquireBulkData(0)
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        ' The display form is hidden, not disposed, so the next Start can show it again; only Exit
        ' disposes it.
        frmDisp.Hide()
    End Sub

    'Quits the application
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmDisp.Dispose()
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub cmdSelectDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectDevice.Click
        Try
            ' After a new device is chosen, only the number, name and resolution fields are
            ' refreshed; the trigger and scan fields keep their earlier values.
            axAICtrl.SelectDevice()
            txtDeviceNumber.Text = axAICtrl.DeviceNumber.ToString()
            labDeviceName.Text = axAICtrl.DeviceName
            labResolution.Text = axAICtrl.Resolution.ToString()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
