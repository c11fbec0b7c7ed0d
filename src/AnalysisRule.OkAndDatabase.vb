' Checks and saves the analysis rule edited on this form, and keeps the connection section of the
' form in step with the chosen database type. The OK button runs three checks in order: the rule
' name is required, missing input only raises a confirmation prompt, and a duplicate name blocks
' the save. After that it adds or updates the rule depending on AddNewRuleFlag. Picking a database
' type writes a numeric code into dbFileType, and both the layout routine and the input check
' branch on that code. Combo boxes for fields warn when the chosen name matches chkReservedWord,
' and their drop-downs fill only after a table check clears dbCheckFlag.
Option Strict Off
Option Explicit On

Partial Friend Class AnalysisRule
	Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Runs the save checks in a fixed order and returns early at the first one that fails, leaving
    ''' the form open. Close is reached only after Arrange_Addition or Arrange_Change has run.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK_Button.Click
        ' This is cleared on entry, so it stays at 0 even when a later check exits early.
        UnloadFlag = 0

        ' An empty rule name is the only hard stop that comes before the completeness check, so
        ' the user can never save a rule without a name.
        If Len(EditRuleName.Text) = 0 Then
            MessageBox.Show("分析設定名を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            EditRuleName.Focus()
            Exit Sub
        End If

        ' Incomplete settings do not block the save. The user can choose Yes and store a rule with
        ' InputDataCheckFlag still set to 1.
        InputDataCheck()
        If InputDataCheckFlag = 1 Then
            Dim dlgRc = MessageBox.Show("設定が完了していませんが、この状態で保存しますか", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dlgRc = System.Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' The flag is reset here because RuleNameCheck runs only when the name has changed. For
        ' example, if a rule called "A" is opened as targetRule and saved still named "A", it
        ' skips the scan and does not match itself in AnalysisRuleName.
        RuleNameCheckFlag = 0
        If targetRule <> EditRuleName.Text Then
            RuleNameCheck()
        End If
        If RuleNameCheckFlag = 1 Then
            MessageBox.Show("同じ分析設定名が使用されていますので変更してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            EditRuleName.Focus()
            Exit Sub
        End If

        ' The same validated input goes to one of two routines: a new rule when AddNewRuleFlag is
        ' 1, otherwise a change to the existing rule.
        If AddNewRuleFlag = 1 Then
            Arrange_Addition()
        Else
            Arrange_Change()
        End If

        Close()
    End Sub

    ''' <summary>
    ''' Sets InputDataCheckFlag to 1 if any required control is empty and never sets it back to 0
    ''' after the reset below. Because of that, the order of checks does not matter and one blank
    ''' field is enough to flag the whole rule.
    ''' </summary>
    Private Sub InputDataCheck()
        InputDataCheckFlag = 0

        ' When dbFileType is empty, Val returns 0, so the Select below also runs the Case 0, 1
        ' branch and checks dbFileName.
        If Len(dbFileType.Text) = 0 Then InputDataCheckFlag = 1

        ' Each Case asks for exactly the connection controls that setAnalysisRuleLayout shows for
        ' the same code. For example, code 21 requires the server, database name, user ID and
        ' password, which are the four inputs that layout makes visible.
        Select Case Val(dbFileType.Text)

            Case 0, 1
                If String.IsNullOrEmpty(dbFileName.Text) = True Then InputDataCheckFlag = 1

            Case 20
                If String.IsNullOrEmpty(dbServerName.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbDatabaseName.Text) = True Then InputDataCheckFlag = 1

            Case 21
                If String.IsNullOrEmpty(dbServerName.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbDatabaseName.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbUserID.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbFilePasswd.Text) = True Then InputDataCheckFlag = 1

            Case 30
                If String.IsNullOrEmpty(dbServerName.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbUserID.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbFilePasswd.Text) = True Then InputDataCheckFlag = 1

            Case 40
                If String.IsNullOrEmpty(dbServerName.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbUserID.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbFilePasswd.Text) = True Then InputDataCheckFlag = 1

            Case 50
                If String.IsNullOrEmpty(dbServerName.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbUserID.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbFilePasswd.Text) = True Then InputDataCheckFlag = 1

            ' Codes 41 and 51 need the same server, user ID and password as 30, 40 and 50.
            ' DatabaseType_SelectedIndexChanged never writes 41, 50 or 51, so those values reach
            ' this point only through some other assignment to dbFileType.
            Case 41, 51
                If String.IsNullOrEmpty(dbServerName.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbUserID.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbFilePasswd.Text) = True Then InputDataCheckFlag = 1

        End Select

        ' The main table, sub table, link, customer name, date and money fields are required for
        ' every database type and for both kinds of analysis.
        If String.IsNullOrEmpty(dbMainTableName.Text) = True Then InputDataCheckFlag = 1
        If String.IsNullOrEmpty(dbMainLinkField.Text) = True Then InputDataCheckFlag = 1
        If String.IsNullOrEmpty(dbCustomerNameField.Text) = True Then InputDataCheckFlag = 1
        If String.IsNullOrEmpty(dbSubTableName.Text) = True Then InputDataCheckFlag = 1
        If String.IsNullOrEmpty(dbSubLinkField.Text) = True Then InputDataCheckFlag = 1
        If String.IsNullOrEmpty(dbDateField.Text) = True Then InputDataCheckFlag = 1
        If String.IsNullOrEmpty(dbMoneyField.Text) = True Then InputDataCheckFlag = 1

        ' At least one kind of analysis, RFM or decile, has to be checked.
        If chkRFM.CheckState = 0 And chkDecile.CheckState = 0 Then InputDataCheckFlag = 1

        ' When RFM is on, at least one output target has to be checked, and each output option
        ' that is checked brings in its own required fields.
        If chkRFM.CheckState = 1 Then
            If OutputTable1.CheckState = 0 And OutputTable2.CheckState = 0 Then InputDataCheckFlag = 1

            If OutputTable1.CheckState = 1 Then
                If String.IsNullOrEmpty(dbRFMField.Text) = True Then InputDataCheckFlag = 1
            End If
            ' The OutputTable1b check stands on its own and does not depend on OutputTable1, so
            ' dbRankField is required whenever OutputTable1b is checked.
            If OutputTable1b.CheckState = 1 Then
                If String.IsNullOrEmpty(dbRankField.Text) = True Then InputDataCheckFlag = 1
            End If
            If chkUseSelectField.CheckState = 1 Then
                If String.IsNullOrEmpty(dbSelectField.Text) = True Then InputDataCheckFlag = 1
            End If

            If OutputTable2.CheckState = 1 Then
                If String.IsNullOrEmpty(dbRFMTableName.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbRFMLinkField.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbRFMSettingIDField.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbRFMDateField.Text) = True Then InputDataCheckFlag = 1
                If String.IsNullOrEmpty(dbRFMField2.Text) = True Then InputDataCheckFlag = 1
            End If

            ' All fifteen R, F and M border boxes (levels 5 down to 1) must be non-empty. Only
            ' their presence is tested here, not whether they hold numbers or are in order.
            If String.IsNullOrEmpty(borderR5.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderR4.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderR3.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderR2.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderR1.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderF5.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderF4.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderF3.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderF2.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderF1.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderM5.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderM4.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderM3.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderM2.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(borderM1.Text) = True Then InputDataCheckFlag = 1

        End If

        ' Decile output needs its table and all nine of its field mappings.
        If chkDecile.CheckState = 1 Then
            If String.IsNullOrEmpty(dbDecileTableName.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(dbDecileSettingIDField.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(dbDecileDateField.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(dbDecileSDateField.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(dbDecileEDateField.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(dbDecileZoneField.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(dbDecileUCountField.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(dbDecileAmountField.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(dbDecileRateField.Text) = True Then InputDataCheckFlag = 1
            If String.IsNullOrEmpty(dbDecileTotalRateField.Text) = True Then InputDataCheckFlag = 1
        End If
    End Sub

    ''' <summary>
    ''' Scans the stored rule names for the text in EditRuleName. On the first match it shows the
    ''' message, sets RuleNameCheckFlag to 1 and stops the scan. The caller then shows its own
    ''' message as well.
    ''' </summary>
    Private Sub RuleNameCheck()
        RuleNameCheckFlag = 0

        ' The loop bound is inclusive, so RuleCount + 1 entries are compared, from index 0 through
        ' RuleCount.
        For I As Short = 0 To RuleCount
            If AnalysisRuleName(I) = EditRuleName.Text Then
                MessageBox.Show("同じ分析設定名が既にあります。別の設定名に変更してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                RuleNameCheckFlag = 1
                EditRuleName.Focus()
                Exit Sub
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Turns the visible database type text into the numeric code that the layout and validation
    ''' code use. If the text matches none of these entries, dbFileType keeps its old value, but the
    ''' layout is still reapplied.
    ''' </summary>
    Private Sub DatabaseType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DatabaseType.SelectedIndexChanged
        Select Case DatabaseType.Text
            Case "Access2007-2013(*.accd*)"
                ' With Option Strict Off the number is stored as text, for example "1". If this
                ' changes dbFileType.Text, its TextChanged handler runs and clears the connection
                ' inputs.
                dbFileType.Text = 1
            Case "Access2000-2003(*.md*)"
                dbFileType.Text = 0
            Case "SQL Server(NT認証)"
                dbFileType.Text = 20
            Case "SQL Server(SQL Server認証)"
                dbFileType.Text = 21
            Case "Oracle"
                dbFileType.Text = 30
            Case "MySQL(ODBC)"
                dbFileType.Text = 40
        End Select
        ' The layout is applied after the code is written, because it reads dbFileType and not
        ' DatabaseType.
        setAnalysisRuleLayout()
    End Sub

    ''' <summary>
    ''' Shows, hides, relabels and moves the connection controls for the current dbFileType. Labels
    ''' sit at x 47 and inputs at x 150, on rows at y 95, 130 and 165. This handles codes 0, 1, 20,
    ''' 21, 30, 40 and 50 and leaves the controls unchanged for any other code.
    ''' </summary>
    Private Sub setAnalysisRuleLayout()
        Select Case Val(dbFileType.Text)
            ' Both file types share one layout, in which the password row moves up to y 130
            ' directly under the file name.
            Case 0, 1
                '接続情報：ファイル名とパスワードを表示し、その他は非表示
                dbFile_Label.Visible = True
                dbFile_Label.Text = "ファイル名"
                ReferButton.Visible = True
                dbFileName.Visible = True
                dbPass_Label.Visible = True
                dbPass_Label.Text = "パスワード"
                dbFilePasswd.Visible = True
                dbPass_Label.Location = New System.Drawing.Point(47, 130)
                dbFilePasswd.Location = New System.Drawing.Point(150, 130)

                dbServer_Label.Visible = False
                dbServerName.Visible = False
                dbName_Label.Visible = False
                dbDatabaseName.Visible = False
                dbUserID_Label.Visible = False
                dbUserID.Visible = False
                dbDsn_Label.Visible = False
                ' When OpenFlag is 0, the connection inputs are cleared on purpose here, even if
                ' dbFileType.Text did not change and TextChanged did not fire. When OpenFlag is
                ' not 0, this explicit clear is skipped, so values already in the inputs survive
                ' this call. A TextChanged event caused by a real change to the text still runs
                ' the handler.
                If OpenFlag = 0 Then
                    dbFileType_TextChanged(dbFileType, New System.EventArgs())
                End If
            ' Only the server and database name are shown, on rows 95 and 130. The password box is
            ' hidden, which matches Case 20 in InputDataCheck, where no user ID or password is
            ' required.
            Case 20
                '接続情報：サーバ名、データベース名のみ表示
                dbFile_Label.Visible = False
                dbFile_Label.Text = "ファイル名"
                ReferButton.Visible = False
                dbFileName.Visible = False
                dbPass_Label.Visible = False
                dbPass_Label.Text = "パスワード"
                dbFilePasswd.Visible = False
                dbServer_Label.Visible = True
                dbServerName.Visible = True
                dbServer_Label.Location = New System.Drawing.Point(47, 95)
                dbServerName.Location = New System.Drawing.Point(150, 95)
                dbDatabaseName.Visible = True
                dbName_Label.Visible = True
                dbName_Label.Location = New System.Drawing.Point(47, 130)
                dbDatabaseName.Location = New System.Drawing.Point(150, 130)
                dbUserID_Label.Visible = False
                dbUserID.Visible = False
                dbDsn_Label.Visible = False
                If OpenFlag = 0 Then
                    dbFileType_TextChanged(dbFileType, New System.EventArgs())
                End If
            ' Four inputs fit into three rows because the password label and box sit to the right
            ' of the user ID on row 165, at x 270 and x 360.
            Case 21
                '接続情報：サーバ名、データベース名、ユーザーID、パスワードを表示
                dbFile_Label.Visible = False
                dbFile_Label.Text = "ファイル名"
                ReferButton.Visible = False
                dbFileName.Visible = False
                dbServer_Label.Visible = True
                dbServerName.Visible = True
                dbServer_Label.Location = New System.Drawing.Point(47, 95)
                dbServerName.Location = New System.Drawing.Point(150, 95)
                dbDatabaseName.Visible = True
                dbName_Label.Visible = True
                dbName_Label.Location = New System.Drawing.Point(47, 130)
                dbDatabaseName.Location = New System.Drawing.Point(150, 130)
                dbUserID_Label.Visible = True
                dbUserID.Visible = True
                dbUserID_Label.Location = New System.Drawing.Point(47, 165)
                dbUserID.Location = New System.Drawing.Point(150, 165)
                dbPass_Label.Visible = True
                dbPass_Label.Text = "パスワード"
                dbFilePasswd.Visible = True
                dbPass_Label.Location = New System.Drawing.Point(270, 165)
                dbFilePasswd.Location = New System.Drawing.Point(360, 165)
                dbDsn_Label.Visible = False
                If OpenFlag = 0 Then
                    dbFileType_TextChanged(dbFileType, New System.EventArgs())
                End If
            ' No database name input is shown for this type, and InputDataCheck Case 30 does not
            ' require one.
            Case 30
                'Oracleの場合、フォームの接続情報にサーバ名、ユーザーID、パスワードのみ表示
                dbFile_Label.Visible = False
                dbFile_Label.Text = "ファイル名"
                ReferButton.Visible = False
                dbFileName.Visible = False
                dbServer_Label.Visible = True
                dbServerName.Visible = True
                dbServer_Label.Location = New System.Drawing.Point(47, 95)
                dbServerName.Location = New System.Drawing.Point(150, 95)
                dbUserID_Label.Visible = True
                dbUserID.Visible = True
                dbUserID_Label.Location = New System.Drawing.Point(47, 130)
                dbUserID.Location = New System.Drawing.Point(150, 130)
                dbPass_Label.Visible = True
                dbPass_Label.Text = "パスワード"
                dbFilePasswd.Visible = True
                dbPass_Label.Location = New System.Drawing.Point(47, 165)
                dbFilePasswd.Location = New System.Drawing.Point(150, 165)
                dbDatabaseName.Visible = False
                dbName_Label.Visible = False
                dbDsn_Label.Visible = False
                If OpenFlag = 0 Then
                    dbFileType_TextChanged(dbFileType, New System.EventArgs())
                End If
            ' These codes reuse the dbServerName box under dbDsn_Label instead of dbServer_Label.
            ' The value typed here is therefore stored and validated as dbServerName.
            Case 40, 50
                'MySqlの場合、フォームの接続情報にDSN、ユーザーID、パスワードのみ表示
                dbFile_Label.Visible = False
                dbFile_Label.Text = "ファイル名"
                ReferButton.Visible = False
                dbFileName.Visible = False
                dbDsn_Label.Visible = True
                dbServerName.Visible = True
                dbDsn_Label.Location = New System.Drawing.Point(47, 95)
                dbServerName.Location = New System.Drawing.Point(150, 95)
                dbUserID_Label.Visible = True
                dbUserID.Visible = True
                dbUserID_Label.Location = New System.Drawing.Point(47, 130)
                dbUserID.Location = New System.Drawing.Point(150, 130)
                dbPass_Label.Visible = True
                dbPass_Label.Text = "パスワード"
                dbFilePasswd.Visible = True
                dbPass_Label.Location = New System.Drawing.Point(47, 165)
                dbFilePasswd.Location = New System.Drawing.Point(150, 165)
                dbServer_Label.Visible = False
                dbDatabaseName.Visible = False
                dbName_Label.Visible = False
                If OpenFlag = 0 Then
                    dbFileType_TextChanged(dbFileType, New System.EventArgs())
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Any chkReservedWord result other than 1 passes silently. A result of 1 shows a warning and
    ''' moves focus back, but the selection is kept and saving is not blocked.
    ''' </summary>
    Private Sub dbDateField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbDateField.SelectedIndexChanged

        If chkReservedWord(dbDateField.Text) = 1 Then
            MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" + vbCrLf + "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dbDateField.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter (code 13) moves focus to the next input in the entry order, here the money field. The
    ''' character is written back unchanged, and only a code of 0 marks the key as handled.
    ''' </summary>
    Private Sub dbDateField_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dbDateField.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            dbMoneyField.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Empties every connection input, including the ones hidden for the current type, so a value
    ''' typed under one database type does not carry over to another.
    ''' </summary>
    Private Sub dbFileType_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbFileType.TextChanged
        dbFileName.Text = ""
        dbFilePasswd.Text = ""
        dbServerName.Text = ""
        dbDatabaseName.Text = ""
        dbUserID.Text = ""
    End Sub

    Private Sub dbMainLinkField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbMainLinkField.SelectedIndexChanged

        If chkReservedWord(dbMainLinkField.Text) = 1 Then
            MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" + vbCrLf + "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dbMainLinkField.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The wait cursor is reset to Default on both branches. The link field list is loaded only
    ''' when dbMainTableCheck leaves dbCheckFlag at a value other than 1.
    ''' </summary>
    Private Sub dbMainLinkField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbMainLinkField.DropDown
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        dbMainTableCheck()
        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Else
            getMainLinkFld()
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus from the main link field to dbRFMField.
    ''' </summary>
    Private Sub dbMainLinkField_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dbMainLinkField.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            dbRFMField.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub dbCustomerNameField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbCustomerNameField.SelectedIndexChanged

        If chkReservedWord(dbCustomerNameField.Text) = 1 Then
            MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" + vbCrLf + "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dbCustomerNameField.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern as the main link drop-down: the main table check comes first, and
    ''' getCustomerName runs only when dbCheckFlag is not 1.
    ''' </summary>
    Private Sub dbCustomerNameField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbCustomerNameField.DropDown
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        dbMainTableCheck()
        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Else
            getCustomerName()
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' This warning uses the word table rather than field. Otherwise it behaves like the field
    ''' warnings: it does not block anything and only moves focus back.
    ''' </summary>
    Private Sub dbMainTableName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbMainTableName.SelectedIndexChanged

        If chkReservedWord(dbMainTableName.Text) = 1 Then
            MessageBox.Show("選択したテーブル名は、SQLの予約語だと思われます。" + vbCrLf + "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dbMainTableName.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus from the main table name to dbMainLinkField.
    ''' </summary>
    Private Sub dbMainTableName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dbMainTableName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            dbMainLinkField.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' When chkReservedWord returns 1 for the money field, the user is warned and focus moves back
    ''' to it. The selection is kept and saving is still allowed.
    ''' </summary>
    Private Sub dbMoneyField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbMoneyField.SelectedIndexChanged

        If chkReservedWord(dbMoneyField.Text) = 1 Then
            MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" + vbCrLf + "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dbMoneyField.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus from the money field to the first RFM border box, borderR5.
    ''' </summary>
    Private Sub dbMoneyField_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dbMoneyField.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            borderR5.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' When chkReservedWord returns 1 for dbRankField, the user is warned and focus moves back to
    ''' it. The selection is kept and saving is still allowed.
    ''' </summary>
    Private Sub dbRankField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRankField.SelectedIndexChanged

        If chkReservedWord(dbRankField.Text) = 1 Then
            MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" + vbCrLf + "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dbRankField.Focus()
        End If

    End Sub

    ''' <summary>
    ''' dbRankField2 gets the same warning as the other combo boxes, but InputDataCheck does not
    ''' require it.
    ''' </summary>
    Private Sub dbRankField2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRankField2.SelectedIndexChanged

        If chkReservedWord(dbRankField2.Text) = 1 Then
            MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" + vbCrLf + "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dbRankField2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' When chkReservedWord returns 1 for the RFM date field, the user is warned and focus moves
    ''' back to it. The selection is kept and saving is still allowed.
    ''' </summary>
    Private Sub dbRFMDateField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMDateField.SelectedIndexChanged
        If chkReservedWord(dbRFMDateField.Text) = 1 Then
            MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" + vbCrLf + "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dbRFMDateField.Focus()
        End If
    End Sub

    ''' <summary>
    ''' dbRFMTableCheck runs before the link field test, so it runs even when the handler then stops
    ''' because dbRFMLinkField is empty. The cursor is restored on the early exit as well as on both
    ''' later branches.
    ''' </summary>
    Private Sub dbRFMDateField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMDateField.DropDown
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        dbRFMTableCheck()
        ' The date list is loaded only after a link field has been chosen. An empty link field
        ' stops the handler and moves focus to dbRFMLinkField.
        If dbRFMLinkField.Text = "" Then
            MessageBox.Show("先にリンクフィールドを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            dbRFMLinkField.Focus()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
        Else
            getRFMDateFld()
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' When chkReservedWord returns 1 for dbRFMField, the user is warned and focus moves back to
    ''' it. The selection is kept, and InputDataCheck still requires a value here only when
    ''' OutputTable1 is checked.
    ''' </summary>
    Private Sub dbRFMField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMField.SelectedIndexChanged

        If chkReservedWord(dbRFMField.Text) = 1 Then
            MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" + vbCrLf + "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dbRFMField.Focus()
        End If

    End Sub

End Class
