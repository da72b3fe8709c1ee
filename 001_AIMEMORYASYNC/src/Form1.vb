' Runs a single-window front end for buffered analog-input acquisition through the axAICtrl
' control. The form moves the control's settings into combo boxes and text boxes, then writes them
' back before starting. Each half-buffer, terminate, overrun or time-out event from the control
' updates the shared frmDisp window. The fields num and overrun are counters that the start and
' stop buttons reset and the event handlers increase, so the display reflects the current run.
Imports PrineBex

Public Class Form1
    ''' <summary>
    ''' Passed as the data argument to AcquireBulkDataToMemory; the event handlers read their
    ''' samples from the event arguments instead.
    ''' </summary>
    Private dataDigitalGlobal As Object
    Public frmDisp As New frmDisplay
    ''' <summary>
    ''' Counts half-buffer events since the last start or stop; each first-half and second-half
    ''' event adds one.
    ''' </summary>
    Private num As Long
    ''' <summary>
    ''' Counts overrun events. Only cmdStop resets it, so the count carries over when Start is
    ''' pressed again without a Stop in between.
    ''' </summary>
    Private overrun As Long


    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub cmdSelectDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectDevice.Click
        Try
            axAICtrl.SelectDevice()
            txtDeviceNumber.Text = axAICtrl.DeviceNumber.ToString
            labDeviceName.Text = axAICtrl.DeviceName
            labResolution.Text = axAICtrl.Resolution.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub cmdSetRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetRange.Click
        ' A DeviceNumber of -1 is treated as no device selected, so the gain dialog only opens for
        ' a real device.
        If axAICtrl.DeviceNumber = -1 Then
            MessageBox.Show("Select Device First!")
            Return
        End If
        Dim dlg As New dlgGainRange
        dlg.frmGainRange_Init(axAICtrl)
        dlg.Show()

    End Sub
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim dataCount As Integer
        Dim count As Integer = 0
        num = 0
        Try
            ' Any text that cannot be converted throws here or on the later CType lines, and
            ' control passes to the Catch block before acquisition starts.
            dataCount = CType(txtCount.Text, Integer)
            ' Each combo index is cast straight to its PrineBex enum, so the item order added in
            ' Form1_Load must match the enum order.
            axAICtrl.TraceTriggerMode = CType(cmbTriggerMode.SelectedIndex, PrineBex.TraceTriggerMode)
            axAICtrl.TraceTriggerEdge = CType(cmbTriggerEdge.SelectedIndex, PrineBex.TraceTriggerEdge)
            axAICtrl.TraceTriggerSource = CType(cmbTriggerSource.SelectedIndex, PrineBex.TraceTriggerSource)
            axAICtrl.DataPacerSource = CType(cmbPacerSource.SelectedIndex, PrineBex.PacerSource)
            ' The return-type list has no "Nothing" (0), so its index is the return type less one.
            axAICtrl.DataReturnType = CType(cmbDataReturnType.SelectedIndex + 1, PrineBex.DataReturnType)

            axAICtrl.TraceTriggerDelayTime = CType(txtTriggerDelayTime.Text, Double)
            axAICtrl.TraceTriggerAboutModeAfterTime = CType(txtTriggerAfterTime.Text, Double)
            axAICtrl.TraceTriggerValue = CType(txtTriggerVoltage.Text, Double)
            axAICtrl.ChannelScanStart = CType(txtStartChan.Text, Integer)
            axAICtrl.ChannelScanCount = CType(txtChanNumber.Text, Integer)
            axAICtrl.DataSampleRate = CType(txtSampleRate.Text, Double)

            ' Every property above is written before this call so that the acquisition starts with
            ' them; the returned count replaces the requested one and is shown in txtCount below.
            dataCount = axAICtrl.AcquireBulkDataToMemory(dataCount, dataDigitalGlobal, -1, chkCylic.Checked, False)
            ' The rate is read back after the start so the box shows the value the control now
            ' holds.
            txtSampleRate.Text = axAICtrl.DataSampleRate.ToString
            frmDisp.Show()
            frmDisp.Status.Text = "0"
            frmDisp.labCount.Text = "0"
            frmDisp.labOverrun.Text = "0"
            txtCount.Text = dataCount.ToString
            cmdStart.Enabled = False
            cmdStop.Enabled = True
        Catch ex As Exception
            ' Stops any acquisition the call may have begun, so a failed start does not leave the
            ' control running while Start stays enabled.
            axAICtrl.StopAcquireBulkData(0)
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        axAICtrl.StopAcquireBulkData(0)
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        num = 0
        overrun = 0
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmDisp.Dispose()
        Application.Exit()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These lists are indexed by position in cmdStart and setproperties, so inserting or
        ' reordering items changes which enum value each choice sends.
        cmbTriggerMode.Items.Add("None")
        cmbTriggerMode.Items.Add("Post")
        cmbTriggerMode.Items.Add("Delay")
        cmbTriggerMode.Items.Add("About")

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

        cmbDataReturnType.Items.Add("Digital")
        cmbDataReturnType.Items.Add("Analog")
        cmbDataReturnType.Items.Add("Digital and Analog")

        ' Must run after the items are added, because it sets SelectedIndex on these combos.
        setproperties()
        ' Hands the control and both buttons to the display form so it can work with the same
        ' acquisition and button state.
        frmDisp.AICtrlInit(axAICtrl, cmdStart, cmdStop)

    End Sub
    Private Sub setproperties()
        txtDeviceNumber.Text = axAICtrl.DeviceNumber.ToString
        labDeviceName.Text = axAICtrl.DeviceName.ToString
        labResolution.Text = axAICtrl.Resolution.ToString

        ' This is the reverse mapping: the control's enum values are used directly as combo
        ' indexes, under the same ordering rule (the return type less one).
        cmbTriggerMode.SelectedIndex = axAICtrl.TraceTriggerMode
        cmbTriggerEdge.SelectedIndex = axAICtrl.TraceTriggerEdge
        cmbTriggerSource.SelectedIndex = axAICtrl.TraceTriggerSource
        cmbPacerSource.SelectedIndex = axAICtrl.DataPacerSource
        cmbDataReturnType.SelectedIndex = axAICtrl.DataReturnType - 1

        txtTriggerDelayTime.Text = axAICtrl.TraceTriggerDelayTime.ToString
        txtTriggerAfterTime.Text = axAICtrl.TraceTriggerAboutModeAfterTime.ToString
        txtTriggerVoltage.Text = axAICtrl.TraceTriggerValue.ToString
        txtSampleRate.Text = axAICtrl.DataSampleRate.ToString

        txtStartChan.Text = axAICtrl.ChannelScanStart.ToString
        txtChanNumber.Text = axAICtrl.ChannelScanCount.ToString

        ' Replaces the return-type selection made above, so the form always opens on "Digital and
        ' Analog"; index 2 is sent as return type 3 by cmdStart.
        cmbDataReturnType.SelectedIndex = 2

    End Sub
    Private Sub axAICtrl_OnFirstHalfBulkDataReady(ByVal sender As Object, ByVal e As AxPrineBex._ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEvent) Handles axAICtrl.OnFirstHalfBulkDataReady

        Dim dataCount As Long = e.dataCount
        Dim dataDigital As Object = e.digitalArray
        Dim dataAnalog As Object = e.analogArray
        ' Each half-buffer event advances the shared count, so first-half and second-half events
        ' together give the number of buffers delivered.
        num = num + 1
        frmDisp.Status.Text = "LowHalf"
        frmDisp.labCount.Text = num.ToString
        ' The lists are cleared on every event, so they show only the latest half-buffer.
        frmDisp.lstRawData.Items.Clear()
        frmDisp.lstVoltage.Items.Clear()
        Dim i As Integer
        Try
            ' A zero or negative count leaves both lists empty.
            If dataCount > 0 Then
                If IsArray(dataDigital) Then

                    ' Only the first ChannelScanCount samples are shown, one per scanned channel;
                    ' with a count of 4, indexes 0 to 3 are listed. Hex turns a raw value of 255
                    ' into "FF".
                    For i = 0 To axAICtrl.ChannelScanCount - 1
                        'Assume the return data is hex format for digital data.
                        frmDisp.lstRawData.Items.Add(Hex(dataDigital(i)))


                    Next i
                End If
                ' Format with "0.000000" shows six decimals, so 1.5 is listed as "1.500000".
                If IsArray(dataAnalog) Then
                    For i = 0 To axAICtrl.ChannelScanCount - 1
                        'Assume the return data is analog data.
                        frmDisp.lstVoltage.Items.Add(Format(dataAnalog(i), "0.000000"))
                    Next i
                End If
            End If
        Catch ex As Exception
            ' A failure while listing samples, such as an array shorter than ChannelScanCount,
            ' re-enables Start and reports the control's LastErrorMessage rather than the
            ' exception text.
            cmdStart.Enabled = True
            cmdStop.Enabled = False
            MessageBox.Show(axAICtrl.LastErrorMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same steps as the first-half handler; only the status text differs.
    ''' </summary>
    Private Sub axAICtrl_OnSecondHalfBulkDataReady(ByVal sender As Object, ByVal e As AxPrineBex._ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEvent) Handles axAICtrl.OnSecondHalfBulkDataReady

        Dim dataDigital As Object = e.digitalArray
        Dim dataAnalog As Object = e.analogArray
        Dim dataCount As Long = e.dataCount
        num = num + 1
        frmDisp.Status.Text = "HighHalf"
        frmDisp.labCount.Text = num.ToString
        frmDisp.lstRawData.Items.Clear()
        frmDisp.lstVoltage.Items.Clear()
        Dim i As Integer
        Try
            If dataCount > 0 Then
                If IsArray(dataDigital) Then

                    For i = 0 To axAICtrl.ChannelScanCount - 1
                        'Assume the return data is hex format for digital data.
                        frmDisp.lstRawData.Items.Add(Hex(dataDigital(i)))

                    Next i
                End If
                If IsArray(dataAnalog) Then
                    For i = 0 To axAICtrl.ChannelScanCount - 1
                        'Assume the return data is analog data.
                        frmDisp.lstVoltage.Items.Add(Format(dataAnalog(i), "0.000000"))
                    Next i
                End If
            End If
        Catch ex As Exception
            cmdStart.Enabled = True
            cmdStop.Enabled = False
            MessageBox.Show(axAICtrl.LastErrorMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the half-buffer handlers, this one leaves num unchanged and lists the raw values
    ''' without Hex or Format.
    ''' </summary>
    Private Sub axAICtrl_OnTerminate(ByVal sender As Object, ByVal e As AxPrineBex._ISelnoviaAIEvents_OnTerminateEvent) Handles axAICtrl.OnTerminate

        Dim dataDigital As Object = e.digitalArray
        Dim dataAnalog As Object = e.analogArray
        Dim dataCount As Long = e.dataCount
        frmDisp.Status.Text = "Terminate"
        frmDisp.labCount.Text = num.ToString
        frmDisp.lstRawData.Items.Clear()
        frmDisp.lstVoltage.Items.Clear()
        Try
            Dim i As Integer
            If dataCount > 0 Then
                If IsArray(dataDigital) Then

                    For i = 0 To axAICtrl.ChannelScanCount - 1
                        frmDisp.lstRawData.Items.Add((dataDigital(i)))

                    Next i
                End If
                If IsArray(dataAnalog) Then
                    For i = 0 To axAICtrl.ChannelScanCount - 1
                        'Assume the return data is analog data.
                        frmDisp.lstVoltage.Items.Add((dataAnalog(i)))

                    Next i
                End If
            End If
        Catch ex As Exception
            cmdStart.Enabled = True
            cmdStop.Enabled = False
            MessageBox.Show(axAICtrl.LastErrorMessage)

        Finally
            ' Runs after the Catch block too, so the status ends as "Terminate" whether or not
            ' listing the samples failed.
            frmDisp.Status.Text = "Terminate"
        End Try

    End Sub

    Private Sub axAICtrl_OnOverrun(ByVal sender As Object, ByVal e As System.EventArgs) Handles axAICtrl.OnOverrun
        ' Overruns only change the status and the counter; acquisition state and the buttons stay
        ' as they are.
        frmDisp.Status.Text = "Overrun"
        overrun = overrun + 1
        frmDisp.labOverrun.Text = overrun.ToString

    End Sub

    Private Sub axAICtrl_OnTimeOut(ByVal sender As Object, ByVal e As System.EventArgs) Handles axAICtrl.OnTimeOut
        ' A time-out only changes the status text; the Start and Stop buttons stay as they are.
        frmDisp.Status.Text = "Time Out"

    End Sub

End Class
