Imports AxPrineBex

''' <summary>What the file programs' tests share: a folder of their own, the range they set and the check of a converted file.</summary>
Public NotInheritable Class FileChecks
    Implements IDisposable

    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "ai-tests-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
    End Sub

    Public Function PathOf(name As String) As String
        Return IO.Path.Combine(Folder, name)
    End Function

    ''' <summary>In the range dialog: channel 1 to 0..10 V, then Exit.</summary>
    Public Shared Sub SetChannel1ToZeroToTen(dialog As Form)
        Find(Of ListView)(dialog, "lstViewGain").Items(1).Selected = True
        Type(dialog, "txtLoBound", "0")
        Dialogs.Leave(dialog, "txtLoBound")
        Type(dialog, "txtHiBound", "10")
        Dialogs.Leave(dialog, "txtHiBound")
        Click(dialog, "btnExit")
    End Sub

    ''' <summary>
    ''' Checks a converted text file line by line: one scan a line, each value (tab-ended, 7
    ''' decimals) within its scanned channel's range and a whole step of the board's resolution
    ''' over it. Returns the number of scans.
    ''' </summary>
    ''' <summary>The text a display form shows matches the file's (a rich text box drops the last line end).</summary>
    Public Shared Sub CheckShown(path As String, shown As String)
        Assert.Equal(IO.File.ReadAllText(path).TrimEnd(vbLf(0)), shown.TrimEnd(vbLf(0)))
    End Sub

    Public Shared Function CheckConverted(path As String, ai As AxAdvAI) As Integer
        Dim lines = IO.File.ReadAllText(path).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim steps = 2 ^ ai.Resolution - 1
        For Each line In lines
            Assert.EndsWith(vbTab, line)
            Dim values = line.TrimEnd(vbTab(0)).Split(vbTab(0))
            Assert.Equal(ai.ChannelScanCount, values.Length)
            For p = 0 To values.Length - 1
                Dim low, high As Double, gain As Integer
                ai.GetValueRange(ai.ChannelScanStart + p, low, high, gain)
                Dim volts = Double.Parse(values(p), Globalization.CultureInfo.InvariantCulture)
                Assert.Matches("^-?\d+\.\d{7}$", values(p))
                Assert.InRange(volts, low, high)
                Dim stepsIn = (volts - low) / (high - low) * steps
                Assert.Equal(Math.Round(stepsIn), stepsIn, 3)
            Next
        Next
        Return lines.Length
    End Function

    ''' <summary>Closes any display form a test left open and deletes the folder.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each display In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Name = "formDisplay").ToList()
            display.Dispose()
        Next
        IO.Directory.Delete(Folder, True)
    End Sub

End Class
