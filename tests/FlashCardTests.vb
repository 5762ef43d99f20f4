Imports System.Reflection
Imports System.Xml.Serialization
Imports FlashCardMobile2

''' <summary>
''' The study program, driven through its own window: the default instance MainForm that the
''' program starts and its other forms use, with its menus, buttons and dialogs.
''' </summary>
Public Class FlashCardTests
    Implements IDisposable

    ''' <summary>
    ''' This path is rooted, not under Folder, and the study program keeps its settings there. The
    ''' constructor moves any existing file aside, and Dispose puts it back.
    ''' </summary>
    Private Const SettingsFile As String = "/Program Files/FlashCardMobile/settings.txt"
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "fcm-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' This stays Nothing when no settings file existed, which tells Dispose to delete the file
    ''' instead of restoring it.
    ''' </summary>
    Private ReadOnly SavedSettings As String

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Relative paths, such as the Program Files folder in the Start test, resolve inside this
        ' test's Folder.
        Environment.CurrentDirectory = Folder
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile))
        ' The colon joins two statements into the single-line If, so the read and the delete run
        ' only when the file exists; each test starts without settings.
        If File.Exists(SettingsFile) Then SavedSettings = File.ReadAllText(SettingsFile) : File.Delete(SettingsFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This disposes the shared default instance, so the next test's Main builds a new MainForm
        ' instead of reusing this one's cards and state.
        FlashCardMobile2.My.MyProject.Forms.MainForm = Nothing
        If SavedSettings IsNot Nothing Then File.WriteAllText(SettingsFile, SavedSettings) Else File.Delete(SettingsFile)
    End Sub

    Private Function Main() As MainForm
        ' This is the instance that FontForm, FindForm and CreditForm work against, so their
        ' effects show on f.
        Dim f As MainForm = FlashCardMobile2.My.MyProject.Forms.MainForm
        f.Show()
        Return f
    End Function

    Private Function CardSet(ByVal ParamArray cards As MainForm.QCard()) As String
        ' The random file name gives each set a distinct name, and that name without .xml is what
        ' FileNameLbl shows after loading.
        Dim file As String = Path.Combine(Folder, Guid.NewGuid().ToString("N") & ".xml")
        Using s As New FileStream(file, FileMode.Create)
            ' The serializer writes the same QCard() array type that the program loads.
            Call New XmlSerializer(GetType(MainForm.QCard())).Serialize(s, cards)
        End Using
        Return file
    End Function

    Private Function Card(ByVal q As String, Optional ByVal status As Integer = 0, Optional ByVal due As Integer = 0) As MainForm.QCard
        ' due is an offset in days from today, so a negative value gives a card whose date has
        ' passed.
        Return New MainForm.QCard With {.Qstr = q, .Astr = q & "-answer", .Status = status, .Edate = Today.AddDays(due)}
    End Function

    Private Function Load(ByVal f As MainForm, ByVal file As String, ByVal ParamArray answers As String()) As List(Of String)
        ' The file path is queued last, after answers to any boxes that open before the file
        ' dialog, such as a discard confirmation.
        Using d As New Dialogs(answers.Concat({file}).ToArray())
            f.MenuItemFileLoad.PerformClick()
            Return d.Messages
        End Using
    End Function

    ''' <summary>Loads the cards and starts studying them all in their own order.</summary>
    Private Function Study(ByVal ParamArray cards As MainForm.QCard()) As MainForm
        Dim f As MainForm = Main()
        Load(f, CardSet(cards))
        f.MenuRegular.PerformClick()
        f.MenuAll.PerformClick()
        f.MenuStudyStart.PerformClick()
        Return f
    End Function

    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        ' This calls a protected On... method through reflection, which raises the matching event
        ' as input would.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    <Fact>
    Public Sub Start_ShowsTheInstructionsWithTheTablesAndSettingsFromTheFiles()
        ' The two tables are read from under Folder, while the settings come from the rooted
        ' SettingsFile. Each table has 16 lines.
        Directory.CreateDirectory("Program Files/FlashCardMobile")
        File.WriteAllLines("Program Files/FlashCardMobile/statusname.txt", Enumerable.Range(0, 16).Select(Function(i) "S" & i))
        File.WriteAllLines("Program Files/FlashCardMobile/leapdays.txt", Enumerable.Range(0, 16).Select(Function(i) "7"))
        File.WriteAllText(SettingsFile, "<SettingClass><FontSize>12</FontSize><IsNumCapped>true</IsNumCapped>" & _
            "<CappedNum>20</CappedNum><ReturnActivated>true</ReturnActivated><tryingStr>xxx</tryingStr></SettingClass>")
        Dim f As MainForm = Main()
        ' The question box starts with instructions. The status names come from statusname.txt,
        ' and the font size and capping settings come from the settings file; the program is not
        ' activated.
        Assert.StartsWith("【操作方法】", f.QBox.Text)
        Assert.Equal("S0", f.MenuS0.Text)
        Assert.Equal(12, f.QBox.Font.Size)
        Assert.True(f.IsNumCapped AndAlso f.CappedNum = 20 AndAlso f.ReturnActivated)
        Assert.False(f.IsActivated)
        Load(f, CardSet(Card("a")))
        f.MenuStudyStart.PerformClick()
        f.MainBtn.PerformClick()
        ' Once the answer shows, the main button carries the status name S1. Moving forward sets
        ' the date 7 days ahead, the value from leapdays.txt.
        Assert.Equal("S1 -->", f.MainBtn.Text)
        f.FwdBtn.PerformClick()
        Assert.Equal(Today.AddDays(7), f.QCardArray(0).Edate)
    End Sub

    <Fact>
    Public Sub Load_KeepsTwentyCardsInTheTrialAndDropsAnEmptyLastCard()
        Dim f As MainForm = Main()
        ' There are 25 cards plus a blank one; in the trial only the first 20 are kept, and a
        ' message says so.
        Dim file As String = CardSet(Enumerable.Range(1, 25).Select(Function(i) Card("q" & i)).Concat({Card("")}).ToArray())
        Assert.Equal({"試用版につき20問に限定されます"}, Load(f, file))
        Assert.Equal(20, f.QCardArray.Length)
        Assert.Equal(Path.GetFileNameWithoutExtension(file), f.FileNameLbl.Text)
        Assert.True(f.StudyMenu.Enabled AndAlso f.OptionMenu.Enabled)
        ' A set ending in a blank card loads without that card.
        Load(f, CardSet(Card("a"), Card("")))
        Assert.Equal({"a"}, f.QCardArray.Select(Function(c) c.Qstr))
    End Sub

    <Fact>
    Public Sub Load_RefusesAFileThatIsNotACardSet()
        Dim f As MainForm = Main()
        Dim other As String = Path.Combine(Folder, "other.xml")
        File.WriteAllText(other, "<html/>")
        ' There is exactly one message, the refusal, and the study menu stays disabled.
        Assert.EndsWith("適切なファイルではありません。", Load(f, other).Single())
        Assert.False(f.StudyMenu.Enabled)
    End Sub

    <Fact>
    Public Sub Load_AsksFirstWhenGradingIsUnsaved()
        Dim f As MainForm = Study(Card("a"))
        ' The first press shows the answer, and the second grades the card to status 1, which
        ' leaves grading unsaved.
        f.MainBtn.PerformClick()
        f.MainBtn.PerformClick()
        Using d As New Dialogs("No")
            ' Answering No to the discard question cancels the load and keeps status 1.
            f.MenuItemFileLoad.PerformClick()
            Assert.Equal({"保存していないデータは破棄されます。よろしいですか？"}, d.Messages)
        End Using
        Assert.Equal(1, f.QCardArray(0).Status)
    End Sub

    <Fact>
    Public Sub Study_ShowsEachCardAndGradesIt()
        Dim f As MainForm = Study(Card("a"), Card("b", 7), Card("c"))
        Assert.Equal("(1/3)", f.CounterLbl.Text)
        Assert.Equal("a", f.QBox.Text)
        Assert.Equal("ステータス：未学習", f.StatusLbl.Text)
        f.MainBtn.PerformClick()
        Assert.Equal("a-answer", f.ABox.Text)
        ' For an unstudied card, all three buttons carry the same label.
        Assert.Equal({"まだまだ -->", "まだまだ -->", "まだまだ -->"}, {f.BackBtn.Text, f.MainBtn.Text, f.FwdBtn.Text})
        f.FwdBtn.PerformClick()
        Assert.Equal("(2/3)", f.CounterLbl.Text)
        f.MainBtn.PerformClick()
        ' For status 7 the buttons differ; forward moves the card to 8 and schedules it 5 days
        ' ahead.
        Assert.Equal({"まだまだ -->", "うろ覚え -->", "覚えた LV5 -->"}, {f.BackBtn.Text, f.MainBtn.Text, f.FwdBtn.Text})
        f.FwdBtn.PerformClick()
        Assert.Equal(1, f.QCardArray(0).Status)
        Assert.Equal(8, f.QCardArray(1).Status)
        Assert.Equal(Today.AddDays(5), f.QCardArray(1).Edate)
    End Sub

    <Fact>
    Public Sub Study_ActsOnceForAClickAndOnceForTheKeypad()
        Dim f As MainForm = Study(Card("a"), Card("b"), Card("c"))
        f.MainBtn.PerformClick()
        ' PointToScreen turns the button's centre into screen coordinates for xdotool, which sends
        ' a real mouse click through the display.
        Dim p As Point = f.FwdBtn.PointToScreen(New Point(f.FwdBtn.Width \ 2, f.FwdBtn.Height \ 2))
        Process.Start("xdotool", String.Format("mousemove {0} {1} click 1", p.X, p.Y)).WaitForExit()
        ' About a second of message pumping lets the click arrive and be handled, after which the
        ' counter has moved exactly one step.
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        Assert.Equal("(2/3)", f.CounterLbl.Text)
        f.MainBtn.PerformClick()
        ' Focusing the forward button is expected to act once: it grades card 2 and moves to
        ' (3/3), while card 3 stays at 0.
        f.FwdBtn.Focus()
        Assert.Equal("(3/3)", f.CounterLbl.Text)
        Assert.Equal({1, 1, 0}, f.QCardArray.Select(Function(c) c.Status))
    End Sub

    <Fact>
    Public Sub Study_GradesWithEachButton()
        Dim f As MainForm = Study(Card("a"), Card("b", 2), Card("c", 9), Card("d", 15))
        ' Each pass shows the answer, then presses one button. Statuses 0, 2, 9, 15 become 1, 2,
        ' 1, 15: Main keeps 2, Back drops 9 to 1, and Fwd leaves 15 at 15 but sets the date 365
        ' days ahead.
        For Each button As Button In {f.MainBtn, f.MainBtn, f.BackBtn, f.FwdBtn}
            f.MainBtn.PerformClick()
            button.PerformClick()
        Next
        Assert.Equal({1, 2, 1, 15}, f.QCardArray.Select(Function(c) c.Status))
        Assert.Equal(Today.AddDays(365), f.QCardArray(3).Edate)
        f.BackBtn.PerformClick()
        Assert.Equal("(1/4)", f.CounterLbl.Text)
    End Sub

    <Fact>
    Public Sub Study_TakesTheChosenRange()
        Dim f As MainForm = Main()
        Load(f, CardSet(Card("new"), Card("weak", 1), Card("due", 5, -1), Card("later", 5, 3), Card("top", 15, -1)))
        ' S3 picks only the status-5 card whose date has passed, not the one due in 3 days nor the
        ' status-15 card. S1 picks the status-1 card. S2 finds nothing and shows a message, with
        ' (--/--) as the counter.
        f.MenuS3.PerformClick()
        f.MenuStudyStart.PerformClick()
        Assert.Equal("(1/1)", f.CounterLbl.Text)
        Assert.Equal("due", f.QBox.Text)
        f.MenuS1.PerformClick()
        f.MenuStudyStart.PerformClick()
        Assert.Equal("weak", f.QBox.Text)
        f.MenuS2.PerformClick()
        f.MenuStudyStart.PerformClick()
        Assert.Equal("指定した出題範囲の問題はありません。", f.QBox.Text)
        Assert.Equal("(--/--)", f.CounterLbl.Text)
        f.MenuAll.PerformClick()
        f.MenuStudyStart.PerformClick()
        Assert.Equal("(1/5)", f.CounterLbl.Text)
    End Sub

    <Fact>
    Public Sub Study_SortsShufflesCapsAndWraps()
        Dim f As MainForm = Main()
        Load(f, CardSet("kdbfjaighlce".Select(Function(c) Card(c.ToString())).ToArray()))
        f.MenuAll.PerformClick()
        ' There are twelve single-letter cards out of order, and the alphabet order sorts QOrder
        ' by question.
        f.MenuAlphabet.PerformClick()
        f.MenuStudyStart.PerformClick()
        Assert.Equal("abcdefghijkl", String.Concat(f.QOrder.Select(Function(i) f.QCardArray(i).Qstr)))
        f.MenuRandom.PerformClick()
        ' With the cap at 10, the random order holds 10 distinct indices out of the 12 cards.
        f.IsNumCapped = True
        f.CappedNum = 10
        f.MenuStudyStart.PerformClick()
        Assert.Equal(10, f.QOrder.Distinct().Count())
        f.MenuLast.PerformClick()
        ' Forward from the last card, before the answer is shown, wraps to the first.
        f.FwdBtn.PerformClick()
        Assert.Equal("(1/10)", f.CounterLbl.Text)
    End Sub

    <Fact>
    Public Sub Move_GoesToTheFirstAndLastCard()
        Dim f As MainForm = Study(Card("a"), Card("b"), Card("c"))
        f.MenuLast.PerformClick()
        Assert.Equal("(3/3)", f.CounterLbl.Text)
        f.MenuFirst.PerformClick()
        Assert.Equal("(1/3)", f.CounterLbl.Text)
    End Sub

    <Fact>
    Public Sub Hide_DarkensTheChosenBoxUntilTheAnswer()
        Dim f As MainForm = Study(Card("a"), Card("b"))
        Assert.Equal({SystemColors.Window, SystemColors.WindowText}, {f.QBox.BackColor, f.ABox.BackColor})
        ' By default the answer box is darkened. Hiding the question swaps the colours, showing
        ' the answer lights both, and with no hiding both stay light after the answer.
        f.MenuHideQBox.PerformClick()
        Assert.Equal({SystemColors.WindowText, SystemColors.Window}, {f.QBox.BackColor, f.ABox.BackColor})
        f.MainBtn.PerformClick()
        Assert.Equal({SystemColors.Window, SystemColors.Window}, {f.QBox.BackColor, f.ABox.BackColor})
        f.MenuNoHide.PerformClick()
        f.MainBtn.PerformClick()
        Assert.Equal({SystemColors.Window, SystemColors.Window}, {f.QBox.BackColor, f.ABox.BackColor})
    End Sub

    <Fact>
    Public Sub Edit_WritesTheBoxesBackToTheCard()
        Dim f As MainForm = Study(Card("a"), Card("b"))
        f.QBox.Text = "not written"
        ' Without edit mode, changes in the boxes are dropped when moving on.
        f.FwdBtn.PerformClick()
        Assert.Equal("a", f.QCardArray(0).Qstr)
        ' Once edit mode is checked, moving forward writes both boxes into the card just left.
        f.MenuEditable.PerformClick()
        Assert.True(f.MenuEditable.Checked)
        f.QBox.Text = "edited"
        f.ABox.Text = "answer"
        f.FwdBtn.PerformClick()
        Assert.Equal({"edited", "answer"}, {f.QCardArray(1).Qstr, f.QCardArray(1).Astr})
    End Sub

    <Fact>
    Public Sub Save_WritesTheCardsAndTheSettings()
        Dim f As MainForm = Study(Card("a"), Card("b", 4))
        ' QCardFileName is private, so reflection reads the path the set was loaded from, to
        ' reload it after saving.
        Dim file As String = f.GetType().GetField("QCardFileName", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        f.MainBtn.PerformClick()
        f.FwdBtn.PerformClick()
        ' Card a goes from 0 to 1, and card b goes from 4 to 5 with its date 1 day ahead; the
        ' reload shows both were saved.
        f.MainBtn.PerformClick()
        f.FwdBtn.PerformClick()
        f.FontSize = 14
        f.MenuItemSaveFIle.PerformClick()
        Assert.Contains("<FontSize>14</FontSize>", System.IO.File.ReadAllText(SettingsFile))
        Load(f, file)
        Assert.Equal({1, 5}, f.QCardArray.Select(Function(c) c.Status))
        Assert.Equal(Today.AddDays(1), f.QCardArray(1).Edate)
        ' Nothing is unsaved after the save, so ending closes without a box; no Dialogs is running
        ' that could answer one.
        f.MenuEnd.PerformClick()
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub Settings_ApplyOnSaveAndNotOnCancel()
        Dim f As MainForm = Study(Card("a"), Card("b"))
        ' The same edits are made twice, cancelled first and then saved. The dialog opens at font
        ' size 9 both times, and ReturnActivated changes only after Save.
        For Each choice As Func(Of FontForm, MenuItem) In {Function(s As FontForm) s.CancelMenu, Function(s As FontForm) s.SaveMenu}
            Dim settings As New FontForm()
            settings.Show()
            Assert.Equal(9, settings.FontUD.Value)
            settings.FontUD.Value = 16
            settings.CheckNumCap.Checked = True
            settings.CappedNum.Value = 50
            settings.ReturnActivated.Checked = True
            choice(settings).PerformClick()
            Assert.Equal(choice(settings) Is settings.SaveMenu, f.ReturnActivated)
        Next
        Assert.Equal(16, f.ABox.Font.Size)
        Assert.True(f.IsNumCapped AndAlso f.CappedNum = 50 AndAlso f.FontSize = 16)
        ' With ReturnActivated on, Enter on the main window acts like the main button: it shows
        ' the answer and lights the answer box.
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(SystemColors.Window, f.ABox.BackColor)
    End Sub

    <Fact>
    Public Sub Search_ListsMatchesKeepsHistoryAndStudiesThem()
        Dim f As MainForm = Main()
        Load(f, CardSet(Card("cat"), Card("dog"), Card("cut")))
        Dim search As New FindForm()
        search.Show()
        ' The search text acts as a pattern: "c.t" hits both cat and cut.
        search.SearchBox.Text = "c.t"
        search.FindBtn.PerformClick()
        Assert.Equal({"cat", "cut"}, search.ResultList.Items.Cast(Of String)())
        ' A plain miss and a pattern with an unbalanced parenthesis both give the single not-found
        ' row, and neither enters the history.
        For Each pattern As String In {"zebra", "dog ("}
            search.SearchBox.Text = pattern
            search.FindBtn.PerformClick()
            Assert.Equal({"見つかりませんでした"}, search.ResultList.Items.Cast(Of String)())
        Next
        Assert.Equal({"c.t"}, f.SearchHistory.Cast(Of String)())
        ' Answers are searched too: "dog-ans" hits dog's answer, and MenuStudy then studies just
        ' that one card.
        search.SearchBox.Text = "dog-ans"
        search.FindBtn.PerformClick()
        search.MenuStudy.PerformClick()
        Assert.Equal("(1/1)", f.CounterLbl.Text)
        search = New FindForm()
        search.Show()
        Assert.Equal({"c.t", "dog-ans"}, search.SearchBox.Items.Cast(Of String)())
        search.SearchBox.Text = "c.t"
        search.FindBtn.PerformClick()
        ' Selecting row 1 and pressing Enter shows the second hit, cut, on the main window.
        search.ResultList.SelectedIndex = 1
        Raise(search.ResultList, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("cut", f.QBox.Text)
    End Sub

    <Fact>
    Public Sub Version_ShowsTheTrialAndRefusesAWrongKey()
        Dim f As MainForm = Main()
        Dim credit As New CreditForm()
        credit.Show()
        Assert.True(credit.Label4.Visible)
        Assert.Equal("Trial Version", credit.Label4.Text)
        ' A wrong key gives a two-line message and leaves IsActivated False.
        credit.KeyBox.Text = "not a key"
        Using d As New Dialogs("OK")
            credit.Button1.PerformClick()
            Assert.Equal({"Not valid" & vbCrLf & "registration key"}, d.Messages)
        End Using
        Assert.False(f.IsActivated)
    End Sub

    <Fact>
    Public Sub Exit_AsksFirstWhenGradingIsUnsaved()
        Dim f As MainForm = Study(Card("a"))
        f.MainBtn.PerformClick()
        ' Back grades the card to status 1 and leaves it unsaved. The first end is answered No and
        ' keeps the window; the second is answered Yes and closes it, one box each.
        f.BackBtn.PerformClick()
        Using d As New Dialogs("No", "Yes")
            f.MenuEnd.PerformClick()
            Assert.True(f.Visible)
            f.MenuEnd.PerformClick()
            Assert.Equal(2, d.Messages.Count)
        End Using
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub Layout_FollowsTheWindowAndTheSplitter()
        Dim f As MainForm = Main()
        f.Size = New Size(302, 400)
        ' At 302 wide, the three buttons take 100 pixels each, side by side, directly above the
        ' status label.
        Assert.Equal({100, 100, 200}, {f.BackBtn.Width, f.MainBtn.Left, f.FwdBtn.Left})
        Assert.Equal(f.BackBtn.Top, f.StatusLbl.Top - f.BackBtn.Height)
        ' A quarter of the panel height should read as a ratio near 250 after the splitter-moved
        ' event, and the range absorbs rounding.
        f.QBox.Height = f.BoxPanel.Height \ 4
        Raise(f.BoxSplitter, "OnSplitterMoved", New SplitterEventArgs(0, 0, 0, 0))
        Assert.InRange(f.BoxRatio, 245, 255)
    End Sub
End Class
