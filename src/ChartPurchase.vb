Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' 月別・曜日別購買金額：DialogOutput2 の対象期間（開始日から終了日まで）の購買金額
''' （SubTableName の MoneyField）を月別と曜日別に合計し、表とチャートに表示する。
''' CSV出力は表示している表を書き出す。
''' </summary>
Public Class ChartPurchase

    ''' <summary>"Month"（年月・購買金額）と "Week"（曜日・購買金額）。</summary>
    Dim dtSetP As New DataSet("Purchase")
    ''' <summary>
    ''' Both fields drop the time of day and are set in Load; SetPurchaseChart reads them for the
    ''' chart titles, so it must run after they are set.
    ''' </summary>
    Dim dtStart As Date
    Dim dtEnd As Date

    Private Sub ChartPurchase_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim tbPurchase As DataTable
        Dim tbMonth As DataTable = dtSetP.Tables.Add("Month")
        Dim tbWeek As DataTable = dtSetP.Tables.Add("Week")
        Dim dtMonth As Date
        Dim dtDate As Date
        Dim i As Integer

        dtStart = DialogOutput2.StartDate.Value.Date
        dtEnd = DialogOutput2.EndDate.Value.Date

        '期間内の月と曜日（購買のない月・曜日も0で表示）
        tbMonth.Columns.Add("年月", GetType(String))
        tbMonth.Columns.Add("購買金額", GetType(Decimal))
        ' Counting from the first day of the start month means that month gets a row even when the
        ' start day comes late in it. For example, a start in November and an end in February give
        ' four rows.
        dtMonth = New Date(dtStart.Year, dtStart.Month, 1)
        Do While dtMonth <= dtEnd
            tbMonth.Rows.Add(dtMonth.ToString("yyyy/MM"), 0)
            dtMonth = dtMonth.AddMonths(1)
        Loop
        tbWeek.Columns.Add("曜日", GetType(String))
        tbWeek.Columns.Add("購買金額", GetType(Decimal))
        For i = 0 To 6
            ' The one-character day names follow DayOfWeek order, with Sunday first, so a
            ' DayOfWeek value can index this table directly.
            tbWeek.Rows.Add("日月火水木金土".Substring(i, 1), 0)
        Next

        '期間内の購買（終了日の購買も含める）
        Try
            ' The upper bound is the day after the end date, compared with "<", so a purchase at
            ' any time on the end date is counted.
            tbPurchase = TopMain.UtilizingQuery("SELECT " & DateField & ", " & MoneyField & " FROM " & TopMain.UtilizingTableName(SubTableName) _
                    & " WHERE " & DateField & ">=? AND " & DateField & "<?", dtStart, dtEnd.AddDays(1))
        Catch ex As Exception
            ' On failure the form stays open with empty charts and tables.
            MessageBox.Show("データベースを開くことが出来ません。データベースの状況を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try

        '月別・曜日別に合計（曜日の行は DayOfWeek の順：日曜が0）
        For Each row As DataRow In tbPurchase.Rows
            ' Rows with no amount are skipped, so they add nothing to either total.
            If IsDBNull(row(1)) Then Continue For
            dtDate = CDate(row(0))
            ' The month offset from the start month picks the row. For example, with a November
            ' start, a purchase in February of the next year gives 1*12 + 2 - 11 = 3, the fourth
            ' row. The query keeps dates inside the period, so the index matches a row built
            ' above.
            i = (dtDate.Year - dtStart.Year) * 12 + dtDate.Month - dtStart.Month
            tbMonth.Rows(i)(1) = tbMonth.Rows(i)(1) + CDec(row(1))
            ' DayOfWeek converts to its number, 0 for Sunday through 6 for Saturday, and picks the
            ' matching weekday row.
            tbWeek.Rows(dtDate.DayOfWeek)(1) = tbWeek.Rows(dtDate.DayOfWeek)(1) + CDec(row(1))
        Next

        SetPurchaseChart(Chart1, DataGridView1, tbMonth, "月別購買金額")
        SetPurchaseChart(Chart2, DataGridView2, tbWeek, "曜日別購買金額")

    End Sub

    ''' <summary>
    ''' 表と縦棒グラフに集計表を結びつける（列0がX、列1「購買金額」がY）。
    ''' </summary>
    Private Sub SetPurchaseChart(ByVal objChart As Chart, ByVal objGrid As DataGridView, ByVal tb As DataTable, ByVal strTitle As String)

        objGrid.DataSource = tb
        objGrid.Columns(0).Width = 70
        objGrid.Columns(1).Width = 100
        objGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' "#,0" shows thousands separators and no decimal places.
        objGrid.Columns(1).DefaultCellStyle.Format = "#,0"

        With objChart
            .Series.Clear()
            .DataSource = tb

            ' Each call adds a title, and the next line styles only the first one, so this expects
            ' one call per chart.
            .Titles.Add(strTitle & "（" & dtStart.ToShortDateString() & "～" & dtEnd.ToShortDateString() & "）")
            .Titles(0).Font = New Font("Meiryo UI", 11, FontStyle.Regular)
            .ChartAreas(0).AxisX.TitleFont = New Font("Meiryo UI", 10, FontStyle.Regular)
            .ChartAreas(0).AxisY.TitleFont = New Font("Meiryo UI", 10, FontStyle.Regular)

            .Legends(0).Enabled = False
            .Series.Add("購買金額")
            .Series("購買金額").ChartType = SeriesChartType.Column
            .Series("購買金額").XValueMember = tb.Columns(0).ColumnName
            ' Indexed X values place the text labels by row order with equal spacing.
            .Series("購買金額").IsXValueIndexed = True
            .Series("購買金額").YValueMembers = "購買金額"

            .ChartAreas(0).AxisX.Title = tb.Columns(0).ColumnName
            ' An interval of 1 shows the label of every month or weekday.
            .ChartAreas(0).AxisX.Interval = 1
            .ChartAreas(0).AxisY.Title = "購買金額"
            .ChartAreas(0).AxisY.TextOrientation = TextOrientation.Stacked

            .DataBind()
        End With

    End Sub

    Private Sub mnuMonthCsv_Click(sender As System.Object, e As System.EventArgs) Handles mnuMonthCsv.Click
        ' The table names passed here must match the names used in Load.
        PurchaseCsv("Month", "月別購買金額")
    End Sub

    Private Sub mnuWeekCsv_Click(sender As System.Object, e As System.EventArgs) Handles mnuWeekCsv.Click
        PurchaseCsv("Week", "曜日別購買金額")
    End Sub

    ''' <summary>
    ''' 表示している集計表（"Month" か "Week"）をCSVファイルに出力する。
    ''' </summary>
    Private Sub PurchaseCsv(ByVal strMember As String, ByVal strName As String)

        Dim sDialog As New SaveFileDialog()
        sDialog.Title = "CSV形式エクスポートファイルの保存"
        sDialog.FileName = strName & Now.ToString("yyyyMMdd") & ".csv"
        sDialog.Filter = "テキスト ファイル|*.txt;*.csv|すべてのファイル|*.*"
        ' FilterIndex counts from 1, so 2 selects the all-files filter.
        sDialog.FilterIndex = 2
        sDialog.RestoreDirectory = True

        If sDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' An existing file at the chosen path is removed before the export writes to it.
        System.IO.File.Delete(sDialog.FileName)
        ExportCSV(dtSetP, strMember, sDialog.FileName) 'CSV出力
        sDialog.Dispose()

        MessageBox.Show("エクスポートが終了しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub mnuExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

End Class
