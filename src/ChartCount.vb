' Counts customers per RFM code, shows the counts in a grid and a column chart, and exports the
' same counts to a CSV file. The form load and the export menu both build a filter from the
' three-digit codes whose b entry equals 1, then wrap it in a GROUP BY query on RFMField against
' MainTableName. FileType picks the provider (ODBC for "40", OLE DB otherwise) and the SQL
' dialect, so the key-building and query choice in the two handlers must stay in step. The load
' fills the form-level dtSetC1, which both DataGridView1 and Chart1 read.
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Data.Odbc
Imports System.IO

Public Class ChartCount
	''' <summary>
	''' Form-level dataset holding table "c1", shared by the grid and the chart; it is cleared
	''' before each fill so rows do not pile up.
	''' </summary>
	Dim dtSetC1 As New DataSet("c1")

	Private Sub ChartCount_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
		Dim myConnection As DbConnection
		Dim myCommand As DbDataAdapter
		Dim str As String = ""
		Dim rfmValue As Byte
		Dim ic As Integer
		Dim ir, iu As Byte
		Dim ttl As String
		Dim strIndex As String
		Dim strKeySQL As String
		myConnection = Nothing

		'接続文字列を取得
		If FileType = "40" Then
			myConnection = New OdbcConnection(setConnectionString())
		Else
			myConnection = New OleDbConnection(setConnectionString())

		End If

		' If Open fails, the handler shows a message and returns before any query, so the grid and
		' chart stay empty.
		Try
			myConnection.Open()
		Catch ex As Exception

			System.Windows.Forms.MessageBox.Show("データベースを開くことが出来ません。データベースの状況を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
			myConnection = Nothing

			Exit Sub
		End Try

		strKeySQL = ""

		' Each loop runs digits 1 to 5, giving 125 codes from "111" to "555"; for example rfmValue
		' 3, ir 2, iu 5 gives "325", and if b("325") is 1 the filter gains "RFMField=325", joined
		' by OR to earlier keys.
		For rfmValue = 1 To 5
			For ir = 1 To 5
				For iu = 1 To 5
					strIndex = CStr(rfmValue) & CStr(ir) & CStr(iu)
					If b(strIndex) = 1 Then
						' Types 0, 1, 20, 21, 30 and 40 add keys. For 41, 50 and 51 the key list
						' stays empty, so the query counts every code above 110.
						Select Case FileType
							Case 0, 1, 20, 21
								If strKeySQL = "" Then
									strKeySQL = RFMField & "=" & strIndex
								Else
									strKeySQL = strKeySQL & " OR " & RFMField & "=" & strIndex
								End If
							Case 30, 40
								If strKeySQL = "" Then
									strKeySQL = RFMField & "=" & strIndex
								Else
									strKeySQL = strKeySQL & " OR " & RFMField & "=" & strIndex
								End If
						End Select
					End If
				Next
			Next
		Next

		' Types 0 and 1 bracket the field, table and alias names, while the other types use them
		' bare. The OR list sits inside its own parentheses and is ANDed with the > 110 test, so
		' one code cannot bypass that test. Rows come back sorted by code.
		Select Case FileType
			Case 0, 1
				If strKeySQL = "" Then
					str = "SELECT [" & RFMField & "] AS [RFM値],COUNT(*) AS [顧客数]" & " FROM [" & MainTableName & "] WHERE ([" & RFMField & "] > 110) GROUP BY [" & RFMField & "] ORDER BY [" & RFMField & "]"
				Else
					str = "SELECT [" & RFMField & "] AS [RFM値],COUNT(*) AS [顧客数]" & " FROM [" & MainTableName & "] WHERE (([" & RFMField & "] > 110) AND (" & strKeySQL & ")) GROUP BY [" & RFMField & "] ORDER BY [" & RFMField & "]"
				End If

			Case 20, 21
				If strKeySQL = "" Then
					str = "SELECT " & RFMField & " AS RFM値,COUNT(*) AS 顧客数" & " FROM " & MainTableName & " WHERE (" & RFMField & " > 110) GROUP BY " & RFMField & " ORDER BY " & RFMField
				Else
					str = "SELECT " & RFMField & " AS RFM値,COUNT(*) AS 顧客数" & " FROM " & MainTableName & " WHERE ((" & RFMField & " > 110) AND (" & strKeySQL & ")) GROUP BY " & RFMField & " ORDER BY " & RFMField
				End If
			Case 30
				If strKeySQL = "" Then
					str = "SELECT " & RFMField & " AS RFM値,COUNT(*) AS 顧客数" & " FROM " & MainTableName & " WHERE (" & RFMField & " > 110) GROUP BY " & RFMField & " ORDER BY " & RFMField & ""
				Else
					str = "SELECT " & RFMField & " AS RFM値,COUNT(*) AS 顧客数" & " FROM " & MainTableName & " WHERE ((" & RFMField & " > 110) AND (" & strKeySQL & ")) GROUP BY " & RFMField & " ORDER BY " & RFMField & ""
				End If
			Case 40, 41
				If strKeySQL = "" Then
					str = "SELECT " & RFMField & " AS RFM値,COUNT(*) AS 顧客数" & " FROM " & MainTableName & " WHERE (" & RFMField & " > 110) GROUP BY " & RFMField & " ORDER BY " & RFMField & ""
				Else
					str = "SELECT " & RFMField & " AS RFM値,COUNT(*) AS 顧客数" & " FROM " & MainTableName & " WHERE ((" & RFMField & " > 110) AND (" & strKeySQL & ")) GROUP BY " & RFMField & " ORDER BY " & RFMField & ""
				End If
			Case 50, 51
				If strKeySQL = "" Then
					str = "SELECT " & RFMField & " AS RFM値,COUNT(*) AS 顧客数" & " FROM " & MainTableName & " WHERE (" & RFMField & " > 110) GROUP BY " & RFMField & " ORDER BY " & RFMField & ""
				Else
					str = "SELECT " & RFMField & " AS RFM値,COUNT(*) AS 顧客数" & " FROM " & MainTableName & " WHERE ((" & RFMField & " > 110) AND (" & strKeySQL & ")) GROUP BY " & RFMField & " ORDER BY " & RFMField & ""
				End If

		End Select

		dtSetC1.Clear()
		If FileType = "40" Then
			myCommand = New OdbcDataAdapter(str, myConnection)
		Else
			myCommand = New OleDbDataAdapter(str, myConnection)
		End If

		' Fill creates table "c1" with columns RFM値 and 顧客数, and the grid settings below address
		' them by position 0 and 1; the "#,0" format shows 12345 as 12,345.
		myCommand.Fill(dtSetC1, "c1")
		DataGridView1.DataSource = dtSetC1.Tables("c1")
		DataGridView1.Columns(0).HeaderText = "RFM値"
		DataGridView1.Columns(1).HeaderText = "顧客数"
		DataGridView1.Columns(0).Width = 70
		DataGridView1.Columns(1).Width = 70
		DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		DataGridView1.Columns(1).DefaultCellStyle.Format = "#,0"
		ttl = String.Empty
		With Chart1
			' Existing series are removed, then one series is added for each column after the
			' first. With the two columns of this query that is a single series, 顧客数, which is why
			' the legend is turned off.
			.Series.Clear()
			.DataSource = dtSetC1

			.Titles.Add("RFM値 & 顧客数")
			.Titles(0).Font = New System.Drawing.Font("Meiryo UI", 11, System.Drawing.FontStyle.Regular)
			.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Meiryo UI", 10, System.Drawing.FontStyle.Regular)
			.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Meiryo UI", 10, System.Drawing.FontStyle.Regular)
			For ic = 1 To dtSetC1.Tables(0).Columns.Count - 1
				ttl = dtSetC1.Tables(0).Columns(ic).ColumnName.ToString
				.Legends(0).Enabled = False
				' - ■系列を追加する
				.Series.Add(ttl)
				'グラフ種類
				.Series(ttl).ChartType = DataVisualization.Charting.SeriesChartType.Column
				' - ■X系列値
				.Series(ttl).XValueMember = dtSetC1.Tables(0).Columns(0).ColumnName.ToString
				' Indexing places the bars evenly by row order instead of by numeric code, so a
				' jump such as 155 to 211 leaves no wide gap; Interval 1 labels every bar.
				.Series(ttl).IsXValueIndexed = True
				' - ■Y系列値
				.Series(ttl).YValueMembers = ttl
			Next
			.ChartAreas(0).AxisX.Title = "RFM値"
			.ChartAreas(0).AxisX.Interval = 1
			.ChartAreas(0).AxisY.Title = "顧客数"
			.ChartAreas(0).AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Stacked
			' DataBind reads dtSetC1 into the series only after XValueMember and YValueMembers are
			' set, so it must stay after the loop.
			.DataBind()
		End With

	End Sub

	''' <summary>
	''' Builds the same set of codes as the load, iterating ir, iu, rfmValue so the OR terms come
	''' out in a different order. It exports a query with no aliases or ORDER BY to a file the user
	''' picks. Cancelling the dialog returns before any database access or message.
	''' </summary>
	Public Sub mnuCountCsv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCountCsv.Click
		Dim PathName As String
		Dim rfmValue As Byte
		Dim ir, iu As Byte
		Dim CsvFilePath As String = Nothing
		Dim excelsheet As String = Nothing

		Dim strIndex As String
		Dim strKeySQL As String
		Dim ds As New DataSet("RFM")
		Dim myConnection As DbConnection
		Dim myCommand As DbDataAdapter
		strKeySQL = ""


		'RFM値順キー作成
		For ir = 1 To 5
			For iu = 1 To 5
				For rfmValue = 1 To 5
					strIndex = CStr(ir) & CStr(iu) & CStr(rfmValue)
					If b(strIndex) = 1 Then
						Select Case FileType
							Case 0, 1, 20, 21
								If strKeySQL = "" Then
									strKeySQL = RFMField & "=" & strIndex
								Else
									strKeySQL = strKeySQL & " OR " & RFMField & "=" & strIndex
								End If
							Case 30, 40
								If strKeySQL = "" Then
									strKeySQL = RFMField & "=" & strIndex
								Else
									strKeySQL = strKeySQL & " OR " & RFMField & "=" & strIndex
								End If

						End Select
					End If
				Next
			Next
		Next

		'集計SQL文作成
		Select Case FileType
			Case 0, 1
				If strKeySQL = "" Then
					excelsheet = "SELECT [" & RFMField & "], COUNT(*) FROM [" & MainTableName & "] WHERE ((([" & RFMField & "]) > 110)) GROUP BY [" & RFMField & "]"
				Else
					excelsheet = "SELECT [" & RFMField & "], COUNT(*) FROM [" & MainTableName & "] WHERE ((([" & RFMField & "]) > 110) AND (" & strKeySQL & ")) GROUP BY [" & RFMField & "]"
				End If
			Case 20, 21
				If strKeySQL = "" Then
					excelsheet = "SELECT " & RFMField & ", COUNT(*) FROM " & MainTableName & " WHERE (((" & RFMField & ") > 110)) GROUP BY " & RFMField
				Else
					excelsheet = "SELECT " & RFMField & ", COUNT(*) FROM " & MainTableName & " WHERE (((" & RFMField & ") > 110) AND (" & strKeySQL & ")) GROUP BY " & RFMField
				End If
			Case 30, 40
				If strKeySQL = "" Then
					excelsheet = "SELECT " & RFMField & ", COUNT(*) FROM " & MainTableName & " WHERE (((" & RFMField & ") > 110)) GROUP BY " & RFMField
				Else
					excelsheet = "SELECT " & RFMField & ", COUNT(*) FROM " & MainTableName & " WHERE (((" & RFMField & ") > 110) AND (" & strKeySQL & ")) GROUP BY " & RFMField
				End If
		End Select
		' The default file name appends the current year, month and day without zero padding, so
		' single-digit months and days add one digit each.
		Dim sf As New SaveFileDialog

		'タイトルを設定
		sf.Title = "CSV形式エクスポートファイルの保存"

		'FileNameを設定
		sf.FileName = (CsvFilePath & "RFM値別顧客数" & Year(Now()) & Month(Now()) & DateAndTime.Day(Now())) + ".csv"

		'[ファイルの種類]を設定
		sf.Filter = "テキスト ファイル|*.txt;*.csv|すべてのファイル|*.*"

		'[ファイルの種類]で 2 番目に表示するために 2 番目を設定
		sf.FilterIndex = 2

		'ダイアログボックスを閉じる前に現在のディレクトリを復元する
		sf.RestoreDirectory = True

		'[保存]ボタンがクリックされたとき、選択されたパス名を返す
		If sf.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			' The connection is created and opened only after the user has confirmed a path.
			PathName = sf.FileName
			sf.Dispose()

			myConnection = Nothing
			If FileType = "40" Then
				myConnection = New OdbcConnection(setConnectionString())
				myCommand = New OdbcDataAdapter(excelsheet, myConnection)
			Else
				myConnection = New OleDbConnection(setConnectionString())
				myCommand = New OleDbDataAdapter(excelsheet, myConnection)
			End If
			myConnection.Open()
			ds.Clear()
			myCommand.Fill(ds, "RFM")
			'ファイルが存在していればいったん消しておく（*^_^*）
			System.IO.File.Delete(PathName)
			' The table name "RFM" must match the one passed to Fill just above.
			Module3.ExportCSV(ds, "RFM", PathName)
		Else
			'キャンセルされたころ
			PathName = ""
			Exit Sub
		End If

		' The cursor is reset before the success message, which appears only after the delete and
		' export calls return.
		Cursor.Current = Cursors.Default
		System.Windows.Forms.MessageBox.Show("CSV形式エクスポートが正常に終了しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub

	''' <summary>
	''' Closing the form ends the chart view; dtSetC1 lives only as long as this form instance.
	''' </summary>
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		Me.Close()
	End Sub
End Class
