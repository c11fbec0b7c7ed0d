Partial Class TopMain
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TopMain))
		Me._btn_534.Location = New System.Drawing.Point(159, 239)
		Me._btn_534.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_534.Name = "_btn_534"
		Me._btn_534.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_534.Size = New System.Drawing.Size(38, 31)
		Me._btn_534.TabIndex = 26
		Me._btn_534.TabStop = False
		Me._btn_534.Text = "534"
		Me._btn_534.UseVisualStyleBackColor = False
		Me._btn_535.BackColor = System.Drawing.SystemColors.Control
		Me._btn_535.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_535.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_535.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_535, CType(535, Short))
		Me._btn_535.Location = New System.Drawing.Point(159, 209)
		Me._btn_535.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_535.Name = "_btn_535"
		Me._btn_535.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_535.Size = New System.Drawing.Size(38, 31)
		Me._btn_535.TabIndex = 25
		Me._btn_535.TabStop = False
		Me._btn_535.Text = "535"
		Me._btn_535.UseVisualStyleBackColor = False
		Me._btn_541.BackColor = System.Drawing.SystemColors.Control
		Me._btn_541.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_541.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_541.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_541, CType(541, Short))
		Me._btn_541.Location = New System.Drawing.Point(122, 329)
		Me._btn_541.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_541.Name = "_btn_541"
		Me._btn_541.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_541.Size = New System.Drawing.Size(38, 31)
		Me._btn_541.TabIndex = 24
		Me._btn_541.TabStop = False
		Me._btn_541.Text = "541"
		Me._btn_541.UseVisualStyleBackColor = False
		Me._btn_542.BackColor = System.Drawing.SystemColors.Control
		Me._btn_542.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_542.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_542.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_542, CType(542, Short))
		Me._btn_542.Location = New System.Drawing.Point(122, 299)
		Me._btn_542.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_542.Name = "_btn_542"
		Me._btn_542.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_542.Size = New System.Drawing.Size(38, 31)
		Me._btn_542.TabIndex = 23
		Me._btn_542.TabStop = False
		Me._btn_542.Text = "542"
		Me._btn_542.UseVisualStyleBackColor = False
		Me._btn_543.BackColor = System.Drawing.SystemColors.Control
		Me._btn_543.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_543.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_543.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_543, CType(543, Short))
		Me._btn_543.Location = New System.Drawing.Point(122, 269)
		Me._btn_543.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_543.Name = "_btn_543"
		Me._btn_543.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_543.Size = New System.Drawing.Size(38, 31)
		Me._btn_543.TabIndex = 22
		Me._btn_543.TabStop = False
		Me._btn_543.Text = "543"
		Me._btn_543.UseVisualStyleBackColor = False
		Me._btn_544.BackColor = System.Drawing.SystemColors.Control
		Me._btn_544.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_544.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_544.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_544, CType(544, Short))
		Me._btn_544.Location = New System.Drawing.Point(122, 239)
		Me._btn_544.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_544.Name = "_btn_544"
		Me._btn_544.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_544.Size = New System.Drawing.Size(38, 31)
		Me._btn_544.TabIndex = 21
		Me._btn_544.TabStop = False
		Me._btn_544.Text = "544"
		Me._btn_544.UseVisualStyleBackColor = False
		Me._btn_545.BackColor = System.Drawing.SystemColors.Control
		Me._btn_545.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_545.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_545.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_545, CType(545, Short))
		Me._btn_545.Location = New System.Drawing.Point(122, 209)
		Me._btn_545.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_545.Name = "_btn_545"
		Me._btn_545.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_545.Size = New System.Drawing.Size(38, 31)
		Me._btn_545.TabIndex = 20
		Me._btn_545.TabStop = False
		Me._btn_545.Text = "545"
		Me._btn_545.UseVisualStyleBackColor = False
		Me._btn_551.BackColor = System.Drawing.SystemColors.Control
		Me._btn_551.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_551.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_551.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_551, CType(551, Short))
		Me._btn_551.Location = New System.Drawing.Point(84, 329)
		Me._btn_551.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_551.Name = "_btn_551"
		Me._btn_551.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_551.Size = New System.Drawing.Size(38, 31)
		Me._btn_551.TabIndex = 19
		Me._btn_551.TabStop = False
		Me._btn_551.Text = "551"
		Me._btn_551.UseVisualStyleBackColor = False
		Me._btn_552.BackColor = System.Drawing.SystemColors.Control
		Me._btn_552.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_552.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_552.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_552, CType(552, Short))
		Me._btn_552.Location = New System.Drawing.Point(84, 299)
		Me._btn_552.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_552.Name = "_btn_552"
		Me._btn_552.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_552.Size = New System.Drawing.Size(38, 31)
		Me._btn_552.TabIndex = 18
		Me._btn_552.TabStop = False
		Me._btn_552.Text = "552"
		Me._btn_552.UseVisualStyleBackColor = False
		Me._btn_553.BackColor = System.Drawing.SystemColors.Control
		Me._btn_553.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_553.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_553.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_553, CType(553, Short))
		Me._btn_553.Location = New System.Drawing.Point(84, 269)
		Me._btn_553.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_553.Name = "_btn_553"
		Me._btn_553.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_553.Size = New System.Drawing.Size(38, 31)
		Me._btn_553.TabIndex = 17
		Me._btn_553.TabStop = False
		Me._btn_553.Text = "553"
		Me._btn_553.UseVisualStyleBackColor = False
		Me._btn_554.BackColor = System.Drawing.SystemColors.Control
		Me._btn_554.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_554.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_554.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_554, CType(554, Short))
		Me._btn_554.Location = New System.Drawing.Point(84, 239)
		Me._btn_554.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_554.Name = "_btn_554"
		Me._btn_554.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_554.Size = New System.Drawing.Size(38, 31)
		Me._btn_554.TabIndex = 16
		Me._btn_554.TabStop = False
		Me._btn_554.Text = "554"
		Me._btn_554.UseVisualStyleBackColor = False
		Me._btn_555.BackColor = System.Drawing.SystemColors.Control
		Me._btn_555.Cursor = System.Windows.Forms.Cursors.Default
		Me._btn_555.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._btn_555.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn.SetIndex(Me._btn_555, CType(555, Short))
		Me._btn_555.Location = New System.Drawing.Point(84, 209)
		Me._btn_555.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._btn_555.Name = "_btn_555"
		Me._btn_555.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._btn_555.Size = New System.Drawing.Size(38, 31)
		Me._btn_555.TabIndex = 15
		Me._btn_555.TabStop = False
		Me._btn_555.Text = "555"
		Me._btn_555.UseVisualStyleBackColor = False
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ImageList1.Images.SetKeyName(0, "")
		Me.ImageList1.Images.SetKeyName(1, "")
		Me.ImageList1.Images.SetKeyName(2, "")
		Me.ImageList1.Images.SetKeyName(3, "")
		Me.ImageList1.Images.SetKeyName(4, "")
		Me.ImageList1.Images.SetKeyName(5, "")
		Me.ImageList1.Images.SetKeyName(6, "")
		Me.ImageList1.Images.SetKeyName(7, "")
		Me.ProgressBar1.Location = New System.Drawing.Point(28, 85)
		Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ProgressBar1.Maximum = 1000000
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(1023, 12)
		Me.ProgressBar1.TabIndex = 11
		Me.ProgressBar1.Visible = False
		Me.Timer_Renamed.Interval = 1
		Me.Line22.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line22.Location = New System.Drawing.Point(271, 149)
		Me.Line22.Name = "Line22"
		Me.Line22.Size = New System.Drawing.Size(1, 60)
		Me.Line22.TabIndex = 197
		Me.SelectRecordCount.BackColor = System.Drawing.SystemColors.Control
		Me.SelectRecordCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.SelectRecordCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SelectRecordCount.Location = New System.Drawing.Point(675, 364)
		Me.SelectRecordCount.Name = "SelectRecordCount"
		Me.SelectRecordCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SelectRecordCount.Size = New System.Drawing.Size(376, 18)
		Me.SelectRecordCount.TabIndex = 189
		Me.SelectRecordCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.LastUpdate.BackColor = System.Drawing.SystemColors.Control
		Me.LastUpdate.Cursor = System.Windows.Forms.Cursors.Default
		Me.LastUpdate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LastUpdate.Location = New System.Drawing.Point(290, 64)
		Me.LastUpdate.Name = "LastUpdate"
		Me.LastUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LastUpdate.Size = New System.Drawing.Size(234, 21)
		Me.LastUpdate.TabIndex = 188
		Me.OtherCount.BackColor = System.Drawing.SystemColors.Control
		Me.OtherCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.OtherCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OtherCount.Location = New System.Drawing.Point(878, 64)
		Me.OtherCount.Name = "OtherCount"
		Me.OtherCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OtherCount.Size = New System.Drawing.Size(150, 21)
		Me.OtherCount.TabIndex = 187
		Me.TargetCount.BackColor = System.Drawing.SystemColors.Control
		Me.TargetCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.TargetCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TargetCount.Location = New System.Drawing.Point(710, 64)
		Me.TargetCount.Name = "TargetCount"
		Me.TargetCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TargetCount.Size = New System.Drawing.Size(150, 21)
		Me.TargetCount.TabIndex = 186
		Me.TotalCount.BackColor = System.Drawing.SystemColors.Control
		Me.TotalCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.TotalCount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TotalCount.Location = New System.Drawing.Point(542, 64)
		Me.TotalCount.Name = "TotalCount"
		Me.TotalCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TotalCount.Size = New System.Drawing.Size(150, 21)
		Me.TotalCount.TabIndex = 185
		Me.Line28.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.Line28.Location = New System.Drawing.Point(0, 0)
		Me.Line28.Name = "Line28"
		Me.Line28.Size = New System.Drawing.Size(1, 30)
		Me.Line28.TabIndex = 202
		Me.Line19.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line19.Location = New System.Drawing.Point(1055, 149)
		Me.Line19.Name = "Line19"
		Me.Line19.Size = New System.Drawing.Size(1, 60)
		Me.Line19.TabIndex = 203
		Me.Line25.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line25.Location = New System.Drawing.Point(859, 149)
		Me.Line25.Name = "Line25"
		Me.Line25.Size = New System.Drawing.Size(1, 60)
		Me.Line25.TabIndex = 204
		Me.Line24.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line24.Location = New System.Drawing.Point(663, 149)
		Me.Line24.Name = "Line24"
		Me.Line24.Size = New System.Drawing.Size(1, 60)
		Me.Line24.TabIndex = 205
		Me.Line23.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line23.Location = New System.Drawing.Point(467, 149)
		Me.Line23.Name = "Line23"
		Me.Line23.Size = New System.Drawing.Size(1, 60)
		Me.Line23.TabIndex = 206
		Me.Line16.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line16.Location = New System.Drawing.Point(75, 179)
		Me.Line16.Name = "Line16"
		Me.Line16.Size = New System.Drawing.Size(980, 1)
		Me.Line16.TabIndex = 207
		Me._Title_Label_2.BackColor = System.Drawing.SystemColors.Control
		Me._Title_Label_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Title_Label_2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._Title_Label_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Title_Label.SetIndex(Me._Title_Label_2, CType(2, Short))
		Me._Title_Label_2.Location = New System.Drawing.Point(2, 112)
		Me._Title_Label_2.Name = "_Title_Label_2"
		Me._Title_Label_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Title_Label_2.Size = New System.Drawing.Size(85, 21)
		Me._Title_Label_2.TabIndex = 161
		Me._Title_Label_2.Text = "ランク指定"
		Me._Title_Label_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Line21.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line21.Location = New System.Drawing.Point(28, 359)
		Me.Line21.Name = "Line21"
		Me.Line21.Size = New System.Drawing.Size(1027, 1)
		Me.Line21.TabIndex = 208
		Me.Line20.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line20.Location = New System.Drawing.Point(28, 149)
		Me.Line20.Name = "Line20"
		Me.Line20.Size = New System.Drawing.Size(1, 210)
		Me.Line20.TabIndex = 209
		Me.Line18.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line18.Location = New System.Drawing.Point(75, 149)
		Me.Line18.Name = "Line18"
		Me.Line18.Size = New System.Drawing.Size(1, 210)
		Me.Line18.TabIndex = 210
		Me.Line17.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line17.Location = New System.Drawing.Point(28, 149)
		Me.Line17.Name = "Line17"
		Me.Line17.Size = New System.Drawing.Size(1027, 1)
		Me.Line17.TabIndex = 211
		Me.Line15.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line15.Location = New System.Drawing.Point(38, 209)
		Me.Line15.Name = "Line15"
		Me.Line15.Size = New System.Drawing.Size(28, 1)
		Me.Line15.TabIndex = 212
		Me.ProgressText.BackColor = System.Drawing.SystemColors.Control
		Me.ProgressText.Cursor = System.Windows.Forms.Cursors.Default
		Me.ProgressText.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ProgressText.Location = New System.Drawing.Point(626, 64)
		Me.ProgressText.Name = "ProgressText"
		Me.ProgressText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ProgressText.Size = New System.Drawing.Size(206, 21)
		Me.ProgressText.TabIndex = 14
		Me.Line4.BackColor = System.Drawing.SystemColors.Window
		Me.Line4.Location = New System.Drawing.Point(0, 36)
		Me.Line4.Name = "Line4"
		Me.Line4.Size = New System.Drawing.Size(1129, 1)
		Me.Line4.TabIndex = 223
		Me.Line3.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.Line3.Location = New System.Drawing.Point(0, 35)
		Me.Line3.Name = "Line3"
		Me.Line3.Size = New System.Drawing.Size(1129, 1)
		Me.Line3.TabIndex = 224
		Me.Line2.BackColor = System.Drawing.SystemColors.Window
		Me.Line2.Location = New System.Drawing.Point(0, 1)
		Me.Line2.Name = "Line2"
		Me.Line2.Size = New System.Drawing.Size(1129, 1)
		Me.Line2.TabIndex = 225
		Me.Line1.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.Line1.Location = New System.Drawing.Point(0, 0)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(1129, 1)
		Me.Line1.TabIndex = 226
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuAnalysis, Me.mnuView, Me.mnuSetUp, Me.mnuReg, Me.mnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
		Me.MainMenu1.Size = New System.Drawing.Size(1083, 26)
		Me.MainMenu1.TabIndex = 227
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTargetAllClear, Me.mnuExit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(85, 22)
		Me.mnuFile.Text = "ファイル(&F)"
		Me.mnuTargetAllClear.Name = "mnuTargetAllClear"
		Me.mnuTargetAllClear.Size = New System.Drawing.Size(298, 22)
		Me.mnuTargetAllClear.Text = "ランク指定及び詳細指定を全てクリア(&A)"
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(298, 22)
		Me.mnuExit.Text = "終了(&X)"
		Me.mnuAnalysis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAnalysisStart, Me.mnuStop, Me.mnuDelete, Me.mnuDecile})
		Me.mnuAnalysis.Name = "mnuAnalysis"
		Me.mnuAnalysis.Size = New System.Drawing.Size(62, 22)
		Me.mnuAnalysis.Text = "分析(&A)"
		Me.mnuAnalysisStart.Name = "mnuAnalysisStart"
		Me.mnuAnalysisStart.Size = New System.Drawing.Size(192, 22)
		Me.mnuAnalysisStart.Text = "RFM分析開始(&A)"
		Me.mnuStop.Name = "mnuStop"
		Me.mnuStop.Size = New System.Drawing.Size(192, 22)
		Me.mnuStop.Text = "RFM分析処理中止(&S)"
		Me.mnuDelete.Name = "mnuDelete"
		Me.mnuDelete.Size = New System.Drawing.Size(192, 22)
		Me.mnuDelete.Text = "RFM分析結果削除(&D)"
		Me.mnuDecile.Name = "mnuDecile"
		Me.mnuDecile.Size = New System.Drawing.Size(192, 22)
		Me.mnuDecile.Text = "デシル分析開始(&C)"
		Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTargetView, Me.mnuTargetExport, Me.mnuTargetSelect, Me.mnuTargetChart, Me.mnuRepeatCustomer, Me.mnuSleepCustomer, Me.mnuPurchase})
		Me.mnuView.Name = "mnuView"
		Me.mnuView.Size = New System.Drawing.Size(99, 22)
		Me.mnuView.Text = "閲覧・出力(&O)"
		Me.mnuTargetView.Name = "mnuTargetView"
		Me.mnuTargetView.Size = New System.Drawing.Size(261, 22)
		Me.mnuTargetView.Text = "閲覧表示(&V)"
		Me.mnuTargetExport.Name = "mnuTargetExport"
		Me.mnuTargetExport.Size = New System.Drawing.Size(261, 22)
		Me.mnuTargetExport.Text = "CSV形式のファイルとして出力(&E)"
		Me.mnuTargetSelect.Name = "mnuTargetSelect"
		Me.mnuTargetSelect.Size = New System.Drawing.Size(261, 22)
		Me.mnuTargetSelect.Text = "データベースにフラグ出力(&F)"
		Me.mnuTargetChart.Name = "mnuTargetChart"
		Me.mnuTargetChart.Size = New System.Drawing.Size(261, 22)
		Me.mnuTargetChart.Text = "分析チャート(&C)"
		Me.mnuRepeatCustomer.Name = "mnuRepeatCustomer"
		Me.mnuRepeatCustomer.Size = New System.Drawing.Size(261, 22)
		Me.mnuRepeatCustomer.Text = "リピート顧客閲覧・出力(&R)"
		Me.mnuSleepCustomer.Name = "mnuSleepCustomer"
		Me.mnuSleepCustomer.Size = New System.Drawing.Size(261, 22)
		Me.mnuSleepCustomer.Text = "スリープ顧客閲覧・出力(&S)"
		Me.mnuPurchase.Name = "mnuPurchase"
		Me.mnuPurchase.Size = New System.Drawing.Size(261, 22)
		Me.mnuPurchase.Text = "月別・曜日別購買金額(&P)"
		Me.mnuSetUp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetRule})
		Me.mnuSetUp.Name = "mnuSetUp"
		Me.mnuSetUp.Size = New System.Drawing.Size(62, 22)
		Me.mnuSetUp.Text = "設定(&A)"
		Me.mnuSetRule.Name = "mnuSetRule"
		Me.mnuSetRule.Size = New System.Drawing.Size(142, 22)
		Me.mnuSetRule.Text = "分析設定(&S)"
		Me.mnuReg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRegUser, Me.mnuRegKey, Me.mnuRegClear})
		Me.mnuReg.Name = "mnuReg"
		Me.mnuReg.Size = New System.Drawing.Size(62, 22)
		Me.mnuReg.Text = "登録(&R)"
		Me.mnuRegUser.Name = "mnuRegUser"
		Me.mnuRegUser.Size = New System.Drawing.Size(178, 22)
		Me.mnuRegUser.Text = "ユーザー情報(&U)"
		Me.mnuRegKey.Name = "mnuRegKey"
		Me.mnuRegKey.Size = New System.Drawing.Size(178, 22)
		Me.mnuRegKey.Text = "ライセンス(&L)"
		Me.mnuRegClear.Name = "mnuRegClear"
		Me.mnuRegClear.Size = New System.Drawing.Size(178, 22)
		Me.mnuRegClear.Text = "登録情報クリア(&C)"
		Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpTopic, Me.mnuSupport, Me.mnuVersion, Me.mnuNewsbit})
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(75, 22)
		Me.mnuHelp.Text = "ヘルプ(&H)"
		Me.mnuHelpTopic.Name = "mnuHelpTopic"
		Me.mnuHelpTopic.Size = New System.Drawing.Size(230, 22)
		Me.mnuHelpTopic.Text = "ヘルプトピック(&H)"
		Me.mnuSupport.Name = "mnuSupport"
		Me.mnuSupport.Size = New System.Drawing.Size(230, 22)
		Me.mnuSupport.Text = "サポートフォーム(&S)"
		Me.mnuVersion.Name = "mnuVersion"
		Me.mnuVersion.Size = New System.Drawing.Size(230, 22)
		Me.mnuVersion.Text = "バージョン情報(&V)"
		Me.mnuNewsbit.Name = "mnuNewsbit"
		Me.mnuNewsbit.Size = New System.Drawing.Size(230, 22)
		Me.mnuNewsbit.Text = "サンプルソフト株式会社(&W)"
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.SelectRule, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripSeparator9, Me.ToolStripButton8, Me.ToolStripSeparator2, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.ToolStripButton3, Me.ToolStripSeparator4, Me.ToolStripButton4, Me.ToolStripSeparator5, Me.ToolStripButton5, Me.ToolStripSeparator6, Me.ToolStripButton6, Me.ToolStripSeparator7, Me.ToolStripButton7, Me.ToolStripSeparator8})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 26)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(1083, 26)
		Me.ToolStrip1.TabIndex = 228
		Me.ToolStrip1.Text = "ToolStrip1"
		Me.ToolStripLabel1.Name = "ToolStripLabel1"
		Me.ToolStripLabel1.Size = New System.Drawing.Size(92, 23)
		Me.ToolStripLabel1.Text = "分析設定名選択"
		Me.SelectRule.Name = "SelectRule"
		Me.SelectRule.Size = New System.Drawing.Size(200, 26)
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 26)
		Me.ToolStripButton1.Image = My.Resources.Resources.analysis_rfm
		Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Size = New System.Drawing.Size(101, 23)
		Me.ToolStripButton1.Text = "RFM分析開始"
		Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
		Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 26)
		Me.ToolStripButton8.Image = My.Resources.Resources.analysis_decile
		Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton8.Name = "ToolStripButton8"
		Me.ToolStripButton8.Size = New System.Drawing.Size(112, 23)
		Me.ToolStripButton8.Text = "デシル分析開始"
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 26)
		Me.ToolStripButton2.Image = My.Resources.Resources.analysis_stop
		Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton2.Name = "ToolStripButton2"
		Me.ToolStripButton2.Size = New System.Drawing.Size(76, 23)
		Me.ToolStripButton2.Text = "処理中止"
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 26)
		Me.ToolStripButton3.Image = My.Resources.Resources.analysis_view
		Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton3.Name = "ToolStripButton3"
		Me.ToolStripButton3.Size = New System.Drawing.Size(76, 23)
		Me.ToolStripButton3.Text = "閲覧表示"
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 26)
		Me.ToolStripButton4.Image = My.Resources.Resources.analysis_export
		Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton4.Name = "ToolStripButton4"
		Me.ToolStripButton4.Size = New System.Drawing.Size(76, 23)
		Me.ToolStripButton4.Text = "CSV出力"
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 26)
		Me.ToolStripButton5.Image = My.Resources.Resources.analysis_utilizing
		Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton5.Name = "ToolStripButton5"
		Me.ToolStripButton5.Size = New System.Drawing.Size(88, 23)
		Me.ToolStripButton5.Text = "データ活用"
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 26)
		Me.ToolStripButton6.Image = My.Resources.Resources.analysis_chart
		Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton6.Name = "ToolStripButton6"
		Me.ToolStripButton6.Size = New System.Drawing.Size(100, 23)
		Me.ToolStripButton6.Text = "分析チャート"
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 26)
		Me.ToolStripButton7.Image = My.Resources.Resources.analysis_setting
		Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton7.Name = "ToolStripButton7"
		Me.ToolStripButton7.Size = New System.Drawing.Size(76, 23)
		Me.ToolStripButton7.Text = "分析設定"
		Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
		Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 26)
		Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView1.Location = New System.Drawing.Point(28, 385)
		Me.DataGridView1.Name = "DataGridView1"
		Me.DataGridView1.RowTemplate.Height = 21
		Me.DataGridView1.Size = New System.Drawing.Size(1027, 328)
		Me.DataGridView1.TabIndex = 229
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1083, 748)
		Me.Controls.Add(Me.DataGridView1)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.SelectClear)
		Me.Controls.Add(Me.BasicColor)
		Me.Controls.Add(Me.SelectColor)
		Me.Controls.Add(Me.PictureE)
		Me.Controls.Add(Me.PictureD)
		Me.Controls.Add(Me.PictureC)
		Me.Controls.Add(Me.PictureB)
		Me.Controls.Add(Me.PictureA)
		Me.Controls.Add(Me._rank_5)
		Me.Controls.Add(Me._rank_4)
		Me.Controls.Add(Me._rank_3)
		Me.Controls.Add(Me._rank_2)
		Me.Controls.Add(Me._rank_1)
		Me.Controls.Add(Me._btn_111)
		Me.Controls.Add(Me._btn_112)
		Me.Controls.Add(Me._btn_113)
		Me.Controls.Add(Me._btn_114)
		Me.Controls.Add(Me._btn_115)
		Me.Controls.Add(Me._btn_121)
		Me.Controls.Add(Me._btn_122)
		Me.Controls.Add(Me._btn_123)
		Me.Controls.Add(Me._btn_124)
		Me.Controls.Add(Me._btn_125)
		Me.Controls.Add(Me._btn_131)
		Me.Controls.Add(Me._btn_132)
		Me.Controls.Add(Me._btn_133)
		Me.Controls.Add(Me._btn_134)
		Me.Controls.Add(Me._btn_135)
		Me.Controls.Add(Me._btn_141)
		Me.Controls.Add(Me._btn_142)
		Me.Controls.Add(Me._btn_143)
		Me.Controls.Add(Me._btn_144)
		Me.Controls.Add(Me._btn_145)
		Me.Controls.Add(Me._btn_151)
		Me.Controls.Add(Me._btn_152)
		Me.Controls.Add(Me._btn_153)
		Me.Controls.Add(Me._btn_154)
		Me.Controls.Add(Me._btn_155)
		Me.Controls.Add(Me._btn_211)
		Me.Controls.Add(Me._btn_212)
		Me.Controls.Add(Me._btn_213)
		Me.Controls.Add(Me._btn_214)
		Me.Controls.Add(Me._btn_215)
		Me.Controls.Add(Me._btn_221)
		Me.Controls.Add(Me._btn_222)
		Me.Controls.Add(Me._btn_223)
		Me.Controls.Add(Me._btn_224)
		Me.Controls.Add(Me._btn_225)
		Me.Controls.Add(Me._btn_231)
		Me.Controls.Add(Me._btn_232)
		Me.Controls.Add(Me._btn_233)
		Me.Controls.Add(Me._btn_234)
		Me.Controls.Add(Me._btn_235)
		Me.Controls.Add(Me._btn_241)
		Me.Controls.Add(Me._btn_242)
		Me.Controls.Add(Me._btn_243)
		Me.Controls.Add(Me._btn_244)
		Me.Controls.Add(Me._btn_245)
		Me.Controls.Add(Me._btn_251)
		Me.Controls.Add(Me._btn_252)
		Me.Controls.Add(Me._btn_253)
		Me.Controls.Add(Me._btn_254)
		Me.Controls.Add(Me._btn_255)
		Me.Controls.Add(Me._btn_311)
		Me.Controls.Add(Me._btn_312)
		Me.Controls.Add(Me._btn_313)
		Me.Controls.Add(Me._btn_314)
		Me.Controls.Add(Me._btn_315)
		Me.Controls.Add(Me._btn_321)
		Me.Controls.Add(Me._btn_322)
		Me.Controls.Add(Me._btn_323)
		Me.Controls.Add(Me._btn_324)
		Me.Controls.Add(Me._btn_325)
		Me.Controls.Add(Me._btn_331)
		Me.Controls.Add(Me._btn_332)
		Me.Controls.Add(Me._btn_333)
		Me.Controls.Add(Me._btn_334)
		Me.Controls.Add(Me._btn_335)
		Me.Controls.Add(Me._btn_341)
		Me.Controls.Add(Me._btn_342)
		Me.Controls.Add(Me._btn_343)
		Me.Controls.Add(Me._btn_344)
		Me.Controls.Add(Me._btn_345)
		Me.Controls.Add(Me._btn_351)
		Me.Controls.Add(Me._btn_352)
		Me.Controls.Add(Me._btn_353)
		Me.Controls.Add(Me._btn_354)
		Me.Controls.Add(Me._btn_355)
		Me.Controls.Add(Me._btn_411)
		Me.Controls.Add(Me._btn_412)
		Me.Controls.Add(Me._btn_413)
		Me.Controls.Add(Me._btn_414)
		Me.Controls.Add(Me._btn_415)
		Me.Controls.Add(Me._btn_421)
		Me.Controls.Add(Me._btn_422)
		Me.Controls.Add(Me._btn_423)
		Me.Controls.Add(Me._btn_424)
		Me.Controls.Add(Me._btn_425)
		Me.Controls.Add(Me._btn_431)
		Me.Controls.Add(Me._btn_432)
		Me.Controls.Add(Me._btn_433)
		Me.Controls.Add(Me._btn_434)
		Me.Controls.Add(Me._btn_435)
		Me.Controls.Add(Me._btn_441)
		Me.Controls.Add(Me._btn_442)
		Me.Controls.Add(Me._btn_443)
		Me.Controls.Add(Me._btn_444)
		Me.Controls.Add(Me._btn_445)
		Me.Controls.Add(Me._btn_451)
		Me.Controls.Add(Me._btn_452)
		Me.Controls.Add(Me._btn_453)
		Me.Controls.Add(Me._btn_454)
		Me.Controls.Add(Me._btn_455)
		Me.Controls.Add(Me._btn_511)
		Me.Controls.Add(Me._btn_512)
		Me.Controls.Add(Me._btn_513)
		Me.Controls.Add(Me._btn_514)
		Me.Controls.Add(Me._btn_515)
		Me.Controls.Add(Me._btn_521)
		Me.Controls.Add(Me._btn_522)
		Me.Controls.Add(Me._btn_523)
		Me.Controls.Add(Me._btn_524)
		Me.Controls.Add(Me._btn_525)
		Me.Controls.Add(Me._btn_531)
		Me.Controls.Add(Me._btn_532)
		Me.Controls.Add(Me._btn_533)
		Me.Controls.Add(Me._btn_534)
		Me.Controls.Add(Me._btn_535)
		Me.Controls.Add(Me._btn_541)
		Me.Controls.Add(Me._btn_542)
		Me.Controls.Add(Me._btn_543)
		Me.Controls.Add(Me._btn_544)
		Me.Controls.Add(Me._btn_545)
		Me.Controls.Add(Me._btn_551)
		Me.Controls.Add(Me._btn_552)
		Me.Controls.Add(Me._btn_553)
		Me.Controls.Add(Me._btn_554)
		Me.Controls.Add(Me._btn_555)
		Me.Controls.Add(Me.ProgressBar1)
		Me.Controls.Add(Me.Line22)
		Me.Controls.Add(Me._FLabel_9)
		Me.Controls.Add(Me._FLabel_8)
		Me.Controls.Add(Me._FLabel_7)
		Me.Controls.Add(Me._FLabel_6)
		Me.Controls.Add(Me._FLabel_5)
		Me.Controls.Add(Me.SelectRecordCount)
		Me.Controls.Add(Me.LastUpdate)
		Me.Controls.Add(Me.OtherCount)
		Me.Controls.Add(Me.TargetCount)
		Me.Controls.Add(Me.TotalCount)
		Me.Controls.Add(Me.Line28)
		Me.Controls.Add(Me.Line19)
		Me.Controls.Add(Me.Line25)
		Me.Controls.Add(Me.Line24)
		Me.Controls.Add(Me.Line23)
		Me.Controls.Add(Me.Line16)
		Me.Controls.Add(Me._FLabel_24)
		Me.Controls.Add(Me._FLabel_29)
		Me.Controls.Add(Me._RLabel_9)
		Me.Controls.Add(Me._RLabel_8)
		Me.Controls.Add(Me._FLabel_19)
		Me.Controls.Add(Me._FLabel_14)
		Me.Controls.Add(Me._MLabel_7)
		Me.Controls.Add(Me._MLabel_6)
		Me.Controls.Add(Me._MLabel_5)
		Me.Controls.Add(Me._RLabel_5)
		Me.Controls.Add(Me._RLabel_7)
		Me.Controls.Add(Me._RLabel_6)
		Me.Controls.Add(Me._Title_Label_2)
		Me.Controls.Add(Me.Line21)
		Me.Controls.Add(Me.Line20)
		Me.Controls.Add(Me.Line18)
		Me.Controls.Add(Me.Line17)
		Me.Controls.Add(Me._FLabel_28)
		Me.Controls.Add(Me._FLabel_27)
		Me.Controls.Add(Me._FLabel_26)
		Me.Controls.Add(Me._FLabel_25)
		Me.Controls.Add(Me._FLabel_23)
		Me.Controls.Add(Me._FLabel_22)
		Me.Controls.Add(Me._FLabel_21)
		Me.Controls.Add(Me._FLabel_20)
		Me.Controls.Add(Me._FLabel_18)
		Me.Controls.Add(Me._FLabel_17)
		Me.Controls.Add(Me._FLabel_16)
		Me.Controls.Add(Me._FLabel_15)
		Me.Controls.Add(Me._FLabel_13)
		Me.Controls.Add(Me._FLabel_12)
		Me.Controls.Add(Me._FLabel_11)
		Me.Controls.Add(Me._FLabel_10)
		Me.Controls.Add(Me._MLabel_8)
		Me.Controls.Add(Me.Line15)
		Me.Controls.Add(Me.ProgressText)
		Me.Controls.Add(Me.Line4)
		Me.Controls.Add(Me.Line3)
		Me.Controls.Add(Me.Line2)
		Me.Controls.Add(Me.Line1)
		Me.Controls.Add(Me._MLabel_9)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(10, 41)
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Name = "TopMain"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "ObvoMex"
		CType(Me.BasicColor, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SelectColor, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureE, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureD, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureC, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureB, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureA, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.FLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RLabel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Title_Label, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.btn, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.rank, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
