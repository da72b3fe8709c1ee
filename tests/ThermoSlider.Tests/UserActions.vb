Imports System.Reflection

''' <summary>
''' What the shared FormDriver and Dialogs lack for this program: typing key by key through the box's
''' KeyPress handlers, leaving a box, and the texts of the message boxes one action shows.
''' </summary>
Public Module UserActions

    ''' <summary>Each key goes through the box's KeyPress handlers and is added unless they refuse it.</summary>
    Public Sub TypeKeys(form As Form, name As String, keys As String)
        Dim box = Find(Of TextBox)(form, name)
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each key In keys
            Dim e As New KeyPressEventArgs(key)
            onKeyPress.Invoke(box, New Object() {e})
            If Not e.Handled Then box.AppendText(key)
        Next
    End Sub

    ''' <summary>Raises the box's Leave event, as moving the focus away from it does.</summary>
    Public Sub LeaveBox(form As Form, name As String)
        Dim onLeave = GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance)
        onLeave.Invoke(Find(Of Control)(form, name), New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private answered As Dialogs

    ''' <summary>While the form is open, presses OK on every message box shown, as a user would, keeping its text.</summary>
    Public Sub AnswerMessageBoxes(form As Form)
        Dim dialogs As New Dialogs()
        answered = dialogs
        AddHandler form.Disposed, Sub() dialogs.Dispose()
    End Sub

    ''' <summary>Runs the action; returns the texts of the message boxes it showed.</summary>
    Public Function Answering(action As Action) As List(Of String)
        answered.Messages.Clear()
        action()
        Application.DoEvents()
        Return New List(Of String)(answered.Messages)
    End Function

End Module
