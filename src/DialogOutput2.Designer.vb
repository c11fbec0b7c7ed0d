<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogOutput2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogOutput2))
        Me.Label2 = New System.Windows.Forms.Label
        Me.EndDate = New System.Windows.Forms.DateTimePicker
        Me.StartDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Output2CancelButton = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(267, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 15)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "～"
        '
        'EndDate
        '
        Me.EndDate.Location = New System.Drawing.Point(292, 29)
        Me.EndDate.Name = "EndDate"
        Me.EndDate.Size = New System.Drawing.Size(147, 23)
        Me.EndDate.TabIndex = 10
        '
        'StartDate
        '
        Me.StartDate.Location = New System.Drawing.Point(115, 29)
        Me.StartDate.Name = "StartDate"
        Me.StartDate.Size = New System.Drawing.Size(146, 23)
        Me.StartDate.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "出力対象期間"
        '
        'Output2CancelButton
        '
        Me.Output2CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.Output2CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.Output2CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Output2CancelButton.Location = New System.Drawing.Point(246, 82)
        Me.Output2CancelButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Output2CancelButton.Name = "Output2CancelButton"
        Me.Output2CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Output2CancelButton.Size = New System.Drawing.Size(84, 28)
        Me.Output2CancelButton.TabIndex = 15
        Me.Output2CancelButton.Text = "Cancel"
        Me.Output2CancelButton.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(355, 82)
        Me.OKButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(84, 28)
        Me.OKButton.TabIndex = 14
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'DialogOutput2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 133)
        Me.Controls.Add(Me.Output2CancelButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.EndDate)
        Me.Controls.Add(Me.StartDate)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogOutput2"
        Me.Text = "出力対象期間指定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Output2CancelButton As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
End Class
