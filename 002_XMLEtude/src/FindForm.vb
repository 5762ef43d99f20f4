Public Class FindForm
    ''' <summary>
    ''' Indices into the owner's QCardArray, one per ResultList row in the same order, so row i
    ''' shows card FoundIndices(i).
    ''' </summary>
    Public FoundIndices As New List(Of Integer)

    Private Sub FindForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each word As String In CType(Owner, Form1).SearchedWordArray
            SearchBox.Items.Add(word)
        Next
    End Sub

    Private Sub FindBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindBtn.Click
        Dim OwnerForm As Form1 = CType(Owner, Form1)
        Dim searchStr As String = SearchBox.Text
        ResultList.Items.Clear()
        FoundIndices.Clear()
        If searchStr = "" Then Exit Sub

        For i As Integer = 0 To OwnerForm.QCardArray.Length - 1
            AddKwic(i, OwnerForm.QCardArray(i).Qstr, searchStr)
            AddKwic(i, OwnerForm.QCardArray(i).Astr, searchStr)
        Next

        If Not OwnerForm.SearchedWordArray.Contains(searchStr) Then
            OwnerForm.SearchedWordArray.AddLast(searchStr)
            SearchBox.Items.Add(searchStr)
        End If
        If FoundIndices.Count = 0 Then ResultList.Items.Add("見つかりませんでした")
    End Sub

    ''' <summary>
    ''' Adds one row per place where word occurs in text: the card number, then up to 10
    ''' characters on each side of the word in brackets, with line breaks shown as spaces.
    ''' </summary>
    Private Sub AddKwic(ByVal i As Integer, ByVal text As String, ByVal word As String)
        text = text.Replace(vbCr, "").Replace(vbLf, " ")
        Dim p As Integer = text.IndexOf(word)
        While p >= 0
            Dim s As Integer = Math.Max(0, p - 10)
            Dim e As Integer = p + word.Length
            ResultList.Items.Add(i.ToString & ": " & text.Substring(s, p - s).PadLeft(10) & " [" & word & "] " & _
                text.Substring(e, Math.Min(10, text.Length - e)))
            FoundIndices.Add(i)
            p = text.IndexOf(word, e)
        End While
    End Sub

    Private Sub ShowChosenCard()
        If ResultList.SelectedIndex < 0 OrElse ResultList.SelectedIndex >= FoundIndices.Count Then Return
        CType(Owner, Form1).CardShow(FoundIndices(ResultList.SelectedIndex))
        Me.Close()
    End Sub

    Private Sub ResultList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultList.DoubleClick
        ShowChosenCard()
    End Sub

    Private Sub ResultList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ResultList.KeyDown
        If e.KeyCode = Keys.Enter Then ShowChosenCard()
    End Sub
End Class
