<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogUtilizing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogUtilizing))
        Me.RepeatCustomerButton = New System.Windows.Forms.Button()
        Me.SleepCustomerButton = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.PurchaseDataButton = New System.Windows.Forms.Button()
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'RepeatCustomerButton
        '
        Me.RepeatCustomerButton.Location = New System.Drawing.Point(30, 29)
        Me.RepeatCustomerButton.Name = "RepeatCustomerButton"
        Me.RepeatCustomerButton.Size = New System.Drawing.Size(159, 43)
        Me.RepeatCustomerButton.TabIndex = 2
        Me.RepeatCustomerButton.Text = "リピート顧客閲覧・出力"
        Me.RepeatCustomerButton.UseVisualStyleBackColor = True
        '
        'SleepCustomerButton
        '
        Me.SleepCustomerButton.Location = New System.Drawing.Point(30, 117)
        Me.SleepCustomerButton.Name = "SleepCustomerButton"
        Me.SleepCustomerButton.Size = New System.Drawing.Size(155, 40)
        Me.SleepCustomerButton.TabIndex = 3
        Me.SleepCustomerButton.Text = "スリープ顧客閲覧・出力"
        Me.SleepCustomerButton.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(213, 29)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(377, 71)
        Me.RichTextBox1.TabIndex = 4
        Me.RichTextBox1.Text = "基準分析日のRFM値と直近の分析のRFM値と比較して、FとMがアップしていてRが4以上の方。ただし、基準分析日を含めて3回以上の購買履歴がある方が対象。(3回以上の分析データが必要)"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Location = New System.Drawing.Point(213, 117)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(377, 75)
        Me.RichTextBox2.TabIndex = 5
        Me.RichTextBox2.Text = "基準分析日以降Rの値が4以上が一度でもあり直近の分析のFの値が3以下、さらにFとMの値に変化がない方。ただし、基準分析日を含めて3回以上の購買履歴がある方が対象。(3回以上の分析データが必要)"
        '
        'Close_Button
        '
        Me.Close_Button.Location = New System.Drawing.Point(477, 288)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(102, 37)
        Me.Close_Button.TabIndex = 6
        Me.Close_Button.Text = "Close"
        Me.Close_Button.UseVisualStyleBackColor = True
        '
        'PurchaseDataButton
        '
        Me.PurchaseDataButton.Location = New System.Drawing.Point(30, 202)
        Me.PurchaseDataButton.Name = "PurchaseDataButton"
        Me.PurchaseDataButton.Size = New System.Drawing.Size(155, 40)
        Me.PurchaseDataButton.TabIndex = 7
        Me.PurchaseDataButton.Text = "月別・曜日別購買金額"
        Me.PurchaseDataButton.UseVisualStyleBackColor = True
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox3.Location = New System.Drawing.Point(213, 202)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.Size = New System.Drawing.Size(377, 75)
        Me.RichTextBox3.TabIndex = 8
        Me.RichTextBox3.Text = "指定期間内の購買金額を月別と曜日別で出力します。"
        '
        'DialogUtilizing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 354)
        Me.Controls.Add(Me.RichTextBox3)
        Me.Controls.Add(Me.PurchaseDataButton)
        Me.Controls.Add(Me.Close_Button)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.SleepCustomerButton)
        Me.Controls.Add(Me.RepeatCustomerButton)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogUtilizing"
        Me.Text = "データ活用"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RepeatCustomerButton As System.Windows.Forms.Button
    Friend WithEvents SleepCustomerButton As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Close_Button As System.Windows.Forms.Button
    Friend WithEvents PurchaseDataButton As System.Windows.Forms.Button
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
End Class
