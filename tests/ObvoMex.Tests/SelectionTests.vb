' セルの選択（セル・ランク・クリア）、閲覧表示、CSV出力、フラグ出力、顧客の詳細。
' 分析結果は SQL で用意する: customers.rfm_code と、AnalysisRule.LoadAndResultTables.vb が種類 "40" で作る
' 分析結果・デシル分析結果のテーブル。
Imports System.IO
Imports System.Reflection
Imports System.Text

''' <summary>
''' The tests share module-level state (the slot arrays, the selection array b, the rank grid a) and
''' the default TopMain instance. Each test therefore rebuilds its data with PrepareResults and
''' ChooseSetting and disposes the form in Finally, so the next test gets a fresh form.
''' </summary>
Public Class SelectionTests

    ''' <summary>
    ''' The ID under which ChooseSetting stores the setting. The setting-8 rows in 分析結果 share a date
    ''' with setting 7, so a view that ignores this ID would return extra customers.
    ''' </summary>
    Private Const SettingID As Integer = 7

    ''' <summary>
    ''' rfm_code: 1001-1008 は 555、1009-1018 は 434、1019-1024 は 523、1025-1032 は 251、1033-1046 は 342、
    ''' 1047-1056 は 111、1057-1060 はなし。分析結果: 設定7の 2026/12/15 は同じコード、2026/06/30 は全員 333、
    ''' 設定8の 2026/12/15 は全員 523。デシル分析結果: 設定7の2つの期間に10行ずつ。
    ''' </summary>
    Private Sub PrepareResults()
        ' Runs first so the rfm_code update and the two result tables below are added on top of
        ' the freshly loaded sample data.
        LoadSampleDb()
        Using cn = OpenTestDb()
            ' The CASE has no ELSE, so customers above 1056 get NULL. That is why 1057-1060 have
            ' no code and are absent from setting 7's rows.
            Exec(cn, "UPDATE customers SET rfm_code = CASE WHEN customer_id <= 1008 THEN 555 WHEN customer_id <= 1018 THEN 434 " &
                     "WHEN customer_id <= 1024 THEN 523 WHEN customer_id <= 1032 THEN 251 WHEN customer_id <= 1046 THEN 342 " &
                     "WHEN customer_id <= 1056 THEN 111 END")
            Exec(cn, "CREATE TABLE `分析結果` (`顧客ID` INT, `設定名ID` INT, `分析日` DATE, `RFM値` INT NULL, `ランク値` CHAR(1) NULL)")
            ' Only customers with a code are copied, giving 56 rows (1001-1056) for this date, one
            ' per customer, with the same code as customers.rfm_code.
            Exec(cn, "INSERT INTO `分析結果` SELECT customer_id, 7, '2026-12-15', rfm_code, NULL FROM customers WHERE rfm_code IS NOT NULL")
            ' The same 56 customers again, all at 333, so reading this date must return 56 rows
            ' whatever cells are selected elsewhere.
            Exec(cn, "INSERT INTO `分析結果` SELECT customer_id, 7, '2026-06-30', 333, NULL FROM customers WHERE rfm_code IS NOT NULL")
            ' Setting 8 takes every customer, NULL codes included, all at 523. A view of 523 on
            ' 2026/12/15 that did not filter by setting would return 60 more rows than the 6
            ' expected.
            Exec(cn, "INSERT INTO `分析結果` SELECT customer_id, 8, '2026-12-15', 523, NULL FROM customers")
            Exec(cn, "CREATE TABLE `デシル分析結果` (`設定名ID` INT, `分析日` DATE, `期間開始日` DATE NULL, `期間終了日` DATE NULL, " &
                     "`デシル区分` INT NULL, `顧客数` INT NULL, `購買額小計` INT NULL, `構成比率` DOUBLE NULL, `累積比率` DOUBLE NULL)")
            ' Ten zones per period. For example, zone 1 of the 2026 period has 10000 in 購買額小計 and
            ' 10 in 累積比率, and zone 10 has 1000 and 100. The two periods differ in 期間開始日
            ' (2026-01-01 and 2025-01-01), which the decile tests pick by.
            For zone = 1 To 10
                Exec(cn, "INSERT INTO `デシル分析結果` VALUES (7, '2026-12-15', '2026-01-01', '2026-12-15', " & zone & ", 6, " & (11 - zone) * 1000 & ", 10, " & zone * 10 & ")")
                Exec(cn, "INSERT INTO `デシル分析結果` VALUES (7, '2025-12-31', '2025-01-01', '2025-12-31', " & zone & ", 5, " & (11 - zone) * 900 & ", 10, " & zone * 10 & ")")
            Next
        End Using
    End Sub

    ''' <summary>
    ''' 分析設定を1つ（スロット0）置き、SelectRule で選ぶ。ランク表: R5 のセルはランク1 … R1 はランク5、333 はランクなし。
    ''' </summary>
    Private Function ChooseSetting(main As TopMain, output1 As String, output2 As String, decile As String) As TopMain
        ' Only slot 0 is used, so the setting is always the first and only item added to
        ' SelectRule below.
        Dim i = 0
        AnalysisRuleName(i) = "テスト設定"
        ConID(i) = SettingID
        ' Type "40" is the kind for which the result tables above are created, and TestDsn points
        ' at the same test database that PrepareResults fills.
        dbFileType(i) = "40" : dbServerName(i) = TestDsn : dbUserID(i) = "rfm" : dbFilePasswd(i) = "rfm"
        dbMainTableName(i) = "customers" : dbMainLinkField(i) = "customer_id" : dbCustomerNameField(i) = "customer_name"
        dbRFMField(i) = "rfm_code" : dbRankField(i) = "rank_code" : dbSelectField(i) = "select_flag"
        dbSubTableName(i) = "purchases" : dbSubLinkField(i) = "customer_id" : dbDateField(i) = "purchase_date" : dbMoneyField(i) = "amount"
        ' 設定画面は、チェックの外れた出力先の欄を空のまま保存する。
        Dim toTable = output2 = "1", toDecile = decile = "1"
        ' When the second output box is off, every RFM-table field is left empty, matching how the
        ' settings screen saves an unchecked output.
        dbRFMTableName(i) = If(toTable, "分析結果", "") : dbRFMLinkField(i) = If(toTable, "顧客ID", "") : dbRFMSettingIDField(i) = If(toTable, "設定名ID", "")
        dbRFMDateField(i) = If(toTable, "分析日", "") : dbRFMField2(i) = If(toTable, "RFM値", "") : dbRankField2(i) = If(toTable, "ランク値", "")
        dbDecileTableName(i) = If(toDecile, "デシル分析結果", "") : dbDecileSettingIDField(i) = If(toDecile, "設定名ID", "") : dbDecileDateField(i) = If(toDecile, "分析日", "")
        dbDecileSDateField(i) = If(toDecile, "期間開始日", "") : dbDecileEDateField(i) = If(toDecile, "期間終了日", "")
        ' chkRFM is always on. chkDecile follows the decile argument, so only callers passing "1"
        ' get the decile table fields.
        chkRFM(i) = "1" : chkDecile(i) = decile
        OutputTable1(i) = output1 : OutputTable2(i) = output2
        ' The rank depends only on the R digit: rank = 6 - r. For example, cell 523 has r = 5,
        ' giving rank 1, and cell 111 has r = 1, giving rank 5.
        For r = 1 To 5
            For f = 1 To 5
                For m = 1 To 5
                    a(r, f, m, i) = CByte(6 - r)
                Next
            Next
        Next
        ' Cell 333 gets 0, which means it belongs to no rank. Clicking it is coloured with
        ' SelectColor, not a rank colour.
        a(3, 3, 3, i) = 0
        main.SelectRule.Items.Add(AnalysisRuleName(i))
        ' Setting SelectedIndex raises the choice in SelectRule, which loads slot 0 into the
        ' globals the view, export and flag code read.
        main.SelectRule.SelectedIndex = main.SelectRule.Items.Count - 1
        ' The same form is returned so a caller can pass the default instance and keep the result
        ' in one statement.
        Return main
    End Function

    ''' <summary>ボタンのクリック（フォームを表示しないので PerformClick は効かない）。</summary>
    Private Shared Sub Click(c As Control)
        ' OnClick is protected, so it is reached by reflection. It raises the Click event and runs
        ' the form's handler exactly as a user click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Function Selected() As Short()
        ' Range(111, 445) spans codes 111 to 555. A code counts as selected when b(code) = 1. The
        ' result is ascending, so expected arrays in the tests are written in ascending order.
        Return Enumerable.Range(111, 445).Where(Function(c) b(c) = 1).Select(Function(c) CShort(c)).ToArray()
    End Function

    Private Shared Function ResultRows(main As TopMain) As DataTable
        ' The "Result" table of dtSetResult is the one the view fills and the grid is bound to.
        ' Every row count in these tests is read from it.
        Return main.dtSetResult.Tables("Result")
    End Function

    ''' <summary>DialogOutput で RFM の分析日を選ぶ（OK）。</summary>
    Private Shared Sub PickDate(f As Form, text As String)
        Dim d = CType(f, DialogOutput)
        ' Single fails the test unless exactly one entry shows that date in yyyy/MM/dd form, so a
        ' missing or duplicated date is caught here.
        d.ListView1.Items.Cast(Of ListViewItem)().Single(Function(it) it.Text = text).Selected = True
        d.OkButton.PerformClick()
    End Sub

    ''' <summary>Mono の保存ダイアログにファイル名を入れて保存ボタンを押す。提案されていたファイル名は suggested に入れる。</summary>
    Private Shared Sub SaveAs(f As Form, file As String, suggested As List(Of String))
        ' The save dialog form keeps its FileDialog in the private field "owner". Reading it gives
        ' access to the file name the program proposed.
        Dim owner = CType(f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), FileDialog)
        ' The proposed name is recorded before it is overwritten, so tests can check its ending
        ' ("R.csv" or "D.csv").
        suggested.Add(owner.FileName)
        Dim field = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
        ' Typing into the dialog's own combo box and pressing its button stands in for a user
        ' choosing the temporary file.
        CType(field("fileNameComboBox"), ComboBox).Text = file
        CType(field("openSaveButton"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub CellClickTogglesThatCellWithItsRankColour()
        PrepareResults()
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            ' Clears selections left by earlier tests. With no setting chosen yet, the following
            ' click must leave b empty.
            Array.Clear(b, 0, b.Length)
            Click(main.btn(523))
            Assert.Empty(Selected())

            ' Output to the customers table only, without the RFM or decile tables.
            ChooseSetting(main, "1", "0", "0")
            Click(main.btn(523))
            Click(main.btn(333))
            ' Cell 333 is selectable even though it has no rank. Both codes appear, in ascending
            ' order.
            Assert.Equal(New Short() {333, 523}, Selected())
            ' 523 is R digit 5, so rank 1, shown in Red.
            Assert.Equal(Color.Red, main.btn(523).BackColor)
            Assert.Equal(main.SelectColor.BackColor, main.btn(333).BackColor)
            ' Neighbouring cell 522 stays at the default colour, so only the clicked cells change.
            Assert.Equal(SystemColors.Control, main.btn(522).BackColor)

            ' A second click on the same cell deselects it and restores its default colour.
            Click(main.btn(523))
            Assert.Equal(New Short() {333}, Selected())
            Assert.Equal(SystemColors.Control, main.btn(523).BackColor)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RankBoxSelectsAndDeselectsTheCellsOfItsRank()
        PrepareResults()
        Dim main = ChooseSetting(ObvoMex.My.MyProject.Forms.TopMain, "1", "0", "0")
        Try
            ' Rank 1 covers the cells with R digit 5, and rank 5 those with R digit 1, per the
            ' grid from ChooseSetting.
            main.rank(1).CheckState = CheckState.Checked
            main.rank(5).CheckState = CheckState.Checked
            ' Codes whose hundreds digit is 1 or 5 and whose other two digits are 1 to 5. That is
            ' 2 × 25 = 50 cells; values such as 160 or 506 are excluded.
            Dim expected = Enumerable.Range(111, 445).Where(Function(c) c \ 100 = 1 Or c \ 100 = 5).
                Where(Function(c) (c \ 10) Mod 10 >= 1 And (c \ 10) Mod 10 <= 5 And c Mod 10 >= 1 And c Mod 10 <= 5).Select(Function(c) CShort(c)).ToArray()
            Assert.Equal(expected, Selected())
            Assert.Equal(Color.Red, main.btn(555).BackColor)
            ' 111 has rank 5, shown in LightSkyBlue.
            Assert.Equal(Color.LightSkyBlue, main.btn(111).BackColor)

            main.rank(1).CheckState = CheckState.Unchecked
            ' Unchecking rank 1 removes every 5xx cell, leaving only the 1xx codes, which are all
            ' below 200.
            Assert.Equal(expected.Where(Function(c) c < 200).ToArray(), Selected())
            Assert.Equal(SystemColors.Control, main.btn(555).BackColor)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ClearEmptiesCellsColoursAndRankBoxes()
        PrepareResults()
        Dim main = ChooseSetting(ObvoMex.My.MyProject.Forms.TopMain, "1", "0", "0")
        Try
            ' Rank 2 is R digit 4, so cells such as 455 are selected and coloured before the
            ' clear.
            main.rank(2).CheckState = CheckState.Checked
            Click(main.btn(333))
            Click(main.SelectClear)
            Assert.Empty(Selected())
            ' Clear also unchecks the rank boxes, not only the cells and their colours.
            Assert.False(main.rank(2).Checked)
            Assert.Equal(SystemColors.Control, main.btn(455).BackColor)
            Assert.Equal(SystemColors.Control, main.btn(333).BackColor)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ViewListsTheCustomersOfTheSelectedCodesAndTheirCount()
        PrepareResults()
        Dim main = ChooseSetting(ObvoMex.My.MyProject.Forms.TopMain, "1", "0", "0")
        Try
            ' 555 covers customers 1001-1008 (8) and 523 covers 1019-1024 (6), so 14 in all.
            Click(main.btn(555))
            Click(main.btn(523))
            main.mnuTargetView.PerformClick()
            ' The rows are sorted here because the view's row order is not what this test checks.
            Dim ids = ResultRows(main).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("customer_id"))).OrderBy(Function(x) x)
            Assert.Equal(Enumerable.Range(1001, 8).Concat(Enumerable.Range(1019, 6)), ids)
            ' The grid shows the Result table itself, so its rows are what the user sees.
            Assert.Same(ResultRows(main), main.DataGridView1.DataSource)
            Assert.Equal("表示件数：14件", main.SelectRecordCount.Text)

            Click(main.SelectClear)
            ' With no cell selected, the view lists every customer (60), including 1057-1060,
            ' which have no code.
            main.ToolStripButton3.PerformClick()
            Assert.Equal(60, ResultRows(main).Rows.Count)
            Assert.Equal("表示件数：60件", main.SelectRecordCount.Text)
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ViewOfAnAnalysisDateReadsThatDateAndSettingOfTheRfmTable()
        PrepareResults()
        ' The second output is on, so viewing first opens the date dialog handled below.
        Dim main = ChooseSetting(ObvoMex.My.MyProject.Forms.TopMain, "1", "1", "0")
        Try
            Click(main.btn(523))
            Using d As New ModalDriver()
                ' On 2026/12/15, setting 7 holds each customer's own code, so 523 matches
                ' 1019-1024. Setting 8's 60 rows at 523 on that date must not appear.
                d.Then_(Sub(f) PickDate(f, "2026/12/15"))
                main.ToolStripButton3.PerformClick()
                ' Pending 0 shows the date dialog actually opened and its action ran.
                Assert.Equal(0, d.Pending)
            End Using
            Dim ids = ResultRows(main).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("customer_id"))).OrderBy(Function(x) x)
            Assert.Equal(Enumerable.Range(1019, 6), ids)

            Click(main.SelectClear)
            Using d As New ModalDriver()
                d.Then_(Sub(f) PickDate(f, "2026/06/30"))
                main.ToolStripButton3.PerformClick()
            End Using
            ' With no cell selected, every setting-7 row of 2026/06/30 is read: 56 rows, all 333.
            Assert.Equal(56, ResultRows(main).Rows.Count)
            Assert.All(ResultRows(main).Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(333, CInt(r("RFM値"))))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ExportWritesTheSelectedRowsAsShiftJisCsv()
        PrepareResults()
        ' A fixed temporary path; the Finally block deletes it.
        Dim file = Path.Combine(Path.GetTempPath(), "i6-selection-export.csv")
        Dim suggested As New List(Of String)
        Dim main = ChooseSetting(ObvoMex.My.MyProject.Forms.TopMain, "1", "1", "0")
        Try
            Click(main.btn(555))
            Using d As New ModalDriver()
                ' The steps run in the order the program shows its windows: date dialog, save
                ' dialog, then OK to the completion message.
                d.Then_(Sub(f) PickDate(f, "2026/12/15")).Then_(Sub(f) SaveAs(f, file, suggested)).Answer(DialogResult.OK)
                main.mnuTargetExport.PerformClick()
                Assert.Equal("エクスポートが終了しました。", d.Messages.Single())
            End Using
            ' The file name the program proposed ends in R.csv for an RFM export.
            Assert.EndsWith("R.csv", suggested.Single())
            Dim lines = System.IO.File.ReadAllLines(file, Encoding.GetEncoding("shift-jis"))
            Assert.StartsWith("RFM値,分析日,customer_id,customer_name,", lines(0))
            ' One header line plus the 8 customers of cell 555.
            Assert.Equal(9, lines.Length)
            ' Customer 1001, whose code is 555, appears with the code after the customer fields.
            Assert.Contains(lines, Function(l) l.Contains(",1001,池田 美咲,555,"))
        Finally
            main.Dispose()
            System.IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub DecileChoiceExportsTheDecileRowsOfTheChosenPeriod()
        PrepareResults()
        Dim file = Path.Combine(Path.GetTempPath(), "i6-selection-decile.csv")
        Dim suggested As New List(Of String)
        Dim main = ChooseSetting(ObvoMex.My.MyProject.Forms.TopMain, "1", "0", "1")
        Try
            Click(main.btn(555))
            Using d As New ModalDriver()
                ' With Yes answered, the view gives the customer rows of 555, as the count below
                ' shows.
                d.Answer(DialogResult.Yes)
                main.ToolStripButton3.PerformClick()
            End Using
            ' 555 covers customers 1001-1008.
            Assert.Equal(8, ResultRows(main).Rows.Count)
            Using d As New ModalDriver()
                ' No comes first, then the decile period is picked by its start date, then the
                ' file is saved and the completion message is answered with OK.
                d.Answer(DialogResult.No).
                  Then_(Sub(f)
                            Dim dlg = CType(f, DialogOutputDecile)
                            dlg.ListView1.Items.Cast(Of ListViewItem)().Single(Function(it) it.Text = "2025/01/01").Selected = True
                            dlg.OkButton.PerformClick()
                        End Sub).
                  Then_(Sub(f) SaveAs(f, file, suggested)).Answer(DialogResult.OK)
                main.ToolStripButton4.PerformClick()
                Assert.Equal(0, d.Pending)
            End Using
            ' A decile export proposes a name ending in D.csv.
            Assert.EndsWith("D.csv", suggested.Single())
            Dim lines = System.IO.File.ReadAllLines(file, Encoding.GetEncoding("shift-jis"))
            Assert.StartsWith("設定名ID,分析日,期間開始日,期間終了日,デシル区分,", lines(0))
            ' One header line and the 10 zones of the chosen period only.
            Assert.Equal(11, lines.Length)
            ' Every data line holds the 2025 start date followed by a space, so none of the 2026
            ' period's rows were written.
            Assert.All(lines.Skip(1), Sub(l) Assert.Contains(",2025/01/01 ", l))
        Finally
            main.Dispose()
            System.IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub DecileTabOfTheOutputDialogExportsThatPeriodAtTheSessionsStart()
        PrepareResults()
        ' dtmOutputDate is set to a time with no date, as it stands at the start of a session.
        dtmOutputDate = CDate("0:00:00")
        Dim file = Path.Combine(Path.GetTempPath(), "i6-selection-decile2.csv")
        Dim suggested As New List(Of String)
        Dim main = ChooseSetting(ObvoMex.My.MyProject.Forms.TopMain, "1", "1", "1")
        Try
            Using d As New ModalDriver()
                d.Then_(Sub(f)
                            Dim dlg = CType(f, DialogOutput)
                            ' The second tab lists the decile periods by start date.
                            dlg.TabControl1.SelectedIndex = 1
                            dlg.ListView2.Items.Cast(Of ListViewItem)().Single(Function(it) it.Text = "2026/01/01").Selected = True
                            dlg.OkButton.PerformClick()
                        End Sub).
                  Then_(Sub(f) SaveAs(f, file, suggested)).Answer(DialogResult.OK)
                ' No cell is selected, and the export still writes the chosen decile period.
                main.mnuTargetExport.PerformClick()
                Assert.Equal(0, d.Pending)
            End Using
            Assert.EndsWith("D.csv", suggested.Single())
            Dim lines = System.IO.File.ReadAllLines(file, Encoding.GetEncoding("shift-jis"))
            ' Header plus 10 zones of the 2026 period.
            Assert.Equal(11, lines.Length)
            Assert.All(lines.Skip(1), Sub(l) Assert.Contains(",2026/01/01 ", l))
        Finally
            main.Dispose()
            System.IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub FlagOutputMarksExactlyTheSelectedCustomers()
        PrepareResults()
        Using cn = OpenTestDb()
            ' Customer 1001 is flagged beforehand. It is not in the expected list, so the output
            ' must clear flags of customers it did not select.
            Exec(cn, "UPDATE customers SET select_flag = 1 WHERE customer_id = 1001")
        End Using
        Dim main = ChooseSetting(ObvoMex.My.MyProject.Forms.TopMain, "1", "0", "0")
        Try
            ' 523 covers 1019-1024 and 111 covers 1047-1056, so 16 customers are flagged.
            Click(main.btn(523))
            Click(main.btn(111))
            Using d As New ModalDriver()
                ' Yes confirms the flag output, and OK closes the completion message checked
                ' below.
                d.Answer(DialogResult.Yes).Answer(DialogResult.OK)
                main.mnuTargetSelect.PerformClick()
                Assert.Equal("フラグ出力が正常に終了しました。", d.Messages.Last())
            End Using
            Assert.Equal("1019,1020,1021,1022,1023,1024,1047,1048,1049,1050,1051,1052,1053,1054,1055,1056",
                         CStr(Scalar("SELECT GROUP_CONCAT(customer_id ORDER BY customer_id) FROM customers WHERE select_flag = 1")))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CustomerClickOpensChartPersonalWithPurchasesAndTotals()
        PrepareResults()
        Dim main = ChooseSetting(ObvoMex.My.MyProject.Forms.TopMain, "1", "0", "0")
        Try
            Click(main.btn(523))
            main.ToolStripButton3.PerformClick()
            ' Kept in grid order, unsorted, so IndexOf gives the row to click for each customer.
            Dim ids = ResultRows(main).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("customer_id"))).ToList()
            ' 二人目は一人目を閉じたあと、同じ実行の中で開く
            For Each id In {1020, ids.First(Function(i) i <> 1020)}
                Dim shown As String = Nothing
                Using d As New ModalDriver()
                    d.Then_(Sub(f)
                                Dim p = CType(f, ChartPersonal)
                                ' The name, purchase count, total and the number of real grid
                                ' rows, captured before closing.
                                shown = p.CustomerName.Text & "|" & p.PurchaseCount.Text & "|" & p.PurchaseTotal.Text & "|" & p.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
                                ' Closing the window lets the cell click return so the loop can go
                                ' on.
                                p.Close()
                            End Sub)
                    ' OnCellContentClick is protected and is invoked directly on column 0 of the
                    ' customer's row.
                    GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                        Invoke(main.DataGridView1, {New DataGridViewCellEventArgs(0, ids.IndexOf(id))})
                End Using
                ' The clicked customer's ID is left in SelectID as text.
                Assert.Equal(CStr(id), SelectID)
                Dim n = CInt(Scalar("SELECT COUNT(*) FROM purchases WHERE customer_id = " & id))
                Dim total = Scalar("SELECT SUM(amount) FROM purchases WHERE customer_id = " & id).ToString()
                ' The window must show the customer's purchase count with 回 and the sum with 円,
                ' and list one grid row per purchase. For example, 3 purchases give "…|3回|…円|3".
                Assert.Equal(CStr(Scalar("SELECT customer_name FROM customers WHERE customer_id = " & id)) & "|" & n & "回|" & total & "円|" & n, shown)
            Next
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ViewWithNoSettingChosenShowsTheProgramsMessage()
        ' No ChooseSetting call, so SelectRule has no item selected.
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            Using d As New ModalDriver()
                main.ToolStripButton3.PerformClick()
                Assert.Equal("分析設定名を選択してください。", d.Messages.Single())
            End Using
        Finally
            main.Dispose()
        End Try
    End Sub

End Class
