' Shows one customer's details on a form: when it loads, labels get the customer's name, purchase
' count and purchase total, a grid gets that customer's purchases, and a column chart shows the
' customer's average R, F and M scores per analysis date. Both display routines open their own
' connection, using ODBC only for code 40 and OLE DB for every other code. Each builds its SQL
' from table and field names joined with the selected customer ID. Each routine fills its own
' class-level dataset, so neither clears the other's data.
Imports System.Data.Common
Public Class ChartPersonal

    ' マルチシンクのためデータセットをクラス変数化
    Dim dtSetP As DataSet = New DataSet("Personal")
    ''' <summary>
    ''' dtSetP holds the purchase rows shown in DataGridView1 and dtSetP2 the per-date RFM averages
    ''' the chart is bound to; each is cleared before it is refilled.
    ''' </summary>
    Dim dtSetP2 As DataSet = New DataSet("Personal2")

    ''' <summary>The program's FileType codes of the database kinds; DB2 (40) is the ODBC one.</summary>
    Private Enum cn
        Access = 0
        Access2007 = 1
        SQLServer = 20
        MySQL = 21
        Oracle = 30
        DB2 = 40
        DB2OleDb = 41
        PostgreSQL = 50
        Firebird = 51
    End Enum

    ''' <summary>
    ''' Averages the customer's three-digit RFM codes per analysis date for the current setting, and
    ''' draws them as three column series, R, F and M, over the dates.
    ''' </summary>
    Private Sub PersonalRFMDataDisplay()
        Dim strSelect As String = Nothing
        Dim conn As DbConnection = Nothing
        Dim adapter As DbDataAdapter = Nothing

        ' A setting that writes its codes only to the customer master has no result table: the
        ' chart stays empty.
        If RFMTableName = "" Then Exit Sub

        ' Only code 40 takes an ODBC connection; 41 and all other codes go through OLE DB, and the
        ' adapter created below must match this connection type.
        If (FileType = CStr(cn.DB2)) Then
            conn = New System.Data.Odbc.OdbcConnection(setConnectionString)
        Else
            conn = New OleDb.OleDbConnection(setConnectionString)
        End If

        Try
            conn.Open()
        Catch ex As Exception
            ' On a failed open the message is shown and the routine returns before any query runs,
            ' so the chart gets no series.
            MessageBox.Show("データベースを開くことが出来ません。データベースの状況を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            conn = Nothing
            Exit Sub
        End Try

        ' 元ファイルごとの指定
        Select Case FileType
            Case cn.Access, cn.Access2007
                ' Access reads the code as text: for a code 345, Left gives 3 for R, Mid gives 4
                ' for F and Right gives 5 for M, each averaged over the rows sharing a date and
                ' rounded to three places.
                strSelect = "SELECT " & RFMDateField & ", ROUND(Avg(Left(" & RFMField2 & ",1)),3) AS R, ROUND(Avg(Mid(" & RFMField2 & ",2,1)),3) AS F, ROUND(Avg(Right(" & RFMField2 & ",1)),3) AS M " _
                            & "From " & RFMTableName & " WHERE " & RFMLinkField & "=" & SelectID & " AND " & RFMSettingIDField & "=" & Cid _
                            & " GROUP BY [" & RFMDateField & "] ORDER BY [" & RFMDateField & "];"

            Case cn.SQLServer, cn.MySQL
                ' The other engines split the code with arithmetic instead: for 345, FLOOR(3.45)=3
                ' is R, FLOOR((345-300)*0.1)=FLOOR(4.5)=4 is F, and 345-FLOOR(34.5)*10=345-340=5
                ' is M. This relies on a three-digit value with one digit per score.
                strSelect = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M " _
                            & "From " & RFMTableName & " WHERE " & RFMLinkField & "=" & SelectID & " AND " & RFMSettingIDField & "=" & Cid _
                            & " GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField

            Case cn.Oracle
                strSelect = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M " _
                            & "From " & RFMTableName & " WHERE " & RFMLinkField & "=" & SelectID & " AND " & RFMSettingIDField & "=" & Cid _
                            & " GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField

            Case cn.DB2, cn.DB2OleDb
                strSelect = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M " _
                          & "From " & RFMTableName & " WHERE " & RFMLinkField & "=" & SelectID & " AND " & RFMSettingIDField & "=" & Cid _
                          & " GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField

            Case cn.PostgreSQL, cn.Firebird
                strSelect = "SELECT " & RFMDateField & ", ROUND(Avg(FLOOR((" & RFMField2 & ")*0.01)),3) AS R, ROUND(Avg(FLOOR((" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.01)*100)*0.1)),3) AS F, ROUND(Avg(" & RFMField2 & "-FLOOR(" & RFMField2 & "*0.1)*10),3) AS M " _
                          & "From " & RFMTableName & " WHERE " & RFMLinkField & "=" & SelectID & " AND " & RFMSettingIDField & "=" & Cid _
                          & " GROUP BY " & RFMDateField & " ORDER BY " & RFMDateField

        End Select

        ' Fill appends to an existing table of the same name, so clearing first keeps a repeat
        ' call from stacking old dates under new ones.
        dtSetP2.Clear()

        If (FileType = CStr(cn.DB2)) Then
            adapter = New System.Data.Odbc.OdbcDataAdapter(strSelect, conn)
        Else
            adapter = New OleDb.OleDbDataAdapter(strSelect, conn)
        End If

        ' The result table has the date in column 0 and R, F and M in columns 1 to 3, which the
        ' series loop below relies on.
        adapter.Fill(dtSetP2, "Personal2")

        Const XMAX_SER As Integer = 1
        Dim strDispColumn As String = String.Empty

        With Chart1

            ' Existing series are removed so the names added in the loop are not already in the
            ' collection.
            .Series.Clear()
            .DataSource = dtSetP2

            .Titles.Add("RFM値 & 顧客数")
            .Titles(0).Font = New Font("Meiryo UI", 9, FontStyle.Regular)
            .ChartAreas(0).AxisX.TitleFont = New Font("Meiryo UI", 9, FontStyle.Regular)
            .ChartAreas(0).AxisY.TitleFont = New Font("Meiryo UI", 9, FontStyle.Regular)

            ' Starting at XMAX_SER = 1 skips the date column; iCol runs 1, 2, 3 to make one series
            ' each for R, F and M, all taking column 0 as X values.
            For iCol As Integer = XMAX_SER To (XMAX_SER + 2) Step 1

                strDispColumn = dtSetP2.Tables(0).Columns.Item(iCol).ColumnName.ToString
                ' With the legend off, nothing on the chart names the three series.
                .Legends(0).Enabled = False

                .Series.Add(strDispColumn)
                .Series(strDispColumn).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
                .Series(strDispColumn).XValueMember = dtSetP2.Tables(0).Columns.Item(0).ColumnName.ToString
                ' Indexed X values put each date at an evenly spaced position, so uneven gaps
                ' between analysis dates don't stretch the axis; with the X interval of 1 set
                ' below, every date gets its own label.
                .Series(strDispColumn).IsXValueIndexed = True
                .Series(strDispColumn).YValueMembers = strDispColumn
            Next

            .ChartAreas(0).AxisX.Title = "分析日"
            .ChartAreas(0).AxisX.Interval = 1
            .ChartAreas(0).AxisY.Title = "RFM値"
            .ChartAreas(0).AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Stacked

            ' DataBind reads the rows of the bound dataset into the series' points; until then the
            ' series are empty.
            .DataBind()

        End With

    End Sub

    ''' <summary>
    ''' Fills the labels with the customer's summary from a join of purchase rows to the customer
    ''' master, then binds that customer's purchase rows, newest first, to the grid.
    ''' </summary>
    Private Sub PersonalDataDisplay()
        Dim strSelect As String = Nothing '月毎購買金額表示用
        Dim strSelect2 As String = Nothing '顧客詳細用SQL

        Select Case FileType
            Case cn.Access, cn.Access2007, cn.SQLServer, cn.MySQL
                ' strSelect lists date and amount for the grid; strSelect2 groups the joined rows
                ' by customer name to give one row of name, purchase count and total amount.
                strSelect = "SELECT " & DateField & ", " & MoneyField & " FROM " & SubTableName & " WHERE " & SubLinkField & "=" & SelectID & " ORDER BY " & DateField & " DESC;"
                strSelect2 = "SELECT " & CustomerNameField & ", Count(*), Sum(" & MoneyField & ") FROM " & SubTableName _
                             & " INNER JOIN " & MainTableName _
                             & " ON " & SubTableName & "." & SubLinkField & " = " & MainTableName & "." & MainLinkField _
                             & " WHERE " & SubTableName & "." & SubLinkField & "=" & SelectID _
                             & " GROUP BY " & CustomerNameField & ";"

            Case cn.Oracle
                strSelect = "SELECT " & DateField & ", " & MoneyField & " FROM " & SubTableName & " WHERE " & SubLinkField & "=" & SelectID & " ORDER BY " & DateField & " DESC"
                strSelect2 = "SELECT " & CustomerNameField & ", Count(*), Sum(" & MoneyField & ") FROM " & SubTableName _
                             & " INNER JOIN " & MainTableName _
                             & " ON " & SubTableName & "." & SubLinkField & " = " & MainTableName & "." & MainLinkField _
                             & " WHERE " & SubTableName & "." & SubLinkField & "=" & SelectID _
                             & " GROUP BY " & CustomerNameField

            Case cn.DB2, cn.DB2OleDb
                strSelect = "SELECT " & DateField & ", " & MoneyField & " FROM " & SubTableName & " WHERE " & SubLinkField & "=" & SelectID & " ORDER BY " & DateField & " DESC"
                strSelect2 = "SELECT " & CustomerNameField & ", Count(*), Sum(" & MoneyField & ") FROM " & SubTableName _
                             & " INNER JOIN " & MainTableName _
                             & " ON " & SubTableName & "." & SubLinkField & " = " & MainTableName & "." & MainLinkField _
                             & " WHERE " & SubTableName & "." & SubLinkField & "=" & SelectID _
                             & " GROUP BY " & CustomerNameField

            Case cn.PostgreSQL, cn.Firebird
                strSelect = "SELECT " & DateField & ", " & MoneyField & " FROM " & SubTableName & " WHERE " & SubLinkField & "=" & SelectID & " ORDER BY " & DateField & " DESC"
                strSelect2 = "SELECT " & CustomerNameField & ", Count(*), Sum(" & MoneyField & ") FROM " & SubTableName _
                             & " INNER JOIN " & MainTableName _
                             & " ON " & SubTableName & "." & SubLinkField & " = " & MainTableName & "." & MainLinkField _
                             & " WHERE " & SubTableName & "." & SubLinkField & "=" & SelectID _
                             & " GROUP BY " & CustomerNameField

        End Select

        Dim conn As DbConnection = Nothing

        Dim cmd As DbCommand

        Dim reader As DbDataReader

        ' As in the RFM routine, only code 40 uses ODBC, and the command must match the connection
        ' type.
        If (FileType = CStr(cn.DB2)) Then
            conn = New System.Data.Odbc.OdbcConnection(setConnectionString)
            cmd = New System.Data.Odbc.OdbcCommand
        Else
            conn = New OleDb.OleDbConnection(setConnectionString)
            cmd = New OleDb.OleDbCommand
        End If

        Try
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = strSelect2
            reader = cmd.ExecuteReader
            ' Each row overwrites the three labels, so if the join yields several names the last
            ' one stays; with no rows the labels keep their earlier text.
            Do While reader.Read
                CustomerName.Text = reader.GetString(0)     '顧客名
                PurchaseCount.Text = reader.GetValue(1).ToString & "回" '購買回数
                PurchaseTotal.Text = reader.GetValue(2).ToString & "円" '累積購買金額
            Loop

            Dim adapter As DbDataAdapter

            ' Cleared before refilling so a repeat call doesn't append to the old rows.
            dtSetP.Clear()

            If (FileType = CStr(cn.DB2)) Then
                adapter = New System.Data.Odbc.OdbcDataAdapter(strSelect, conn)
            Else
                adapter = New OleDb.OleDbDataAdapter(strSelect, conn)
            End If

            adapter.Fill(dtSetP, "Personal")

            ' Column 0 is the date and column 1 the amount, in the order strSelect selects them;
            ' the header, width and format settings below index them by that position.
            Me.DataGridView1.DataSource = dtSetP.Tables("Personal")
            Me.DataGridView1.RowHeadersWidth = 20
            Me.DataGridView1.Columns.Item(0).HeaderText = "購買日"
            Me.DataGridView1.Columns.Item(1).HeaderText = "購買金額"
            Me.DataGridView1.Columns.Item(0).Width = 130
            Me.DataGridView1.Columns.Item(1).Width = 80
            Me.DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' "#,0" shows the amount with thousands separators and no decimals, e.g. 12345.6 as
            ' 12,346.
            Me.DataGridView1.Columns(1).DefaultCellStyle.Format = "#,0"
            conn.Close()

        Catch ex As Exception
            ' Any failure, whether opening, reading or binding, shows the full exception text and
            ' skips the rest of the routine.
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the labels and the grid first, then the chart; each routine opens and uses its own
    ''' connection.
    ''' </summary>
    Private Sub ChartPersonal_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        PersonalDataDisplay()
        PersonalRFMDataDisplay()

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' 「終了」メニューを選択　分析画面を閉じる
        Me.Close()
    End Sub

End Class
