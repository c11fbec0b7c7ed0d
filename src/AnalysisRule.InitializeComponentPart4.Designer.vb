Partial Class AnalysisRule
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        '_bt_442
        '
        Me._bt_442.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_442.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_442, CType(442, Short))
        Me._bt_442.Location = New System.Drawing.Point(308, 214)
        Me._bt_442.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_442.Name = "_bt_442"
        Me._bt_442.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_442.Size = New System.Drawing.Size(38, 31)
        Me._bt_442.TabIndex = 150
        Me._bt_442.TabStop = False
        Me._bt_442.Text = "442"
        Me._bt_442.UseVisualStyleBackColor = False
        '
        '_bt_441
        '
        Me._bt_441.BackColor = System.Drawing.SystemColors.Control
        Me._bt_441.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_441.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_441.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_441, CType(441, Short))
        Me._bt_441.Location = New System.Drawing.Point(308, 244)
        Me._bt_441.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_441.Name = "_bt_441"
        Me._bt_441.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_441.Size = New System.Drawing.Size(38, 31)
        Me._bt_441.TabIndex = 151
        Me._bt_441.TabStop = False
        Me._bt_441.Text = "441"
        Me._bt_441.UseVisualStyleBackColor = False
        '
        '_bt_435
        '
        Me._bt_435.BackColor = System.Drawing.SystemColors.Control
        Me._bt_435.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_435.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_435.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_435, CType(435, Short))
        Me._bt_435.Location = New System.Drawing.Point(345, 124)
        Me._bt_435.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_435.Name = "_bt_435"
        Me._bt_435.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_435.Size = New System.Drawing.Size(38, 31)
        Me._bt_435.TabIndex = 152
        Me._bt_435.TabStop = False
        Me._bt_435.Text = "435"
        Me._bt_435.UseVisualStyleBackColor = False
        '
        '_bt_434
        '
        Me._bt_434.BackColor = System.Drawing.SystemColors.Control
        Me._bt_434.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_434.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_434.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_434, CType(434, Short))
        Me._bt_434.Location = New System.Drawing.Point(345, 154)
        Me._bt_434.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_434.Name = "_bt_434"
        Me._bt_434.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_434.Size = New System.Drawing.Size(38, 31)
        Me._bt_434.TabIndex = 153
        Me._bt_434.TabStop = False
        Me._bt_434.Text = "434"
        Me._bt_434.UseVisualStyleBackColor = False
        '
        '_bt_433
        '
        Me._bt_433.BackColor = System.Drawing.SystemColors.Control
        Me._bt_433.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_433.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_433.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_433, CType(433, Short))
        Me._bt_433.Location = New System.Drawing.Point(345, 184)
        Me._bt_433.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_433.Name = "_bt_433"
        Me._bt_433.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_433.Size = New System.Drawing.Size(38, 31)
        Me._bt_433.TabIndex = 154
        Me._bt_433.TabStop = False
        Me._bt_433.Text = "433"
        Me._bt_433.UseVisualStyleBackColor = False
        '
        '_bt_432
        '
        Me._bt_432.BackColor = System.Drawing.SystemColors.Control
        Me._bt_432.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_432.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_432.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_432, CType(432, Short))
        Me._bt_432.Location = New System.Drawing.Point(345, 214)
        Me._bt_432.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_432.Name = "_bt_432"
        Me._bt_432.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_432.Size = New System.Drawing.Size(38, 31)
        Me._bt_432.TabIndex = 155
        Me._bt_432.TabStop = False
        Me._bt_432.Text = "432"
        Me._bt_432.UseVisualStyleBackColor = False
        '
        '_bt_431
        '
        Me._bt_431.BackColor = System.Drawing.SystemColors.Control
        Me._bt_431.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_431.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_431.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_431, CType(431, Short))
        Me._bt_431.Location = New System.Drawing.Point(345, 244)
        Me._bt_431.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_431.Name = "_bt_431"
        Me._bt_431.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_431.Size = New System.Drawing.Size(38, 31)
        Me._bt_431.TabIndex = 156
        Me._bt_431.TabStop = False
        Me._bt_431.Text = "431"
        Me._bt_431.UseVisualStyleBackColor = False
        '
        '_bt_425
        '
        Me._bt_425.BackColor = System.Drawing.SystemColors.Control
        Me._bt_425.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_425.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_425.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_425, CType(425, Short))
        Me._bt_425.Location = New System.Drawing.Point(383, 124)
        Me._bt_425.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_425.Name = "_bt_425"
        Me._bt_425.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_425.Size = New System.Drawing.Size(38, 31)
        Me._bt_425.TabIndex = 157
        Me._bt_425.TabStop = False
        Me._bt_425.Text = "425"
        Me._bt_425.UseVisualStyleBackColor = False
        '
        '_bt_424
        '
        Me._bt_424.BackColor = System.Drawing.SystemColors.Control
        Me._bt_424.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_424.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_424.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_424, CType(424, Short))
        Me._bt_424.Location = New System.Drawing.Point(383, 154)
        Me._bt_424.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_424.Name = "_bt_424"
        Me._bt_424.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_424.Size = New System.Drawing.Size(38, 31)
        Me._bt_424.TabIndex = 158
        Me._bt_424.TabStop = False
        Me._bt_424.Text = "424"
        Me._bt_424.UseVisualStyleBackColor = False
        '
        '_bt_423
        '
        Me._bt_423.BackColor = System.Drawing.SystemColors.Control
        Me._bt_423.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_423.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_423.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_423, CType(423, Short))
        Me._bt_423.Location = New System.Drawing.Point(383, 184)
        Me._bt_423.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_423.Name = "_bt_423"
        Me._bt_423.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_423.Size = New System.Drawing.Size(38, 31)
        Me._bt_423.TabIndex = 159
        Me._bt_423.TabStop = False
        Me._bt_423.Text = "423"
        Me._bt_423.UseVisualStyleBackColor = False
        '
        '_bt_422
        '
        Me._bt_422.BackColor = System.Drawing.SystemColors.Control
        Me._bt_422.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_422.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_422.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_422, CType(422, Short))
        Me._bt_422.Location = New System.Drawing.Point(383, 214)
        Me._bt_422.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_422.Name = "_bt_422"
        Me._bt_422.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_422.Size = New System.Drawing.Size(38, 31)
        Me._bt_422.TabIndex = 160
        Me._bt_422.TabStop = False
        Me._bt_422.Text = "422"
        Me._bt_422.UseVisualStyleBackColor = False
        '
        '_bt_421
        '
        Me._bt_421.BackColor = System.Drawing.SystemColors.Control
        Me._bt_421.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_421.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_421.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_421, CType(421, Short))
        Me._bt_421.Location = New System.Drawing.Point(383, 244)
        Me._bt_421.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_421.Name = "_bt_421"
        Me._bt_421.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_421.Size = New System.Drawing.Size(38, 31)
        Me._bt_421.TabIndex = 161
        Me._bt_421.TabStop = False
        Me._bt_421.Text = "421"
        Me._bt_421.UseVisualStyleBackColor = False
        '
        '_bt_415
        '
        Me._bt_415.BackColor = System.Drawing.SystemColors.Control
        Me._bt_415.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_415.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_415.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_415, CType(415, Short))
        Me._bt_415.Location = New System.Drawing.Point(420, 124)
        Me._bt_415.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_415.Name = "_bt_415"
        Me._bt_415.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_415.Size = New System.Drawing.Size(38, 31)
        Me._bt_415.TabIndex = 162
        Me._bt_415.TabStop = False
        Me._bt_415.Text = "415"
        Me._bt_415.UseVisualStyleBackColor = False
        '
        '_bt_414
        '
        Me._bt_414.BackColor = System.Drawing.SystemColors.Control
        Me._bt_414.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_414.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_414.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_414, CType(414, Short))
        Me._bt_414.Location = New System.Drawing.Point(420, 154)
        Me._bt_414.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_414.Name = "_bt_414"
        Me._bt_414.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_414.Size = New System.Drawing.Size(38, 31)
        Me._bt_414.TabIndex = 163
        Me._bt_414.TabStop = False
        Me._bt_414.Text = "414"
        Me._bt_414.UseVisualStyleBackColor = False
        '
        '_bt_413
        '
        Me._bt_413.BackColor = System.Drawing.SystemColors.Control
        Me._bt_413.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_413.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_413.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_413, CType(413, Short))
        Me._bt_413.Location = New System.Drawing.Point(420, 184)
        Me._bt_413.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_413.Name = "_bt_413"
        Me._bt_413.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_413.Size = New System.Drawing.Size(38, 31)
        Me._bt_413.TabIndex = 164
        Me._bt_413.TabStop = False
        Me._bt_413.Text = "413"
        Me._bt_413.UseVisualStyleBackColor = False
        '
        '_bt_412
        '
        Me._bt_412.BackColor = System.Drawing.SystemColors.Control
        Me._bt_412.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_412.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_412.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_412, CType(412, Short))
        Me._bt_412.Location = New System.Drawing.Point(420, 214)
        Me._bt_412.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_412.Name = "_bt_412"
        Me._bt_412.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_412.Size = New System.Drawing.Size(38, 31)
        Me._bt_412.TabIndex = 165
        Me._bt_412.TabStop = False
        Me._bt_412.Text = "412"
        Me._bt_412.UseVisualStyleBackColor = False
        '
        '_bt_411
        '
        Me._bt_411.BackColor = System.Drawing.SystemColors.Control
        Me._bt_411.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_411.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_411.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_411, CType(411, Short))
        Me._bt_411.Location = New System.Drawing.Point(420, 244)
        Me._bt_411.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_411.Name = "_bt_411"
        Me._bt_411.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_411.Size = New System.Drawing.Size(38, 31)
        Me._bt_411.TabIndex = 166
        Me._bt_411.TabStop = False
        Me._bt_411.Text = "411"
        Me._bt_411.UseVisualStyleBackColor = False
        '
        '_bt_355
        '
        Me._bt_355.BackColor = System.Drawing.SystemColors.Control
        Me._bt_355.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_355.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_355.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_355, CType(355, Short))
        Me._bt_355.Location = New System.Drawing.Point(467, 124)
        Me._bt_355.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_355.Name = "_bt_355"
        Me._bt_355.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_355.Size = New System.Drawing.Size(38, 31)
        Me._bt_355.TabIndex = 167
        Me._bt_355.TabStop = False
        Me._bt_355.Text = "355"
        Me._bt_355.UseVisualStyleBackColor = False
        '
        '_bt_354
        '
        Me._bt_354.BackColor = System.Drawing.SystemColors.Control
        Me._bt_354.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_354.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_354.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_354, CType(354, Short))
        Me._bt_354.Location = New System.Drawing.Point(467, 154)
        Me._bt_354.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_354.Name = "_bt_354"
        Me._bt_354.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_354.Size = New System.Drawing.Size(38, 31)
        Me._bt_354.TabIndex = 168
        Me._bt_354.TabStop = False
        Me._bt_354.Text = "354"
        Me._bt_354.UseVisualStyleBackColor = False
        '
        '_bt_353
        '
        Me._bt_353.BackColor = System.Drawing.SystemColors.Control
        Me._bt_353.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_353.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_353.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_353, CType(353, Short))
        Me._bt_353.Location = New System.Drawing.Point(467, 184)
        Me._bt_353.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_353.Name = "_bt_353"
        Me._bt_353.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_353.Size = New System.Drawing.Size(38, 31)
        Me._bt_353.TabIndex = 169
        Me._bt_353.TabStop = False
        Me._bt_353.Text = "353"
        Me._bt_353.UseVisualStyleBackColor = False
        '
        '_bt_352
        '
        Me._bt_352.BackColor = System.Drawing.SystemColors.Control
        Me._bt_352.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_352.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_352.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_352, CType(352, Short))
        Me._bt_352.Location = New System.Drawing.Point(467, 214)
        Me._bt_352.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_352.Name = "_bt_352"
        Me._bt_352.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_352.Size = New System.Drawing.Size(38, 31)
        Me._bt_352.TabIndex = 170
        Me._bt_352.TabStop = False
        Me._bt_352.Text = "352"
        Me._bt_352.UseVisualStyleBackColor = False
        '
        '_bt_351
        '
        Me._bt_351.BackColor = System.Drawing.SystemColors.Control
        Me._bt_351.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_351.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_351.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_351, CType(351, Short))
        Me._bt_351.Location = New System.Drawing.Point(467, 244)
        Me._bt_351.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_351.Name = "_bt_351"
        Me._bt_351.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_351.Size = New System.Drawing.Size(38, 31)
        Me._bt_351.TabIndex = 171
        Me._bt_351.TabStop = False
        Me._bt_351.Text = "351"
        Me._bt_351.UseVisualStyleBackColor = False
        '
        '_bt_345
        '
        Me._bt_345.BackColor = System.Drawing.SystemColors.Control
        Me._bt_345.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_345.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_345.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_345, CType(345, Short))
        Me._bt_345.Location = New System.Drawing.Point(504, 124)
        Me._bt_345.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_345.Name = "_bt_345"
        Me._bt_345.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_345.Size = New System.Drawing.Size(38, 31)
        Me._bt_345.TabIndex = 172
        Me._bt_345.TabStop = False
        Me._bt_345.Text = "345"
        Me._bt_345.UseVisualStyleBackColor = False
        '
        '_bt_344
        '
        Me._bt_344.BackColor = System.Drawing.SystemColors.Control
        Me._bt_344.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_344.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_344.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_344, CType(344, Short))
        Me._bt_344.Location = New System.Drawing.Point(504, 154)
        Me._bt_344.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_344.Name = "_bt_344"
        Me._bt_344.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_344.Size = New System.Drawing.Size(38, 31)
        Me._bt_344.TabIndex = 173
        Me._bt_344.TabStop = False
        Me._bt_344.Text = "344"
        Me._bt_344.UseVisualStyleBackColor = False
        '
        '_bt_343
        '
        Me._bt_343.BackColor = System.Drawing.SystemColors.Control
        Me._bt_343.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_343.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_343.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_343, CType(343, Short))
        Me._bt_343.Location = New System.Drawing.Point(504, 184)
        Me._bt_343.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_343.Name = "_bt_343"
        Me._bt_343.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_343.Size = New System.Drawing.Size(38, 31)
        Me._bt_343.TabIndex = 174
        Me._bt_343.TabStop = False
        Me._bt_343.Text = "343"
        Me._bt_343.UseVisualStyleBackColor = False
        '
        '_bt_342
        '
        Me._bt_342.BackColor = System.Drawing.SystemColors.Control
        Me._bt_342.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_342.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_342.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_342, CType(342, Short))
        Me._bt_342.Location = New System.Drawing.Point(504, 214)
        Me._bt_342.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_342.Name = "_bt_342"
        Me._bt_342.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_342.Size = New System.Drawing.Size(38, 31)
        Me._bt_342.TabIndex = 175
        Me._bt_342.TabStop = False
        Me._bt_342.Text = "342"
        Me._bt_342.UseVisualStyleBackColor = False
        '
        '_bt_341
        '
        Me._bt_341.BackColor = System.Drawing.SystemColors.Control
        Me._bt_341.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_341.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_341.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_341, CType(341, Short))
        Me._bt_341.Location = New System.Drawing.Point(504, 244)
        Me._bt_341.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_341.Name = "_bt_341"
        Me._bt_341.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_341.Size = New System.Drawing.Size(38, 31)
        Me._bt_341.TabIndex = 176
        Me._bt_341.TabStop = False
        Me._bt_341.Text = "341"
        Me._bt_341.UseVisualStyleBackColor = False
        '
        '_bt_335
        '
        Me._bt_335.BackColor = System.Drawing.SystemColors.Control
        Me._bt_335.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_335.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_335.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_335, CType(335, Short))
        Me._bt_335.Location = New System.Drawing.Point(541, 124)
        Me._bt_335.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_335.Name = "_bt_335"
        Me._bt_335.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_335.Size = New System.Drawing.Size(38, 31)
        Me._bt_335.TabIndex = 177
        Me._bt_335.TabStop = False
        Me._bt_335.Text = "335"
        Me._bt_335.UseVisualStyleBackColor = False
        '
        '_bt_334
        '
        Me._bt_334.BackColor = System.Drawing.SystemColors.Control
        Me._bt_334.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_334.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_334.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_334, CType(334, Short))
        Me._bt_334.Location = New System.Drawing.Point(541, 154)
        Me._bt_334.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_334.Name = "_bt_334"
        Me._bt_334.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_334.Size = New System.Drawing.Size(38, 31)
        Me._bt_334.TabIndex = 178
        Me._bt_334.TabStop = False
        Me._bt_334.Text = "334"
        Me._bt_334.UseVisualStyleBackColor = False
        '
        '_bt_333
        '
        Me._bt_333.BackColor = System.Drawing.SystemColors.Control
        Me._bt_333.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_333.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_333.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_333, CType(333, Short))
        Me._bt_333.Location = New System.Drawing.Point(541, 184)
        Me._bt_333.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_333.Name = "_bt_333"
        Me._bt_333.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_333.Size = New System.Drawing.Size(38, 31)
        Me._bt_333.TabIndex = 179
        Me._bt_333.TabStop = False
        Me._bt_333.Text = "333"
        Me._bt_333.UseVisualStyleBackColor = False
        '
        '_bt_332
        '
        Me._bt_332.BackColor = System.Drawing.SystemColors.Control
        Me._bt_332.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_332.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_332.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_332, CType(332, Short))
        Me._bt_332.Location = New System.Drawing.Point(541, 214)
        Me._bt_332.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_332.Name = "_bt_332"
        Me._bt_332.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_332.Size = New System.Drawing.Size(38, 31)
        Me._bt_332.TabIndex = 180
        Me._bt_332.TabStop = False
        Me._bt_332.Text = "332"
        Me._bt_332.UseVisualStyleBackColor = False
        '
        '_bt_331
        '
        Me._bt_331.BackColor = System.Drawing.SystemColors.Control
        Me._bt_331.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_331.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_331.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_331, CType(331, Short))
        Me._bt_331.Location = New System.Drawing.Point(541, 244)
        Me._bt_331.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_331.Name = "_bt_331"
        Me._bt_331.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_331.Size = New System.Drawing.Size(38, 31)
        Me._bt_331.TabIndex = 181
        Me._bt_331.TabStop = False
        Me._bt_331.Text = "331"
        Me._bt_331.UseVisualStyleBackColor = False
        '
        '_bt_325
        '
        Me._bt_325.BackColor = System.Drawing.SystemColors.Control
        Me._bt_325.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_325.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_325.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_325, CType(325, Short))
        Me._bt_325.Location = New System.Drawing.Point(579, 124)
        Me._bt_325.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_325.Name = "_bt_325"
        Me._bt_325.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_325.Size = New System.Drawing.Size(38, 31)
        Me._bt_325.TabIndex = 182
        Me._bt_325.TabStop = False
        Me._bt_325.Text = "325"
        Me._bt_325.UseVisualStyleBackColor = False
        '
        '_bt_324
        '
        Me._bt_324.BackColor = System.Drawing.SystemColors.Control
        Me._bt_324.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_324.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_324.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_324, CType(324, Short))
        Me._bt_324.Location = New System.Drawing.Point(579, 154)
        Me._bt_324.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_324.Name = "_bt_324"
        Me._bt_324.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_324.Size = New System.Drawing.Size(38, 31)
        Me._bt_324.TabIndex = 183
        Me._bt_324.TabStop = False
        Me._bt_324.Text = "324"
        Me._bt_324.UseVisualStyleBackColor = False
        '
        '_bt_323
        '
        Me._bt_323.BackColor = System.Drawing.SystemColors.Control
        Me._bt_323.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_323.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_323.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_323, CType(323, Short))
        Me._bt_323.Location = New System.Drawing.Point(579, 184)
        Me._bt_323.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_323.Name = "_bt_323"
        Me._bt_323.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_323.Size = New System.Drawing.Size(38, 31)
        Me._bt_323.TabIndex = 184
        Me._bt_323.TabStop = False
        Me._bt_323.Text = "323"
        Me._bt_323.UseVisualStyleBackColor = False
        '
        '_bt_322
        '
        Me._bt_322.BackColor = System.Drawing.SystemColors.Control
        Me._bt_322.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_322.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_322.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_322, CType(322, Short))
        Me._bt_322.Location = New System.Drawing.Point(579, 214)
        Me._bt_322.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_322.Name = "_bt_322"
        Me._bt_322.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_322.Size = New System.Drawing.Size(38, 31)
        Me._bt_322.TabIndex = 185
        Me._bt_322.TabStop = False
        Me._bt_322.Text = "322"
        Me._bt_322.UseVisualStyleBackColor = False
        '
        '_bt_321
        '
        Me._bt_321.BackColor = System.Drawing.SystemColors.Control
        Me._bt_321.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_321.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_321.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_321, CType(321, Short))
        Me._bt_321.Location = New System.Drawing.Point(579, 244)
        Me._bt_321.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_321.Name = "_bt_321"
        Me._bt_321.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_321.Size = New System.Drawing.Size(38, 31)
        Me._bt_321.TabIndex = 186
        Me._bt_321.TabStop = False
        Me._bt_321.Text = "321"
        Me._bt_321.UseVisualStyleBackColor = False
        '
        '_bt_315
        '
        Me._bt_315.BackColor = System.Drawing.SystemColors.Control
        Me._bt_315.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_315.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_315.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_315, CType(315, Short))
        Me._bt_315.Location = New System.Drawing.Point(616, 124)
        Me._bt_315.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_315.Name = "_bt_315"
        Me._bt_315.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_315.Size = New System.Drawing.Size(38, 31)
        Me._bt_315.TabIndex = 187
        Me._bt_315.TabStop = False
        Me._bt_315.Text = "315"
        Me._bt_315.UseVisualStyleBackColor = False
        '
        '_bt_314
        '
        Me._bt_314.BackColor = System.Drawing.SystemColors.Control
        Me._bt_314.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_314.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_314.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_314, CType(314, Short))
        Me._bt_314.Location = New System.Drawing.Point(616, 154)
        Me._bt_314.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_314.Name = "_bt_314"
        Me._bt_314.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_314.Size = New System.Drawing.Size(38, 31)
        Me._bt_314.TabIndex = 188
        Me._bt_314.TabStop = False
        Me._bt_314.Text = "314"
        Me._bt_314.UseVisualStyleBackColor = False
        '
        '_bt_313
        '
        Me._bt_313.BackColor = System.Drawing.SystemColors.Control
        Me._bt_313.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_313.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_313.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_313, CType(313, Short))
        Me._bt_313.Location = New System.Drawing.Point(616, 184)
        Me._bt_313.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_313.Name = "_bt_313"
        Me._bt_313.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_313.Size = New System.Drawing.Size(38, 31)
        Me._bt_313.TabIndex = 189
        Me._bt_313.TabStop = False
        Me._bt_313.Text = "313"
        Me._bt_313.UseVisualStyleBackColor = False
        '
        '_bt_312
        '
        Me._bt_312.BackColor = System.Drawing.SystemColors.Control
        Me._bt_312.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_312.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_312.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_312, CType(312, Short))
        Me._bt_312.Location = New System.Drawing.Point(616, 214)
        Me._bt_312.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_312.Name = "_bt_312"
        Me._bt_312.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_312.Size = New System.Drawing.Size(38, 31)
        Me._bt_312.TabIndex = 190
        Me._bt_312.TabStop = False
        Me._bt_312.Text = "312"
        Me._bt_312.UseVisualStyleBackColor = False
        '
        '_bt_311
        '
        Me._bt_311.BackColor = System.Drawing.SystemColors.Control
        Me._bt_311.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_311.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_311.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_311, CType(311, Short))
        Me._bt_311.Location = New System.Drawing.Point(616, 244)
        Me._bt_311.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_311.Name = "_bt_311"
        Me._bt_311.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_311.Size = New System.Drawing.Size(38, 31)
        Me._bt_311.TabIndex = 191
        Me._bt_311.TabStop = False
        Me._bt_311.Text = "311"
        Me._bt_311.UseVisualStyleBackColor = False
        '
        '_bt_255
        '
        Me._bt_255.BackColor = System.Drawing.SystemColors.Control
        Me._bt_255.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_255.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_255.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_255, CType(255, Short))
        Me._bt_255.Location = New System.Drawing.Point(663, 124)
        Me._bt_255.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_255.Name = "_bt_255"
        Me._bt_255.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_255.Size = New System.Drawing.Size(38, 31)
        Me._bt_255.TabIndex = 192
        Me._bt_255.TabStop = False
        Me._bt_255.Text = "255"
        Me._bt_255.UseVisualStyleBackColor = False
        '
        '_bt_254
        '
        Me._bt_254.BackColor = System.Drawing.SystemColors.Control
        Me._bt_254.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_254.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_254.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_254, CType(254, Short))
        Me._bt_254.Location = New System.Drawing.Point(663, 154)
        Me._bt_254.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_254.Name = "_bt_254"
        Me._bt_254.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_254.Size = New System.Drawing.Size(38, 31)
        Me._bt_254.TabIndex = 193
        Me._bt_254.TabStop = False
        Me._bt_254.Text = "254"
        Me._bt_254.UseVisualStyleBackColor = False
        '
        '_bt_253
        '
        Me._bt_253.BackColor = System.Drawing.SystemColors.Control
        Me._bt_253.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_253.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_253.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_253, CType(253, Short))
        Me._bt_253.Location = New System.Drawing.Point(663, 184)
        Me._bt_253.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_253.Name = "_bt_253"
        Me._bt_253.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_253.Size = New System.Drawing.Size(38, 31)
        Me._bt_253.TabIndex = 194
        Me._bt_253.TabStop = False
        Me._bt_253.Text = "253"
        Me._bt_253.UseVisualStyleBackColor = False
        '
        '_bt_252
        '
        Me._bt_252.BackColor = System.Drawing.SystemColors.Control
        Me._bt_252.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_252.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_252.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_252, CType(252, Short))
        Me._bt_252.Location = New System.Drawing.Point(663, 214)
        Me._bt_252.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_252.Name = "_bt_252"
        Me._bt_252.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_252.Size = New System.Drawing.Size(38, 31)
        Me._bt_252.TabIndex = 195
        Me._bt_252.TabStop = False
        Me._bt_252.Text = "252"
        Me._bt_252.UseVisualStyleBackColor = False
        '
        '_bt_251
        '
        Me._bt_251.BackColor = System.Drawing.SystemColors.Control
        Me._bt_251.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_251.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_251.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_251, CType(251, Short))
        Me._bt_251.Location = New System.Drawing.Point(663, 244)
        Me._bt_251.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_251.Name = "_bt_251"
        Me._bt_251.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_251.Size = New System.Drawing.Size(38, 31)
        Me._bt_251.TabIndex = 196
        Me._bt_251.TabStop = False
        Me._bt_251.Text = "251"
        Me._bt_251.UseVisualStyleBackColor = False
        '
        '_bt_245
        '
        Me._bt_245.BackColor = System.Drawing.SystemColors.Control
        Me._bt_245.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_245.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_245.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_245, CType(245, Short))
        Me._bt_245.Location = New System.Drawing.Point(700, 124)
        Me._bt_245.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_245.Name = "_bt_245"
        Me._bt_245.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_245.Size = New System.Drawing.Size(38, 31)
        Me._bt_245.TabIndex = 197
        Me._bt_245.TabStop = False
        Me._bt_245.Text = "245"
        Me._bt_245.UseVisualStyleBackColor = False
        '
        '_bt_244
        '
        Me._bt_244.BackColor = System.Drawing.SystemColors.Control
        Me._bt_244.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_244.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_244.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_244, CType(244, Short))
        Me._bt_244.Location = New System.Drawing.Point(700, 154)
        Me._bt_244.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_244.Name = "_bt_244"
        Me._bt_244.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_244.Size = New System.Drawing.Size(38, 31)
        Me._bt_244.TabIndex = 198
        Me._bt_244.TabStop = False
        Me._bt_244.Text = "244"
        Me._bt_244.UseVisualStyleBackColor = False
        '
        '_bt_243
        '
        Me._bt_243.BackColor = System.Drawing.SystemColors.Control
        Me._bt_243.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_243.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_243.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_243, CType(243, Short))
        Me._bt_243.Location = New System.Drawing.Point(700, 184)
        Me._bt_243.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_243.Name = "_bt_243"
        Me._bt_243.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_243.Size = New System.Drawing.Size(38, 31)
        Me._bt_243.TabIndex = 199
        Me._bt_243.TabStop = False
        Me._bt_243.Text = "243"
        Me._bt_243.UseVisualStyleBackColor = False
        '
        '_bt_242
        '
        Me._bt_242.BackColor = System.Drawing.SystemColors.Control
        Me._bt_242.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_242.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_242.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_242, CType(242, Short))
        Me._bt_242.Location = New System.Drawing.Point(700, 214)
        Me._bt_242.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_242.Name = "_bt_242"
        Me._bt_242.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_242.Size = New System.Drawing.Size(38, 31)
        Me._bt_242.TabIndex = 200
        Me._bt_242.TabStop = False
        Me._bt_242.Text = "242"
        Me._bt_242.UseVisualStyleBackColor = False
        '
        '_bt_241
        '
        Me._bt_241.BackColor = System.Drawing.SystemColors.Control
        Me._bt_241.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_241.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_241.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_241, CType(241, Short))
        Me._bt_241.Location = New System.Drawing.Point(700, 244)
        Me._bt_241.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_241.Name = "_bt_241"
        Me._bt_241.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_241.Size = New System.Drawing.Size(38, 31)
        Me._bt_241.TabIndex = 201
        Me._bt_241.TabStop = False
        Me._bt_241.Text = "241"
        Me._bt_241.UseVisualStyleBackColor = False
        '
        '_bt_235
        '
        Me._bt_235.BackColor = System.Drawing.SystemColors.Control
        Me._bt_235.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_235.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_235.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_235, CType(235, Short))
        Me._bt_235.Location = New System.Drawing.Point(737, 124)
        Me._bt_235.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_235.Name = "_bt_235"
        Me._bt_235.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_235.Size = New System.Drawing.Size(38, 31)
        Me._bt_235.TabIndex = 202
        Me._bt_235.TabStop = False
        Me._bt_235.Text = "235"
        Me._bt_235.UseVisualStyleBackColor = False
        '
        '_bt_234
        '
        Me._bt_234.BackColor = System.Drawing.SystemColors.Control
        Me._bt_234.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_234.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_234.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_234, CType(234, Short))
        Me._bt_234.Location = New System.Drawing.Point(737, 154)
        Me._bt_234.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_234.Name = "_bt_234"
        Me._bt_234.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_234.Size = New System.Drawing.Size(38, 31)
        Me._bt_234.TabIndex = 203
        Me._bt_234.TabStop = False
        Me._bt_234.Text = "234"
        Me._bt_234.UseVisualStyleBackColor = False
        '
        '_bt_233
        '
        Me._bt_233.BackColor = System.Drawing.SystemColors.Control
        Me._bt_233.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_233.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_233.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_233, CType(233, Short))
        Me._bt_233.Location = New System.Drawing.Point(737, 184)
        Me._bt_233.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_233.Name = "_bt_233"
        Me._bt_233.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_233.Size = New System.Drawing.Size(38, 31)
        Me._bt_233.TabIndex = 204
        Me._bt_233.TabStop = False
        Me._bt_233.Text = "233"
        Me._bt_233.UseVisualStyleBackColor = False
        '
        '_bt_232
        '
        Me._bt_232.BackColor = System.Drawing.SystemColors.Control
        Me._bt_232.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_232.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_232, CType(232, Short))
        Me._bt_232.Location = New System.Drawing.Point(737, 214)
        Me._bt_232.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_232.Name = "_bt_232"
        Me._bt_232.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_232.Size = New System.Drawing.Size(38, 31)
        Me._bt_232.TabIndex = 205
        Me._bt_232.TabStop = False
        Me._bt_232.Text = "232"
        Me._bt_232.UseVisualStyleBackColor = False
        '
        '_bt_231
        '
        Me._bt_231.BackColor = System.Drawing.SystemColors.Control
        Me._bt_231.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_231.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_231.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_231, CType(231, Short))
        Me._bt_231.Location = New System.Drawing.Point(737, 244)
        Me._bt_231.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_231.Name = "_bt_231"
        Me._bt_231.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_231.Size = New System.Drawing.Size(38, 31)
        Me._bt_231.TabIndex = 206
        Me._bt_231.TabStop = False
        Me._bt_231.Text = "231"
        Me._bt_231.UseVisualStyleBackColor = False
        '
        '_bt_225
        '
        Me._bt_225.BackColor = System.Drawing.SystemColors.Control
        Me._bt_225.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_225.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_225.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_225, CType(225, Short))
        Me._bt_225.Location = New System.Drawing.Point(775, 124)
        Me._bt_225.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_225.Name = "_bt_225"
        Me._bt_225.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_225.Size = New System.Drawing.Size(38, 31)
        Me._bt_225.TabIndex = 207
        Me._bt_225.TabStop = False
        Me._bt_225.Text = "225"
        Me._bt_225.UseVisualStyleBackColor = False
        '
        '_bt_224
        '
        Me._bt_224.BackColor = System.Drawing.SystemColors.Control
        Me._bt_224.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_224.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_224.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_224, CType(224, Short))
        Me._bt_224.Location = New System.Drawing.Point(775, 154)
        Me._bt_224.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._bt_224.Name = "_bt_224"
        Me._bt_224.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._bt_224.Size = New System.Drawing.Size(38, 31)
        Me._bt_224.TabIndex = 208
        Me._bt_224.TabStop = False
        Me._bt_224.Text = "224"
        Me._bt_224.UseVisualStyleBackColor = False
        '
        '_bt_223
        '
        Me._bt_223.BackColor = System.Drawing.SystemColors.Control
        Me._bt_223.Cursor = System.Windows.Forms.Cursors.Default
        Me._bt_223.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bt_223.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bt.SetIndex(Me._bt_223, CType(223, Short))
    End Sub
End Class
