' Handles the recency check button on the analysis-rule form: it validates the purchase-history
' table, the field choices and the R5–R1 day boundaries, opens an ODBC or OLE DB connection
' according to the database type code, then runs six counting queries on that one connection. Each
' query takes the latest purchase date per link-field value and counts the groups whose latest
' date falls in a band. Pass 0 counts every group and gives the denominator, and passes 1 to 5
' fill the matching RCount labels with a count and a percentage. The connection is closed and the
' cursor restored on the caught error paths and at normal completion.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class AnalysisRule
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Each required input is checked in turn, and the first one missing shows its own message and
	''' ends the click before any connection is made.
	''' </summary>
	Private Sub RecencyCheck_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RecencyCheck.Click
		Dim TempSQL As String
		Dim SQL As String
		Dim Compare As String
		Dim i As Byte
		Dim BeginDate As Date
		Dim CntAll As Integer
		Dim CntClass As Integer
		Dim Connection As System.Data.Common.DbConnection
		Dim Command As System.Data.Common.DbCommand
		
		TempSQL = Nothing
		SQL = Nothing
		Compare = Nothing
		
		'テーブル名チェック
		If VB.Len(Trim(dbSubTableName.Text)) = 0 Then
			MessageBox.Show("購買履歴テーブルが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		'履歴のリンクフィールドチェック
		If VB.Len(Trim(dbSubLinkField.Text)) = 0 Then
			MessageBox.Show("履歴側リンクフィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		'購買日フィールドチェック
		If VB.Len(Trim(dbDateField.Text)) = 0 Then
			MessageBox.Show("購買日フィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		'購入金額フィールドチェック
		If VB.Len(Trim(dbMoneyField.Text)) = 0 Then
			MessageBox.Show("購入金額フィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		' All five boundaries must be non-empty, because every band below reads two of them.
		If borderR5.Text = "" Or borderR4.Text = "" Or borderR3.Text = "" Or borderR2.Text = "" Or borderR1.Text = "" Then
			MessageBox.Show("R5～R1の値が全て設定されている必要があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		' Boundaries are day counts back from today and must grow strictly from R5 to R1, for
		' example 30 < 90 < 180 < 365 < 730; Val reads only a leading number, so text such as
		' "abc" is treated as 0 in this test.
		If Val(borderR5.Text) < Val(borderR4.Text) And Val(borderR4.Text) < Val(borderR3.Text) And Val(borderR3.Text) < Val(borderR2.Text) And Val(borderR2.Text) < Val(borderR1.Text) Then
		Else
			MessageBox.Show("R5～R1のいずれかの設定値の大小関係が正しくありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		'購買履歴ファイルを取り扱う為のコマンド＆コネクション生成
        Connection = Nothing
        ' If the connection cannot be opened, an error message is shown and the click ends. The wait cursor is
        ' set only after this point, so nothing needs restoring here.
        Try
            ' Only type code "40" uses the ODBC provider; every other code, including "41", goes
            ' through OLE DB, although 40 and 41 share one SQL dialect below.
            If dbFileType.Text = "40" Then
                Connection = New System.Data.Odbc.OdbcConnection(setdbConnectionString())
                Command = New System.Data.Odbc.OdbcCommand
            Else
                Connection = New System.Data.OleDb.OleDbConnection(setdbConnectionString())
                Command = New System.Data.OleDb.OleDbCommand
            End If
            Command.Connection = Connection
            ' Opening inside the Try sends a bad connection string or an unreachable database to
            ' the catch instead of failing later during a query.
            Connection.Open()
        Catch excep As Exception
            MessageBox.Show("購買履歴データベースに接続できませんでした。" & vbCrLf & excep.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Cursor.Current = Cursors.WaitCursor      'カーソルを砂時計にする
        ' When no valid start date is given, 1900/01/01 is used so the date filter in the inner
        ' query excludes practically nothing.
        If IsDate(StartDate.Text) Then
            BeginDate = CDate(StartDate.Text)
        Else
            BeginDate = CDate("1900/01/01")
        End If
		
		' Pass 0 must run first because its count becomes CntAll, which passes 1 to 5 divide by;
		' each pass rebuilds Compare and SQL for the current type code.
		For i = 0 To 5
			Select Case dbFileType.Text
				Case CStr(0), CStr(1)
					Select Case i
						Case 5 'R5のチェック
							' ToOADate works in days, so subtracting Val(borderR5.Text) moves back
							' that many days: with R5 = 30 the band is a latest date from 30 days
							' ago through today inclusive, and latest dates after today fall in no
							' band but still count in pass 0.
							Compare = "(DateFieldMax >= #" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "# AND DateFieldMax <= #" & Today & "#) "
						Case 4 'R4のチェック
							' Bands R4 to R2 are half-open, from R(n) days ago inclusive up to
							' R(n+1) days ago exclusive, so a date exactly on a boundary belongs
							' to the newer band only; with R4 = 90 and R5 = 30 this is 90 days ago
							' up to but not including 30 days ago.
							Compare = "(DateFieldMax >= #" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "# AND DateFieldMax < #" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "#) "
						Case 3 'R3のチェック
							Compare = "(DateFieldMax >= #" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "# AND DateFieldMax <  #" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "#) "
						Case 2 'R2のチェック
							Compare = "(DateFieldMax >= #" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR2.Text)) & "# AND DateFieldMax <  #" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "#) "
						Case 1 'R1のチェック
							' R1 has no lower limit and takes every group whose latest date is R1
							' days ago or older, e.g. 730 or more days with R1 = 730.
							Compare = "DateFieldMax <= #" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR1.Text)) & "#"
						Case 0 'R0のチェック
							' Any group with a latest date counts here, which gives the total used
							' for every percentage.
							Compare = "DateFieldMax Is Not Null"
					End Select
					
					' The inner query keeps rows dated on or after BeginDate with an amount of
					' zero or more, groups them by the link field and returns one latest date per
					' group; this dialect brackets names and wraps date literals in #.
					SQL = "SELECT MAX(CDate([" & Trim(dbDateField.Text) & "])) AS DateFieldMax " & " FROM [" & Trim(dbSubTableName.Text) & "]" & " WHERE [" & dbDateField.Text & "] >= #" & CStr(BeginDate) & "#" & " AND [" & dbMoneyField.Text & "] >= 0 GROUP BY [" & dbSubLinkField.Text & "]"
				Case CStr(20), CStr(21)
					Select Case i
						Case 5 'R5のチェック
							' This dialect and the ones after it write the cut-off dates as quoted
							' strings in place of # literals.
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "' AND DateFieldMax <= '" & Today & "') "
						Case 4 'R4のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "') "
						Case 3 'R3のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "') "
						Case 2 'R2のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR2.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "') "
						Case 1 'R1のチェック
							Compare = "DateFieldMax <= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR1.Text)) & "'"
						Case 0 'R0のチェック
							Compare = "DateFieldMax Is Not Null"
					End Select
					' The date column is cast to datetime so MAX compares dates, not text.
					SQL = "SELECT MAX(CAST([" & Trim(dbDateField.Text) & "] AS datetime)) AS DateFieldMax " & " FROM [" & Trim(dbSubTableName.Text) & "] WHERE [" & dbDateField.Text & "] >= '" & CStr(BeginDate) & "' AND [" & dbMoneyField.Text & "] >= 0 GROUP BY [" & dbSubLinkField.Text & "]"

				Case CStr(30)
					Select Case i
						Case 5 'R5のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "' AND DateFieldMax <= '" & Today & "') "
						Case 4 'R4のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "') "
						Case 3 'R3のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "') "
						Case 2 'R2のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR2.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "') "
						Case 1 'R1のチェック
							Compare = "DateFieldMax <= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR1.Text)) & "'"
						Case 0 'R0のチェック
							Compare = "DateFieldMax Is Not Null"
					End Select
					' Names here are not bracketed, and TO_DATE converts the column before MAX.
					SQL = "SELECT MAX(TO_DATE(" & Trim(dbDateField.Text) & ")) AS DateFieldMax " & " FROM " & Trim(dbSubTableName.Text) & " WHERE " & dbDateField.Text & " >= '" & CStr(BeginDate) & "' AND " & dbMoneyField.Text & " >= 0 GROUP BY " & dbSubLinkField.Text & ""
					
				Case CStr(40), CStr(41)
					Select Case i
						Case 5 'R5のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "' AND DateFieldMax <= '" & Today & "') "
						Case 4 'R4のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "') "
						Case 3 'R3のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "') "
						Case 2 'R2のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR2.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "') "
						Case 1 'R1のチェック
							Compare = "DateFieldMax <= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR1.Text)) & "'"
						Case 0 'R0のチェック
							Compare = "DateFieldMax Is Not Null"
					End Select
					' Names are not bracketed, and DATE converts the column before MAX.
					SQL = "SELECT MAX(DATE(" & Trim(dbDateField.Text) & ")) AS DateFieldMax " & " FROM " & Trim(dbSubTableName.Text) & " WHERE " & dbDateField.Text & " >= '" & CStr(BeginDate) & "' AND " & dbMoneyField.Text & " >= 0 GROUP BY " & dbSubLinkField.Text & ""
					
				Case CStr(50), CStr(51)
					' 2014/1/19 Firebirdデータベースの追加
					Select Case i
						Case 5 'R5のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "' AND DateFieldMax <= '" & Today & "') "
						Case 4 'R4のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR5.Text)) & "') "
						Case 3 'R3のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR4.Text)) & "') "
						Case 2 'R2のチェック
							Compare = "(DateFieldMax >= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR2.Text)) & "' AND DateFieldMax < '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR3.Text)) & "') "
						Case 1 'R1のチェック
							Compare = "DateFieldMax <= '" & System.DateTime.FromOADate(Today.ToOADate - Val(borderR1.Text)) & "'"
						Case 0 'R0のチェック
							Compare = "DateFieldMax Is Not Null"
					End Select
					SQL = "SELECT MAX(DATE(" & Trim(dbDateField.Text) & ")) AS DateFieldMax " & " FROM " & Trim(dbSubTableName.Text) & " WHERE " & dbDateField.Text & " >= '" & CStr(BeginDate) & "' AND " & dbMoneyField.Text & " >= 0 GROUP BY " & dbSubLinkField.Text & ""
					
			End Select
			
			' The grouped query is wrapped so the band filter can test the computed DateFieldMax
			' alias; types 20/21 name the derived table DERIVEDTBL, 40/41 and 50/51 name it SUB,
			' and 0, 1 and 30 give it no name.
			TempSQL = ""
			Select Case dbFileType.Text
				Case CStr(0), CStr(1), CStr(30)
					TempSQL = "SELECT COUNT(*) FROM (" & SQL & ") WHERE " & Compare
				Case CStr(20), CStr(21)
					TempSQL = "SELECT COUNT(*) FROM (" & SQL & ") DERIVEDTBL WHERE " & Compare
				Case CStr(40), CStr(41)
					TempSQL = "SELECT COUNT(*) FROM (" & SQL & ") AS SUB WHERE " & Compare
				Case CStr(50), CStr(51)
					TempSQL = "SELECT COUNT(*) FROM (" & SQL & ") AS SUB WHERE " & Compare
			End Select
			
			Try 
				Command.CommandText = TempSQL
				' ExecuteScalar returns an Object holding the single count, which Option Strict
				' Off lets convert straight into the Integer.
				CntClass = Command.ExecuteScalar
			Catch ex As Exception
                ' A failing query restores the cursor and closes the connection before the
                ' message, because the click ends here.
                Cursor.Current = Cursors.Default
				Connection.Close()
                MessageBox.Show("Recencyの設定値をチェックする際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
			End Try
			
			' Both strings are cleared so the next pass builds its queries fresh.
			SQL = ""
			TempSQL = ""
			
			If i = 0 Then
				' Pass 0 writes no label; RCount.Item(0) is never set, and labels 1 to 5 match
				' bands R1 to R5.
				CntAll = CntClass
			Else 
				Try 
					' A zero count is written directly, which also covers a total of zero, where
					' the division would be 0 by 0.
					If CntClass = 0 Then
						RCount.Item(i).Text = "0件  0.0%"
					Else 
						' The share is rounded half up to one decimal: 1,234 of 5,678 gives 217.33
						' + 0.5 = 217.83, Int makes 217, and dividing by 10 shows "1,234件  21.7%".
						RCount.Item(i).Text = CntClass.ToString("#,##0") & "件  " & ((Int(CntClass / CntAll * 1000 + 0.5)) / 10).ToString("#0.0") & "%"
					End If
				Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    Connection.Close()
                    MessageBox.Show("購買日フィールド又は購買金額フィールドの設定に誤りがあるか、データが不正です。")
                    Exit Sub
				End Try
			End If

		Next 
        ' Reached only when all six passes succeed; the one connection serves every query and is
        ' closed once here.
        Connection.Close()
        Cursor.Current = Cursors.Default
	End Sub
End Class
