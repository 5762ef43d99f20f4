<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindForm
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
        Me.SearchBox = New System.Windows.Forms.ComboBox()
        Me.FindBtn = New System.Windows.Forms.Button()
        Me.ResultList = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'SearchBox
        '
        Me.SearchBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchBox.Location = New System.Drawing.Point(5, 8)
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.Size = New System.Drawing.Size(400, 20)
        Me.SearchBox.TabIndex = 0
        '
        'FindBtn
        '
        Me.FindBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FindBtn.Location = New System.Drawing.Point(412, 6)
        Me.FindBtn.Name = "FindBtn"
        Me.FindBtn.Size = New System.Drawing.Size(75, 23)
        Me.FindBtn.TabIndex = 1
        Me.FindBtn.Text = "検索"
        Me.FindBtn.UseVisualStyleBackColor = True
        '
        'ResultList
        '
        Me.ResultList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultList.Location = New System.Drawing.Point(5, 36)
        Me.ResultList.Name = "ResultList"
        Me.ResultList.Size = New System.Drawing.Size(482, 316)
        Me.ResultList.TabIndex = 2
        '
        'FindForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 360)
        Me.Controls.Add(Me.ResultList)
        Me.Controls.Add(Me.FindBtn)
        Me.Controls.Add(Me.SearchBox)
        Me.Name = "FindForm"
        Me.Text = "検索"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SearchBox As System.Windows.Forms.ComboBox
    Friend WithEvents FindBtn As System.Windows.Forms.Button
    Friend WithEvents ResultList As System.Windows.Forms.ListBox
End Class
