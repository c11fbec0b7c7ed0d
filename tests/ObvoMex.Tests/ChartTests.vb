' The chart forms on type "40": each one builds, reads the sample results and binds them to its
' charts. The results are put into the test database by SQL, in the tables the setting editor
' creates for type "40", and the globals are set as the setting load sets them.
Imports System.IO

Public Class ChartTests

    ''' <summary>
    ''' The two analysis dates of setting 1's RFM rows. Index 0 holds each coded customer's own code
    ''' and index 1 the shifted codes. ChartGroup uses index 1 as its chart date, and the trend
    ''' labels are their culture-dependent short date texts.
    ''' </summary>
    Private Shared ReadOnly Dates As Date() = {#2026-06-30#, #2026-12-31#}

    ''' <summary>Sample results: codes in customers, two RFM analyses of setting 1 (and one row of
    ''' setting 2) and one decile analysis; the globals of a type "40" setting.</summary>
    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts from a reloaded sample
        ' database and from these globals.
        LoadSampleDb()
        Using cn = OpenTestDb()
            ' With the sample's customer ids this gives 10 customers coded 555, 20 coded 343 and
            ' 20 coded 121, which are the counts the tests expect. Customers past the last bound
            ' keep a null code.
            Exec(cn, "UPDATE customers SET rfm_code = CASE WHEN customer_id <= 1010 THEN 555 WHEN customer_id <= 1030 THEN 343 WHEN customer_id <= 1050 THEN 121 END")
            Exec(cn, "CREATE TABLE IF NOT EXISTS `分析結果` (`顧客ID` INT, `設定名ID` INT, `分析日` DATE, `RFM値` INT NULL, `ランク値` CHAR( 1 ) NULL)")
            ' First date: each coded customer keeps its master code, giving 555×10, 343×20 and
            ' 121×20.
            Exec(cn, "INSERT INTO 分析結果 SELECT customer_id, 1, '2026-06-30', rfm_code, 'A' FROM customers WHERE rfm_code IS NOT NULL")
            ' Second date: 555 becomes 454 and 121 becomes 111 while 343 stays, giving 454×10,
            ' 343×20 and 111×20.
            Exec(cn, "INSERT INTO 分析結果 SELECT customer_id, 1, '2026-12-31', CASE rfm_code WHEN 555 THEN 454 WHEN 343 THEN 343 ELSE 111 END, 'B' FROM customers WHERE rfm_code IS NOT NULL")
            ' A setting-2 row for customer 1001 on the second date. If a screen ignored the
            ' setting ID, the 343 bar would read 21 and the personal chart would gain a value.
            Exec(cn, "INSERT INTO 分析結果 VALUES (1001, 2, '2026-12-31', 343, 'C')")
            Exec(cn, "CREATE TABLE IF NOT EXISTS `デシル分析結果` (`設定名ID` INT, `分析日` DATE, `期間開始日` DATE NULL, `期間終了日` DATE NULL, `デシル区分` INT NULL, `顧客数` INT NULL, `購買額小計` INT NULL, `構成比率` DOUBLE NULL, `累積比率` DOUBLE NULL)")
            ' Ten zones of six customers each. Zone z gets a subtotal of 1000×(11−z) and a ratio
            ' of 2×(11−z), so zone 1 gives 10000 and 20 and zone 10 gives 1000 and 2; the
            ' cumulative ratio is left at 0.
            Exec(cn, "INSERT INTO デシル分析結果 VALUES " & String.Join(",", Enumerable.Range(1, 10).Select(
                 Function(z) String.Format("(1, '2027-01-05', '2026-01-01', '2026-12-31', {0}, 6, {1}, {2}, 0)", z, 1000 * (11 - z), 2 * (11 - z)))))
        End Using
        ' Cid = 1 makes setting 1 the current one, which is what keeps the setting-2 row out of
        ' the charts.
        FileType = "40" : ServerName = TestDsn : UserID = "rfm" : FilePasswd = "rfm" : Cid = 1
        MainTableName = "customers" : MainLinkField = "customer_id" : CustomerNameField = "customer_name" : RFMField = "rfm_code"
        SubTableName = "purchases" : SubLinkField = "customer_id" : DateField = "purchase_date" : MoneyField = "amount"
        RFMTableName = "分析結果" : RFMLinkField = "顧客ID" : RFMSettingIDField = "設定名ID" : RFMDateField = "分析日" : RFMField2 = "RFM値"
        DecileTableName = "デシル分析結果" : DecileSettingIDField = "設定名ID" : DecileDateField = "分析日"
        DecileSDateField = "期間開始日" : DecileEDateField = "期間終了日" : DecileZoneField = "デシル区分"
        ' b is shared state that holds a 1 for each selected code, indexed by the code itself;
        ' clearing it keeps one test's selection out of the next.
        Array.Clear(b, 0, b.Length)
    End Sub

    ''' <summary>Opens the form: its Load reads the results and binds them; no message box may come up.</summary>
    Private Shared Sub Open(f As Form)
        ' The driver collects the texts of message boxes, and DoEvents lets Load and the messages
        ' it posts run before the check.
        Using driver As New ModalDriver
            f.Show()
            Application.DoEvents()
            Assert.Empty(driver.Messages)
        End Using
    End Sub

    ''' <summary>Draws the chart and returns each series' points as "label=value" texts.</summary>
    Private Shared Function Points(chart As DataVisualization.Charting.Chart) As String()()
        ' Rendering into a throwaway bitmap makes the chart lay out and bind its data, so the
        ' points and axis labels exist before they are read.
        Using bmp As New Bitmap(chart.Width, chart.Height)
            chart.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
        End Using
        ' Returns one array per series in the chart's order, each point as its axis label and
        ' first Y value, e.g. "343=20".
        Return chart.Series.Select(Function(s) s.Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0)).ToArray()).ToArray()
    End Function

    <Fact>
    Public Sub ChartButtonOpensChartCountWithTheSelectedCodesOfTheCustomerMaster()
        ' Selects codes 555 and 343 only, so 121 must stay out of both the chart and the grid.
        b(555) = 1 : b(343) = 1
        ' Sets the global flags that the chart screens read. The expected counts of 10 and 20 come
        ' from the master's codes, not from the results table.
        OutputFlag = 1 : StateRFM = 1 : StateDecile = 0
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            main.SelectRule.Text = "マスター出力"
            Using driver As New ModalDriver
                ' The toolbar button opens ChartCount, and any message box during the click fails
                ' the test.
                main.ToolStripButton6.PerformClick()
                Application.DoEvents()
                Assert.Empty(driver.Messages)
            End Using
            ' Exactly one ChartCount must be open; Using disposes it before the main form.
            Using f = Application.OpenForms.OfType(Of ChartCount)().Single()
                Dim series = Points(f.Chart1)
                Assert.Equal({"顧客数"}, f.Chart1.Series.Select(Function(s) s.Name).ToArray())
                ' Codes come ordered ascending, so 343 precedes 555.
                Assert.Equal({"343=20", "555=10"}, series(0))
                ' The new-row placeholder is excluded, leaving one grid row per selected code.
                Assert.Equal(2, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            End Using
        Finally
            ' Disposing the default instance makes the next access to My.Forms.TopMain build a
            ' fresh form.
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ChartCountCsvWritesTheSelectedCodesOnOdbc()
        ' With only 121 selected, the export must hold exactly its row, counted as 20.
        b(121) = 1
        Dim csv = Path.Combine(Path.GetTempPath(), "i8-count.csv")
        ' The file is removed first so that a file from an earlier run cannot satisfy the check.
        File.Delete(csv)
        Using f As New ChartCount, driver As New ModalDriver
            ' The driver fills the save dialog with the path and answers the completion message
            ' with OK.
            driver.Then_(Sub(d) SaveAs(d, csv)).Answer(DialogResult.OK)
            f.mnuCountCsv_Click(Nothing, EventArgs.Empty)
            Assert.Equal({"CSV形式エクスポートが正常に終了しました"}, driver.Messages)
        End Using
        ' The header is the raw query's column names, and the file is read back as Shift-JIS.
        Assert.Equal({"rfm_code,COUNT(*)", "121,20"}, File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift-jis")))
        File.Delete(csv)
    End Sub

    <Fact>
    Public Sub ChartGroupBarsTheCodesOnTheChartDateAndTheTrendOfThatGroup()
        ' These are the codes of the second date: 454 (10 customers) and 343 (20); 111 is left
        ' out.
        b(454) = 1 : b(343) = 1
        OutputFlag = 2 : StateRFM = 1 : StateDecile = 0      ' results to the RFM table only
        ' On this date the bars are 343=20 and 454=10; counting the setting-2 row would make 343
        ' read 21.
        dtmChartDate = Dates(1)
        Using f As New ChartGroup
            Open(f)
            Assert.Equal({"343=20", "454=10"}, Points(f.Chart1)(0))
            ' The second tab holds the trend grid and the R, F and M charts.
            f.TabControl1.SelectedIndex = 1
            Application.DoEvents()
            ' The four columns are a date column followed by R, F and M, as the change export
            ' below shows.
            Assert.Equal(4, f.DataGridView2.Columns.Count)
            ' The trend follows the 30 customers over both dates: R of 555/343 then 454/343.
            Dim d = Dates.Select(Function(x) x.ToShortDateString()).ToArray()
            ' Each point averages one digit of the group's codes. On the first date R = (10×5 +
            ' 20×3)/30 = 3.667 and on the second (10×4 + 20×3)/30 = 3.333. F is (10×5 + 20×4)/30 =
            ' 4.333 on both dates, and M matches R.
            Assert.Equal({d(0) & "=3.667", d(1) & "=3.333"}, Points(f.ChartR)(0))
            Assert.Equal({d(0) & "=4.333", d(1) & "=4.333"}, Points(f.ChartF)(0))
            Assert.Equal({d(0) & "=3.667", d(1) & "=3.333"}, Points(f.ChartM)(0))
            ' Both exports keep to setting 1, as the screen does.
            Dim csv = Path.Combine(Path.GetTempPath(), "i21-group.csv")
            File.Delete(csv)
            Using driver As New ModalDriver
                driver.Then_(Sub(x) SaveAs(x, csv)).Answer(DialogResult.OK)
                f.mnuCountCsv_Click(Nothing, EventArgs.Empty)
                ' The counts export covers the chart date only, ordered by code, with its own
                ' column headings.
                Assert.Equal({"RFM値,顧客数", "343,20", "454,10"}, File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift-jis")))
                File.Delete(csv)
                ' A second save is queued on the same driver for the change export.
                driver.Then_(Sub(x) SaveAs(x, csv)).Answer(DialogResult.OK)
                f.mnuChangeCsv_Click(Nothing, EventArgs.Empty)
                ' The first field of each line is dropped because it is the date column, whose
                ' text depends on culture.
                Assert.Equal({"R,F,M", "3.667,4.333,3.667", "3.333,4.333,3.333"},
                             File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift-jis")).Select(Function(l) l.Substring(l.IndexOf(","c) + 1)))
            End Using
            File.Delete(csv)
        End Using
    End Sub

    <Fact>
    Public Sub ChartDecileBarsTheTenZonesOfThePeriod()
        ' The period must match the start and end dates stored with the decile rows.
        dtStartDate = #2026-01-01# : dtEndDate = #2026-12-31#
        Using f As New ChartDecile
            Open(f)
            Dim series = Points(f.Chart1)
            Assert.Equal({"構成比率"}, f.Chart1.Series.Select(Function(s) s.Name).ToArray())
            ' Zone z is labelled z with the value 2×(11−z) from the 構成比率 column, running from
            ' "1=20" to "10=2".
            Assert.Equal(Enumerable.Range(1, 10).Select(Function(z) z & "=" & 2 * (11 - z)).ToArray(), series(0))
        End Using
    End Sub

    <Fact>
    Public Sub ChartPersonalShowsTheCustomersRfmOverTheAnalysisDates()
        ' The selected customer is given as text.
        SelectID = "1001"
        Using f As New ChartPersonal
            Open(f)
            Dim series = Points(f.Chart1)
            Assert.Equal("池田 美咲", f.CustomerName.Text)
            Assert.Equal({"R", "F", "M"}, f.Chart1.Series.Select(Function(s) s.Name).ToArray())
            Dim d = Dates.Select(Function(x) x.ToShortDateString()).ToArray()
            ' Customer 1001 held 555 on the first date and 454 on the second, so R and M go 5 then
            ' 4 while F stays 5. The setting-2 row (343) must not show.
            Assert.Equal({d(0) & "=5", d(1) & "=4"}, series(0))
            Assert.Equal({d(0) & "=5", d(1) & "=5"}, series(1))
            Assert.Equal({d(0) & "=5", d(1) & "=4"}, series(2))
        End Using
    End Sub

End Class
