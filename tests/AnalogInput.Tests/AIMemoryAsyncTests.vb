Imports AI_MEMORY_ASYNC
Imports AxPrineBex

Public Class AIMemoryAsyncTests

    ''' <summary>What the display form showed when an event had been handled.</summary>
    Private Class Shown
        ''' <summary>
        ''' Status, Count and Overrun are label texts. Raw and Volts are the lines of the two lists.
        ''' Digital and Analog are the arrays the event carried, and both are Nothing for an
        ''' overrun.
        ''' </summary>
        Public Status, Count, Overrun As String
        Public Raw, Volts As String()
        Public Digital, Analog As Object
    End Class

    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Click(form, "cmdSelectDevice")
        ' The rate is 1000 and the count 16. These feed the two-halves-then-terminate sequence
        ' that the acquisition test expects.
        Type(form, "txtSampleRate", "1000")
        Type(form, "txtCount", "16")
        Return form
    End Function

    Private Shared Sub Close(form As Form1)
        ' The display is a separate form held by the main form, so it is disposed first and then
        ' the main form. Tests call this from Finally instead of using Using.
        form.frmDisp.Dispose()
        form.Dispose()
    End Sub

    Private Shared Function Board(form As Form) As AxAdvAI
        Return Find(Of AxAdvAI)(form, "axAICtrl")
    End Function

    ''' <summary>Notes what the display form shows after the program has handled each event.</summary>
    Private Shared Function Watch(form As Form1) As List(Of Shown)
        Dim seen As New List(Of Shown)
        Dim display = form.frmDisp
        ' Every note copies the display's texts at the moment the event arrives, so later events
        ' cannot change what was recorded.
        Dim note = Sub(digital As Object, analog As Object)
                       seen.Add(New Shown With {
                           .Status = display.Status.Text, .Count = display.labCount.Text, .Overrun = display.labOverrun.Text,
                           .Raw = display.lstRawData.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray(),
                           .Volts = display.lstVoltage.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray(),
                           .Digital = digital, .Analog = analog})
                   End Sub
        Dim ai = Board(form)
        ' These handlers are added after the form is built. The test relies on them running after
        ' the form's own handling, so each note shows the display as the program left it.
        AddHandler ai.OnFirstHalfBulkDataReady, Sub(s, e) note(e.digitalArray, e.analogArray)
        AddHandler ai.OnSecondHalfBulkDataReady, Sub(s, e) note(e.digitalArray, e.analogArray)
        AddHandler ai.OnTerminate, Sub(s, e) note(e.digitalArray, e.analogArray)
        ' An overrun carries no data arrays, so only the labels are noted.
        AddHandler ai.OnOverrun, Sub(s, e) note(Nothing, Nothing)
        Return seen
    End Function

    ''' <summary>The volts of a raw value of scan position i, by that channel's range on the board.</summary>
    Private Shared Function Volts(ai As AxAdvAI, position As Integer, raw As Integer) As Double
        Dim low, high As Double, gain As Integer
        ai.GetValueRange(ai.ChannelScanStart + position, low, high, gain)
        ' Worked example: for a range of -5 to 5 at 12 bits, raw 2048 gives -5 + 2048 × 10 / 4095
        ' ≈ 0.00122 volts.
        Return low + raw * (high - low) / (2 ^ ai.Resolution - 1)
    End Function

    <Fact>
    Public Sub SelectDeviceShowsTheBoard()
        Dim form As New Form1()
        Try
            form.Show()
            Application.DoEvents()
            Click(form, "cmdSelectDevice")
            Dim ai = Board(form)
            Assert.Equal(ai.DeviceNumber.ToString(), Read(form, "txtDeviceNumber"))
            Assert.Equal(ai.DeviceName, Read(form, "labDeviceName"))
            Assert.Equal(ai.Resolution.ToString(), Read(form, "labResolution"))
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub RangeDialogSetsAChannelsRange()
        Dim form = Start()
        Try
            Click(form, "cmdSetRange")
            ' The range dialog is still open after the click, so it is found among the open forms
            ' by name and driven directly.
            Dim dialog = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = "dlgGainRange")
            ' The second row is channel 1, the channel whose range is read back below.
            Find(Of ListView)(dialog, "lstViewGain").Items(1).Selected = True
            Type(dialog, "txtLoBound", "0")
            Dialogs.Leave(dialog, "txtLoBound")
            Type(dialog, "txtHiBound", "10")
            Dialogs.Leave(dialog, "txtHiBound")
            Dim ai = Board(form)
            Dim low, high As Double, gain As Integer
            ai.GetValueRange(1, low, high, gain)
            Assert.Equal({0.0, 10.0}, {low, high})
            ai.ChannelNow = 1
            Assert.Equal(ai.DataValueRange, Find(Of ListView)(dialog, "lstViewGain").Items(1).SubItems(3).Text)
            Click(dialog, "btnExit")
            ' After exit, the dialog may be either disposed or only hidden.
            Assert.True(dialog.IsDisposed OrElse Not dialog.Visible)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub AcquisitionListsEachHalfThenTheTerminateData()
        Dim form = Start()
        Try
            Dim ai = Board(form)
            Dim seen = Watch(form)
            Click(form, "cmdStart")
            ' During a run, the display is visible and Start is disabled.
            Assert.True(form.frmDisp.Visible)
            Assert.False(Find(Of Button)(form, "cmdStart").Enabled)
            Assert.True(WaitFor(Function() seen.Count = 3))
            ' A non-cyclic run raises one event per half-buffer and then a terminate. The count
            ' label reads 1 and 2 for the halves and stays at 2 on terminate.
            Assert.Equal({"LowHalf", "HighHalf", "Terminate"}, seen.Select(Function(s) s.Status))
            Assert.Equal({"1", "2", "2"}, seen.Select(Function(s) s.Count))
            Dim n = ai.ChannelScanCount
            For Each shown In seen
                ' Each list holds one entry per scanned channel, taken from the first n values of
                ' the event's data.
                Assert.Equal(n, shown.Raw.Length)
                Assert.Equal(n, shown.Volts.Length)
                For i = 0 To n - 1
                    Dim raw = CInt(shown.Digital(i))
                    ' Halves show raw values in hex, and the terminate event shows them in
                    ' decimal.
                    Assert.Equal(If(shown.Status = "Terminate", raw.ToString(), Hex(raw)), shown.Raw(i))
                    ' Volts are compared with the range-based conversion, to five decimal places.
                    Assert.Equal(Volts(ai, i, raw), CDbl(shown.Volts(i)), 0.00001)
                Next
            Next
            ' 16 samples make two halves of whole scans of the 4 channels, so the count is used as typed.
            Assert.Equal("16", Read(form, "txtCount"))
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ReturnTypeChoosesTheListsFilled()
        Dim form = Start()
        Try
            Dim seen = Watch(form)
            Dim types = Find(Of ComboBox)(form, "cmbDataReturnType")
            ' The return type is chosen by its text, not by a fixed index.
            types.SelectedIndex = types.Items.IndexOf("Analog")
            Click(form, "cmdStart")
            Assert.True(WaitFor(Function() seen.Count = 3))
            ' "Analog" fills only the volts list.
            Assert.All(seen, Sub(s) Assert.Empty(s.Raw))
            Assert.All(seen, Sub(s) Assert.NotEmpty(s.Volts))
            Click(form, "cmdStop")
            ' The run is stopped and the notes cleared, so the "Digital" run is judged on its own
            ' events.
            seen.Clear()
            types.SelectedIndex = types.Items.IndexOf("Digital")
            Click(form, "cmdStart")
            Assert.True(WaitFor(Function() seen.Count = 3))
            Assert.All(seen, Sub(s) Assert.NotEmpty(s.Raw))
            Assert.All(seen, Sub(s) Assert.Empty(s.Volts))
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub CyclicAcquisitionRunsUntilStoppedFromTheMainForm()
        Dim form = Start()
        Try
            Dim seen = Watch(form)
            Find(Of CheckBox)(form, "chkCylic").Checked = True
            Type(form, "txtCount", "400")
            Click(form, "cmdStart")
            Assert.True(WaitFor(Function() seen.Count >= 5))
            ' A cyclic run keeps alternating low and high halves, and the count label rises by one
            ' with each event.
            Assert.Equal({"LowHalf", "HighHalf", "LowHalf", "HighHalf", "LowHalf"}, seen.Take(5).Select(Function(s) s.Status))
            Assert.Equal({"1", "2", "3", "4", "5"}, seen.Take(5).Select(Function(s) s.Count))
            Click(form, "cmdStop")
            ' Stop raises the terminate event before Click returns, since the last note is checked
            ' at once.
            Assert.Equal("Terminate", seen.Last().Status)
            Assert.True(Find(Of Button)(form, "cmdStart").Enabled)
            Assert.False(Find(Of Button)(form, "cmdStop").Enabled)
            Dim count = seen.Count
            WaitFor(Function() False, 200)
            ' After 200 ms, no further event may have been noted.
            Assert.Equal(count, seen.Count)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub DisplayFormStopsTheRunByButtonOrClosing()
        Dim form = Start()
        Try
            Dim seen = Watch(form)
            Find(Of CheckBox)(form, "chkCylic").Checked = True
            Type(form, "txtCount", "400")
            ' The run is stopped twice: once by the display's stop button and once by closing the
            ' display. Both must end the run in the same way.
            For Each stopIt In {Sub() Click(form.frmDisp, "cmdStop"), Sub() form.frmDisp.Close()}
                seen.Clear()
                Click(form, "cmdStart")
                Assert.True(WaitFor(Function() seen.Count >= 2))
                stopIt()
                ' DoEvents lets the close or click finish before anything is checked.
                Application.DoEvents()
                Assert.Equal("Terminate", seen.Last().Status)
                Assert.False(form.frmDisp.Visible)
                ' The display is only hidden, not disposed, so the second pass and the next run
                ' can show it again.
                Assert.False(form.frmDisp.IsDisposed)
                Assert.True(Find(Of Button)(form, "cmdStart").Enabled)
                Dim count = seen.Count
                WaitFor(Function() False, 200)
                Assert.Equal(count, seen.Count)
            Next
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub CyclicRunThatFallsBehindCountsAnOverrun()
        Dim form = Start()
        Try
            Dim seen = Watch(form)
            Find(Of CheckBox)(form, "chkCylic").Checked = True
            Type(form, "txtCount", "400")
            Click(form, "cmdStart")
            Assert.True(WaitFor(Function() seen.Count >= 1))
            ' The UI thread is kept busy for more than a whole buffer (400 samples at 1000 S/s).
            Threading.Thread.Sleep(600)
            Assert.True(WaitFor(Function() seen.Any(Function(s) s.Status = "Overrun")))
            ' The first overrun must set the overrun label to "1".
            Assert.Equal("1", seen.First(Function(s) s.Status = "Overrun").Overrun)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub NonNumericCountIsRefusedAndLeavesNothingRunning()
        Dim form = Start()
        Try
            Dim seen = Watch(form)
            Dim expected As String = Nothing
            Try
                ' The expected text comes from the same InvalidCastException that CType gives for
                ' "many". That way it matches the message in whatever language the runtime uses.
                Dim unused = CType("many", Integer)
            Catch ex As InvalidCastException
                expected = ex.Message
            End Try
            Type(form, "txtCount", "many")
            Using answered As New Dialogs()
                Click(form, "cmdStart")
                ' The cast error must be the only message shown.
                Assert.Equal({expected}, answered.Messages)
            End Using
            ' A refused count leaves Start enabled, the display hidden, and no event raised within
            ' 200 ms.
            Assert.True(Find(Of Button)(form, "cmdStart").Enabled)
            Assert.False(form.frmDisp.Visible)
            WaitFor(Function() False, 200)
            Assert.Empty(seen)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesTheForms()
        Dim form = Start()
        Click(form, "cmdExit")
        ' Exit disposes the display. The main form may be disposed or only hidden, so it is
        ' disposed here either way.
        Assert.True(form.frmDisp.IsDisposed)
        Assert.True(form.IsDisposed OrElse Not form.Visible)
        form.Dispose()
    End Sub

End Class
