' Lists the saved analysis rules and lets the user create, copy, edit or delete them. The rules
' live in parallel module-level arrays, where one index holds every setting of one rule. Copy,
' change and double-click each find the selected name's index by a linear scan. They then load
' that slot's connection, table, field, border and 5×5×5 rank-grid values into the AnalysisRule
' dialog, set ArrangeNumber to the slot the dialog should work on, and show the dialog modally.
' New and copy set AddNewRuleFlag to 1 and take a free slot from Arrange_FreeNumber, while change
' and double-click point ArrangeNumber at the existing slot. On closing,
' ClassRegistry.setRuleValue is called and the rule drop-down on TopMain is rebuilt.
Imports System.Data.Odbc

Public Class AnalysisList


    '終了
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click

        ' Any exception while closing is caught and dropped without a message.
        Try

            Me.Close()
        Catch exc As Exception
        End Try
    End Sub

    '新規設定
    Private Sub NewRuleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewRuleButton.Click
        Try

            ' AddNewRuleFlag = 1 and an empty targetRule mark this dialog session as a new rule
            ' that is not tied to any listed name; exceptions in this handler are swallowed
            ' silently.
            AddNewRuleFlag = 1
            targetRule = ""

            ' ランク表は保存先になる空き番号で、空の表から編集する
            ArrangeNumber = Arrange_FreeNumber()
            AnalysisRule.RankClear()
            ' Only the rank grid is reset before the modal dialog opens; the dialog's text and
            ' check fields are not set by this handler.
            AnalysisRule.ShowDialog()
        Catch exc As Exception
        End Try
    End Sub

    '選択した分析設定をコピー
    Private Sub CopyRuleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyRuleButton.Click

        Try
            Dim i As Short
            Dim j, K, l As Byte
            Dim buf, key As String

            ' A selection is required; the check just below also rejects a selected item whose
            ' text is blank.
            If ListView1.SelectedItems.Count = 0 Then
                MessageBox.Show("コピーする設定をリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                targetRule = ListView1.SelectedItems(0).Text
                If targetRule = "" Then
                    MessageBox.Show("コピーする設定をリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            '-- 指定されたnameがどこにも何かに一致しないかチェック --------
            For i = 0 To RuleCount
                ' The linear scan stops at the first slot whose name matches, so with duplicate
                ' names the lowest index wins; with no match the loop ends with i = RuleCount + 1,
                ' and that index is read below.
                If targetRule = AnalysisRuleName(i) Then
                    Exit For
                End If
            Next
            ' The flag is set the same way as for a new rule, so the copy is handled as an
            ' addition, while i still points at the source slot and is only read from.
            AddNewRuleFlag = 1

            ' The copy is edited in the slot Arrange_Addition stores it in; the grid loop below
            ' copies the source's grid there, so the source keeps its own.
            ArrangeNumber = Arrange_FreeNumber()

            With AnalysisRule

                ' Cid takes the source's connection id; no new id is made in this handler.
                Cid = ConID(i)

                ' The name gets the suffix のコピー, so a source named Sales is shown as Salesのコピー,
                ' which differs from the source name as long as no rule already uses it.
                .EditRuleName.Text = AnalysisRuleName(i) + "のコピー"

                .dbFileType.Text = dbFileType(i)
                .dbFileName.Text = dbFileName(i)
                .dbFilePasswd.Text = dbFilePasswd(i)
                .dbServerName.Text = dbServerName(i)
                .dbDatabaseName.Text = dbDatabaseName(i)
                .dbUserID.Text = dbUserID(i)

                ' CheckState is assigned straight from the stored value, so each stored flag has
                ' to be a valid CheckState number (0 unchecked, 1 checked, 2 indeterminate).
                .OutputTable1.CheckState = OutputTable1(i)
                .OutputTable2.CheckState = OutputTable2(i)

                .OutputTable1b.CheckState = OutputTable1b(i)
                .OutputTable2b.CheckState = OutputTable2b(i)
                .StartDate.Text = StartDate(i)

                .chkUseSelectField.CheckState = UseSelectField(i)
                .dbMainTableName.Text = dbMainTableName(i)
                .dbSubTableName.Text = dbSubTableName(i)
                .dbMainLinkField.Text = dbMainLinkField(i)
                .dbCustomerNameField.Text = dbCustomerNameField(i)
                .dbSubLinkField.Text = dbSubLinkField(i)
                .dbRFMField.Text = dbRFMField(i)
                .dbRankField.Text = dbRankField(i)
                .dbSelectField.Text = dbSelectField(i)
                .dbDateField.Text = dbDateField(i)
                .dbMoneyField.Text = dbMoneyField(i)

                .dbRFMTableName.Text = dbRFMTableName(i)
                .dbRFMLinkField.Text = dbRFMLinkField(i)
                .dbRFMSettingIDField.Text = dbRFMSettingIDField(i)
                .dbRFMDateField.Text = dbRFMDateField(i)
                .dbRFMField2.Text = dbRFMField2(i)
                .dbRankField2.Text = dbRankField2(i)

                .chkRFM.CheckState = chkRFM(i)

                '買回率分析
                .chkDecile.CheckState = chkDecile(i)
                .dbDecileTableName.Text = dbDecileTableName(i)
                .dbDecileSettingIDField.Text = dbDecileSettingIDField(i)
                .dbDecileDateField.Text = dbDecileDateField(i)
                .dbDecileSDateField.Text = dbDecileSDateField(i)
                .dbDecileEDateField.Text = dbDecileEDateField(i)
                .dbDecileZoneField.Text = dbDecileZoneField(i)
                .dbDecileUCountField.Text = dbDecileUCountField(i)
                .dbDecileAmountField.Text = dbDecileAmountField(i)
                .dbDecileRateField.Text = dbDecileRateField(i)
                .dbDecileTotalRateField.Text = dbDecileTotalRateField(i)

                ' Five border values per axis (R, F, M) are filled from 5 down to 1 and copied as
                ' text with no range or order check.
                .borderR5.Text = borderR5(i)
                .borderR4.Text = borderR4(i)
                .borderR3.Text = borderR3(i)
                .borderR2.Text = borderR2(i)
                .borderR1.Text = borderR1(i)

                .borderF5.Text = borderF5(i)
                .borderF4.Text = borderF4(i)
                .borderF3.Text = borderF3(i)
                .borderF2.Text = borderF2(i)
                .borderF1.Text = borderF1(i)

                .borderM5.Text = borderM5(i)
                .borderM4.Text = borderM4(i)
                .borderM3.Text = borderM3(i)
                .borderM2.Text = borderM2(i)
                .borderM1.Text = borderM1(i)

                For j = 1 To 5
                    For K = 1 To 5
                        For l = 1 To 5
                            ' The button key is the three loop indices joined as text, for example
                            ' j=2, K=3, l=1 gives 231, so every key is three digits, each from 1
                            ' to 5.
                            key = j & K & l

                            ' The grid copy happens cell by cell inside the colouring loop, 5×5×5
                            ' = 125 cells per slot, before the cell is painted from the source
                            ' value.
                            a(j, K, l, ArrangeNumber) = a(j, K, l, i)
                            ' Each value from 1 to 5 sets one colour; any other value shows the
                            ' cell as unranked.
                            Select Case a(j, K, l, i)
                                Case 1
                                    .bt(key).BackColor = Color.Red
                                Case 2
                                    .bt(key).BackColor = Color.Orange
                                Case 3
                                    .bt(key).BackColor = Color.Yellow
                                Case 4
                                    .bt(key).BackColor = Color.GreenYellow
                                Case 5
                                    .bt(key).BackColor = Color.LightSkyBlue
                                Case Else
                                    .bt(key).BackColor = System.Drawing.SystemColors.Control
                            End Select
                        Next
                    Next
                Next

                ' The handler waits here until the dialog closes; nothing is done afterwards, and
                ' the list is not rebuilt by this handler.
                .ShowDialog()

            End With
        Catch exc As Exception
            ' Every exception, whatever its cause, shows its full text first and then the limit
            ' message, so the second box does not by itself prove that no slot was free.
            MessageBox.Show(exc.ToString)
            MessageBox.Show("設定できる件数は制限がありこれ以上、接続設定を追加することはできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the selected rule for editing in place: unlike the copy handler, ArrangeNumber is the
    ''' rule's own slot and the grid is only painted, not copied.
    ''' </summary>
    Private Sub ChangeRuleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeRuleButton.Click

        Try

            Dim i As Short
            Dim j, K, l As Byte
            Dim buf, key As String

            ' It is cleared first so a name left from an earlier action cannot be used when
            ' nothing is selected.
            targetRule = ""
            If ListView1.SelectedItems.Count > 0 Then
                targetRule = ListView1.SelectedItems(0).Text
            End If
            If targetRule = "" Then
                MessageBox.Show("変更する設定をリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            '-- 指定されたnameがどこにも何かに一致しないかチェック --------
            For i = 0 To RuleCount
                ' This is the same first-match name scan as in the copy handler; the first
                ' matching slot is the one shown.
                If targetRule = AnalysisRuleName(i) Then
                    Exit For
                End If
            Next

            ' ArrangeNumber names the slot found above, so no free slot is taken for an edit.
            ArrangeNumber = i

            With AnalysisRule

                Cid = ConID(i)

                ' The name is shown unchanged, with no suffix as in the copy.
                .EditRuleName.Text = AnalysisRuleName(i)

                .dbFileType.Text = dbFileType(i)
                .dbFileName.Text = dbFileName(i)
                .dbFilePasswd.Text = dbFilePasswd(i)
                .dbServerName.Text = dbServerName(i)
                .dbDatabaseName.Text = dbDatabaseName(i)
                .dbUserID.Text = dbUserID(i)

                .OutputTable1.CheckState = OutputTable1(i)
                .OutputTable2.CheckState = OutputTable2(i)

                .OutputTable1b.CheckState = OutputTable1b(i)
                .OutputTable2b.CheckState = OutputTable2b(i)
                .StartDate.Text = StartDate(i)

                .chkUseSelectField.CheckState = UseSelectField(i)
                .dbMainTableName.Text = dbMainTableName(i)
                .dbSubTableName.Text = dbSubTableName(i)
                .dbMainLinkField.Text = dbMainLinkField(i)
                .dbCustomerNameField.Text = dbCustomerNameField(i)
                .dbSubLinkField.Text = dbSubLinkField(i)
                .dbRFMField.Text = dbRFMField(i)
                .dbRankField.Text = dbRankField(i)
                .dbSelectField.Text = dbSelectField(i)
                .dbDateField.Text = dbDateField(i)
                .dbMoneyField.Text = dbMoneyField(i)

                .dbRFMTableName.Text = dbRFMTableName(i)
                .dbRFMLinkField.Text = dbRFMLinkField(i)
                .dbRFMSettingIDField.Text = dbRFMSettingIDField(i)
                .dbRFMDateField.Text = dbRFMDateField(i)
                .dbRFMField2.Text = dbRFMField2(i)
                .dbRankField2.Text = dbRankField2(i)

                .chkRFM.CheckState = chkRFM(i)

                '買回率分析
                .chkDecile.CheckState = chkDecile(i)
                .dbDecileTableName.Text = dbDecileTableName(i)
                .dbDecileSettingIDField.Text = dbDecileSettingIDField(i)
                .dbDecileDateField.Text = dbDecileDateField(i)
                .dbDecileSDateField.Text = dbDecileSDateField(i)
                .dbDecileEDateField.Text = dbDecileEDateField(i)
                .dbDecileZoneField.Text = dbDecileZoneField(i)
                .dbDecileUCountField.Text = dbDecileUCountField(i)
                .dbDecileAmountField.Text = dbDecileAmountField(i)
                .dbDecileRateField.Text = dbDecileRateField(i)
                .dbDecileTotalRateField.Text = dbDecileTotalRateField(i)

                .borderR5.Text = borderR5(i)
                .borderR4.Text = borderR4(i)
                .borderR3.Text = borderR3(i)
                .borderR2.Text = borderR2(i)
                .borderR1.Text = borderR1(i)

                .borderF5.Text = borderF5(i)
                .borderF4.Text = borderF4(i)
                .borderF3.Text = borderF3(i)
                .borderF2.Text = borderF2(i)
                .borderF1.Text = borderF1(i)

                .borderM5.Text = borderM5(i)
                .borderM4.Text = borderM4(i)
                .borderM3.Text = borderM3(i)
                .borderM2.Text = borderM2(i)
                .borderM1.Text = borderM1(i)

                For j = 1 To 5
                    For K = 1 To 5
                        For l = 1 To 5
                            key = j & K & l

                            ' Values outside 1 to 5 show the cell as unranked.
                            Select Case a(j, K, l, i)
                                Case 1
                                    .bt(key).BackColor = Color.Red
                                Case 2
                                    .bt(key).BackColor = Color.Orange
                                Case 3
                                    .bt(key).BackColor = Color.Yellow
                                Case 4
                                    .bt(key).BackColor = Color.GreenYellow
                                Case 5
                                    .bt(key).BackColor = Color.LightSkyBlue
                                Case Else
                                    .bt(key).BackColor = System.Drawing.SystemColors.Control
                            End Select
                        Next
                    Next
                Next

                ' Any exception in this handler is swallowed without a message, so a failed load
                ' simply shows nothing.
                .ShowDialog()

            End With
        Catch exc As Exception
        End Try


    End Sub

    'クリックで選択された設定を削除する
    Private Sub DeleteRuleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRuleButton.Click

        Try

            Dim i, dp As Short

            ' Unlike the copy handler, a selected item with blank text is not rejected; it goes on
            ' to the name scan.
            If ListView1.SelectedItems.Count = 0 Then
                MessageBox.Show("削除する設定をリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                targetRule = ListView1.SelectedItems(0).Text
            End If

            '削除しますか？
            Dim answer As DialogResult = MessageBox.Show("選択した設定を削除してよろしいですか?", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            ' Only Cancel stops the delete; closing the box from its title bar also returns Cancel
            ' for OKCancel.
            If answer = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            '-- 指定されたnameがどこにも何かに一致しないかチェック --------
            For i = 0 To RuleCount
                ' The first slot with a matching name is the one deleted; with no match the scan
                ' leaves i at RuleCount + 1.
                If targetRule = AnalysisRuleName(i) Then
                    Exit For
                End If
            Next
            ' The slot index goes to Arrange_Delete, whose result is kept in dp;
            ' AnalysisList_Refresh is called only after the delete has returned.
            dp = Arrange_Delete(i)
            AnalysisList_Refresh()
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every close, whichever button or path closed the form; this handler has no Try, so
    ''' an exception here is not caught in it.
    ''' </summary>
    Private Sub AnalysisList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Integer
        ' setRuleValue is called before TopMain's drop-down is cleared and refilled.
        Call ClassRegistry.setRuleValue()

        TopMain.SelectRule.Items.Clear()
        ' This loop scans a fixed range of 0 to ARRAY_MAX rather than RuleCount, and it does not stop at
        ' the first empty name.
        For i = 0 To ARRAY_MAX
            ' Only named slots whose RuleDataCheck equals "0" reach TopMain.SelectRule, while the
            ' list in this form shows every named slot up to the first gap; And evaluates both
            ' conditions for every slot.
            If String.IsNullOrEmpty(AnalysisRuleName(i)) = False And RuleDataCheck(i) = "0" Then
                Dim buf As String
                buf = AnalysisRuleName(i).ToString()
                TopMain.SelectRule.Items.Add(buf)

            End If
        Next
    End Sub


    ''' <summary>
    ''' Fills the two-column list (name, status) from slot 0 upward and stops at the first empty
    ''' name, so slots after a gap are not listed.
    ''' </summary>
    Private Sub AnalysisList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        Dim itm(1) As String
        Dim buf1 As String
        Dim buf2 As String
        ' Only the maximum size is capped, at 579 by 448; no minimum is set here.
        Me.MaximumSize = New System.Drawing.Size(579, 448)

        ListView1.Items.Clear()


        For i = 0 To RuleCount
            ' Len of Nothing is 0, so a slot whose name was never set also ends the loop.
            If Len(AnalysisRuleName(i)) > 0 Then
                buf1 = AnalysisRuleName(i).ToString()

                buf2 = "未完"
                ' A RuleDataCheck value of 1 shows 未完, and every other value, including 0, shows
                ' 完了; the 未完 assigned just above is always overwritten by this If.
                If RuleDataCheck(i) = 1 Then
                    buf2 = "未完"
                Else
                    buf2 = "完了"
                End If


                ' itm is reused for every row; each new ListViewItem takes the two strings as its
                ' name and status columns.
                itm(0) = buf1
                itm(1) = buf2
                ListView1.Items.Add(New ListViewItem(itm))
            Else
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Loads the dialog the same way as the change button, but reads SelectedItems(0) without a
    ''' count check; with no selection it throws and the catch shows the exception text.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        Try

            Dim i As Short
            Dim j, K, l As Byte
            Dim buf, key As String

            targetRule = ListView1.SelectedItems(0).Text
            ' A double-click on an item with blank text is refused with the same message as the
            ' change button.
            If targetRule = "" Then
                MessageBox.Show("変更する設定をリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            '-- 指定されたnameがどこにも何かに一致しないかチェック --------
            For i = 0 To RuleCount
                ' The first matching slot is the one opened, as in the change handler.
                If targetRule = AnalysisRuleName(i) Then
                    Exit For
                End If
            Next

            ' The existing slot is edited in place, as in the change handler, with no free slot
            ' taken.
            ArrangeNumber = i

            With AnalysisRule

                Cid = ConID(i)

                .EditRuleName.Text = AnalysisRuleName(i)

                .dbFileType.Text = dbFileType(i)
                .dbFileName.Text = dbFileName(i)
                .dbFilePasswd.Text = dbFilePasswd(i)
                .dbServerName.Text = dbServerName(i)
                .dbDatabaseName.Text = dbDatabaseName(i)
                .dbUserID.Text = dbUserID(i)

                .OutputTable1.CheckState = OutputTable1(i)
                .OutputTable2.CheckState = OutputTable2(i)

                .OutputTable1b.CheckState = OutputTable1b(i)
                .OutputTable2b.CheckState = OutputTable2b(i)
                .StartDate.Text = StartDate(i)

                .chkUseSelectField.CheckState = UseSelectField(i)
                .dbMainTableName.Text = dbMainTableName(i)
                .dbSubTableName.Text = dbSubTableName(i)
                .dbMainLinkField.Text = dbMainLinkField(i)
                .dbCustomerNameField.Text = dbCustomerNameField(i)
                .dbSubLinkField.Text = dbSubLinkField(i)
                .dbRFMField.Text = dbRFMField(i)
                .dbRankField.Text = dbRankField(i)
                .dbSelectField.Text = dbSelectField(i)
                .dbDateField.Text = dbDateField(i)
                .dbMoneyField.Text = dbMoneyField(i)

                .dbRFMTableName.Text = dbRFMTableName(i)
                .dbRFMLinkField.Text = dbRFMLinkField(i)
                .dbRFMSettingIDField.Text = dbRFMSettingIDField(i)
                .dbRFMDateField.Text = dbRFMDateField(i)
                .dbRFMField2.Text = dbRFMField2(i)
                .dbRankField2.Text = dbRankField2(i)

                .chkRFM.CheckState = chkRFM(i)

                '買回率分析
                .chkDecile.CheckState = chkDecile(i)
                .dbDecileTableName.Text = dbDecileTableName(i)
                .dbDecileSettingIDField.Text = dbDecileSettingIDField(i)
                .dbDecileDateField.Text = dbDecileDateField(i)
                .dbDecileSDateField.Text = dbDecileSDateField(i)
                .dbDecileEDateField.Text = dbDecileEDateField(i)
                .dbDecileZoneField.Text = dbDecileZoneField(i)
                .dbDecileUCountField.Text = dbDecileUCountField(i)
                .dbDecileAmountField.Text = dbDecileAmountField(i)
                .dbDecileRateField.Text = dbDecileRateField(i)
                .dbDecileTotalRateField.Text = dbDecileTotalRateField(i)

                .borderR5.Text = borderR5(i)
                .borderR4.Text = borderR4(i)
                .borderR3.Text = borderR3(i)
                .borderR2.Text = borderR2(i)
                .borderR1.Text = borderR1(i)

                .borderF5.Text = borderF5(i)
                .borderF4.Text = borderF4(i)
                .borderF3.Text = borderF3(i)
                .borderF2.Text = borderF2(i)
                .borderF1.Text = borderF1(i)

                .borderM5.Text = borderM5(i)
                .borderM4.Text = borderM4(i)
                .borderM3.Text = borderM3(i)
                .borderM2.Text = borderM2(i)
                .borderM1.Text = borderM1(i)

                For j = 1 To 5
                    For K = 1 To 5
                        For l = 1 To 5
                            ' Same three-digit key as in the other handlers, so the dialog's bt
                            ' collection is expected to hold keys 111 through 555.
                            key = j & K & l

                            ' Values outside 1 to 5 show the cell as unranked.
                            Select Case a(j, K, l, i)
                                Case 1
                                    .bt(key).BackColor = Color.Red
                                Case 2
                                    .bt(key).BackColor = Color.Orange
                                Case 3
                                    .bt(key).BackColor = Color.Yellow
                                Case 4
                                    .bt(key).BackColor = Color.GreenYellow
                                Case 5
                                    .bt(key).BackColor = Color.LightSkyBlue
                                Case Else
                                    .bt(key).BackColor = System.Drawing.SystemColors.Control
                            End Select
                        Next
                    Next
                Next

                ' Modal; this handler returns only after the dialog closes, and the list is not
                ' rebuilt here.
                .ShowDialog()

            End With
        Catch exc As Exception
            ' Only the exception text is shown here, with no further message.
            MessageBox.Show(exc.ToString)
        End Try

    End Sub

End Class
