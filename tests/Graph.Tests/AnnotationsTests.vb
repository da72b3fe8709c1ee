Imports AdvGraphLib
Imports AxAdvGraphLib
Imports AxADVADJUSTERLib
Imports AxADVEDITLib

Public Class AnnotationsTests

    Private Shared Function Start() As Annotations.Form1
        Dim form As New Annotations.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Graph(form As Form) As AxAdvGraph
        Return Find(Of AxAdvGraph)(form, "AdvGraph1")
    End Function

    ''' <summary>The values the plot holds, read through a cursor held on its points.</summary>
    Private Shared Function Plotted(form As Form) As Double()
        ' Each call adds another cursor to the graph; it is bound to plot 0 and stepped through
        ' point indices 0 to 100, reading Y at each point.
        Dim cursor = Graph(form).Cursors.Add()
        cursor.Plot = Graph(form).Plots.Item(0)
        Return Enumerable.Range(0, 101).Select(Function(i)
                                                   cursor.pointIndex = i
                                                   Return CDbl(cursor.YPosition)
                                               End Function).ToArray()
    End Function

    <Fact>
    Public Sub GenerateMarksTheHighestAndLowestValuesAndShowsTheMean()
        Using form = Start()
            Dim minimum = Graph(form).Annotations.Item(0), maximum = Graph(form).Annotations.Item(1)
            Assert.Equal({"Minimum", "Maximum"}, {minimum.Caption, maximum.Caption})
            ' Both markers stay hidden until data has been generated.
            Assert.False(minimum.Visible Or maximum.Visible)
            Click(form, "Command1")
            ' The program generates and weighs values 1 to 100.
            Dim data = Plotted(form).Skip(1).ToArray()
            ' Skip(1) drops the point at X = 0, so data(k) is the point at X = k + 1, hence the
            ' +1. IndexOf takes the first of equal values.
            Dim highest = Array.IndexOf(data, data.Max()) + 1, lowest = Array.IndexOf(data, data.Min()) + 1
            Assert.True(minimum.Visible And maximum.Visible)
            Assert.Equal({CDbl(lowest), data.Min()}, {CDbl(minimum.XPosition), CDbl(minimum.YPosition)})
            Assert.Equal({CDbl(highest), data.Max()}, {CDbl(maximum.XPosition), CDbl(maximum.YPosition)})
            ' The mean is taken over the 100 values and compared to nine decimal places.
            Assert.Equal(data.Sum() / 100, CDbl(Find(Of AxAdvLED)(form, "AdvLED1").Value), 9)
        End Using
    End Sub

    <Fact>
    Public Sub TheKnobScalesTheNextData()
        Using form = Start()
            Dim knob = Find(Of AxAdvKnob)(form, "AdvKnob1")
            Dim shown = UserInput.Shown(knob)
            Dim before = CDbl(knob.Value)
            ' Pressing at the knob's right edge, halfway down, must move its value, so the data
            ' that follows uses a different scale.
            Press(shown, shown.Width - 1, shown.Height \ 2)
            Dim scale = CDbl(knob.Value)
            Assert.NotEqual(before, scale)
            Click(form, "Command1")
            Dim data = Plotted(form).Skip(1).ToArray()
            Assert.InRange(data.Min(), 0, scale)
            ' The values never exceed the scale, and the largest of them reaches at least half of
            ' it.
            Assert.InRange(data.Max(), scale / 2, scale)
        End Using
    End Sub

End Class
