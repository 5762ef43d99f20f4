Imports System.Reflection

''' <summary>
''' Answers the modal dialogs that a handler opens, as a user would: a timer on the test's thread
''' (the dialog's own loop keeps it ticking) gives each dialog the next answer, a file path for a
''' file dialog or a button's text for any other, and keeps the text of each message box. A window
''' of the program's own is handed to Act.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Act As Action(Of Form)
    Private ReadOnly Answers As Queue(Of String)
    Private WithEvents Clock As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray answers As String())
        Me.Answers = New Queue(Of String)(answers)
        Clock.Start()
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing Then Return
        If Act IsNot Nothing AndAlso dialog.GetType().Assembly IsNot GetType(Form).Assembly Then
            Act(dialog)
            Return
        End If
        Dim answer As String = If(Answers.Count > 0, Answers.Dequeue(), "Cancel")
        Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(dialog)))
        Dim fileName As ComboBox = dialog.Controls.OfType(Of ComboBox)().FirstOrDefault( _
            Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
        If fileName IsNot Nothing AndAlso answer <> "Cancel" Then
            fileName.Text = answer
            answer = If(dialog.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Open"), "Open", "Save")
        End If
        Dim button As Button = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = answer)
        If button IsNot Nothing Then button.PerformClick() Else dialog.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub
End Class
