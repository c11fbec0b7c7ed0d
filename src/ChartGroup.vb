Imports System
Imports System.IO
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting


''' <summary>
''' Form that charts customer counts by RFM code on dtmChartDate and the average R, F and M scores
''' across analysis dates, and exports either table to CSV.
''' </summary>
Public Class ChartGroup

    ''' <summary>
    ''' These back the charts and grids. dtSetG1 holds the per-code counts on the chart date, and
    ''' dtSetG2 holds the average R, F and M per analysis date. Each is cleared before it is
    ''' refilled.
    ''' </summary>
    Dim dtSetG1 As New DataSet("g1")
    ''' <summary>
    ''' Both DataSets are fields rather than locals because the grids and charts keep their tables
    ''' as data sources after the load routine returns.
    ''' </summary>
    Dim dtSetG2 As New DataSet("g2")

    ''' <summary>
    ''' The program's FileType codes of the database kinds, named as the setting editor lists them;
    ''' MySqlOdbc (40) is the ODBC one.
    ''' </summary>
    Private Enum DatabaseType
        ''' <summary>
        ''' Members of one engine family share a single Case in every Select Case below, so 0 and 1
        ''' both take the Access queries.
        ''' </summary>
        Access2000 = 0
        Access2007 = 1
        SqlServerNT = 20
        SqlServerAuth = 21
        Oracle = 30
        ''' <summary>
        ''' Only this value switches the form to OdbcConnection and OdbcDataAdapter. Value 41 and
        ''' every other kind go through the OLE DB classes.
        ''' </summary>
        MySqlOdbc = 40
        Npgsql = 41
        FileMaker9 = 50
        FileMaker10 = 51
    End Enum


    ''' <summary>
    ''' Runs once when the form loads. It opens one connection, turns the selected codes into a
    ''' WHERE condition and picks the count and trend SQL for the engine. It fills dtSetG1 and shows
    ''' it in DataGridView1 and Chart1, then fills dtSetG2 and shows it in DataGridView2, ChartR,
    ''' ChartF and ChartM. Both fills use the same open connection, which closes after the second
    ''' fill. Only the open step is wrapped in a Try, so an exception from a Fill or from grid and
    ''' chart setup leaves this method.
    ''' </summary>
    Private Sub ChartGroup_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' CntCmd runs the per-code count and DateCmd runs the trend. Typing both as the common
        ' base lets one set of calls serve the ODBC and OLE DB paths.
        Dim CntCmd As DbDataAdapter
        Dim DateCmd As DbDataAdapter
        ' Both stay Nothing when FileType matches none of the Case values below.
        Dim strCountSQL As String = Nothing
        Dim strDateSQL As String = Nothing
        Dim C As Byte
        Dim i As Integer
        Dim F As Byte
        ' Opened here and closed after the trend fill. If opening fails, it is set to Nothing and
        ' the method returns before any query text is built.
        Dim CNN As DbConnection = Nothing
        Dim A As Byte
        Dim strRField As String
        Dim strALL As String
        Dim strName As String

        '■データベースを開く
        If FileType = DatabaseType.MySqlOdbc Then
            ' The connection class follows FileType, and the adapters further down are chosen by
            ' the same test, so the connection and its adapters always come from one provider.
            CNN = New OdbcConnection(setConnectionString)
        Else
            CNN = New OleDbConnection(setConnectionString)
        End If
        Try
            CNN.Open()
        Catch ex As Exception
            ' If the database cannot be opened, the form still opens with empty charts and grids.
            MessageBox.Show("データベースを開くことが出来ません。データベースの状況を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            CNN = Nothing
            Exit Sub
        End Try

        ' An empty string after the loops means no code has a b entry of 1. Every Case below tests
        ' this to choose between the > 110 bound and the explicit OR list.
        strALL = ""
        ' Builds an OR list of every code from 111 to 555 whose b entry is 1. A, C and F supply
        ' the hundreds, tens and units digits, so A=1, C=2, F=3 adds "=123". Digits outside 1 to 5
        ' are never tried.
        For A = 1 To 5
            For C = 1 To 5
                For F = 1 To 5
                    ' Joining three Bytes gives their decimal digits as text. Each runs from 1 to
                    ' 5, so the key always has three characters, from "111" to "555", which makes
                    ' 125 keys in all.
                    strRField = (A & C & F)
                    ' The same three-character text is both the key into b and the number written
                    ' into the SQL.
                    If b(strRField) = 1 Then
                        If strALL = "" Then
                            ' The first match starts the list and each later match is joined with
                            ' OR. Selecting 111 and 235 yields two equality terms, each prefixed
                            ' by the table and field names, with one OR between them.
                            strALL = RFMTableName & "." & RFMField2 & "=" & strRField
                        Else
                            strALL = strALL & " OR " & RFMTableName & "." & RFMField2 & "=" & strRField
                        End If
                    End If
                Next
            Next
        Next

        ' Each Case sets strCountSQL and strDateSQL, and when codes are selected it also sets
        ' strName as the inner query. dtmChartDate and Cid are written into the text directly, not
        ' passed as parameters.
        Select Case FileType '//種類別にデータ抽出に使うSQL文を作成

            ' Access needs date literals wrapped in #. The other engines receive the date
            ' as a quoted string, so the text form of dtmChartDate must be one the database
            ' accepts.
            Case DatabaseType.Access2000, DatabaseType.Access2007
                ' With no code selected, the count takes every code above 110, which covers all
                ' three-digit codes from 111 upward. The trend then averages every row under this
                ' setting ID.
                If strALL = "" Then
                    ' GROUP BY and ORDER BY on the code give one row per code present on the chart
                    ' date, in ascending order, and that order sets the bar order in Chart1. A
                    ' code with no customers on that date produces no row, and a code of 100 or
                    ' less is left out.
                    strCountSQL = "SELECT [" & RFMField2 & "] AS [RFM値],COUNT(*) AS [顧客数] FROM [" & Trim(RFMTableName) & "] WHERE (([" & RFMDateField & "]=#" & dtmChartDate & "#) AND (([" & RFMField2 & "]) > 110) AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY [" & RFMField2 & "] ORDER BY [" & RFMField2 & "]"
                    ' Access takes R, F and M as the first, middle and last characters of
                    ' the code, so 345 gives 3, 4 and 5. This works only while every code has
                    ' exactly three digits.
                    strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(Left(" & RFMField2 & ",1)),3) AS R, ROUND(Avg(Mid(" & RFMField2 & ",2,1)),3) AS F, ROUND(Avg(Right(" & RFMField2 & ",1)),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " GROUP BY [" & RFMDateField & "] ORDER BY [" & RFMDateField & "];"
                Else
                    ' The OR list replaces the > 110 bound, so only selected codes can appear, and
                    ' only those that have customers on the chart date.
                    strCountSQL = "SELECT [" & RFMField2 & "] AS [RFM値],COUNT(*) AS [顧客数] FROM [" & Trim(RFMTableName) & "] WHERE (([" & RFMDateField & "]=#" & dtmChartDate & "#) AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY [" & RFMField2 & "] ORDER BY [" & RFMField2 & "]"

                    ' The subquery picks the customers who held one of the selected codes on the
                    ' chart date. The trend query averages those same customers over every
                    ' analysis date, so it follows one fixed group rather than whoever holds the
                    ' codes on each date.
                    strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "=#" & dtmChartDate & "# AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ")"
                    If intIDFieldType = 0 Then
                        strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(Left(" & RFMField2 & ",1)),3) AS R, ROUND(Avg(Mid(" & RFMField2 & ",2,1)),3) AS F, ROUND(Avg(Right(" & RFMField2 & ",1)),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField & ";"
                    Else
                        strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(Left(" & RFMField2 & ",1)),3) AS R, ROUND(Avg(Mid(" & RFMField2 & ",2,1)),3) AS F, ROUND(Avg(Right(" & RFMField2 & ",1)),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField & ";"
                    End If
                End If
            ' Every Case from here on follows one pattern: the date goes in single quotes and the
            ' codes are split with FLOOR. Apart from one bracketed alias in the SQL Server count
            ' query, the text matches across these Cases.
            Case DatabaseType.SqlServerNT, DatabaseType.SqlServerAuth
                If strALL = "" Then
                    strCountSQL = "SELECT " & RFMField2 & " AS [RFM値],COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND ((" & RFMField2 & ") > 110) AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY " & RFMField2 & " ORDER BY " & RFMField2
                    ' Engines other than Access split the three-digit code by
                    ' arithmetic. For 345, FLOOR(345*0.01)=3 is R, FLOOR((345-300)*0.1)=4 is F,
                    ' and 345-FLOOR(34.5)*10=5 is M. Each average is rounded to three decimals.
                    strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                Else
                    strCountSQL = "SELECT " & RFMField2 & " AS RFM値, COUNT(*) AS 顧客数 FROM " & Trim(RFMTableName) & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY " & RFMField2 & " ORDER BY " & RFMField2

                    ' strName is pasted into the IN clause below, so it must return exactly one
                    ' column, the link field.
                    strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ")"
                    ' The trend keeps this setting's rows whose link value appears in strName,
                    ' then averages them per analysis date. A date on which none of those
                    ' customers has a row produces no row.
                    strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                End If
            ' Oracle gets the same text as the SQL Server Case, except that no alias is bracketed.
            Case DatabaseType.Oracle
                If strALL = "" Then
                    strCountSQL = "SELECT " & RFMField2 & " AS RFM値,COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND ((" & RFMField2 & ") > 110) AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY " & RFMField2 & " ORDER BY " & RFMField2 & ""
                    strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                Else
                    strCountSQL = "SELECT " & RFMField2 & " AS RFM値,COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY " & RFMField2 & " ORDER BY " & RFMField2 & ""

                    strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ")"
                    strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                End If
            ' This Case and the FileMaker one build text identical to the Oracle Case. Each keeps
            ' its own copy, so a change to one engine's SQL has to be repeated in the others.
            Case DatabaseType.MySqlOdbc, DatabaseType.Npgsql
                If strALL = "" Then
                    strCountSQL = "SELECT " & RFMField2 & " AS RFM値,COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND ((" & RFMField2 & ") > 110) AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY " & RFMField2 & " ORDER BY " & RFMField2 & ""
                    strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                Else
                    strCountSQL = "SELECT " & RFMField2 & " AS RFM値,COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY " & RFMField2 & " ORDER BY " & RFMField2 & ""

                    strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ")"
                    strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                End If
            Case DatabaseType.FileMaker9, DatabaseType.FileMaker10
                If strALL = "" Then
                    strCountSQL = "SELECT " & RFMField2 & " AS RFM値,COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND ((" & RFMField2 & ") > 110) AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY " & RFMField2 & " ORDER BY " & RFMField2 & ""
                    strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                Else
                    strCountSQL = "SELECT " & RFMField2 & " AS RFM値,COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ") GROUP BY " & RFMField2 & " ORDER BY " & RFMField2 & ""

                    strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND (" & strALL & ") AND " & RFMSettingIDField & "=" & Cid & ")"
                    strDateSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=" & Cid & " AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                End If
        End Select

        '//RFM値別顧客数グラフ設定
        dtSetG1.Clear()
        ' Fill leaves an already open connection open, so both adapters run on CNN before the
        ' Close further down.
        If FileType = DatabaseType.MySqlOdbc Then
            CntCmd = New OdbcDataAdapter(strCountSQL, CNN)
            DateCmd = New OdbcDataAdapter(strDateSQL, CNN)
        Else
            CntCmd = New OleDbDataAdapter(strCountSQL, CNN)
            DateCmd = New OleDbDataAdapter(strDateSQL, CNN)
        End If
        ' Fill names the result table g1, the name the grid binds to next. Its columns are the
        ' code and the customer count, in that order.
        CntCmd.Fill(dtSetG1, "g1")

        DataGridView1.DataSource = dtSetG1.Tables("g1")

        '///データグリッドビューの列幅指定///
        DataGridView1.Columns(0).HeaderText = "RFM値"
        ' These index-based settings assume the count query returns two columns, code then count.
        ' A column added ahead of them would receive these headers, widths and formats.
        DataGridView1.Columns(1).HeaderText = "顧客数"
        DataGridView1.Columns(0).Width = 70
        DataGridView1.Columns(1).Width = 70

        '//右寄せ
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        '///数を千単位区切りに///
        DataGridView1.Columns(1).DefaultCellStyle.Format = "#,0"

        ' Reused below as each series name, which is also the name of the data column that series
        ' reads.
        Dim strTableName As String = String.Empty

        With Chart1
            .Series.Clear()
            ' The chart reads the data only when DataBind runs, after every series has its members
            ' set.
            .DataSource = dtSetG1

            ' チャートにタイトルを追加する
            .Titles.Add("RFM値 & 顧客数")
            .Titles(0).Font = New System.Drawing.Font("Meiryo UI", 11.0!, System.Drawing.FontStyle.Regular)

            .ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Meiryo UI", 10.0!, System.Drawing.FontStyle.Regular)
            .ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Meiryo UI", 10.0!, System.Drawing.FontStyle.Regular)

            Dim intCCount As Integer
            ' Adds one series for each column after the first. The count query returns only the
            ' customer count, so Chart1 gets a single series, and the legend is hidden.
            For intCCount = 1 To dtSetG1.Tables(0).Columns.Count - 1
                ' For Chart1 this is the count alias, so the single series is named after the
                ' count column.
                strTableName = dtSetG1.Tables(0).Columns(intCCount).ColumnName.ToString

                .Legends(0).Enabled = False

                .Series.Add(strTableName)
                .Series(strTableName).ChartType = DataVisualization.Charting.SeriesChartType.Column
                ' The X values always come from the first column, the code, whichever column
                ' supplies the Y values.
                .Series(strTableName).XValueMember = dtSetG1.Tables(0).Columns(0).ColumnName.ToString
                ' Indexed X values place the codes side by side in result order. 155 and 211 sit
                ' next to each other instead of 56 units apart.
                .Series(strTableName).IsXValueIndexed = True
                .Series(strTableName).YValueMembers = strTableName

            Next intCCount
            .ChartAreas(0).AxisX.Title = "RFM値"
            ' Interval 1 labels every code instead of letting the chart thin out the labels.
            .ChartAreas(0).AxisX.Interval = 1

            .ChartAreas(0).AxisY.Title = "顧客数"

            ' Stacked orientation writes the axis title one character above the next, down the
            ' vertical axis.
            .ChartAreas(0).AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Stacked
            .DataBind()

        End With

        dtSetG2.Clear()
        ' The trend table has the date in column 0 and R, F and M in columns 1 to 3. ChartR,
        ' ChartF and ChartM bind to those positions, so changing the SELECT order swaps the
        ' charts.
        DateCmd.Fill(dtSetG2, "g2")
        ' Nothing below touches the database, so from here the grids and charts work only from the
        ' filled DataSets.
        CNN.Close()

        ' Mono は非表示タブ上のグリッドをウィンドウ作成時に再バインドし、AllCells の列幅計算で失敗するため先に作る
        Dim hGrid2 As IntPtr = DataGridView2.Handle
        DataGridView2.DataSource = dtSetG2.Tables("g2")
        DataGridView2.AllowUserToResizeRows = False
        ' Columns size to their content, so the date and the three-decimal averages are not cut
        ' off.
        DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' ChartR, ChartF and ChartM are set up alike. They differ only in the column they plot: 1,
        ' 2 and 3.
        With ChartR
            .Series.Clear()
            .DataSource = dtSetG2

            ' チャートにタイトルを追加する
            .Titles.Add("RFM値 & 顧客数")
            .Titles(0).Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular)

            .ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular)
            .ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular)

            ' The loop runs once, and its bounds select column 1, the R average, as this chart's
            ' only series.
            For intCCount = 1 To 1
                ' The alias R from the trend query becomes the series name and its Y column.
                strTableName = dtSetG2.Tables(0).Columns(intCCount).ColumnName.ToString

                .Legends(0).Enabled = False

                .Series.Add(strTableName)
                ' Series.Clear removed the designer's Line series, so this chart draws columns.
                .Series(strTableName).ChartType = DataVisualization.Charting.SeriesChartType.Column
                .Series(strTableName).XValueMember = dtSetG2.Tables(0).Columns(0).ColumnName.ToString
                ' As on Chart1, indexed X values give each analysis date an equal slot, however
                ' far apart the dates are.
                .Series(strTableName).IsXValueIndexed = True
                .Series(strTableName).YValueMembers = strTableName

            Next intCCount
            ' The X axis shows the dates from column 0, one bar per date in query order, which
            ' ascends by date.
            .ChartAreas(0).AxisX.Title = "分析日"
            .ChartAreas(0).AxisX.Interval = 1

            .ChartAreas(0).AxisY.Title = "RFM値"

            .ChartAreas(0).AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Stacked
            .DataBind()

        End With

        With ChartF
            .Series.Clear()
            .DataSource = dtSetG2

            ' チャートにタイトルを追加する
            .Titles.Add("RFM値 & 顧客数")
            .Titles(0).Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular)

            .ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular)
            .ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular)

            ' Bounds 2 To 2 pick the F average.
            For intCCount = 2 To 2
                strTableName = dtSetG2.Tables(0).Columns(intCCount).ColumnName.ToString

                .Legends(0).Enabled = False

                .Series.Add(strTableName)
                .Series(strTableName).ChartType = DataVisualization.Charting.SeriesChartType.Column
                .Series(strTableName).XValueMember = dtSetG2.Tables(0).Columns(0).ColumnName.ToString
                .Series(strTableName).IsXValueIndexed = True
                .Series(strTableName).YValueMembers = strTableName

            Next intCCount
            .ChartAreas(0).AxisX.Title = "分析日"
            .ChartAreas(0).AxisX.Interval = 1

            .ChartAreas(0).AxisY.Title = "RFM値"

            .ChartAreas(0).AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Stacked
            .DataBind()
        End With

        With ChartM
            .Series.Clear()
            .DataSource = dtSetG2

            ' チャートにタイトルを追加する
            .Titles.Add("RFM値 & 顧客数")
            .Titles(0).Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular)

            .ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular)
            .ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular)

            ' Bounds 3 To 3 pick the M average, so the trend table must have at least four columns
            ' for this index.
            For intCCount = 3 To 3
                strTableName = dtSetG2.Tables(0).Columns(intCCount).ColumnName.ToString

                .Legends(0).Enabled = False

                .Series.Add(strTableName)
                .Series(strTableName).ChartType = DataVisualization.Charting.SeriesChartType.Column
                .Series(strTableName).XValueMember = dtSetG2.Tables(0).Columns(0).ColumnName.ToString
                .Series(strTableName).IsXValueIndexed = True
                .Series(strTableName).YValueMembers = strTableName

            Next intCCount
            .ChartAreas(0).AxisX.Title = "分析日"
            .ChartAreas(0).AxisX.Interval = 1

            .ChartAreas(0).AxisY.Title = "RFM値"

            .ChartAreas(0).AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Stacked
            .DataBind()
        End With


    End Sub

    ''' <summary>
    ''' Exports the per-code customer counts to a CSV file that the user picks.
    ''' </summary>
    Public Sub mnuCountCsv_Click( _
  ByVal eventSender As System.Object, _
  ByVal eventArgs As System.EventArgs) _
  Handles mnuCountCsv.Click

        ' Read first and used only as the start of the suggested file name.
        Dim strTitle As String = TopMain.SelectRule.Text
        Dim cmd As DbDataAdapter
        Dim ds As DataSet
        Dim strSQL As String = Nothing
        Dim strFileName As String = Nothing
        Dim C As Byte
        Dim i As Integer
        Dim F As Byte
        Dim CNN As DbConnection = Nothing
        Dim A As Byte
        Dim strRField As String
        Dim strALL As String

        ' データセットの作成
        ds = New DataSet("Result")

        '■データベースを開く
        If FileType = DatabaseType.MySqlOdbc Then
            ' The provider follows FileType as in the load routine, and the adapter further down
            ' is chosen by the same test.
            CNN = New OdbcConnection(setConnectionString)
        Else
            CNN = New OleDbConnection(setConnectionString)
        End If
        Try
            CNN.Open()
        Catch ex As Exception
            MessageBox.Show("データベースを開くことが出来ません。データベースを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CNN = Nothing
            Exit Sub
        End Try

        ' The list is rebuilt here from b rather than carried over from load, so the export
        ' reflects the b entries at the moment of the click.
        strALL = ""
        For A = 1 To 5
            For C = 1 To 5
                For F = 1 To 5
                    strRField = (A & C & F)
                    If b(strRField) = 1 Then
                        If strALL = "" Then
                            ' Unlike the on-screen query, this condition puts no table name before
                            ' the field.
                            strALL = RFMField2 & "=" & strRField
                        Else
                            strALL = strALL & " OR " & RFMField2 & "=" & strRField
                        End If
                    End If
                Next
            Next
        Next

        ' When OutputFlag is 1, the counts come from the main table grouped by RFMField instead of
        ' the RFM table on the chart date. Every engine has a query in this branch.
        If OutputFlag = 1 Then
            '出力フラグが「1」(全件出力)の時
            Select Case FileType '//種類別にデータ抽出に使うSQL文を作成
                ' These queries group the main table by RFMField and keep groups above 110 with
                ' HAVING. They contain no ? marker, so Split returns one piece and the parameter
                ' loop runs from 1 To 0, adding nothing.
                Case DatabaseType.Access2000, DatabaseType.Access2007
                    strSQL = "SELECT [" & RFMField & "],COUNT(*) AS 顧客数 FROM [" & MainTableName & "] GROUP BY [" & RFMField & "] Having ((([" & RFMField & "]) > 110))"
                Case DatabaseType.SqlServerNT, DatabaseType.SqlServerAuth
                    ' The same text as the Access query, brackets included.
                    strSQL = "SELECT [" & RFMField & "],COUNT(*) AS 顧客数 FROM [" & MainTableName & "] GROUP BY [" & RFMField & "] Having ((([" & RFMField & "]) > 110))"
                Case DatabaseType.Oracle, DatabaseType.MySqlOdbc, DatabaseType.Npgsql, DatabaseType.FileMaker9, DatabaseType.FileMaker10
                    ' The same query without brackets, for the remaining engines.
                    strSQL = "SELECT " & RFMField & ",COUNT(*) AS 顧客数 FROM " & MainTableName & " GROUP BY " & RFMField & " Having (((" & RFMField & ") > 110))"
            End Select
        Else
            Select Case FileType '//種類別にデータ抽出に使うSQL文を作成（対象設定されている場合）

                Case DatabaseType.Access2000, DatabaseType.Access2007
                    ' This export counts every code of this setting on the chart date. It lacks
                    ' the > 110 bound used on screen, and the rows are not ordered.
                    If strALL = "" Then
                        ' The single ? marks where Cid goes. The date is still written into the
                        ' text, wrapped in # for Access.
                        strSQL = "SELECT [" & RFMField2 & "],COUNT(*) AS 顧客数 FROM [" & RFMTableName & "] WHERE ([" & RFMDateField & "]=#" & dtmChartDate & "# AND " & RFMSettingIDField & "=?) GROUP BY [" & RFMField2 & "]"
                    Else
                        strSQL = "SELECT [" & RFMField2 & "],COUNT(*) AS 顧客数 FROM [" & RFMTableName & "] WHERE (([" & RFMDateField & "]=#" & dtmChartDate & "#) AND (" & strALL & ") AND " & RFMSettingIDField & "=?) GROUP BY [" & RFMField2 & "]"
                    End If
                Case DatabaseType.SqlServerNT, DatabaseType.SqlServerAuth
                    If strALL = "" Then
                        ' Here SQL Server gets bracketed field and table names, unlike its
                        ' on-screen queries, and the date in quotes.
                        strSQL = "SELECT [" & RFMField2 & "],COUNT(*) AS 顧客数 FROM [" & RFMTableName & "] WHERE ([" & RFMDateField & "]='" & dtmChartDate & "' AND " & RFMSettingIDField & "=?) GROUP BY [" & RFMField2 & "]"
                    Else
                        strSQL = "SELECT [" & RFMField2 & "],COUNT(*) AS 顧客数 FROM [" & RFMTableName & "] WHERE (([" & RFMDateField & "]='" & dtmChartDate & "') AND (" & strALL & ") AND " & RFMSettingIDField & "=?) GROUP BY [" & RFMField2 & "]"
                    End If
                Case DatabaseType.Oracle
                    If strALL = "" Then
                        strSQL = "SELECT " & RFMField2 & ",COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND " & RFMSettingIDField & "=?) GROUP BY " & RFMField2
                    Else
                        ' With a selection, the OR list narrows the codes, but the query still
                        ' holds a single ?, filled with Cid.
                        strSQL = "SELECT " & RFMField2 & ",COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND (" & strALL & ") AND " & RFMSettingIDField & "=?) GROUP BY " & RFMField2
                    End If
                Case DatabaseType.MySqlOdbc, DatabaseType.Npgsql
                    If strALL = "" Then
                        strSQL = "SELECT " & RFMField2 & ",COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND " & RFMSettingIDField & "=?) GROUP BY " & RFMField2
                    Else
                        strSQL = "SELECT " & RFMField2 & ",COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND (" & strALL & ") AND " & RFMSettingIDField & "=?) GROUP BY " & RFMField2
                    End If
                Case DatabaseType.FileMaker9, DatabaseType.FileMaker10
                    If strALL = "" Then
                        strSQL = "SELECT " & RFMField2 & ",COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND " & RFMSettingIDField & "=?) GROUP BY " & RFMField2
                    Else
                        strSQL = "SELECT " & RFMField2 & ",COUNT(*) AS 顧客数 FROM " & RFMTableName & " WHERE ((" & RFMDateField & "='" & dtmChartDate & "') AND (" & strALL & ") AND " & RFMSettingIDField & "=?) GROUP BY " & RFMField2
                    End If
            End Select
        End If


        ' The dialog sits in its own Try, so a failure while showing it reports an error and
        ' returns before any query runs.
        Try
            ' 新しいファイルを作る
            Dim sfd As New SaveFileDialog

            sfd.Title = "CSV形式エクスポートファイルの保存"
            ' An empty InitialDirectory leaves the starting folder to the dialog's own default.
            sfd.InitialDirectory = ""
            Dim dtNow As DateTime = DateTime.Now
            ' The suggested name is the selected rule's text, then a fixed label, then today's
            ' date as eight digits in yyyyMMdd form, then .csv.
            sfd.FileName = strTitle & "RFM値別顧客数" & dtNow.ToString("yyyyMMdd") & ".csv"
            ' Two filters are offered: text files ending in .txt or .csv, and all files.
            sfd.Filter = "テキスト ファイル|*.txt;*.csv|すべてのファイル|*.*"
            ' FilterIndex is 1-based, so 2 selects the all-files filter.
            sfd.FilterIndex = 2
            ' RestoreDirectory puts the process's current directory back after the dialog closes,
            ' so the folder picked here does not change relative paths used elsewhere.
            sfd.RestoreDirectory = True
            If sfd.ShowDialog() = DialogResult.OK Then
                strFileName = sfd.FileName
            Else
                strFileName = ""
                ' Cancelling leaves without exporting and without a message.
                CNN.Close()
                Exit Sub
            End If
        Catch ex As Exception
            ' Nothing has set the wait cursor yet on this path, so this line only ensures the
            ' default.
            Cursor.Current = Cursors.Default
            MessageBox.Show("CSV形式でエクスポートすることが出来ません。" & vbCr & "テーブル名に誤りがないか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The wait cursor is set back to the default on every path below, including the error
        ' path.
        Cursor.Current = Cursors.WaitCursor

        ' Adapter creation, parameter binding, the fill, the delete and the write all fall into
        ' one handler. That handler closes the connection, resets the cursor and shows the same
        ' message.
        Try
            ' データセットに情報を格納する
            If FileType = DatabaseType.MySqlOdbc Then
                cmd = New OdbcDataAdapter(strSQL, CNN)
            Else
                cmd = New OleDbDataAdapter(strSQL, CNN)
            End If
            ' Each ? in the query stands for the setting ID.
            For i = 1 To strSQL.Split("?"c).Length - 1
                ' CreateParameter returns the provider's own parameter type. OLE DB and ODBC bind
                ' unnamed parameters by position, so each added parameter fills the next ?.
                Dim prmCid As DbParameter = cmd.SelectCommand.CreateParameter()
                ' Every parameter carries Cid, so their order cannot mismatch. Two ? markers give
                ' three pieces from Split, and the loop adds two parameters.
                prmCid.Value = Cid
                cmd.SelectCommand.Parameters.Add(prmCid)
            Next
            ' Fill creates the table Result inside ds, the same name ExportCSV is told to read.
            cmd.Fill(ds, "Result")

            ' ファイルが有った場合は削除する
            System.IO.File.Delete(strFileName)

            ' File.Delete does nothing when the path does not exist, so both a new name and an
            ' existing one reach this call. ExportCSV receives the DataSet, the table name and the
            ' chosen path.
            ExportCSV(ds, "Result", strFileName)
        Catch ex As Exception
            CNN.Close()
            Cursor.Current = Cursors.Default
            MessageBox.Show("CSV形式でエクスポートすることが出来ません。" & vbCr & "テーブル名に誤りがないか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Closed only after the file is written. On the error path, the handler closes it instead.
        CNN.Close()

        Cursor.Current = Cursors.Default


        MessageBox.Show("CSV形式エクスポートが正常に終了しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Exports the average R, F and M per analysis date to CSV. When OutputFlag is 1, it writes the
    ''' per-code counts from the main table instead, with the count column left unnamed.
    ''' </summary>
    Public Sub mnuChangeCsv_Click( _
  ByVal eventSender As System.Object, _
  ByVal eventArgs As System.EventArgs) _
  Handles mnuChangeCsv.Click

        ' As in the count export, the selected rule's text leads the suggested name.
        Dim strTitle As String = TopMain.SelectRule.Text
        Dim cmd As DbDataAdapter
        Dim ds As DataSet
        Dim strSQL As String = Nothing
        Dim strName As String = Nothing
        Dim strFileName As String = Nothing
        Dim C As Byte
        Dim i As Integer
        Dim F As Byte
        Dim CNN As DbConnection = Nothing
        Dim A As Byte
        Dim strRField As String
        Dim strALL As String

        ' データセットの作成
        ds = New DataSet("Result")

        '■データベースを開く
        If FileType = DatabaseType.MySqlOdbc Then
            CNN = New OdbcConnection(setConnectionString)
        Else
            CNN = New OleDbConnection(setConnectionString)
        End If
        Try
            CNN.Open()
        Catch ex As Exception
            MessageBox.Show("データベースを開くことが出来ません。データベースを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CNN = Nothing
            Exit Sub
        End Try

        strALL = ""
        For A = 1 To 5
            For C = 1 To 5
                For F = 1 To 5
                    strRField = (A & C & F)
                    If b(strRField) = 1 Then
                        If strALL = "" Then
                            ' No table prefix here either, matching the count export.
                            strALL = RFMField2 & "=" & strRField
                        Else
                            strALL = strALL & " OR " & RFMField2 & "=" & strRField
                        End If
                    End If
                Next
            Next
        Next

        ' The OutputFlag 1 queries give the count no alias, so that column's name is whatever the
        ' provider assigns.
        If OutputFlag = 1 Then
            '出力フラグが「1」(全件出力)の時

            Select Case FileType '//種類別にデータ抽出に使うSQL文を作成
                Case DatabaseType.Access2000, DatabaseType.Access2007
                    strSQL = "SELECT [" & RFMField & "],COUNT(*) FROM [" & MainTableName & "] GROUP BY [" & RFMField & "] Having ((([" & RFMField & "]) > 110))"
                Case DatabaseType.SqlServerNT, DatabaseType.SqlServerAuth
                    strSQL = "SELECT [" & RFMField & "],COUNT(*) FROM [" & MainTableName & "] GROUP BY [" & RFMField & "] Having ((([" & RFMField & "]) > 110))"
                Case DatabaseType.Oracle, DatabaseType.MySqlOdbc, DatabaseType.Npgsql, DatabaseType.FileMaker9, DatabaseType.FileMaker10
                    strSQL = "SELECT " & RFMField & ",COUNT(*) FROM " & MainTableName & " GROUP BY " & RFMField & " Having (((" & RFMField & ") > 110))"
            End Select

        Else
            ' Each Case writes ? for Cid in the outer WHERE. With a selection it writes one more
            ' inside strName, so these queries carry one or two markers.
            Select Case FileType '//種類別にデータ抽出に使うSQL文を作成

                Case DatabaseType.Access2000, DatabaseType.Access2007
                    If strALL = "" Then
                        ' The exported trend covers every analysis date of this setting, as the
                        ' on-screen trend does.
                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(Left(" & RFMField2 & ",1)),3) AS R, ROUND(Avg(Mid(" & RFMField2 & ",2,1)),3) AS F, ROUND(Avg(Right(" & RFMField2 & ",1)),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=? GROUP BY [" & RFMDateField & "] ORDER BY [" & RFMDateField & "];"

                    Else
                        ' Same customer subquery as on screen. The trend that follows averages
                        ' only these customers across all dates.
                        strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "=#" & dtmChartDate & "# AND (" & strALL & ") AND " & RFMSettingIDField & "=?)"

                        ' Two ? markers here, one in the outer WHERE and one inside strName, so
                        ' the loop below adds two parameters, both set to Cid.
                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(Left(" & RFMField2 & ",1)),3) AS R, ROUND(Avg(Mid(" & RFMField2 & ",2,1)),3) AS F, ROUND(Avg(Right(" & RFMField2 & ",1)),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=? AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField & ";"
                    End If
                Case DatabaseType.SqlServerNT, DatabaseType.SqlServerAuth
                    If strALL = "" Then
                        ' The same digit arithmetic as the on-screen query: 345 gives R=3, F=4,
                        ' M=5.
                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=? GROUP BY [" & RFMDateField & "] ORDER BY [" & RFMDateField & "];"
                    Else
                        ' The SQL Server subquery quotes the date rather than using #.
                        strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND (" & strALL & ") AND " & RFMSettingIDField & "=?)"

                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=? AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField & ";"
                    End If
                Case DatabaseType.Oracle
                    If strALL = "" Then
                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=? GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                    Else
                        strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND (" & strALL & ") AND " & RFMSettingIDField & "=?)"

                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=? AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                    End If
                Case DatabaseType.MySqlOdbc, DatabaseType.Npgsql
                    If strALL = "" Then
                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=? GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                    Else
                        strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND (" & strALL & ") AND " & RFMSettingIDField & "=?)"

                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=? AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                    End If
                Case DatabaseType.FileMaker9, DatabaseType.FileMaker10
                    If strALL = "" Then
                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M From " & RFMTableName & " WHERE " & RFMSettingIDField & "=? GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                    Else
                        strName = "SELECT " & RFMLinkField & " FROM " & RFMTableName & " WHERE (" & RFMDateField & "='" & dtmChartDate & "' AND (" & strALL & ") AND " & RFMSettingIDField & "=?)"

                        strSQL = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M FROM " & RFMTableName & " WHERE " & RFMSettingIDField & "=? AND " & RFMLinkField & " IN ( " & strName & " ) GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField
                    End If
            End Select

        End If
        ' The wait cursor is set before the dialog opens, so it is already showing while the user
        ' picks a file.
        Cursor.Current = Cursors.WaitCursor

        ' On cancel or failure, the method returns before any query runs and no file is touched.
        Try
            ' 新しいファイルを作る
            Dim sfd As New SaveFileDialog

            sfd.Title = "CSV形式エクスポートファイルの保存"
            sfd.InitialDirectory = ""
            Dim dtNow As DateTime = DateTime.Now
            ' The fixed label differs from the count export's, so the two files get different
            ' suggested names on the same day.
            sfd.FileName = strTitle & "RFM値推移" & dtNow.ToString("yyyyMMdd") & ".csv"
            sfd.Filter = "テキスト ファイル|*.txt;*.csv|すべてのファイル|*.*"
            sfd.FilterIndex = 2
            sfd.RestoreDirectory = True
            If sfd.ShowDialog() = DialogResult.OK Then
                strFileName = sfd.FileName
            Else
                strFileName = ""
                ' Cancelling closes the connection and clears the wait cursor that was set just
                ' before the dialog.
                CNN.Close()
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show("CSV形式でエクスポートすることが出来ません。" & vbCr & "テーブル名に誤りがないか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Try
            ' データセットに情報を格納する
            If FileType = DatabaseType.MySqlOdbc Then
                cmd = New OdbcDataAdapter(strSQL, CNN)
            Else
                cmd = New OleDbDataAdapter(strSQL, CNN)
            End If
            ' Each ? in the query stands for the setting ID.
            For i = 1 To strSQL.Split("?"c).Length - 1
                Dim prmCid As DbParameter = cmd.SelectCommand.CreateParameter()
                prmCid.Value = Cid
                cmd.SelectCommand.Parameters.Add(prmCid)
            Next
            ' The trend table keeps the order date, R, F, M, and that becomes the column order of
            ' the CSV.
            cmd.Fill(ds, "Result")

            ' ファイルが有った場合は削除する
            System.IO.File.Delete(strFileName)

            ExportCSV(ds, "Result", strFileName)
        Catch ex As Exception
            CNN.Close()
            Cursor.Current = Cursors.Default
            MessageBox.Show("CSV形式でエクスポートすることが出来ません。" & vbCr & "テーブル名に誤りがないか確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        CNN.Close()

        Cursor.Current = Cursors.Default

        ' Reached only after ExportCSV returns without an exception and the connection is closed.
        MessageBox.Show("CSV形式エクスポートが正常に終了しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Handles the exit menu item by closing this form through the normal Close path, which raises
    ''' the form's closing events.
    ''' </summary>
    Public Sub mnuExit_Click( _
      ByVal eventSender As System.Object, _
      ByVal eventArgs As System.EventArgs) _
      Handles mnuExit.Click

        Me.Close()

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

End Class
