' Decile analysis: 分析 > デシル分析開始 / ToolStripButton8 open DialogDecile, whose OK runs
' Module_Decile.DecileAnalysis on the chosen period and writes ten zone rows to the decile table.
Imports System.Data.Odbc

Public Class DecileTests

    ''' <summary>
    ''' This is the same table the chart tests create; each test here makes its own.
    ''' </summary>
    Private Const Table As String = "デシル分析結果"

    ''' <summary>The sample database, the decile table of AnalysisRule (type 40) and a setting on it.</summary>
    Private Shared Function MainWithSetting(decile As Short) As TopMain
        ' The table below is created without IF NOT EXISTS, so this relies on LoadSampleDb giving
        ' a database without it.
        LoadSampleDb()
        Using cn = OpenTestDb()
            Exec(cn, "CREATE TABLE `" & Table & "` (`設定名ID` INT, `分析日` DATE, `期間開始日` DATE NULL, `期間終了日` DATE NULL, " &
                     "`デシル区分` INT NULL, `顧客数` INT NULL, `購買額小計` INT NULL, `構成比率` DOUBLE NULL, `累積比率` DOUBLE NULL)")
        End Using
        FileType = "40" : ServerName = TestDsn : UserID = "rfm" : FilePasswd = "rfm"
        SubTableName = "purchases" : SubLinkField = "customer_id" : DateField = "purchase_date" : MoneyField = "amount"
        DecileTableName = Table : DecileSettingIDField = "設定名ID" : DecileDateField = "分析日"
        DecileSDateField = "期間開始日" : DecileEDateField = "期間終了日" : DecileZoneField = "デシル区分"
        DecileUCountField = "顧客数" : DecileAmountField = "購買額小計" : DecileRateField = "構成比率" : DecileTotalRateField = "累積比率"
        ' Rows are written with setting ID 7, which Rows filters on. Passing 0 for decile switches
        ' decile analysis off for the setting and brings up the disabled message.
        Cid = 7 : StateDecile = decile
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        ' A non-empty setting name counts as a selected setting; an empty one brings up the
        ' message asking for a setting name.
        main.SelectRule.Text = "デシル試験"
        Return main
    End Function

    ''' <summary>The error of the last OK click in DialogDecile, if any.</summary>
    Private Shared okError As Exception

    ''' <summary>
    ''' Sets the period in DialogDecile and clicks OK once the driver's turn is over; a dialog that
    ''' OK left open (an error) is cancelled, so the test fails instead of waiting.
    ''' </summary>
    Private Shared Function Period(s As Date, e As Date) As Action(Of Form)
        ' okError is reset when the action is built, so an error from an earlier test cannot leak
        ' into this one's assertion.
        okError = Nothing
        Return Sub(f)
                   Dim d = CType(f, DialogDecile)
                   d.StartDate.Value = s
                   d.EndDate.Value = e
                   ' Posting the click lets the driver's callback return first, so OK and any box
                   ' it raises run in the dialog's own modal loop.
                   d.BeginInvoke(New MethodInvoker(
                       Sub()
                           Try
                               d.OKButton.PerformClick()
                           Catch ex As Exception
                               ' The exception is thrown on the posted message rather than on the
                               ' test's stack, so it is kept for the test to assert on.
                               okError = ex
                           End Try
                           ' A dialog still shown after OK is cancelled so that ShowDialog returns
                           ' and the test does not hang.
                           If Not d.IsDisposed AndAlso d.Visible Then d.DialogResult = DialogResult.Cancel
                       End Sub))
               End Sub
    End Function

    Private Shared Function Rows(s As String, e As String) As Integer
        ' Counts the rows of setting 7 for one period, comparing the dates as yyyy-MM-dd text.
        Return CInt(Scalar("SELECT COUNT(*) FROM `" & Table & "` WHERE `設定名ID`=7 AND `期間開始日`='" & s & "' AND `期間終了日`='" & e & "'"))
    End Function

    <Fact>
    Public Sub MenuRunsDecileOfPeriodIntoTenZones()
        Dim main = MainWithSetting(1)
        Try
            Using drv = New ModalDriver().Then_(Period(#2026-01-01#, #2026-12-31#))
                main.mnuDecile.PerformClick()
                ' Only DialogDecile is shown, since a first run of a period raises no message box.
                Assert.Equal({"DialogDecile"}, drv.Forms.ToArray())
            End Using
            Assert.Null(okError)
            ' The program's bounds are exclusive on both ends.
            Dim buyers = CInt(Scalar("SELECT COUNT(DISTINCT customer_id) FROM purchases WHERE purchase_date > '2026-01-01' AND purchase_date < '2026-12-31'"))
            Dim sales = CLng(Scalar("SELECT SUM(amount) FROM purchases WHERE purchase_date > '2026-01-01' AND purchase_date < '2026-12-31'"))
            Assert.Equal(10, Rows("2026-01-01", "2026-12-31"))
            ' The zone counts add up to the number of buyers, so each buyer falls in exactly one
            ' zone.
            Assert.Equal(buyers, CInt(Scalar("SELECT SUM(`顧客数`) FROM `" & Table & "`")))
            Assert.Equal(sales, CLng(Scalar("SELECT SUM(`購買額小計`) FROM `" & Table & "`")))
            ' The ratios are rounded, so their sum may fall just short of 100.
            Assert.InRange(CDbl(Scalar("SELECT SUM(`構成比率`) FROM `" & Table & "`")), 99.9, 100.0)
            ' The last zone's cumulative ratio must reach exactly 100.
            Assert.Equal(100.0, CDbl(Scalar("SELECT `累積比率` FROM `" & Table & "` WHERE `デシル区分`=10")))
            ' The analysis date written is today.
            Assert.Equal(Date.Today, CDate(Scalar("SELECT MAX(`分析日`) FROM `" & Table & "`")))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SamePeriodAgainAsksAndReplacesTheRows()
        Dim main = MainWithSetting(1)
        Try
            Using New ModalDriver().Then_(Period(#2026-03-01#, #2026-09-30#))
                ' The first run of this period asks nothing.
                main.ToolStripButton8.PerformClick()
            End Using
            Assert.Equal(10, Rows("2026-03-01", "2026-09-30"))
            ' For the same period again, the driver answers the confirmation with Yes.
            Using drv = New ModalDriver().Then_(Period(#2026-03-01#, #2026-09-30#)).Answer(DialogResult.Yes)
                main.ToolStripButton8.PerformClick()
                Assert.Contains("既に同じ期間で分析を行っています。", drv.Messages.Single())
            End Using
            Assert.Null(okError)
            ' There are still ten rows, so the old ones were replaced rather than added to.
            Assert.Equal(10, Rows("2026-03-01", "2026-09-30"))
            ' The whole table holds each of the ten zones once.
            Assert.Equal(10, CInt(Scalar("SELECT COUNT(DISTINCT `デシル区分`) FROM `" & Table & "`")))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PeriodWithoutPurchasesSaysSoAndWritesNothing()
        Dim main = MainWithSetting(1)
        Try
            Using drv = New ModalDriver().Then_(Period(#2027-02-01#, #2027-02-28#)).Answer(DialogResult.OK)
                main.mnuDecile.PerformClick()
                Assert.Equal({"指定した期間に購買データがありません。"}, drv.Messages.ToArray())
            End Using
            Assert.Null(okError)
            ' Nothing is written for a period without purchases.
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM `" & Table & "`")))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub NoSettingOrDecileOffOnlyShowsTheMessage()
        Dim main = MainWithSetting(0)
        Try
            ' Two answers are queued in order, one for each message below.
            Using drv = New ModalDriver().Answer(DialogResult.OK).Answer(DialogResult.OK)
                main.mnuDecile.PerformClick()
                ' Clearing the name and turning decile on leaves only the missing setting name to
                ' report.
                main.SelectRule.Text = ""
                StateDecile = 1
                main.ToolStripButton8.PerformClick()
                Assert.Equal({"分析設定でデシル分析が無効になっています。", "分析設定名を選択してください。"}, drv.Messages.ToArray())
                ' Neither click gets as far as the period dialog.
                Assert.DoesNotContain("DialogDecile", drv.Forms)
            End Using
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub FirstRunInTrialModeStartsTheTrial()
        Dim main = MainWithSetting(1)
        Try
            ResetRegistry()
            ' In mode 1 the analysis runs without starting the trial, so the shared registry key
            ' stays absent.
            ModeFlag = 1
            DecileAnalysis(#2026-01-01#, #2026-12-31#)
            Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Pelvolor\Common"))
            ModeFlag = 0
            ' In mode 0 the first analysis starts the trial, writing state 1 and a limit 30 days
            ' ahead.
            DecileAnalysis(#2026-01-01#, #2026-12-31#)
            Using k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Pelvolor\ObvoMex\Setting")
                Assert.Equal("1", CStr(k.GetValue("State")))
            End Using
            Using k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Pelvolor\Common")
                ' The limit is the date's yyyyMMdd text read as a decimal integer and stored as
                ' hexadecimal text.
                Assert.Equal(Convert.ToString(CInt(Date.Now.AddDays(30).ToString("yyyyMMdd")), 16), CStr(k.GetValue("4453")))
            End Using
        Finally
            ' ModeFlag is global, so it is put back even when an assertion fails.
            ModeFlag = 0
            main.Dispose()
        End Try
    End Sub

    ''' <summary>n customers, one purchase each of distinct amounts; the ten zones hold each once.</summary>
    <Theory>
    <InlineData(100)>
    <InlineData(94)>
    <InlineData(25)>
    Public Sub ZonesHoldEveryCustomerOnce(n As Integer)
        Dim main = MainWithSetting(1)
        Try
            Using cn = OpenTestDb()
                ' Replaces all purchases: customer i buys once for 1000 + i inside the period, so
                ' amounts are distinct and rank by i.
                Exec(cn, "DELETE FROM purchases")
                For i = 1 To n
                    Exec(cn, "INSERT INTO purchases (customer_id, purchase_date, amount) VALUES (" & i & ", '2026-05-10', " & (1000 + i) & ")")
                Next
            End Using
            DecileAnalysis(#2026-05-01#, #2026-05-31#)
            ' Zone size is n \ 10 with a floor of 1, so n = 100 gives 10, n = 94 gives 9 and n =
            ' 25 gives 2.
            Dim size = Math.Max(n \ 10, 1)
            Dim counts As New List(Of Integer)
            Using cn = OpenTestDb(), cmd As New OdbcCommand("SELECT `顧客数`, `購買額小計` FROM `" & Table & "` ORDER BY `デシル区分`", cn), r = cmd.ExecuteReader()
                While r.Read()
                    counts.Add(CInt(r.GetValue(0)))
                    ' Zone 1 must hold the size highest spenders, ids n − size + 1 to n. For n =
                    ' 94 that is ids 86 to 94, totalling 9000 + 810 = 9810.
                    If counts.Count = 1 Then Assert.Equal(Enumerable.Range(n - size + 1, size).Sum(Function(i) 1000 + i), CInt(r.GetValue(1)))
                End While
            End Using
            ' The first nine zones hold size customers each and the tenth takes the rest: 94 gives
            ' nine 9s and a 13, and 25 gives nine 2s and a 7.
            Assert.Equal(Enumerable.Repeat(size, 9).Concat({n - 9 * size}).ToArray(), counts.ToArray())
        Finally
            main.Dispose()
        End Try
    End Sub

End Class
