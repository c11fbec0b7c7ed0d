Partial Friend Class AnalysisRule
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.dbRankField = New System.Windows.Forms.ComboBox
		Me.dbSelectField = New System.Windows.Forms.ComboBox
		Me.dbSubTableName = New System.Windows.Forms.ComboBox
		Me.dbDateField = New System.Windows.Forms.ComboBox
		Me.dbMoneyField = New System.Windows.Forms.ComboBox
		Me.dbSubLinkField = New System.Windows.Forms.ComboBox
		Me.dbMainTableName = New System.Windows.Forms.ComboBox
		Me.dbMainLinkField = New System.Windows.Forms.ComboBox
		Me.dbRFMField = New System.Windows.Forms.ComboBox
		Me.DatabaseType = New System.Windows.Forms.ComboBox
		Me.dbFileName = New System.Windows.Forms.TextBox
		Me.ReferButton = New System.Windows.Forms.Button
		Me.dbFilePasswd = New System.Windows.Forms.TextBox
		Me.dbDatabaseName = New System.Windows.Forms.TextBox
		Me.dbUserID = New System.Windows.Forms.TextBox
		Me.MonetaryCheck = New System.Windows.Forms.Button
		Me.FrequencyCheck = New System.Windows.Forms.Button
		Me.RecencyCheck = New System.Windows.Forms.Button
		Me.Reference_Button = New System.Windows.Forms.Button
		Me.RankClearButton = New System.Windows.Forms.Button
		Me.RankSampleButton = New System.Windows.Forms.Button
		Me.OK_Button = New System.Windows.Forms.Button
		Me.EditRuleName = New System.Windows.Forms.TextBox
		Me.dbServerName = New System.Windows.Forms.TextBox
		Me.dbCustomerNameField = New System.Windows.Forms.ComboBox
		Me.OutputTable1b = New System.Windows.Forms.CheckBox
		Me.OutputTable2b = New System.Windows.Forms.CheckBox
		Me.dbRankField2 = New System.Windows.Forms.ComboBox
		Me.chkUseSelectField = New System.Windows.Forms.CheckBox
		Me.OutputTable2 = New System.Windows.Forms.CheckBox
		Me.OutputTable1 = New System.Windows.Forms.CheckBox
		Me.dbRFMField2 = New System.Windows.Forms.ComboBox
		Me.dbRFMDateField = New System.Windows.Forms.ComboBox
		Me.dbRFMLinkField = New System.Windows.Forms.ComboBox
		Me.dbRFMTableName = New System.Windows.Forms.ComboBox
		Me.dbFileType = New System.Windows.Forms.TextBox
		Me.MCount1 = New System.Windows.Forms.Label
		Me.MCount2 = New System.Windows.Forms.Label
		Me.MCount3 = New System.Windows.Forms.Label
		Me.MCount4 = New System.Windows.Forms.Label
		Me.MCount5 = New System.Windows.Forms.Label
		Me.FCount1 = New System.Windows.Forms.Label
		Me.FCount2 = New System.Windows.Forms.Label
		Me.FCount3 = New System.Windows.Forms.Label
		Me.FCount4 = New System.Windows.Forms.Label
		Me.FCount5 = New System.Windows.Forms.Label
		Me.RCount5 = New System.Windows.Forms.Label
		Me.RCount4 = New System.Windows.Forms.Label
		Me.RCount3 = New System.Windows.Forms.Label
		Me.RCount2 = New System.Windows.Forms.Label
		Me.RCount1 = New System.Windows.Forms.Label
		Me.Recency_Label = New System.Windows.Forms.Label
		Me.Frequency_Label = New System.Windows.Forms.Label
		Me.Monetary_Label = New System.Windows.Forms.Label
		Me.RLabel0 = New System.Windows.Forms.Label
		Me.RLabel1 = New System.Windows.Forms.Label
		Me.RLabel2 = New System.Windows.Forms.Label
		Me.RLabel3 = New System.Windows.Forms.Label
		Me.RLabel4 = New System.Windows.Forms.Label
		Me._UnitLabel_0 = New System.Windows.Forms.Label
		Me.FLabel0 = New System.Windows.Forms.Label
		Me.FLabel1 = New System.Windows.Forms.Label
		Me.FLabel2 = New System.Windows.Forms.Label
		Me.FLabel3 = New System.Windows.Forms.Label
		Me.FLabel4 = New System.Windows.Forms.Label
		Me._UnitLabel_9 = New System.Windows.Forms.Label
		Me.MLabel0 = New System.Windows.Forms.Label
		Me.MLabel1 = New System.Windows.Forms.Label
		Me.MLabel2 = New System.Windows.Forms.Label
		Me.MLabel3 = New System.Windows.Forms.Label
		Me.MLabel4 = New System.Windows.Forms.Label
		Me._UnitLabel_14 = New System.Windows.Forms.Label
		Me._UnitLabel_5 = New System.Windows.Forms.Label
		Me._UnitLabel_8 = New System.Windows.Forms.Label
		Me._UnitLabel_7 = New System.Windows.Forms.Label
		Me._UnitLabel_6 = New System.Windows.Forms.Label
		Me._UnitLabel_4 = New System.Windows.Forms.Label
		Me._UnitLabel_3 = New System.Windows.Forms.Label
		Me._UnitLabel_2 = New System.Windows.Forms.Label
		Me._UnitLabel_1 = New System.Windows.Forms.Label
		Me._UnitLabel_10 = New System.Windows.Forms.Label
		Me._UnitLabel_11 = New System.Windows.Forms.Label
		Me._UnitLabel_12 = New System.Windows.Forms.Label
		Me._UnitLabel_13 = New System.Windows.Forms.Label
		Me.FrequencyReference = New System.Windows.Forms.Label
		Me.MonetaryReference = New System.Windows.Forms.Label
		Me.borderR5 = New System.Windows.Forms.TextBox
		Me.borderR1 = New System.Windows.Forms.TextBox
		Me.borderR4 = New System.Windows.Forms.TextBox
		Me.borderR3 = New System.Windows.Forms.TextBox
		Me.borderR2 = New System.Windows.Forms.TextBox
		Me.borderF1 = New System.Windows.Forms.TextBox
		Me.borderF2 = New System.Windows.Forms.TextBox
		Me.borderF3 = New System.Windows.Forms.TextBox
		Me.borderF4 = New System.Windows.Forms.TextBox
		Me.borderF5 = New System.Windows.Forms.TextBox
		Me.borderM1 = New System.Windows.Forms.TextBox
		Me.borderM2 = New System.Windows.Forms.TextBox
		Me.borderM3 = New System.Windows.Forms.TextBox
		Me.borderM4 = New System.Windows.Forms.TextBox
		Me.borderM5 = New System.Windows.Forms.TextBox
		Me.Line11 = New System.Windows.Forms.Label
		Me._MLabel_8 = New System.Windows.Forms.Label
		Me._FLabel_5 = New System.Windows.Forms.Label
		Me._FLabel_6 = New System.Windows.Forms.Label
		Me._FLabel_7 = New System.Windows.Forms.Label
		Me._FLabel_8 = New System.Windows.Forms.Label
		Me._FLabel_10 = New System.Windows.Forms.Label
		Me._FLabel_11 = New System.Windows.Forms.Label
		Me._FLabel_12 = New System.Windows.Forms.Label
		Me._FLabel_13 = New System.Windows.Forms.Label
		Me._FLabel_15 = New System.Windows.Forms.Label
		Me._FLabel_16 = New System.Windows.Forms.Label
		Me._FLabel_17 = New System.Windows.Forms.Label
		Me._FLabel_18 = New System.Windows.Forms.Label
		Me._FLabel_20 = New System.Windows.Forms.Label
		Me._FLabel_21 = New System.Windows.Forms.Label
		Me._FLabel_22 = New System.Windows.Forms.Label
		Me._FLabel_23 = New System.Windows.Forms.Label
		Me._FLabel_25 = New System.Windows.Forms.Label
		Me._FLabel_26 = New System.Windows.Forms.Label
		Me._FLabel_27 = New System.Windows.Forms.Label
		Me._FLabel_28 = New System.Windows.Forms.Label
		Me.Line2 = New System.Windows.Forms.Label
		Me.Line4 = New System.Windows.Forms.Label
		Me.Line9 = New System.Windows.Forms.Label
		Me._Title_Label_2 = New System.Windows.Forms.Label
		Me._RLabel_6 = New System.Windows.Forms.Label
		Me._RLabel_7 = New System.Windows.Forms.Label
		Me._RLabel_5 = New System.Windows.Forms.Label
		Me._MLabel_5 = New System.Windows.Forms.Label
		Me._MLabel_6 = New System.Windows.Forms.Label
		Me._MLabel_7 = New System.Windows.Forms.Label
		Me._FLabel_9 = New System.Windows.Forms.Label
		Me._FLabel_14 = New System.Windows.Forms.Label
		Me._FLabel_19 = New System.Windows.Forms.Label
		Me._RLabel_8 = New System.Windows.Forms.Label
		Me._RLabel_9 = New System.Windows.Forms.Label
		Me._FLabel_29 = New System.Windows.Forms.Label
		Me._FLabel_24 = New System.Windows.Forms.Label
		Me._MLabel_9 = New System.Windows.Forms.Label
		Me.Line8 = New System.Windows.Forms.Label
		Me.Line3 = New System.Windows.Forms.Label
		Me.Line5 = New System.Windows.Forms.Label
		Me.Line6 = New System.Windows.Forms.Label
		Me.Line1 = New System.Windows.Forms.Label
		Me.Line10 = New System.Windows.Forms.Label
		Me.Line7 = New System.Windows.Forms.Label
		Me.RankValue = New System.Windows.Forms.TextBox
		Me.BasicColor = New System.Windows.Forms.PictureBox
		Me.SelectColor = New System.Windows.Forms.PictureBox
		Me.PictureA = New System.Windows.Forms.PictureBox
		Me._bt_555 = New System.Windows.Forms.Button
		Me._bt_554 = New System.Windows.Forms.Button
		Me._bt_553 = New System.Windows.Forms.Button
		Me._bt_552 = New System.Windows.Forms.Button
		Me._bt_551 = New System.Windows.Forms.Button
		Me._bt_545 = New System.Windows.Forms.Button
		Me._bt_544 = New System.Windows.Forms.Button
		Me._bt_543 = New System.Windows.Forms.Button
		Me._bt_542 = New System.Windows.Forms.Button
		Me._bt_541 = New System.Windows.Forms.Button
		Me._bt_535 = New System.Windows.Forms.Button
		Me._bt_534 = New System.Windows.Forms.Button
		Me._bt_533 = New System.Windows.Forms.Button
		Me._bt_532 = New System.Windows.Forms.Button
		Me._bt_531 = New System.Windows.Forms.Button
		Me._bt_525 = New System.Windows.Forms.Button
		Me._bt_524 = New System.Windows.Forms.Button
		Me._bt_523 = New System.Windows.Forms.Button
		Me._bt_522 = New System.Windows.Forms.Button
		Me._bt_521 = New System.Windows.Forms.Button
		Me._bt_515 = New System.Windows.Forms.Button
		Me._bt_514 = New System.Windows.Forms.Button
		Me._bt_513 = New System.Windows.Forms.Button
		Me._bt_512 = New System.Windows.Forms.Button
		Me._bt_511 = New System.Windows.Forms.Button
		Me._bt_455 = New System.Windows.Forms.Button
		Me._bt_454 = New System.Windows.Forms.Button
		Me._bt_453 = New System.Windows.Forms.Button
		Me._bt_452 = New System.Windows.Forms.Button
		Me._bt_451 = New System.Windows.Forms.Button
		Me._bt_445 = New System.Windows.Forms.Button
		Me._bt_444 = New System.Windows.Forms.Button
		Me._bt_443 = New System.Windows.Forms.Button
		Me._bt_442 = New System.Windows.Forms.Button
		Me._bt_441 = New System.Windows.Forms.Button
		Me._bt_435 = New System.Windows.Forms.Button
		Me._bt_434 = New System.Windows.Forms.Button
		Me._bt_433 = New System.Windows.Forms.Button
		Me._bt_432 = New System.Windows.Forms.Button
		Me._bt_431 = New System.Windows.Forms.Button
		Me._bt_425 = New System.Windows.Forms.Button
		Me._bt_424 = New System.Windows.Forms.Button
		Me._bt_423 = New System.Windows.Forms.Button
		Me._bt_422 = New System.Windows.Forms.Button
		Me._bt_421 = New System.Windows.Forms.Button
		Me._bt_415 = New System.Windows.Forms.Button
		Me._bt_414 = New System.Windows.Forms.Button
		Me._bt_413 = New System.Windows.Forms.Button
		Me._bt_412 = New System.Windows.Forms.Button
		Me._bt_411 = New System.Windows.Forms.Button
		Me._bt_355 = New System.Windows.Forms.Button
		Me._bt_354 = New System.Windows.Forms.Button
		Me._bt_353 = New System.Windows.Forms.Button
		Me._bt_352 = New System.Windows.Forms.Button
		Me._bt_351 = New System.Windows.Forms.Button
		Me._bt_345 = New System.Windows.Forms.Button
		Me._bt_344 = New System.Windows.Forms.Button
		Me._bt_343 = New System.Windows.Forms.Button
		Me._bt_342 = New System.Windows.Forms.Button
		Me._bt_341 = New System.Windows.Forms.Button
		Me._bt_335 = New System.Windows.Forms.Button
		Me._bt_334 = New System.Windows.Forms.Button
		Me._bt_333 = New System.Windows.Forms.Button
		Me._bt_332 = New System.Windows.Forms.Button
		Me._bt_331 = New System.Windows.Forms.Button
		Me._bt_325 = New System.Windows.Forms.Button
		Me._bt_324 = New System.Windows.Forms.Button
		Me._bt_323 = New System.Windows.Forms.Button
		Me._bt_322 = New System.Windows.Forms.Button
		Me._bt_321 = New System.Windows.Forms.Button
		Me._bt_315 = New System.Windows.Forms.Button
		Me._bt_314 = New System.Windows.Forms.Button
		Me._bt_313 = New System.Windows.Forms.Button
		Me._bt_312 = New System.Windows.Forms.Button
		Me._bt_311 = New System.Windows.Forms.Button
		Me._bt_255 = New System.Windows.Forms.Button
		Me._bt_254 = New System.Windows.Forms.Button
		Me._bt_253 = New System.Windows.Forms.Button
		Me._bt_252 = New System.Windows.Forms.Button
		Me._bt_251 = New System.Windows.Forms.Button
		Me._bt_245 = New System.Windows.Forms.Button
		Me._bt_244 = New System.Windows.Forms.Button
		Me._bt_243 = New System.Windows.Forms.Button
		Me._bt_242 = New System.Windows.Forms.Button
		Me._bt_241 = New System.Windows.Forms.Button
		Me._bt_235 = New System.Windows.Forms.Button
		Me._bt_234 = New System.Windows.Forms.Button
		Me._bt_233 = New System.Windows.Forms.Button
		Me._bt_232 = New System.Windows.Forms.Button
		Me._bt_231 = New System.Windows.Forms.Button
		Me._bt_225 = New System.Windows.Forms.Button
		Me._bt_224 = New System.Windows.Forms.Button
		Me._bt_223 = New System.Windows.Forms.Button
		Me._bt_222 = New System.Windows.Forms.Button
		Me._bt_221 = New System.Windows.Forms.Button
		Me._bt_215 = New System.Windows.Forms.Button
		Me._bt_214 = New System.Windows.Forms.Button
		Me._bt_213 = New System.Windows.Forms.Button
		Me._bt_212 = New System.Windows.Forms.Button
		Me._bt_211 = New System.Windows.Forms.Button
		Me._bt_155 = New System.Windows.Forms.Button
		Me._bt_154 = New System.Windows.Forms.Button
		Me._bt_153 = New System.Windows.Forms.Button
		Me._bt_152 = New System.Windows.Forms.Button
		Me._bt_151 = New System.Windows.Forms.Button
		Me._bt_145 = New System.Windows.Forms.Button
		Me._bt_144 = New System.Windows.Forms.Button
		Me._bt_143 = New System.Windows.Forms.Button
		Me._bt_142 = New System.Windows.Forms.Button
		Me._bt_141 = New System.Windows.Forms.Button
		Me._bt_135 = New System.Windows.Forms.Button
		Me._bt_134 = New System.Windows.Forms.Button
		Me._bt_133 = New System.Windows.Forms.Button
		Me._bt_132 = New System.Windows.Forms.Button
		Me._bt_131 = New System.Windows.Forms.Button
		Me._bt_125 = New System.Windows.Forms.Button
		Me._bt_124 = New System.Windows.Forms.Button
		Me._bt_123 = New System.Windows.Forms.Button
		Me._bt_122 = New System.Windows.Forms.Button
		Me._bt_121 = New System.Windows.Forms.Button
		Me._bt_115 = New System.Windows.Forms.Button
		Me._bt_114 = New System.Windows.Forms.Button
		Me._bt_113 = New System.Windows.Forms.Button
		Me._bt_112 = New System.Windows.Forms.Button
		Me._bt_111 = New System.Windows.Forms.Button
		Me.Rank = New System.Windows.Forms.Panel
		Me.Option1 = New System.Windows.Forms.RadioButton
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.PictureB = New System.Windows.Forms.PictureBox
		Me.Option5 = New System.Windows.Forms.RadioButton
		Me.Option4 = New System.Windows.Forms.RadioButton
		Me.Option3 = New System.Windows.Forms.RadioButton
		Me.PictureE = New System.Windows.Forms.PictureBox
		Me.PictureD = New System.Windows.Forms.PictureBox
		Me.PictureC = New System.Windows.Forms.PictureBox
		Me.Picture2 = New System.Windows.Forms.PictureBox
		Me.Picture3 = New System.Windows.Forms.PictureBox
		Me.Picture4 = New System.Windows.Forms.PictureBox
		Me.Picture5 = New System.Windows.Forms.PictureBox
		Me.Picture6 = New System.Windows.Forms.PictureBox
		Me.Cancel = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.dbRankField_Label = New System.Windows.Forms.Label
		Me.dbRankField2_Label = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.dbSelectField_Label = New System.Windows.Forms.Label
		Me.StartDate_Label = New System.Windows.Forms.Label
		Me.Line16 = New System.Windows.Forms.Label
		Me.OutputTable_Label = New System.Windows.Forms.Label
		Me.dbRFMField2_Label = New System.Windows.Forms.Label
		Me.dbRFMDateField_Label = New System.Windows.Forms.Label
		Me.dbRFMLinkField_Label = New System.Windows.Forms.Label
		Me.dbRFMTableName_Label = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.dbMainTableName_Label4 = New System.Windows.Forms.Label
		Me.dbMainLinkField_Label = New System.Windows.Forms.Label
		Me.dbRFMField_Label = New System.Windows.Forms.Label
		Me.Line12 = New System.Windows.Forms.Label
		Me.dbType_Label = New System.Windows.Forms.Label
		Me.dbFile_Label = New System.Windows.Forms.Label
		Me.dbPass_Label = New System.Windows.Forms.Label
		Me.dbName_Label = New System.Windows.Forms.Label
		Me.dbUserID_Label = New System.Windows.Forms.Label
		Me.RuleName_Label = New System.Windows.Forms.Label
		Me.dbDsn_Label = New System.Windows.Forms.Label
		Me.dbServer_Label = New System.Windows.Forms.Label
		Me.FCount = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.MCount = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.RCount = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Title_Label = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.UnitLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.bt = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabPage0 = New System.Windows.Forms.TabPage
		Me.dbCustomerNameField_Label = New System.Windows.Forms.Label
		Me.dbRFMSettingIDField = New System.Windows.Forms.ComboBox
		Me.dbRFMSettingIDField_Label = New System.Windows.Forms.Label
		Me.dbDecileTotalRateField = New System.Windows.Forms.ComboBox
		Me.dbDecileTotalRateField_Label = New System.Windows.Forms.Label
		Me.dbDecileDateField = New System.Windows.Forms.ComboBox
		Me.dbDecileDateField_Label = New System.Windows.Forms.Label
		Me.dbDecileRateField = New System.Windows.Forms.ComboBox
		Me.dbDecileRateField_Label = New System.Windows.Forms.Label
		Me.dbDecileAmountField = New System.Windows.Forms.ComboBox
		Me.dbDecileEDateField = New System.Windows.Forms.ComboBox
		Me.dbDecileEDateField_Label = New System.Windows.Forms.Label
		Me.dbDecileAmountField_Label = New System.Windows.Forms.Label
		Me.dbDecileUCountField = New System.Windows.Forms.ComboBox
		Me.dbDecileZoneField = New System.Windows.Forms.ComboBox
		Me.dbDecileSDateField = New System.Windows.Forms.ComboBox
		Me.dbDecileSettingIDField = New System.Windows.Forms.ComboBox
		Me.dbDecileTableName = New System.Windows.Forms.ComboBox
		Me.dbDecileTableName_Label = New System.Windows.Forms.Label
		Me.dbDecileSettingIDField_Label = New System.Windows.Forms.Label
		Me.dbDecileSDateField_Label = New System.Windows.Forms.Label
		Me.dbDecileZoneField_Label = New System.Windows.Forms.Label
		Me.dbDecileUCountField_Label = New System.Windows.Forms.Label
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.chkRFM = New System.Windows.Forms.CheckBox
		Me.chkDecile = New System.Windows.Forms.CheckBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.StartDate = New System.Windows.Forms.TextBox
		CType(Me.BasicColor, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SelectColor, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureA, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Rank.SuspendLayout()
		CType(Me.PictureB, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureE, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureD, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureC, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.FCount, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MCount, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RCount, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Title_Label, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.UnitLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.bt, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabControl1.SuspendLayout()
		Me.TabPage0.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.SuspendLayout()
		'
		'dbRankField
		'
		Me.dbRankField.BackColor = System.Drawing.SystemColors.Window
		Me.dbRankField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbRankField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbRankField.Location = New System.Drawing.Point(33, 233)
		Me.dbRankField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbRankField.Name = "dbRankField"
		Me.dbRankField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbRankField.Size = New System.Drawing.Size(146, 23)
		Me.dbRankField.TabIndex = 15
		Me.ToolTip1.SetToolTip(Me.dbRankField, "RFM値を出力するためのフィールドを選択してください。")
		'
		'dbSelectField
		'
		Me.dbSelectField.BackColor = System.Drawing.SystemColors.Window
		Me.dbSelectField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbSelectField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbSelectField.Location = New System.Drawing.Point(33, 278)
		Me.dbSelectField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbSelectField.Name = "dbSelectField"
		Me.dbSelectField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbSelectField.Size = New System.Drawing.Size(146, 23)
		Me.dbSelectField.TabIndex = 16
		Me.ToolTip1.SetToolTip(Me.dbSelectField, "ブール型のフィールドを選択してください。")
		'
		'dbSubTableName
		'
		Me.dbSubTableName.BackColor = System.Drawing.SystemColors.Window
		Me.dbSubTableName.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbSubTableName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbSubTableName.Location = New System.Drawing.Point(229, 36)
		Me.dbSubTableName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbSubTableName.Name = "dbSubTableName"
		Me.dbSubTableName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbSubTableName.Size = New System.Drawing.Size(146, 23)
		Me.dbSubTableName.TabIndex = 17
		Me.ToolTip1.SetToolTip(Me.dbSubTableName, "購買日、購買金額が管理されているテーブルを選択してください。")
		'
		'dbDateField
		'
		Me.dbDateField.BackColor = System.Drawing.SystemColors.Window
		Me.dbDateField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbDateField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbDateField.Location = New System.Drawing.Point(229, 140)
		Me.dbDateField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbDateField.Name = "dbDateField"
		Me.dbDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbDateField.Size = New System.Drawing.Size(146, 23)
		Me.dbDateField.TabIndex = 19
		Me.ToolTip1.SetToolTip(Me.dbDateField, "購買日が記録されているフィールドを選択してください。")
		'
		'dbMoneyField
		'
		Me.dbMoneyField.BackColor = System.Drawing.SystemColors.Window
		Me.dbMoneyField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbMoneyField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbMoneyField.Location = New System.Drawing.Point(229, 188)
		Me.dbMoneyField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbMoneyField.Name = "dbMoneyField"
		Me.dbMoneyField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbMoneyField.Size = New System.Drawing.Size(146, 23)
		Me.dbMoneyField.TabIndex = 20
		Me.ToolTip1.SetToolTip(Me.dbMoneyField, "購買金額が記録されているフィールドを選択してください。")
		'
		'dbSubLinkField
		'
		Me.dbSubLinkField.BackColor = System.Drawing.SystemColors.Window
		Me.dbSubLinkField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbSubLinkField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbSubLinkField.Location = New System.Drawing.Point(229, 92)
		Me.dbSubLinkField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbSubLinkField.Name = "dbSubLinkField"
		Me.dbSubLinkField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbSubLinkField.Size = New System.Drawing.Size(146, 23)
		Me.dbSubLinkField.TabIndex = 18
		Me.ToolTip1.SetToolTip(Me.dbSubLinkField, "顧客マスターテーブルと関連付けされたフィールドを選択してください。")
		'
		'dbMainTableName
		'
		Me.dbMainTableName.BackColor = System.Drawing.SystemColors.Window
		Me.dbMainTableName.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbMainTableName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbMainTableName.Location = New System.Drawing.Point(33, 36)
		Me.dbMainTableName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbMainTableName.Name = "dbMainTableName"
		Me.dbMainTableName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbMainTableName.Size = New System.Drawing.Size(146, 23)
		Me.dbMainTableName.TabIndex = 11
		Me.ToolTip1.SetToolTip(Me.dbMainTableName, "顧客の氏名や住所が管理されているテーブルを選択してください。")
		'
		'dbMainLinkField
		'
		Me.dbMainLinkField.BackColor = System.Drawing.SystemColors.Window
		Me.dbMainLinkField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbMainLinkField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbMainLinkField.Location = New System.Drawing.Point(33, 92)
		Me.dbMainLinkField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbMainLinkField.Name = "dbMainLinkField"
		Me.dbMainLinkField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbMainLinkField.Size = New System.Drawing.Size(146, 23)
		Me.dbMainLinkField.TabIndex = 12
		Me.ToolTip1.SetToolTip(Me.dbMainLinkField, "購買履歴テーブルと関連付けされたフィールドを選択してください。")
		'
		'dbRFMField
		'
		Me.dbRFMField.BackColor = System.Drawing.SystemColors.Window
		Me.dbRFMField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbRFMField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbRFMField.Location = New System.Drawing.Point(33, 188)
		Me.dbRFMField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbRFMField.Name = "dbRFMField"
		Me.dbRFMField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbRFMField.Size = New System.Drawing.Size(146, 23)
		Me.dbRFMField.TabIndex = 14
		Me.ToolTip1.SetToolTip(Me.dbRFMField, "RFM値を出力するためのフィールドを選択してください。")
		'
		'DatabaseType
		'
		Me.DatabaseType.BackColor = System.Drawing.SystemColors.Window
		Me.DatabaseType.Cursor = System.Windows.Forms.Cursors.Default
		Me.DatabaseType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DatabaseType.Items.AddRange(New Object() {"Access2007-2013(*.accd*)", "Access2000-2003(*.md*)", "SQL Server(NT認証)", "SQL Server(SQL Server認証)", "Oracle", "MySQL(ODBC)"})
		Me.DatabaseType.Location = New System.Drawing.Point(153, 64)
		Me.DatabaseType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.DatabaseType.Name = "DatabaseType"
		Me.DatabaseType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DatabaseType.Size = New System.Drawing.Size(262, 23)
		Me.DatabaseType.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.DatabaseType, "分析するデータベースの種類を選択してください。")
		'
		'dbFileName
		'
		Me.dbFileName.AcceptsReturn = True
		Me.dbFileName.BackColor = System.Drawing.SystemColors.Window
		Me.dbFileName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.dbFileName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbFileName.Location = New System.Drawing.Point(153, 99)
		Me.dbFileName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbFileName.MaxLength = 0
		Me.dbFileName.Name = "dbFileName"
		Me.dbFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbFileName.Size = New System.Drawing.Size(443, 23)
		Me.dbFileName.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.dbFileName, "参照ボタンをクリックしてデータベースファイルを選択してください。")
		'
		'ReferButton
		'
		Me.ReferButton.BackColor = System.Drawing.SystemColors.Control
		Me.ReferButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.ReferButton.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ReferButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ReferButton.Location = New System.Drawing.Point(602, 99)
		Me.ReferButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ReferButton.Name = "ReferButton"
		Me.ReferButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ReferButton.Size = New System.Drawing.Size(38, 25)
		Me.ReferButton.TabIndex = 25
		Me.ReferButton.TabStop = False
		Me.ReferButton.Text = "参照"
		Me.ToolTip1.SetToolTip(Me.ReferButton, "ファイル名を選択する際にご利用ください。")
		Me.ReferButton.UseVisualStyleBackColor = False
		'
		'dbFilePasswd
		'
		Me.dbFilePasswd.AcceptsReturn = True
		Me.dbFilePasswd.BackColor = System.Drawing.SystemColors.Window
		Me.dbFilePasswd.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.dbFilePasswd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbFilePasswd.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.dbFilePasswd.Location = New System.Drawing.Point(153, 120)
		Me.dbFilePasswd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbFilePasswd.MaxLength = 0
		Me.dbFilePasswd.Name = "dbFilePasswd"
		Me.dbFilePasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.dbFilePasswd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbFilePasswd.Size = New System.Drawing.Size(140, 23)
		Me.dbFilePasswd.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.dbFilePasswd, "データベースに接続するために有効なパスワードを正確に入力してください。")
		'
		'dbDatabaseName
		'
		Me.dbDatabaseName.AcceptsReturn = True
		Me.dbDatabaseName.BackColor = System.Drawing.SystemColors.Window
		Me.dbDatabaseName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.dbDatabaseName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbDatabaseName.Location = New System.Drawing.Point(153, 180)
		Me.dbDatabaseName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbDatabaseName.MaxLength = 0
		Me.dbDatabaseName.Name = "dbDatabaseName"
		Me.dbDatabaseName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbDatabaseName.Size = New System.Drawing.Size(94, 23)
		Me.dbDatabaseName.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me.dbDatabaseName, "データベース名を正確に入力してください。")
		'
		'dbUserID
		'
		Me.dbUserID.AcceptsReturn = True
		Me.dbUserID.BackColor = System.Drawing.SystemColors.Window
		Me.dbUserID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.dbUserID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbUserID.Location = New System.Drawing.Point(153, 200)
		Me.dbUserID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbUserID.MaxLength = 0
		Me.dbUserID.Name = "dbUserID"
		Me.dbUserID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbUserID.Size = New System.Drawing.Size(94, 23)
		Me.dbUserID.TabIndex = 6
		Me.ToolTip1.SetToolTip(Me.dbUserID, "データベースに接続するためのユーザーIDを正確に入力してください。")
		'
		'MonetaryCheck
		'
		Me.MonetaryCheck.BackColor = System.Drawing.SystemColors.Control
		Me.MonetaryCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.MonetaryCheck.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MonetaryCheck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MonetaryCheck.Location = New System.Drawing.Point(907, 27)
		Me.MonetaryCheck.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.MonetaryCheck.Name = "MonetaryCheck"
		Me.MonetaryCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MonetaryCheck.Size = New System.Drawing.Size(57, 25)
		Me.MonetaryCheck.TabIndex = 40
		Me.MonetaryCheck.TabStop = False
		Me.MonetaryCheck.Text = "Check"
		Me.ToolTip1.SetToolTip(Me.MonetaryCheck, "Monetaryの設定をチェックします。")
		Me.MonetaryCheck.UseVisualStyleBackColor = False
		'
		'FrequencyCheck
		'
		Me.FrequencyCheck.BackColor = System.Drawing.SystemColors.Control
		Me.FrequencyCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrequencyCheck.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrequencyCheck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrequencyCheck.Location = New System.Drawing.Point(590, 27)
		Me.FrequencyCheck.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.FrequencyCheck.Name = "FrequencyCheck"
		Me.FrequencyCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrequencyCheck.Size = New System.Drawing.Size(57, 25)
		Me.FrequencyCheck.TabIndex = 41
		Me.FrequencyCheck.TabStop = False
		Me.FrequencyCheck.Text = "Check"
		Me.ToolTip1.SetToolTip(Me.FrequencyCheck, "Frequencyの設定をチェックします。")
		Me.FrequencyCheck.UseVisualStyleBackColor = False
		'
		'RecencyCheck
		'
		Me.RecencyCheck.BackColor = System.Drawing.SystemColors.Control
		Me.RecencyCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.RecencyCheck.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RecencyCheck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RecencyCheck.Location = New System.Drawing.Point(245, 27)
		Me.RecencyCheck.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.RecencyCheck.Name = "RecencyCheck"
		Me.RecencyCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RecencyCheck.Size = New System.Drawing.Size(57, 25)
		Me.RecencyCheck.TabIndex = 42
		Me.RecencyCheck.TabStop = False
		Me.RecencyCheck.Text = "Check"
		Me.ToolTip1.SetToolTip(Me.RecencyCheck, "Recencyの設定をチェックします。")
		Me.RecencyCheck.UseVisualStyleBackColor = False
		'
		'Reference_Button
		'
		Me.Reference_Button.BackColor = System.Drawing.SystemColors.Control
		Me.Reference_Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.Reference_Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Reference_Button.Location = New System.Drawing.Point(46, 256)
		Me.Reference_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Reference_Button.Name = "Reference_Button"
		Me.Reference_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Reference_Button.Size = New System.Drawing.Size(141, 36)
		Me.Reference_Button.TabIndex = 43
		Me.Reference_Button.TabStop = False
		Me.Reference_Button.Text = "設定参考値表示"
		Me.ToolTip1.SetToolTip(Me.Reference_Button, "FrequencyとMonetaryの値を設定するための参考として、それぞれ平均値と最大値を表示します。")
		Me.Reference_Button.UseVisualStyleBackColor = False
		'
		'RankClearButton
		'
		Me.RankClearButton.BackColor = System.Drawing.SystemColors.Control
		Me.RankClearButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.RankClearButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RankClearButton.Location = New System.Drawing.Point(926, 19)
		Me.RankClearButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.RankClearButton.Name = "RankClearButton"
		Me.RankClearButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RankClearButton.Size = New System.Drawing.Size(122, 31)
		Me.RankClearButton.TabIndex = 307
		Me.RankClearButton.Text = "設定クリア"
		Me.ToolTip1.SetToolTip(Me.RankClearButton, "ランク設定を全てクリアします。")
		Me.RankClearButton.UseVisualStyleBackColor = False
		'
		'RankSampleButton
		'
		Me.RankSampleButton.BackColor = System.Drawing.SystemColors.Control
		Me.RankSampleButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.RankSampleButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RankSampleButton.Location = New System.Drawing.Point(795, 19)
		Me.RankSampleButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.RankSampleButton.Name = "RankSampleButton"
		Me.RankSampleButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RankSampleButton.Size = New System.Drawing.Size(122, 31)
		Me.RankSampleButton.TabIndex = 308
		Me.RankSampleButton.Text = "サンプル設定"
		Me.ToolTip1.SetToolTip(Me.RankSampleButton, "サンプルとして用意されたランク設定を行います。")
		Me.RankSampleButton.UseVisualStyleBackColor = False
		'
		'OK_Button
		'
		Me.OK_Button.BackColor = System.Drawing.SystemColors.Control
		Me.OK_Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK_Button.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK_Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK_Button.Location = New System.Drawing.Point(842, 600)
		Me.OK_Button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.OK_Button.Name = "OK_Button"
		Me.OK_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK_Button.Size = New System.Drawing.Size(104, 31)
		Me.OK_Button.TabIndex = 1
		Me.OK_Button.Text = "OK"
		Me.ToolTip1.SetToolTip(Me.OK_Button, "送信設定を保存して終了します。")
		Me.OK_Button.UseVisualStyleBackColor = False
		'
		'EditRuleName
		'
		Me.EditRuleName.AcceptsReturn = True
		Me.EditRuleName.BackColor = System.Drawing.SystemColors.Window
		Me.EditRuleName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EditRuleName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EditRuleName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me.EditRuleName.Location = New System.Drawing.Point(150, 25)
		Me.EditRuleName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.EditRuleName.MaxLength = 0
		Me.EditRuleName.Name = "EditRuleName"
		Me.EditRuleName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditRuleName.Size = New System.Drawing.Size(346, 23)
		Me.EditRuleName.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.EditRuleName, "この送信設定を識別する任意の名称を付けてください。")
		'
		'dbServerName
		'
		Me.dbServerName.AcceptsReturn = True
		Me.dbServerName.BackColor = System.Drawing.SystemColors.Window
		Me.dbServerName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.dbServerName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbServerName.Location = New System.Drawing.Point(153, 140)
		Me.dbServerName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbServerName.MaxLength = 0
		Me.dbServerName.Name = "dbServerName"
		Me.dbServerName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbServerName.Size = New System.Drawing.Size(262, 23)
		Me.dbServerName.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.dbServerName, "サーバー名を正確に入力してください。")
		'
		'dbCustomerNameField
		'
		Me.dbCustomerNameField.BackColor = System.Drawing.SystemColors.Window
		Me.dbCustomerNameField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbCustomerNameField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbCustomerNameField.Location = New System.Drawing.Point(33, 140)
		Me.dbCustomerNameField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbCustomerNameField.Name = "dbCustomerNameField"
		Me.dbCustomerNameField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbCustomerNameField.Size = New System.Drawing.Size(146, 23)
		Me.dbCustomerNameField.TabIndex = 13
		Me.ToolTip1.SetToolTip(Me.dbCustomerNameField, "購買履歴テーブルと関連付けされたフィールドを選択してください。")
		'
		'OutputTable1b
		'
		Me.OutputTable1b.BackColor = System.Drawing.SystemColors.Control
		Me.OutputTable1b.Cursor = System.Windows.Forms.Cursors.Default
		Me.OutputTable1b.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OutputTable1b.Location = New System.Drawing.Point(795, 121)
		Me.OutputTable1b.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.OutputTable1b.Name = "OutputTable1b"
		Me.OutputTable1b.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OutputTable1b.Size = New System.Drawing.Size(139, 23)
		Me.OutputTable1b.TabIndex = 305
		Me.OutputTable1b.Text = "顧客マスターテーブル"
		Me.OutputTable1b.UseVisualStyleBackColor = False
		'
		'OutputTable2b
		'
		Me.OutputTable2b.BackColor = System.Drawing.SystemColors.Control
		Me.OutputTable2b.Cursor = System.Windows.Forms.Cursors.Default
		Me.OutputTable2b.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OutputTable2b.Location = New System.Drawing.Point(953, 121)
		Me.OutputTable2b.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.OutputTable2b.Name = "OutputTable2b"
		Me.OutputTable2b.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OutputTable2b.Size = New System.Drawing.Size(134, 23)
		Me.OutputTable2b.TabIndex = 304
		Me.OutputTable2b.Text = "結果出力テーブル"
		Me.OutputTable2b.UseVisualStyleBackColor = False
		'
		'dbRankField2
		'
		Me.dbRankField2.BackColor = System.Drawing.SystemColors.Window
		Me.dbRankField2.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbRankField2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbRankField2.Location = New System.Drawing.Point(425, 278)
		Me.dbRankField2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbRankField2.Name = "dbRankField2"
		Me.dbRankField2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbRankField2.Size = New System.Drawing.Size(146, 23)
		Me.dbRankField2.TabIndex = 26
		'
		'chkUseSelectField
		'
		Me.chkUseSelectField.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseSelectField.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseSelectField.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseSelectField.Location = New System.Drawing.Point(797, 197)
		Me.chkUseSelectField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.chkUseSelectField.Name = "chkUseSelectField"
		Me.chkUseSelectField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseSelectField.Size = New System.Drawing.Size(213, 23)
		Me.chkUseSelectField.TabIndex = 298
		Me.chkUseSelectField.Text = "フラグ出力用のフィールドを使用する"
		Me.chkUseSelectField.UseVisualStyleBackColor = False
		'
		'OutputTable2
		'
		Me.OutputTable2.BackColor = System.Drawing.SystemColors.Control
		Me.OutputTable2.Cursor = System.Windows.Forms.Cursors.Default
		Me.OutputTable2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OutputTable2.Location = New System.Drawing.Point(953, 90)
		Me.OutputTable2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.OutputTable2.Name = "OutputTable2"
		Me.OutputTable2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OutputTable2.Size = New System.Drawing.Size(130, 23)
		Me.OutputTable2.TabIndex = 9
		Me.OutputTable2.Text = "結果出力テーブル"
		Me.OutputTable2.UseVisualStyleBackColor = False
		'
		'OutputTable1
		'
		Me.OutputTable1.BackColor = System.Drawing.SystemColors.Control
		Me.OutputTable1.Cursor = System.Windows.Forms.Cursors.Default
		Me.OutputTable1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OutputTable1.Location = New System.Drawing.Point(795, 90)
		Me.OutputTable1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.OutputTable1.Name = "OutputTable1"
		Me.OutputTable1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OutputTable1.Size = New System.Drawing.Size(139, 23)
		Me.OutputTable1.TabIndex = 8
		Me.OutputTable1.Text = "顧客マスターテーブル"
		Me.OutputTable1.UseVisualStyleBackColor = False
		'
		'dbRFMField2
		'
		Me.dbRFMField2.BackColor = System.Drawing.SystemColors.Window
		Me.dbRFMField2.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbRFMField2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbRFMField2.Location = New System.Drawing.Point(425, 233)
		Me.dbRFMField2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbRFMField2.Name = "dbRFMField2"
		Me.dbRFMField2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbRFMField2.Size = New System.Drawing.Size(146, 23)
		Me.dbRFMField2.TabIndex = 25
		'
		'dbRFMDateField
		'
		Me.dbRFMDateField.BackColor = System.Drawing.SystemColors.Window
		Me.dbRFMDateField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbRFMDateField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbRFMDateField.Location = New System.Drawing.Point(425, 188)
		Me.dbRFMDateField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbRFMDateField.Name = "dbRFMDateField"
		Me.dbRFMDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbRFMDateField.Size = New System.Drawing.Size(146, 23)
		Me.dbRFMDateField.TabIndex = 24
		'
		'dbRFMLinkField
		'
		Me.dbRFMLinkField.BackColor = System.Drawing.SystemColors.Window
		Me.dbRFMLinkField.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbRFMLinkField.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbRFMLinkField.Location = New System.Drawing.Point(425, 92)
		Me.dbRFMLinkField.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbRFMLinkField.Name = "dbRFMLinkField"
		Me.dbRFMLinkField.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbRFMLinkField.Size = New System.Drawing.Size(146, 23)
		Me.dbRFMLinkField.TabIndex = 22
		'
		'dbRFMTableName
		'
		Me.dbRFMTableName.BackColor = System.Drawing.SystemColors.Window
		Me.dbRFMTableName.Cursor = System.Windows.Forms.Cursors.Default
		Me.dbRFMTableName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbRFMTableName.Location = New System.Drawing.Point(425, 36)
		Me.dbRFMTableName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbRFMTableName.Name = "dbRFMTableName"
		Me.dbRFMTableName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbRFMTableName.Size = New System.Drawing.Size(146, 23)
		Me.dbRFMTableName.TabIndex = 21
		'
		'dbFileType
		'
		Me.dbFileType.AcceptsReturn = True
		Me.dbFileType.BackColor = System.Drawing.SystemColors.Window
		Me.dbFileType.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.dbFileType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dbFileType.Location = New System.Drawing.Point(433, 64)
		Me.dbFileType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.dbFileType.MaxLength = 0
		Me.dbFileType.Name = "dbFileType"
		Me.dbFileType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.dbFileType.Size = New System.Drawing.Size(38, 23)
		Me.dbFileType.TabIndex = 26
		Me.dbFileType.TabStop = False
		Me.dbFileType.Visible = False
		'
		'MCount1
		'
		Me.MCount1.BackColor = System.Drawing.SystemColors.Control
		Me.MCount1.Cursor = System.Windows.Forms.Cursors.Default
		Me.MCount1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MCount.SetIndex(Me.MCount1, CType(1, Short))
		Me.MCount1.Location = New System.Drawing.Point(870, 207)
		Me.MCount1.Name = "MCount1"
		Me.MCount1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MCount1.Size = New System.Drawing.Size(140, 21)
		Me.MCount1.TabIndex = 59
		Me.MCount1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'MCount2
		'
		Me.MCount2.BackColor = System.Drawing.SystemColors.Control
		Me.MCount2.Cursor = System.Windows.Forms.Cursors.Default
		Me.MCount2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MCount.SetIndex(Me.MCount2, CType(2, Short))
		Me.MCount2.Location = New System.Drawing.Point(870, 173)
		Me.MCount2.Name = "MCount2"
		Me.MCount2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MCount2.Size = New System.Drawing.Size(140, 21)
		Me.MCount2.TabIndex = 60
		Me.MCount2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'MCount3
		'
		Me.MCount3.BackColor = System.Drawing.SystemColors.Control
		Me.MCount3.Cursor = System.Windows.Forms.Cursors.Default
		Me.MCount3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MCount.SetIndex(Me.MCount3, CType(3, Short))
		Me.MCount3.Location = New System.Drawing.Point(870, 139)
		Me.MCount3.Name = "MCount3"
		Me.MCount3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MCount3.Size = New System.Drawing.Size(140, 21)
		Me.MCount3.TabIndex = 61
		Me.MCount3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'MCount4
		'
		Me.MCount4.BackColor = System.Drawing.SystemColors.Control
		Me.MCount4.Cursor = System.Windows.Forms.Cursors.Default
		Me.MCount4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MCount.SetIndex(Me.MCount4, CType(4, Short))
		Me.MCount4.Location = New System.Drawing.Point(870, 105)
		Me.MCount4.Name = "MCount4"
		Me.MCount4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MCount4.Size = New System.Drawing.Size(140, 21)
		Me.MCount4.TabIndex = 62
		Me.MCount4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'MCount5
		'
		Me.MCount5.BackColor = System.Drawing.SystemColors.Control
		Me.MCount5.Cursor = System.Windows.Forms.Cursors.Default
		Me.MCount5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MCount.SetIndex(Me.MCount5, CType(5, Short))
		Me.MCount5.Location = New System.Drawing.Point(870, 71)
		Me.MCount5.Name = "MCount5"
		Me.MCount5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MCount5.Size = New System.Drawing.Size(140, 21)
		Me.MCount5.TabIndex = 63
		Me.MCount5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'FCount1
		'
		Me.FCount1.BackColor = System.Drawing.SystemColors.Control
		Me.FCount1.Cursor = System.Windows.Forms.Cursors.Default
		Me.FCount1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FCount.SetIndex(Me.FCount1, CType(1, Short))
		Me.FCount1.Location = New System.Drawing.Point(497, 207)
		Me.FCount1.Name = "FCount1"
		Me.FCount1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FCount1.Size = New System.Drawing.Size(140, 21)
		Me.FCount1.TabIndex = 64
		Me.FCount1.TextAlign = System.Drawing.ContentAlignment.TopRight
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
		InitializeComponentPart5()
		InitializeComponentPart6()
	End Sub
#End Region 
End Class
