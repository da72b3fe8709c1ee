Imports System.Reflection

''' <summary>
''' Mouse input as a user gives it, on the stand-in control that an ActiveX wrapper shows.
''' </summary>
Public Module UserInput

    Public Function Shown(wrapper As StandIn.ActiveXHost) As Control
        Return DirectCast(wrapper.GetOcx(), Control)
    End Function

    Private Sub Send(control As Control, name As String, x As Integer, y As Integer)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>Presses the left button at one point, moves to another and lets go there.</summary>
    Public Sub Drag(control As Control, fromX As Integer, fromY As Integer, toX As Integer, toY As Integer)
        Send(control, "OnMouseDown", fromX, fromY)
        Send(control, "OnMouseMove", toX, toY)
        Send(control, "OnMouseUp", toX, toY)
    End Sub

    Public Sub Press(control As Control, x As Integer, y As Integer)
        Drag(control, x, y, x, y)
    End Sub

    ''' <summary>Clicks a button control as the user does, on the control it hosts.</summary>
    Public Sub Press(button As AxADVBUTTONLib.AxAdvButton)
        DirectCast(button.GetOcx(), IButtonControl).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Types a number into a numeric edit, on the text box it hosts.</summary>
    Public Sub TypeInto(edit As AxADVEDITLib.AxAdvNumEdit, text As String)
        Shown(edit).Text = text
        Application.DoEvents()
    End Sub

End Module
