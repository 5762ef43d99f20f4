<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuStudy = New System.Windows.Forms.MenuItem()
        Me.CancelMenu = New System.Windows.Forms.MenuItem()
        Me.FindBtn = New System.Windows.Forms.Button()
        Me.ResultList = New System.Windows.Forms.ListBox()
        Me.SearchBox = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuStudy)
        Me.mainMenu1.MenuItems.Add(Me.CancelMenu)
        '
        'MenuStudy
        '
        Me.MenuStudy.Enabled = False
        Me.MenuStudy.Text = "結果を学習する"
        '
        'CancelMenu
        '
        Me.CancelMenu.Text = "キャンセル"
        '
        'FindBtn
        '
        Me.FindBtn.Location = New System.Drawing.Point(176, 13)
        Me.FindBtn.Name = "FindBtn"
        Me.FindBtn.Size = New System.Drawing.Size(53, 20)
        Me.FindBtn.TabIndex = 4
        Me.FindBtn.Text = "検索"
        '
        'ResultList
        '
        Me.ResultList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ResultList.Location = New System.Drawing.Point(0, 42)
        Me.ResultList.Name = "ResultList"
        Me.ResultList.Size = New System.Drawing.Size(240, 226)
        Me.ResultList.TabIndex = 5
        '
        'SearchBox
        '
        Me.SearchBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.SearchBox.Location = New System.Drawing.Point(0, 13)
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.Size = New System.Drawing.Size(170, 22)
        Me.SearchBox.TabIndex = 6
        '
        'FindForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.SearchBox)
        Me.Controls.Add(Me.ResultList)
        Me.Controls.Add(Me.FindBtn)
        Me.Menu = Me.mainMenu1
        Me.Name = "FindForm"
        Me.Text = "検索"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FindBtn As System.Windows.Forms.Button
    Friend WithEvents ResultList As System.Windows.Forms.ListBox
    Friend WithEvents MenuStudy As System.Windows.Forms.MenuItem
    Friend WithEvents CancelMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SearchBox As System.Windows.Forms.ComboBox
End Class
