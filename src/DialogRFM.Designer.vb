<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogRFM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogRFM))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RFMCancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.OutputDate = New System.Windows.Forms.TextBox()
        Me.Radio1 = New System.Windows.Forms.RadioButton()
        Me.Radio2 = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "基準分析日（期間自）"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.LabelEdit = False
        Me.ListView1.LabelWrap = False
        Me.ListView1.Location = New System.Drawing.Point(10, 50)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(224, 344)
        Me.ListView1.TabIndex = 20
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "分析実施日"
        Me.ColumnHeader1.Width = 200
        '
        'RFMCancelButton
        '
        Me.RFMCancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.RFMCancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RFMCancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RFMCancelButton.Location = New System.Drawing.Point(11, 450)
        Me.RFMCancelButton.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.RFMCancelButton.Name = "RFMCancelButton"
        Me.RFMCancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RFMCancelButton.Size = New System.Drawing.Size(84, 28)
        Me.RFMCancelButton.TabIndex = 22
        Me.RFMCancelButton.Text = "Cancel"
        Me.RFMCancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(151, 450)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(84, 28)
        Me.OkButton.TabIndex = 21
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'OutputDate
        '
        Me.OutputDate.Location = New System.Drawing.Point(140, 18)
        Me.OutputDate.Name = "OutputDate"
        Me.OutputDate.ReadOnly = True
        Me.OutputDate.Size = New System.Drawing.Size(94, 23)
        Me.OutputDate.TabIndex = 23
        '
        'Radio1
        '
        Me.Radio1.AutoSize = True
        Me.Radio1.Location = New System.Drawing.Point(33, 410)
        Me.Radio1.Name = "Radio1"
        Me.Radio1.Size = New System.Drawing.Size(73, 19)
        Me.Radio1.TabIndex = 24
        Me.Radio1.TabStop = True
        Me.Radio1.Text = "閲覧表示"
        Me.Radio1.UseVisualStyleBackColor = True
        '
        'Radio2
        '
        Me.Radio2.AutoSize = True
        Me.Radio2.Location = New System.Drawing.Point(140, 410)
        Me.Radio2.Name = "Radio2"
        Me.Radio2.Size = New System.Drawing.Size(73, 19)
        Me.Radio2.TabIndex = 25
        Me.Radio2.TabStop = True
        Me.Radio2.Text = "CSV出力"
        Me.Radio2.UseVisualStyleBackColor = True
        '
        'DialogRFM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 487)
        Me.Controls.Add(Me.Radio2)
        Me.Controls.Add(Me.Radio1)
        Me.Controls.Add(Me.OutputDate)
        Me.Controls.Add(Me.RFMCancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogRFM"
        Me.Text = "閲覧・出力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Public WithEvents RFMCancelButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents OutputDate As System.Windows.Forms.TextBox
    Friend WithEvents Radio1 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio2 As System.Windows.Forms.RadioButton

End Class
