Imports AI_FILE_SYNC
Imports AxPrineBex

Public Class AIFileSyncTests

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

    ''' <summary>Answers the file dialog with the path and notes the text the modal display shows before closing it.</summary>
    Private Shared Function Answer(path As String, shown As List(Of String)) As Action(Of Form)
        ' One handler answers both modal windows the program opens. The display, found by its
        ' name, has its text recorded and is then closed with its exit button. Any other window is
        ' answered as the file dialog with the given path.
        Return Sub(dialog)
                   If dialog.Name = "formDisplay" Then
                       shown.Add(Find(Of RichTextBox)(dialog, "richTextBox1").Text)
                       Click(dialog, "btnExit")
                   Else
                       Dialogs.ChooseFile(path)(dialog)
                   End If
               End Sub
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
    Public Sub StartAcquiresConvertsAndShowsInOnePress()
        Using files As New FileChecks(), form = Start()
            Dim ai = Board(form)
            Using New Dialogs(AddressOf FileChecks.SetChannel1ToZeroToTen)
                Click(form, "btnSetRange")
            End Using
            Type(form, "dataCount", "40")
            Dim shown As New List(Of String)
            ' Start acquires, converts and shows the display modally, all within one click. When
            ' Click returns, the display has already been answered once.
            Using New Dialogs(Answer(files.PathOf("run.dat"), shown))
                Click(form, "btnStart")
            End Using
            Dim text = files.PathOf("run.txt")
            Assert.Equal(20, FileChecks.CheckConverted(text, ai))
            ' Single also checks that the display was shown exactly once.
            FileChecks.CheckShown(text, shown.Single())
            ' 40 samples are a whole number of two-channel scans, so the count box keeps what was
            ' typed.
            Assert.Equal("40", Read(form, "dataCount"))
            ' Closing the modal display gives the main form back.
            Assert.True(form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertFileWritesAndShowsTheTextOfAnExistingFile()
        Using files As New FileChecks(), form = Start()
            Dim ai = Board(form)
            ai.ChannelScanStart = 0
            ai.ChannelScanCount = 2
            Dim raw = files.PathOf("old.dat")
            ' The board writes 10 samples over the two channels, so the converted file must hold 5
            ' scans.
            ai.AcquireBulkDataToFile(10, raw, 0, True)
            Dim shown As New List(Of String)
            Using New Dialogs(Answer(raw, shown))
                Click(form, "BtnConvertFile")
            End Using
            Dim text = files.PathOf("old.txt")
            Assert.Equal(5, FileChecks.CheckConverted(text, ai))
            FileChecks.CheckShown(text, shown.Single())
        End Using
    End Sub

    <Fact>
    Public Sub ConvertFileWithAnUpperCaseExtensionKeepsTheRawFile()
        Using files As New FileChecks(), form = Start()
            Dim ai = Board(form)
            ai.ChannelScanStart = 0
            ai.ChannelScanCount = 2
            Dim raw = files.PathOf("OLD.DAT")
            ai.AcquireBulkDataToFile(10, raw, 0, True)
            ' The raw bytes are kept so the test can show that converting an upper-case .DAT file
            ' leaves the raw file unchanged.
            Dim rawBytes = IO.File.ReadAllBytes(raw)
            Using New Dialogs(Answer(raw, New List(Of String)))
                Click(form, "BtnConvertFile")
            End Using
            Assert.Equal(rawBytes, IO.File.ReadAllBytes(raw))
            ' The text file goes beside the raw file as OLD.txt.
            Assert.Equal(5, FileChecks.CheckConverted(files.PathOf("OLD.txt"), ai))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        Dim form = Start()
        ' Exit disposes the form, so there is no Using here.
        Click(form, "BtnExit")
        Assert.True(form.IsDisposed)
    End Sub

End Class
