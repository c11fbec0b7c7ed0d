' Drives the decile-output and rank-grid parts of the analysis settings form. It clears a 5×5×5
' grid of rank buttons together with the matching slots of the array a for the current
' ArrangeNumber. It fills each decile field combo with the column names of the chosen table,
' reading them through an ODBC or OLE DB connection. It enables or greys the decile and RFM output
' controls from the state of their checkboxes, and warns when a chosen field name is flagged as an
' SQL reserved word. The table-name and setting-ID drop-downs first run a check routine and stop
' when that routine leaves dbCheckFlag at 1; the other decile field drop-downs call getDecileFld
' directly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.Common
Imports System.Drawing
Imports System.Windows.Forms

Partial Friend Class AnalysisRule
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード "
	''' <summary>
	''' In RankClear this array is indexed by three-digit numbers built from three digits, each 1 to
	''' 5, so the indices used run from 111 to 555 and no index there contains a 0 or a digit above
	''' 5.
	''' </summary>
	Public WithEvents bt As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
#End Region

	''' <summary>
	''' RankClear is Friend and does no prompting itself, so other callers can clear the grid
	''' without the confirmation shown here.
	''' </summary>
	Private Sub RankClearButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RankClearButton.Click

		' Only Yes goes on to RankClear. No and Cancel both stop here.
		If MessageBox.Show("現在のランク設定を全てクリアしてよろしいですか", _AssemblyName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
			Exit Sub
		End If

		Call RankClear()

	End Sub
	''' <summary>
	''' Resets all 125 cells of the grid for the current arrangement: each button's colour goes back
	''' to the default control colour and the matching element of a goes to 0. Only the slice whose
	''' fourth index is ArrangeNumber is touched, so values stored for other arrangements survive.
	''' </summary>
	Friend Sub RankClear()

		Dim x As Byte
		Dim y As Byte
		Dim z As Byte
		Dim myString As String
		' Read once before the loops, so every cell in this pass is cleared in the same
		' arrangement slice even if ArrangeNumber changes elsewhere.
		Dim iNumber As Short = ArrangeNumber

		For x = 1 To 5
			For y = 1 To 5
				For z = 1 To 5
					' The button index is the three loop digits joined as text and then parsed, so
					' the array index is the same digit pattern. For example, x=2, y=3, z=4 gives
					' "234", which is button 234 and element a(2,3,4,iNumber).
					myString = CStr(x) & CStr(y) & CStr(z)
					bt(CShort(myString)).BackColor = System.Drawing.SystemColors.Control
					a(x, y, z, iNumber) = 0
				Next z
			Next
		Next

	End Sub

	''' <summary>
	''' Shows a wait cursor while dbFileSelectCheck validates the database file selection. If that
	''' check sets dbCheckFlag to 1, the table list is left as it is. Otherwise getdbTableName fills
	''' this combo, and the cursor is restored on both paths.
	''' </summary>
	Private Sub dbDecileTableName_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileTableName.DropDown
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		dbFileSelectCheck()
		If dbCheckFlag = 1 Then
			System.Windows.Forms.Cursor.Current = Cursors.Default
			Exit Sub
		End If

		Call getdbTableName(dbDecileTableName)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub

	Private Sub dbDecileTableName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileTableName.SelectedIndexChanged

	End Sub

	''' <summary>
	''' Same pattern as the table drop-down, but dbDecileTableCheck is the guard, so the column list
	''' is only read after a decile table has passed that check.
	''' </summary>
	Private Sub dbDecileSettingIDField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileSettingIDField.DropDown
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		dbDecileTableCheck()
		If dbCheckFlag = 1 Then
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If

		' The argument is the middle part of the control name. "SettingID" makes getDecileFld
		' target dbDecileSettingIDField.
		Call getDecileFld("SettingID")
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

	End Sub

	''' <summary>
	''' Lists the columns of the table named in dbDecileTableName into one decile field combo. obj
	''' is the middle part of that combo's name; for example, "Amount" selects dbDecileAmountField.
	''' The method runs SELECT * only to get a reader and then takes just the column names from its
	''' schema, with no row read. Any failure is reported in a message box rather than raised to the
	''' caller.
	''' </summary>
	Private Sub getDecileFld(ByVal obj As String)
		Dim dbConnection As DbConnection
		Dim dbCommand As DbCommand
		Dim dbReader As DbDataReader
		Dim dbCommandText As String
		Dim i As Integer

		Try
			dbConnection = Nothing

			' A file type text of "40" selects the ODBC classes and any other value selects OLE
			' DB. Both connection strings come from setdbConnectionString. Because the variables
			' are typed as DbConnection and DbCommand, the rest of the method does not depend on
			' the provider.
			If dbFileType.Text = "40" Then
				dbConnection = New OdbcConnection(setdbConnectionString())
				dbCommand = New OdbcCommand
			Else
				dbConnection = New OleDbConnection(setdbConnectionString())
				dbCommand = New OleDbCommand
			End If

			dbCommandText = "SELECT * FROM " & dbDecileTableName.Text
			dbCommand.Connection = dbConnection
			dbConnection.Open()
			dbCommand.CommandText = dbCommandText
			dbReader = dbCommand.ExecuteReader()
			' 埋めるデシル欄(dbDecile & obj & Field)だけをクリアする
			CType(Controls.Find("dbDecile" & obj & "Field", True)(0), ComboBox).Items.Clear()
			' Adds GetName(i) for every column, in the order the reader reports them. The Select
			' Case maps obj to the same control that Controls.Find cleared. If obj has no matching
			' control, Find returns an empty array, so indexing (0) throws and the Catch shows the
			' message instead.
			With dbReader
				For i = 0 To .FieldCount - 1
					Select Case obj
						Case "SettingID"
							dbDecileSettingIDField.Items.Add(.GetName(i))
						Case "Date"
							dbDecileDateField.Items.Add(.GetName(i))
						Case "SDate"
							dbDecileSDateField.Items.Add(.GetName(i))
						Case "EDate"
							dbDecileEDateField.Items.Add(.GetName(i))
						Case "Zone"
							dbDecileZoneField.Items.Add(.GetName(i))
						Case "UCount"
							dbDecileUCountField.Items.Add(.GetName(i))
						Case "Amount"
							dbDecileAmountField.Items.Add(.GetName(i))
						Case "Rate"
							dbDecileRateField.Items.Add(.GetName(i))
						Case "TotalRate"
							dbDecileTotalRateField.Items.Add(.GetName(i))
					End Select
				Next i

			End With
			' Closing here and again in Finally is harmless, because ADO.NET readers and
			' connections accept repeated Close calls. The Finally close covers the paths that
			' leave the Try through an exception.
			dbReader.Close()
			dbConnection.Close()

		Catch ex As Exception
			' An error raised after the Items.Clear step leaves the target combo empty. An error
			' raised before it, for example while opening the connection, leaves the previous list
			' in place.
			MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
		Finally
			' Either variable can still be Nothing when the failure came before it was assigned,
			' which is why each Close is guarded.
			If Not dbReader Is Nothing Then dbReader.Close()
			If Not dbConnection Is Nothing Then dbConnection.Close()
		End Try

	End Sub

	Private Sub OutputTable1b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputTable1b.CheckedChanged

	End Sub

	Private Sub chkDecile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDecile.CheckedChanged
	End Sub

	''' <summary>
	''' Checking the box enables every decile table and field combo with its label and gives it the
	''' window background. Unchecking disables them all and sets the control background, so the grey
	''' look always follows the enabled state.
	''' </summary>
	Private Sub chkDecile_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDecile.CheckStateChanged

		If chkDecile.CheckState = System.Windows.Forms.CheckState.Checked Then

			dbDecileTableName_Label.Enabled = True
			dbDecileTableName.Enabled = True
			dbDecileTableName.BackColor = System.Drawing.SystemColors.Window

			dbDecileSettingIDField_Label.Enabled = True
			dbDecileSettingIDField.Enabled = True
			dbDecileSettingIDField.BackColor = System.Drawing.SystemColors.Window

			dbDecileDateField_Label.Enabled = True
			dbDecileDateField.Enabled = True
			dbDecileDateField.BackColor = System.Drawing.SystemColors.Window

			dbDecileSDateField_Label.Enabled = True
			dbDecileSDateField.Enabled = True
			dbDecileSDateField.BackColor = System.Drawing.SystemColors.Window

			dbDecileEDateField_Label.Enabled = True
			dbDecileEDateField.Enabled = True
			dbDecileEDateField.BackColor = System.Drawing.SystemColors.Window

			dbDecileZoneField_Label.Enabled = True
			dbDecileZoneField.Enabled = True
			dbDecileZoneField.BackColor = System.Drawing.SystemColors.Window

			dbDecileUCountField_Label.Enabled = True
			dbDecileUCountField.Enabled = True
			dbDecileUCountField.BackColor = System.Drawing.SystemColors.Window

			dbDecileAmountField_Label.Enabled = True
			dbDecileAmountField.Enabled = True
			dbDecileAmountField.BackColor = System.Drawing.SystemColors.Window

			dbDecileRateField_Label.Enabled = True
			dbDecileRateField.Enabled = True
			dbDecileRateField.BackColor = System.Drawing.SystemColors.Window

			dbDecileTotalRateField_Label.Enabled = True
			dbDecileTotalRateField.Enabled = True
			dbDecileTotalRateField.BackColor = System.Drawing.SystemColors.Window

			' The enabling above also runs while the form is hidden, for instance when the
			' checkbox is set before the form is shown. The create-table prompt is only offered
			' once the form is visible.
			If Me.Visible = False Then Exit Sub

			' The prompt appears only when no decile table name is set. Answering No leaves the
			' fields enabled with an empty table name, and Yes hands the work to DEC_tb_create.
			If String.IsNullOrEmpty(dbDecileTableName.Text) Then
				'テーブルを作成するか問い合わせる
				If MessageBox.Show("デシル分析結果テーブルを作成しますか", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
					Call DEC_tb_create()
				End If
			End If

		Else
			' The unchecked branch mirrors the list above control for control, so any field added
			' to one branch must be added to the other.
			dbDecileTableName_Label.Enabled = False
			dbDecileTableName.Enabled = False
			dbDecileTableName.BackColor = System.Drawing.SystemColors.Control

			dbDecileSettingIDField_Label.Enabled = False
			dbDecileSettingIDField.Enabled = False
			dbDecileSettingIDField.BackColor = System.Drawing.SystemColors.Control

			dbDecileDateField_Label.Enabled = False
			dbDecileDateField.Enabled = False
			dbDecileDateField.BackColor = System.Drawing.SystemColors.Control

			dbDecileSDateField_Label.Enabled = False
			dbDecileSDateField.Enabled = False
			dbDecileSDateField.BackColor = System.Drawing.SystemColors.Control

			dbDecileEDateField_Label.Enabled = False
			dbDecileEDateField.Enabled = False
			dbDecileEDateField.BackColor = System.Drawing.SystemColors.Control

			dbDecileZoneField_Label.Enabled = False
			dbDecileZoneField.Enabled = False
			dbDecileZoneField.BackColor = System.Drawing.SystemColors.Control

			dbDecileUCountField_Label.Enabled = False
			dbDecileUCountField.Enabled = False
			dbDecileUCountField.BackColor = System.Drawing.SystemColors.Control

			dbDecileAmountField_Label.Enabled = False
			dbDecileAmountField.Enabled = False
			dbDecileAmountField.BackColor = System.Drawing.SystemColors.Control

			dbDecileRateField_Label.Enabled = False
			dbDecileRateField.Enabled = False
			dbDecileRateField.BackColor = System.Drawing.SystemColors.Control

			dbDecileTotalRateField_Label.Enabled = False
			dbDecileTotalRateField.Enabled = False
			dbDecileTotalRateField.BackColor = System.Drawing.SystemColors.Control

		End If

	End Sub

	''' <summary>
	''' Sets the RFM controls from several checkboxes. dbRFMField needs OutputTable1, dbRankField
	''' needs both OutputTable1 and OutputTable1b, and dbSelectField follows chkUseSelectField. The
	''' group for the added-results table follows OutputTable2, and within it dbRankField2 also
	''' needs OutputTable2b. For example, with chkRFM and OutputTable1 checked but OutputTable1b
	''' unchecked, dbRFMField is enabled and dbRankField is greyed.
	''' </summary>
	Private Sub chkRFM_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRFM.CheckStateChanged
		If chkRFM.CheckState = System.Windows.Forms.CheckState.Checked Then

			'RFM分析結果更新テーブル
			If OutputTable1.CheckState = System.Windows.Forms.CheckState.Checked Then
				dbRFMField_Label.Enabled = True
				dbRFMField.Enabled = True
				dbRFMField.BackColor = System.Drawing.SystemColors.Window
			Else
				dbRFMField_Label.Enabled = False
				dbRFMField.Enabled = False
				dbRFMField.BackColor = System.Drawing.SystemColors.Control
			End If

			If OutputTable1.CheckState = System.Windows.Forms.CheckState.Checked And OutputTable1b.CheckState = System.Windows.Forms.CheckState.Checked Then
				dbRankField_Label.Enabled = True
				dbRankField.Enabled = True
				dbRankField.BackColor = System.Drawing.SystemColors.Window
			Else
				dbRankField_Label.Enabled = False
				dbRankField.Enabled = False
				dbRankField.BackColor = System.Drawing.SystemColors.Control
			End If

			If chkUseSelectField.CheckState = System.Windows.Forms.CheckState.Checked Then
				dbSelectField_Label.Enabled = True
				dbSelectField.Enabled = True
				dbSelectField.BackColor = System.Drawing.SystemColors.Window
			Else
				dbSelectField_Label.Enabled = False
				dbSelectField.Enabled = False
				dbSelectField.BackColor = System.Drawing.SystemColors.Control
			End If

			'RFM分析結果追加テーブル
			If OutputTable2.CheckState = System.Windows.Forms.CheckState.Checked Then

				dbRFMTableName_Label.Enabled = True
				dbRFMTableName.Enabled = True
				dbRFMTableName.BackColor = System.Drawing.SystemColors.Window

				dbRFMLinkField_Label.Enabled = True
				dbRFMLinkField.Enabled = True
				dbRFMLinkField.BackColor = System.Drawing.SystemColors.Window

				dbRFMSettingIDField_Label.Enabled = True
				dbRFMSettingIDField.Enabled = True
				dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Window

				dbRFMDateField_Label.Enabled = True
				dbRFMDateField.Enabled = True
				dbRFMDateField.BackColor = System.Drawing.SystemColors.Window

				dbRFMField2_Label.Enabled = True
				dbRFMField2.Enabled = True
				dbRFMField2.BackColor = System.Drawing.SystemColors.Window

				' Rank field 2 is only enabled inside the OutputTable2 branch, so OutputTable2b
				' alone never enables it.
				If OutputTable2b.CheckState = System.Windows.Forms.CheckState.Checked Then
					dbRankField2_Label.Enabled = True
					dbRankField2.Enabled = True
					dbRankField2.BackColor = System.Drawing.SystemColors.Window
				Else
					dbRankField2_Label.Enabled = False
					dbRankField2.Enabled = False
					dbRankField2.BackColor = System.Drawing.SystemColors.Control
				End If

			Else

				dbRFMTableName_Label.Enabled = False
				dbRFMTableName.Enabled = False
				dbRFMTableName.BackColor = System.Drawing.SystemColors.Control

				dbRFMLinkField_Label.Enabled = False
				dbRFMLinkField.Enabled = False
				dbRFMLinkField.BackColor = System.Drawing.SystemColors.Control

				dbRFMSettingIDField_Label.Enabled = False
				dbRFMSettingIDField.Enabled = False
				dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Control

				dbRFMDateField_Label.Enabled = False
				dbRFMDateField.Enabled = False
				dbRFMDateField.BackColor = System.Drawing.SystemColors.Control


				dbRFMField2_Label.Enabled = False
				dbRFMField2.Enabled = False
				dbRFMField2.BackColor = System.Drawing.SystemColors.Control

				' With OutputTable2 off, rank field 2 is greyed whatever the state of
				' OutputTable2b.
				dbRankField2_Label.Enabled = False
				dbRankField2.Enabled = False
				dbRankField2.BackColor = System.Drawing.SystemColors.Control

			End If

		Else
			' With chkRFM unchecked, every RFM control is disabled, regardless of the output-table
			' checkboxes.
			dbRFMField_Label.Enabled = False
			dbRFMField.Enabled = False
			dbRFMField.BackColor = System.Drawing.SystemColors.Control

			dbRankField_Label.Enabled = False
			dbRankField.Enabled = False
			dbRankField.BackColor = System.Drawing.SystemColors.Control

			dbSelectField_Label.Enabled = False
			dbSelectField.Enabled = False
			dbSelectField.BackColor = System.Drawing.SystemColors.Control

			dbRFMTableName_Label.Enabled = False
			dbRFMTableName.Enabled = False
			dbRFMTableName.BackColor = System.Drawing.SystemColors.Control

			dbRFMLinkField_Label.Enabled = False
			dbRFMLinkField.Enabled = False
			dbRFMLinkField.BackColor = System.Drawing.SystemColors.Control

			dbRFMSettingIDField_Label.Enabled = False
			dbRFMSettingIDField.Enabled = False
			dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Control

			dbRFMDateField_Label.Enabled = False
			dbRFMDateField.Enabled = False
			dbRFMDateField.BackColor = System.Drawing.SystemColors.Control

			dbRFMField2_Label.Enabled = False
			dbRFMField2.Enabled = False
			dbRFMField2.BackColor = System.Drawing.SystemColors.Control

			dbRankField2_Label.Enabled = False
			dbRankField2.Enabled = False
			dbRankField2.BackColor = System.Drawing.SystemColors.Control
		End If

	End Sub

	''' <summary>
	''' dbRFMTableCheck runs first, but the empty link-field test comes before the dbCheckFlag test.
	''' An empty link field therefore always gets its own message and focus, even when the table
	''' check also failed.
	''' </summary>
	Private Sub dbRFMSettingIDField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbRFMSettingIDField.DropDown
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		dbRFMTableCheck()

		If dbRFMLinkField.Text = "" Then
			MessageBox.Show("先にリンクフィールドを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			dbRFMLinkField.Focus()
			System.Windows.Forms.Cursor.Current = Cursors.Default
			Exit Sub
		End If

		If dbCheckFlag = 1 Then
			System.Windows.Forms.Cursor.Current = Cursors.Default
			Exit Sub
		End If

		' Reached only when a link field is set and the table check left dbCheckFlag other than 1.
		Call getRFMRFMSettingIDFld()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

	End Sub

	''' <summary>
	''' A return value of 1 from chkReservedWord triggers the warning, and any other value passes
	''' silently. The chosen name is kept, and focus returns to the combo so the user can pick
	''' another.
	''' </summary>
	Private Sub dbRFMSettingIDField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbRFMSettingIDField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbRFMSettingIDField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbRFMSettingIDField.Focus()
		End Select

	End Sub

	''' <summary>
	''' Same reserved-word warning as for the RFM setting ID, applied to the decile setting ID
	''' field.
	''' </summary>
	Private Sub dbDecileSettingIDField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileSettingIDField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbDecileSettingIDField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbDecileSettingIDField.Focus()
		End Select

	End Sub

	''' <summary>
	''' This drop-down goes straight to getDecileFld without dbDecileTableCheck, so a missing or bad
	''' table name shows up as the error message from getDecileFld. The Date, SDate, EDate, Zone,
	''' UCount, Amount, Rate and TotalRate drop-downs all follow this pattern.
	''' </summary>
	Private Sub dbDecileDateField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileDateField.DropDown

		Call getDecileFld("Date")

	End Sub

	''' <summary>
	''' Each decile field from here down repeats the same check on its own combo: a result of 1
	''' warns and refocuses, and the selection is left unchanged.
	''' </summary>
	Private Sub dbDecileDateField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileDateField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbDecileDateField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbDecileDateField.Focus()
		End Select

	End Sub

	Private Sub dbDecileSDateField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileSDateField.DropDown

		Call getDecileFld("SDate")

	End Sub

	Private Sub dbDecileSDateField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileSDateField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbDecileSDateField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbDecileSDateField.Focus()
		End Select

	End Sub

	Private Sub dbDecileEDateField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileEDateField.DropDown

		Call getDecileFld("EDate")

	End Sub

	Private Sub dbDecileEDateField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileEDateField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbDecileEDateField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbDecileEDateField.Focus()
		End Select

	End Sub

	Private Sub dbDecileZoneField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileZoneField.DropDown

		Call getDecileFld("Zone")

	End Sub

	Private Sub dbDecileZoneField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileZoneField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbDecileZoneField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbDecileZoneField.Focus()
		End Select

	End Sub

	Private Sub dbDecileUCountField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileUCountField.DropDown

		Call getDecileFld("UCount")

	End Sub

	Private Sub dbDecileUCountField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileUCountField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbDecileUCountField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbDecileUCountField.Focus()
		End Select

	End Sub

	Private Sub dbDecileAmountField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileAmountField.DropDown

		Call getDecileFld("Amount")

	End Sub

	Private Sub dbDecileAmountField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileAmountField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbDecileAmountField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbDecileAmountField.Focus()
		End Select

	End Sub

	Private Sub dbDecileRateField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileRateField.DropDown

		Call getDecileFld("Rate")

	End Sub

	Private Sub dbDecileRateField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileRateField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbDecileRateField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbDecileRateField.Focus()
		End Select

	End Sub

	Private Sub dbDecileTotalRateField_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileTotalRateField.DropDown

		Call getDecileFld("TotalRate")

	End Sub

	Private Sub dbDecileTotalRateField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbDecileTotalRateField.SelectedIndexChanged

		Select Case ReservedWords.chkReservedWord(dbDecileTotalRateField.Text)
			Case 1
				MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
								"そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				dbDecileTotalRateField.Focus()
		End Select

	End Sub

	Private Sub OutputTable2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputTable2.CheckedChanged

	End Sub

    ''' <summary>
    ''' Over 48 characters, the whole entry is discarded rather than cut down. For example, pasting
    ''' 50 characters shows the error and empties the box. Setting Text to "" raises TextChanged
    ''' again, but the empty-text test then skips the check, so the handler does not loop.
    ''' </summary>
    Private Sub dbFilePasswd_TextChanged(sender As Object, e As EventArgs) Handles dbFilePasswd.TextChanged

        If Not String.IsNullOrEmpty(dbFilePasswd.Text) Then
            If dbFilePasswd.Text.Length > 48 Then
                MessageBox.Show("パスワードは最長48文字に制限されています。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dbFilePasswd.Text = ""
            End If
        End If

    End Sub

End Class
