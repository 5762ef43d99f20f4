<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新規作成NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上書き保存SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.名前をつけて保存VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.読み込みLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Txtファイル読み込みToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.オプションOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.一覧表作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ステータス初期化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.フォントFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Qbox = New System.Windows.Forms.TextBox()
        Me.Abox = New System.Windows.Forms.TextBox()
        Me.NumBox = New System.Windows.Forms.TextBox()
        Me.BackBtn = New System.Windows.Forms.Button()
        Me.ForBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusUD = New System.Windows.Forms.NumericUpDown()
        Me.FirstBtn = New System.Windows.Forms.Button()
        Me.LastBtn = New System.Windows.Forms.Button()
        Me.編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.カード削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.検索ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.StatusUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.編集ToolStripMenuItem, Me.オプションOToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(492, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成NToolStripMenuItem, Me.上書き保存SToolStripMenuItem, Me.名前をつけて保存VToolStripMenuItem, Me.読み込みLToolStripMenuItem, Me.Txtファイル読み込みToolStripMenuItem, Me.終了XToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.ファイルFToolStripMenuItem.Text = "ファイル (&F)"
        '
        '新規作成NToolStripMenuItem
        '
        Me.新規作成NToolStripMenuItem.Name = "新規作成NToolStripMenuItem"
        Me.新規作成NToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.新規作成NToolStripMenuItem.Text = "新規作成(&N)"
        '
        '上書き保存SToolStripMenuItem
        '
        Me.上書き保存SToolStripMenuItem.Enabled = False
        Me.上書き保存SToolStripMenuItem.Name = "上書き保存SToolStripMenuItem"
        Me.上書き保存SToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.上書き保存SToolStripMenuItem.Text = "上書き保存(&S)"
        '
        '名前をつけて保存VToolStripMenuItem
        '
        Me.名前をつけて保存VToolStripMenuItem.Name = "名前をつけて保存VToolStripMenuItem"
        Me.名前をつけて保存VToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.名前をつけて保存VToolStripMenuItem.Text = "名前をつけて保存(&V)"
        '
        '読み込みLToolStripMenuItem
        '
        Me.読み込みLToolStripMenuItem.Name = "読み込みLToolStripMenuItem"
        Me.読み込みLToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.読み込みLToolStripMenuItem.Text = "読み込み(&L)"
        '
        'Txtファイル読み込みToolStripMenuItem
        '
        Me.Txtファイル読み込みToolStripMenuItem.Name = "Txtファイル読み込みToolStripMenuItem"
        Me.Txtファイル読み込みToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.Txtファイル読み込みToolStripMenuItem.Text = "txtファイル読み込み"
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.終了XToolStripMenuItem.Text = "終了(&X)"
        '
        'オプションOToolStripMenuItem
        '
        Me.オプションOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.一覧表作成ToolStripMenuItem, Me.ステータス初期化ToolStripMenuItem, Me.フォントFToolStripMenuItem, Me.検索ToolStripMenuItem})
        Me.オプションOToolStripMenuItem.Name = "オプションOToolStripMenuItem"
        Me.オプションOToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.オプションOToolStripMenuItem.Text = "オプション(&O)"
        '
        '一覧表作成ToolStripMenuItem
        '
        Me.一覧表作成ToolStripMenuItem.Name = "一覧表作成ToolStripMenuItem"
        Me.一覧表作成ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.一覧表作成ToolStripMenuItem.Text = "一覧表作成"
        '
        'ステータス初期化ToolStripMenuItem
        '
        Me.ステータス初期化ToolStripMenuItem.Name = "ステータス初期化ToolStripMenuItem"
        Me.ステータス初期化ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ステータス初期化ToolStripMenuItem.Text = "ステータス初期化"
        '
        'フォントFToolStripMenuItem
        '
        Me.フォントFToolStripMenuItem.Name = "フォントFToolStripMenuItem"
        Me.フォントFToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.フォントFToolStripMenuItem.Text = "フォント(&F)"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ヘルプToolStripMenuItem, Me.バージョン情報ToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'Qbox
        '
        Me.Qbox.Dock = System.Windows.Forms.DockStyle.Top
        Me.Qbox.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Qbox.Location = New System.Drawing.Point(0, 24)
        Me.Qbox.Multiline = True
        Me.Qbox.Name = "Qbox"
        Me.Qbox.Size = New System.Drawing.Size(492, 200)
        Me.Qbox.TabIndex = 10
        Me.Qbox.TabStop = False
        '
        'Abox
        '
        Me.Abox.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Abox.Location = New System.Drawing.Point(0, 224)
        Me.Abox.Multiline = True
        Me.Abox.Name = "Abox"
        Me.Abox.Size = New System.Drawing.Size(492, 200)
        Me.Abox.TabIndex = 20
        Me.Abox.TabStop = False
        '
        'NumBox
        '
        Me.NumBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NumBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumBox.Location = New System.Drawing.Point(119, 432)
        Me.NumBox.Name = "NumBox"
        Me.NumBox.Size = New System.Drawing.Size(67, 23)
        Me.NumBox.TabIndex = 40
        Me.NumBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BackBtn
        '
        Me.BackBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BackBtn.Location = New System.Drawing.Point(62, 432)
        Me.BackBtn.Name = "BackBtn"
        Me.BackBtn.Size = New System.Drawing.Size(57, 22)
        Me.BackBtn.TabIndex = 30
        Me.BackBtn.Text = "<="
        Me.BackBtn.UseVisualStyleBackColor = True
        '
        'ForBtn
        '
        Me.ForBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ForBtn.Location = New System.Drawing.Point(186, 432)
        Me.ForBtn.Name = "ForBtn"
        Me.ForBtn.Size = New System.Drawing.Size(57, 22)
        Me.ForBtn.TabIndex = 50
        Me.ForBtn.Text = "=>"
        Me.ForBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(331, 435)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Status"
        '
        'StatusUD
        '
        Me.StatusUD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusUD.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusUD.Location = New System.Drawing.Point(390, 433)
        Me.StatusUD.Name = "StatusUD"
        Me.StatusUD.Size = New System.Drawing.Size(90, 23)
        Me.StatusUD.TabIndex = 60
        Me.StatusUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FirstBtn
        '
        Me.FirstBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FirstBtn.Location = New System.Drawing.Point(4, 432)
        Me.FirstBtn.Name = "FirstBtn"
        Me.FirstBtn.Size = New System.Drawing.Size(57, 22)
        Me.FirstBtn.TabIndex = 25
        Me.FirstBtn.Text = "|<=="
        Me.FirstBtn.UseVisualStyleBackColor = True
        '
        'LastBtn
        '
        Me.LastBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LastBtn.Location = New System.Drawing.Point(243, 432)
        Me.LastBtn.Name = "LastBtn"
        Me.LastBtn.Size = New System.Drawing.Size(57, 22)
        Me.LastBtn.TabIndex = 55
        Me.LastBtn.Text = "==>|"
        Me.LastBtn.UseVisualStyleBackColor = True
        '
        '編集ToolStripMenuItem
        '
        Me.編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.カード削除ToolStripMenuItem})
        Me.編集ToolStripMenuItem.Name = "編集ToolStripMenuItem"
        Me.編集ToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.編集ToolStripMenuItem.Text = "編集"
        '
        'カード削除ToolStripMenuItem
        '
        Me.カード削除ToolStripMenuItem.Name = "カード削除ToolStripMenuItem"
        Me.カード削除ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.カード削除ToolStripMenuItem.Text = "カード削除"
        '
        '検索ToolStripMenuItem
        '
        Me.検索ToolStripMenuItem.Name = "検索ToolStripMenuItem"
        Me.検索ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.検索ToolStripMenuItem.Text = "検索"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 466)
        Me.Controls.Add(Me.LastBtn)
        Me.Controls.Add(Me.FirstBtn)
        Me.Controls.Add(Me.StatusUD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ForBtn)
        Me.Controls.Add(Me.BackBtn)
        Me.Controls.Add(Me.NumBox)
        Me.Controls.Add(Me.Abox)
        Me.Controls.Add(Me.Qbox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(500, 500)
        Me.Name = "Form1"
        Me.Text = "問題集メーカー"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.StatusUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規作成NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上書き保存SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 名前をつけて保存VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 読み込みLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents オプションOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 一覧表作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ステータス初期化ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Qbox As System.Windows.Forms.TextBox
    Friend WithEvents Abox As System.Windows.Forms.TextBox
    Friend WithEvents NumBox As System.Windows.Forms.TextBox
    Friend WithEvents BackBtn As System.Windows.Forms.Button
    Friend WithEvents ForBtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents フォントFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstBtn As System.Windows.Forms.Button
    Friend WithEvents LastBtn As System.Windows.Forms.Button
    Friend WithEvents Txtファイル読み込みToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents カード削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 検索ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
