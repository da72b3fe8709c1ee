Imports DI_Status_Change
Imports AxAdvDIOLib

''' <summary>
''' These tests mirror the pattern-match tests for status change, but here ports are chosen by list
''' index and read by port number, so they assume index n lists port n.
''' </summary>
Public Class DIStatusChangeTests

    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Board(form As Form1) As AxAdvDIO
        Return Find(Of AxAdvDIO)(form, "AxAdvDIO1")
    End Function

    ''' <summary>
    ''' The list index is selected first, so the mask, range and enable entered afterwards apply to
    ''' that port when Set is clicked.
    ''' </summary>
    Private Shared Sub SetPort(form As Form1, index As Integer, mask As String, start As String, count As String, Optional enable As Boolean = True)
        Find(Of ComboBox)(form, "lstDiPMPorts").SelectedIndex = index
        Type(form, "txtMask", mask)
        Type(form, "txtPortStart", start)
        Type(form, "txtPortCount", count)
        Find(Of CheckBox)(form, "chkEnable").Checked = enable
        Click(form, "btnSet")
    End Sub

    ''' <summary>
    ''' The order mask, enabled, scanStart, scanCount fixes the indices used below: s(1) is enabled
    ''' and s(3) the count.
    ''' </summary>
    Private Shared Function Setting(form As Form1, port As Integer) As Integer()
        Dim mask, enabled, scanStart, scanCount As Integer
        Assert.True(Board(form).GetDiStatusChangeSetting(port, mask, enabled, scanStart, scanCount))
        Return {mask, enabled, scanStart, scanCount}
    End Function

    <Fact>
    Public Sub SelectDeviceListsTheStatusChangePorts()
        Using form = Start()
            Click(form, "btnSelDev")
            Assert.Equal("0", Read(form, "txtDevNum"))
            Assert.Equal(Board(form).DeviceName, Read(form, "txtDevName"))
            Dim expected As New List(Of String)
            For port = 0 To Board(form).DiPortCount - 1
                ' A port is expected when the status-change getter accepts it, for example port 2
                ' gives "Port02".
                If Board(form).GetDiStatusChangeSetting(port, 0, 0, 0, 0) Then expected.Add("Port" & Format(port, "00"))
            Next
            ' Without this check, an empty list on a board with no status-change port would pass.
            Assert.NotEmpty(expected)
            Assert.Equal(expected, Find(Of ComboBox)(form, "lstDiPMPorts").Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAPortShowsItsSetting()
        Using form = Start()
            ' Port 1 is configured on the board first, and only then is its list index selected,
            ' so the fields must come from the board.
            Assert.True(Board(form).AssignDiStatusChangeDiScanRange(1, 0, 2))
            Assert.True(Board(form).SetDiStatusChange(1, &H3C))
            Board(form).EnableDiStatusChange(1, True)
            ' No Set or Select Device click is made: the selection change alone must fill the
            ' fields.
            Find(Of ComboBox)(form, "lstDiPMPorts").SelectedIndex = 1
            Dim s = Setting(form, 1)
            Assert.Equal(Hex(s(0)), Read(form, "txtMask"))
            Assert.Equal(s(1) <> 0, Find(Of CheckBox)(form, "chkEnable").Checked)
            Assert.Equal(CStr(s(2)), Read(form, "txtPortStart"))
            Assert.Equal(CStr(s(3)), Read(form, "txtPortCount"))
        End Using
    End Sub

    <Fact>
    Public Sub SetSendsMaskScanRangeAndEnableAndUncheckedOnlyDisables()
        Using form = Start()
            SetPort(form, 1, "3c", "0", "2")
            ' Lowercase "3c" gives &H3C; the ticked box sends enabled 1 with range start 0, count
            ' 2.
            Assert.Equal({&H3C, 1, 0, 2}, Setting(form, 1))
            SetPort(form, 1, "1", "1", "1", enable:=False)
            ' The unticked second Set leaves the mask and range from the first and only clears
            ' enabled.
            Assert.Equal({&H3C, 0, 0, 2}, Setting(form, 1))
        End Using
    End Sub

    <Fact>
    Public Sub MaskIsReadAsTwoHexDigitsWithNonHexDigitsAsZero()
        Using form = Start()
            SetPort(form, 0, "f", "0", "1")
            ' A single digit keeps its own value: "f" gives 15, not 240.
            Assert.Equal(&HF, Setting(form, 0)(0))
            SetPort(form, 0, "Fz", "0", "1")
            ' With two characters the first is the high digit and the non-hex z counts as 0, so
            ' "Fz" gives &HF0, that is 240.
            Assert.Equal(&HF0, Setting(form, 0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub StartCountsStatusChangesAndShowsTheScannedPorts()
        Using form = Start()
            Dim seen = 0
            Dim last As _IAdvDIOEvents_OnDiStatusChangeEvent = Nothing
            AddHandler Board(form).OnDiStatusChange,
                Sub(sender, e)
                    ' In a single-line If, both statements after the colon belong to Then, so only
                    ' port 0 events are counted and kept.
                    If e.port = 0 Then seen += 1 : last = e
                End Sub
            SetPort(form, 0, "FF", "0", "2")
            Click(form, "btnStart")
            ' The test waits for three events on port 0, and the form's counter must match that
            ' count.
            Assert.True(WaitFor(Function() seen >= 3))
            Assert.Equal(CStr(seen), Read(form, "txtStatusChCount"))
            Dim list = Find(Of ListView)(form, "lstPortScan")
            Assert.Equal(2, last.scanCount)
            Assert.Equal(last.scanCount, list.Items.Count)
            For i = 0 To last.scanCount - 1
                Assert.Equal("Port" & Format(last.scanStart + i, "00"), list.Items(i).Text)
                Assert.Equal(Hex(last.data(i)) & " H", list.Items(i).SubItems(1).Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheEvents()
        Using form = Start()
            SetPort(form, 0, "FF", "0", "1")
            Click(form, "btnStart")
            ' Val turns the counter text into a number, so an empty box counts as 0 until the
            ' first event.
            Assert.True(WaitFor(Function() Val(Read(form, "txtStatusChCount")) > 0))
            Click(form, "btnStop")
            Dim count = Read(form, "txtStatusChCount")
            ' The never-true condition makes this a plain half-second pause, during which the
            ' counter must not move.
            WaitFor(Function() False, 500)
            Assert.Equal(count, Read(form, "txtStatusChCount"))
            Assert.True(Find(Of Button)(form, "btnStart").Enabled)
            Assert.False(Find(Of Button)(form, "btnStop").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ScanRangeBeyondThePortsIsRefusedWithTheBoardsError()
        Using form = Start()
            Dim before = Setting(form, 0)
            ' Start 1 with count 2 goes beyond the ports, so the board keeps port 0's previous
            ' range.
            SetPort(form, 0, "FF", "1", "2")
            Assert.Equal(before(2), Setting(form, 0)(2))
            Assert.Equal(before(3), Setting(form, 0)(3))
            ' The refused Set must not enable the port either, even though the box was ticked.
            Assert.Equal(before(1), Setting(form, 0)(1))
            ' The refused range is repeated on the board to obtain the error the form is expected
            ' to display.
            Assert.False(Board(form).AssignDiStatusChangeDiScanRange(0, 1, 2))
            Assert.NotEqual(0, Board(form).LastErrorCode)
            Assert.Equal(CStr(Board(form).LastErrorCode), Read(form, "txtErrCde"))
            Assert.Equal(Board(form).LastErrorMessage, Read(form, "txtErrMsg"))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        ' Without Using, the form must be disposed by the Exit click alone.
        Dim form = Start()
        Click(form, "btnStart")
        Click(form, "btnExit")
        Assert.True(form.IsDisposed)
    End Sub

End Class
