' Data utilisation on type "40": the データ活用 button and dialog, the repeat and sleep customers
' (with the customers at the edges of their criteria), and the month and weekday purchase sums.
' The RFM results are put into the test database by SQL, in the table the setting editor creates.
Imports System.IO

''' <summary>
''' xUnit builds a new instance for each test, so the constructor puts every test on the same
''' footing: the sample database, the rows below and the same globals.
''' </summary>
Public Class UtilizingTests

    ''' <summary>The analysis dates of setting 1: the base date is Dates(1), the latest Dates(3).</summary>
    Private Shared ReadOnly Dates As Date() = {#2025-12-31#, #2026-03-31#, #2026-06-30#, #2026-12-15#}

    ''' <summary>Codes of setting 1 at the four dates and purchases up to and including the base date
    ''' (a purchase on the day after does not count).
    ''' Repeat: 1001 yes (F and M up by one, R 4, three purchases with one on the base date);
    ''' 1002 R 3, 1003 F not up, 1004 M not up, 1005 two purchases: no.
    ''' Sleep: 1007 yes (R 4 once, F 3, F and M unchanged), 1012 yes (R 5 on the base date itself);
    ''' 1008 R 4 only before the base date, 1009 F 4, 1010 M changed, 1011 two purchases: no.</summary>
    Private Shared ReadOnly Codes As New Dictionary(Of Integer, Integer()) From {
        {1001, {333, 333, 333, 444}}, {1002, {333, 333, 333, 344}}, {1003, {333, 333, 333, 434}},
        {1004, {333, 333, 333, 443}}, {1005, {333, 333, 333, 444}}, {1006, {555, 555, 555, 555}},
        {1007, {233, 233, 433, 233}}, {1008, {533, 233, 333, 233}}, {1009, {244, 244, 444, 244}},
        {1010, {233, 233, 433, 232}}, {1011, {233, 233, 433, 233}}, {1012, {133, 533, 233, 133}}}

    Public Sub New()
        LoadSampleDb()
        Using cn = OpenTestDb()
            ' Creates the results table in the shape the setting editor gives it. This only
            ' happens if the sample database has not already made it.
            Exec(cn, "CREATE TABLE IF NOT EXISTS `分析結果` (`顧客ID` INT, `設定名ID` INT, `分析日` DATE, `RFM値` INT NULL, `ランク値` CHAR( 1 ) NULL)")
            ' Writes one row per customer and date, 12 × 4 = 48 rows, all under setting ID 1 with
            ' rank 'A'. For example, customer 1007 gets 233, 233, 433 and 233 at the four dates.
            Exec(cn, "INSERT INTO 分析結果 VALUES " & String.Join(",", Codes.SelectMany(Function(c) Enumerable.Range(0, 4).Select(
                 Function(i) String.Format("({0}, 1, '{1:yyyy-MM-dd}', {2}, 'A')", c.Key, Dates(i), c.Value(i))))))
            ' This row belongs to setting 2, at a date not in Dates. The count of four analyses
            ' and DialogRFM's date list show that it is kept apart from setting 1.
            Exec(cn, "INSERT INTO 分析結果 VALUES (1001, 2, '2026-01-15', 111, 'A')")
            ' Removes any sample purchases of these customers, so the three inserted below are
            ' their only ones.
            Exec(cn, "DELETE FROM purchases WHERE customer_id BETWEEN 1001 AND 1012")
            For Each id In Codes.Keys
                ' The third purchase of 1005 and 1011 falls on 2026-04-01, one day after the base
                ' date 2026-03-31. By the base date they have only two purchases, so they drop out
                ' of both lists.
                Dim last = If(id = 1005 Or id = 1011, "2026-04-01", "2026-03-31")
                Exec(cn, String.Format("INSERT INTO purchases (customer_id, purchase_date, amount) VALUES ({0}, '2026-01-10', 1000), ({0}, '2026-02-10', 1000), ({0}, '{1}', 1000)", id, last))
            Next
        End Using
        ' Sets the globals a loaded setting would hold: type "40" on the test DSN, and setting ID
        ' 1 to match the rows above. It also sets the customer, purchase and result table fields.
        FileType = "40" : ServerName = TestDsn : UserID = "rfm" : FilePasswd = "rfm" : Cid = 1
        MainTableName = "customers" : MainLinkField = "customer_id" : CustomerNameField = "customer_name" : RFMField = "rfm_code"
        SubTableName = "purchases" : SubLinkField = "customer_id" : DateField = "purchase_date" : MoneyField = "amount"
        RFMTableName = "分析結果" : RFMLinkField = "顧客ID" : RFMSettingIDField = "設定名ID" : RFMDateField = "分析日" : RFMField2 = "RFM値"
        ' At OutputFlag 2 the repeat and sleep functions are on; the tests switch to 1 to see them
        ' turned off or refused.
        StateRFM = 1 : OutputFlag = 2
    End Sub

    ''' <summary>Answers DialogRFM: the base date as its list gives it, view (0) or CSV (1), OK.</summary>
    Private Shared Sub ChooseBase(f As Form, mode As Integer)
        Dim d = CType(f, DialogRFM)
        ' The dialog must list exactly the four dates of setting 1, oldest first.
        Assert.Equal(Dates.Select(Function(x) x.ToString("yyyy/MM/dd")).ToArray(), d.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        ' Item 1 is 2026/03/31, the base date that the codes and purchases are built around.
        d.OutputDate.Text = d.ListView1.Items(1).Text
        ' Checking Radio2 chooses CSV output; leaving it unchecked shows the result in the grid.
        d.Radio2.Checked = (mode = 1)
        d.OkButton.PerformClick()
    End Sub

    Private Shared Function Ids(rows As IEnumerable) As String()
        ' Takes the first column of table rows or grid rows alike. A grid's new-row placeholder
        ' has no value there and is dropped. CStr turns the IDs into text such as "1001".
        Return rows.Cast(Of Object).Select(Function(r) If(TypeOf r Is DataRow, CType(r, DataRow)(0), CType(r, DataGridViewRow).Cells(0).Value)).
            Where(Function(v) v IsNot Nothing).Select(Function(v) CStr(v)).ToArray()
    End Function

    <Fact>
    Public Sub DataButtonOpensDialogUtilizingWithTheCustomerButtonsOnOnlyFromThreeAnalysesInTheRfmTable()
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        ' Clicks データ活用 and reads whether the dialog has the repeat and sleep buttons on.
        Dim open As Func(Of Boolean()) = Function()
                                             Dim states As Boolean() = Nothing
                                             Using driver As New ModalDriver
                                                 ' The queued action reads the three button states
                                                 ' and closes the dialog, which lets PerformClick
                                                 ' return.
                                                 driver.Then_(Sub(f)
                                                                  Dim d = CType(f, DialogUtilizing)
                                                                  states = {d.RepeatCustomerButton.Enabled, d.SleepCustomerButton.Enabled, d.PurchaseDataButton.Enabled}
                                                                  d.Close()
                                                              End Sub)
                                                 main.ToolStripButton5.PerformClick()
                                                 Assert.Empty(driver.Messages)
                                             End Using
                                             Return states
                                         End Function
        Try
            main.SelectRule.Text = "RFMテーブル出力"
            ' With four analyses of setting 1 and OutputFlag 2, all three buttons are on. The
            ' count ignores the setting-2 row, and the latest date is 2026-12-15.
            Assert.Equal({True, True, True}, open())
            Assert.Equal(4, intAnalysisCount)
            Assert.Equal(Dates(3), RecentAnalysisDate)
            OutputFlag = 1
            ' OutputFlag 1 turns off only the repeat and sleep buttons; purchase data stays
            ' available.
            Assert.Equal({False, False, True}, open())
            OutputFlag = 2
            Using cn = OpenTestDb()
                ' Leaves 2026-06-30 and 2026-12-15, two analyses, fewer than the three the
                ' customer buttons need.
                Exec(cn, "DELETE FROM 分析結果 WHERE 分析日 < '2026-06-30'")
            End Using
            Assert.Equal({False, False, True}, open())
            Assert.Equal(2, intAnalysisCount)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RepeatButtonShowsTheCustomersWhoseFAndMRoseWithRAtLeast4AndThreePurchasesByTheBase()
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            main.SelectRule.Text = "RFMテーブル出力"
            Using driver As New ModalDriver
                ' BeginInvoke delays the click until the dialog's own modal loop runs it. By then
                ' the driver's tick has returned and can answer DialogRFM, which the click opens,
                ' with the base date in view mode.
                driver.Then_(Sub(f) f.BeginInvoke(Sub() CType(f, DialogUtilizing).RepeatCustomerButton.PerformClick())).Then_(Sub(f) ChooseBase(f, 0))
                main.ToolStripButton5.PerformClick()
                ' The driver saw just these two modal forms, in this order, and no message box.
                Assert.Equal({"DialogUtilizing", "DialogRFM"}, driver.Forms.ToArray())
                Assert.Empty(driver.Messages)
            End Using
            Assert.Same(main.dtSetResult.Tables("Result"), main.DataGridView1.DataSource)
            ' Only 1001 qualifies. Its code goes from 333 at the base date to 444 at the latest,
            ' and it has three purchases by 2026-03-31. 1005 has the same codes but two purchases,
            ' and 1006 stays 555 at every date.
            Assert.Equal({"1001"}, Ids(main.dtSetResult.Tables("Result").Rows))
            ' Five columns, the same as the customer columns in the sleep test's CSV header.
            Assert.Equal(5, main.dtSetResult.Tables("Result").Columns.Count)
            Assert.Equal("表示件数：1件", main.SelectRecordCount.Text)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SleepMenuWritesTheCustomersWithRAtLeast4OnceAndFAndMUnchangedToCsv()
        Dim csv = Path.Combine(Path.GetTempPath(), "i9-sleep.csv")
        ' File.Delete does not throw when the file is absent; it only clears a leftover from an
        ' earlier run.
        File.Delete(csv)
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            main.SelectRule.Text = "RFMテーブル出力"
            Using driver As New ModalDriver
                ' Three answers in turn: the base date with CSV output, the file name in the save
                ' dialog, then OK to the closing message box.
                driver.Then_(Sub(f) ChooseBase(f, 1)).Then_(Sub(f) SaveAs(f, csv)).Answer(DialogResult.OK)
                main.mnuSleepCustomer.PerformClick()
                Assert.Equal({"エクスポートが終了しました。"}, driver.Messages)
            End Using
            Dim lines = File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift-jis"))
            ' 1007 reaches R 4 only at 2026-06-30, with F 3 and M 3 throughout; 1012 has R 5 on
            ' the base date. 1008's 5 falls only at 2025-12-31. 1009 has F 4, 1010's M drops to 2,
            ' and 1011 has two purchases.
            Assert.Equal({"customer_id,customer_name,rfm_code,rank_code,select_flag", "1007,山下 拓也,,,0", "1012,坂本 裕子,,,0"}, lines)
        Finally
            main.Dispose()
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub CustomerMenusRefuseWithoutTheRfmTableOrBelowThreeAnalysesAndCancelDoesNothing()
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            main.SelectRule.Text = "RFMテーブル出力"
            Using driver As New ModalDriver
                ' With OutputFlag 1 the repeat menu is refused with a message box; with no action
                ' queued, the driver cancels it.
                OutputFlag = 1
                main.mnuRepeatCustomer.PerformClick()
                OutputFlag = 2
                Using cn = OpenTestDb()
                    ' Moves 2025-12-31 and 2026-03-31 to setting 3, leaving setting 1 with two
                    ' analyses, so the sleep menu is refused with the same message.
                    Exec(cn, "UPDATE 分析結果 SET 設定名ID = 3 WHERE 分析日 <= '2026-03-31'")
                End Using
                main.mnuSleepCustomer.PerformClick()
                Assert.Equal(2, driver.Messages.Count)
                Assert.All(driver.Messages, Sub(m) Assert.Equal("RFMテーブルに出力された3回以上の分析データが必要です。", m))
                ' Both forms are those message boxes; DialogRFM never opened.
                Assert.Equal(2, driver.Forms.Count)
                ' Three analyses again: Cancel in DialogRFM leaves everything as it was.
                Using cn = OpenTestDb()
                    Exec(cn, "UPDATE 分析結果 SET 設定名ID = 1 WHERE 設定名ID = 3")
                End Using
                driver.Then_(Sub(f) CType(f, DialogRFM).RFMCancelButton.PerformClick())
                main.mnuRepeatCustomer.PerformClick()
                ' The third form is DialogRFM, cancelled by the queued action.
                Assert.Equal("DialogRFM", driver.Forms.Last())
                Assert.Equal(3, driver.Forms.Count)
            End Using
            ' After the cancel, the output date keeps Date's default value, no Result table exists
            ' and the grid stays unbound.
            Assert.Equal(CDate("0:00:00"), dtmOutputDate)
            Assert.False(main.dtSetResult.Tables.Contains("Result"))
            Assert.Null(main.DataGridView1.DataSource)
        Finally
            main.Dispose()
        End Try
    End Sub

    ''' <summary>A purchase on the end date counts; one on the day after does not.</summary>
    Private Sub PeriodPurchases()
        Using cn = OpenTestDb()
            ' The 777 falls on 2026-05-15, the end date of both purchase tests; the 999 falls on
            ' the day after. The expected sums use an inclusive BETWEEN, so they count only the
            ' first.
            Exec(cn, "INSERT INTO purchases (customer_id, purchase_date, amount) VALUES (1013, '2026-05-15', 777), (1013, '2026-05-16', 999)")
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseMenuChartsTheMonthAndWeekdaySumsOfThePeriod()
        PeriodPurchases()
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            main.SelectRule.Text = "RFMテーブル出力"
            Using driver As New ModalDriver
                driver.Then_(Sub(f)
                                 Dim d = CType(f, DialogOutput2)
                                 d.StartDate.Value = #2026-02-15# : d.EndDate.Value = #2026-05-15#
                                 ' The chart opens from OK; Cancel is pressed afterwards to close
                                 ' the dialog.
                                 d.OKButton.PerformClick()
                                 d.Output2CancelButton.PerformClick()
                             End Sub)
                main.mnuPurchase.PerformClick()
                ' Processes pending window messages before the chart form is looked up.
                Application.DoEvents()
                Assert.Empty(driver.Messages)
            End Using
            Dim where = " FROM purchases WHERE purchase_date BETWEEN '2026-02-15' AND '2026-05-15'"
            Dim months As New List(Of String), weekdays As New List(Of String)
            For m = 2 To 5
                months.Add(String.Format("2026/{0:00}={1}", m, Scalar("SELECT SUM(amount)" & where & " AND MONTH(purchase_date) = " & m)))
            Next
            For w = 1 To 7
                ' DAYOFWEEK numbers Sunday 1 through Saturday 7, so character w-1 of 日月火水木金土 names
                ' the day. COALESCE makes a weekday with no purchases expect 0.
                weekdays.Add("日月火水木金土".Substring(w - 1, 1) & "=" & CStr(Scalar("SELECT COALESCE(SUM(amount), 0)" & where & " AND DAYOFWEEK(purchase_date) = " & w)))
            Next
            ' Exactly one chart window must be open; Using disposes it after the checks.
            Using f = Application.OpenForms.OfType(Of ChartPurchase)().Single()
                Assert.Equal(months.ToArray(), f.Chart1.Series(0).Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0)).ToArray())
                Assert.Equal(weekdays.ToArray(), f.Chart2.Series(0).Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0)).ToArray())
                ' Four month rows, February to May, and seven weekday rows, not counting each
                ' grid's new-row line.
                Assert.Equal(4, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                Assert.Equal(7, f.DataGridView2.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            End Using
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ChartPurchaseCsvWritesTheMonthTable()
        PeriodPurchases()
        Dim csv = Path.Combine(Path.GetTempPath(), "i9-month.csv")
        File.Delete(csv)
        ' The period is set on the default DialogOutput2 instance for the chart built next to
        ' read.
        ObvoMex.My.MyProject.Forms.DialogOutput2.StartDate.Value = #2026-04-20#
        ObvoMex.My.MyProject.Forms.DialogOutput2.EndDate.Value = #2026-05-15#
        Using f As New ChartPurchase, driver As New ModalDriver
            f.Show()
            ' The save dialog gets the path, then the closing message box gets OK.
            driver.Then_(Sub(d) SaveAs(d, csv)).Answer(DialogResult.OK)
            f.mnuMonthCsv.PerformClick()
            Assert.Equal({"エクスポートが終了しました。"}, driver.Messages)
        End Using
        Dim april = Scalar("SELECT SUM(amount) FROM purchases WHERE purchase_date BETWEEN '2026-04-20' AND '2026-04-30'")
        Dim may = Scalar("SELECT SUM(amount) FROM purchases WHERE purchase_date BETWEEN '2026-05-01' AND '2026-05-15'")
        ' A header, then one row per month of the period, 2026/04 and 2026/05. The file is read as
        ' Shift-JIS; May includes 1013's 777 but not its 999.
        Assert.Equal({"年月,購買金額", "2026/04," & april, "2026/05," & may}, File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift-jis")))
        File.Delete(csv)
    End Sub

End Class
