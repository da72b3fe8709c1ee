Imports DI_INT
Imports AxAdvDIOLib

Public Class DIINTTests

    ''' <summary>
    ''' Start only shows the form; no device is selected and no interrupt is set here.
    ''' </summary>
    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Board(form As Form1) As AxAdvDIO
        Return Find(Of AxAdvDIO)(form, "AxAdvDIO1")
    End Function

    ''' <summary>The DI channels the board takes interrupt settings for.</summary>
    Private Shared Function Channels(form As Form1) As List(Of Integer)
        ' Channels 0 to 255 are probed with GetDiInterruptSetting. A channel is kept only when the
        ' call returns True, and its zero arguments are throwaways. The test fails if no channel
        ' is found.
        Dim found As New List(Of Integer)
        For channel = 0 To 255
            If Board(form).GetDiInterruptSetting(channel, 0, 0, 0, 0) Then found.Add(channel)
        Next
        Assert.NotEmpty(found)
        Return found
    End Function

    Private Shared Function Name(channel As Integer) As String
        ' Names use two digits; for example, 5 gives "Channel05" and 12 gives "Channel12".
        Return "Channel" & Format(channel, "00")
    End Function

    Private Shared Sub SetChannel(form As Form1, channel As Integer, trigger As String, start As String, count As String, Optional enable As Boolean = True)
        ' SetChannel picks the channel by its name, checks the trigger button whose name is given,
        ' types the scan start and count, sets the enable box and then clicks Set.
        Find(Of ComboBox)(form, "cmbChanSetting").SelectedItem = Name(channel)
        Find(Of RadioButton)(form, trigger).Checked = True
        Type(form, "txtPortStart", start)
        Type(form, "txtPortCount", count)
        Find(Of CheckBox)(form, "ChkEnabled").Checked = enable
        Click(form, "btnSetDiInterrupt")
    End Sub

    Private Shared Function Setting(form As Form1, channel As Integer) As Integer()
        Dim enabled, trigger, scanStart, scanCount As Integer
        Assert.True(Board(form).GetDiInterruptSetting(channel, enabled, trigger, scanStart, scanCount))
        ' The setting comes back in the order enabled, trigger, scan start, scan count, and the
        ' tests compare it in that order.
        Return {enabled, trigger, scanStart, scanCount}
    End Function

    <Fact>
    Public Sub SelectDeviceListsTheInterruptChannels()
        Using form = Start()
            Click(form, "btnSelDev")
            ' After selection the device number box must show "0", and both channel combos must
            ' list exactly the probed channels in order.
            Assert.Equal("0", Read(form, "txtDevNum"))
            Assert.Equal(Board(form).DeviceName, Read(form, "txtDevName"))
            Dim expected = Channels(form).Select(AddressOf Name)
            Assert.Equal(expected, Find(Of ComboBox)(form, "cmbShowChan").Items.Cast(Of String)())
            Assert.Equal(expected, Find(Of ComboBox)(form, "cmbChanSetting").Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAChannelShowsItsSetting()
        Using form = Start()
            Dim channel = Channels(form).Last()
            ' The board is set up directly, with no help from the form. Choosing the channel must
            ' then load that setting into the enable box, the TriggerOpt<trigger> button and the
            ' start and count boxes.
            Assert.True(Board(form).AssignDiInterruptDiScanRange(channel, 0, 2))
            Assert.True(Board(form).SetDiInterrupt(channel, 3))
            Board(form).EnableDiInterrupt(channel, True)
            Find(Of ComboBox)(form, "cmbChanSetting").SelectedItem = Name(channel)
            Dim s = Setting(form, channel)
            Assert.Equal(s(0) <> 0, Find(Of CheckBox)(form, "ChkEnabled").Checked)
            Assert.True(Find(Of RadioButton)(form, "TriggerOpt" & s(1)).Checked)
            Assert.Equal(CStr(s(2)), Read(form, "txtPortStart"))
            Assert.Equal(CStr(s(3)), Read(form, "txtPortCount"))
        End Using
    End Sub

    <Fact>
    Public Sub SetSendsTriggerScanRangeAndEnableAndUncheckedOnlyDisables()
        Using form = Start()
            Dim channel = Channels(form).Last()
            SetChannel(form, channel, "TriggerOpt2", "0", "2")
            ' The first Set must apply everything: enabled, trigger 2, start 0, count 2.
            Assert.Equal({1, 2, 0, 2}, Setting(form, channel))
            SetChannel(form, channel, "TriggerOpt3", "1", "1", enable:=False)
            ' Unchecked, Set must only disable; the trigger 3 and range 1..1 typed with it must
            ' not be applied.
            Assert.Equal({0, 2, 0, 2}, Setting(form, channel))
            SetChannel(form, channel, "TriggerOpt1", "1", "2")
            ' Checked again with trigger 1 and range 1..2, Set is expected to leave the setting at
            ' {0, 2, 0, 2}.
            Assert.Equal({0, 2, 0, 2}, Setting(form, channel))
        End Using
    End Sub

    <Fact>
    Public Sub StartShowsTheInterruptsOfTheChosenChannelOnly()
        Using form = Start()
            Dim channel = Channels(form).First()
            Dim seen = 0
            Dim last As _IAdvDIOEvents_OnDiInterruptEvent = Nothing
            AddHandler Board(form).OnDiInterrupt,
                Sub(sender, e)
                    If e.channel = channel Then seen += 1 : last = e
                End Sub
            SetChannel(form, channel, "TriggerOpt1", "0", "2")
            Dim show = Find(Of ComboBox)(form, "cmbShowChan")
            ' The form shows a different channel while the chosen one interrupts, so the count box
            ' and the list must stay empty.
            show.SelectedItem = Name(Channels(form).Last())
            Click(form, "btnStart")
            Assert.True(WaitFor(Function() seen >= 2))
            Assert.Equal("", Read(form, "txtIntCount"))
            Assert.Empty(Find(Of ListView)(form, "lstData").Items)

            show.SelectedItem = Name(channel)
            Dim before = seen
            Assert.True(WaitFor(Function() seen >= before + 2))
            ' The count box must equal every interrupt seen since Start, including those that came
            ' while another channel was shown.
            Assert.Equal(CStr(seen), Read(form, "txtIntCount"))
            Dim list = Find(Of ListView)(form, "lstData")
            Assert.Equal(2, last.scanCount)
            Assert.Equal(last.scanCount, list.Items.Count)
            For i = 0 To last.scanCount - 1
                Assert.Equal("Port" & (last.scanStart + i), list.Items(i).Text)
                ' Each row is Port<scanStart + i> with its data in Hex plus " H"; for example,
                ' scan start 0 and data 255 give "Port0" and "FF H".
                Assert.Equal(Hex(last.data(i)) & " H", list.Items(i).SubItems(1).Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheInterrupts()
        Using form = Start()
            Dim channel = Channels(form).First()
            SetChannel(form, channel, "TriggerOpt3", "0", "1")
            Find(Of ComboBox)(form, "cmbShowChan").SelectedItem = Name(channel)
            Click(form, "btnStart")
            ' Val reads an empty box as 0, so the wait lasts until a positive count is shown.
            Assert.True(WaitFor(Function() Val(Read(form, "txtIntCount")) > 0))
            Click(form, "btnStop")
            Dim count = Read(form, "txtIntCount")
            ' The condition is never met, so this WaitFor is a plain pause; the count must not
            ' grow after Stop, and the buttons must return to their idle state.
            WaitFor(Function() False, 500)
            Assert.Equal(count, Read(form, "txtIntCount"))
            Assert.True(Find(Of Button)(form, "btnStart").Enabled)
            Assert.False(Find(Of Button)(form, "btnStop").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChannelTheBoardLacksIsRefusedWithTheBoardsError()
        Using form = Start()
            Dim combo = Find(Of ComboBox)(form, "cmbChanSetting")
            ' With no item selected, Channel05 is typed in, a channel this board is expected to
            ' lack. Set must show the board's error and clear the trigger and enable controls, and
            ' every real channel must be left disabled.
            combo.SelectedIndex = -1
            combo.Text = "Channel05"
            Find(Of RadioButton)(form, "TriggerOpt1").Checked = True
            Find(Of CheckBox)(form, "ChkEnabled").Checked = True
            Click(form, "btnSetDiInterrupt")
            Assert.NotEqual(0, Board(form).LastErrorCode)
            Assert.Equal(CStr(Board(form).LastErrorCode), Read(form, "txtErrCde"))
            Assert.Equal(Board(form).LastErrorMessage, Read(form, "txtErrMsg"))
            Assert.False(Find(Of RadioButton)(form, "TriggerOpt1").Checked)
            Assert.False(Find(Of CheckBox)(form, "ChkEnabled").Checked)
            For Each channel In Channels(form)
                Assert.Equal(0, Setting(form, channel)(0))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        Dim form = Start()
        ' Exit is clicked after Start, and the form must still be disposed.
        Click(form, "btnStart")
        Click(form, "btnExit")
        Assert.True(form.IsDisposed)
    End Sub

End Class
