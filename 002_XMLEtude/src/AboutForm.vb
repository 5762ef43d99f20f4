''' <summary>
''' A small About box: on load it shows the application's version number, and OK closes it.
''' </summary>
Public Class AboutForm

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VersionLbl.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OKBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBtn.Click
        Me.Close()
    End Sub
End Class
