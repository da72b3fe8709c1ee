Partial Public Class Form1

    ''' <summary>
    ''' Calls through this variable are late bound, so member names are checked only at run time.
    ''' </summary>
    Dim cursor1 As Object           ' must be delared as Object
    Dim cursor2 As AdvGraphLib.IAdvCursor

    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Public Sub New()

        InitializeComponent()

    End Sub

    Private Sub AdvBtnCtrl1_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As AxADVBUTTONLib._IAdvButtonEvents_ValueChangedEvent) Handles AdvBtnCtrl1.ValueChanged
        If eventArgs.value = True Then
            cursor1.SnapMode = AdvGraphLib.AdvCursorSnapMode.advSnapFloating
            cursor2.SnapMode = AdvGraphLib.AdvCursorSnapMode.advSnapFloating

            ' Readings are refreshed after the mode change.
            AdvLED1.Value = cursor1.XPosition
            AdvLED2.Value = cursor1.YPosition
            AdvLED3.Value = cursor2.XPosition
            AdvLED4.Value = cursor2.YPosition

            AdvLED5.Value = cursor1.XPosition - cursor2.XPosition
            AdvLED6.Value = cursor1.YPosition - cursor2.YPosition
        Else
            cursor1.SnapMode = AdvGraphLib.AdvCursorSnapMode.advSnapPointsOnPlot
            cursor2.SnapMode = AdvGraphLib.AdvCursorSnapMode.advSnapPointsOnPlot

            AdvLED1.Value = cursor1.XPosition
            AdvLED2.Value = cursor1.YPosition
            AdvLED3.Value = cursor2.XPosition
            AdvLED4.Value = cursor2.YPosition

            AdvLED5.Value = cursor1.XPosition - cursor2.XPosition
            AdvLED6.Value = cursor1.YPosition - cursor2.YPosition
        End If

    End Sub

    Private Sub AdvGraph1_CursorChange(ByVal eventSender As System.Object, ByVal eventArgs As AxAdvGraphLib._IAdvGraphEvents_CursorChangeEvent) Handles AdvGraph1.CursorChange
        ' Index 0 is the first cursor added; any other index is treated as cursor2.
        If eventArgs.index = 0 Then
            AdvLED1.Value = eventArgs.xPos
            AdvLED2.Value = eventArgs.yPos
        Else
            AdvLED3.Value = eventArgs.xPos
            AdvLED4.Value = eventArgs.yPos
        End If

        AdvLED5.Value = cursor1.XPosition - cursor2.XPosition
        AdvLED6.Value = cursor1.YPosition - cursor2.YPosition
    End Sub

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' redim the array
        Dim sinValues(100) As Object
        Dim offset As Object
        Dim increment As Double
        Dim count As Short

        ' initialize the y-values with a sin calculation
        Call Randomize()
        offset = CDbl(Rnd())
        increment = Rnd() * 10
        For count = 0 To 100
            ' Over count 0 to 100 the angle covers one full period, 0 to about 2π, shifted by
            ' offset in [0, 1). The amplitude is in [0, 10).
            sinValues(count) = increment * Math.Sin(((count * 2) * 3.1415926 / 100) + offset)
        Next count

        ' Autoscale keeps the random amplitude in view.
        AdvGraph1.Axes.Item(0).AutoScale = True
        AdvGraph1.Plots.Item(0).PlotY(sinValues)

        ' note you can add cursors by using the method Add from the Cursors collection
        ' as cursors are named object in the collection you can specify a name
        ' otherwise a default name is used

        cursor1 = AdvGraph1.Cursors.Add
        cursor2 = AdvGraph1.Cursors.Add
        cursor1.Plot = AdvGraph1.Plots.Item(0)      ' add cursor to the plot
        cursor2.Plot = AdvGraph1.Plots.Item(0)

        ' The Cursor1 is derived from the IAdvCursor interface
        ' In C++ you can access the Color property as it is a VT_DISPATCH interface pointer
        ' In VB this is not possible because the type is OLE_COLOR and so oversized
        ' To use the property from within VB you must declare the cursor1 variable as an Object (see line above)
        ' You will hit the same problem if you are using the Fills.Add() method because an AdvFill is
        ' derived from the IAdvCursor too.
        cursor1.Color = RGB(255, 0, 0)
        ' The typed interface takes the colour as UInt32. RGB(0, 255, 0) is 65280, which is never
        ' negative, so the conversion cannot overflow.
        cursor2.Color = Convert.ToUInt32(RGB(0, 255, 0))

        ' The handler is called directly to fill all six LEDs at start. It reads both cursors, so
        ' both must exist first.
        AdvGraph1_CursorChange(AdvGraph1, New AxAdvGraphLib._IAdvGraphEvents_CursorChangeEvent(0, cursor1.XPosition, cursor1.YPosition))
        AdvGraph1_CursorChange(AdvGraph1, New AxAdvGraphLib._IAdvGraphEvents_CursorChangeEvent(1, cursor2.XPosition, cursor2.YPosition))

    End Sub

End Class
