Imports AI_SCAN
Imports AxPrineBex

Public Class AIScanTests

    ''' <summary>
    ''' Start shows Form1 and clicks btnSelectDevice, so every test after it works on a selected
    ''' board.
    ''' </summary>
    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Click(form, "btnSelectDevice")
        Return form
    End Function

    Private Shared Function Board(form As Form) As AxAdvAI
        Return Find(Of AxAdvAI)(form, "axAICtrl")
    End Function

    ''' <summary>Opens frmGainRange from the main form and works it with the given steps before its Exit.</summary>
    Private Shared Function InRangeDialog(form As Form, steps As Action(Of Form)) As Dialogs
        ' The Dialogs answerer is created before btnInputRange is clicked, so its handler is
        ' already in place when frmGainRange opens. It ignores forms with any other name, runs the
        ' caller's steps and then clicks Exit. It is returned so that the caller can dispose it
        ' with Using and read its Messages.
        Dim answerer As New Dialogs(Sub(dialog)
                                       If dialog.Name <> "frmGainRange" Then Return
                                       steps(dialog)
                                       Click(dialog, "btnExit")
                                   End Sub)
        Click(form, "btnInputRange")
        Return answerer
    End Function

    ''' <summary>
    ''' Each ListView row becomes an array of its subitem texts. The tests read column 0 as the
    ''' channel name, column 1 as raw hex ending in " H" and column 2 as volts ending in V.
    ''' </summary>
    Private Shared Function Rows(form As Form) As String()()
        Return Find(Of ListView)(form, "lstViewScanValue").Items.Cast(Of ListViewItem)() _
            .Select(Function(item) item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()).ToArray()
    End Function

    <Fact>
    Public Sub SelectDeviceShowsTheBoardAndItsScan()
        Using form As New Form1()
            form.Show()
            Application.DoEvents()
            ' Str puts a leading space before a non-negative number, so the selected device number
            ' is also formatted with Str to match the box; before any selection the box holds
            ' Str(-1).
            Assert.Equal(Str(-1), Read(form, "txtDeviceNum"))
            Click(form, "btnSelectDevice")
            Dim ai = Board(form)
            Assert.Equal(Str(ai.DeviceNumber), Read(form, "txtDeviceNum"))
            Assert.Equal(ai.DeviceName, Read(form, "labDeviceName"))
            Assert.Equal(CStr(ai.Resolution), Read(form, "labResolution"))
            Assert.Equal(CStr(ai.ChannelScanStart), Read(form, "txtScanStart"))
            Assert.Equal(CStr(ai.ChannelScanCount), Read(form, "txtScanNumber"))
        End Using
    End Sub

    <Fact>
    Public Sub GetValueListsEachScannedChannelRawAndInVolts()
        Using form = Start()
            Dim ai = Board(form)
            ' A scan starting at channel 2 with 3 channels must list exactly Channel2, Channel3
            ' and Channel4, in that order.
            Type(form, "txtScanStart", "2")
            Type(form, "txtScanNumber", "3")
            Click(form, "btnGetValue")
            Dim listed = Rows(form)
            Assert.Equal({"Channel2", "Channel3", "Channel4"}, listed.Select(Function(r) r(0)))
            For i = 0 To 2
                Dim low, high As Double, gain As Integer
                ai.GetValueRange(2 + i, low, high, gain)
                ' Raw and volts come from two reads a moment apart: each is a whole step of the
                ' board's resolution over the channel's range, and the two lie close together.
                Dim steps = 2 ^ ai.Resolution - 1
                Dim raw = Convert.ToInt32(listed(i)(1).Replace(" H", ""), 16)
                Dim volts = CDbl(listed(i)(2).TrimEnd("V"c))
                Assert.InRange(raw, 0, steps)
                ' The volts must sit on a whole step to 3 decimals. For example, 5.00122 V on a
                ' 12-bit board over 0..10 V is 2048.0 steps. The next line only asks the raw value
                ' and the volts to agree to 1 decimal.
                Assert.Equal(Math.Round((volts - low) / (high - low) * steps), (volts - low) / (high - low) * steps, 3)
                Assert.Equal(low + raw * (high - low) / steps, volts, 1)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DifferentialPairTakesOnePlaceInTheScan()
        Using form = Start()
            ' The steps select channel 0 and click the differential button; the Using block ends
            ' straight after, once Exit has closed the dialog.
            Using InRangeDialog(form, Sub(dialog)
                                          Find(Of ListView)(dialog, "lstViewGain").Items(0).Selected = True
                                          Find(Of RadioButton)(dialog, "radDifferential").PerformClick()
                                      End Sub)
            End Using
            Type(form, "txtScanStart", "0")
            Type(form, "txtScanNumber", "3")
            Click(form, "btnGetValue")
            ' With channel 0 differential, its pair takes one place, so a 3-channel scan from 0
            ' lists Channel0, Channel2 and Channel3, and Channel1 is skipped.
            Assert.Equal({"Channel0", "Channel2", "Channel3"}, Rows(form).Select(Function(r) r(0)))
            Dim ai = Board(form)
            ' Setting ChannelNow makes ChannelSignalConnection read channel 1, the pair's second
            ' member, which must report the value 1.
            ai.ChannelNow = 1
            Assert.Equal(1, ai.ChannelSignalConnection)
        End Using
    End Sub

    <Fact>
    Public Sub RangeDialogSetsTheSelectedChannelsRange()
        Using form = Start()
            Dim ai = Board(form)
            Dim shown As String = Nothing
            Using InRangeDialog(form, Sub(dialog)
                                          ' Channel 2 is set to 0..10 V. Only txtHiBound is left
                                          ' through Dialogs.Leave. The fourth column of the list
                                          ' is read inside the steps because the dialog is closed
                                          ' once they return.
                                          Find(Of ListView)(dialog, "lstViewGain").Items(2).Selected = True
                                          Type(dialog, "txtLowBound", "0")
                                          Type(dialog, "txtHiBound", "10")
                                          Dialogs.Leave(dialog, "txtHiBound")
                                          shown = Find(Of ListView)(dialog, "lstViewGain").Items(2).SubItems(3).Text
                                      End Sub)
            End Using
            Dim low, high As Double, gain As Integer
            ai.GetValueRange(2, low, high, gain)
            Assert.Equal({0.0, 10.0}, {low, high})
            ai.ChannelNow = 2
            ' ChannelNow = 2 makes DataValueRange describe channel 2, and that text must match
            ' what the dialog listed.
            Assert.Equal(ai.DataValueRange, shown)
        End Using
    End Sub

    <Fact>
    Public Sub RefusedRangeLandsInTheCallersErrorBoxes()
        Using form = Start()
            Dim ai = Board(form)
            ' Setting only the high bound of channel 1 to 7 is expected to be refused. Exactly one
            ' message box must appear, holding the board's last error message.
            Using answered = InRangeDialog(form, Sub(dialog)
                                                    Find(Of ListView)(dialog, "lstViewGain").Items(1).Selected = True
                                                    Type(dialog, "txtHiBound", "7")
                                                    Dialogs.Leave(dialog, "txtHiBound")
                                                End Sub)
                Assert.Equal({ai.LastErrorMessage}, answered.Messages)
            End Using
            ' The same error must also reach the main form: its code box and message box must show
            ' the board's last code and message.
            Assert.NotEqual(0, ai.LastErrorCode)
            Assert.Equal(CStr(ai.LastErrorCode), Read(form, "txtErrorCode"))
            Assert.Equal(ai.LastErrorMessage, Read(form, "txtErrorMessage"))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        ' exitBut must close and dispose the form, so this test uses no Using block.
        Dim form = Start()
        Click(form, "exitBut")
        Assert.True(form.IsDisposed)
    End Sub

End Class
