Imports System.Reflection

''' <summary>
''' Answers the modal forms a program opens (message boxes, file dialogs, its own dialogs) as a user
''' would: while the program waits in ShowDialog, a WinForms timer on the UI thread finds each new
''' modal form, notes a message box's text and hands the form to the answer given.
''' </summary>
Public NotInheritable Class Dialogs
    Implements IDisposable

    Private ReadOnly timer As New Timer With {.Interval = 50}
    Private ReadOnly seen As New HashSet(Of Form)
    Private ReadOnly answer As Action(Of Form)

    ''' <summary>The text of each message box answered, in order.</summary>
    Public ReadOnly Property Messages As New List(Of String)

    Public Sub New(Optional answer As Action(Of Form) = Nothing)
        Me.answer = If(answer, New Action(Of Form)(AddressOf Ok))
        AddHandler timer.Tick, AddressOf Answer_Tick
        timer.Start()
    End Sub

    Private Sub Answer_Tick(sender As Object, e As EventArgs)
        For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso seen.Add(f)).ToList()
            Dim text = form.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(form)))
            ' Answered after this tick, so that a dialog the answer opens is found by the next one.
            Dim reply = If(text IsNot Nothing, New Action(Of Form)(AddressOf Ok), answer)
            form.BeginInvoke(New Action(Sub() reply(form)))
        Next
    End Sub

    ''' <summary>Clicks a message box's first button (OK).</summary>
    Public Shared Sub Ok(form As Form)
        form.Controls.OfType(Of Button)().First().PerformClick()
    End Sub

    ''' <summary>Types the path into a file dialog's name box and clicks Save or Open.</summary>
    Public Shared Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(form)
                   Dim name = form.Controls.OfType(Of ComboBox)().Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                   name.Text = path
                   form.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub

    ''' <summary>Leaves a box as a user tabbing out of it would, raising its Leave handler.</summary>
    Public Shared Sub Leave(form As Form, name As String)
        Dim box = FormDriver.Find(Of Control)(form, name)
        form.ActiveControl = box
        form.ActiveControl = form.Controls.OfType(Of Control)().First(Function(c) c IsNot box AndAlso Not c.Contains(box) AndAlso c.CanSelect)
        Application.DoEvents()
    End Sub

End Class
