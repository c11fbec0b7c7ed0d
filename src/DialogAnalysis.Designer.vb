<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogAnalysis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogAnalysis))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AnalysisCancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.Label_分析日 = New System.Windows.Forms.Label()
        Me.AnalyzaDate = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.LabelEdit = False
        Me.ListView1.LabelWrap = False
        Me.ListView1.Location = New System.Drawing.Point(11, 50)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(224, 379)
        Me.ListView1.TabIndex = 22
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "分析履歴"
        Me.ColumnHeader1.Width = 200
        '
        'AnalysisCancelButton
        '
        Me.AnalysisCancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.AnalysisCancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AnalysisCancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AnalysisCancelButton.Location = New System.Drawing.Point(11, 450)
        Me.AnalysisCancelButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.AnalysisCancelButton.Name = "AnalysisCancelButton"
        Me.AnalysisCancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AnalysisCancelButton.Size = New System.Drawing.Size(84, 28)
        Me.AnalysisCancelButton.TabIndex = 21
        Me.AnalysisCancelButton.Text = "Cancel"
        Me.AnalysisCancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(151, 450)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(84, 28)
        Me.OkButton.TabIndex = 20
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'Label_分析日
        '
        Me.Label_分析日.AutoSize = True
        Me.Label_分析日.Location = New System.Drawing.Point(18, 22)
        Me.Label_分析日.Name = "Label_分析日"
        Me.Label_分析日.Size = New System.Drawing.Size(43, 15)
        Me.Label_分析日.TabIndex = 23
        Me.Label_分析日.Text = "分析日"
        '
        'AnalyzaDate
        '
        Me.AnalyzaDate.Location = New System.Drawing.Point(81, 17)
        Me.AnalyzaDate.Name = "AnalyzaDate"
        Me.AnalyzaDate.Size = New System.Drawing.Size(153, 23)
        Me.AnalyzaDate.TabIndex = 24
        '
        'DialogAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 487)
        Me.Controls.Add(Me.AnalyzaDate)
        Me.Controls.Add(Me.Label_分析日)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.AnalysisCancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogAnalysis"
        Me.Text = "分析日指定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Public WithEvents AnalysisCancelButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents Label_分析日 As System.Windows.Forms.Label
    Friend WithEvents AnalyzaDate As System.Windows.Forms.DateTimePicker
End Class
