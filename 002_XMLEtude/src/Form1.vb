''' <summary>
''' Edits a set of question-and-answer cards, shown one at a time in two text boxes, and stores the
''' whole set as an XML array of QCard through XmlSerializer. CardSave copies the boxes and status
''' control into the card at CurrentNo, and CardShow limits an index to the array and fills the
''' controls from that card. Handlers that change the shown card run CardSave before CardShow, so
''' edits go with the card they were made on. QCardFileName records the file last saved or loaded;
''' overwrite save and the HTML list need it. Cards can also come from tab-separated text, and the
''' set can be opened as an HTML table in the default viewer.
''' </summary>
Public Class Form1


    ''' <summary>
    ''' Holds one card's data in public fields with defaults, so XmlSerializer can write and read it
    ''' with no more setup. Status 0 is the value the status reset writes. Number is set to the
    ''' card's index by ArrayAdd and is copied, not renumbered, when a card is deleted.
    ''' </summary>
    Public Class QCard
        Public Number As Integer = 0
        Public Status As Integer = 0
        Public Qstr As String = ""
        Public Astr As String = ""
        Public Edate As Date = Today

    End Class

    ''' <summary>
    ''' Starts with one slot; ShinkiSakusei makes it one blank card on load and on 新規作成, and turns
    ''' off the overwrite save so the new set can't go over the old file. CardShow reads
    ''' QCardArray(CurrentNo) without a length check, so code here must not leave the array empty.
    ''' </summary>
    Public QCardArray(0) As QCard
    ''' <summary>
    ''' Index of the card on screen; CardShow keeps it between 0 and the last index.
    ''' </summary>
    Public CurrentNo As Integer = 0
    Public QCardFileName As String = "" 'ファイルを開いているときのファイル名を記憶
    Public SearchedWordArray As New LinkedList(Of String) 'KWICで検索した結果の記録


    ''' <summary>
    ''' The font comes from the saved settings before the first card is drawn, so the blank card
    ''' already uses it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Qbox.Font = New Font(My.Settings.FontName, My.Settings.FontSize)
        Abox.Font = New Font(My.Settings.FontName, My.Settings.FontSize)
        ShinkiSakusei()

    End Sub

    Private Sub ShinkiSakusei()

        ReDim QCardArray(0)
        QCardArray(0) = New QCard
        QCardArray(0).Qstr = ""
        QCardArray(0).Astr = ""
        QCardArray(0).Number = 0
        QCardArray(0).Status = 0
        QCardArray(0).Edate = Today
        上書き保存SToolStripMenuItem.Enabled = False
        CardShow(0)

    End Sub


    ''' <summary>
    ''' Limits the index first, so callers may pass any value. With 5 cards, -1 shows card 0 and 99
    ''' shows card 4. Stored text uses bare line feeds, and they become CR+LF here so the text boxes
    ''' break lines.
    ''' </summary>
    Sub CardShow(ByVal i As Integer)

        If i < 0 Then
            CurrentNo = 0
        ElseIf i >= QCardArray.Length - 1 Then
            CurrentNo = QCardArray.Length - 1
        Else
            CurrentNo = i
        End If

        Qbox.Text = QCardArray(CurrentNo).Qstr.Replace(vbLf, vbCrLf)
        Abox.Text = QCardArray(CurrentNo).Astr.Replace(vbLf, vbCrLf)
        NumBox.Text = CurrentNo.ToString
        StatusUD.Value = QCardArray(CurrentNo).Status


    End Sub

    ''' <summary>
    ''' Removing carriage returns turns the text box's CR+LF back into the bare line feeds that
    ''' CardShow, the XML file and the HTML list expect. The status control's Decimal value is
    ''' stored as an Integer.
    ''' </summary>
    Private Sub CardSave()

        QCardArray(CurrentNo).Qstr = Qbox.Text.Replace(vbCr, "")
        QCardArray(CurrentNo).Astr = Abox.Text.Replace(vbCr, "")
        QCardArray(CurrentNo).Status = Convert.ToInt32(StatusUD.Value)

    End Sub

    Private Sub BackBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackBtn.Click
        CardSave()
        CardShow(CurrentNo - 1)
    End Sub

    Private Sub FirstBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstBtn.Click
        CardSave()
        CardShow(0)
    End Sub

    ''' <summary>
    ''' A card whose question is blank ends the move, so there is no stepping past an empty card. On
    ''' the last card a blank one is added first. With 3 cards and card 2 shown, the array grows to
    ''' 4 and card 3 is shown.
    ''' </summary>
    Private Sub ForBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForBtn.Click
        CardSave()

        If Qbox.Text = "" Then

            Exit Sub

        ElseIf CurrentNo = QCardArray.Length - 1 Then

            '現在表示中のカードが、最後のカードならば、追加する。
            'それ以外の時はカードの順番を入れた後なので、追加しない。
            ArrayAdd()

        End If

        CardShow(CurrentNo + 1)

    End Sub

    Private Sub LastBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastBtn.Click
        CardSave()
        CardShow(QCardArray.Length - 1)
    End Sub

    ''' <summary>
    ''' Grows the array by one, keeping existing cards, and puts a blank card in the new slot. Its
    ''' Number is its own index, e.g. 3 when the array had 3 cards.
    ''' </summary>
    Private Sub ArrayAdd()


        Dim j As Integer = QCardArray.Length
        ReDim Preserve QCardArray(j)
        QCardArray(j) = New QCard

        With QCardArray(j)
            .Qstr = ""
            .Astr = ""
            .Status = 0
            .Number = j
            .Edate = Today
        End With

    End Sub

    Private Sub NumBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NumBox.KeyDown
        If e.KeyCode = Keys.Enter Then

            If IsNumeric(NumBox.Text) Then

                ' IsNumeric accepts decimals, and CInt rounds them to the nearest whole number,
                ' with halves going to the even one, so "3.6" gives 4 and "2.5" gives 2. CardShow
                ' then limits the result to the array.
                Dim i As Integer = CInt(Double.Parse(NumBox.Text))
                CardSave()
                CardShow(i)

            Else
                MsgBox("数字を半角で入れてください")

            End If

        End If

    End Sub


    ''' <summary>
    ''' Splits the client height minus 100 between the two boxes and puts the answer box directly
    ''' below the question box. With a height of 500, each box is 200 high and the answer box starts
    ''' at y 225.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        Dim stW As Integer = Me.Width - 8
        Dim stH As Integer = CInt((Me.Height - 100) / 2)
        Dim MSize As New Size(stW, stH)
        Qbox.Size = MSize
        Abox.Size = MSize

        Dim MLocate As New Point(0, 24 + stH + 1)
        Abox.Location = MLocate

    End Sub

    ''' <summary>
    ''' The dialog limits sizes to 9 to 16 points. The size is kept in the settings as a whole
    ''' number, so 10.5 is stored as 10.
    ''' </summary>
    Private Sub フォントFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォントFToolStripMenuItem.Click
        Dim FDialog As New FontDialog()

        FDialog.Font = Qbox.Font
        FDialog.MaxSize = 16
        FDialog.MinSize = 9
        FDialog.FontMustExist = True
        FDialog.AllowVerticalFonts = False
        FDialog.ShowColor = False


        If FDialog.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Qbox.Font = FDialog.Font
            Abox.Font = FDialog.Font

            My.Settings.FontName = FDialog.Font.Name
            My.Settings.FontSize = CInt(FDialog.Font.Size)
        End If

    End Sub

    Private Sub 名前をつけて保存VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前をつけて保存VToolStripMenuItem.Click
        ' A failed write is reported and leaves the cards as they are.
        Try
            NewNameSave()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "結果通知")
        End Try
    End Sub


    ''' <summary>
    ''' The shown card is stored first so the file includes its latest edits. Any extension but
    ''' exactly ".xml" shows a warning and opens the dialog again through a recursive call; the
    ''' check is case-sensitive, so ".XML" is also refused.
    ''' </summary>
    Private Sub NewNameSave()

        Dim FDialog As New SaveFileDialog()

        CardSave() '現在表示されているカードの情報を一応保存

        FDialog.FileName = "新しい問題集ファイル.xml"

        If FDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            If System.IO.Path.GetExtension(FDialog.FileName) <> ".xml" Then

                MsgBox("拡張子を .xml として保存して下さい。", MsgBoxStyle.Exclamation)
                Call NewNameSave()
                Exit Sub

            End If

            Dim mySerializer As New System.Xml.Serialization.XmlSerializer(GetType(QCard()))
            ' FileMode.Create replaces an existing file completely, so the file never keeps cards
            ' left over from an older, longer set.
            Using myFs As New System.IO.FileStream(FDialog.FileName, System.IO.FileMode.Create)
                mySerializer.Serialize(myFs, QCardArray)
            End Using
            QCardFileName = FDialog.FileName
            上書き保存SToolStripMenuItem.Enabled = True

        End If

    End Sub

    Private Sub 読み込みLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読み込みLToolStripMenuItem.Click

        Dim myConf As DialogResult

        ' The warning only appears once a file name is recorded, so a set that was never saved or
        ' loaded is replaced without a prompt.
        If QCardFileName <> "" Then

            myConf = MessageBox.Show("保存していないデータは破棄されます。" & vbCrLf & "よろしいですか？", _
            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
            MessageBoxDefaultButton.Button2)

            If myConf = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If

        Dim FDialog As New OpenFileDialog()

        Try
            If FDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim TmpArray() As QCard
                Dim mySerializer As New System.Xml.Serialization.XmlSerializer(GetType(QCard()))
                Using myFs As New System.IO.FileStream(FDialog.FileName, System.IO.FileMode.Open)
                    ' Reading goes into a separate array first, so an unreadable file leaves the
                    ' current cards in place; the Catch below reports it.
                    TmpArray = CType(mySerializer.Deserialize(myFs), QCard())
                End Using
                QCardFileName = FDialog.FileName
                ReDim QCardArray(TmpArray.Length - 1)
                Array.Copy(TmpArray, QCardArray, TmpArray.Length)
                上書き保存SToolStripMenuItem.Enabled = True
                CardShow(0)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message & vbCrLf & "適切なファイルではありません。", "結果通知")

        End Try


    End Sub

    Private Sub 新規作成NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規作成NToolStripMenuItem.Click

        Dim result As DialogResult

        result = MessageBox.Show("保存していないデータは破棄されます。" & vbCrLf & "よろしいですか？", _
                "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
                MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ShinkiSakusei()

    End Sub

    Private Sub 上書き保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書き保存SToolStripMenuItem.Click
        ' The shown card is stored first so the overwrite includes its latest edits.
        CardSave()
        Dim mySerializer As New System.Xml.Serialization.XmlSerializer(GetType(QCard()))
        ' Relies on QCardFileName being set. The menu item starts disabled and is enabled only
        ' after a save-as or a load, and disabled again by 新規作成. A failed write is reported
        ' and leaves the cards as they are.
        Try
            Using myFs As New System.IO.FileStream(QCardFileName, System.IO.FileMode.Create)
                mySerializer.Serialize(myFs, QCardArray)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "結果通知")
        End Try

    End Sub

    ''' <summary>
    ''' The prompt appears on every close, whether or not there are unsaved changes; No cancels the
    ''' close.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As DialogResult

        result = MessageBox.Show("保存していないデータは破棄されます。" & vbCrLf & _
                                 "よろしいですか？", _
                                 "確認", MessageBoxButtons.YesNo, _
                                 MessageBoxIcon.Exclamation, _
                                 MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.No Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub 終了XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ステータス初期化ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ステータス初期化ToolStripMenuItem.Click
        Dim result As DialogResult

        result = MessageBox.Show("すべてのカードの状態を 「0:(未学習)」 に変更します。" & vbCrLf & _
                                 "よろしいですか？", _
                                 "確認", MessageBoxButtons.YesNo, _
                                 MessageBoxIcon.Exclamation, _
                                 MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        ' The shown card's edits are kept first, or the redisplay below would drop them.
        CardSave()
        Dim i As Integer
        ' Every card is set to status 0, and CardShow then refreshes the status control for the
        ' shown card.
        For i = 0 To QCardArray.Length - 1
            QCardArray(i).Status = 0
        Next i

        CardShow(CurrentNo)

    End Sub

    Private Sub 一覧表作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 一覧表作成ToolStripMenuItem.Click

        ' Runs only once a file name is known, because the page title is taken from that file name
        ' without its extension.
        If QCardFileName <> "" Then

            ' A relative path, so the page is written to the process's current directory and
            ' replaced on each run.
            Dim tmpPath As String = "tmpHTML.htm"

            Dim tmpHTML As String = _
                "<html><head><title>" + System.Net.WebUtility.HtmlEncode(System.IO.Path.GetFileNameWithoutExtension(QCardFileName)) + "</title></head>" + _
                "<meta http-equiv=" + ControlChars.Quote + "content-type" + ControlChars.Quote + " content=" + ControlChars.Quote + "text/html; charset=UTF-8" + ControlChars.Quote + "> " + _
                "<Body><Table Border=" + ControlChars.Quote + "1" + ControlChars.Quote + ">"  'はじめ
            tmpHTML = tmpHTML + "<tr><td>番号</td>"
            tmpHTML = tmpHTML + "<th>質問</th>"
            tmpHTML = tmpHTML + "<th>回答</th>"
            tmpHTML = tmpHTML + "<th>ステータス</th>"
            tmpHTML = tmpHTML + "<th>次回出題日</th></tr>"

            Dim i As Integer
            For i = 0 To QCardArray.Length - 1

                ' Even rows, card 0 among them, are grey, and odd rows are plain.
                If i Mod 2 = 1 Then
                    '行の背景色を交互に変更

                    tmpHTML = tmpHTML + "<tr>"
                Else
                    tmpHTML = tmpHTML + "<tr BGCOLOR=#CCCCCC>"
                End If

                tmpHTML = tmpHTML + "<td align=" + ControlChars.Quote + "center" + ControlChars.Quote + ">" + i.ToString + "</td>"
                ' Encoding comes before the line feeds are turned into <br>, so the inserted tags
                ' stay markup while the card's own text cannot add any.
                tmpHTML = tmpHTML + "<td>" + _
                System.Net.WebUtility.HtmlEncode(QCardArray(i).Qstr).Replace(vbLf, "<br>") + "</td>"
                tmpHTML = tmpHTML + "<td>" + _
                System.Net.WebUtility.HtmlEncode(QCardArray(i).Astr).Replace(vbLf, "<br>") + "</td>"
                tmpHTML = tmpHTML + "<td align=" + ControlChars.Quote + "center" + ControlChars.Quote + ">" + QCardArray(i).Status.ToString + "</td>"
                tmpHTML = tmpHTML + "<td>" + QCardArray(i).Edate.ToShortDateString + "</td></tr>"
            Next i

            tmpHTML = tmpHTML + "</table></body></html>" 'おわり
            Try

                System.IO.File.WriteAllText(tmpPath, tmpHTML, System.Text.Encoding.UTF8)

            Catch ex As Exception
                MessageBox.Show("テンポラリファイルの書き込みに失敗しました")
            End Try

            ' Runs even if the write failed, and opens the file with the program linked to .htm
            ' files.
            Try
                'ブラウザで表示
                Dim startInfo As New System.Diagnostics.ProcessStartInfo()
                startInfo.FileName = tmpPath
                System.Diagnostics.Process.Start(startInfo)

            Catch ex As Exception
                MessageBox.Show("標準のブラウザが開けませんでした。")
            End Try

        Else
            MessageBox.Show("問題集ファイルを保存してから実行してください。")
        End If

    End Sub

    Private Sub Txtファイル読み込みToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtファイル読み込みToolStripMenuItem.Click

        ' New cards go at the end. A last card with no question is filled in place; otherwise a
        ' blank card is added for the first line.
        CurrentNo = QCardArray.Length - 1

        If QCardArray(CurrentNo).Qstr <> "" Then
            'カード入力中なら、カードを追加して、そこに入れる、
            ArrayAdd()
            CurrentNo = QCardArray.Length - 1
        End If

        'ファイルダイアログ表示
        Dim FDialog As New OpenFileDialog()

        Try
            If FDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Encoding.Default is the system's ANSI code page, so the text file must use that
                ' encoding.
                Dim reader As New System.IO.StreamReader(FDialog.FileName, System.Text.Encoding.Default)

                Dim line As String = reader.ReadLine()


                While Not line Is Nothing

                    Dim strStart As Integer = line.IndexOf(vbTab, 0)
                    Dim qstr As String
                    Dim astr As String

                    ' A result below 1 covers both a line with no tab (-1) and a line starting
                    ' with a tab (0); either way the whole line is the question. "apple<tab>りんご"
                    ' gives question "apple" and answer "りんご", and only the first tab splits.
                    If strStart < 1 Then
                        'タブセパレート文字がない場合
                        qstr = line
                        astr = ""
                    Else
                        qstr = line.Substring(0, strStart)
                        astr = line.Substring(strStart + 1)
                    End If

                    With QCardArray(CurrentNo)
                        ' The two-character sequence backslash-n in the file becomes a real line
                        ' feed, so one line of text can hold a multi-line card.
                        .Qstr = qstr.Replace("\n", vbLf) '改行が入っていた場合はここで復活。
                        .Astr = astr.Replace("\n", vbLf)
                        .Status = 0
                        .Edate = Today
                    End With
                    line = reader.ReadLine()

                    '新しいカードを追加
                    ArrayAdd()
                    CurrentNo = QCardArray.Length - 1

                End While
                reader.Close()
                ' Goes back one place from the trailing blank card to show the last imported card.
                ' For an empty file the loop never runs, and this shows the card before the blank
                ' one.
                CardShow(CurrentNo - 1) '一つ戻る（追加されたからだめ）。
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message & vbCrLf & "適切なファイルではありません。", "結果通知")

        End Try


    End Sub


    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        Dim AForm As New AboutForm
        AForm.Show()
    End Sub

    Private Sub ヘルプToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプToolStripMenuItem.Click

        ' The manual is looked for in a txt folder beside the running executable.
        Dim readMeFile As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + "\txt\manual.html"

        Dim startInfo As New System.Diagnostics.ProcessStartInfo()
        startInfo.FileName = readMeFile
        System.Diagnostics.Process.Start(startInfo)

    End Sub

    Private Sub 検索ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 検索ToolStripMenuItem.Click
        ' Modal with this form as owner, so card editing here waits until the search window is
        ' closed.
        Dim FForm As New FindForm()
        FForm.Owner = Me
        FForm.ShowDialog()

    End Sub

    Private Sub カード削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles カード削除ToolStripMenuItem.Click
        ' Checks the stored question, not the text box, so a card whose question was only typed
        ' and not yet stored cannot be deleted.
        If QCardArray(CurrentNo).Qstr <> "" Then

            Dim result As DialogResult

            result = MessageBox.Show("表示されているカードを削除します。", _
                                     "確認", MessageBoxButtons.YesNo, _
                                     MessageBoxIcon.Question, _
                                     MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                Dim i As Integer
                ' Deleting moves the fields of every later card down one place instead of moving
                ' the objects. With 4 cards, deleting card 1 moves cards 2 and 3 into slots 1 and
                ' 2.
                For i = CurrentNo To QCardArray.Length - 2
                    QCardArray(i).Qstr = QCardArray(i + 1).Qstr
                    QCardArray(i).Astr = QCardArray(i + 1).Astr
                    QCardArray(i).Status = QCardArray(i + 1).Status
                    QCardArray(i).Edate = QCardArray(i + 1).Edate
                    QCardArray(i).Number = QCardArray(i + 1).Number
                Next i

                With QCardArray(QCardArray.Length - 1)
                    .Qstr = ""
                    .Astr = ""
                    .Status = 0
                    .Number = 0
                    .Edate = Today
                End With

                ' A single remaining card is only cleared, not removed, so the array never becomes
                ' empty. When the last card is deleted, CardShow(CurrentNo) moves to the new last
                ' index because of the clamping.
                If QCardArray.Length > 1 Then
                    ReDim Preserve QCardArray(QCardArray.Length - 2)
                End If
                CardShow(CurrentNo)

            End If

        End If
    End Sub
End Class
