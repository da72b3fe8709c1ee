Imports AdvGraphLib
Imports AxAdvGraphLib
Imports AxADVBUTTONLib
Imports AxADVEDITLib

Public Class AxesTests

    Private Shared Function Start() As Axes.Form1
        Dim form As New Axes.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Axis(form As Form, index As Integer) As IAdvAxis
        Return Find(Of AxAdvGraph)(form, "AdvGraph1").Axes.Item(index)
    End Function

    ''' <summary>
    ''' The pair (minimum, maximum) as doubles, so ranges compare directly with Assert.Equal.
    ''' </summary>
    Private Shared Function Range(axis As IAdvAxis) As Double()
        Return {CDbl(axis.Minimum), CDbl(axis.Maximum)}
    End Function

    ''' <summary>Each axis with its auto/manual button and its minimum and maximum edits.</summary>
    Private Shared Function Settings(form As Form) As IEnumerable(Of Tuple(Of IAdvAxis, AxAdvButton, AxAdvNumEdit, AxAdvNumEdit))
        ' Item1 is the axis, Item2 its button, Item3 the minimum edit and Item4 the maximum edit.
        Return {Tuple.Create(Axis(form, 0), Find(Of AxAdvButton)(form, "AdvBtnCtrl1"), Find(Of AxAdvNumEdit)(form, "AdvNumEdit1"), Find(Of AxAdvNumEdit)(form, "AdvNumEdit2")),
                Tuple.Create(Axis(form, 1), Find(Of AxAdvButton)(form, "AdvBtnCtrl2"), Find(Of AxAdvNumEdit)(form, "AdvNumEdit3"), Find(Of AxAdvNumEdit)(form, "AdvNumEdit4"))}
    End Function

    <Fact>
    Public Sub LoadPlotsTheSineWithBothAxesAutoscaled()
        Using form = Start()
            ' The expected curve is (sin(i·π/10) + 1)·5 over points 0 to 100, so its values lie
            ' between 0 and 10.
            Dim sine = Enumerable.Range(0, 101).Select(Function(i) (Math.Sin(i * 3.1415926 * 10 / 100) + 1) * 5).ToArray()
            Assert.True(Axis(form, 0).AutoScale)
            Assert.True(Axis(form, 1).AutoScale)
            Assert.Equal({0.0, 100.0}, Range(Axis(form, 0)))
            ' The Y autoscale must fit exactly the smallest and largest plotted values, with no
            ' rounding to nicer limits.
            Assert.Equal({sine.Min(), sine.Max()}, Range(Axis(form, 1)))
        End Using
    End Sub

    <Fact>
    Public Sub NumEditsSetMinimumAndMaximumInManualMode()
        Using form = Start()
            For Each s In Settings(form)
                ' A button whose Value is True means autoscale, so it is pressed once to reach
                ' manual mode.
                If s.Item2.Value Then Press(s.Item2)
                ' In manual mode each typed edit value is applied to the axis at once.
                TypeInto(s.Item3, "2")
                TypeInto(s.Item4, "7.5")
                Assert.False(s.Item1.AutoScale)
                Assert.Equal({2.0, 7.5}, Range(s.Item1))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ButtonsSwitchBetweenAutoscaleAndTheEditsRange()
        Using form = Start()
            For Each s In Settings(form)
                ' The button is brought to autoscale first, whatever its starting state.
                If Not s.Item2.Value Then Press(s.Item2)
                Assert.True(s.Item1.AutoScale)
                Dim auto = Range(s.Item1)
                ' While autoscaled the edits are only taken, not applied.
                TypeInto(s.Item3, "3")
                TypeInto(s.Item4, "4")
                Assert.Equal(auto, Range(s.Item1))
                ' Switching to manual applies the edit values taken while autoscaled, giving 3 to
                ' 4.
                Press(s.Item2)
                Assert.False(s.Item1.AutoScale)
                Assert.Equal({3.0, 4.0}, Range(s.Item1))
                Press(s.Item2)
                Assert.True(s.Item1.AutoScale)
                ' Switching back restores exactly the autoscaled range seen before.
                Assert.Equal(auto, Range(s.Item1))
            Next
        End Using
    End Sub

End Class
