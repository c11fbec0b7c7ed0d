Option Strict Off
Option Explicit On
Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region "分析設定の選択"

    '''<summary>
    '''分析設定の一覧を開く
    '''</summary>
    Private Sub mnuSetRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetRule.Click, ToolStripButton7.Click
        ' The list is shown modally, so the lines below run only after it closes.
        AnalysisList.ShowDialog()

        ' 一覧の FormClosed が SelectRule を詰め直すと選択は外れる(表示名は残る)。一覧での編集は
        ' ArrangeNumber・Cid も動かすので、表示中の設定が残っていれば読み込み直し、
        ' なければ空欄にして前の設定の値を残さない
        SelectRule.SelectedIndex = SelectRule.Items.IndexOf(SelectRule.Text)
        ' IndexOf returns -1 when the displayed name is no longer among the items. In that case
        ' the text and the cell selection are cleared.
        If SelectRule.SelectedIndex < 0 Then
            SelectRule.Text = ""
            TopMainAllClear()
        End If
    End Sub

    '''<summary>
    '''選択された分析設定を、各処理が参照するグローバル変数に読み込む
    '''</summary>
    Private Sub SelectRule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectRule.SelectedIndexChanged
        Dim i As Short

        ' This is a linear search for the slot whose name matches the combo text. Empty names are
        ' skipped, so empty text never matches an unused slot.
        For i = 0 To ARRAY_MAX
            If Not String.IsNullOrEmpty(AnalysisRuleName(i)) AndAlso AnalysisRuleName(i) = SelectRule.Text Then
                Exit For
            End If
        Next
        ' A For loop that runs to completion leaves i at ARRAY_MAX + 1, so this means no match.
        ' The globals then keep the previous setting's values.
        If i > ARRAY_MAX Then Exit Sub

        ' ArrangeNumber is the slot index and serves as the last subscript of a when the selection
        ' code looks up ranks.
        ArrangeNumber = i
        Cid = ConID(i)

        ' データベース
        FileType = dbFileType(i)
        FileName = dbFileName(i)
        FilePasswd = dbFilePasswd(i)
        ServerName = dbServerName(i)
        DatabaseName = dbDatabaseName(i)
        UserID = dbUserID(i)

        ' 顧客マスター・購買履歴
        MainTableName = dbMainTableName(i)
        SubTableName = dbSubTableName(i)
        MainLinkField = dbMainLinkField(i)
        CustomerNameField = dbCustomerNameField(i)
        RFMField = dbRFMField(i)
        RankField = dbRankField(i)
        SelectField = dbSelectField(i)
        SubLinkField = dbSubLinkField(i)
        DateField = dbDateField(i)
        MoneyField = dbMoneyField(i)

        ' RFMテーブル
        RFMTableName = dbRFMTableName(i)
        RFMLinkField = dbRFMLinkField(i)
        RFMSettingIDField = dbRFMSettingIDField(i)
        RFMDateField = dbRFMDateField(i)
        RFMField2 = dbRFMField2(i)
        RankField2 = dbRankField2(i)

        ' デシルテーブル
        DecileTableName = dbDecileTableName(i)
        DecileSettingIDField = dbDecileSettingIDField(i)
        DecileDateField = dbDecileDateField(i)
        DecileSDateField = dbDecileSDateField(i)
        DecileEDateField = dbDecileEDateField(i)
        DecileZoneField = dbDecileZoneField(i)
        DecileUCountField = dbDecileUCountField(i)
        DecileAmountField = dbDecileAmountField(i)
        DecileRateField = dbDecileRateField(i)
        DecileTotalRateField = dbDecileTotalRateField(i)

        ' Val turns the stored text into a number, and non-numeric text gives 0.
        ' AnalysisTargetSelect refuses to run when both values are 0.
        StateRFM = Val(chkRFM(i))
        StateDecile = Val(chkDecile(i))

        ' 閾値
        lngR5 = borderR5(i)
        lngR4 = borderR4(i)
        lngR3 = borderR3(i)
        lngR2 = borderR2(i)
        lngR1 = borderR1(i)
        lngF5 = borderF5(i)
        lngF4 = borderF4(i)
        lngF3 = borderF3(i)
        lngF2 = borderF2(i)
        lngF1 = borderF1(i)
        lngM5 = borderM5(i)
        lngM4 = borderM4(i)
        lngM3 = borderM3(i)
        lngM2 = borderM2(i)
        lngM1 = borderM1(i)

        ' 出力先 1:顧客マスターのみ 2:RFMテーブルのみ 3:両方
        OutputFlag = 0
        ' The two flags add together. For example, both set to "1" gives 1 + 2 = 3, and neither
        ' gives 0. AnalysisTargetSelect skips the output-date dialog only when the value is
        ' exactly 1.
        If OutputTable1(i) = "1" Then OutputFlag = OutputFlag + 1
        If OutputTable2(i) = "1" Then OutputFlag = OutputFlag + 2

        ' The cell selection is cleared before the results are redrawn, because the ranks in a are
        ' read through the new ArrangeNumber.
        TopMainAllClear()
        AnalysisResultDisplay()
    End Sub

#End Region

End Class
