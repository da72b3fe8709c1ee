Imports DO_Soft

Public Class DOSoftTests

    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Board(form As Form1) As AxAdvDIOLib.AxAdvDIO
        Return Find(Of AxAdvDIOLib.AxAdvDIO)(form, "AxAdvDIO1")
    End Function

    ''' <summary>
    ''' Two DO ports are read from port 0, so index 0 of the result is port 0 and index 1 is port 1.
    ''' </summary>
    Private Shared Function DoPorts(form As Form1) As Byte()
        Dim data As Object = Nothing
        Assert.True(Board(form).ReadDoPorts(data, 0, 2))
        Return DirectCast(data, Byte())
    End Function

    <Fact>
    Public Sub SelectDeviceShowsNumberNameAndChannels()
        Using form = Start()
            Click(form, "btnSelDev")
            Assert.Equal("0", Read(form, "txtDevNum"))
            Assert.Equal(Board(form).DeviceName, Read(form, "txtDevName"))
            Dim channels = Find(Of ComboBox)(form, "cmbDoChannels")
            ' Sixteen channels, Chan0 to Chan15, cover the two eight-bit ports read by DoPorts.
            Assert.Equal(16, channels.Items.Count)
            Assert.Equal("Chan15", channels.Items(15))
        End Using
    End Sub

    <Fact>
    Public Sub WriteChannelSetsThatDoLine()
        Using form = Start()
            ' Channel 9 is bit 1 of port 1 (9 = 8 + 1), so writing 1 gives port bytes {0, 2}.
            Find(Of ComboBox)(form, "cmbDoChannels").SelectedIndex = 9
            Type(form, "txtOutChanValue", "1")
            Click(form, "btnWriteDoChan")
            Assert.Equal(New Byte() {0, 2}, DoPorts(form))
            Type(form, "txtOutChanValue", "0")
            Click(form, "btnWriteDoChan")
            Assert.Equal(New Byte() {0, 0}, DoPorts(form))
        End Using
    End Sub

    <Fact>
    Public Sub ReadBackShowsTheChannelWritten()
        Using form = Start()
            ' Channel 4 is written and read back as 1, while its neighbour, channel 5, must still
            ' read 0, so the read is per bit.
            Find(Of ComboBox)(form, "cmbDoChannels").SelectedIndex = 4
            Type(form, "txtOutChanValue", "1")
            Click(form, "btnWriteDoChan")
            Click(form, "btnReadDoChan")
            Assert.Equal("1", Read(form, "txtReadbackDoChan"))
            Find(Of ComboBox)(form, "cmbDoChannels").SelectedIndex = 5
            Click(form, "btnReadDoChan")
            Assert.Equal("0", Read(form, "txtReadbackDoChan"))
        End Using
    End Sub

    <Fact>
    Public Sub ChannelValueOtherThanZeroOrOneIsRefused()
        Using form = Start()
            ' An out-of-range number, an empty value and a non-digit are each refused; the message
            ' box is cleared first so each message is fresh.
            For Each value In {"7", "", "x"}
                Type(form, "txtErrMsg", "")
                Type(form, "txtOutChanValue", value)
                Click(form, "btnWriteDoChan")
                Assert.Equal("Parameter is Error", Read(form, "txtErrMsg"))
            Next
            ' None of the refused writes may reach the ports.
            Assert.Equal(New Byte() {0, 0}, DoPorts(form))
        End Using
    End Sub

    <Fact>
    Public Sub WritePortsTakesHexLowPortLast()
        Using form = Start()
            Type(form, "txtStartPort", "0")
            Type(form, "txtPortCount", "2")
            ' The last two hex digits go to the start port and earlier digits to the next port, so
            ' "1A2" gives port 0 = &HA2 and port 1 = &H1.
            Type(form, "txtDoPortsOutput", "1A2")
            Click(form, "btnWriteDoPorts")
            Assert.Equal(New Byte() {&HA2, &H1}, DoPorts(form))
        End Using
    End Sub

    <Fact>
    Public Sub WritePortsKeepsOnlyTheDigitsThePortsHold()
        Using form = Start()
            Type(form, "txtStartPort", "1")
            Type(form, "txtPortCount", "1")
            ' One port holds two hex digits, so "12c4" is cut to its last two, "c4". The box is
            ' rewritten with them unchanged in case, and port 0 is untouched.
            Type(form, "txtDoPortsOutput", "12c4")
            Click(form, "btnWriteDoPorts")
            Assert.Equal("Too much data for selected DO ports. Data optimized", Read(form, "txtErrMsg"))
            Assert.Equal("c4", Read(form, "txtDoPortsOutput"))
            Assert.Equal(New Byte() {0, &HC4}, DoPorts(form))
        End Using
    End Sub

    <Fact>
    Public Sub WritePortsRefusesNonHexAndMissingFields()
        Using form = Start()
            Type(form, "txtStartPort", "0")
            Type(form, "txtPortCount", "1")
            ' A non-hex G is refused outright rather than read as zero, unlike the DI mask fields.
            Type(form, "txtDoPortsOutput", "G1")
            Click(form, "btnWriteDoPorts")
            Assert.Equal("Parameters is Error!", Read(form, "txtErrMsg"))
            Type(form, "txtErrMsg", "")
            Type(form, "txtDoPortsOutput", "11")
            ' An empty port count is refused with the same message, and neither refused write
            ' changes the ports.
            Type(form, "txtPortCount", "")
            Click(form, "btnWriteDoPorts")
            Assert.Equal("Parameters is Error!", Read(form, "txtErrMsg"))
            Assert.Equal(New Byte() {0, 0}, DoPorts(form))
        End Using
    End Sub

    <Fact>
    Public Sub ReadBackPortsShowsHexHighPortFirst()
        Using form = Start()
            Type(form, "txtStartPort", "0")
            Type(form, "txtPortCount", "2")
            ' Three digits fill port 0 with &H0F and port 1 with &H05.
            Type(form, "txtDoPortsOutput", "50F")
            Click(form, "btnWriteDoPorts")
            ' The output box is cleared so the read-back value cannot simply be the text that was
            ' typed.
            Type(form, "txtDoPortsOutput", "")
            Click(form, "btnReadBackPorts")
            ' Read-back shows each port as two zero-padded hex digits, high port first, so the
            ' result is "050F".
            Assert.Equal("050F", Read(form, "txtReadBackPorts"))
        End Using
    End Sub

    <Fact>
    Public Sub RefusedWritesShowTheBoardsError()
        Using form = Start()
            Dim dio = Board(form)
            ' With no channel selected, the board refuses the write, and the form must show the
            ' board's own code and message.
            Find(Of ComboBox)(form, "cmbDoChannels").SelectedIndex = -1
            Type(form, "txtOutChanValue", "1")
            Click(form, "btnWriteDoChan")
            Assert.NotEqual(0, dio.LastErrorCode)
            Assert.Equal(CStr(dio.LastErrorCode), Read(form, "txtErrCde"))
            Assert.Equal(dio.LastErrorMessage, Read(form, "txtErrMsg"))
            Type(form, "txtErrMsg", "")
            ' Start port 5 lies outside the two ports the board accepted above, so the board
            ' refuses it and ports 0 and 1 stay zero.
            Type(form, "txtStartPort", "5")
            Type(form, "txtPortCount", "1")
            Type(form, "txtDoPortsOutput", "11")
            Click(form, "btnWriteDoPorts")
            Assert.Equal(dio.LastErrorMessage, Read(form, "txtErrMsg"))
            Assert.Equal(New Byte() {0, 0}, DoPorts(form))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        ' Exit alone must dispose the form, so it is not wrapped in Using.
        Dim form = Start()
        Click(form, "btnExit")
        Assert.True(form.IsDisposed)
    End Sub

End Class
