Imports DI_Pattern
Imports AxAdvDIOLib

''' <summary>
''' Each test builds a fresh form, drives it only through its controls, and checks the outcome
''' against the AxAdvDIO control's own getters, so a mismatch shows whether the form or the board is
''' at fault.
''' </summary>
Public Class DIPatternTests

    ''' <summary>
    ''' Application.DoEvents processes the queued window messages, so the form's load work has run
    ''' before a test touches any control.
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

    ''' <summary>
    ''' Values go in as raw strings so tests can feed lowercase or non-hex text; only the first
    ''' listed port is ever set, and the check box is set before Set is clicked so the click sees
    ''' the intended state.
    ''' </summary>
    Private Shared Sub SetPort(form As Form1, mask As String, pattern As String, start As String, count As String, Optional enable As Boolean = True)
        Find(Of ComboBox)(form, "lstDiPMPorts").SelectedIndex = 0
        Type(form, "txtMask", mask)
        Type(form, "txtPattern", pattern)
        Type(form, "txtPortStart", start)
        Type(form, "txtPortCount", count)
        Find(Of CheckBox)(form, "chkEnable").Checked = enable
        Click(form, "btnSet")
    End Sub

    ''' <summary>The setting of the first port listed.</summary>
    Private Shared Function Setting(form As Form1) As Integer()
        ' The array order mask, pattern, enabled, scanStart, scanCount is what tests index into:
        ' s(0) is the mask and s(4) the scan count.
        Dim mask, pattern, enabled, scanStart, scanCount As Integer
        ' The port number is read from the item text from its fifth character on, for example
        ' "Port03" gives "03" and so 3.
        Dim port = CInt(Mid(Find(Of ComboBox)(form, "lstDiPMPorts").Items(0), 5))
        Assert.True(Board(form).GetDiPatternMatchSetting(port, mask, pattern, enabled, scanStart, scanCount))
        Return {mask, pattern, enabled, scanStart, scanCount}
    End Function

    <Fact>
    Public Sub SelectDeviceListsThePatternMatchPorts()
        Using form = Start()
            Click(form, "btnSelDev")
            Assert.Equal("0", Read(form, "txtDevNum"))
            Assert.Equal(Board(form).DeviceName, Read(form, "txtDevName"))
            Dim expected As New List(Of String)
            For port = 0 To Board(form).DiPortCount - 1
                ' A port is expected in the list only when the board's getter accepts it, named
                ' with two digits, for example port 7 gives "Port07".
                If Board(form).GetDiPatternMatchSetting(port, 0, 0, 0, 0, 0) Then expected.Add("Port" & Format(port, "00"))
            Next
            ' Guards against a vacuous pass when the board offers no pattern-match port and the
            ' list is also empty.
            Assert.NotEmpty(expected)
            Assert.Equal(expected, Find(Of ComboBox)(form, "lstDiPMPorts").Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAPortShowsItsSetting()
        Using form = Start()
            ' The setting is made on the board before the device is selected, so the fields can
            ' only match if the form reads them back.
            Assert.True(Board(form).AssignDiPatternMatchDiScanRange(0, 0, 2))
            Assert.True(Board(form).SetDiPatternMatch(0, &H5, &H3C))
            Board(form).EnableDiPatternMatch(0, True)
            Click(form, "btnSelDev")
            Dim s = Setting(form)
            ' Hex gives uppercase with no leading zeros, for example 60 gives "3C", so the text
            ' box must show the same form.
            Assert.Equal(Hex(s(0)), Read(form, "txtMask"))
            Assert.Equal(Hex(s(1)), Read(form, "txtPattern"))
            ' The board reports enabled as an integer; any nonzero value must show as a ticked
            ' box.
            Assert.Equal(s(2) <> 0, Find(Of CheckBox)(form, "chkEnable").Checked)
            Assert.Equal(CStr(s(3)), Read(form, "txtPortStart"))
            Assert.Equal(CStr(s(4)), Read(form, "txtPortCount"))
        End Using
    End Sub

    <Fact>
    Public Sub SetSendsMaskPatternScanRangeAndEnableAndUncheckedOnlyDisables()
        Using form = Start()
            SetPort(form, "3c", "14", "0", "2")
            ' Lowercase "3c" is accepted, and a ticked box sends enabled as 1 together with scan
            ' start 0 and count 2.
            Assert.Equal({&H3C, &H14, 1, 0, 2}, Setting(form))
            SetPort(form, "1", "1", "1", "1", enable:=False)
            ' After the second Set with the box unticked, mask, pattern and range keep their first
            ' values and only enabled drops to 0.
            Assert.Equal({&H3C, &H14, 0, 0, 2}, Setting(form))
        End Using
    End Sub

    <Fact>
    Public Sub MaskAndPatternAreReadAsHexWithNonHexDigitsAsZero()
        Using form = Start()
            SetPort(form, "g", "Fz", "0", "1")
            Assert.Equal(0, Setting(form)(0))
            ' "Fz" gives &HF0, that is 240: z counts as a zero digit rather than ending the
            ' number, and "g" alone gives 0.
            Assert.Equal(&HF0, Setting(form)(1))
        End Using
    End Sub

    <Fact>
    Public Sub StartCountsPatternMatchesAndShowsTheScannedPorts()
        Using form = Start()
            Dim seen = 0
            Dim last As _IAdvDIOEvents_OnDiPatternMatchEvent = Nothing
            ' The test's own handler counts the board's events independently, so the form's
            ' counter can be checked against it.
            AddHandler Board(form).OnDiPatternMatch,
                Sub(sender, e)
                    seen += 1
                    last = e
                End Sub
            SetPort(form, "0F", "5", "0", "2")
            Click(form, "btnStart")
            ' Assert.True fails the test if two events never arrive.
            Assert.True(WaitFor(Function() seen >= 2))
            Assert.Equal(CStr(seen), Read(form, "txtPatternCount"))
            Dim list = Find(Of ListView)(form, "lstPortScan")
            Assert.Equal(2, last.scanCount)
            Assert.Equal(last.scanCount, list.Items.Count)
            For i = 0 To last.scanCount - 1
                ' Each row shows one scanned port, for example data 5 at port 0 gives "Port00"
                ' with "5 H" in the second column.
                Assert.Equal("Port" & Format(last.scanStart + i, "00"), list.Items(i).Text)
                Assert.Equal(Hex(last.data(i)) & " H", list.Items(i).SubItems(1).Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheEvents()
        Using form = Start()
            SetPort(form, "1", "1", "0", "1")
            Click(form, "btnStart")
            ' Val of an empty or non-numeric counter is 0, so this waits for the first event to be
            ' counted.
            Assert.True(WaitFor(Function() Val(Read(form, "txtPatternCount")) > 0))
            Click(form, "btnStop")
            Dim count = Read(form, "txtPatternCount")
            ' The condition is never true, so this only serves as a half-second pause in which a
            ' stray event would change the counter.
            WaitFor(Function() False, 500)
            Assert.Equal(count, Read(form, "txtPatternCount"))
            Assert.True(Find(Of Button)(form, "btnStart").Enabled)
            Assert.False(Find(Of Button)(form, "btnStop").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ScanRangeBeyondThePortsIsRefusedWithTheBoardsError()
        Using form = Start()
            Dim before = Setting(form)
            ' Start 1 with count 2 reaches past the board's ports, so the board refuses it.
            SetPort(form, "FF", "0", "1", "2")
            Assert.Equal(before(3), Setting(form)(3))
            Assert.Equal(before(4), Setting(form)(4))
            ' Enabled must also be unchanged, so a refused range keeps the ticked box from being
            ' applied.
            Assert.Equal(before(2), Setting(form)(2))
            ' The refused call is repeated directly to obtain the board's error code and message,
            ' which the form must already show.
            Assert.False(Board(form).AssignDiPatternMatchDiScanRange(0, 1, 2))
            Assert.NotEqual(0, Board(form).LastErrorCode)
            Assert.Equal(CStr(Board(form).LastErrorCode), Read(form, "txtErrCde"))
            Assert.Equal(Board(form).LastErrorMessage, Read(form, "txtErrMsg"))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        ' No Using block here: Exit must dispose the form itself, and it is clicked while events
        ' are running.
        Dim form = Start()
        Click(form, "btnStart")
        Click(form, "btnExit")
        Assert.True(form.IsDisposed)
    End Sub

End Class
