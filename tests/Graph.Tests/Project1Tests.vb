Imports AxAdvGraphLib

Public Class Project1Tests

    Private Shared Function Start() As Project1.Form1
        Dim form As New Project1.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub LoadPutsASecondPlotOnASecondYAxisInItsOwnColours()
        Using form = Start()
            Dim graph = Find(Of AxAdvGraph)(form, "AdvGraph1")
            Assert.Equal(2, graph.Plots.Count)
            ' Plot 0 is drawn against axis 1 and plot 1 against axis 2.
            Assert.Same(graph.Axes.Item(1), graph.Plots.Item(0).YAxis)
            Assert.Same(graph.Axes.Item(2), graph.Plots.Item(1).YAxis)
            For Each pair In {New With {.Plot = 0, .Axis = 1}, New With {.Plot = 1, .Axis = 2}}
                Dim axis = graph.Axes.Item(pair.Axis)
                Dim colour = graph.Plots.Item(pair.Plot).LineColor
                ' Each Y axis takes its plot's line colour for major ticks, minor ticks and
                ' labels, so a reader can tell which scale belongs to which curve.
                Assert.Equal(colour, axis.Ticks.MajorTicksColor)
                Assert.Equal(colour, axis.Ticks.MinorTicksColor)
                Assert.Equal(colour, axis.Labels.Color)
            Next
            ' Without different colours, the per-axis colour checks could not tell the two plots
            ' apart.
            Assert.NotEqual(graph.Plots.Item(0).LineColor, graph.Plots.Item(1).LineColor)
        End Using
    End Sub

    <Fact>
    Public Sub GeneratePlotsTwoSinesEachScaledOnItsOwnAxis()
        Using form = Start()
            Click(form, "Command1")
            Dim graph = Find(Of AxAdvGraph)(form, "AdvGraph1")
            Dim amplitudes As New List(Of Double)
            For Each axis In {graph.Axes.Item(1), graph.Axes.Item(2)}
                Dim low = CDbl(axis.Minimum), high = CDbl(axis.Maximum)
                ' A full period of 101 points: the autoscaled range runs from -amplitude to +amplitude.
                Assert.True(high > 0)
                ' The low and high limits must cancel to within 1% of high, that is, lie symmetric
                ' about zero.
                Assert.InRange(low + high, -0.01 * high, 0.01 * high)
                amplitudes.Add(high)
            Next
            ' Different amplitudes show that each axis scaled to its own plot rather than to a
            ' shared range.
            Assert.NotEqual(amplitudes(0), amplitudes(1))
        End Using
    End Sub

End Class
