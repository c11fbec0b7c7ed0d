' The RFM analysis (分析 > RFM分析開始), its summary, the stop button and the deletion of results,
' run through TopMain's own handlers on the test database with a setting chosen in SelectRule.
Imports ObvoMex

Public Class AnalysisTests
    Implements IDisposable

    Private ReadOnly main As TopMain
    Private Const SettingID As Integer = 7

    Public Sub New()
        ResetRegistry()
        LoadSampleDb()
        ' The RFM result table as the setting editor creates it for type "40" (AnalysisRule.LoadAndResultTables.vb)
        Using cn = OpenTestDb()
            Exec(cn, "CREATE TABLE IF NOT EXISTS `分析結果` (`顧客ID` INT, `設定名ID` INT, `分析日` DATE, `RFM値` INT NULL, `ランク値` CHAR( 1 ) NULL ) COMMENT = '分析結果出力テーブル';")
        End Using
        ModeFlag = 0
        main = ObvoMex.My.MyProject.Forms.TopMain
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
        For i = 0 To ARRAY_MAX
            AnalysisRuleName(i) = ""
        Next
        ResetRegistry()
    End Sub

    ''' <summary>
    ''' Stores a setting on the sample tables in slot i, as the setting editor leaves it. Borders
    ''' without gaps: every buying customer gets a code. Rank = the R digit.
    ''' </summary>
    Private Sub StoreSetting(i As Short, out1 As Boolean, out2 As Boolean, rank1 As Boolean, rank2 As Boolean,
                             Optional main_ As String = "customers", Optional sub_ As String = "purchases")
        AnalysisRuleName(i) = "設定" & i : ConID(i) = SettingID + i : RuleDataCheck(i) = "0"
        dbFileType(i) = "40" : dbServerName(i) = TestDsn : dbUserID(i) = "rfm" : dbFilePasswd(i) = "rfm"
        dbMainTableName(i) = main_ : dbMainLinkField(i) = "customer_id" : dbCustomerNameField(i) = "customer_name"
        dbRFMField(i) = "rfm_code" : dbRankField(i) = "rank_code" : dbSelectField(i) = "select_flag"
        dbSubTableName(i) = sub_ : dbSubLinkField(i) = "customer_id" : dbDateField(i) = "purchase_date" : dbMoneyField(i) = "amount"
        dbRFMTableName(i) = "分析結果" : dbRFMLinkField(i) = "顧客ID" : dbRFMSettingIDField(i) = "設定名ID"
        dbRFMDateField(i) = "分析日" : dbRFMField2(i) = "RFM値" : dbRankField2(i) = "ランク値"
        OutputTable1(i) = If(out1, "1", "0") : OutputTable2(i) = If(out2, "1", "0")
        OutputTable1b(i) = If(rank1, "1", "0") : OutputTable2b(i) = If(rank2, "1", "0")
        StartDate(i) = "" : chkRFM(i) = "1" : chkDecile(i) = "0"
        borderR5(i) = 30 : borderR4(i) = 90 : borderR3(i) = 180 : borderR2(i) = 365 : borderR1(i) = 366
        borderF1(i) = 1 : borderF2(i) = 3 : borderF3(i) = 6 : borderF4(i) = 12 : borderF5(i) = 13
        borderM1(i) = 10000 : borderM2(i) = 30000 : borderM3(i) = 60000 : borderM4(i) = 120000 : borderM5(i) = 120001
        For r = 1 To 5 : For f = 1 To 5 : For m = 1 To 5
                    a(r, f, m, i) = CByte(r)
                Next : Next : Next
    End Sub

    ''' <summary>Chooses the setting of slot i in SelectRule, which loads it into the globals.</summary>
    Private Sub Choose(i As Short)
        main.SelectRule.Items.Add(AnalysisRuleName(i))
        main.SelectRule.SelectedIndex = main.SelectRule.Items.Count - 1
    End Sub

    Private Sub ChooseSetting(i As Short, out1 As Boolean, out2 As Boolean, rank1 As Boolean, rank2 As Boolean)
        StoreSetting(i, out1, out2, rank1, rank2)
        Choose(i)
    End Sub

    ''' <summary>Answers DialogAnalysis with the given analysis date and OK.</summary>
    Private Shared Function OnDate(d As Date) As Action(Of Form)
        Return Sub(f)
                   Dim dlg = DirectCast(f, DialogAnalysis)
                   dlg.AnalyzaDate.Value = d
                   dlg.OkButton.PerformClick()
               End Sub
    End Function

    Private Function Run(driver As ModalDriver) As ModalDriver
        Using driver
            main.mnuAnalysisStart_Click(main.mnuAnalysisStart, EventArgs.Empty)
        End Using
        Return driver
    End Function

    Private Shared Function Count(sql As String) As Long
        Return CLng(Scalar(sql))
    End Function

    <Fact>
    Public Sub MasterOnly_WritesCodesAndRanks_ShowsSummary_StartsTrial()
        ChooseSetting(0, True, False, True, False)
        Run(New ModalDriver().Answer(DialogResult.Yes))

        ' 56 customers bought; 1057-1060 did not
        Assert.Equal(56L, Count("SELECT COUNT(*) FROM customers WHERE rfm_code BETWEEN 111 AND 555 AND rank_code = rfm_code DIV 100"))
        Assert.Equal(4L, Count("SELECT COUNT(*) FROM customers WHERE rfm_code = 0 AND customer_id >= 1057"))
        Assert.Equal(0L, Count("SELECT COUNT(*) FROM `分析結果`"))
        ' by hand (days to 2026-12-15, count, sum): 1001 15/37/706,800; 1030 212/34/486,600;
        ' 1035 465/5/27,000; 1050 29/1/2,700; 1055 101/5/426,100; 1020 12/4/50,300
        For Each hand In {({1001, 555}), ({1030, 255}), ({1035, 132}), ({1050, 511}), ({1055, 335}), ({1020, 533})}
            Assert.Equal(hand(1), CInt(Scalar("SELECT rfm_code FROM customers WHERE customer_id = " & hand(0))))
        Next

        Assert.Equal("前回分析日：" & Today.ToString("yyyy/MM/dd"), main.LastUpdate.Text)
        Assert.Equal("全顧客数：60件", main.TotalCount.Text)
        Assert.Equal("分析対象：56件", main.TargetCount.Text)
        Assert.Equal("対象外：4件", main.OtherCount.Text)
        Assert.True(main.ToolStripButton1.Enabled)
        ' trial mode: the run starts the 30-day trial as the decile analysis does
        Assert.Equal(1S, ClassRegistry.getStateValue())
        Assert.Equal(Today.AddDays(30), ClassRegistry.getTrialLimitValue().Date)
    End Sub

    <Fact>
    Public Sub RfmTableOnly_WritesOneRowPerCustomerForTheDate()
        ChooseSetting(0, False, True, False, True)
        Dim d = Today.AddDays(-3)
        Run(New ModalDriver().Then_(OnDate(d)).Answer(DialogResult.Yes))

        Assert.Equal(56L, Count("SELECT COUNT(*) FROM `分析結果` WHERE `設定名ID` = " & SettingID & " AND `分析日` = '" & d.ToString("yyyy-MM-dd") & "' AND `RFM値` BETWEEN 111 AND 555 AND `ランク値` = `RFM値` DIV 100"))
        Assert.Equal(56L, Count("SELECT COUNT(DISTINCT `顧客ID`) FROM `分析結果`"))
        Assert.Equal(0L, Count("SELECT COUNT(*) FROM customers WHERE rfm_code IS NOT NULL"))
        ' R counts from the analysis date: 1001's last purchase is 12 days before it
        Assert.Equal(555, CInt(Scalar("SELECT `RFM値` FROM `分析結果` WHERE `顧客ID` = 1001")))
    End Sub

    <Fact>
    Public Sub Both_WritesTheSameCodesToMasterAndTable_RanksOnlyWhereChosen()
        ChooseSetting(0, True, True, False, False)
        Run(New ModalDriver().Then_(OnDate(Today)).Answer(DialogResult.Yes))

        Assert.Equal(56L, Count("SELECT COUNT(*) FROM customers c JOIN `分析結果` t ON t.`顧客ID` = c.customer_id WHERE t.`RFM値` = c.rfm_code AND c.rank_code IS NULL AND t.`ランク値` IS NULL"))
        Assert.Equal(56L, Count("SELECT COUNT(*) FROM `分析結果`"))
    End Sub

    <Fact>
    Public Sub RunAgainOnTheSameDate_AsksThenReplacesTheRows()
        ChooseSetting(0, False, True, False, False)
        Dim d = Today.AddDays(-1)
        Run(New ModalDriver().Then_(OnDate(d)).Answer(DialogResult.Yes))
        ' No keeps the first run's rows
        Dim driver = Run(New ModalDriver().Then_(OnDate(d)).Answer(DialogResult.No))
        Assert.StartsWith("この設定は、今回と同じ" & d.ToString("yyyy/MM/dd") & "に分析を行っています。", driver.Messages.Last())
        Assert.Equal(56L, Count("SELECT COUNT(*) FROM `分析結果`"))

        Using cn = OpenTestDb()
            Exec(cn, "UPDATE `分析結果` SET `RFM値` = 999")
        End Using
        Run(New ModalDriver().Then_(OnDate(d)).Answer(DialogResult.Yes))
        Assert.Equal(56L, Count("SELECT COUNT(*) FROM `分析結果` WHERE `RFM値` BETWEEN 111 AND 555"))
        Assert.Equal(56L, Count("SELECT COUNT(*) FROM `分析結果`"))
    End Sub

    <Fact>
    Public Sub StopButton_EndsTheRunEarly_AndTheProgramStaysUsable()
        ChooseSetting(0, False, True, False, False)
        ' 中止 (the menu item) is clicked while the 10th customer's progress shows; the click waits
        ' in the message queue until the run lets events through
        Dim h = main.Handle
        AddHandler main.ProgressText.TextChanged, Sub()
                                                      If main.ProgressText.Text.StartsWith("RFM分析中 10 /") Then main.BeginInvoke(New MethodInvoker(Sub() main.mnuStop.PerformClick()))
                                                  End Sub
        Dim driver = Run(New ModalDriver().Then_(OnDate(Today)).Answer(DialogResult.Yes).Answer(DialogResult.OK))

        Assert.Contains("RFM分析を中止しました。", driver.Messages)
        Assert.Equal(10L, Count("SELECT COUNT(*) FROM `分析結果`"))
        ' the stopped run is not recorded, and the buttons are back
        Assert.Equal("前回分析日：未分析", main.LastUpdate.Text)
        Assert.True(main.ToolStripButton1.Enabled And main.mnuAnalysisStart.Enabled And main.mnuDelete.Enabled)
        Assert.Equal("", main.ProgressText.Text)
    End Sub

    <Fact>
    Public Sub DeleteResults_RemovesOnlyTheChosenDate_CancelRemovesNothing()
        ChooseSetting(0, False, True, False, False)
        Using cn = OpenTestDb()
            Exec(cn, "INSERT INTO `分析結果` VALUES (1001, 7, '2026-11-01', 555, NULL), (1002, 7, '2026-11-01', 555, NULL), (1001, 7, '2026-12-01', 555, NULL), (1001, 8, '2026-11-01', 555, NULL)")
        End Using
        Using driver = New ModalDriver().Then_(Sub(f) DirectCast(f, DialogDelete).DeleteCancelButton.PerformClick())
            main.mnuDelete_Click(main.mnuDelete, EventArgs.Empty)
            Assert.Empty(driver.Messages)
        End Using
        Assert.Equal(4L, Count("SELECT COUNT(*) FROM `分析結果`"))

        Dim listed As String() = Nothing
        Using driver = New ModalDriver().Then_(Sub(f)
                                                   Dim dlg = DirectCast(f, DialogDelete)
                                                   listed = dlg.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToArray()
                                                   dlg.ListView1.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "2026/11/01").Selected = True
                                                   dlg.OkButton.PerformClick()
                                               End Sub).Answer(DialogResult.OK)
            main.mnuDelete_Click(main.mnuDelete, EventArgs.Empty)
            Assert.Equal({"指定した分析結果を削除しました。"}, driver.Messages.ToArray())
        End Using
        Assert.Equal({"2026/11/01", "2026/12/01"}, listed.OrderBy(Function(x) x).ToArray())
        ' setting 7's 2026-11-01 rows are gone; its other date and setting 8's row stay
        Assert.Equal(0L, Count("SELECT COUNT(*) FROM `分析結果` WHERE `設定名ID` = 7 AND `分析日` = '2026-11-01'"))
        Assert.Equal(2L, Count("SELECT COUNT(*) FROM `分析結果`"))
    End Sub

    <Fact>
    Public Sub NoSettingChosen_ShowsTheMessage_AndRunsNothing()
        Dim driver = Run(New ModalDriver())
        Assert.Equal({"分析設定名を選択してください。"}, driver.Messages.ToArray())
        Assert.Equal(0L, Count("SELECT COUNT(*) FROM customers WHERE rfm_code IS NOT NULL"))
        Assert.Equal(CDate("1900/01/01"), ClassRegistry.getTrialLimitValue())
    End Sub

    <Fact>
    Public Sub Summary_OfASettingWithoutRun_ShowsNoValuesOfThePreviousSetting()
        ChooseSetting(0, True, False, False, False)
        Run(New ModalDriver().Answer(DialogResult.Yes))
        Assert.Equal("全顧客数：60件", main.TotalCount.Text)
        ChooseSetting(1, True, False, False, False)
        Assert.Equal("前回分析日：未分析", main.LastUpdate.Text)
        Assert.Equal("", main.TotalCount.Text)
        Assert.Equal("", strLastUpdate)
        main.SelectRule.SelectedIndex = 0
        Assert.Equal("分析対象：56件", main.TargetCount.Text)
    End Sub

    ''' <summary>
    ''' Each border of R (days to the analysis date), F (count) and M (sum), as the setting's チェック
    ''' queries band them; a customer in a gap between bands gets no code (0) and no rank. Only rows
    ''' since the start date with an amount of 0 or more count.
    ''' </summary>
    <Fact>
    Public Sub Banding_AtEachBorder()
        Dim t = Today
        Dim expected As New Dictionary(Of Integer, Integer)
        Dim buys As New List(Of String)
        Dim buy = Sub(id As Integer, days As Integer, amount As Integer) buys.Add("(" & id & ",'" & t.AddDays(-days).ToString("yyyy-MM-dd") & "'," & amount & ")")
        ' R borders 10/20/30/40 and R1 = 50: one purchase of 100 (F1, M1)
        Dim rCases = {({0, 511}), ({10, 511}), ({11, 411}), ({20, 411}), ({21, 311}), ({30, 311}), ({31, 211}), ({40, 211}), ({41, 0}), ({49, 0}), ({50, 111}), ({-1, 0})}
        For k = 0 To rCases.Length - 1
            expected(101 + k) = rCases(k)(1) : buy(101 + k, rCases(k)(0), 100)
        Next
        ' F borders 1/2/3/4 and F5 = 6: n purchases of 0 today (R5, M1)
        For Each fc In {({1, 511}), ({2, 521}), ({3, 531}), ({4, 541}), ({5, 0}), ({6, 551})}
            expected(200 + fc(0)) = fc(1)
            For n = 1 To fc(0) : buy(200 + fc(0), 0, 0) : Next
        Next
        ' M borders 100/200/300/400 and M5 = 600: one purchase today (R5, F1)
        Dim mCases = {({100, 511}), ({101, 512}), ({200, 512}), ({201, 513}), ({300, 513}), ({301, 514}), ({400, 514}), ({401, 0}), ({599, 0}), ({600, 515})}
        For k = 0 To mCases.Length - 1
            expected(301 + k) = mCases(k)(1) : buy(301 + k, 0, mCases(k)(0))
        Next
        ' filters: a negative amount and a purchase before the start date do not count; a stale
        ' code of a customer with no purchase in range is cleared
        expected(401) = 511 : buy(401, 0, 100) : buy(401, 0, -50) : buy(401, 200, 1000)
        expected(402) = 0 : buy(402, 200, 1000)
        expected(403) = 0

        Using cn = OpenTestDb()
            Exec(cn, "CREATE TABLE b_cust (customer_id INT PRIMARY KEY, customer_name VARCHAR(20), rfm_code INT, rank_code INT, select_flag INT)")
            Exec(cn, "CREATE TABLE b_buy (customer_id INT, purchase_date DATE, amount INT)")
            Exec(cn, "INSERT INTO b_cust VALUES " & String.Join(",", expected.Keys.Select(Function(id) "(" & id & ",'c',999,9,0)")))
            Exec(cn, "INSERT INTO b_buy VALUES " & String.Join(",", buys))
        End Using
        StoreSetting(0, True, False, True, False, "b_cust", "b_buy")
        StartDate(0) = t.AddDays(-100).ToString("yyyy/MM/dd")
        borderR5(0) = 10 : borderR4(0) = 20 : borderR3(0) = 30 : borderR2(0) = 40 : borderR1(0) = 50
        borderF1(0) = 1 : borderF2(0) = 2 : borderF3(0) = 3 : borderF4(0) = 4 : borderF5(0) = 6
        borderM1(0) = 100 : borderM2(0) = 200 : borderM3(0) = 300 : borderM4(0) = 400 : borderM5(0) = 600
        Choose(0)
        Run(New ModalDriver().Answer(DialogResult.Yes))

        Dim codes As New Dictionary(Of Integer, Integer)
        Using cn = OpenTestDb(), cmd As New Odbc.OdbcCommand("SELECT customer_id, rfm_code, rank_code FROM b_cust", cn), rd = cmd.ExecuteReader()
            While rd.Read()
                codes(rd.GetInt32(0)) = rd.GetInt32(1)
                Assert.Equal(rd.GetInt32(1) \ 100, rd.GetInt32(2))
            End While
        End Using
        Assert.Equal(expected.OrderBy(Function(x) x.Key).ToArray(), codes.OrderBy(Function(x) x.Key).ToArray())
        Assert.Equal("分析対象：" & expected.Values.Where(Function(c) c > 0).Count() & "件", main.TargetCount.Text)
    End Sub

End Class
