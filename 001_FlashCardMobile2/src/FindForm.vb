Public Class FindForm
    ''' <summary>
    ''' Indices into MainForm.QCardArray, one per ResultList row in the same order, so row i studies
    ''' card FoundIndices(i).
    ''' </summary>
    Public FoundIndices As New List(Of Integer)

    Private Sub FindBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindBtn.Click
        Dim searchStr As String = SearchBox.Text
        Dim index As Integer
        ResultList.Items.Clear()
        FoundIndices.Clear()

        Try
            For index = 0 To MainForm.QCardArray.Length - 1
                ' The search text is a regular expression, not plain text. An empty pattern
                ' matches every card, and an invalid one, such as an unclosed bracket, matches none.
                If System.Text.RegularExpressions.Regex.IsMatch(MainForm.QCardArray(index).Qstr, searchStr) Or System.Text.RegularExpressions.Regex.IsMatch(MainForm.QCardArray(index).Astr, searchStr) Then
                    FoundIndices.Add(index)
                End If
            Next
        Catch ex As ArgumentException
        End Try

        For Each idx As Integer In FoundIndices
            ResultList.Items.Add(MainForm.QCardArray(idx).Qstr)
        Next

        ' Only searches with results enter the history, and each pattern is stored once.
        If 0 < FoundIndices.Count Then
            If Not MainForm.SearchHistory.Contains(searchStr) Then
                MainForm.SearchHistory.Add(searchStr)
                SearchBox.Items.Add(searchStr)
            End If
            MenuStudy.Enabled = True
        Else
            ' This row has no entry in FoundIndices, which is why the Enter handler checks the index
            ' range.
            ResultList.Items.Add("見つかりませんでした")
            MenuStudy.Enabled = False
        End If
    End Sub

    Private Sub MenuStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStudy.Click
        ' QOrder gets exactly one slot per match. For example, 3 matches gives QOrder(0..2).
        ReDim MainForm.QOrder(FoundIndices.Count - 1)
        FoundIndices.CopyTo(MainForm.QOrder, 0)
        MainForm.StudyStart()
        Me.Close()
    End Sub

    Private Sub ResultList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ResultList.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ResultList.SelectedIndex < 0 OrElse ResultList.SelectedIndex >= FoundIndices.Count Then Return
            ReDim MainForm.QOrder(0)
            MainForm.QOrder(0) = FoundIndices(ResultList.SelectedIndex)
            MainForm.StudyStart()
            Me.Close()
        End If
    End Sub

    Private Sub ResultList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultList.SelectedIndexChanged

    End Sub

    Private Sub CancelMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelMenu.Click
        Me.Close()
    End Sub

    Private Sub FindForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sized from the form so the list keeps a 5-pixel margin on each side.
        ResultList.Size = New Size(Me.Width - 10, Me.Height - 80)
        ResultList.Location = New Point(5, 45)
        Dim pattern As String
        For Each pattern In MainForm.SearchHistory
            SearchBox.Items.Add(pattern)
        Next
        SearchBox.Focus()
    End Sub

    Private Sub SearchBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchBox.KeyDown
        ' The Right key lets a keypad-only user reach the Find button from the search box.
        If e.KeyCode = Keys.Right Then FindBtn.Focus()
    End Sub
End Class
