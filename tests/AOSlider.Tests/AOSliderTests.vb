Imports System.Reflection
Imports AOSlider

Public Class AOSliderTests

    ''' <summary>
    ''' Unlike the other test classes, this does not choose a device, so a test can change the
    ''' board's ranges before it clicks btnSelectDevice.
    ''' </summary>
    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Board(form As Form1) As AxMitaVan.AxAdvAO
        Return Find(Of AxMitaVan.AxAdvAO)(form, "AdvAO1")
    End Function

    Private Shared Function Slider(form As Form1, name As String) As AxADVADJUSTERLib.AxAdvSlider
        Return Find(Of AxADVADJUSTERLib.AxAdvSlider)(form, name)
    End Function

    Private Shared Function Range(form As Form1, channel As Integer) As Double()
        Dim low, high As Double
        ' GetValueRange reports success as a Boolean, so a failed read fails the test. The pair
        ' comes back as {low, high} so it can be compared directly with a slider's Minimum and
        ' Maximum.
        Assert.True(Board(form).GetValueRange(channel, low, high))
        Return {low, high}
    End Function

    ''' <summary>
    ''' Reads a setting of one channel from the board, giving the program back the current channel
    ''' it had: its type and reference buttons write to that one.
    ''' </summary>
    Private Shared Function OnChannel(Of T)(form As Form1, channel As Integer, read As Func(Of AxMitaVan.AxAdvAO, T)) As T
        Dim ao = Board(form)
        Dim current = ao.ChannelNow
        ao.ChannelNow = channel
        Try
            Return read(ao)
        Finally
            ' The Finally block restores the program's channel even if the read throws, so the
            ' form's buttons keep writing to the channel it chose.
            ao.ChannelNow = current
        End Try
    End Function

    ''' <summary>The output the board holds on a channel, in the units of its range.</summary>
    Private Shared Function Output(form As Form1, channel As Integer) As Double
        ' DataAnalog describes whichever channel ChannelNow points at, so it is read through
        ' OnChannel.
        Return OnChannel(form, channel, Function(ao) ao.DataAnalog)
    End Function

    ''' <summary>One step of the board's output at the channel's range.</summary>
    Private Shared Function Lsb(form As Form1, channel As Integer) As Double
        Dim r = Range(form, channel)
        ' Worked example: a 0 to 5 range with a Resolution of 12 gives 5 / (4096 - 1) ≈ 0.00122
        ' per step. It is used as the tolerance when comparing a slider value with the board's
        ' output.
        Return (r(1) - r(0)) / (2 ^ Board(form).Resolution - 1)
    End Function

    ''' <summary>Presses the mouse on the slider at a share of its height from the top, as a user would.</summary>
    Private Shared Sub PressSlider(form As Form1, name As String, fromTop As Double)
        Dim face = DirectCast(Slider(form, name).GetOcx(), Control)
        ' The press is at the horizontal middle and at fromTop of the height. For example, 0.3 on
        ' a face 200 pixels tall gives y = 60.
        Dim at As New MouseEventArgs(MouseButtons.Left, 1, face.Width \ 2, CInt(face.Height * fromTop), 0)
        For Each handler In {"OnMouseDown", "OnMouseUp"}
            ' OnMouseDown and OnMouseUp are protected, so they are invoked by reflection, in that
            ' order, as a real click would raise them. DoEvents then lets the slider's
            ' value-change handlers run.
            GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(face, {at})
        Next
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SelectDeviceSetsUpTwoChannelsAndBothSliderRanges()
        Using form = Start()
            ' Ranges other than the board's first ones, so the sliders can only have them from it.
            Board(form).SetValueRange(0, -10, 10)
            Board(form).SetValueRange(1, 0, 5)
            ' Choosing the device must read the two ranges just set back into the sliders.
            Click(form, "btnSelectDevice")
            Assert.Equal(Board(form).DeviceName, Read(form, "txtDeviceName"))
            ' The channel list holds exactly the texts "0" and "1".
            Assert.Equal({"0", "1"}, Find(Of ComboBox)(form, "cmbCurrentChannel").Items.Cast(Of String)())
            For channel = 0 To 1
                ' Channel 0 belongs to AdvSlider1 and channel 1 to AdvSlider2.
                Dim s = Slider(form, "AdvSlider" & (channel + 1))
                Assert.Equal(Range(form, channel), {CDbl(s.Minimum), CDbl(s.Maximum)})
                Assert.True(s.Enabled)
            Next
            Assert.Equal("Ch 0", Slider(form, "AdvSlider1").Caption)
            Assert.True(Find(Of Button)(form, "btnUpdate").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAChannelShowsItsRangeTypeAndReference()
        Using form = Start()
            Click(form, "btnSelectDevice")
            Dim channels = Find(Of ComboBox)(form, "cmbCurrentChannel")
            channels.SelectedIndex = 1
            Find(Of RadioButton)(form, "rbCurrentType").Checked = True
            Find(Of RadioButton)(form, "rbExternal").Checked = True
            ' Channel 0 was left as voltage and internal, so its buttons must show that again.
            ' Switching back to channel 1 must then show the current and external settings it was
            ' given. Together these show the buttons are read from each channel on selection.
            channels.SelectedIndex = 0
            Assert.True(Find(Of RadioButton)(form, "rbVoltageType").Checked)
            Assert.True(Find(Of RadioButton)(form, "rbInternal").Checked)
            channels.SelectedIndex = 1
            Assert.True(Find(Of RadioButton)(form, "rbCurrentType").Checked)
            Assert.True(Find(Of RadioButton)(form, "rbExternal").Checked)
            ' The range boxes must show the chosen channel's range from the board.
            Assert.Equal(Range(form, 1), {CDbl(Read(form, "txtLowRange")), CDbl(Read(form, "txtHighRange"))})
        End Using
    End Sub

    <Fact>
    Public Sub TypeAndReferenceAreSetOnTheChosenChannel()
        Using form = Start()
            Click(form, "btnSelectDevice")
            Find(Of ComboBox)(form, "cmbCurrentChannel").SelectedIndex = 1
            ' A move of channel 0's slider in between leaves the buttons on the chosen channel.
            PressSlider(form, "AdvSlider1", 0.3)
            ' The range is taken while the channel is still a voltage type, so the test can expect
            ' a different range after switching to current.
            Dim voltageRange = Range(form, 1)
            Find(Of RadioButton)(form, "rbCurrentType").Checked = True
            Find(Of RadioButton)(form, "rbExternal").Checked = True
            ' The test takes 1 for current type and external reference, and 0 for voltage and
            ' internal.
            Assert.Equal({1, 1}, OnChannel(form, 1, Function(ao) {ao.DataPhysics, ao.DataReferenceSource}))
            Assert.NotEqual(voltageRange, Range(form, 1))
            Assert.Equal(Range(form, 1), {CDbl(Read(form, "txtLowRange")), CDbl(Read(form, "txtHighRange"))})
            ' Channel 0 must keep 0 and 0, even though its slider was just moved.
            Assert.Equal({0, 0}, OnChannel(form, 0, Function(ao) {ao.DataPhysics, ao.DataReferenceSource}))
            Find(Of RadioButton)(form, "rbVoltageType").Checked = True
            Find(Of RadioButton)(form, "rbInternal").Checked = True
            Assert.Equal({0, 0}, OnChannel(form, 1, Function(ao) {ao.DataPhysics, ao.DataReferenceSource}))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSetsTheRangeAndRescalesThatChannelsSlider()
        Using form = Start(), answered As New Dialogs()
            Click(form, "btnSelectDevice")
            ' Channel 0's range is kept so the test can show that updating channel 1 leaves it
            ' alone.
            Dim before = Range(form, 0)
            Find(Of ComboBox)(form, "cmbCurrentChannel").SelectedIndex = 1
            Type(form, "txtLowRange", "-5")
            Type(form, "txtHighRange", "5")
            Click(form, "btnUpdate")
            ' The update must show only the success message.
            Assert.Equal({"Set parameters ok"}, answered.Messages)
            Assert.Equal({-5.0, 5.0}, Range(form, 1))
            ' Only the chosen channel's slider is rescaled, and AdvSlider1 keeps its old bounds.
            Assert.Equal(Range(form, 1), {CDbl(Slider(form, "AdvSlider2").Minimum), CDbl(Slider(form, "AdvSlider2").Maximum)})
            Assert.Equal(before, Range(form, 0))
            Assert.Equal(before, {CDbl(Slider(form, "AdvSlider1").Minimum), CDbl(Slider(form, "AdvSlider1").Maximum)})
        End Using
    End Sub

    <Fact>
    Public Sub NonNumericRangeOrOneTheBoardLacksIsRefusedWithItsMessage()
        Using form = Start(), answered As New Dialogs()
            Click(form, "btnSelectDevice")
            Dim before = Range(form, 0)
            ' There are three failed updates in turn. A non-numeric low bound gives "LowRange
            ' error", and an empty high bound gives "HighRange error". A numeric range the board
            ' does not accept (0 to 7) gives the board's LastErrorMessage.
            Type(form, "txtLowRange", "low")
            Click(form, "btnUpdate")
            Type(form, "txtLowRange", "0")
            Type(form, "txtHighRange", "")
            Click(form, "btnUpdate")
            Type(form, "txtHighRange", "7")
            Click(form, "btnUpdate")
            Assert.NotEqual("", Board(form).LastErrorMessage)
            ' The messages must arrive in the same order as the three attempts.
            Assert.Equal({"LowRange error", "HighRange error", Board(form).LastErrorMessage}, answered.Messages)
            ' None of the failed updates may touch channel 0's range or its slider.
            Assert.Equal(before, Range(form, 0))
            Assert.Equal(before, {CDbl(Slider(form, "AdvSlider1").Minimum), CDbl(Slider(form, "AdvSlider1").Maximum)})
        End Using
    End Sub

    <Fact>
    Public Sub MovingASliderDrivesItsChannelAndLed()
        Using form = Start()
            Click(form, "btnSelectDevice")
            PressSlider(form, "AdvSlider1", 0.3)
            Dim first = CDbl(Slider(form, "AdvSlider1").Value)
            ' The pressed position must give a value inside channel 0's range.
            Assert.InRange(first, Range(form, 0)(0), Range(form, 0)(1))
            Assert.Equal(first, CDbl(Find(Of AxADVEDITLib.AxAdvLED)(form, "AdvLED1").Value))
            ' The board holds values in whole steps, so the output may differ from the slider
            ' value by at most one step.
            Assert.Equal(first, Output(form, 0), Lsb(form, 0))
            PressSlider(form, "AdvSlider2", 0.7)
            Dim second = CDbl(Slider(form, "AdvSlider2").Value)
            ' Presses at different heights on the two sliders must give different values.
            Assert.NotEqual(first, second)
            Assert.Equal(second, CDbl(Find(Of AxADVEDITLib.AxAdvLED)(form, "AdvLED2").Value))
            Assert.Equal(second, Output(form, 1), Lsb(form, 1))
            ' Moving the second slider must leave channel 0's output where it was.
            Assert.Equal(first, Output(form, 0), Lsb(form, 0))
        End Using
    End Sub

End Class
