Imports AI_MEMORY_SYNC
Imports AxPrineBex

Public Class AIMemorySyncTests

    ''' <summary>
    ''' Start shows Form1, selects a device, then types a sample rate of 1000 and a count of 16, so
    ''' that every test after it begins from the same device and acquisition settings.
    ''' </summary>
    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Click(form, "cmdSelectDevice")
        Type(form, "txtSampleRate", "1000")
        Type(form, "txtCount", "16")
        Return form
    End Function

    ''' <summary>
    ''' The display form held in frmDisp is disposed before the main form because it is a separate
    ''' form; the Exit test below checks that it gets disposed on its own.
    ''' </summary>
    Private Shared Sub Close(form As Form1)
        form.frmDisp.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Board returns the AxAdvAI control named axAICtrl, so each assertion compares the form's text
    ''' with what the board control itself reports.
    ''' </summary>
    Private Shared Function Board(form As Form) As AxAdvAI
        Return Find(Of AxAdvAI)(form, "axAICtrl")
    End Function

    <Fact>
    Public Sub SelectDeviceShowsTheBoard()
        Dim form As New Form1()
        Try
            form.Show()
            Application.DoEvents()
            Click(form, "cmdSelectDevice")
            Dim ai = Board(form)
            ' The device number and resolution are compared as ToString text because the form
            ' shows them in a text box and a label.
            Assert.Equal(ai.DeviceNumber.ToString(), Read(form, "txtDeviceNumber"))
            Assert.Equal(ai.DeviceName, Read(form, "labDeviceName"))
            Assert.Equal(ai.Resolution.ToString(), Read(form, "labResolution"))
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub AcquisitionListsTheFirstScanInVoltsByEachChannelsRange()
        Dim form = Start()
        Try
            Dim ai = Board(form)
            Click(form, "cmdSetRange")
            ' cmdSetRange opens the range dialog as its own form, so the test finds it among
            ' Application.OpenForms by its Name; Single fails the test if there is no such form or
            ' more than one.
            Dim dialog = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = "dlgGainRange")
            ' Channel 1, list item index 1, is set to 0..10 V. Each bound is followed by
            ' Dialogs.Leave so the dialog handles leaving that box before Exit is clicked.
            Find(Of ListView)(dialog, "lstViewGain").Items(1).Selected = True
            Type(dialog, "txtLoBound", "0")
            Dialogs.Leave(dialog, "txtLoBound")
            Type(dialog, "txtHiBound", "10")
            Dialogs.Leave(dialog, "txtHiBound")
            Click(dialog, "btnExit")

            Click(form, "cmdStart")
            Dim display = form.frmDisp
            Assert.True(display.Visible)
            Dim raw = display.lstRawData.Items.Cast(Of String)().Select(Function(h) Convert.ToInt32(h, 16)).ToArray()
            Dim volts = display.lstVoltage.Items.Cast(Of String)().Select(Function(v) CDbl(v)).ToArray()
            Assert.Equal(ai.ChannelScanCount, raw.Length)
            Assert.Equal(ai.ChannelScanCount, volts.Length)
            For i = 0 To raw.Length - 1
                Dim low, high As Double, gain As Integer
                ai.GetValueRange(ai.ChannelScanStart + i, low, high, gain)
                ' Expected volts are low + raw·(high−low)/(2^Resolution−1). For example, a 12-bit
                ' board over 0..10 V with raw 800 hex (2048) gives 2048·10/4095 ≈ 5.00122 V,
                ' checked to 5 decimals.
                Assert.Equal(low + raw(i) * (high - low) / (2 ^ ai.Resolution - 1), volts(i), 0.00001)
            Next
            Assert.InRange(volts(1), 0.0, 10.0)
            ' Whatever txtCount holds after Start must be a whole number of scans; for example, 16
            ' over a 4-channel scan gives 4 scans.
            Assert.Equal(0, CInt(Read(form, "txtCount")) Mod ai.ChannelScanCount)
            Assert.False(Find(Of Button)(form, "cmdStart").Enabled)
            Assert.True(Find(Of Button)(form, "cmdStop").Enabled)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub StopHidesTheValuesAndAllowsAnotherStart()
        Dim form = Start()
        Try
            Click(form, "cmdStart")
            Click(form, "cmdStop")
            ' Stop must hide the display and swap the button states back, so that Start can be
            ' clicked again.
            Assert.False(form.frmDisp.Visible)
            Assert.True(Find(Of Button)(form, "cmdStart").Enabled)
            Assert.False(Find(Of Button)(form, "cmdStop").Enabled)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesTheForms()
        Dim form = Start()
        ' Exit must dispose the display form; the test then disposes the main form itself, without
        ' the Try/Finally the other tests use.
        Click(form, "cmdExit")
        Assert.True(form.frmDisp.IsDisposed)
        form.Dispose()
    End Sub

End Class
