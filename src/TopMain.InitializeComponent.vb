Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

    'メモ: 次のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TopMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SelectClear = New System.Windows.Forms.Button()
        Me._FLabel_9 = New System.Windows.Forms.Label()
        Me._FLabel_8 = New System.Windows.Forms.Label()
        Me._FLabel_7 = New System.Windows.Forms.Label()
        Me._FLabel_6 = New System.Windows.Forms.Label()
        Me._FLabel_5 = New System.Windows.Forms.Label()
        Me._FLabel_24 = New System.Windows.Forms.Label()
        Me._FLabel_29 = New System.Windows.Forms.Label()
        Me._RLabel_9 = New System.Windows.Forms.Label()
        Me._RLabel_8 = New System.Windows.Forms.Label()
        Me._FLabel_19 = New System.Windows.Forms.Label()
        Me._FLabel_14 = New System.Windows.Forms.Label()
        Me._MLabel_7 = New System.Windows.Forms.Label()
        Me._MLabel_6 = New System.Windows.Forms.Label()
        Me._MLabel_5 = New System.Windows.Forms.Label()
        Me._RLabel_5 = New System.Windows.Forms.Label()
        Me._RLabel_7 = New System.Windows.Forms.Label()
        Me._RLabel_6 = New System.Windows.Forms.Label()
        Me._FLabel_28 = New System.Windows.Forms.Label()
        Me._FLabel_27 = New System.Windows.Forms.Label()
        Me._FLabel_26 = New System.Windows.Forms.Label()
        Me._FLabel_25 = New System.Windows.Forms.Label()
        Me._FLabel_23 = New System.Windows.Forms.Label()
        Me._FLabel_22 = New System.Windows.Forms.Label()
        Me._FLabel_21 = New System.Windows.Forms.Label()
        Me._FLabel_20 = New System.Windows.Forms.Label()
        Me._FLabel_18 = New System.Windows.Forms.Label()
        Me._FLabel_17 = New System.Windows.Forms.Label()
        Me._FLabel_16 = New System.Windows.Forms.Label()
        Me._FLabel_15 = New System.Windows.Forms.Label()
        Me._FLabel_13 = New System.Windows.Forms.Label()
        Me._FLabel_12 = New System.Windows.Forms.Label()
        Me._FLabel_11 = New System.Windows.Forms.Label()
        Me._FLabel_10 = New System.Windows.Forms.Label()
        Me._MLabel_8 = New System.Windows.Forms.Label()
        Me._MLabel_9 = New System.Windows.Forms.Label()
        Me.BasicColor = New System.Windows.Forms.PictureBox()
        Me.SelectColor = New System.Windows.Forms.PictureBox()
        Me.PictureE = New System.Windows.Forms.PictureBox()
        Me.PictureD = New System.Windows.Forms.PictureBox()
        Me.PictureC = New System.Windows.Forms.PictureBox()
        Me.PictureB = New System.Windows.Forms.PictureBox()
        Me.PictureA = New System.Windows.Forms.PictureBox()
        Me._rank_5 = New System.Windows.Forms.CheckBox()
        Me._rank_4 = New System.Windows.Forms.CheckBox()
        Me._rank_3 = New System.Windows.Forms.CheckBox()
        Me._rank_2 = New System.Windows.Forms.CheckBox()
        Me._rank_1 = New System.Windows.Forms.CheckBox()
        Me._btn_111 = New System.Windows.Forms.Button()
        Me._btn_112 = New System.Windows.Forms.Button()
        Me._btn_113 = New System.Windows.Forms.Button()
        Me._btn_114 = New System.Windows.Forms.Button()
        Me._btn_115 = New System.Windows.Forms.Button()
        Me._btn_121 = New System.Windows.Forms.Button()
        Me._btn_122 = New System.Windows.Forms.Button()
        Me._btn_123 = New System.Windows.Forms.Button()
        Me._btn_124 = New System.Windows.Forms.Button()
        Me._btn_125 = New System.Windows.Forms.Button()
        Me._btn_131 = New System.Windows.Forms.Button()
        Me._btn_132 = New System.Windows.Forms.Button()
        Me._btn_133 = New System.Windows.Forms.Button()
        Me._btn_134 = New System.Windows.Forms.Button()
        Me._btn_135 = New System.Windows.Forms.Button()
        Me._btn_141 = New System.Windows.Forms.Button()
        Me._btn_142 = New System.Windows.Forms.Button()
        Me._btn_143 = New System.Windows.Forms.Button()
        Me._btn_144 = New System.Windows.Forms.Button()
        Me._btn_145 = New System.Windows.Forms.Button()
        Me._btn_151 = New System.Windows.Forms.Button()
        Me._btn_152 = New System.Windows.Forms.Button()
        Me._btn_153 = New System.Windows.Forms.Button()
        Me._btn_154 = New System.Windows.Forms.Button()
        Me._btn_155 = New System.Windows.Forms.Button()
        Me._btn_211 = New System.Windows.Forms.Button()
        Me._btn_212 = New System.Windows.Forms.Button()
        Me._btn_213 = New System.Windows.Forms.Button()
        Me._btn_214 = New System.Windows.Forms.Button()
        Me._btn_215 = New System.Windows.Forms.Button()
        Me._btn_221 = New System.Windows.Forms.Button()
        Me._btn_222 = New System.Windows.Forms.Button()
        Me._btn_223 = New System.Windows.Forms.Button()
        Me._btn_224 = New System.Windows.Forms.Button()
        Me._btn_225 = New System.Windows.Forms.Button()
        Me._btn_231 = New System.Windows.Forms.Button()
        Me._btn_232 = New System.Windows.Forms.Button()
        Me._btn_233 = New System.Windows.Forms.Button()
        Me._btn_234 = New System.Windows.Forms.Button()
        Me._btn_235 = New System.Windows.Forms.Button()
        Me._btn_241 = New System.Windows.Forms.Button()
        Me._btn_242 = New System.Windows.Forms.Button()
        Me._btn_243 = New System.Windows.Forms.Button()
        Me._btn_244 = New System.Windows.Forms.Button()
        Me._btn_245 = New System.Windows.Forms.Button()
        Me._btn_251 = New System.Windows.Forms.Button()
        Me._btn_252 = New System.Windows.Forms.Button()
        Me._btn_253 = New System.Windows.Forms.Button()
        Me._btn_254 = New System.Windows.Forms.Button()
        Me._btn_255 = New System.Windows.Forms.Button()
        Me._btn_311 = New System.Windows.Forms.Button()
        Me._btn_312 = New System.Windows.Forms.Button()
        Me._btn_313 = New System.Windows.Forms.Button()
        Me._btn_314 = New System.Windows.Forms.Button()
        Me._btn_315 = New System.Windows.Forms.Button()
        Me._btn_321 = New System.Windows.Forms.Button()
        Me._btn_322 = New System.Windows.Forms.Button()
        Me._btn_323 = New System.Windows.Forms.Button()
        Me._btn_324 = New System.Windows.Forms.Button()
        Me._btn_325 = New System.Windows.Forms.Button()
        Me._btn_331 = New System.Windows.Forms.Button()
        Me._btn_332 = New System.Windows.Forms.Button()
        Me._btn_333 = New System.Windows.Forms.Button()
        Me._btn_334 = New System.Windows.Forms.Button()
        Me._btn_335 = New System.Windows.Forms.Button()
        Me._btn_341 = New System.Windows.Forms.Button()
        Me._btn_342 = New System.Windows.Forms.Button()
        Me._btn_343 = New System.Windows.Forms.Button()
        Me._btn_344 = New System.Windows.Forms.Button()
        Me._btn_345 = New System.Windows.Forms.Button()
        Me._btn_351 = New System.Windows.Forms.Button()
        Me._btn_352 = New System.Windows.Forms.Button()
        Me._btn_353 = New System.Windows.Forms.Button()
        Me._btn_354 = New System.Windows.Forms.Button()
        Me._btn_355 = New System.Windows.Forms.Button()
        Me._btn_411 = New System.Windows.Forms.Button()
        Me._btn_412 = New System.Windows.Forms.Button()
        Me._btn_413 = New System.Windows.Forms.Button()
        Me._btn_414 = New System.Windows.Forms.Button()
        Me._btn_415 = New System.Windows.Forms.Button()
        Me._btn_421 = New System.Windows.Forms.Button()
        Me._btn_422 = New System.Windows.Forms.Button()
        Me._btn_423 = New System.Windows.Forms.Button()
        Me._btn_424 = New System.Windows.Forms.Button()
        Me._btn_425 = New System.Windows.Forms.Button()
        Me._btn_431 = New System.Windows.Forms.Button()
        Me._btn_432 = New System.Windows.Forms.Button()
        Me._btn_433 = New System.Windows.Forms.Button()
        Me._btn_434 = New System.Windows.Forms.Button()
        Me._btn_435 = New System.Windows.Forms.Button()
        Me._btn_441 = New System.Windows.Forms.Button()
        Me._btn_442 = New System.Windows.Forms.Button()
        Me._btn_443 = New System.Windows.Forms.Button()
        Me._btn_444 = New System.Windows.Forms.Button()
        Me._btn_445 = New System.Windows.Forms.Button()
        Me._btn_451 = New System.Windows.Forms.Button()
        Me._btn_452 = New System.Windows.Forms.Button()
        Me._btn_453 = New System.Windows.Forms.Button()
        Me._btn_454 = New System.Windows.Forms.Button()
        Me._btn_455 = New System.Windows.Forms.Button()
        Me._btn_511 = New System.Windows.Forms.Button()
        Me._btn_512 = New System.Windows.Forms.Button()
        Me._btn_513 = New System.Windows.Forms.Button()
        Me._btn_514 = New System.Windows.Forms.Button()
        Me._btn_515 = New System.Windows.Forms.Button()
        Me._btn_521 = New System.Windows.Forms.Button()
        Me._btn_522 = New System.Windows.Forms.Button()
        Me._btn_523 = New System.Windows.Forms.Button()
        Me._btn_524 = New System.Windows.Forms.Button()
        Me._btn_525 = New System.Windows.Forms.Button()
        Me._btn_531 = New System.Windows.Forms.Button()
        Me._btn_532 = New System.Windows.Forms.Button()
        Me._btn_533 = New System.Windows.Forms.Button()
        Me._btn_534 = New System.Windows.Forms.Button()
        Me._btn_535 = New System.Windows.Forms.Button()
        Me._btn_541 = New System.Windows.Forms.Button()
        Me._btn_542 = New System.Windows.Forms.Button()
        Me._btn_543 = New System.Windows.Forms.Button()
        Me._btn_544 = New System.Windows.Forms.Button()
        Me._btn_545 = New System.Windows.Forms.Button()
        Me._btn_551 = New System.Windows.Forms.Button()
        Me._btn_552 = New System.Windows.Forms.Button()
        Me._btn_553 = New System.Windows.Forms.Button()
        Me._btn_554 = New System.Windows.Forms.Button()
        Me._btn_555 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer_Renamed = New System.Windows.Forms.Timer(Me.components)
        Me.Line22 = New System.Windows.Forms.Label()
        Me.SelectRecordCount = New System.Windows.Forms.Label()
        Me.LastUpdate = New System.Windows.Forms.Label()
        Me.OtherCount = New System.Windows.Forms.Label()
        Me.TargetCount = New System.Windows.Forms.Label()
        Me.TotalCount = New System.Windows.Forms.Label()
        Me.Line28 = New System.Windows.Forms.Label()
        Me.Line19 = New System.Windows.Forms.Label()
        Me.Line25 = New System.Windows.Forms.Label()
        Me.Line24 = New System.Windows.Forms.Label()
        Me.Line23 = New System.Windows.Forms.Label()
        Me.Line16 = New System.Windows.Forms.Label()
        Me._Title_Label_2 = New System.Windows.Forms.Label()
        Me.Line21 = New System.Windows.Forms.Label()
        Me.Line20 = New System.Windows.Forms.Label()
        Me.Line18 = New System.Windows.Forms.Label()
        Me.Line17 = New System.Windows.Forms.Label()
        Me.Line15 = New System.Windows.Forms.Label()
        Me.ProgressText = New System.Windows.Forms.Label()
        Me.Line4 = New System.Windows.Forms.Label()
        Me.Line3 = New System.Windows.Forms.Label()
        Me.Line2 = New System.Windows.Forms.Label()
        Me.Line1 = New System.Windows.Forms.Label()
        Me.FLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.MLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.RLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Title_Label = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.btn = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.rank = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTargetAllClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalysis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalysisStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDecile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTargetView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTargetExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTargetSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTargetChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRepeatCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSleepCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetRule = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTopic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewsbit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.SelectRule = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.BasicColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Title_Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SelectClear
        '
        Me.SelectClear.BackColor = System.Drawing.SystemColors.Control
        Me.SelectClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectClear.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SelectClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelectClear.Location = New System.Drawing.Point(942, 107)
        Me.SelectClear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SelectClear.Name = "SelectClear"
        Me.SelectClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelectClear.Size = New System.Drawing.Size(113, 31)
        Me.SelectClear.TabIndex = 190
        Me.SelectClear.TabStop = False
        Me.SelectClear.Text = "全指定クリア"
        Me.ToolTip1.SetToolTip(Me.SelectClear, "ランク指定および詳細指定をクリアします。")
        Me.SelectClear.UseVisualStyleBackColor = False
        '
        '_FLabel_9
        '
        Me._FLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_9, CType(9, Short))
        Me._FLabel_9.Location = New System.Drawing.Point(234, 189)
        Me._FLabel_9.Name = "_FLabel_9"
        Me._FLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_9.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_9.TabIndex = 168
        Me._FLabel_9.Text = "F1"
        Me._FLabel_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_9, "Frequencyが1のボタンを全て選択します。")
        '
        '_FLabel_8
        '
        Me._FLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_8, CType(8, Short))
        Me._FLabel_8.Location = New System.Drawing.Point(196, 189)
        Me._FLabel_8.Name = "_FLabel_8"
        Me._FLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_8.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_8.TabIndex = 144
        Me._FLabel_8.Text = "F2"
        Me._FLabel_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_8, "Frequencyが2のボタンを全て選択します。")
        '
        '_FLabel_7
        '
        Me._FLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_7, CType(7, Short))
        Me._FLabel_7.Location = New System.Drawing.Point(159, 189)
        Me._FLabel_7.Name = "_FLabel_7"
        Me._FLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_7.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_7.TabIndex = 143
        Me._FLabel_7.Text = "F3"
        Me._FLabel_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_7, "Frequencyが3のボタンを全て選択します。")
        '
        '_FLabel_6
        '
        Me._FLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_6, CType(6, Short))
        Me._FLabel_6.Location = New System.Drawing.Point(122, 189)
        Me._FLabel_6.Name = "_FLabel_6"
        Me._FLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_6.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_6.TabIndex = 142
        Me._FLabel_6.Text = "F4"
        Me._FLabel_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_6, "Frequencyが4のボタンを全て選択します。")
        '
        '_FLabel_5
        '
        Me._FLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_5, CType(5, Short))
        Me._FLabel_5.Location = New System.Drawing.Point(84, 189)
        Me._FLabel_5.Name = "_FLabel_5"
        Me._FLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_5.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_5.TabIndex = 141
        Me._FLabel_5.Text = "F5"
        Me._FLabel_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_5, "Frequencyが5のボタンを全て選択します。")
        '
        '_FLabel_24
        '
        Me._FLabel_24.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_24, CType(24, Short))
        Me._FLabel_24.Location = New System.Drawing.Point(822, 189)
        Me._FLabel_24.Name = "_FLabel_24"
        Me._FLabel_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_24.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_24.TabIndex = 174
        Me._FLabel_24.Text = "F1"
        Me._FLabel_24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_24, "Frequencyが1のボタンを全て選択します。")
        '
        '_FLabel_29
        '
        Me._FLabel_29.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_29, CType(29, Short))
        Me._FLabel_29.Location = New System.Drawing.Point(1018, 189)
        Me._FLabel_29.Name = "_FLabel_29"
        Me._FLabel_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_29.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_29.TabIndex = 173
        Me._FLabel_29.Text = "F1"
        Me._FLabel_29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_29, "Frequencyが1のボタンを全て選択します。")
        '
        '_RLabel_9
        '
        Me._RLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._RLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._RLabel_9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._RLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RLabel.SetIndex(Me._RLabel_9, CType(9, Short))
        Me._RLabel_9.Location = New System.Drawing.Point(934, 159)
        Me._RLabel_9.Name = "_RLabel_9"
        Me._RLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._RLabel_9.Size = New System.Drawing.Size(57, 21)
        Me._RLabel_9.TabIndex = 172
        Me._RLabel_9.Text = "R1"
        Me._RLabel_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._RLabel_9, "Recencyが1のボタンを全て選択します。")
        '
        '_RLabel_8
        '
        Me._RLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._RLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._RLabel_8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._RLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RLabel.SetIndex(Me._RLabel_8, CType(8, Short))
        Me._RLabel_8.Location = New System.Drawing.Point(738, 159)
        Me._RLabel_8.Name = "_RLabel_8"
        Me._RLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._RLabel_8.Size = New System.Drawing.Size(57, 21)
        Me._RLabel_8.TabIndex = 171
        Me._RLabel_8.Text = "R2"
        Me._RLabel_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._RLabel_8, "Recencyが2のボタンを全て選択します。")
        '
        '_FLabel_19
        '
        Me._FLabel_19.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_19, CType(19, Short))
        Me._FLabel_19.Location = New System.Drawing.Point(626, 189)
        Me._FLabel_19.Name = "_FLabel_19"
        Me._FLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_19.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_19.TabIndex = 170
        Me._FLabel_19.Text = "F1"
        Me._FLabel_19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_19, "Frequencyが1のボタンを全て選択します。")
        '
        '_FLabel_14
        '
        Me._FLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_14, CType(14, Short))
        Me._FLabel_14.Location = New System.Drawing.Point(430, 189)
        Me._FLabel_14.Name = "_FLabel_14"
        Me._FLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_14.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_14.TabIndex = 169
        Me._FLabel_14.Text = "F1"
        Me._FLabel_14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_14, "Frequencyが1のボタンを全て選択します。")
        '
        '_MLabel_7
        '
        Me._MLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._MLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._MLabel_7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._MLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MLabel.SetIndex(Me._MLabel_7, CType(7, Short))
        Me._MLabel_7.Location = New System.Drawing.Point(38, 279)
        Me._MLabel_7.Name = "_MLabel_7"
        Me._MLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._MLabel_7.Size = New System.Drawing.Size(29, 21)
        Me._MLabel_7.TabIndex = 167
        Me._MLabel_7.Text = "M3"
        Me._MLabel_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._MLabel_7, "Monetaryが3のボタンを全て選択します。")
        '
        '_MLabel_6
        '
        Me._MLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._MLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._MLabel_6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._MLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MLabel.SetIndex(Me._MLabel_6, CType(6, Short))
        Me._MLabel_6.Location = New System.Drawing.Point(38, 249)
        Me._MLabel_6.Name = "_MLabel_6"
        Me._MLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._MLabel_6.Size = New System.Drawing.Size(29, 21)
        Me._MLabel_6.TabIndex = 166
        Me._MLabel_6.Text = "M4"
        Me._MLabel_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._MLabel_6, "Monetaryが4のボタンを全て選択します。")
        '
        '_MLabel_5
        '
        Me._MLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._MLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._MLabel_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._MLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MLabel.SetIndex(Me._MLabel_5, CType(5, Short))
        Me._MLabel_5.Location = New System.Drawing.Point(38, 219)
        Me._MLabel_5.Name = "_MLabel_5"
        Me._MLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._MLabel_5.Size = New System.Drawing.Size(29, 21)
        Me._MLabel_5.TabIndex = 165
        Me._MLabel_5.Text = "M5"
        Me._MLabel_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._MLabel_5, "Monetaryが5のボタンを全て選択します。")
        '
        '_RLabel_5
        '
        Me._RLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._RLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._RLabel_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._RLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RLabel.SetIndex(Me._RLabel_5, CType(5, Short))
        Me._RLabel_5.Location = New System.Drawing.Point(150, 159)
        Me._RLabel_5.Name = "_RLabel_5"
        Me._RLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._RLabel_5.Size = New System.Drawing.Size(57, 21)
        Me._RLabel_5.TabIndex = 164
        Me._RLabel_5.Text = "R5"
        Me._RLabel_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._RLabel_5, "Recencyが5のボタンを全て選択します。")
        '
        '_RLabel_7
        '
        Me._RLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._RLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._RLabel_7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._RLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RLabel.SetIndex(Me._RLabel_7, CType(7, Short))
        Me._RLabel_7.Location = New System.Drawing.Point(542, 159)
        Me._RLabel_7.Name = "_RLabel_7"
        Me._RLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._RLabel_7.Size = New System.Drawing.Size(57, 21)
        Me._RLabel_7.TabIndex = 163
        Me._RLabel_7.Text = "R3"
        Me._RLabel_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._RLabel_7, "Recencyが3のボタンを全て選択します。")
        '
        '_RLabel_6
        '
        Me._RLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._RLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._RLabel_6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._RLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RLabel.SetIndex(Me._RLabel_6, CType(6, Short))
        Me._RLabel_6.Location = New System.Drawing.Point(346, 159)
        Me._RLabel_6.Name = "_RLabel_6"
        Me._RLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._RLabel_6.Size = New System.Drawing.Size(57, 21)
        Me._RLabel_6.TabIndex = 162
        Me._RLabel_6.Text = "R4"
        Me._RLabel_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._RLabel_6, "Recencyが4のボタンを全て選択します。")
        '
        '_FLabel_28
        '
        Me._FLabel_28.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_28, CType(28, Short))
        Me._FLabel_28.Location = New System.Drawing.Point(980, 189)
        Me._FLabel_28.Name = "_FLabel_28"
        Me._FLabel_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_28.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_28.TabIndex = 160
        Me._FLabel_28.Text = "F2"
        Me._FLabel_28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_28, "Frequencyが2のボタンを全て選択します。")
        '
        '_FLabel_27
        '
        Me._FLabel_27.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_27, CType(27, Short))
        Me._FLabel_27.Location = New System.Drawing.Point(943, 189)
        Me._FLabel_27.Name = "_FLabel_27"
        Me._FLabel_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_27.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_27.TabIndex = 159
        Me._FLabel_27.Text = "F3"
        Me._FLabel_27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_27, "Frequencyが3のボタンを全て選択します。")
        '
        '_FLabel_26
        '
        Me._FLabel_26.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_26, CType(26, Short))
        Me._FLabel_26.Location = New System.Drawing.Point(906, 189)
        Me._FLabel_26.Name = "_FLabel_26"
        Me._FLabel_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_26.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_26.TabIndex = 158
        Me._FLabel_26.Text = "F4"
        Me._FLabel_26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_26, "Frequencyが4のボタンを全て選択します。")
        '
        '_FLabel_25
        '
        Me._FLabel_25.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_25, CType(25, Short))
        Me._FLabel_25.Location = New System.Drawing.Point(868, 189)
        Me._FLabel_25.Name = "_FLabel_25"
        Me._FLabel_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_25.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_25.TabIndex = 157
        Me._FLabel_25.Text = "F5"
        Me._FLabel_25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_25, "Frequencyが5のボタンを全て選択します。")
        '
        '_FLabel_23
        '
        Me._FLabel_23.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_23, CType(23, Short))
        Me._FLabel_23.Location = New System.Drawing.Point(784, 189)
        Me._FLabel_23.Name = "_FLabel_23"
        Me._FLabel_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_23.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_23.TabIndex = 156
        Me._FLabel_23.Text = "F2"
        Me._FLabel_23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_23, "Frequencyが2のボタンを全て選択します。")
        '
        '_FLabel_22
        '
        Me._FLabel_22.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_22, CType(22, Short))
        Me._FLabel_22.Location = New System.Drawing.Point(747, 189)
        Me._FLabel_22.Name = "_FLabel_22"
        Me._FLabel_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_22.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_22.TabIndex = 155
        Me._FLabel_22.Text = "F3"
        Me._FLabel_22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_22, "Frequencyが3のボタンを全て選択します。")
        '
        '_FLabel_21
        '
        Me._FLabel_21.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_21, CType(21, Short))
        Me._FLabel_21.Location = New System.Drawing.Point(710, 189)
        Me._FLabel_21.Name = "_FLabel_21"
        Me._FLabel_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_21.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_21.TabIndex = 154
        Me._FLabel_21.Text = "F4"
        Me._FLabel_21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_21, "Frequencyが4のボタンを全て選択します。")
        '
        '_FLabel_20
        '
        Me._FLabel_20.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_20, CType(20, Short))
        Me._FLabel_20.Location = New System.Drawing.Point(672, 189)
        Me._FLabel_20.Name = "_FLabel_20"
        Me._FLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_20.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_20.TabIndex = 153
        Me._FLabel_20.Text = "F5"
        Me._FLabel_20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_20, "Frequencyが5のボタンを全て選択します。")
        '
        '_FLabel_18
        '
        Me._FLabel_18.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_18, CType(18, Short))
        Me._FLabel_18.Location = New System.Drawing.Point(588, 189)
        Me._FLabel_18.Name = "_FLabel_18"
        Me._FLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_18.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_18.TabIndex = 152
        Me._FLabel_18.Text = "F2"
        Me._FLabel_18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_18, "Frequencyが2のボタンを全て選択します。")
        '
        '_FLabel_17
        '
        Me._FLabel_17.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_17, CType(17, Short))
        Me._FLabel_17.Location = New System.Drawing.Point(551, 189)
        Me._FLabel_17.Name = "_FLabel_17"
        Me._FLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_17.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_17.TabIndex = 151
        Me._FLabel_17.Text = "F3"
        Me._FLabel_17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_17, "Frequencyが3のボタンを全て選択します。")
        '
        '_FLabel_16
        '
        Me._FLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_16, CType(16, Short))
        Me._FLabel_16.Location = New System.Drawing.Point(514, 189)
        Me._FLabel_16.Name = "_FLabel_16"
        Me._FLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_16.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_16.TabIndex = 150
        Me._FLabel_16.Text = "F4"
        Me._FLabel_16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_16, "Frequencyが4のボタンを全て選択します。")
        '
        '_FLabel_15
        '
        Me._FLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_15, CType(15, Short))
        Me._FLabel_15.Location = New System.Drawing.Point(476, 189)
        Me._FLabel_15.Name = "_FLabel_15"
        Me._FLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_15.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_15.TabIndex = 149
        Me._FLabel_15.Text = "F5"
        Me._FLabel_15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_15, "Frequencyが5のボタンを全て選択します。")
        '
        '_FLabel_13
        '
        Me._FLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_13, CType(13, Short))
        Me._FLabel_13.Location = New System.Drawing.Point(392, 189)
        Me._FLabel_13.Name = "_FLabel_13"
        Me._FLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_13.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_13.TabIndex = 148
        Me._FLabel_13.Text = "F2"
        Me._FLabel_13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_13, "Frequencyが2のボタンを全て選択します。")
        '
        '_FLabel_12
        '
        Me._FLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_12, CType(12, Short))
        Me._FLabel_12.Location = New System.Drawing.Point(355, 189)
        Me._FLabel_12.Name = "_FLabel_12"
        Me._FLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_12.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_12.TabIndex = 147
        Me._FLabel_12.Text = "F3"
        Me._FLabel_12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_12, "Frequencyが3のボタンを全て選択します。")
        '
        '_FLabel_11
        '
        Me._FLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_11, CType(11, Short))
        Me._FLabel_11.Location = New System.Drawing.Point(318, 189)
        Me._FLabel_11.Name = "_FLabel_11"
        Me._FLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_11.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_11.TabIndex = 146
        Me._FLabel_11.Text = "F4"
        Me._FLabel_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_11, "Frequencyが4のボタンを全て選択します。")
        '
        '_FLabel_10
        '
        Me._FLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._FLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._FLabel_10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FLabel.SetIndex(Me._FLabel_10, CType(10, Short))
        Me._FLabel_10.Location = New System.Drawing.Point(280, 189)
        Me._FLabel_10.Name = "_FLabel_10"
        Me._FLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FLabel_10.Size = New System.Drawing.Size(38, 21)
        Me._FLabel_10.TabIndex = 145
        Me._FLabel_10.Text = "F5"
        Me._FLabel_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._FLabel_10, "Frequencyが5のボタンを全て選択します。")
        '
        '_MLabel_8
        '
        Me._MLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._MLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._MLabel_8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._MLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MLabel.SetIndex(Me._MLabel_8, CType(8, Short))
        Me._MLabel_8.Location = New System.Drawing.Point(38, 309)
        Me._MLabel_8.Name = "_MLabel_8"
        Me._MLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._MLabel_8.Size = New System.Drawing.Size(29, 21)
        Me._MLabel_8.TabIndex = 140
        Me._MLabel_8.Text = "M2"
        Me._MLabel_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._MLabel_8, "Monetaryが2のボタンを全て選択します。")
        '
        '_MLabel_9
        '
        Me._MLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._MLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._MLabel_9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._MLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MLabel.SetIndex(Me._MLabel_9, CType(9, Short))
        Me._MLabel_9.Location = New System.Drawing.Point(38, 339)
        Me._MLabel_9.Name = "_MLabel_9"
        Me._MLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._MLabel_9.Size = New System.Drawing.Size(29, 21)
        Me._MLabel_9.TabIndex = 175
        Me._MLabel_9.Text = "M1"
        Me._MLabel_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._MLabel_9, "Monetaryが1のボタンを全て選択します。")
        '
        'BasicColor
        '
        Me.BasicColor.BackColor = System.Drawing.SystemColors.Control
        Me.BasicColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BasicColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.BasicColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BasicColor.Location = New System.Drawing.Point(899, 113)
        Me.BasicColor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BasicColor.Name = "BasicColor"
        Me.BasicColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BasicColor.Size = New System.Drawing.Size(19, 20)
        Me.BasicColor.TabIndex = 184
        Me.BasicColor.TabStop = False
        Me.BasicColor.Visible = False
        '
        'SelectColor
        '
        Me.SelectColor.BackColor = System.Drawing.SystemColors.Control
        Me.SelectColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SelectColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelectColor.Image = CType(resources.GetObject("SelectColor.Image"), System.Drawing.Image)
        Me.SelectColor.Location = New System.Drawing.Point(871, 113)
        Me.SelectColor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SelectColor.Name = "SelectColor"
        Me.SelectColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelectColor.Size = New System.Drawing.Size(19, 20)
        Me.SelectColor.TabIndex = 183
        Me.SelectColor.TabStop = False
        Me.SelectColor.Visible = False
        '
        'PictureE
        '
        Me.PictureE.BackColor = System.Drawing.SystemColors.Control
        Me.PictureE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureE.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureE.Image = CType(resources.GetObject("PictureE.Image"), System.Drawing.Image)
        Me.PictureE.Location = New System.Drawing.Point(823, 113)
        Me.PictureE.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureE.Name = "PictureE"
        Me.PictureE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureE.Size = New System.Drawing.Size(16, 16)
        Me.PictureE.TabIndex = 182
        Me.PictureE.TabStop = False
        '
        'PictureD
        '
        Me.PictureD.BackColor = System.Drawing.SystemColors.Control
        Me.PictureD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureD.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureD.Image = CType(resources.GetObject("PictureD.Image"), System.Drawing.Image)
        Me.PictureD.Location = New System.Drawing.Point(664, 113)
        Me.PictureD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureD.Name = "PictureD"
        Me.PictureD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureD.Size = New System.Drawing.Size(16, 16)
        Me.PictureD.TabIndex = 181
        Me.PictureD.TabStop = False
        '
        'PictureC
        '
        Me.PictureC.BackColor = System.Drawing.SystemColors.Control
        Me.PictureC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureC.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureC.Image = CType(resources.GetObject("PictureC.Image"), System.Drawing.Image)
        Me.PictureC.Location = New System.Drawing.Point(506, 113)
        Me.PictureC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureC.Name = "PictureC"
        Me.PictureC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureC.Size = New System.Drawing.Size(16, 16)
        Me.PictureC.TabIndex = 180
        Me.PictureC.TabStop = False
        '
        'PictureB
        '
        Me.PictureB.BackColor = System.Drawing.SystemColors.Control
        Me.PictureB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureB.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureB.Image = CType(resources.GetObject("PictureB.Image"), System.Drawing.Image)
        Me.PictureB.Location = New System.Drawing.Point(347, 113)
        Me.PictureB.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureB.Name = "PictureB"
        Me.PictureB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureB.Size = New System.Drawing.Size(16, 16)
        Me.PictureB.TabIndex = 179
        Me.PictureB.TabStop = False
        '
        'PictureA
        '
        Me.PictureA.BackColor = System.Drawing.SystemColors.Control
        Me.PictureA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureA.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureA.Image = CType(resources.GetObject("PictureA.Image"), System.Drawing.Image)
        Me.PictureA.Location = New System.Drawing.Point(188, 113)
        Me.PictureA.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureA.Name = "PictureA"
        Me.PictureA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureA.Size = New System.Drawing.Size(16, 16)
        Me.PictureA.TabIndex = 178
        Me.PictureA.TabStop = False
        '
        '_rank_5
        '
        Me._rank_5.BackColor = System.Drawing.SystemColors.Control
        Me._rank_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._rank_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rank_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rank.SetIndex(Me._rank_5, CType(5, Short))
        Me._rank_5.Location = New System.Drawing.Point(739, 112)
        Me._rank_5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._rank_5.Name = "_rank_5"
        Me._rank_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._rank_5.Size = New System.Drawing.Size(85, 21)
        Me._rank_5.TabIndex = 5
        Me._rank_5.Text = "Rank E"
        Me._rank_5.UseVisualStyleBackColor = False
        '
        '_rank_4
        '
        Me._rank_4.BackColor = System.Drawing.SystemColors.Control
        Me._rank_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._rank_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rank_4.ForeColor = System.Drawing.SystemColors.ControlText
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
