''' <summary>
''' Settings dialog for the main form. On load it copies MainForm's font size, number cap and return
''' setting into its controls. The size spinner previews Tahoma at that size on TestLbl. Save writes
''' every value back to MainForm and closes. Cancel closes without writing anything, so MainForm
''' keeps its old settings.
''' </summary>
Public Class FontForm

    Private Sub FontForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FontUD.Value = MainForm.ABox.Font.Size
        Me.CheckNumCap.Checked = MainForm.IsNumCapped
        Me.CappedNum.Value = MainForm.CappedNum
        Me.ReturnActivated.Checked = MainForm.ReturnActivated
    End Sub

    Private Sub FontUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontUD.ValueChanged
        Dim i As Integer
        Dim newFont As Font

        ' Convert.ToInt32 rounds a Decimal to the nearest whole number, with ties going to even,
        ' so 10.5 becomes 10.
        i = Convert.ToInt32(FontUD.Value)
        newFont = New Font("Tahoma", i, FontStyle.Regular)
        TestLbl.Font = newFont
    End Sub

    Private Sub SaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenu.Click
        Dim i As Integer
        Dim newFont As Font

        i = Convert.ToInt32(FontUD.Value)
        newFont = New Font("Tahoma", i, FontStyle.Regular)

        MainForm.FontSize = i
        ' One Font instance is shared by both boxes, so the question and answer always show the
        ' same size.
        MainForm.QBox.Font = newFont
        MainForm.ABox.Font = newFont
        MainForm.IsNumCapped = CheckNumCap.Checked
        MainForm.CappedNum = Convert.ToInt32(CappedNum.Value)
        MainForm.ReturnActivated = ReturnActivated.Checked
        Me.Close()
    End Sub

    Private Sub CancelMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelMenu.Click
        Me.Close()
    End Sub

End Class
