' Lets a user pick a digital input device through the AxAdvDIO1 control, view and change each
' channel's interrupt settings, and watch interrupt data as it arrives. GetProperties probes
' channels 0 to 255, fills both combo boxes with the channels that answer, and records in
' IntChannel which combo index each channel got. The settings handlers and the interrupt handler
' use that table to turn a combo selection back into a channel number. Start zeroes the
' per-channel counters in IntCount and sets EventEnabled, while Stop and Exit clear it.
' OnDiInterrupt counts every interrupt but lists data only for the channel chosen in cmbShowChan.
Option Strict Off
Option Explicit On

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private DiChannelCount As Long
    Private bResult As Boolean
    Private PortStart As Long
    Private PortCount As Long
    ''' <summary>
    ''' TriggerMode, PortStart and PortCount are shared: the combo handlers fill them from the
    ''' control for display, and btnSetDiInterrupt overwrites them from the form before writing
    ''' back.
    ''' </summary>
    Private TriggerMode As Long
    Private channel As Long
    ''' <summary>
    ''' Indexed by channel number plus one (slots 1 to 256, slot 0 unused); each slot holds the
    ''' channel's position in both combo boxes, or -1 when the channel did not answer the probe.
    ''' </summary>
    Private IntChannel(256) As Long
    Private count As Long
    Private IntEnabled As Boolean
    ''' <summary>
    ''' Interrupt count per channel, indexed the same way as IntChannel.
    ''' </summary>
    Private IntCount(256) As Long

    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub GetProperties()
        On Error GoTo ErrHandler
        Dim intChan As Long
        Dim Status As Boolean
        Dim trig As Integer, portStartIn As Integer, count As Integer, intEn As Integer
        Dim tempCount As Long

        ' Every slot is marked unused first so a channel left over from a previously selected
        ' device cannot map to a combo index.
        For intChan = 1 To 256
            IntChannel(intChan) = -1
        Next intChan

        txtDevNum.Text = AxAdvDIO1.DeviceNumber
        txtDevName.Text = AxAdvDIO1.DeviceName

        tempCount = 0

        ' Combo positions are handed out in channel order: if only channels 0 and 2 answer,
        ' IntChannel(1)=0 and IntChannel(3)=1, so combo index 1 means channel 2.
        For intChan = 1 To 256
            Status = False
            Status = AxAdvDIO1.GetDiInterruptSetting(intChan - 1, trig, portStartIn, count, intEn)
            If Status = True Then
                cmbShowChan.Items.Add("Channel" & Format(intChan - 1, "00"))
                cmbChanSetting.Items.Add("Channel" & Format(intChan - 1, "00"))
                IntChannel(intChan) = tempCount
                tempCount = tempCount + 1
            End If
        Next intChan
        cmbShowChan.SelectedIndex = 0
        cmbChanSetting.SelectedIndex = 0
        Exit Sub
ErrHandler:
        ' Control error code 9 ends the probe, clears both selections and shows the error; any
        ' other error counts as a failed probe and Resume Next carries on with the following
        ' statement.
        If AxAdvDIO1.LastErrorCode = 9 Then
            cmbShowChan.SelectedIndex = -1
            cmbChanSetting.SelectedIndex = -1
            txtErrCde.Text = AxAdvDIO1.LastErrorCode
            txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
            Exit Sub
        Else
            Status = False
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' EventEnabled is cleared before closing so interrupt handling is turned off along with the
    ''' form.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        btnStart.Enabled = True
        btnStop.Enabled = False
        AxAdvDIO1.EventEnabled = False
        Me.Close()
    End Sub

    Private Sub btnSelDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelDev.Click

        On Error GoTo ErrHandler

        bResult = AxAdvDIO1.SelectDevice()

        If bResult = True Then
            ' The capture display is reset only when events are off, so a running capture keeps
            ' its list and count.
            If AxAdvDIO1.EventEnabled() = False Then
                btnStart.Enabled = True
                btnStop.Enabled = False
                lstData.Items.Clear()
                txtIntCount.Text = ""
            End If
            ' Both combos are cleared here because GetProperties only adds items and would
            ' otherwise append a second copy.
            cmbShowChan.Items.Clear()
            cmbChanSetting.Items.Clear()
            GetProperties()
        End If
        Exit Sub

ErrHandler:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        Exit Sub

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        btnStart.Enabled = True
        btnStop.Enabled = False
        AxAdvDIO1.EventEnabled = False
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        On Error GoTo ErrHandler
        Dim indx As Short

        ' Counts restart from zero on each Start; slot 0 is never used.
        For indx = 1 To 256 Step 1
            IntCount(indx) = 0
        Next indx

        lstData.Items.Clear()
        btnStop.Enabled = True
        btnStart.Enabled = False

        AxAdvDIO1.EventEnabled = True

        Exit Sub
ErrHandler:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        btnStart.Enabled = True
        btnStop.Enabled = False
        Exit Sub
    End Sub

    Private Sub cmbChanSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChanSetting.SelectedIndexChanged
        On Error GoTo ErrHandler

        Dim Status As Boolean
        Dim channel As Long, Enabled As Long

        ' Reverse lookup: find the slot whose stored combo index matches the selection, then
        ' subtract one to get the zero-based channel number, e.g. index 1 found in slot 3 gives
        ' channel 2.
        For channel = 1 To 256
            If IntChannel(channel) = cmbChanSetting.SelectedIndex Then
                channel = channel - 1
                Exit For
            End If
        Next channel

        Status = AxAdvDIO1.GetDiInterruptSetting(channel, Enabled, TriggerMode, PortStart, PortCount)

        ' A value other than 1, 2 or 3 leaves the option buttons as they were.
        If TriggerMode = 1 Then
            TriggerOpt1.Checked = True
        ElseIf TriggerMode = 2 Then
            TriggerOpt2.Checked = True
        ElseIf TriggerMode = 3 Then
            TriggerOpt3.Checked = True
        End If

        If Enabled <> 0 Then
            ChkEnabled.Checked = True
        Else
            ChkEnabled.Checked = False
        End If

        txtPortStart.Text = PortStart
        txtPortCount.Text = PortCount

        Exit Sub
ErrHandler:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        Exit Sub
    End Sub

    ''' <summary>
    ''' Same work as SelectedIndexChanged, so clicking reloads the settings even when the selection
    ''' does not change.
    ''' </summary>
    Private Sub cmbChanSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChanSetting.Click
        On Error GoTo ErrHandler

        Dim Status As Boolean
        Dim channel As Long, Enabled As Long

        For channel = 1 To 256
            If IntChannel(channel) = cmbChanSetting.SelectedIndex Then
                channel = channel - 1
                Exit For
            End If
        Next channel

        Status = AxAdvDIO1.GetDiInterruptSetting(channel, Enabled, TriggerMode, PortStart, PortCount)

        If TriggerMode = 1 Then
            TriggerOpt1.Checked = True
        ElseIf TriggerMode = 2 Then
            TriggerOpt2.Checked = True
        ElseIf TriggerMode = 3 Then
            TriggerOpt3.Checked = True
        End If

        If Enabled <> 0 Then
            ChkEnabled.Checked = True
        Else
            ChkEnabled.Checked = False
        End If

        txtPortStart.Text = PortStart
        txtPortCount.Text = PortCount

        Exit Sub
ErrHandler:
        txtErrCde.Text = AxAdvDIO1.LastErrorCode
        txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        Exit Sub
    End Sub

    Private Sub btnSetDiInterrupt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDiInterrupt.Click
        On Error GoTo ErrHandler
        If TriggerOpt1.Checked = True Then
            TriggerMode = 1
        ElseIf TriggerOpt2.Checked = True Then
            TriggerMode = 2
        ElseIf TriggerOpt3.Checked = True Then
            TriggerMode = 3
        End If

        If ChkEnabled.Checked = True Then
            IntEnabled = True
        Else
            IntEnabled = False
        End If

        ' With Option Strict Off the text converts implicitly to Long; non-numeric text raises
        ' error 13, which the handler reports from Err instead of from the control.
        PortStart = txtPortStart.Text
        PortCount = txtPortCount.Text

        ' This search writes the class-level channel field rather than a local, using the same
        ' slot-minus-one rule as the combo handlers.
        For channel = 1 To 256
            If IntChannel(channel) = cmbChanSetting.SelectedIndex Then
                channel = channel - 1
                Exit For
            End If
        Next channel

        ' Assign Di interrupt channel and scan range
        If IntEnabled = True Then
            ' A failed scan-range assignment jumps to ErrHandler, which also clears the trigger
            ' and enable controls; a failed SetDiInterrupt only reports the error and still goes
            ' on to EnableDiInterrupt.
            bResult = AxAdvDIO1.AssignDiInterruptDiScanRange(channel, PortStart, PortCount)
            If bResult = False Then
                GoTo ErrHandler
            End If
            'To set DI interrupt trigger mode
            bResult = AxAdvDIO1.SetDiInterrupt(channel, TriggerMode)
            If bResult = False Then
                txtErrCde.Text = AxAdvDIO1.LastErrorCode
                txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
            End If
        End If

        'Enable or Disable DI interrupt
        AxAdvDIO1.EnableDiInterrupt(channel, IntEnabled)

        Exit Sub
ErrHandler:
        If Err.Number = 13 Then
            txtErrCde.Text = Err.Number
            txtErrMsg.Text = Err.Description
        Else
            txtErrCde.Text = AxAdvDIO1.LastErrorCode
            txtErrMsg.Text = AxAdvDIO1.LastErrorMessage
        End If
        TriggerOpt1.Checked = False
        TriggerOpt2.Checked = False
        TriggerOpt3.Checked = False
        ChkEnabled.Checked = False
        Exit Sub
    End Sub


    ''' <summary>
    ''' Probes whatever device the control already holds before the user picks one.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetProperties()
    End Sub

    Private Sub AxAdvDIO1_OnDiInterrupt(ByVal sender As Object, ByVal e As AxAdvDIOLib._IAdvDIOEvents_OnDiInterruptEvent) Handles AxAdvDIO1.OnDiInterrupt
        Dim tmpStr As String
        Dim indx As Short
        Dim itmX As ListViewItem
        Dim tempInt As Long

        'Calculate the interrupt for each channel

        IntCount(e.channel + 1) = IntCount(e.channel + 1) + 1

        ' Every interrupt is counted above, but the list and count box update only when the
        ' interrupting channel is the one selected in cmbShowChan; a channel whose slot holds -1
        ' never matches a valid selection.
        If IntChannel(e.channel + 1) = cmbShowChan.SelectedIndex Then
            If e.scanCount <> 0 Then
                ' The list is cleared first so it shows only the latest interrupt's scan.
                lstData.Items.Clear()
                ' One row per scanned port: scanStart 2 with scanCount 3 gives rows Port2, Port3
                ' and Port4 holding e.data(0) to e.data(2) in hex followed by " H".
                For indx = 0 To e.scanCount - 1 Step 1
                    tempInt = e.scanStart + indx
                    tmpStr = Hex(e.data(indx)) & "H"

                    If Len(tmpStr) < 3 Then
                        tmpStr = "0" & tmpStr
                    End If

                    itmX = lstData.Items.Add("Port" & Convert.ToString(tempInt))
                    itmX.SubItems.Add(Hex(e.data(indx)) & " H")
                Next indx
            End If

            'Save interrupt to Int Count Text Box for displaying
            txtIntCount.Text = IntCount(e.channel + 1)
        Else
            Exit Sub
        End If
    End Sub

End Class
