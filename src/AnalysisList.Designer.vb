<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalysisList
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalysisList))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.NewRuleButton = New System.Windows.Forms.Button()
        Me.CopyRuleButton = New System.Windows.Forms.Button()
        Me.ChangeRuleButton = New System.Windows.Forms.Button()
        Me.DeleteRuleButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.LabelEdit = True
        Me.ListView1.LabelWrap = False
        Me.ListView1.Location = New System.Drawing.Point(14, 16)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(355, 379)
        Me.ListView1.TabIndex = 7
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "設定名"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "状態"
        Me.ColumnHeader2.Width = 40
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(415, 358)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(132, 39)
        Me.CloseButton.TabIndex = 11
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'NewRuleButton
        '
        Me.NewRuleButton.BackColor = System.Drawing.SystemColors.Control
        Me.NewRuleButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.NewRuleButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NewRuleButton.Location = New System.Drawing.Point(413, 16)
        Me.NewRuleButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NewRuleButton.Name = "NewRuleButton"
        Me.NewRuleButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewRuleButton.Size = New System.Drawing.Size(132, 39)
        Me.NewRuleButton.TabIndex = 8
        Me.NewRuleButton.Text = "新規設定"
        Me.NewRuleButton.UseVisualStyleBackColor = False
        '
        'CopyRuleButton
        '
        Me.CopyRuleButton.BackColor = System.Drawing.SystemColors.Control
        Me.CopyRuleButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CopyRuleButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CopyRuleButton.Location = New System.Drawing.Point(413, 66)
        Me.CopyRuleButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.CopyRuleButton.Name = "CopyRuleButton"
        Me.CopyRuleButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CopyRuleButton.Size = New System.Drawing.Size(132, 39)
        Me.CopyRuleButton.TabIndex = 12
        Me.CopyRuleButton.Text = "設定コピー"
        Me.CopyRuleButton.UseVisualStyleBackColor = False
        '
        'ChangeRuleButton
        '
        Me.ChangeRuleButton.BackColor = System.Drawing.SystemColors.Control
        Me.ChangeRuleButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChangeRuleButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChangeRuleButton.Location = New System.Drawing.Point(413, 116)
        Me.ChangeRuleButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.ChangeRuleButton.Name = "ChangeRuleButton"
        Me.ChangeRuleButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChangeRuleButton.Size = New System.Drawing.Size(132, 39)
        Me.ChangeRuleButton.TabIndex = 9
        Me.ChangeRuleButton.Text = "設定変更"
        Me.ChangeRuleButton.UseVisualStyleBackColor = False
        '
        'DeleteRuleButton
        '
        Me.DeleteRuleButton.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteRuleButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteRuleButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteRuleButton.Location = New System.Drawing.Point(413, 165)
        Me.DeleteRuleButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.DeleteRuleButton.Name = "DeleteRuleButton"
        Me.DeleteRuleButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteRuleButton.Size = New System.Drawing.Size(132, 39)
        Me.DeleteRuleButton.TabIndex = 10
        Me.DeleteRuleButton.Text = "削除"
        Me.DeleteRuleButton.UseVisualStyleBackColor = False
        '
        'AnalysisList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 410)
        Me.Controls.Add(Me.CopyRuleButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.DeleteRuleButton)
        Me.Controls.Add(Me.ChangeRuleButton)
        Me.Controls.Add(Me.NewRuleButton)
        Me.Controls.Add(Me.ListView1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AnalysisList"
        Me.Text = "分析設定一覧"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents NewRuleButton As System.Windows.Forms.Button
    Public WithEvents CopyRuleButton As System.Windows.Forms.Button
    Public WithEvents ChangeRuleButton As System.Windows.Forms.Button
    Public WithEvents DeleteRuleButton As System.Windows.Forms.Button
End Class
