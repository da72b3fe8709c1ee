''' <summary>
''' A Windows Forms panel for an analog-input control, AdvAI1: the user picks a device, a channel,
''' its signal connection, expansion-board channel and value range, then polls readings on a timer.
''' Load fills the connection list and calls SetProperties, which copies device properties into the
''' boxes and rebuilds the channel list. Selecting the first channel there fires
''' cmbChannelNow_SelectedIndexChanged, which applies the channel and reads back its settings. Scan
''' toggles Timer1 and disables GroupBox1 while polling. Most handlers use On Error GoTo to show
''' Err.Description and copy the control's LastErrorCode and LastErrorMessage into the error boxes.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbSignalConnection.Items.Add("Single-Ended")
        cmbSignalConnection.Items.Add("Differential")

        ' The error boxes hold these initial texts until a handler copies the control's last error
        ' into them.
        txtErrorCode.Text = "-1"
        txtErrorMessage.Text = "No Error"

        ' Runs after the connection items are added, because SetProperties sets
        ' cmbSignalConnection.SelectedIndex, which needs those items to exist.
        SetProperties()
    End Sub

    Private Sub btnSelectDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDevice.Click
        On Error GoTo ErrHandler

        AdvAI1.SelectDevice()
        ' Refreshes the form for the newly chosen device; errors here only show a message and
        ' leave the error boxes unchanged.
        SetProperties()
        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
    End Sub

    Private Sub btnSetRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRange.Click
        Dim lHowMany As Long
        Dim dblHighVal As Double
        Dim dblLowVal As Double

        On Error GoTo ErrHandler

        ' Non-numeric boundary text makes CType raise an error, which jumps to ErrHandler.
        AdvAI1.SetValueRange(AdvAI1.ChannelNow, CType(txtLowBoundary.Text, Double), CType(txtHighBoundary.Text, Double))
        AdvAI1.GetValueRange(AdvAI1.ChannelNow, dblLowVal, dblHighVal, lHowMany)
        ' Shows the bounds the control reports after the set, with at most four decimals, e.g. 2.5
        ' shows as "2.5".
        txtHighBoundary.Text = Format(dblHighVal, "0.####")
        txtLowBoundary.Text = Format(dblLowVal, "0.####")
        txtDataValueRange.Text = AdvAI1.DataValueRange
        Exit Sub

ErrHandler:
        txtErrorCode.Text = CType(AdvAI1.LastErrorCode, String)
        txtErrorMessage.Text = AdvAI1.LastErrorMessage
        MsgBox(Err.Description)
    End Sub


    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click
        If Timer1.Enabled = True Then
            Timer1.Enabled = False
            GroupBox1.Enabled = True
            btnScan.Text = "Scan"
        Else
            Timer1.Enabled = True
            GroupBox1.Enabled = False
            btnScan.Text = "Stop"
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub SetProperties()
        On Error GoTo ErrHandler
        Dim i As Long

        txtDeviceNumber.Text = Str(AdvAI1.DeviceNumber)
        txtDeviceName.Text = AdvAI1.DeviceName
        txtExpChan.Text = CType(AdvAI1.ChannelOfExpansionBoard, String)
        txtResolution.Text = CType(AdvAI1.Resolution, String)
        txtDataValueRange.Text = AdvAI1.DataValueRange
        cmbSignalConnection.SelectedIndex = AdvAI1.ChannelSignalConnection
        cmbChannelNow.Items.Clear()
        ' Builds names from zero-based indexes, e.g. 16 channels give Chan00 to Chan15; zero
        ' channels leave the list empty and nothing selected.
        For i = 0 To AdvAI1.ChannelMaxNumber - 1
            cmbChannelNow.Items.Add("Chan" & Format(i, "00"))
        Next
        If (cmbChannelNow.Items.Count > 0) Then
            ' After Clear the index is -1, so this change fires cmbChannelNow_SelectedIndexChanged
            ' and applies channel 0 to the control.
            cmbChannelNow.SelectedIndex = 0
        End If
        Exit Sub

ErrHandler:
        txtErrorCode.Text = CType(AdvAI1.LastErrorCode, String)
        txtErrorMessage.Text = AdvAI1.LastErrorMessage
    End Sub

    Private Sub cmbChannelNow_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChannelNow.SelectedIndexChanged
        Dim lHowMany As Long
        Dim dblHighVal As Double
        Dim dblLowVal As Double

        On Error GoTo ErrHandler

        ' The list index equals the channel number because SetProperties builds the list from 0
        ' upward.
        AdvAI1.ChannelNow = cmbChannelNow.SelectedIndex
        txtDataValueRange.Text = AdvAI1.DataValueRange
        ' A changed index fires cmbSignalConnection_SelectedIndexChanged, which writes the value
        ' back to the control.
        cmbSignalConnection.SelectedIndex = AdvAI1.ChannelSignalConnection
        AdvAI1.GetValueRange(AdvAI1.ChannelNow, dblLowVal, dblHighVal, lHowMany)
        txtHighBoundary.Text = Format(dblHighVal, "0.####")
        txtLowBoundary.Text = Format(dblLowVal, "0.####")

        txtExpChan.Text = CType(AdvAI1.ChannelOfExpansionBoard, String)
        Exit Sub

ErrHandler:
        txtErrorCode.Text = CType(AdvAI1.LastErrorCode, String)
        txtErrorMessage.Text = AdvAI1.LastErrorMessage
        MsgBox(Err.Description)
    End Sub


    Private Sub cmbSignalConnection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSignalConnection.SelectedIndexChanged
        On Error GoTo ErrHandler

        ' Index 0 is Single-Ended and 1 is Differential, following the order the items were added
        ' in Form1_Load.
        AdvAI1.ChannelSignalConnection = cmbSignalConnection.SelectedIndex
        Exit Sub

ErrHandler:
        txtErrorCode.Text = CType(AdvAI1.LastErrorCode, String)
        txtErrorMessage.Text = AdvAI1.LastErrorMessage
        MsgBox(Err.Description)
    End Sub

    Private Sub Timer1_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        On Error GoTo ErrHandler

        txtDataAnalog.Text = Format(AdvAI1.DataAnalog, "0.######0")
        Exit Sub

ErrHandler:
        ' Stops polling and restores the controls as the Stop button does, so a failing read does
        ' not repeat on every tick.
        Timer1.Enabled = False
        GroupBox1.Enabled = True
        btnScan.Text = "Scan"
        MsgBox(Err.Description)
    End Sub

    Private Sub txtExpChan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpChan.TextChanged
        On Error GoTo ErrHandler

        ' Runs on every edit; empty or non-numeric text fails here, and writing the control's
        ' value back re-fires this handler only if the text differs.
        AdvAI1.ChannelOfExpansionBoard = CType(txtExpChan.Text, Long)
        txtExpChan.Text = CType(AdvAI1.ChannelOfExpansionBoard, String)
        txtErrorCode.Text = CType(AdvAI1.LastErrorCode, String)
        txtErrorMessage.Text = AdvAI1.LastErrorMessage
        Exit Sub

ErrHandler:
        txtErrorCode.Text = CType(AdvAI1.LastErrorCode, String)
        txtErrorMessage.Text = AdvAI1.LastErrorMessage
        MsgBox(Err.Description)
    End Sub
End Class
