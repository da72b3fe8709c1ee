Imports DIOButton

Public Class DIOButtonTests

    ''' <summary>
    ''' Start only shows the form; the tests themselves choose whether to select a device.
    ''' </summary>
    Private Shared Function Start() As FrmMain
        Dim form As New FrmMain()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Board(form As FrmMain) As AxAdvDIOLib.AxAdvDIO
        Return Find(Of AxAdvDIOLib.AxAdvDIO)(form, "AdvDIO1")
    End Function

    ''' <summary>
    ''' The bit buttons are named AdvButton&lt;port&gt;_&lt;index&gt;; for example, AdvButton1_7 is
    ''' bit 7 of port 1.
    ''' </summary>
    Private Shared Function Bit(form As FrmMain, port As Integer, index As Integer) As AxADVBUTTONLib.AxAdvButton
        Return Find(Of AxADVBUTTONLib.AxAdvButton)(form, "AdvButton" & port & "_" & index)
    End Function

    ''' <summary>Clicks the button control as the user does, on the control it hosts.</summary>
    Private Shared Sub Press(button As AxADVBUTTONLib.AxAdvButton)
        ' The click goes to the control that the ActiveX button hosts, taken from GetOcx and cast
        ' to IButtonControl, and then messages are pumped so the form's handler runs.
        DirectCast(button.GetOcx(), IButtonControl).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The port value the eight lamps of a row show, bit 0 lowest.</summary>
    Private Shared Function Lamps(form As FrmMain, port As Integer) As Integer
        Dim value = 0
        For i = 0 To 7
            ' Each lit lamp adds its bit. For example, lamps 0 and 6 lit give 1 + 64 = 65, which
            ' is &H41.
            If Bit(form, port, i).Value Then value = value Or (1 << i)
        Next
        Return value
    End Function

    Private Shared Function Ports(form As FrmMain, output As Boolean) As Byte()
        Dim data As Object = Nothing
        If output Then
            ' Two ports starting at port 0 are read into an Object that comes back as a Byte
            ' array; the read call must return True.
            Assert.True(Board(form).ReadDoPorts(data, 0, 2))
        Else
            Assert.True(Board(form).ReadDiPorts(data, 0, 2))
        End If
        Return DirectCast(data, Byte())
    End Function

    ''' <summary>True when both rows of lamps and hex labels show the DI ports as the board reads them now.</summary>
    Private Shared Function ShowsInputs(form As FrmMain) As Boolean
        Dim di = Ports(form, False)
        ' The labels must hold Hex of each port, which is upper case with no leading zero; for
        ' example, 10 shows "A".
        Return Lamps(form, 0) = di(0) AndAlso Lamps(form, 1) = di(1) AndAlso
            Read(form, "lblPort0") = Hex(di(0)) AndAlso Read(form, "lblPort1") = Hex(di(1))
    End Function

    <Fact>
    Public Sub SelectDeviceTakesDiModeForABoardWithBothDirections()
        Using form = Start()
            ' DO is checked before selection, yet selecting the device must switch back to DI. DO
            ' must stay enabled, since the board has both directions, and the bit buttons must
            ' stay locked.
            Find(Of RadioButton)(form, "rbDO").Checked = True
            Click(form, "btnSelectDevice")
            Assert.Equal(Board(form).DeviceName, Read(form, "txtDeviceName"))
            Assert.True(Find(Of RadioButton)(form, "rbDI").Checked)
            Assert.True(Find(Of RadioButton)(form, "rbDO").Enabled)
            Assert.Equal("DI", Read(form, "Frame1"))
            Assert.False(Find(Of GroupBox)(form, "Frame4").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingModeFreesOrLocksTheBitButtons()
        Using form = Start()
            ' Frame4 and Frame5 must be enabled only in DO mode, and the caption of Frame1 must
            ' follow the chosen mode.
            Find(Of RadioButton)(form, "rbDO").Checked = True
            Assert.Equal("DO", Read(form, "Frame1"))
            Assert.True(Find(Of GroupBox)(form, "Frame4").Enabled)
            Assert.True(Find(Of GroupBox)(form, "Frame5").Enabled)
            Find(Of RadioButton)(form, "rbDI").Checked = True
            Assert.Equal("DI", Read(form, "Frame1"))
            Assert.False(Find(Of GroupBox)(form, "Frame4").Enabled)
            Assert.False(Find(Of GroupBox)(form, "Frame5").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DiModeShowsBothInputPortsAsTheyChange()
        Using form = Start()
            Assert.True(WaitFor(Function() ShowsInputs(form)))
            Dim first = Read(form, "lblPort0")
            ' Waiting for the port 0 label to change while the lamps and labels still match the
            ' board shows that the display keeps polling.
            Assert.True(WaitFor(Function() Read(form, "lblPort0") <> first AndAlso ShowsInputs(form)))
        End Using
    End Sub

    <Fact>
    Public Sub DiPollingWritesNothingToTheOutputs()
        Using form = Start()
            Dim first = Read(form, "lblPort0")
            Assert.True(WaitFor(Function() Read(form, "lblPort0") <> first))
            ' In DI mode, pressing a bit button must leave both output ports at 0.
            Press(Bit(form, 0, 0))
            Assert.Equal(New Byte() {0, 0}, Ports(form, True))
        End Using
    End Sub

    <Fact>
    Public Sub DoModeWritesTheToggledButtonsToTheirPort()
        Using form = Start()
            Find(Of RadioButton)(form, "rbDO").Checked = True
            Dim port0 = Lamps(form, 0)
            Dim port1 = Lamps(form, 1)
            Press(Bit(form, 0, 0))
            Press(Bit(form, 0, 6))
            ' Toggling bits 0 and 6 flips &H41 in port 0; for example, lamps at &H00 become &H41
            ' and the label shows "41". Port 1 must stay 0 until one of its own bits is pressed.
            Assert.Equal(New Byte() {CByte(port0 Xor &H41), 0}, Ports(form, True))
            Assert.Equal(Hex(port0 Xor &H41), Read(form, "lblPort0"))
            Press(Bit(form, 1, 7))
            ' Bit 7 of port 1 flips &H80 in that port only, and port 0 must keep its earlier
            ' value.
            Assert.Equal(New Byte() {CByte(port0 Xor &H41), CByte(port1 Xor &H80)}, Ports(form, True))
            Assert.Equal(Hex(port1 Xor &H80), Read(form, "lblPort1"))
        End Using
    End Sub

    <Fact>
    Public Sub LegendButtonsStayAsTheyAre()
        Using form = Start()
            Dim high = Find(Of AxADVBUTTONLib.AxAdvButton)(form, "AdvButtonHigh")
            Dim low = Find(Of AxADVBUTTONLib.AxAdvButton)(form, "AdvButtonLow")
            ' The High and Low legend buttons must keep their values when pressed.
            Press(high)
            Press(low)
            Assert.True(high.Value)
            Assert.False(low.Value)
        End Using
    End Sub

End Class
