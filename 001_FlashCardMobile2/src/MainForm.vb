' Runs a flash-card study session with spaced review. A question set is deserialized from an XML
' file into QCardArray. The chosen range and order then build QOrder, a list of indices into that
' array, and the three buttons walk through QOrder while grading each card. Grading moves a card's
' Status along a 0–15 scale, and the forward grade also sets a next due date from LeapDays, which
' the due-review range filters on later. Status names, day intervals and display settings are read
' at startup, with built-in fallbacks. Grades and edits stay unsaved until XML_Save writes the
' cards and settings back.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text
Imports System.IO

Public Class MainForm


    Private QCardFileName As String
    ''' <summary>
    ''' Holds a single Nothing entry until a file is loaded; after loading it holds one QCard per
    ''' question, in file order.
    ''' </summary>
    Public QCardArray(0) As QCard

    ''' <summary>
    ''' Position within QOrder, not an index into QCardArray; the card shown is
    ''' QCardArray(QOrder(CurrentNo)).
    ''' </summary>
    Private CurrentNo As Integer = 0
    Private IsOnStudy As Boolean = False
    ''' <summary>
    ''' True while a question is shown with its answer not yet revealed; in that state Back and
    ''' Forward navigate instead of grading.
    ''' </summary>
    Private StatusInq As Boolean = True
    Private IsOrderRandom As Boolean = True
    ''' <summary>
    ''' 0, 1 and 2 select cards whose Status equals that value; 3 to 8 select due review cards; 9 or
    ''' more selects every card.
    ''' </summary>
    Private Range As Integer = 0
    ''' <summary>
    ''' Card indices in presentation order, built by MenuStart_Click and reordered or trimmed by
    ''' StudyStart.
    ''' </summary>
    Public QOrder() As Integer
    Private tempStatus As Integer
    ''' <summary>
    ''' Display names indexed by Status, so every Status must stay within 0 to 15.
    ''' </summary>
    Private StatusTxt(15) As String
    ''' <summary>
    ''' Days until a card is next due, indexed by the Status it had when it was graded forward.
    ''' </summary>
    Private LeapDays(15) As Integer
    ''' <summary>
    ''' QBox height as thousandths of BoxPanel height, kept for the settings file.
    ''' </summary>
    Public BoxRatio As Integer = 500
    Public SearchHistory As New ArrayList()
    Public FontSize As Integer = 9
    Public IsNumCapped As Boolean = False
    Public CappedNum As Integer = 30
    Public ReturnActivated As Boolean = False
    ''' <summary>
    ''' Set by any grade or edit; the load and exit menus ask before discarding data while it is
    ''' set.
    ''' </summary>
    Private IsEditted As Boolean = False

    Public CollectRegisterKey As String = "z2t26bza426w0"
    Public tryingStr As String = "xxx"
    ''' <summary>
    ''' While False, loading a file keeps only the first 20 cards.
    ''' </summary>
    Public IsActivated As Boolean = False

    ''' <summary>
    ''' One question record; XmlSerializer reads and writes these public fields, so Number passes
    ''' through a load and save unchanged.
    ''' </summary>
    Public Class QCard
        Public Number As Integer
        Public Status As Integer
        Public Qstr As String
        Public Astr As String
        Public Edate As DateTime
    End Class

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call InitialSetting()
    End Sub

    ''' <summary>
    ''' Builds the candidate index list from Range and hands it to StudyStart; an empty selection
    ''' ends the session instead.
    ''' </summary>
    Private Sub MenuStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStudyStart.Click
        Dim TemporaryArray As New List(Of Integer)

        If Not (Range > 2) Then
            For j = 0 To QCardArray.Length - 1
                If QCardArray(j).Status = Range Then
                    TemporaryArray.Add(j)
                End If
            Next
        ElseIf Not (Range >= 9) Then
            For j = 0 To QCardArray.Length - 1
                ' Example: with Range 3, a card with Status 5 and Edate yesterday is included,
                ' while one with Status 15 is not, because the maximum level is excluded from
                ' review.
                If 3 <= QCardArray(j).Status And QCardArray(j).Status < 15 And QCardArray(j).Edate <= Today Then
                    TemporaryArray.Add(j)
                End If
            Next
        Else
            For j = 0 To QCardArray.Length - 1
                TemporaryArray.Add(j)
            Next
        End If

        If 0 < TemporaryArray.Count Then
            QOrder = TemporaryArray.ToArray
            StudyStart()
        Else
            QBox.Text = "指定した出題範囲の問題はありません。"
            ABox.Text = "指定した出題範囲の問題はありません。"
            ' Leaves a one-element QOrder holding 0; because IsOnStudy is False, the button
            ' handlers do nothing with it.
            ReDim QOrder(0)
            CounterLbl.Text = "(--/--)"
            IsOnStudy = False
        End If

    End Sub

    ''' <summary>
    ''' Reorders and trims QOrder, then shows its first card; QOrder must already hold valid card
    ''' indices.
    ''' </summary>
    Public Sub StudyStart()
        Dim Orders() As Double, Generator As New Random, i As Integer

        If IsOrderRandom = True Then
            ReDim Orders(QOrder.Length - 1)

            For i = 0 To QOrder.Length - 1
                ' Gives each entry a random key; sorting the keys with QOrder as the items array
                ' shuffles QOrder.
                Orders(i) = Generator.Next
            Next
            Array.Sort(Orders, QOrder)
        End If
        ' MenuAlphabet does not clear IsOrderRandom, so a shuffle may run first; this sort by
        ' question text then sets the final order anyway.
        If MenuAlphabet.Checked = True Then
            Dim STemp() As String
            ReDim STemp(QOrder.Length - 1)
            For i = 0 To QOrder.Length - 1
                STemp(i) = QCardArray(QOrder(i)).Qstr
            Next
            Array.Sort(STemp, QOrder)
        End If
        ' Example: with 50 selected cards and CappedNum 30, QOrder keeps its first 30 entries. A
        ' CappedNum of 0 empties it, and ShowQuestion then reports that there are no questions.
        If IsNumCapped = True And CappedNum < QOrder.Length Then
            ReDim Preserve QOrder(CappedNum - 1)
        End If
        MainBtn.Enabled = True
        BackBtn.Enabled = True
        FwdBtn.Enabled = True
        IsOnStudy = True
        CurrentNo = 0
        ShowQuestion()
    End Sub

    ''' <summary>
    ''' Shows the card at CurrentNo with its answer hidden, correcting CurrentNo when it falls
    ''' outside QOrder.
    ''' </summary>
    Private Sub ShowQuestion()
        Try
            If QOrder.Length = 0 Then
                Call BoxHide()
                QBox.Text = "選択した範囲の問題がありません。"
                IsOnStudy = False
                Exit Sub
            End If
            ' Running past the end shows a finished message, pauses for one second, and then
            ' starts again from the first card.
            If QOrder.Length <= CurrentNo Then
                QBox.Text = "選択した範囲の問題が終了しました。"
                System.Threading.Thread.Sleep(1000)
                CurrentNo = 0
                Call ShowQuestion()
                Exit Sub
            End If
            ' Back on the first card makes CurrentNo -1, and this clamps it to the first card
            ' again.
            If CurrentNo < 0 Then
                CurrentNo = 0
                Call ShowQuestion()
                Exit Sub
            End If
            Call BoxHide()
            ' Multiline text boxes need CRLF to break lines, so bare LF from the file is
            ' converted.
            QBox.Text = QCardArray(QOrder(CurrentNo)).Qstr.Replace(vbLf, vbCrLf)
            ABox.Text = QCardArray(QOrder(CurrentNo)).Astr.Replace(vbLf, vbCrLf)
            MainBtn.Text = "OPEN"
            BackBtn.Text = "<---"
            FwdBtn.Text = "--->"
            StatusInq = True

            ' Example: the third of 20 cards shows "(3/20)".
            CounterLbl.Text = "(" & (CurrentNo + 1).ToString & "/" & QOrder.Length.ToString & ")"
            StatusLbl.Text = "ステータス：" & StatusTxt(QCardArray(QOrder(CurrentNo)).Status)
            ' Moving focus to MainBtn means Back or Forward can receive focus again later, which
            ' their GotFocus handlers treat as a press.
            MainBtn.Focus()
        Catch ex As Exception
            QBox.Text = "適切でないファイルを開いたか、" & vbCrLf & "問題集ファイルが壊れています。" & vbCrLf & "問題集を読み込みなおしてください。"
            System.Threading.Thread.Sleep(2000)
        End Try
    End Sub

    ''' <summary>
    ''' Reveals the answer and labels each button with the status name that pressing it would
    ''' assign, matching the grading rules in the three button actions.
    ''' </summary>
    Private Sub ShowAnswer()
        Call BoxShow()
        StatusInq = False

        tempStatus = QCardArray(QOrder(CurrentNo)).Status
        ' Example: a card at Status 4 labels Back with StatusTxt(1), Main with StatusTxt(2) and
        ' Forward with StatusTxt(5).
        Select Case tempStatus
            Case 0
                BackBtn.Text = StatusTxt(1) & " -->"
                MainBtn.Text = StatusTxt(1) & " -->"
                FwdBtn.Text = StatusTxt(1) & " -->"
            Case 1
                BackBtn.Text = StatusTxt(1) & " -->"
                MainBtn.Text = StatusTxt(2) & " -->"
                FwdBtn.Text = StatusTxt(2) & " -->"
            Case 2 To 14
                BackBtn.Text = StatusTxt(1) & " -->"
                MainBtn.Text = StatusTxt(2) & " -->"
                FwdBtn.Text = StatusTxt(tempStatus + 1) & " -->"
            Case Else
                BackBtn.Text = StatusTxt(1) & " -->"
                MainBtn.Text = StatusTxt(2) & " -->"
                FwdBtn.Text = StatusTxt(15) & " -->"
        End Select
        MainBtn.Focus()
    End Sub

    ''' <summary>
    ''' Hides a box by setting its background to WindowText, the default text color, so its text
    ''' cannot be seen until BoxShow restores the Window color.
    ''' </summary>
    Private Sub BoxHide()
        If MenuHideQBox.Checked = True Then
            QBox.BackColor = SystemColors.WindowText
        Else
            QBox.BackColor = SystemColors.Window
        End If
        If MenuHideAbox.Checked = True Then
            ABox.BackColor = SystemColors.WindowText
        Else
            ABox.BackColor = SystemColors.Window
        End If
    End Sub

    Private Sub BoxShow()
        QBox.BackColor = SystemColors.Window
        ABox.BackColor = SystemColors.Window
    End Sub

    Private Sub MenuItemFileLoad_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles MenuItemFileLoad.Click
        If IsEditted = True Then
            ' The default button is No, so pressing Enter keeps the unsaved data.
            Dim msr As DialogResult = MessageBox.Show( _
                "保存していないデータは破棄されます。よろしいですか？", _
                "確認", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If msr = DialogResult.No Then Exit Sub
        End If

        Dim CardOpen As New OpenFileDialog()
        CardOpen.Filter = "問題集ファイル(*.xml)|*.xml"
        Try
            If CardOpen.ShowDialog() = DialogResult.OK Then
                Dim s As String
                Dim temparray As QCard()
                Dim XML As System.Xml.Serialization.XmlSerializer = _
                    New System.Xml.Serialization.XmlSerializer( _
                    GetType(QCard()))
                ' The whole file is read as one QCard array; a malformed file throws into the
                ' Catch below, leaving the current cards in place.
                Using QCardFS As New FileStream(CardOpen.FileName, FileMode.Open)
                    temparray = DirectCast(XML.Deserialize(QCardFS), QCard())
                End Using
                QCardFileName = CardOpen.FileName
                FileNameLbl.Text = IO.Path.GetFileNameWithoutExtension(CardOpen.FileName)
                ' A trailing card whose question text is empty is dropped from the loaded set.
                If temparray(temparray.Length - 1).Qstr = "" Then _
                        ReDim Preserve temparray(temparray.Length - 2)

                ReDim QCardArray(temparray.Length - 1)
                Array.Copy(temparray, QCardArray, temparray.Length)
                StudyMenu.Enabled = True
                OptionMenu.Enabled = True
                MenuItemSaveFIle.Enabled = True

                s = QCardArray(0).Qstr
                s = QCardArray(0).Astr
                QBox.Text = "読み込みが終了しました。"
                ABox.Text = "読み込みが終了しました。"
                ' In unactivated mode the set is cut to its first 20 cards, so a later save writes
                ' only those 20 back to the same file.
                If IsActivated = False And QCardArray.Length > 20 Then
                    ReDim Preserve QCardArray(19)
                    MessageBox.Show("試用版につき20問に限定されます", "notice")
                End If
                ' Loading ends any session, so MenuStart must run again before the buttons act.
                IsOnStudy = False
                MenuEditable.Checked = False
                MainBtn.Enabled = False
                FwdBtn.Enabled = False
                BackBtn.Enabled = False
                IsEditted = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "適切なファイルではありません。", _
            "結果通知")
        End Try
    End Sub


    Private Sub MenuItemSaveFIle_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MenuItemSaveFIle.Click
        ' A failed write is reported, and the grading stays marked as unsaved.
        Try
            XML_Save()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "結果通知")
        End Try
    End Sub

    ''' <summary>
    ''' Writes every card back over the loaded file, then the settings, and clears the unsaved flag
    ''' only after both writes succeed.
    ''' </summary>
    Private Sub XML_Save()
        ' Before any file is loaded, QCardFileName is Nothing, which VB compares as equal to an
        ' empty string, so nothing is written.
        If QCardFileName <> "" Then
            Dim XML As System.Xml.Serialization.XmlSerializer
            XML = New System.Xml.Serialization.XmlSerializer _
                (GetType(QCard()))
            ' FileMode.Create truncates the existing file before the new content is written.
            Using objFile As New FileStream(QCardFileName, _
                FileMode.Create)
                XML.Serialize(objFile, QCardArray)
            End Using
            Call SaveSetting()
            IsEditted = False
        End If
    End Sub

    Private Sub MenuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEnd.Click
        If IsEditted = True Then
            Dim msr As DialogResult = MessageBox.Show( _
                "保存していないデータは破棄されます。よろしいですか？", _
                "確認", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If msr = DialogResult.No Then Exit Sub
        End If
        Close()
    End Sub

    Private Sub BoxSplitter_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxSplitter.Resize, BoxSplitter.SplitterMoved
        ' Example: a QBox of 120 pixels in a BoxPanel of 300 gives a BoxRatio of 400.
        BoxRatio = Math.Round(1000 * QBox.Height / BoxPanel.Height)
    End Sub


    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts as the main button only when that option is enabled in the settings.
        If e.KeyCode = Keys.Enter And ReturnActivated = True Then
            Call MainBtn_Action()
        End If
    End Sub

    Private Sub MainBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainBtn.Click
        Call MainBtn_Action()
    End Sub


    ''' <summary>
    ''' Reveals the answer on the first press; on the second press it grades the card and moves to
    ''' the next one.
    ''' </summary>
    Private Sub MainBtn_Action()
        If IsOnStudy Then
            If StatusInq Then
                Call ShowAnswer()
            Else
                ' Status 0 becomes 1, and any other status drops to 2; Edate is left unchanged.
                If QCardArray(QOrder(CurrentNo)).Status = 0 Then
                    QCardArray(QOrder(CurrentNo)).Status = 1
                Else
                    QCardArray(QOrder(CurrentNo)).Status = 2
                End If
                IsEditted = True
                ' In edit mode, text typed into either box is stored on the card before the view
                ' moves on.
                If MenuEditable.Checked Then
                    QCardArray(QOrder(CurrentNo)).Qstr = QBox.Text
                    QCardArray(QOrder(CurrentNo)).Astr = ABox.Text
                End If
                CurrentNo += 1
                Call ShowQuestion()
            End If
        End If
    End Sub

    Private Sub FwdBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FwdBtn.Click
        Call FwdBtn_Action()
    End Sub

    ''' <summary>
    ''' Forward and Back also act when they merely receive focus, so tabbing onto them grades or
    ''' moves just like a click. Focus that comes with a mouse click is left to the Click handler,
    ''' so one click acts once.
    ''' </summary>
    Private Sub FwdBtn_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FwdBtn.GotFocus
        If Control.MouseButtons = MouseButtons.None Then Call FwdBtn_Action()
    End Sub


    ''' <summary>
    ''' Grades the card up one level when its answer is showing; otherwise it only skips ahead.
    ''' </summary>
    Private Sub FwdBtn_Action()
        If MenuEditable.Checked Then
            QCardArray(QOrder(CurrentNo)).Qstr = QBox.Text
            QCardArray(QOrder(CurrentNo)).Astr = ABox.Text
        End If
        If IsOnStudy Then
            If Not StatusInq Then
                ' The interval comes from the status before the increment. Example: with the
                ' default table, Status 5 gets LeapDays(5) = 2, so the card is due two days from
                ' today and becomes Status 6.
                QCardArray(QOrder(CurrentNo)).Edate = DateAdd(DateInterval.Day, LeapDays(QCardArray(QOrder(CurrentNo)).Status), Today)
                ' Status stops at 15, so a card at maximum level keeps getting the 365-day
                ' interval.
                If QCardArray(QOrder(CurrentNo)).Status < 15 Then _
                    QCardArray(QOrder(CurrentNo)).Status = QCardArray(QOrder(CurrentNo)).Status + 1
                IsEditted = True
            End If
            CurrentNo += 1
            Call ShowQuestion()
        End If
    End Sub

    Private Sub BackBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackBtn.Click
        Call BackBtn_Action()
    End Sub

    Private Sub BackBtn_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackBtn.GotFocus
        If Control.MouseButtons = MouseButtons.None Then Call BackBtn_Action()
    End Sub

    ''' <summary>
    ''' Grades the card down to status 1 when its answer is showing; otherwise it steps back one
    ''' card.
    ''' </summary>
    Private Sub BackBtn_Action()
        If MenuEditable.Checked Then
            QCardArray(QOrder(CurrentNo)).Qstr = QBox.Text
            QCardArray(QOrder(CurrentNo)).Astr = ABox.Text
        End If
        If IsOnStudy Then
            If Not StatusInq Then
                ' Edate is not changed here, so the card keeps whatever due date it had.
                QCardArray(QOrder(CurrentNo)).Status = 1
                IsEditted = True
                CurrentNo += 1
            Else
                CurrentNo -= 1
            End If
            Call ShowQuestion()
        End If
    End Sub

    ''' <summary>
    ''' Fills the status names and day intervals, then applies saved settings and lays out the form;
    ''' it runs once, when the form loads.
    ''' </summary>
    Private Sub InitialSetting()
        MainBtn.Enabled = False
        BackBtn.Enabled = False
        FwdBtn.Enabled = False
        QBox.Text = "【操作方法】" & vbCrLf & _
            "１．「メニュー」→「読み込み」：問題集のファイルを読み込む。" & vbCrLf & _
            "２．「学習」→「出題順」「出題範囲」を設定。" & vbCrLf & _
            "３．「学習」→「学習開始」"
        Try
            ' Reads 16 lines, one per status. A short file leaves the later names as Nothing,
            ' because ReadLine returns Nothing at end of file instead of throwing.
            Dim Sr As StreamReader = New StreamReader("Program Files\FlashCardMobile\statusname.txt", Encoding.UTF8)
            For i = 0 To 15
                StatusTxt(i) = Sr.ReadLine
            Next
            Sr.Close()
        Catch ex As Exception
            StatusTxt(0) = "未学習"
            StatusTxt(1) = "まだまだ"
            StatusTxt(2) = "うろ覚え"
            StatusTxt(3) = "覚えた LV0"
            StatusTxt(4) = "覚えた LV1"
            StatusTxt(5) = "覚えた LV2"
            StatusTxt(6) = "覚えた LV3"
            StatusTxt(7) = "覚えた LV4"
            StatusTxt(8) = "覚えた LV5"
            StatusTxt(9) = "覚えた LV6"
            StatusTxt(10) = "覚えた LV7"
            StatusTxt(11) = "覚えた LV8"
            StatusTxt(12) = "覚えた LV9"
            StatusTxt(13) = "覚えた LV10"
            StatusTxt(14) = "覚えた LV11"
            StatusTxt(15) = "覚えた LV Max"
        End Try
        MenuS0.Text = StatusTxt(0)
        MenuS1.Text = StatusTxt(1)
        MenuS2.Text = StatusTxt(2)
        Try
            Using Sr As StreamReader = New StreamReader("Program Files\FlashCardMobile\leapdays.txt", Encoding.UTF8)
                For i = 0 To 15
                    LeapDays(i) = CInt(Sr.ReadLine)
                Next
            End Using
        Catch ex As Exception
            ' The fallback rewrites all 16 entries, so a file that fails partway through is never
            ' mixed with defaults. Intervals are zero up to status 3, grow as Fibonacci numbers
            ' from 1 to 144, and reach 365 at the maximum level.
            LeapDays(0) = 0
            LeapDays(1) = 0
            LeapDays(2) = 0
            LeapDays(3) = 0
            LeapDays(4) = 1
            LeapDays(5) = 2
            LeapDays(6) = 3
            LeapDays(7) = 5
            LeapDays(8) = 8
            LeapDays(9) = 13
            LeapDays(10) = 21
            LeapDays(11) = 34
            LeapDays(12) = 55
            LeapDays(13) = 89
            LeapDays(14) = 144
            LeapDays(15) = 365
        End Try
        ' Settings load before Rewrite so that the saved FontSize is used in the first layout.
        Call LoadSetting()
        Call Rewrite()
    End Sub

    ''' <summary>
    ''' Saves display options and the activation string as XML to a fixed path; XML_Save calls it
    ''' after each card save.
    ''' </summary>
    Private Sub SaveSetting()
        Dim FilePath = "\Program Files\FlashCardMobile\settings.txt"
        Dim ST As New SettingClass
        Dim FileStream As FileStream
        Dim XML As XmlSerializer
        With ST
            .FontSize = FontSize
            .BoxRatio = BoxRatio
            .IsNumCapped = IsNumCapped
            .CappedNum = CappedNum
            .ReturnActivated = ReturnActivated
            .tryingStr = tryingStr
        End With
        XML = New XmlSerializer( _
            GetType(SettingClass))
        FileStream = New FileStream(FilePath, FileMode.Create)
        XML.Serialize(FileStream, ST)
        FileStream.Close()
    End Sub


    ''' <summary>
    ''' Restores saved options and then checks activation. Any read or parse failure is ignored
    ''' silently, and the current field values are kept.
    ''' </summary>
    Private Sub LoadSetting()
        Dim FilePath = "\Program Files\FlashCardMobile\settings.txt"
        If File.Exists(FilePath) = True Then
            Dim XML As XmlSerializer = New XmlSerializer( _
            GetType(SettingClass))
            Try
                Dim ST As SettingClass
                Using FSt As New FileStream(FilePath, _
                    FileMode.Open)
                    ST = DirectCast(XML.Deserialize(FSt), _
                    SettingClass)
                End Using
                FontSize = ST.FontSize
                BoxRatio = ST.BoxRatio
                IsNumCapped = ST.IsNumCapped
                CappedNum = ST.CappedNum
                ReturnActivated = ST.ReturnActivated
                tryingStr = ST.tryingStr
            Catch ex As Exception

            End Try
        End If
        ' This check runs even when no settings file exists, comparing the default tryingStr
        ' instead.
        If tryingStr.Equals(CollectRegisterKey) = True Then
            IsActivated = True
        End If
    End Sub

    ''' <summary>
    ''' The five range items act as one radio group, each clearing the others and setting the Range
    ''' code.
    ''' </summary>
    Private Sub MenuS0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuS0.Click
        MenuS0.Checked = True
        MenuS1.Checked = False
        MenuS2.Checked = False
        MenuS3.Checked = False
        MenuAll.Checked = False
        Range = 0
    End Sub

    Private Sub MenuS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuS1.Click
        MenuS0.Checked = False
        MenuS1.Checked = True
        MenuS2.Checked = False
        MenuS3.Checked = False
        MenuAll.Checked = False
        Range = 1
    End Sub

    Private Sub MenuS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuS2.Click
        MenuS0.Checked = False
        MenuS1.Checked = False
        MenuS2.Checked = True
        MenuS3.Checked = False
        MenuAll.Checked = False
        Range = 2
    End Sub

    Private Sub MenuS3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuS3.Click
        MenuS0.Checked = False
        MenuS1.Checked = False
        MenuS2.Checked = False
        MenuS3.Checked = True
        MenuAll.Checked = False
        Range = 3
    End Sub

    ''' <summary>
    ''' 9 reaches the branch in MenuStart_Click that selects every card.
    ''' </summary>
    Private Sub MenuAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAll.Click
        MenuS0.Checked = False
        MenuS1.Checked = False
        MenuS2.Checked = False
        MenuS3.Checked = False
        MenuAll.Checked = True
        Range = 9
    End Sub

    ''' <summary>
    ''' Regular order leaves QOrder in card-file order, because StudyStart skips both sorts.
    ''' </summary>
    Private Sub MenuRegular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRegular.Click
        MenuRegular.Checked = True
        MenuRandom.Checked = False
        MenuAlphabet.Checked = False
        IsOrderRandom = False
    End Sub

    Private Sub MenuRandom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRandom.Click
        MenuRegular.Checked = False
        MenuRandom.Checked = True
        MenuAlphabet.Checked = False
        IsOrderRandom = True
    End Sub

    ''' <summary>
    ''' IsOrderRandom is left as it was; StudyStart's text sort fixes the final order regardless.
    ''' </summary>
    Private Sub MenuAlphabet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAlphabet.Click
        MenuRegular.Checked = False
        MenuRandom.Checked = False
        MenuAlphabet.Checked = True
    End Sub

    ''' <summary>
    ''' Lays out the controls from the form size: the boxes fill the space between the file-name
    ''' label and the button row, the three buttons split the width, and the status label sits at
    ''' the bottom.
    ''' </summary>
    Private Sub Rewrite()
        Dim TBoxWidth As Integer, Margin As Integer = 0
        Dim TButtonWidth As Integer
        Dim FontObj As Font


        '''タイトルBox

        TBoxWidth = Me.Width - 2

        BoxPanel.Size = New Size(TBoxWidth, Me.Height - FileNameLbl.Height - BackBtn.Height - StatusLbl.Height - 3)
        BoxPanel.Location = New Point(1, FileNameLbl.Height + 1)

        ' QBox always takes half the panel height here, whatever the value of BoxRatio.
        QBox.Size = New Size(BoxPanel.Width, _
            BoxPanel.Height / 2)

        FontObj = New Font("Tahoma", FontSize, FontStyle.Regular)
        QBox.Font = FontObj
        ABox.Font = FontObj

        ' Example: a 240-pixel form gives a box width of 238 and buttons Math.Round(79.33) = 79
        ' pixels wide.
        TButtonWidth = Math.Round(TBoxWidth / 3)


        '''ボタン
        BackBtn.Size = New Size(TButtonWidth, 30)
        BackBtn.Location = New Point(0, _
            Me.Height - StatusLbl.Height - BackBtn.Height - 2)

        MainBtn.Size = New Size(TButtonWidth, 30)
        MainBtn.Location = New Point(TButtonWidth, _
            Me.Height - StatusLbl.Height - BackBtn.Height - 2)

        FwdBtn.Size = New Size(TButtonWidth, 30)
        FwdBtn.Location = New Point(TButtonWidth * 2, _
            Me.Height - StatusLbl.Height - BackBtn.Height - 2)

        '''ステータスバー
        StatusLbl.Size = New Size(TBoxWidth, 25)
        StatusLbl.Location = New Point(0, Me.Height - StatusLbl.Height - 2)


        ' Right-aligns the counter label at the top edge.
        CounterLbl.Location = New Point(TBoxWidth - CounterLbl.Width, Margin)

    End Sub

    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call Rewrite()
    End Sub


    Private Sub MenuVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuVersion.Click
        Dim CreditF As New CreditForm
        CreditF.Owner = Me
        CreditF.Show()
    End Sub

    Private Sub MenuFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFind.Click
        Dim FindF As New FindForm
        FindF.Show()
    End Sub

    ''' <summary>
    ''' The three hide options are mutually exclusive; BoxHide applies the choice at once to the
    ''' card on screen.
    ''' </summary>
    Private Sub MenuHideAbox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHideAbox.Click
        MenuHideAbox.Checked = True
        MenuHideQBox.Checked = False
        MenuNoHide.Checked = False
        Call BoxHide()
    End Sub

    Private Sub MenuHideQBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHideQBox.Click
        MenuHideAbox.Checked = False
        MenuHideQBox.Checked = True
        MenuNoHide.Checked = False
        Call BoxHide()
    End Sub

    Private Sub MenuNoHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNoHide.Click
        MenuHideAbox.Checked = False
        MenuHideQBox.Checked = False
        MenuNoHide.Checked = True
        Call BoxHide()

    End Sub

    Private Sub MenuFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFont.Click
        Dim FontF As New FontForm
        FontF.Show()
    End Sub

    ''' <summary>
    ''' While checked, box text is copied back to the card each time a button moves to another card.
    ''' </summary>
    Private Sub MenuEditable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEditable.Click
        MenuEditable.Checked = Not MenuEditable.Checked
    End Sub

    Private Sub MenuFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFirst.Click
        If IsOnStudy Then
            CurrentNo = 0
            ShowQuestion()
        End If
    End Sub


    ''' <summary>
    ''' Jumps to the last entry of QOrder; ShowQuestion handles an empty QOrder.
    ''' </summary>
    Private Sub MenuLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuLast.Click
        If IsOnStudy Then
            CurrentNo = QOrder.Length - 1
            ShowQuestion()
        End If
    End Sub

    ''' <summary>
    ''' Settings persisted by SaveSetting and read by LoadSetting; its public fields are the XML
    ''' elements.
    ''' </summary>
    Public Class SettingClass
        Public FontSize As Integer
        Public BoxRatio As Integer
        Public IsNumCapped As Boolean
        Public CappedNum As Integer
        Public ReturnActivated As Boolean
        Public tryingStr As String
    End Class

End Class
