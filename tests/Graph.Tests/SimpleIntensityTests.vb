Imports System.Globalization
Imports System.IO
Imports AdvGraphLib
Imports AxAdvGraphLib

Public Class SimpleIntensityTests

    ''' <summary>The program reads its tables from the current directory, as when started from its folder.</summary>
    Private Shared Function Start() As SimpleIntensity.Form1
        ' The current directory is set to the folder of the program's assembly, taken from its
        ' CodeBase URI. This changes process-wide state, which later tests in the same process
        ' inherit.
        Directory.SetCurrentDirectory(Path.GetDirectoryName(New Uri(GetType(SimpleIntensity.Form1).Assembly.CodeBase).LocalPath))
        Dim form As New SimpleIntensity.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Map(form As Form) As AxAdvIntensity
        Return Find(Of AxAdvIntensity)(form, "AdvIntensity1")
    End Function

    ''' <summary>Checks that the map's table holds the entries of the named .clr file, in order.</summary>
    Private Shared Sub AssertTableIs(form As Form, name As String)
        ' Blank lines and lines starting with # are skipped, so each remaining line is one table
        ' entry.
        Dim lines = File.ReadAllLines(Path.Combine("ColorTable", name & ".clr")).Where(Function(l) l.Trim() <> "" AndAlso Not l.StartsWith("#")).ToArray()
        Dim table = Map(form).Map.ColorTable
        Assert.Equal(lines.Length, table.ItemsCount)
        For i = 0 To lines.Length - 1
            ' The fields are parsed with the invariant culture, so a decimal point reads the same
            ' in any locale.
            Dim f = lines(i).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) Double.Parse(s, CultureInfo.InvariantCulture)).ToArray()
            Dim colour As UInteger, share As Object = Nothing
            table.GetItem(i, colour, share)
            Assert.Equal(f(0), CDbl(share))
            ' The three colour fields are packed with the first in the low byte, for example 10 20
            ' 30 gives 10 + 5120 + 1966080 = 1971210.
            Assert.Equal(CUInt(f(1) + f(2) * 256 + f(3) * 65536), colour)
        Next
    End Sub

    Private Shared Function Range(axis As IAdvAxis) As Double()
        Return {CDbl(axis.Minimum), CDbl(axis.Maximum)}
    End Function

    <Fact>
    Public Sub LoadUsesGrayScaleWithoutInterpolation()
        Using form = Start()
            Assert.Equal("GrayScale", Read(form, "Combo1"))
            AssertTableIs(form, "GrayScale")
            ' The grey-scale table is also loaded from its file, and interpolation starts off.
            Assert.False(Map(form).Map.Interpolation)
        End Using
    End Sub

    <Fact>
    Public Sub BothMapButtonsMapTheSpiralTurningOppositeWays()
        Using form = Start()
            Click(form, "Command1")
            Dim x1 = Range(Map(form).Axes.Item(0)), y1 = Range(Map(form).Axes.Item(1))
            ' The spiral's last point, radius 255 after four whole turns, lies on the positive X axis.
            Assert.Equal(255, x1(1), 3)
            Click(form, "Command2")
            Dim x2 = Range(Map(form).Axes.Item(0)), y2 = Range(Map(form).Axes.Item(1))
            ' Both buttons map the same X extent.
            Assert.Equal(x1, x2)
            ' The Y ranges are mirror images: the second minimum is minus the first maximum, and
            ' the second maximum is minus the first minimum.
            Assert.Equal(-y1(1), y2(0), 9)
            Assert.Equal(-y1(0), y2(1), 9)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingATableLoadsItsFile()
        Using form = Start()
            Dim combo = Find(Of ComboBox)(form, "Combo1")
            For i = 0 To combo.Items.Count - 1
                combo.SelectedIndex = i
                ' Pending messages are processed so the selection's handler has loaded the file
                ' before the table is checked.
                Application.DoEvents()
                AssertTableIs(form, combo.Items(i).ToString())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SliderSetsSplineInverseDistanceOrNoInterpolation()
        Using form = Start()
            Dim slider = Shown(Find(Of AxADVADJUSTERLib.AxAdvSlider)(form, "AxAdvSlider1"))
            ' The slider's middle selects spline interpolation.
            Press(slider, slider.Width \ 2, slider.Height \ 2)
            Assert.True(Map(form).Map.Interpolation)
            Assert.Equal(AdvMapInterpolationType.Spline, Map(form).Map.InterpolationType)
            ' The top edge selects inverse-distance interpolation.
            Press(slider, slider.Width \ 2, 0)
            Assert.True(Map(form).Map.Interpolation)
            Assert.Equal(AdvMapInterpolationType.InverseDistance, Map(form).Map.InterpolationType)
            ' The bottom edge turns interpolation off.
            Press(slider, slider.Width \ 2, slider.Height - 1)
            Assert.False(Map(form).Map.Interpolation)
        End Using
    End Sub

End Class
