Imports AI_FILE_ASYNC
Imports AxPrineBex

Public Class AIFileAsyncTests

    ''' <summary>
    ''' Chooses a device and sets channels 0 and 1 at 1000 samples. With two channels, each scan
    ''' takes two samples, so a count of 40 gives the 20 scans the tests check.
    ''' </summary>
    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Click(form, "btnSelectDevice")
        Type(form, "channelStart", "0")
        Type(form, "channelCount", "2")
        Type(form, "sampleRate", "1000")
        Return form
    End Function

    Private Shared Function Board(form As Form) As AxAdvAI
        Return Find(Of AxAdvAI)(form, "axAIControl1")
    End Function

    ''' <summary>The display form the program shows, once it is there; closed by the caller.</summary>
    Private Shared Function Display() As Form
        ' The wait's result is ignored. If the display never appears, Single on the next line
        ' throws instead, and it also throws if more than one visible display is open.
        WaitFor(Function() Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = "formDisplay" AndAlso f.Visible))
        Return Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = "formDisplay" AndAlso f.Visible)
    End Function

    <Fact>
    Public Sub SelectDeviceShowsTheBoard()
        Using form As New Form1()
            form.Show()
            Application.DoEvents()
            Click(form, "btnSelectDevice")
            Dim ai = Board(form)
            Assert.Equal(ai.DeviceNumber.ToString(), Read(form, "devNumber"))
            Assert.Equal(ai.DeviceName, Read(form, "devName"))
            Assert.Equal(ai.Resolution.ToString(), Read(form, "devResolution"))
        End Using
    End Sub

    <Fact>
    Public Sub AcquisitionToTheChosenFileIsConvertedAndShownWhenDone()
        Using files As New FileChecks(), form = Start()
            Dim ai = Board(form)
            ' Before acquiring, FileChecks.SetChannel1ToZeroToTen answers the range dialog.
            Using New Dialogs(AddressOf FileChecks.SetChannel1ToZeroToTen)
                Click(form, "btnSetRange")
            End Using
            Type(form, "dataCount", "40")
            ' The file dialog is answered with run.dat. The converted text is then expected beside
            ' it as run.txt.
            Using New Dialogs(Dialogs.ChooseFile(files.PathOf("run.dat")))
                Click(form, "btnStart")
            End Using
            ' 40 is a whole number of two-sample scans, so the count box keeps what was typed.
            Assert.Equal("40", Read(form, "dataCount"))
            Dim shown = Display()
            Dim text = files.PathOf("run.txt")
            ' CheckConverted returns the number of scans in the text file: 40 samples / 2 channels
            ' = 20.
            Assert.Equal(20, FileChecks.CheckConverted(text, ai))
            ' The display must show the converted file's text.
            FileChecks.CheckShown(text, Find(Of RichTextBox)(shown, "richTextBox1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub RawFileWithAnUpperCaseExtensionIsKeptAndConvertedBesideIt()
        Using files As New FileChecks(), form = Start()
            Type(form, "dataCount", "40")
            Using New Dialogs(Dialogs.ChooseFile(files.PathOf("RUN.DAT")))
                Click(form, "btnStart")
            End Using
            Display()
            ' The upper-case DAT extension is still replaced, giving RUN.txt beside RUN.DAT.
            Assert.Equal(20, FileChecks.CheckConverted(files.PathOf("RUN.txt"), Board(form)))
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheAcquisitionEarlyAndConvertsWhatWasTaken()
        Using files As New FileChecks(), form = Start()
            Dim ai = Board(form)
            ' The count is large enough that the run is still going after the 200 ms pause, so
            ' Stop ends it early.
            Type(form, "dataCount", "100000")
            Using New Dialogs(Dialogs.ChooseFile(files.PathOf("early.dat")))
                Click(form, "btnStart")
            End Using
            WaitFor(Function() False, 200)
            Click(form, "btnStop")
            Dim shown = Display()
            Dim scans = FileChecks.CheckConverted(files.PathOf("early.txt"), ai)
            ' A full run would give 100000 \ 2 = 50000 scans. Stopping early must leave at least
            ' one and at most 49999.
            Assert.InRange(scans, 1, 100000 \ 2 - 1)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertFileWritesAndShowsTheTextOfAnExistingFile()
        Using files As New FileChecks(), form = Start()
            Dim ai = Board(form)
            ai.ChannelScanStart = 0
            ' The raw file is written by the board itself, using the same two channels the
            ' conversion reads: 10 samples, so 5 scans.
            ai.ChannelScanCount = 2
            Dim raw = files.PathOf("old.dat")
            ai.AcquireBulkDataToFile(10, raw, 0, True)
            Using New Dialogs(Dialogs.ChooseFile(raw))
                Click(form, "BtnConvertFile")
            End Using
            Dim shown = Display()
            Dim text = files.PathOf("old.txt")
            Assert.Equal(5, FileChecks.CheckConverted(text, ai))
            FileChecks.CheckShown(text, Find(Of RichTextBox)(shown, "richTextBox1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub NonNumericCountGivesTheMessageBeforeAnyFileIsChosen()
        Using form = Start()
            Dim ai = Board(form)
            Dim fileDialogs = 0
            Dim terminated = 0
            ' Counts file dialogs and terminate events, so the test can show that neither an
            ' acquisition nor a file choice began.
            AddHandler ai.OnTerminate, Sub(s, e) terminated += 1
            Type(form, "dataCount", "lots")
            Using answered As New Dialogs(Sub(dialog)
                                              fileDialogs += 1
                                              dialog.Close()
                                          End Sub)
                Click(form, "btnStart")
                ' The expected text comes from the same FormatException that Convert.ToInt32
                ' raises for "lots". That way it matches the message in whatever language the
                ' runtime uses.
                Assert.Equal({Assert.Throws(Of FormatException)(Function() Convert.ToInt32("lots")).Message}, answered.Messages)
            End Using
            ' The message must appear before any file dialog opens. After 200 ms, no acquisition
            ' may have ended either.
            Assert.Equal(0, fileDialogs)
            WaitFor(Function() False, 200)
            Assert.Equal(0, terminated)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        Dim form = Start()
        ' Exit disposes the form, so this test does not wrap it in Using.
        Click(form, "BtnExit")
        Assert.True(form.IsDisposed)
    End Sub

End Class
