<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FontForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.SaveMenu = New System.Windows.Forms.MenuItem
        Me.CancelMenu = New System.Windows.Forms.MenuItem
        Me.FontUD = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.TestLbl = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CheckNumCap = New System.Windows.Forms.CheckBox
        Me.CappedNum = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.ReturnActivated = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.SaveMenu)
        Me.mainMenu1.MenuItems.Add(Me.CancelMenu)
        '
        'SaveMenu
        '
        Me.SaveMenu.Text = "Save Settings"
        '
        'CancelMenu
        '
        Me.CancelMenu.Text = "Cancel"
        '
        'FontUD
        '
        Me.FontUD.Location = New System.Drawing.Point(171, 8)
        Me.FontUD.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.FontUD.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.FontUD.Name = "FontUD"
        Me.FontUD.Size = New System.Drawing.Size(52, 22)
        Me.FontUD.TabIndex = 0
        Me.FontUD.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 18)
        Me.Label1.Text = "Fontサイズの設定"
        '
        'TestLbl
        '
        Me.TestLbl.Location = New System.Drawing.Point(5, 50)
        Me.TestLbl.Name = "TestLbl"
        Me.TestLbl.Size = New System.Drawing.Size(186, 25)
        Me.TestLbl.Text = "これはテストです。"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 1)
        '
        'CheckNumCap
        '
        Me.CheckNumCap.Location = New System.Drawing.Point(3, 100)
        Me.CheckNumCap.Name = "CheckNumCap"
        Me.CheckNumCap.Size = New System.Drawing.Size(198, 22)
        Me.CheckNumCap.TabIndex = 4
        Me.CheckNumCap.Text = "一回の出題数を限定する。"
        '
        'CappedNum
        '
        Me.CappedNum.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.CappedNum.Location = New System.Drawing.Point(158, 128)
        Me.CappedNum.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.CappedNum.Name = "CappedNum"
        Me.CappedNum.Size = New System.Drawing.Size(65, 22)
        Me.CappedNum.TabIndex = 5
        Me.CappedNum.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(-3, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(240, 1)
        '
        'ReturnActivated
        '
        Me.ReturnActivated.Location = New System.Drawing.Point(5, 188)
        Me.ReturnActivated.Name = "ReturnActivated"
        Me.ReturnActivated.Size = New System.Drawing.Size(191, 20)
        Me.ReturnActivated.TabIndex = 11
        Me.ReturnActivated.Text = "決定ボタンを有効にする"
        '
        'FontForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ReturnActivated)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CappedNum)
        Me.Controls.Add(Me.CheckNumCap)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TestLbl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FontUD)
        Me.Menu = Me.mainMenu1
        Me.Name = "FontForm"
        Me.Text = "設定"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FontUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TestLbl As System.Windows.Forms.Label
    Friend WithEvents SaveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CancelMenu As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckNumCap As System.Windows.Forms.CheckBox
    Friend WithEvents CappedNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ReturnActivated As System.Windows.Forms.CheckBox
End Class
