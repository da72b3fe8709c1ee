Imports ThermoSlider
Imports AxValnoTix
Imports ValnoTix

''' <summary>
''' Each test opens the program's real Form1, acts on it through the shared FormDriver and the
''' UserActions helpers, and checks both the text the form shows and the values read back from its
''' thermo control.
''' </summary>
Public Class ThermoSliderTests

    ''' <summary>
    ''' AnswerMessageBoxes runs before Show, so a message box raised while the form loads is
    ''' answered instead of blocking the test. It also makes this form's Dialogs the one that
    ''' Answering reads, and the Using block in each test disposes that Dialogs along with the form.
    ''' </summary>
    Private Shared Function Start(Optional selectDevice As Boolean = True) As Form1
        Dim form As New Form1()
        AnswerMessageBoxes(form)
        form.Show()
        Application.DoEvents()
        If selectDevice Then Click(form, "btnSelectDevice")
        Return form
    End Function

    Private Shared Function Thermo(form As Form1) As AxAdvThermo
        Return Find(Of AxAdvThermo)(form, "AdvThermo1")
    End Function

    ''' <summary>
    ''' Reads a slider's current value as a Double.
    ''' </summary>
    Private Shared Function Reading(form As Form1, slider As String) As Double
        Return CDbl(Find(Of AxADVADJUSTERLib.AxAdvSlider)(form, slider).Value)
    End Function

    ''' <summary>
    ''' The gain output is discarded; the assert makes a failed call stop the test rather than
    ''' return an unset range.
    ''' </summary>
    Private Shared Function Range(form As Form1, channel As Integer) As Tuple(Of Double, Double)
        Dim low, high As Double
        Dim gain As Integer
        Assert.True(Thermo(form).GetValueRange(channel, low, high, gain))
        Return Tuple.Create(low, high)
    End Function

    <Fact>
    Public Sub SelectDeviceShowsNumberNameAndChannels()
        Using form = Start()
            Dim board = Thermo(form)
            Assert.Equal(board.DeviceNumber, CInt(Read(form, "txtDeviceNumber")))
            Assert.Equal(board.DeviceName, Read(form, "labDeviceName"))
            Dim channels = Find(Of ComboBox)(form, "cmbDasChannel")
            Assert.Equal(board.ChannelMaxNumber, channels.Items.Count)
            Assert.Equal(board.ChannelNow, channels.SelectedIndex)
            Assert.Equal(board.DataValueRange, Read(form, "labDataValueRange"))
        End Using
    End Sub

    <Fact>
    Public Sub ChannelSettingsGoToTheChosenChannelAndShowAgainWhenItIsChosen()
        Using form = Start()
            Dim board = Thermo(form)
            Dim channels = Find(Of ComboBox)(form, "cmbDasChannel")
            Dim signal = Find(Of ComboBox)(form, "cmbSignal")
            Dim firstExpansion = CStr(board.ChannelOfExpansionBoard)
            ' Setting SelectedIndex in code raises the combo box's change event as a user's choice
            ' does, so the form switches the board to channel 5 before the settings below are
            ' applied.
            channels.SelectedIndex = 5
            signal.SelectedIndex = 1
            Find(Of ComboBox)(form, "cmbThermocoupleType").SelectedIndex = 1
            ' The box is emptied first because TypeKeys appends to the text already there.
            Type(form, "txtExpChannel", "")
            ' Each key goes through the form's KeyPress handler; the expected value of 12 means
            ' the handler must refuse the x.
            TypeKeys(form, "txtExpChannel", "1x2")
            Assert.Empty(Answering(Sub() LeaveBox(form, "txtExpChannel")))
            Assert.Equal(5, board.ChannelNow)
            Assert.Equal(1, board.ChannelSignalConnection)
            Assert.Equal(ThermocoupleType.TypeK, board.ThermocoupleType)
            Assert.Equal(12, board.ChannelOfExpansionBoard)
            ' Choosing channel 0 and then channel 5 again checks that the form reloads each
            ' channel's own settings and does not keep the last ones typed.
            channels.SelectedIndex = 0
            Assert.Equal(firstExpansion, Read(form, "txtExpChannel"))
            Assert.Equal(0, signal.SelectedIndex)
            channels.SelectedIndex = 5
            Assert.Equal("12", Read(form, "txtExpChannel"))
            Assert.Equal(1, signal.SelectedIndex)
        End Using
    End Sub

    ''' <summary>
    ''' An expansion channel the board refuses must surface the board's own LastErrorMessage as the
    ''' only message box and leave the stored value unchanged.
    ''' </summary>
    <Fact>
    Public Sub ExpansionChannelTheBoardLacksShowsTheBoardsMessage()
        Using form = Start()
            Dim board = Thermo(form)
            Dim before = board.ChannelOfExpansionBoard
            Type(form, "txtExpChannel", "99")
            Dim shown = Answering(Sub() LeaveBox(form, "txtExpChannel"))
            Assert.NotEqual("", board.LastErrorMessage)
            Assert.Equal({board.LastErrorMessage}, shown)
            Assert.Equal(before, board.ChannelOfExpansionBoard)
        End Using
    End Sub

    <Fact>
    Public Sub SetRangeSetsTheChosenChannelsRange()
        Using form = Start()
            Dim first = Range(form, 0)
            ' The new range is set on channel 2, and channel 0's range is compared before and
            ' after to show that no other channel changed.
            Find(Of ComboBox)(form, "cmbDasChannel").SelectedIndex = 2
            Type(form, "txtLow", "-2.5")
            Type(form, "txtHigh", "2.5")
            Assert.Empty(Answering(Sub() Click(form, "btnSetRange")))
            Assert.Equal(Tuple.Create(-2.5, 2.5), Range(form, 2))
            Assert.Equal(Thermo(form).DataValueRange, Read(form, "labDataValueRange"))
            Assert.Equal(first, Range(form, 0))
        End Using
    End Sub

    <Fact>
    Public Sub SetRangeRefusesTextAndShowsTheRangeKeptWhenTheBoardLacksIt()
        Using form = Start()
            Dim before = Range(form, 0)
            ' Text that is not a number yields exactly one message box; the board is not asked to
            ' take it.
            Type(form, "txtLow", "low")
            Assert.Single(Answering(Sub() Click(form, "btnSetRange")))
            Type(form, "txtLow", "-3")
            Type(form, "txtHigh", "3")
            Assert.Empty(Answering(Sub() Click(form, "btnSetRange")))
            Assert.Equal(before, Range(form, 0))
            ' The "0.####" pattern drops trailing zeros, so a kept range of -10 to 10 reads back
            ' as "-10" and "10".
            Assert.Equal(Format(before.Item1, "0.####"), Read(form, "txtLow"))
            Assert.Equal(Format(before.Item2, "0.####"), Read(form, "txtHigh"))
        End Using
    End Sub

    <Fact>
    Public Sub ScanAndSetRangeAskForADeviceFirst()
        ' Without a device selected, both buttons show the same prompt and the scan does not
        ' start.
        Using form = Start(selectDevice:=False)
            Assert.Equal({"Please select an Thermo device."}, Answering(Sub() Click(form, "btnScan")))
            Assert.Equal({"Please select an Thermo device."}, Answering(Sub() Click(form, "btnSetRange")))
            Assert.Equal("Scan", Read(form, "btnScan"))
        End Using
    End Sub

    <Fact>
    Public Sub ScanShowsOneTemperatureInFourScales()
        Using form = Start()
            Click(form, "btnScan")
            Assert.Equal("Stop", Read(form, "btnScan"))
            Assert.False(Find(Of GroupBox)(form, "Frame3").Enabled)
            Assert.True(WaitFor(Function() Reading(form, "AdvSlider1") <> 0))
            Dim c = Reading(form, "AdvSlider1")
            ' The readings must agree within 0.01: c = 25 gives 77 °F, 298.15 K and 536.67 °R.
            Assert.InRange(Reading(form, "AdvSlider2"), c * 9 / 5 + 32 - 0.01, c * 9 / 5 + 32 + 0.01)
            Assert.InRange(Reading(form, "AdvSlider3"), c + 273.15 - 0.01, c + 273.15 + 0.01)
            Assert.InRange(Reading(form, "AdvSlider4"), (c + 273.15) * 9 / 5 - 0.01, (c + 273.15) * 9 / 5 + 0.01)
            Dim board = Thermo(form)
            ' The board's scale is set to Celsius first, so its Temperature compares directly with
            ' the Celsius slider.
            board.TemperatureScale = TemperatureScale.Celsius
            Assert.InRange(board.Temperature, c - 1, c + 1)
        End Using
    End Sub

    <Fact>
    Public Sub SecondClickStopsTheScan()
        Using form = Start()
            Click(form, "btnScan")
            Assert.True(WaitFor(Function() Reading(form, "AdvSlider1") <> 0))
            Click(form, "btnScan")
            Dim stopped = Reading(form, "AdvSlider1")
            ' The condition never holds, so this only pumps messages for 600 ms, long enough for a
            ' scan still running to move the slider.
            WaitFor(Function() False, 600)
            Assert.Equal(stopped, Reading(form, "AdvSlider1"))
            Assert.Equal("Scan", Read(form, "btnScan"))
            Assert.True(Find(Of GroupBox)(form, "Frame3").Enabled)
        End Using
    End Sub

End Class
