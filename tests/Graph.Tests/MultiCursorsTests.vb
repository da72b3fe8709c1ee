Imports AdvGraphLib
Imports AxAdvGraphLib
Imports AxADVBUTTONLib
Imports AxADVEDITLib

Public Class MultiCursorsTests

    Private Shared Function Start() As MultiCursors.Form1
        Dim form As New MultiCursors.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Graph(form As Form) As AxAdvGraph
        Return Find(Of AxAdvGraph)(form, "AdvGraph1")
    End Function

    Private Shared Function Led(form As Form, number As Integer) As Double
        Return CDbl(Find(Of AxAdvLED)(form, "AdvLED" & number).Value)
    End Function

    Private Shared Function Position(form As Form, index As Integer) As Double()
        Dim cursor = Graph(form).Cursors.Item(index)
        Return {CDbl(cursor.XPosition), CDbl(cursor.YPosition)}
    End Function

    ''' <summary>The LEDs show each cursor's position (cursor 1 on LED 1 and 2, cursor 2 on 3 and 4) and their differences.</summary>
    Private Shared Sub AssertLedsShowTheCursors(form As Form)
        Dim one = Position(form, 0), two = Position(form, 1)
        Assert.Equal({one(0), one(1), two(0), two(1), one(0) - two(0), one(1) - two(1)}, Enumerable.Range(1, 6).Select(Function(n) Led(form, n)).ToArray())
    End Sub

    ''' <summary>Drags across the graph as the user does and gives the index of the one cursor that moved.</summary>
    Private Shared Function DragACursor(form As Form, toX As Double, toY As Double) As Integer
        Dim before = {Position(form, 0), Position(form, 1)}
        Dim shown = UserInput.Shown(Graph(form))
        UserInput.Drag(shown, shown.Width * 2 \ 5, shown.Height \ 2, CInt(shown.Width * toX), CInt(shown.Height * toY))
        Dim moved = Enumerable.Range(0, 2).Where(Function(i) Not Position(form, i).SequenceEqual(before(i))).ToArray()
        Assert.Single(moved)
        Return moved(0)
    End Function

    <Fact>
    Public Sub LoadPutsTwoCursorsOnTheSineAndShowsThem()
        Using form = Start()
            Assert.Equal(2, Graph(form).Cursors.Count)
            For i = 0 To 1
                Assert.Same(Graph(form).Plots.Item(0), Graph(form).Cursors.Item(i).Plot)
            Next
            AssertLedsShowTheCursors(form)
        End Using
    End Sub

    <Fact>
    Public Sub DraggingACursorShowsItsNewPositionAndTheDeltas()
        Using form = Start()
            DragACursor(form, 0.8, 0.3)
            AssertLedsShowTheCursors(form)
        End Using
    End Sub

    <Fact>
    Public Sub ButtonSwitchesBothCursorsBetweenFloatingAndLocked()
        Using form = Start()
            Dim button = Find(Of AxAdvButton)(form, "AdvBtnCtrl1")
            ' Whatever the button shows first, it is switched on through the program's handler.
            If button.Value Then Press(button)
            Press(button)
            For i = 0 To 1
                Assert.Equal(AdvCursorSnapMode.advSnapFloating, Graph(form).Cursors.Item(i).SnapMode)
            Next
            ' Floating, the cursor stays where it is let go, off the plot.
            Dim index = DragACursor(form, 0.77, 0.1)
            Dim floating = Position(form, index)
            AssertLedsShowTheCursors(form)
            Press(button)
            For i = 0 To 1
                Assert.Equal(AdvCursorSnapMode.advSnapPointsOnPlot, Graph(form).Cursors.Item(i).SnapMode)
            Next
            ' Locked, it drops onto the plot's nearest point: a whole X (the points stand at 0, 1, ... 100).
            Dim locked = Position(form, index)
            Assert.Equal(Math.Round(floating(0)), locked(0))
            Assert.NotEqual(floating(1), locked(1))
            AssertLedsShowTheCursors(form)
        End Using
    End Sub

End Class
