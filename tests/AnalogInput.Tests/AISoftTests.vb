Imports AI_SOFT
Imports AxPrineBex

Public Class AISoftTests

    ''' <summary>
    ''' Start shows Form1 and selects a device; the board control on this form is named AdvAI1.
    ''' </summary>
    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Click(form, "btnSelectDevice")
        Return form
    End Function

    Private Shared Function Board(form As Form) As AxAdvAI
        Return Find(Of AxAdvAI)(form, "AdvAI1")
    End Function

    ''' <summary>
    ''' Choose changes the channel combo and then lets pending window messages run, so the form has
    ''' responded before the test reads its boxes.
    ''' </summary>
    Private Shared Sub Choose(form As Form, channel As Integer)
        Find(Of ComboBox)(form, "cmbChannelNow").SelectedIndex = channel
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SelectDeviceShowsTheBoardAndItsChannels()
        Using form As New Form1()
            form.Show()
            Application.DoEvents()
            ' Before selection the box shows Str(-1). After selection the device number is
            ' formatted with Str as well, so its leading space for non-negative numbers matches.
            Assert.Equal(Str(-1), Read(form, "txtDeviceNumber"))
            Click(form, "btnSelectDevice")
            Dim ai = Board(form)
            Assert.Equal(Str(ai.DeviceNumber), Read(form, "txtDeviceNumber"))
            Assert.Equal(ai.DeviceName, Read(form, "txtDeviceName"))
            Assert.Equal(CStr(ai.Resolution), Read(form, "txtResolution"))
            Dim channels = Find(Of ComboBox)(form, "cmbChannelNow")
            ' The channel combo must hold one entry for each channel the board reports in
            ' ChannelMaxNumber, with channel 0 selected.
            Assert.Equal(ai.ChannelMaxNumber, channels.Items.Count)
            Assert.Equal(0, channels.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub SetRangeAppliesToTheChosenChannelOnly()
        Using form = Start()
            Dim ai = Board(form)
            Choose(form, 3)
            Type(form, "txtLowBoundary", "0")
            Type(form, "txtHighBoundary", "10")
            ' The range is typed for channel 3 and applied with btnSetRange, and the board must
            ' then report 0..10 V for that channel.
            Click(form, "btnSetRange")
            Dim low, high As Double, gain As Integer
            ai.GetValueRange(3, low, high, gain)
            Assert.Equal({0.0, 10.0}, {low, high})
            Assert.Equal(ai.DataValueRange, Read(form, "txtDataValueRange"))
            Choose(form, 0)
            ai.GetValueRange(0, low, high, gain)
            ' Switching to channel 0 must load that channel's own bounds in the "0.####" format;
            ' for example, 10 shows "10" and −2.5 shows "-2.5". Its low bound not being 0 shows
            ' channel 3's change did not spread to it.
            Assert.Equal(Format(low, "0.####"), Read(form, "txtLowBoundary"))
            Assert.Equal(Format(high, "0.####"), Read(form, "txtHighBoundary"))
            Assert.NotEqual(0.0, low)
            Choose(form, 3)
            ' Coming back to channel 3 must show the bounds it was given, formatted the same way
            ' as "0" and "10".
            Assert.Equal("0", Read(form, "txtLowBoundary"))
            Assert.Equal("10", Read(form, "txtHighBoundary"))
            Assert.Equal(ai.DataValueRange, Read(form, "txtDataValueRange"))
        End Using
    End Sub

    <Fact>
    Public Sub SignalConnectionIsShownPerChannel()
        Using form = Start()
            Dim ai = Board(form)
            Dim connection = Find(Of ComboBox)(form, "cmbSignalConnection")
            Choose(form, 4)
            ' The connection is set while channel 4 is chosen. Channel 6 must then show index 0,
            ' and channel 4 must show 1 again, so the combo is reloaded for each channel.
            connection.SelectedIndex = 1
            Application.DoEvents()
            Assert.Equal(1, ai.ChannelSignalConnection)
            Choose(form, 6)
            Assert.Equal(0, connection.SelectedIndex)
            Choose(form, 4)
            Assert.Equal(1, connection.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub ExpansionChannelIsSetPerChannel()
        Using form = Start()
            Dim ai = Board(form)
            Choose(form, 1)
            ' Typing alone, with no button click, must set channel 1's expansion channel on the
            ' board and refresh the error code box.
            Type(form, "txtExpChan", "7")
            Assert.Equal(7, ai.ChannelOfExpansionBoard)
            Assert.Equal(CStr(ai.LastErrorCode), Read(form, "txtErrorCode"))
            Choose(form, 2)
            Assert.Equal(CStr(ai.ChannelOfExpansionBoard), Read(form, "txtExpChan"))
            ' Channel 2 must show its own expansion channel, not the 7 typed for channel 1.
            Assert.NotEqual("7", Read(form, "txtExpChan"))
            Choose(form, 1)
            Assert.Equal("7", Read(form, "txtExpChan"))
        End Using
    End Sub

    <Fact>
    Public Sub EmptyOrRefusedExpansionChannelGivesTheError()
        ' This answerer is given no handler; the test only reads the message boxes it records in
        ' Messages.
        Using form = Start(), answered As New Dialogs()
            Dim ai = Board(form)
            Choose(form, 1)
            Type(form, "txtExpChan", "3")
            Dim expected As String = Nothing
            ' The expected text is taken from the same failed conversion of "" to Long, so it
            ' matches the message in whatever culture the test runs under.
            Try
                Dim unused = CType("", Long)
            Catch ex As InvalidCastException
                expected = ex.Message
            End Try
            Type(form, "txtExpChan", "")
            Assert.Equal({expected}, answered.Messages)
            ' The empty entry must leave the board's expansion channel at the 3 typed before it.
            Assert.Equal(3, ai.ChannelOfExpansionBoard)

            ' 99 is expected to be refused by the board. The second message must be the board's
            ' error message, the value must stay 3 and the form's error boxes must show the same
            ' error.
            Type(form, "txtExpChan", "99")
            Assert.Equal(2, answered.Messages.Count)
            Assert.Equal(3, ai.ChannelOfExpansionBoard)
            Assert.NotEqual(0, ai.LastErrorCode)
            Assert.Equal(ai.LastErrorMessage, answered.Messages(1))
            Assert.Equal(CStr(ai.LastErrorCode), Read(form, "txtErrorCode"))
            Assert.Equal(ai.LastErrorMessage, Read(form, "txtErrorMessage"))
        End Using
    End Sub

    <Fact>
    Public Sub ScanShowsTheChangingVoltageUntilStopped()
        Using form = Start()
            Dim ai = Board(form)
            Choose(form, 2)
            Click(form, "btnScan")
            Assert.Equal("Stop", Read(form, "btnScan"))
            ' While scanning, the button caption becomes Stop and GroupBox1 is disabled, so the
            ' settings cannot change mid-scan.
            Assert.False(Find(Of GroupBox)(form, "GroupBox1").Enabled)
            Assert.True(WaitFor(Function() Read(form, "txtDataAnalog") <> ""))
            Dim first = Read(form, "txtDataAnalog")
            ' Waiting first for any value and then for a different one shows that reads keep
            ' repeating.
            Assert.True(WaitFor(Function() Read(form, "txtDataAnalog") <> first))
            Dim low, high As Double, gain As Integer
            ai.GetValueRange(2, low, high, gain)
            For Each shown In {first, Read(form, "txtDataAnalog")}
                Dim volts = CDbl(shown)
                Assert.InRange(volts, low, high)
                ' A reading is a whole number of steps of the board's resolution over the range.
                Dim steps = (volts - low) / (high - low) * (2 ^ ai.Resolution - 1)
                ' For example, on a 12-bit board over 0..10 V, 2.5 V gives 1023.75 steps and would
                ' fail this check, while 2.50061 V gives 1024.0 and passes.
                Assert.Equal(Math.Round(steps), steps, 3)
            Next
            Click(form, "btnScan")
            Assert.Equal("Scan", Read(form, "btnScan"))
            Assert.True(Find(Of GroupBox)(form, "GroupBox1").Enabled)
            Dim stopped = Read(form, "txtDataAnalog")
            ' The condition is never met, so this WaitFor serves only as a pause; the shown value
            ' must not change after Stop.
            WaitFor(Function() False, 400)
            Assert.Equal(stopped, Read(form, "txtDataAnalog"))
        End Using
    End Sub

    <Fact>
    Public Sub FailedReadEndsTheScan()
        ' Scan is clicked with no device selected, and the test expects the read to fail. A
        ' message box must appear, the caption must return to Scan and the group must be enabled
        ' again.
        Using form As New Form1(), answered As New Dialogs()
            form.Show()
            Application.DoEvents()
            Click(form, "btnScan")
            Assert.True(WaitFor(Function() answered.Messages.Count > 0))
            Assert.Equal("Scan", Read(form, "btnScan"))
            Assert.True(Find(Of GroupBox)(form, "GroupBox1").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        Dim form = Start()
        ' btnExit must close and dispose the form, so this test uses no Using block.
        Click(form, "btnExit")
        Assert.True(form.IsDisposed)
    End Sub

End Class
