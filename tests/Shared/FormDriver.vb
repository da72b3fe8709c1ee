''' <summary>
''' Drives a program's real form as a user would: finds its controls by name, clicks them, types
''' into them, and lets the message loop run so timers and control events arrive.
''' </summary>
Public Module FormDriver

    Public Function Find(Of T As Control)(form As Form, name As String) As T
        Dim found = form.Controls.Find(name, True)
        If found.Length = 0 Then Throw New ArgumentException("No control named " & name)
        Return DirectCast(found(0), T)
    End Function

    Public Sub Click(form As Form, name As String)
        Find(Of Button)(form, name).PerformClick()
        Application.DoEvents()
    End Sub

    Public Sub Type(form As Form, name As String, text As String)
        Find(Of Control)(form, name).Text = text
    End Sub

    Public Function Read(form As Form, name As String) As String
        Return Find(Of Control)(form, name).Text
    End Function

    ''' <summary>Runs the message loop until the condition holds or the time is up.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 5000) As Boolean
        Dim deadline = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < deadline
        Return condition()
    End Function

End Module
