Imports System.Reflection
Imports System.Xml.Serialization
Imports XML_Etude

''' <summary>The card set editor, driven through its main window Form1 and its menus.</summary>
Public Class EtudeTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own empty folder under the temp path, and the Guid in "N" format
    ''' keeps runs from sharing set.xml, browser.log or tmpHTML.htm.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "etude-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Editor As New Form1()

    ''' <summary>
    ''' xUnit builds a new instance of this class for every [Fact], so the constructor and Dispose
    ''' act as per-test setup and teardown around a freshly constructed editor.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Relative paths then resolve inside Folder: the Overview test writes tmpHTML.htm by bare
        ' name and expects the browser to receive Path.Combine(Folder, "tmpHTML.htm").
        Environment.CurrentDirectory = Folder
        ' The editor is shown, not only constructed, so the Exit test's Visible checks start from
        ' True and the menus' dialogs open over a live window.
        Editor.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The Dialogs timer answers any confirmation box that closing raises with Yes, so the test
        ' is not left blocked in a modal loop; when no box appears, each tick finds no modal form
        ' and returns.
        Using d As New Dialogs("Yes")
            Editor.Close()
        End Using
    End Sub

    ''' <summary>Types a card into the boxes as the user does.</summary>
    Private Sub Type(ByVal q As String, Optional ByVal a As String = "", Optional ByVal status As Integer = 0)
        Editor.Qbox.Text = q
        Editor.Abox.Text = a
        Editor.StatusUD.Value = status
    End Sub

    ''' <summary>
    ''' This returns only the question strings, in array order; the blank card the editor keeps at
    ''' the end shows up as a final "" in the expected arrays.
    ''' </summary>
    Private Function Cards() As String()
        Return Editor.QCardArray.Select(Function(c) c.Qstr).ToArray()
    End Function

    ''' <summary>
    ''' PerformClick returns only after the handler and every modal box it opened have finished, so
    ''' d.Messages is complete by the Return. Answers are consumed in the order the dialogs open,
    ''' and Dispose stops only the timer, so the returned list stays usable.
    ''' </summary>
    Private Function Answer(ByVal item As ToolStripMenuItem, ByVal ParamArray answers As String()) As List(Of String)
        Using d As New Dialogs(answers)
            item.PerformClick()
            Return d.Messages
        End Using
    End Function

    ''' <summary>
    ''' Each question is entered with the answer q &amp; "-a" and a forward press, which leaves the
    ''' cards followed by one blank card (e.g. "a", "b" gives "a", "b", ""). The cards are then
    ''' saved as set.xml in Folder.
    ''' </summary>
    Private Function SaveAs(ByVal ParamArray cards As String()) As String
        For Each q As String In cards
            Type(q, q & "-a")
            Editor.ForBtn.PerformClick()
        Next
        Dim file As String = Path.Combine(Folder, "set.xml")
        ' The single answer is the path: Dialogs writes it into the file dialog's name box and
        ' presses Save.
        Answer(Editor.名前をつけて保存VToolStripMenuItem, file)
        Return file
    End Function

    Private Shared Sub PressEnter(ByVal box As Control)
        ' OnKeyDown is protected, so it is reached by reflection; calling it raises KeyDown and
        ' runs the Handles subscribers, such as FindForm.ResultList_KeyDown, as if Enter had been
        ' pressed.
        box.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

    Private Function BrowserGot(ByVal item As ToolStripMenuItem) As String
        Dim log As String = Path.Combine(Folder, "browser.log")
        ' Child processes inherit this process's environment, so a browser launched by the menu
        ' handler sees BROWSER_LOG and writes to that log.
        Environment.SetEnvironmentVariable("BROWSER_LOG", log)
        Using d As New Dialogs("OK")
            item.PerformClick()
        End Using
        ' This polls up to 100 times at 100 ms, about ten seconds, because the launched process
        ' writes on its own schedule. A line feed marks a finished line; on timeout the result is
        ' "".
        For i As Integer = 1 To 100
            If File.Exists(log) AndAlso File.ReadAllText(log).Contains(vbLf) Then Return File.ReadAllText(log)
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    <Fact>
    Public Sub Start_ShowsOneBlankCardInTheSettingsFont()
        ' A new editor holds exactly one blank card at number 0, and both boxes use the font named
        ' in the application settings.
        Assert.Equal({""}, Cards())
        Assert.Equal("0", Editor.NumBox.Text)
        Assert.Equal(New Font(XML_Etude.My.Settings.FontName, XML_Etude.My.Settings.FontSize), Editor.Qbox.Font)
        Assert.Equal(Editor.Qbox.Font, Editor.Abox.Font)
    End Sub

    <Fact>
    Public Sub EditAndMove_KeepsEachCardAndAddsOneBlankAtTheEnd()
        ' The answer is typed with a CRLF break. The box shows CRLF back, but the stored Astr
        ' keeps only LF.
        Type("q0", "a0" & vbCrLf & "more", 3)
        Editor.ForBtn.PerformClick()
        ' A second forward press from the blank last card must not append another blank, so two
        ' cards remain and the number box reads 1.
        Editor.ForBtn.PerformClick()
        Assert.Equal({"q0", ""}, Cards())
        Assert.Equal("1", Editor.NumBox.Text)
        Type("q1")
        ' Moving back stores the typed "q1" into card 1, which LastBtn later shows again.
        Editor.BackBtn.PerformClick()
        Assert.Equal({"q0", "a0" & vbCrLf & "more", "3"}, {Editor.Qbox.Text, Editor.Abox.Text, Editor.StatusUD.Value.ToString()})
        Assert.Equal("a0" & vbLf & "more", Editor.QCardArray(0).Astr)
        Editor.LastBtn.PerformClick()
        Assert.Equal("q1", Editor.Qbox.Text)
        Editor.FirstBtn.PerformClick()
        Assert.Equal("q0", Editor.Qbox.Text)
    End Sub

    <Fact>
    Public Sub EditAndMove_JumpsToATypedNumberWithinTheCards()
        SaveAs("a", "b", "c")
        ' Numbers are zero-based and clamped: 1 shows the second card, 9 (past the end) shows the
        ' blank card at index 3, and -4 shows the first.
        For Each jump In {New With {.Typed = "1", .Shown = "b"}, New With {.Typed = "9", .Shown = ""}, New With {.Typed = "-4", .Shown = "a"}}
            Editor.NumBox.Text = jump.Typed
            PressEnter(Editor.NumBox)
            Assert.Equal(jump.Shown, Editor.Qbox.Text)
        Next
        ' Text typed on card 0 before jumping is kept, so the jump also commits the boxes.
        Type("a2")
        Editor.NumBox.Text = "2"
        PressEnter(Editor.NumBox)
        Assert.Equal({"a2", "b", "c", ""}, Cards())
        ' Non-numeric input is refused with a message box, which the queued OK closes.
        Editor.NumBox.Text = "two"
        Using d As New Dialogs("OK")
            PressEnter(Editor.NumBox)
            Assert.Equal({"数字を半角で入れてください"}, d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub New_StartsAgainFromOneBlankCardAfterConfirming()
        SaveAs("a", "b")
        ' No leaves every card in place. Yes clears to a single blank card, and overwrite-save
        ' goes back to disabled.
        Answer(Editor.新規作成NToolStripMenuItem, "No")
        Assert.Equal({"a", "b", ""}, Cards())
        Answer(Editor.新規作成NToolStripMenuItem, "Yes")
        Assert.Equal({""}, Cards())
        Assert.Equal("", Editor.Qbox.Text)
        Assert.False(Editor.上書き保存SToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub SaveAs_WritesACardSetAndRefusesOtherExtensions()
        Type("q", "a")
        Dim file As String = Path.Combine(Folder, "mine.xml")
        ' Answers are used in order: mine.txt for the first save dialog, OK for the extension
        ' warning, then mine.xml for the save dialog that opens again. Only the warning is
        ' collected, and no .txt file is written.
        Dim messages = Answer(Editor.名前をつけて保存VToolStripMenuItem, Path.Combine(Folder, "mine.txt"), "OK", file)
        Assert.Equal({"拡張子を .xml として保存して下さい。"}, messages)
        Assert.False(System.IO.File.Exists(Path.Combine(Folder, "mine.txt")))
        Assert.Contains("<Qstr>q</Qstr>", System.IO.File.ReadAllText(file))
        Assert.True(Editor.上書き保存SToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub SaveAs_GivesASetThatTheStudyProgramOpens()
        ' The study program's default MainForm loads set.xml and gets only the two real cards,
        ' without the editor's trailing blank card.
        Dim file As String = SaveAs("犬", "猫")
        Dim study As FlashCardMobile2.MainForm = FlashCardMobile2.My.MyProject.Forms.MainForm
        Try
            study.Show()
            Using d As New Dialogs(file)
                study.MenuItemFileLoad.PerformClick()
            End Using
            Assert.Equal({"犬", "猫"}, study.QCardArray.Select(Function(c) c.Qstr))
            Assert.Equal("犬-a", study.QCardArray(0).Astr)
        Finally
            ' Assigning Nothing to a My.Forms default instance disposes it, so later users of
            ' MainForm get a fresh window.
            FlashCardMobile2.My.MyProject.Forms.MainForm = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Save_WritesTheShownCardToTheSameFile()
        Dim file As String = SaveAs("a")
        ' Edits made on the shown card, without moving, are still written by overwrite-save to the
        ' same set.xml.
        Type("b", "changed")
        Editor.上書き保存SToolStripMenuItem.PerformClick()
        Assert.Contains("<Astr>changed</Astr>", System.IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub Load_ShowsTheFirstCardOrRefusesAnotherFile()
        Dim file As String = SaveAs("a", "b")
        Answer(Editor.新規作成NToolStripMenuItem, "Yes")
        ' Yes answers the discard confirmation that comes before the file dialog, and the path
        ' then goes to the open dialog.
        Answer(Editor.読み込みLToolStripMenuItem, "Yes", file)
        Assert.Equal({"a", "b", ""}, Cards())
        Assert.Equal("a-a", Editor.Abox.Text)
        Dim other As String = Path.Combine(Folder, "other.xml")
        System.IO.File.WriteAllText(other, "<html/>")
        ' For the non-card file, OK closes the error box, and Last() picks that message after the
        ' confirmation text. The count stays 3, so a failed load keeps the current cards.
        Assert.EndsWith("適切なファイルではありません。", Answer(Editor.読み込みLToolStripMenuItem, "Yes", other, "OK").Last())
        Assert.Equal(3, Editor.QCardArray.Length)
    End Sub

    <Fact>
    Public Sub ImportText_AppendsOneCardALine()
        SaveAs("a")
        Dim text As String = Path.Combine(Folder, "cards.txt")
        ' Each line becomes one card. A tab splits question from answer, and a literal \n in the
        ' answer becomes a line break. A line with no tab is a question only. A line starting with
        ' a tab keeps the whole line, tab included, as its question.
        System.IO.File.WriteAllText(text, "q1" & vbTab & "line\nnext" & vbLf & "only a question" & vbLf & vbTab & "tab first" & vbLf)
        Answer(Editor.Txtファイル読み込みToolStripMenuItem, text)
        Assert.Equal({"a", "q1", "only a question", vbTab & "tab first", ""}, Cards())
        ' CRs are removed before comparing, so the check holds whether the break is stored as LF
        ' or CRLF.
        Assert.Equal("line" & vbLf & "next", Editor.QCardArray(1).Astr.Replace(vbCr, ""))
        ' The import appends after the existing cards, before the blank end, and shows the last
        ' imported card.
        Assert.Equal(vbTab & "tab first", Editor.Qbox.Text)
    End Sub

    <Fact>
    Public Sub Exit_AsksFirstAndNoKeepsTheWindow()
        Dim messages As List(Of String)
        Using d As New Dialogs("No")
            Editor.終了XToolStripMenuItem.PerformClick()
            messages = d.Messages
        End Using
        Assert.Equal({"保存していないデータは破棄されます。" & vbCrLf & "よろしいですか？"}, messages)
        ' No leaves the window visible; Yes then hides it.
        Assert.True(Editor.Visible)
        Answer(Editor.終了XToolStripMenuItem, "Yes")
        Assert.False(Editor.Visible)
    End Sub

    <Fact>
    Public Sub Overview_WritesATableOfAllCardsAndOpensIt()
        ' Before the set has been saved, the table menu only shows a message.
        Assert.Equal({"問題集ファイルを保存してから実行してください。"}, Answer(Editor.一覧表作成ToolStripMenuItem, "OK"))
        ' The question and answer carry <, >, & and a CRLF to check HTML escaping and line-break
        ' handling; with "second" added, this makes three cards, counting the blank end.
        Type("a<b>", "x" & vbCrLf & "y & z")
        Editor.ForBtn.PerformClick()
        SaveAs("second")
        File.WriteAllText("tmpHTML.htm", "")
        ' chmod runs as a separate process and is awaited, so tmpHTML.htm already exists with the
        ' executable bit before the menu writes the table.
        Process.Start("chmod", "+x tmpHTML.htm").WaitForExit()
        Dim shown As String = BrowserGot(Editor.一覧表作成ToolStripMenuItem)
        Dim html As String = System.IO.File.ReadAllText("tmpHTML.htm")
        Assert.Contains("<td>a&lt;b&gt;</td><td>x<br>y &amp; z</td>", html)
        ' Splitting around n occurrences gives n+1 pieces, and \ is integer division, so 5 or 6
        ' centred cells both pass. For example, 6 cells give 7 pieces and 7 \ 2 = 3.
        Assert.Equal(3, html.Split({"<td align=""center"">"}, StringSplitOptions.None).Length \ 2)
        ' The browser gets the table's full path inside Folder, with a title matching the file
        ' name set.
        Assert.Contains(Path.Combine(Folder, "tmpHTML.htm") & " (title: set)", shown)
    End Sub

    <Fact>
    Public Sub ResetStatuses_SetsEveryCardToZero()
        Type("a", "", 5)
        Editor.ForBtn.PerformClick()
        Type("b", "", 9)
        Editor.BackBtn.PerformClick()
        ' The question is edited but not committed by moving. The reset must still keep "a2" while
        ' setting both statuses and the shown status box to 0.
        Editor.Qbox.Text = "a2"
        Answer(Editor.ステータス初期化ToolStripMenuItem, "Yes")
        Assert.Equal({0, 0}, Editor.QCardArray.Select(Function(c) c.Status))
        Assert.Equal({"a2", "b"}, Cards())
        Assert.Equal(0, Editor.StatusUD.Value)
    End Sub

    <Fact>
    Public Sub Font_IsTakenByBothBoxesAndKeptInTheSettings()
        ' The font dialog's OK is expected to carry the Qbox font over to Abox and into
        ' My.Settings as name and size.
        Editor.Qbox.Font = New Font(FontFamily.GenericMonospace, 11)
        Answer(Editor.フォントFToolStripMenuItem, "OK")
        Assert.Equal(FontFamily.GenericMonospace.Name, Editor.Abox.Font.Name)
        Assert.Equal({FontFamily.GenericMonospace.Name, "11"}, {XML_Etude.My.Settings.FontName, XML_Etude.My.Settings.FontSize.ToString()})
    End Sub

    <Fact>
    Public Sub DeleteCard_ShiftsTheLaterCardsButKeepsTheBlankEnd()
        SaveAs("a", "b", "c")
        ' CardShow(1) shows "b". Deleting it moves "c" down to index 1 and shows it.
        Editor.CardShow(1)
        Answer(Editor.カード削除ToolStripMenuItem, "Yes")
        Assert.Equal({"a", "c", ""}, Cards())
        Assert.Equal("c", Editor.Qbox.Text)
        Editor.LastBtn.PerformClick()
        ' On the blank last card, delete shows no message and removes nothing, so three cards
        ' remain.
        Assert.Empty(Answer(Editor.カード削除ToolStripMenuItem, "Yes"))
        Assert.Equal(3, Editor.QCardArray.Length)
    End Sub

    <Fact>
    Public Sub Search_ListsEachHitInContextAndShowsTheChosenCard()
        SaveAs("the cat sat", "dog", "a cat and a cat")
        Dim rows As String() = Nothing
        Using d As New Dialogs()
            ' Act runs on every tick while the FindForm is open, so the handler must end by
            ' closing it; pressing Enter on row 3 does so through ShowChosenCard.
            d.Act = Sub(form)
                        Dim search As FindForm = DirectCast(form, FindForm)
                        search.SearchBox.Text = "cat"
                        search.FindBtn.PerformClick()
                        rows = search.ResultList.Items.Cast(Of String)().ToArray()
                        search.ResultList.SelectedIndex = 3
                        PressEnter(search.ResultList)
                    End Sub
            Editor.検索ToolStripMenuItem.PerformClick()
        End Using
        ' Row 0: "cat" is at 4 in "the cat sat", so s = 0, "the " is padded to 10 characters, and
        ' the right side takes min(10, 11 - 7) = 4 characters, " sat". Row 3: the second "cat" in
        ' "a cat and a cat" is at 12, so s = 2 gives exactly 10 characters and nothing follows.
        Assert.Equal({"0:       the  [cat]  sat", "0:       the  [cat]  sat-a", "2:         a  [cat]  and a cat", "2: cat and a  [cat] "}, rows.Take(4))
        ' There are six rows: two from card 0's question and answer, and four from card 2's
        ' question and its "-a" answer. Row 3 maps to FoundIndices(3) = 2.
        Assert.Equal(6, rows.Length)
        Assert.Equal("a cat and a cat", Editor.Qbox.Text)
        Assert.Equal({"cat"}, Editor.SearchedWordArray)
        Using d As New Dialogs()
            d.Act = Sub(form)
                        Dim search As FindForm = DirectCast(form, FindForm)
                        ' The search box items are read before searching, so they show the "cat"
                        ' history kept in SearchedWordArray. "cow" has no hit and gives the single
                        ' not-found row.
                        rows = search.SearchBox.Items.Cast(Of String)().ToArray()
                        search.SearchBox.Text = "cow"
                        search.FindBtn.PerformClick()
                        rows = rows.Concat(search.ResultList.Items.Cast(Of String)()).ToArray()
                        search.Close()
                    End Sub
            Editor.検索ToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"cat", "見つかりませんでした"}, rows)
    End Sub

    <Fact>
    Public Sub Help_OpensTheManualInTheBrowser()
        ' The manual sits in a txt folder next to the editor's assembly and opens with the
        ' program's title.
        Dim manual As String = Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), "txt", "manual.html")
        Assert.Contains(manual & " (title: 問題集メーカー 使い方)", BrowserGot(Editor.ヘルプToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub About_ShowsTheNameAndVersion()
        Editor.バージョン情報ToolStripMenuItem.PerformClick()
        ' PerformClick has returned with the About box still open and no Dialogs running, so the
        ' box is shown modelessly. Single also fails if an earlier one stayed open.
        Dim about As AboutForm = Application.OpenForms.OfType(Of AboutForm)().Single()
        Assert.Equal("問題集メーカー", about.NameLbl.Text)
        Assert.Matches("^Version \d+\.\d+\.\d+\.\d+$", about.VersionLbl.Text)
        about.OKBtn.PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of AboutForm)())
    End Sub

    <Fact>
    Public Sub Layout_SplitsTheHeightBetweenTheBoxes()
        Editor.Size = New Size(600, 700)
        ' In a 600 by 700 window, both boxes get a height of 300, and Abox starts at 325.
        Assert.Equal(New Size(592, 300), Editor.Qbox.Size)
        Assert.Equal(New Rectangle(0, 325, 592, 300), Editor.Abox.Bounds)
    End Sub
End Class
