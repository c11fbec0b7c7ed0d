Partial Class AnalysisRule
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalysisRule))
        'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  コード エディタを使って変更しないでください。
        dbMainLinkField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbMainLinkField_Label.Location = New System.Drawing.Point(33, 74)
        Me.dbMainLinkField_Label.Name = "dbMainLinkField_Label"
        Me.dbMainLinkField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbMainLinkField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbMainLinkField_Label.TabIndex = 34
        Me.dbMainLinkField_Label.Text = "マスター側リンクフィールド"
        dbRFMField_Label.BackColor = System.Drawing.SystemColors.Control
        dbRFMField_Label.Cursor = System.Windows.Forms.Cursors.Default
        dbRFMField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbRFMField_Label.Location = New System.Drawing.Point(33, 167)
        Me.dbRFMField_Label.Name = "dbRFMField_Label"
        Me.dbRFMField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbRFMField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbRFMField_Label.TabIndex = 33
        Me.dbRFMField_Label.Text = "RFM出力フィールド"
        Line12.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line12.Location = New System.Drawing.Point(186, 103)
        Me.Line12.Name = "Line12"
        Me.Line12.Size = New System.Drawing.Size(36, 1)
        Me.Line12.TabIndex = 309
        dbType_Label.BackColor = System.Drawing.SystemColors.Control
        dbType_Label.Cursor = System.Windows.Forms.Cursors.Default
        dbType_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbType_Label.Location = New System.Drawing.Point(31, 64)
        Me.dbType_Label.Name = "dbType_Label"
        Me.dbType_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbType_Label.Size = New System.Drawing.Size(113, 21)
        Me.dbType_Label.TabIndex = 32
        Me.dbType_Label.Text = "データベース種別"
        dbFile_Label.BackColor = System.Drawing.SystemColors.Control
        dbFile_Label.Cursor = System.Windows.Forms.Cursors.Default
        dbFile_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbFile_Label.Location = New System.Drawing.Point(50, 99)
        Me.dbFile_Label.Name = "dbFile_Label"
        Me.dbFile_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbFile_Label.Size = New System.Drawing.Size(94, 21)
        Me.dbFile_Label.TabIndex = 31
        Me.dbFile_Label.Text = "ファイル名"
        dbPass_Label.BackColor = System.Drawing.SystemColors.Control
        dbPass_Label.Cursor = System.Windows.Forms.Cursors.Default
        dbPass_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbPass_Label.Location = New System.Drawing.Point(50, 120)
        Me.dbPass_Label.Name = "dbPass_Label"
        Me.dbPass_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbPass_Label.Size = New System.Drawing.Size(85, 21)
        Me.dbPass_Label.TabIndex = 30
        Me.dbPass_Label.Text = "パスワード"
        dbName_Label.BackColor = System.Drawing.SystemColors.Control
        dbName_Label.Cursor = System.Windows.Forms.Cursors.Default
        dbName_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbName_Label.Location = New System.Drawing.Point(50, 180)
        Me.dbName_Label.Name = "dbName_Label"
        Me.dbName_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbName_Label.Size = New System.Drawing.Size(94, 21)
        Me.dbName_Label.TabIndex = 28
        Me.dbName_Label.Text = "データベース名"
        dbUserID_Label.BackColor = System.Drawing.SystemColors.Control
        dbUserID_Label.Cursor = System.Windows.Forms.Cursors.Default
        dbUserID_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbUserID_Label.Location = New System.Drawing.Point(50, 200)
        Me.dbUserID_Label.Name = "dbUserID_Label"
        Me.dbUserID_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbUserID_Label.Size = New System.Drawing.Size(94, 21)
        Me.dbUserID_Label.TabIndex = 27
        Me.dbUserID_Label.Text = "ユーザーID"
        RuleName_Label.BackColor = System.Drawing.SystemColors.Control
        RuleName_Label.Cursor = System.Windows.Forms.Cursors.Default
        RuleName_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RuleName_Label.Location = New System.Drawing.Point(13, 25)
        Me.RuleName_Label.Name = "RuleName_Label"
        Me.RuleName_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RuleName_Label.Size = New System.Drawing.Size(94, 21)
        Me.RuleName_Label.TabIndex = 23
        Me.RuleName_Label.Text = "分析設定名"
        Me.RuleName_Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        dbDsn_Label.BackColor = System.Drawing.SystemColors.Control
        dbDsn_Label.Cursor = System.Windows.Forms.Cursors.Default
        dbDsn_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDsn_Label.Location = New System.Drawing.Point(50, 160)
        Me.dbDsn_Label.Name = "dbDsn_Label"
        Me.dbDsn_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDsn_Label.Size = New System.Drawing.Size(94, 21)
        Me.dbDsn_Label.TabIndex = 309
        Me.dbDsn_Label.Text = "データソース名"
        dbServer_Label.BackColor = System.Drawing.SystemColors.Control
        dbServer_Label.Cursor = System.Windows.Forms.Cursors.Default
        dbServer_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbServer_Label.Location = New System.Drawing.Point(50, 140)
        Me.dbServer_Label.Name = "dbServer_Label"
        Me.dbServer_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbServer_Label.Size = New System.Drawing.Size(94, 21)
        Me.dbServer_Label.TabIndex = 29
        Me.dbServer_Label.Text = "サーバー名"
        Me.TabControl1.Controls.Add(Me.TabPage0)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(16, 223)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1065, 344)
        Me.TabControl1.TabIndex = 310
        Me.TabPage0.Controls.Add(Me.dbCustomerNameField)
        Me.TabPage0.Controls.Add(Me.dbCustomerNameField_Label)
        Me.TabPage0.Controls.Add(Me.dbRFMSettingIDField)
        Me.TabPage0.Controls.Add(Me.dbRFMSettingIDField_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileTotalRateField)
        Me.TabPage0.Controls.Add(Me.dbDecileTotalRateField_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileDateField)
        Me.TabPage0.Controls.Add(Me.dbDecileDateField_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileRateField)
        Me.TabPage0.Controls.Add(Me.dbDecileRateField_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileAmountField)
        Me.TabPage0.Controls.Add(Me.dbDecileEDateField)
        Me.TabPage0.Controls.Add(Me.dbDecileEDateField_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileAmountField_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileUCountField)
        Me.TabPage0.Controls.Add(Me.dbDecileZoneField)
        Me.TabPage0.Controls.Add(Me.dbDecileSDateField)
        Me.TabPage0.Controls.Add(Me.dbDecileSettingIDField)
        Me.TabPage0.Controls.Add(Me.dbDecileTableName)
        Me.TabPage0.Controls.Add(Me.dbDecileTableName_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileSettingIDField_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileSDateField_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileZoneField_Label)
        Me.TabPage0.Controls.Add(Me.dbDecileUCountField_Label)
        Me.TabPage0.Controls.Add(Me.dbMainLinkField)
        Me.TabPage0.Controls.Add(Me.dbRankField)
        Me.TabPage0.Controls.Add(Me.Line12)
        Me.TabPage0.Controls.Add(Me.dbRankField2)
        Me.TabPage0.Controls.Add(Me.dbRFMField_Label)
        Me.TabPage0.Controls.Add(Me.dbMainLinkField_Label)
        Me.TabPage0.Controls.Add(Me.dbSelectField)
        Me.TabPage0.Controls.Add(Me.dbMainTableName_Label4)
        Me.TabPage0.Controls.Add(Me.Label7)
        Me.TabPage0.Controls.Add(Me.dbRFMField2)
        Me.TabPage0.Controls.Add(Me.Label26)
        Me.TabPage0.Controls.Add(Me.dbRFMDateField)
        Me.TabPage0.Controls.Add(Me.Label25)
        Me.TabPage0.Controls.Add(Me.dbRFMLinkField)
        Me.TabPage0.Controls.Add(Me.Label24)
        Me.TabPage0.Controls.Add(Me.dbRFMTableName)
        Me.TabPage0.Controls.Add(Me.dbRFMTableName_Label)
        Me.TabPage0.Controls.Add(Me.dbSubTableName)
        Me.TabPage0.Controls.Add(Me.dbRFMLinkField_Label)
        Me.TabPage0.Controls.Add(Me.dbDateField)
        Me.TabPage0.Controls.Add(Me.dbRFMDateField_Label)
        Me.TabPage0.Controls.Add(Me.dbMoneyField)
        Me.TabPage0.Controls.Add(Me.dbRFMField2_Label)
        Me.TabPage0.Controls.Add(Me.dbSubLinkField)
        Me.TabPage0.Controls.Add(Me.Line16)
        Me.TabPage0.Controls.Add(Me.dbMainTableName)
        Me.TabPage0.Controls.Add(Me.dbSelectField_Label)
        Me.TabPage0.Controls.Add(Me.dbRankField2_Label)
        Me.TabPage0.Controls.Add(Me.dbRFMField)
        Me.TabPage0.Controls.Add(Me.dbRankField_Label)
        Me.TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.TabPage0.Name = "TabPage0"
        Me.TabPage0.Size = New System.Drawing.Size(1057, 316)
        Me.TabPage0.TabIndex = 3
        Me.TabPage0.Text = "テーブル・フィールド設定"
        Me.TabPage0.UseVisualStyleBackColor = True
        dbCustomerNameField_Label.BackColor = System.Drawing.SystemColors.Control
        dbCustomerNameField_Label.Cursor = System.Windows.Forms.Cursors.Default
        dbCustomerNameField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbCustomerNameField_Label.Location = New System.Drawing.Point(33, 119)
        Me.dbCustomerNameField_Label.Name = "dbCustomerNameField_Label"
        Me.dbCustomerNameField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbCustomerNameField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbCustomerNameField_Label.TabIndex = 335
        Me.dbCustomerNameField_Label.Text = "顧客名フィールド"
        Me.dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Window
        Me.dbRFMSettingIDField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbRFMSettingIDField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbRFMSettingIDField.Location = New System.Drawing.Point(425, 140)
        Me.dbRFMSettingIDField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbRFMSettingIDField.Name = "dbRFMSettingIDField"
        Me.dbRFMSettingIDField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbRFMSettingIDField.Size = New System.Drawing.Size(146, 23)
        Me.dbRFMSettingIDField.TabIndex = 23
        Me.dbRFMSettingIDField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbRFMSettingIDField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbRFMSettingIDField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbRFMSettingIDField_Label.Location = New System.Drawing.Point(425, 119)
        Me.dbRFMSettingIDField_Label.Name = "dbRFMSettingIDField_Label"
        Me.dbRFMSettingIDField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbRFMSettingIDField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbRFMSettingIDField_Label.TabIndex = 333
        Me.dbRFMSettingIDField_Label.Text = "設定名ID出力フィールド"
        Me.dbDecileTotalRateField.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileTotalRateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileTotalRateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileTotalRateField.Location = New System.Drawing.Point(853, 233)
        Me.dbDecileTotalRateField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileTotalRateField.Name = "dbDecileTotalRateField"
        Me.dbDecileTotalRateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileTotalRateField.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileTotalRateField.TabIndex = 36
        Me.dbDecileTotalRateField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileTotalRateField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileTotalRateField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileTotalRateField_Label.Location = New System.Drawing.Point(853, 215)
        Me.dbDecileTotalRateField_Label.Name = "dbDecileTotalRateField_Label"
        Me.dbDecileTotalRateField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileTotalRateField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileTotalRateField_Label.TabIndex = 331
        Me.dbDecileTotalRateField_Label.Text = "累積比率出力フィールド"
        Me.dbDecileDateField.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileDateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileDateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileDateField.Location = New System.Drawing.Point(656, 140)
        Me.dbDecileDateField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileDateField.Name = "dbDecileDateField"
        Me.dbDecileDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileDateField.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileDateField.TabIndex = 29
        Me.dbDecileDateField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileDateField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileDateField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileDateField_Label.Location = New System.Drawing.Point(656, 119)
        Me.dbDecileDateField_Label.Name = "dbDecileDateField_Label"
        Me.dbDecileDateField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileDateField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileDateField_Label.TabIndex = 327
        Me.dbDecileDateField_Label.Text = "分析日出力フィールド"
        Me.dbDecileRateField.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileRateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileRateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileRateField.Location = New System.Drawing.Point(853, 188)
        Me.dbDecileRateField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileRateField.Name = "dbDecileRateField"
        Me.dbDecileRateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileRateField.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileRateField.TabIndex = 35
        Me.dbDecileRateField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileRateField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileRateField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileRateField_Label.Location = New System.Drawing.Point(853, 167)
        Me.dbDecileRateField_Label.Name = "dbDecileRateField_Label"
        Me.dbDecileRateField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileRateField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileRateField_Label.TabIndex = 325
        Me.dbDecileRateField_Label.Text = "構成比率出力フィールド"
        Me.dbDecileAmountField.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileAmountField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileAmountField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileAmountField.Location = New System.Drawing.Point(853, 140)
        Me.dbDecileAmountField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileAmountField.Name = "dbDecileAmountField"
        Me.dbDecileAmountField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileAmountField.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileAmountField.TabIndex = 34
        Me.dbDecileEDateField.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileEDateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileEDateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileEDateField.Location = New System.Drawing.Point(656, 233)
        Me.dbDecileEDateField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileEDateField.Name = "dbDecileEDateField"
        Me.dbDecileEDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileEDateField.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileEDateField.TabIndex = 31
        Me.dbDecileEDateField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileEDateField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileEDateField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileEDateField_Label.Location = New System.Drawing.Point(656, 215)
        Me.dbDecileEDateField_Label.Name = "dbDecileEDateField_Label"
        Me.dbDecileEDateField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileEDateField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileEDateField_Label.TabIndex = 321
        Me.dbDecileEDateField_Label.Text = "期間終了日出力フィールド"
        Me.dbDecileAmountField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileAmountField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileAmountField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileAmountField_Label.Location = New System.Drawing.Point(853, 119)
        Me.dbDecileAmountField_Label.Name = "dbDecileAmountField_Label"
        Me.dbDecileAmountField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileAmountField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileAmountField_Label.TabIndex = 323
        Me.dbDecileAmountField_Label.Text = "購買額出力フィールド"
        Me.dbDecileUCountField.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileUCountField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileUCountField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileUCountField.Location = New System.Drawing.Point(853, 92)
        Me.dbDecileUCountField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileUCountField.Name = "dbDecileUCountField"
        Me.dbDecileUCountField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileUCountField.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileUCountField.TabIndex = 33
        Me.dbDecileZoneField.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileZoneField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileZoneField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileZoneField.Location = New System.Drawing.Point(656, 278)
        Me.dbDecileZoneField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileZoneField.Name = "dbDecileZoneField"
        Me.dbDecileZoneField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileZoneField.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileZoneField.TabIndex = 32
        Me.dbDecileSDateField.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileSDateField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileSDateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileSDateField.Location = New System.Drawing.Point(656, 188)
        Me.dbDecileSDateField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileSDateField.Name = "dbDecileSDateField"
        Me.dbDecileSDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileSDateField.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileSDateField.TabIndex = 30
        Me.dbDecileSettingIDField.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileSettingIDField.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileSettingIDField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileSettingIDField.Location = New System.Drawing.Point(656, 92)
        Me.dbDecileSettingIDField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileSettingIDField.Name = "dbDecileSettingIDField"
        Me.dbDecileSettingIDField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileSettingIDField.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileSettingIDField.TabIndex = 28
        Me.dbDecileTableName.BackColor = System.Drawing.SystemColors.Window
        Me.dbDecileTableName.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileTableName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dbDecileTableName.Location = New System.Drawing.Point(657, 36)
        Me.dbDecileTableName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dbDecileTableName.Name = "dbDecileTableName"
        Me.dbDecileTableName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileTableName.Size = New System.Drawing.Size(146, 23)
        Me.dbDecileTableName.TabIndex = 27
        Me.dbDecileTableName_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileTableName_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileTableName_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileTableName_Label.Location = New System.Drawing.Point(657, 15)
        Me.dbDecileTableName_Label.Name = "dbDecileTableName_Label"
        Me.dbDecileTableName_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileTableName_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileTableName_Label.TabIndex = 314
        Me.dbDecileTableName_Label.Text = "【 デシル分析出力テーブル 】"
        Me.dbDecileSettingIDField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileSettingIDField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileSettingIDField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileSettingIDField_Label.Location = New System.Drawing.Point(656, 74)
        Me.dbDecileSettingIDField_Label.Name = "dbDecileSettingIDField_Label"
        Me.dbDecileSettingIDField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileSettingIDField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileSettingIDField_Label.TabIndex = 315
        Me.dbDecileSettingIDField_Label.Text = "設定名ID出力フィールド"
        Me.dbDecileSDateField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileSDateField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileSDateField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileSDateField_Label.Location = New System.Drawing.Point(656, 167)
        Me.dbDecileSDateField_Label.Name = "dbDecileSDateField_Label"
        Me.dbDecileSDateField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileSDateField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileSDateField_Label.TabIndex = 316
        Me.dbDecileSDateField_Label.Text = "期間開始日出力フィールド"
        Me.dbDecileZoneField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileZoneField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileZoneField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileZoneField_Label.Location = New System.Drawing.Point(656, 260)
        Me.dbDecileZoneField_Label.Name = "dbDecileZoneField_Label"
        Me.dbDecileZoneField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileZoneField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileZoneField_Label.TabIndex = 317
        Me.dbDecileZoneField_Label.Text = "デシル区分出力フィールド"
        Me.dbDecileUCountField_Label.BackColor = System.Drawing.SystemColors.Control
        Me.dbDecileUCountField_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.dbDecileUCountField_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dbDecileUCountField_Label.Location = New System.Drawing.Point(853, 74)
        Me.dbDecileUCountField_Label.Name = "dbDecileUCountField_Label"
        Me.dbDecileUCountField_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dbDecileUCountField_Label.Size = New System.Drawing.Size(146, 18)
        Me.dbDecileUCountField_Label.TabIndex = 319
        Me.dbDecileUCountField_Label.Text = "顧客数出力フィールド"
        Me.TabPage1.Controls.Add(Me.RecencyCheck)
        Me.TabPage1.Controls.Add(Me.MCount1)
        Me.TabPage1.Controls.Add(Me.borderM5)
        Me.TabPage1.Controls.Add(Me.MCount2)
        Me.TabPage1.Controls.Add(Me.borderM4)
        Me.TabPage1.Controls.Add(Me.MCount3)
        Me.TabPage1.Controls.Add(Me.borderM3)
        Me.TabPage1.Controls.Add(Me.MCount4)
        Me.TabPage1.Controls.Add(Me.borderM2)
        Me.TabPage1.Controls.Add(Me.MCount5)
        Me.TabPage1.Controls.Add(Me.borderM1)
        Me.TabPage1.Controls.Add(Me.FCount1)
        Me.TabPage1.Controls.Add(Me.borderF5)
        Me.TabPage1.Controls.Add(Me.FCount2)
        Me.TabPage1.Controls.Add(Me.borderF4)
        Me.TabPage1.Controls.Add(Me.FCount3)
        Me.TabPage1.Controls.Add(Me.borderF3)
        Me.TabPage1.Controls.Add(Me.FCount4)
        Me.TabPage1.Controls.Add(Me.borderF2)
        Me.TabPage1.Controls.Add(Me.FCount5)
        Me.TabPage1.Controls.Add(Me.borderF1)
        Me.TabPage1.Controls.Add(Me.RCount5)
        Me.TabPage1.Controls.Add(Me.borderR2)
        Me.TabPage1.Controls.Add(Me.RCount4)
        Me.TabPage1.Controls.Add(Me.borderR3)
        Me.TabPage1.Controls.Add(Me.RCount3)
        Me.TabPage1.Controls.Add(Me.borderR4)
        Me.TabPage1.Controls.Add(Me.RCount2)
        Me.TabPage1.Controls.Add(Me.borderR1)
        Me.TabPage1.Controls.Add(Me.RCount1)
        Me.TabPage1.Controls.Add(Me.borderR5)
        Me.TabPage1.Controls.Add(Me.Recency_Label)
        Me.TabPage1.Controls.Add(Me.Reference_Button)
        Me.TabPage1.Controls.Add(Me.Frequency_Label)
        Me.TabPage1.Controls.Add(Me.FrequencyCheck)
        Me.TabPage1.Controls.Add(Me.Monetary_Label)
        Me.TabPage1.Controls.Add(Me.MonetaryCheck)
        Me.TabPage1.Controls.Add(Me.RLabel0)
        Me.TabPage1.Controls.Add(Me.MonetaryReference)
        Me.TabPage1.Controls.Add(Me.RLabel1)
        Me.TabPage1.Controls.Add(Me.FrequencyReference)
        Me.TabPage1.Controls.Add(Me.RLabel2)
        Me.TabPage1.Controls.Add(Me._UnitLabel_13)
        Me.TabPage1.Controls.Add(Me.RLabel3)
        Me.TabPage1.Controls.Add(Me._UnitLabel_12)
        Me.TabPage1.Controls.Add(Me.RLabel4)
        Me.TabPage1.Controls.Add(Me._UnitLabel_11)
        Me.TabPage1.Controls.Add(Me._UnitLabel_0)
        Me.TabPage1.Controls.Add(Me._UnitLabel_10)
        Me.TabPage1.Controls.Add(Me.FLabel0)
        Me.TabPage1.Controls.Add(Me._UnitLabel_1)
        Me.TabPage1.Controls.Add(Me.FLabel1)
        Me.TabPage1.Controls.Add(Me._UnitLabel_2)
        Me.TabPage1.Controls.Add(Me.FLabel2)
        Me.TabPage1.Controls.Add(Me._UnitLabel_3)
        Me.TabPage1.Controls.Add(Me.FLabel3)
        Me.TabPage1.Controls.Add(Me._UnitLabel_4)
        Me.TabPage1.Controls.Add(Me.FLabel4)
        Me.TabPage1.Controls.Add(Me._UnitLabel_6)
        Me.TabPage1.Controls.Add(Me._UnitLabel_9)
        Me.TabPage1.Controls.Add(Me._UnitLabel_7)
        Me.TabPage1.Controls.Add(Me.MLabel0)
        Me.TabPage1.Controls.Add(Me._UnitLabel_8)
        Me.TabPage1.Controls.Add(Me.MLabel1)
        Me.TabPage1.Controls.Add(Me._UnitLabel_5)
        Me.TabPage1.Controls.Add(Me.MLabel2)
        Me.TabPage1.Controls.Add(Me._UnitLabel_14)
        Me.TabPage1.Controls.Add(Me.MLabel3)
        Me.TabPage1.Controls.Add(Me.MLabel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1057, 316)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "RFM分析条件設定"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage2.Controls.Add(Me.PictureA)
        Me.TabPage2.Controls.Add(Me.Rank)
        Me.TabPage2.Controls.Add(Me.Line11)
        Me.TabPage2.Controls.Add(Me.RankSampleButton)
        Me.TabPage2.Controls.Add(Me._MLabel_8)
        Me.TabPage2.Controls.Add(Me.RankClearButton)
        Me.TabPage2.Controls.Add(Me._FLabel_5)
        Me.TabPage2.Controls.Add(Me._FLabel_6)
        Me.TabPage2.Controls.Add(Me._FLabel_7)
        Me.TabPage2.Controls.Add(Me._FLabel_8)
        Me.TabPage2.Controls.Add(Me._FLabel_10)
        Me.TabPage2.Controls.Add(Me._FLabel_11)
        Me.TabPage2.Controls.Add(Me._FLabel_12)
        Me.TabPage2.Controls.Add(Me._bt_111)
        Me.TabPage2.Controls.Add(Me._FLabel_13)
        Me.TabPage2.Controls.Add(Me._bt_112)
        Me.TabPage2.Controls.Add(Me._FLabel_15)
        Me.TabPage2.Controls.Add(Me._bt_113)
        Me.TabPage2.Controls.Add(Me._FLabel_16)
        Me.TabPage2.Controls.Add(Me._bt_114)
        Me.TabPage2.Controls.Add(Me._FLabel_17)
        Me.TabPage2.Controls.Add(Me._bt_115)
        Me.TabPage2.Controls.Add(Me._FLabel_18)
        Me.TabPage2.Controls.Add(Me._bt_121)
        Me.TabPage2.Controls.Add(Me._FLabel_20)
        Me.TabPage2.Controls.Add(Me._bt_122)
        Me.TabPage2.Controls.Add(Me._FLabel_21)
        Me.TabPage2.Controls.Add(Me._bt_123)
        Me.TabPage2.Controls.Add(Me._FLabel_22)
        Me.TabPage2.Controls.Add(Me._bt_124)
        Me.TabPage2.Controls.Add(Me._FLabel_23)
        Me.TabPage2.Controls.Add(Me._bt_125)
        Me.TabPage2.Controls.Add(Me._FLabel_25)
        Me.TabPage2.Controls.Add(Me._bt_131)
        Me.TabPage2.Controls.Add(Me._FLabel_26)
        Me.TabPage2.Controls.Add(Me._bt_132)
        Me.TabPage2.Controls.Add(Me._FLabel_27)
        Me.TabPage2.Controls.Add(Me._bt_133)
        Me.TabPage2.Controls.Add(Me._FLabel_28)
        Me.TabPage2.Controls.Add(Me._bt_134)
        Me.TabPage2.Controls.Add(Me.Line2)
        Me.TabPage2.Controls.Add(Me._bt_135)
        Me.TabPage2.Controls.Add(Me.Line4)
        Me.TabPage2.Controls.Add(Me._bt_141)
        Me.TabPage2.Controls.Add(Me.Line9)
        Me.TabPage2.Controls.Add(Me._bt_142)
        Me.TabPage2.Controls.Add(Me._Title_Label_2)
        Me.TabPage2.Controls.Add(Me._bt_143)
        Me.TabPage2.Controls.Add(Me._RLabel_6)
        Me.TabPage2.Controls.Add(Me._bt_144)
        Me.TabPage2.Controls.Add(Me._RLabel_7)
        Me.TabPage2.Controls.Add(Me._bt_145)
        Me.TabPage2.Controls.Add(Me._RLabel_5)
        Me.TabPage2.Controls.Add(Me._bt_151)
        Me.TabPage2.Controls.Add(Me._MLabel_5)
        Me.TabPage2.Controls.Add(Me._bt_152)
        Me.TabPage2.Controls.Add(Me._MLabel_6)
        Me.TabPage2.Controls.Add(Me._bt_153)
        Me.TabPage2.Controls.Add(Me._MLabel_7)
        Me.TabPage2.Controls.Add(Me._bt_154)
        Me.TabPage2.Controls.Add(Me._FLabel_9)
        Me.TabPage2.Controls.Add(Me._bt_155)
        Me.TabPage2.Controls.Add(Me._FLabel_14)
        Me.TabPage2.Controls.Add(Me._bt_211)
        Me.TabPage2.Controls.Add(Me._FLabel_19)
        Me.TabPage2.Controls.Add(Me._bt_212)
        Me.TabPage2.Controls.Add(Me._RLabel_8)
        Me.TabPage2.Controls.Add(Me._bt_213)
        Me.TabPage2.Controls.Add(Me._RLabel_9)
        Me.TabPage2.Controls.Add(Me._bt_214)
        Me.TabPage2.Controls.Add(Me._FLabel_29)
        Me.TabPage2.Controls.Add(Me._bt_215)
        Me.TabPage2.Controls.Add(Me._FLabel_24)
        Me.TabPage2.Controls.Add(Me._bt_221)
        Me.TabPage2.Controls.Add(Me._MLabel_9)
        Me.TabPage2.Controls.Add(Me._bt_222)
        Me.TabPage2.Controls.Add(Me.Line8)
        Me.TabPage2.Controls.Add(Me._bt_223)
        Me.TabPage2.Controls.Add(Me.Line3)
        Me.TabPage2.Controls.Add(Me._bt_224)
        Me.TabPage2.Controls.Add(Me.Line5)
        Me.TabPage2.Controls.Add(Me._bt_225)
        Me.TabPage2.Controls.Add(Me.Line6)
        Me.TabPage2.Controls.Add(Me._bt_231)
        Me.TabPage2.Controls.Add(Me.Line1)
        Me.TabPage2.Controls.Add(Me._bt_232)
        Me.TabPage2.Controls.Add(Me.Line10)
        Me.TabPage2.Controls.Add(Me._bt_233)
        Me.TabPage2.Controls.Add(Me.Line7)
        Me.TabPage2.Controls.Add(Me._bt_234)
        Me.TabPage2.Controls.Add(Me.RankValue)
        Me.TabPage2.Controls.Add(Me._bt_235)
        Me.TabPage2.Controls.Add(Me.BasicColor)
        Me.TabPage2.Controls.Add(Me._bt_241)
        Me.TabPage2.Controls.Add(Me.SelectColor)
        Me.TabPage2.Controls.Add(Me._bt_242)
        Me.TabPage2.Controls.Add(Me._bt_243)
        Me.TabPage2.Controls.Add(Me._bt_555)
        Me.TabPage2.Controls.Add(Me._bt_244)
        Me.TabPage2.Controls.Add(Me._bt_554)
        Me.TabPage2.Controls.Add(Me._bt_245)
        Me.TabPage2.Controls.Add(Me._bt_553)
        Me.TabPage2.Controls.Add(Me._bt_251)
        Me.TabPage2.Controls.Add(Me._bt_552)
        Me.TabPage2.Controls.Add(Me._bt_252)
        Me.TabPage2.Controls.Add(Me._bt_551)
        Me.TabPage2.Controls.Add(Me._bt_253)
        Me.TabPage2.Controls.Add(Me._bt_545)
        Me.TabPage2.Controls.Add(Me._bt_254)
        Me.TabPage2.Controls.Add(Me._bt_544)
        Me.TabPage2.Controls.Add(Me._bt_255)
        Me.TabPage2.Controls.Add(Me._bt_543)
        Me.TabPage2.Controls.Add(Me._bt_311)
        Me.TabPage2.Controls.Add(Me._bt_542)
        Me.TabPage2.Controls.Add(Me._bt_312)
        Me.TabPage2.Controls.Add(Me._bt_541)
        Me.TabPage2.Controls.Add(Me._bt_313)
        Me.TabPage2.Controls.Add(Me._bt_535)
        Me.TabPage2.Controls.Add(Me._bt_314)
        Me.TabPage2.Controls.Add(Me._bt_534)
        Me.TabPage2.Controls.Add(Me._bt_315)
        Me.TabPage2.Controls.Add(Me._bt_533)
        Me.TabPage2.Controls.Add(Me._bt_321)
        Me.TabPage2.Controls.Add(Me._bt_532)
        Me.TabPage2.Controls.Add(Me._bt_322)
        Me.TabPage2.Controls.Add(Me._bt_531)
        Me.TabPage2.Controls.Add(Me._bt_323)
        Me.TabPage2.Controls.Add(Me._bt_525)
        Me.TabPage2.Controls.Add(Me._bt_324)
        Me.TabPage2.Controls.Add(Me._bt_524)
        Me.TabPage2.Controls.Add(Me._bt_325)
        Me.TabPage2.Controls.Add(Me._bt_523)
        Me.TabPage2.Controls.Add(Me._bt_331)
        Me.TabPage2.Controls.Add(Me._bt_522)
        Me.TabPage2.Controls.Add(Me._bt_332)
        Me.TabPage2.Controls.Add(Me._bt_521)
        Me.TabPage2.Controls.Add(Me._bt_333)
        Me.TabPage2.Controls.Add(Me._bt_515)
        Me.TabPage2.Controls.Add(Me._bt_334)
        Me.TabPage2.Controls.Add(Me._bt_514)
        Me.TabPage2.Controls.Add(Me._bt_335)
        Me.TabPage2.Controls.Add(Me._bt_513)
        Me.TabPage2.Controls.Add(Me._bt_341)
        Me.TabPage2.Controls.Add(Me._bt_512)
        Me.TabPage2.Controls.Add(Me._bt_342)
        Me.TabPage2.Controls.Add(Me._bt_511)
        Me.TabPage2.Controls.Add(Me._bt_343)
        Me.TabPage2.Controls.Add(Me._bt_455)
        Me.TabPage2.Controls.Add(Me._bt_344)
        Me.TabPage2.Controls.Add(Me._bt_454)
        Me.TabPage2.Controls.Add(Me._bt_345)
        Me.TabPage2.Controls.Add(Me._bt_453)
        Me.TabPage2.Controls.Add(Me._bt_351)
        Me.TabPage2.Controls.Add(Me._bt_452)
        Me.TabPage2.Controls.Add(Me._bt_352)
        Me.TabPage2.Controls.Add(Me._bt_451)
        Me.TabPage2.Controls.Add(Me._bt_353)
        Me.TabPage2.Controls.Add(Me._bt_445)
        Me.TabPage2.Controls.Add(Me._bt_354)
        Me.TabPage2.Controls.Add(Me._bt_444)
        Me.TabPage2.Controls.Add(Me._bt_355)
        Me.TabPage2.Controls.Add(Me._bt_443)
        Me.TabPage2.Controls.Add(Me._bt_411)
        Me.TabPage2.Controls.Add(Me._bt_442)
        Me.TabPage2.Controls.Add(Me._bt_412)
        Me.TabPage2.Controls.Add(Me._bt_441)
        Me.TabPage2.Controls.Add(Me._bt_413)
        Me.TabPage2.Controls.Add(Me._bt_435)
        Me.TabPage2.Controls.Add(Me._bt_414)
        Me.TabPage2.Controls.Add(Me._bt_434)
        Me.TabPage2.Controls.Add(Me._bt_415)
        Me.TabPage2.Controls.Add(Me._bt_433)
        Me.TabPage2.Controls.Add(Me._bt_421)
        Me.TabPage2.Controls.Add(Me._bt_432)
        Me.TabPage2.Controls.Add(Me._bt_422)
        Me.TabPage2.Controls.Add(Me._bt_431)
        Me.TabPage2.Controls.Add(Me._bt_423)
        Me.TabPage2.Controls.Add(Me._bt_425)
        Me.TabPage2.Controls.Add(Me._bt_424)
        Me.TabPage2.Controls.Add(Me.Picture2)
        Me.TabPage2.Controls.Add(Me.Picture6)
        Me.TabPage2.Controls.Add(Me.Picture5)
        Me.TabPage2.Controls.Add(Me.Picture4)
        Me.TabPage2.Controls.Add(Me.Picture3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1057, 316)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "RFM分析ランク設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        chkRFM.BackColor = System.Drawing.SystemColors.Control
        chkRFM.Cursor = System.Windows.Forms.Cursors.Default
        chkRFM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRFM.Location = New System.Drawing.Point(795, 31)
        Me.chkRFM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkRFM.Name = "chkRFM"
        Me.chkRFM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRFM.Size = New System.Drawing.Size(87, 23)
        Me.chkRFM.TabIndex = 312
        Me.chkRFM.Text = "RFM分析"
        Me.chkRFM.UseVisualStyleBackColor = False
        chkDecile.BackColor = System.Drawing.SystemColors.Control
        chkDecile.Cursor = System.Windows.Forms.Cursors.Default
        chkDecile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDecile.Location = New System.Drawing.Point(904, 31)
        Me.chkDecile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkDecile.Name = "chkDecile"
        Me.chkDecile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDecile.Size = New System.Drawing.Size(104, 23)
        Me.chkDecile.TabIndex = 311
        Me.chkDecile.Text = "デシル分析"
        Me.chkDecile.UseVisualStyleBackColor = False
        Label12.BackColor = System.Drawing.SystemColors.Control
        Label12.Cursor = System.Windows.Forms.Cursors.Default
        Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(676, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(70, 21)
        Me.Label12.TabIndex = 313
        Me.Label12.Text = "分析種別"
        Me.StartDate.Location = New System.Drawing.Point(797, 158)
        Me.StartDate.Name = "StartDate"
        Me.StartDate.Size = New System.Drawing.Size(124, 23)
        Me.StartDate.TabIndex = 314
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1097, 644)
        Me.Controls.Add(Me.StartDate)
        Me.Controls.Add(Me.chkRFM)
        Me.Controls.Add(Me.chkDecile)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.dbFileName)
        Me.Controls.Add(Me.dbServer_Label)
        Me.Controls.Add(Me.OutputTable1b)
        Me.Controls.Add(Me.dbDsn_Label)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.dbUserID_Label)
        Me.Controls.Add(Me.OutputTable2b)
        Me.Controls.Add(Me.dbName_Label)
        Me.Controls.Add(Me.chkUseSelectField)
        Me.Controls.Add(Me.dbPass_Label)
        Me.Controls.Add(Me.StartDate_Label)
        Me.Controls.Add(Me.dbFile_Label)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.dbType_Label)
        Me.Controls.Add(Me.dbServerName)
        Me.Controls.Add(Me.dbUserID)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.dbDatabaseName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dbFilePasswd)
        Me.Controls.Add(Me.OutputTable2)
        Me.Controls.Add(Me.ReferButton)
        Me.Controls.Add(Me.EditRuleName)
        Me.Controls.Add(Me.DatabaseType)
        Me.Controls.Add(Me.RuleName_Label)
        Me.Controls.Add(Me.dbFileType)
        Me.Controls.Add(Me.OutputTable1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.OutputTable_Label)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 30)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AnalysisRule"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "分析設定"
        CType(Me.BasicColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Rank.ResumeLayout(False)
        CType(Me.PictureB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Title_Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage0.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
