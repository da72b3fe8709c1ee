Imports System.Reflection

''' <summary>
''' Answers each message box that the program opens while this lives, as a user pressing OK would,
''' and keeps the text each one showed.
''' </summary>
Friend NotInheritable Class MessageBoxes
    Implements IDisposable

    Private ReadOnly owner As Form
    Private ReadOnly timer As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(owner As Form)
        Me.owner = owner
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot owner AndAlso f.Modal).ToArray()
            ' The message is held in a field of the box; its caption is the program's title.
            Texts.AddRange(From field In box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                           Where field.FieldType Is GetType(String) AndAlso field.GetValue(box) IsNot Nothing AndAlso CStr(field.GetValue(box)) <> box.Text
                           Select CStr(field.GetValue(box)))
            box.DialogResult = DialogResult.OK
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub

End Class
