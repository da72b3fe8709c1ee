Imports System.Reflection
Imports AIGraph
Imports AxADVBUTTONLib
Imports AxAdvGraphLib
Imports AxPrineBex

Public Class AIGraphTests

    ''' <summary>
    ''' Shows a new main form and lets it finish loading, then chooses a device. Tests that use it
    ''' therefore begin with a board selected and the settings and On/Off button enabled, as the
    ''' first test checks. The caller disposes the form through its Using block.
    ''' </summary>
    Private Shared Function Start() As FrmMain
        Dim form As New FrmMain()
        form.Show()
        Application.DoEvents()
        Click(form, "btnSelectDevice")
        Return form
    End Function

    Private Shared Function Board(form As Form) As AxAdvAI
        Return Find(Of AxAdvAI)(form, "AdvAI1")
    End Function

    Private Shared Function Graph(form As Form) As AxAdvGraph
        Return Find(Of AxAdvGraph)(form, "AdvGraph1")
    End Function

    ''' <summary>Clicks the On/Off button as the user does, on the control it hosts.</summary>
    Private Shared Sub Switch(form As Form)
        ' The click goes to the hosted control as an IButtonControl, so it runs the button's own
        ' click path. DoEvents then lets the form's handlers for the new state run before the
        ' caller checks anything.
        DirectCast(Find(Of AxAdvButton)(form, "AdvButton1").GetOcx(), IButtonControl).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The points the graph holds for a plot: its X and Y values.</summary>
    Private Shared Function Points(form As Form, plot As Integer) As Double()()
        ' Plot numbers start at 0, and plot k stands for channel ChannelScanStart + k.
        Dim held = Graph(form).Plots.Item(plot)
        ' The X and Y lists are non-public instance fields of the plot object, so they are read by
        ' reflection. Result(0) holds the X values and result(1) the Y values. Both are copied to
        ' arrays, so later timer ticks do not change what a test is holding.
        Return {"X", "Y"}.Select(Function(name) DirectCast(held.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(held), List(Of Double)).ToArray()).ToArray()
    End Function

    <Fact>
    Public Sub SelectDeviceShowsTheBoardAndEnablesTheSettingsAndTheButton()
        ' The form is built here instead of through Start, because the test first checks the state
        ' before any device is chosen.
        Using form As New FrmMain()
            form.Show()
            Application.DoEvents()
            ' These five settings and the On/Off button are checked twice: disabled before a
            ' device is chosen and enabled after.
            Dim controls = {"txtStartChan", "txtChanCount", "txtInterval", "btnRange", "AdvButton1"}.Select(Function(name) Find(Of Control)(form, name)).ToArray()
            Assert.All(controls, Sub(c) Assert.False(c.Enabled))
            Click(form, "btnSelectDevice")
            Dim ai = Board(form)
            Assert.True(ai.DeviceNumber >= 0)
            Assert.Equal(ai.DeviceName, Read(form, "txtDeviceName"))
            Assert.All(controls, Sub(c) Assert.True(c.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub SetRangeGivesTheChosenChannelTheTypedBounds()
        Using form = Start()
            Dim ai = Board(form)
            Dim shown As String = Nothing
            ' The handler works the range dialog that btnRange opens. It selects the third row
            ' (channel 2) and types both bounds, leaving each box so the test can expect the bound
            ' to be applied. It then records that row's fourth column and exits.
            Using answered As New Dialogs(
                Sub(dialog)
                    Dim list = Find(Of ListView)(dialog, "lstViewGain")
                    list.Items(2).Selected = True
                    Type(dialog, "txtLoBound", "0")
                    Dialogs.Leave(dialog, "txtLoBound")
                    Type(dialog, "txtHiBound", "10")
                    Dialogs.Leave(dialog, "txtHiBound")
                    shown = list.Items(2).SubItems(3).Text
                    Click(dialog, "btnExit")
                End Sub)
                Click(form, "btnRange")
                Assert.Empty(answered.Messages)
            End Using
            Dim low, high As Double, gain As Integer
            ai.GetValueRange(2, low, high, gain)
            Assert.Equal({0.0, 10.0}, {low, high})
            ' ChannelNow is moved to channel 2 so that DataValueRange describes that channel and
            ' can be compared with the text the list showed.
            ai.ChannelNow = 2
            Assert.Equal(ai.DataValueRange, shown)
            ' Channel 1 was not chosen in the dialog, so its range must not have become 0 to 10.
            ai.GetValueRange(1, low, high, gain)
            Assert.NotEqual({0.0, 10.0}, {low, high})
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingOnPlotsEachScannedChannelAgainstSecondsAtTheInterval()
        ' Starts at channel 2 and scans 3 channels (2 to 4), with a 50 ms interval.
        Using form = Start(), answered As New Dialogs()
            Dim ai = Board(form)
            Type(form, "txtStartChan", "2")
            Type(form, "txtChanCount", "3")
            Type(form, "txtInterval", "50")
            Dim clock = Stopwatch.StartNew()
            Switch(form)
            ' Waits until the last of the three plots has at least six X values. WaitFor's result
            ' is asserted, so a timeout fails the test here.
            Assert.True(WaitFor(Function() Points(form, 2)(0).Length >= 6))
            ' Measured after the wait, this is an upper bound for every X value recorded so far.
            Dim elapsed = clock.Elapsed.TotalSeconds
            Assert.Empty(answered.Messages)
            Assert.Equal(CInt(Read(form, "txtStartChan")), ai.ChannelScanStart)
            Assert.Equal(CInt(Read(form, "txtChanCount")), ai.ChannelScanCount)
            Assert.Equal(ai.ChannelScanCount, Graph(form).Plots.Count)
            Dim times = Points(form, 0)(0)
            ' The interval is turned into seconds to match the X axis: 50 / 1000 = 0.05.
            Dim interval = CInt(Read(form, "txtInterval")) / 1000
            ' Seconds since switch-on, one point a tick: no sooner than the interval, no later than now.
            Assert.InRange(times.First(), 0.0, elapsed)
            ' Worked example: with six points, the last must be at least the first + 5 × 0.05 ×
            ' 0.9 = first + 0.225 s. The 0.9 factor allows timer ticks that arrive slightly early.
            Assert.InRange(times.Last(), times.First() + (times.Length - 1) * interval * 0.9, elapsed)
            For k = 0 To ai.ChannelScanCount - 1
                Dim plot = Points(form, k)
                Dim low, high As Double, gain As Integer
                ai.GetValueRange(ai.ChannelScanStart + k, low, high, gain)
                ' Every plot must share the same X values, because each tick adds one point to
                ' each plot.
                Assert.Equal(times, plot(0))
                Assert.All(plot(1), Sub(v) Assert.InRange(v, low, high))
            Next
            ' Different channels give different readings, which shows the plots are not copies of
            ' one another.
            Assert.NotEqual(Points(form, 0)(1), Points(form, 1)(1))
            ' While running, the channel count and device selection are locked.
            Assert.False(Find(Of Control)(form, "txtChanCount").Enabled)
            Assert.False(Find(Of Control)(form, "btnSelectDevice").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingOffStopsThePlotsAndFreesTheSettings()
        Using form = Start()
            ' A 20 ms interval makes the two points arrive quickly.
            Type(form, "txtInterval", "20")
            Switch(form)
            Assert.True(WaitFor(Function() Points(form, 0)(0).Length >= 2))
            Switch(form)
            Dim count = Points(form, 0)(0).Length
            ' The condition is never true, so this only waits out its 200 ms limit; the result is
            ' ignored.
            WaitFor(Function() False, 200)
            ' The point count must not grow once the second press has switched the graph off.
            Assert.Equal(count, Points(form, 0)(0).Length)
            Assert.True(Find(Of Control)(form, "txtChanCount").Enabled)
            Assert.True(Find(Of Control)(form, "btnSelectDevice").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NonNumericEntriesAreRefusedOnLeavingTheBox()
        Using form = Start(), answered As New Dialogs()
            Dim boxes = {"txtStartChan", "txtChanCount", "txtInterval"}
            For Each name In boxes
                Dim before = Read(form, name)
                Type(form, name, "abc")
                Dialogs.Leave(form, name)
                ' A refused entry puts back the text the box had before.
                Assert.Equal(before, Read(form, name))
            Next
            ' Each of the three boxes shows exactly one message.
            Assert.Equal(boxes.Length, answered.Messages.Count)
            Assert.All(answered.Messages, Sub(m) Assert.Equal("please input a valid number", m))
            ' An interval is refused past 65535 ms as well.
            Dim interval = Read(form, "txtInterval")
            ' 65536 is the first value past the limit, so it must be refused with one more
            ' message.
            Type(form, "txtInterval", "65536")
            Dialogs.Leave(form, "txtInterval")
            Assert.Equal(interval, Read(form, "txtInterval"))
            Assert.Equal(boxes.Length + 1, answered.Messages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AStartChannelTheBoardRefusesIsShownAndTheButtonGoesBackOff()
        Using form = Start(), answered As New Dialogs()
            Dim ai = Board(form)
            ' The start channel is set to ChannelMaxNumber, which the test expects the board to
            ' refuse at switch-on.
            Type(form, "txtStartChan", CStr(ai.ChannelMaxNumber))
            Switch(form)
            Assert.NotEqual("", ai.LastErrorMessage)
            ' The board's own error text must be the only message shown.
            Assert.Equal({ai.LastErrorMessage}, answered.Messages)
            ' After the refusal, the button reads off, the timer is stopped and the settings can
            ' be edited again.
            Assert.False(Find(Of AxAdvButton)(form, "AdvButton1").Value)
            Assert.False(form.Timer1.Enabled)
            Assert.True(Find(Of Control)(form, "txtChanCount").Enabled)
        End Using
    End Sub

End Class
