''' <summary>
''' Compares a typed registration key with MainForm.CollectRegisterKey and, on a match, saves it to
''' MainForm.tryingStr and sets MainForm.IsActivated. Once activated, loading the form shows the
''' saved key and hides the entry controls.
''' </summary>
Public Class CreditForm

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub CreditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MainForm.IsActivated Then
            KeyBox.Text = MainForm.tryingStr
            Label4.Visible = False
            KeyBox.Visible = False
            Button1.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Equals is an exact, case-sensitive match, so stray spaces or different letter case fail.
        If KeyBox.Text.Equals(MainForm.CollectRegisterKey) Then
            MainForm.tryingStr = KeyBox.Text
            MessageBox.Show("Thank you for" & vbCrLf & "your registration", "Registered")
            MainForm.IsActivated = True
        Else
            MessageBox.Show("Not valid" & vbCrLf & "registration key", "Check Again")
        End If
    End Sub
End Class
