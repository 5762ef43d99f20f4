<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItemFileLoad = New System.Windows.Forms.MenuItem()
        Me.MenuItemSaveFIle = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.OptionMenu = New System.Windows.Forms.MenuItem()
        Me.MenuFont = New System.Windows.Forms.MenuItem()
        Me.MenuEditable = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuHideAbox = New System.Windows.Forms.MenuItem()
        Me.MenuHideQBox = New System.Windows.Forms.MenuItem()
        Me.MenuNoHide = New System.Windows.Forms.MenuItem()
        Me.MenuFind = New System.Windows.Forms.MenuItem()
        Me.MenuVersion = New System.Windows.Forms.MenuItem()
        Me.MenuEnd = New System.Windows.Forms.MenuItem()
        Me.StudyMenu = New System.Windows.Forms.MenuItem()
        Me.MenuStudyStart = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuRegular = New System.Windows.Forms.MenuItem()
        Me.MenuRandom = New System.Windows.Forms.MenuItem()
        Me.MenuAlphabet = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuS0 = New System.Windows.Forms.MenuItem()
        Me.MenuS1 = New System.Windows.Forms.MenuItem()
        Me.MenuS2 = New System.Windows.Forms.MenuItem()
        Me.MenuS3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuAll = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuFirst = New System.Windows.Forms.MenuItem()
        Me.MenuLast = New System.Windows.Forms.MenuItem()
        Me.FileNameLbl = New System.Windows.Forms.Label()
        Me.BackBtn = New System.Windows.Forms.Button()
        Me.MainBtn = New System.Windows.Forms.Button()
        Me.FwdBtn = New System.Windows.Forms.Button()
        Me.StatusLbl = New System.Windows.Forms.Label()
        Me.CounterLbl = New System.Windows.Forms.Label()
        Me.BoxPanel = New System.Windows.Forms.Panel()
        Me.ABox = New System.Windows.Forms.TextBox()
        Me.BoxSplitter = New System.Windows.Forms.Splitter()
        Me.QBox = New System.Windows.Forms.TextBox()
        Me.BoxPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.StudyMenu)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItemFileLoad)
        Me.MenuItem1.MenuItems.Add(Me.MenuItemSaveFIle)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem1.MenuItems.Add(Me.OptionMenu)
        Me.MenuItem1.MenuItems.Add(Me.MenuEnd)
        Me.MenuItem1.Text = "メニュー"
        '
        'MenuItemFileLoad
        '
        Me.MenuItemFileLoad.Text = "読み込み"
        '
        'MenuItemSaveFIle
        '
        Me.MenuItemSaveFIle.Text = "上書き保存"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "-"
        '
        'OptionMenu
        '
        Me.OptionMenu.Enabled = False
        Me.OptionMenu.MenuItems.Add(Me.MenuFont)
        Me.OptionMenu.MenuItems.Add(Me.MenuEditable)
        Me.OptionMenu.MenuItems.Add(Me.MenuItem6)
        Me.OptionMenu.MenuItems.Add(Me.MenuFind)
        Me.OptionMenu.MenuItems.Add(Me.MenuVersion)
        Me.OptionMenu.Text = "オプション"
        '
        'MenuFont
        '
        Me.MenuFont.Text = "設定"
        '
        'MenuEditable
        '
        Me.MenuEditable.Text = "編集許可"
        '
        'MenuItem6
        '
        Me.MenuItem6.MenuItems.Add(Me.MenuHideAbox)
        Me.MenuItem6.MenuItems.Add(Me.MenuHideQBox)
        Me.MenuItem6.MenuItems.Add(Me.MenuNoHide)
        Me.MenuItem6.Text = "隠し方"
        '
        'MenuHideAbox
        '
        Me.MenuHideAbox.Checked = True
        Me.MenuHideAbox.Text = "下を隠す"
        '
        'MenuHideQBox
        '
        Me.MenuHideQBox.Text = "上を隠す"
        '
        'MenuNoHide
        '
        Me.MenuNoHide.Text = "隠さない"
        '
        'MenuFind
        '
        Me.MenuFind.Text = "検索"
        '
        'MenuVersion
        '
        Me.MenuVersion.Text = "バージョン情報"
        '
        'MenuEnd
        '
        Me.MenuEnd.Text = "終了"
        '
        'StudyMenu
        '
        Me.StudyMenu.Enabled = False
        Me.StudyMenu.MenuItems.Add(Me.MenuStudyStart)
        Me.StudyMenu.MenuItems.Add(Me.MenuItem2)
        Me.StudyMenu.MenuItems.Add(Me.MenuItem3)
        Me.StudyMenu.MenuItems.Add(Me.MenuItem4)
        Me.StudyMenu.Text = "学習"
        '
        'MenuStudyStart
        '
        Me.MenuStudyStart.Text = "学習開始"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuRegular)
        Me.MenuItem2.MenuItems.Add(Me.MenuRandom)
        Me.MenuItem2.MenuItems.Add(Me.MenuAlphabet)
        Me.MenuItem2.Text = "出題順"
        '
        'MenuRegular
        '
        Me.MenuRegular.Text = "正順"
        '
        'MenuRandom
        '
        Me.MenuRandom.Checked = True
        Me.MenuRandom.Text = "乱"
        '
        'MenuAlphabet
        '
        Me.MenuAlphabet.Text = "辞書順"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.MenuS0)
        Me.MenuItem3.MenuItems.Add(Me.MenuS1)
        Me.MenuItem3.MenuItems.Add(Me.MenuS2)
        Me.MenuItem3.MenuItems.Add(Me.MenuS3)
        Me.MenuItem3.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem3.MenuItems.Add(Me.MenuAll)
        Me.MenuItem3.Text = "出題範囲"
        '
        'MenuS0
        '
        Me.MenuS0.Checked = True
        Me.MenuS0.Text = "未学習"
        '
        'MenuS1
        '
        Me.MenuS1.Text = "まだまだ"
        '
        'MenuS2
        '
        Me.MenuS2.Text = "うろ覚え"
        '
        'MenuS3
        '
        Me.MenuS3.Text = "復習"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "-"
        '
        'MenuAll
        '
        Me.MenuAll.Text = "全て"
        '
        'MenuItem4
        '
        Me.MenuItem4.MenuItems.Add(Me.MenuFirst)
        Me.MenuItem4.MenuItems.Add(Me.MenuLast)
        Me.MenuItem4.Text = "移動"
        '
        'MenuFirst
        '
        Me.MenuFirst.Text = "<-- 最初へ"
        '
        'MenuLast
        '
        Me.MenuLast.Text = "最後へ-->"
        '
        'FileNameLbl
        '
        Me.FileNameLbl.Location = New System.Drawing.Point(0, 0)
        Me.FileNameLbl.Name = "FileNameLbl"
        Me.FileNameLbl.Size = New System.Drawing.Size(93, 22)
        Me.FileNameLbl.Text = "問題集名"
        '
        'BackBtn
        '
        Me.BackBtn.Location = New System.Drawing.Point(6, 221)
        Me.BackBtn.Name = "BackBtn"
        Me.BackBtn.Size = New System.Drawing.Size(62, 19)
        Me.BackBtn.TabIndex = 1
        Me.BackBtn.Text = "<---"
        '
        'MainBtn
        '
        Me.MainBtn.Location = New System.Drawing.Point(74, 221)
        Me.MainBtn.Name = "MainBtn"
        Me.MainBtn.Size = New System.Drawing.Size(66, 20)
        Me.MainBtn.TabIndex = 2
        Me.MainBtn.Text = "Open"
        '
        'FwdBtn
        '
        Me.FwdBtn.Location = New System.Drawing.Point(146, 221)
        Me.FwdBtn.Name = "FwdBtn"
        Me.FwdBtn.Size = New System.Drawing.Size(64, 19)
        Me.FwdBtn.TabIndex = 3
        Me.FwdBtn.Text = "--->"
        '
        'StatusLbl
        '
        Me.StatusLbl.Location = New System.Drawing.Point(6, 243)
        Me.StatusLbl.Name = "StatusLbl"
        Me.StatusLbl.Size = New System.Drawing.Size(222, 25)
        Me.StatusLbl.Text = "ステータス："
        '
        'CounterLbl
        '
        Me.CounterLbl.Location = New System.Drawing.Point(155, 0)
        Me.CounterLbl.Name = "CounterLbl"
        Me.CounterLbl.Size = New System.Drawing.Size(59, 20)
        Me.CounterLbl.Text = "問題数"
        '
        'BoxPanel
        '
        Me.BoxPanel.Controls.Add(Me.ABox)
        Me.BoxPanel.Controls.Add(Me.BoxSplitter)
        Me.BoxPanel.Controls.Add(Me.QBox)
        Me.BoxPanel.Location = New System.Drawing.Point(0, 23)
        Me.BoxPanel.Name = "BoxPanel"
        Me.BoxPanel.Size = New System.Drawing.Size(240, 200)
        '
        'ABox
        '
        Me.ABox.AcceptsReturn = True
        Me.ABox.AcceptsTab = True
        Me.ABox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ABox.Location = New System.Drawing.Point(0, 103)
        Me.ABox.Multiline = True
        Me.ABox.Name = "ABox"
        Me.ABox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ABox.Size = New System.Drawing.Size(240, 97)
        Me.ABox.TabIndex = 2
        '
        'BoxSplitter
        '
        Me.BoxSplitter.Dock = System.Windows.Forms.DockStyle.Top
        Me.BoxSplitter.Location = New System.Drawing.Point(0, 100)
        Me.BoxSplitter.Name = "BoxSplitter"
        Me.BoxSplitter.Size = New System.Drawing.Size(240, 3)
        '
        'QBox
        '
        Me.QBox.AcceptsReturn = True
        Me.QBox.AcceptsTab = True
        Me.QBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.QBox.Location = New System.Drawing.Point(0, 0)
        Me.QBox.Multiline = True
        Me.QBox.Name = "QBox"
        Me.QBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.QBox.Size = New System.Drawing.Size(240, 100)
        Me.QBox.TabIndex = 0
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BoxPanel)
        Me.Controls.Add(Me.CounterLbl)
        Me.Controls.Add(Me.StatusLbl)
        Me.Controls.Add(Me.FwdBtn)
        Me.Controls.Add(Me.MainBtn)
        Me.Controls.Add(Me.BackBtn)
        Me.Controls.Add(Me.FileNameLbl)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "MainForm"
        Me.Text = "FlashCardMobile"
        Me.BoxPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents FileNameLbl As System.Windows.Forms.Label
    Friend WithEvents BackBtn As System.Windows.Forms.Button
    Friend WithEvents MainBtn As System.Windows.Forms.Button
    Friend WithEvents FwdBtn As System.Windows.Forms.Button
    Friend WithEvents MenuItemFileLoad As System.Windows.Forms.MenuItem
    Friend WithEvents StudyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSaveFIle As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRegular As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRandom As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuS0 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuS1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuS2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuS3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuStudyStart As System.Windows.Forms.MenuItem
    Friend WithEvents StatusLbl As System.Windows.Forms.Label
    Friend WithEvents CounterLbl As System.Windows.Forms.Label
    Friend WithEvents MenuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents BoxPanel As System.Windows.Forms.Panel
    Friend WithEvents ABox As System.Windows.Forms.TextBox
    Friend WithEvents BoxSplitter As System.Windows.Forms.Splitter
    Friend WithEvents QBox As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAlphabet As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents OptionMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFont As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditable As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHideAbox As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHideQBox As System.Windows.Forms.MenuItem
    Friend WithEvents MenuNoHide As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFind As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVersion As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFirst As System.Windows.Forms.MenuItem
    Friend WithEvents MenuLast As System.Windows.Forms.MenuItem

End Class
