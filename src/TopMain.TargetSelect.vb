' Flags target records in the main table according to the selected analysis rule, and wires
' toolbar buttons and menu items to the start, stop, view and export actions. AnalysisTargetSelect
' checks that a rule name is chosen and that RFM or decile analysis is on. It then takes an output
' date either directly or after DialogOutput, optionally clears the flag field, and runs one
' UPDATE that sets SelectField on rows whose code is one for which b returns 1. The SQL text
' differs by FileType in name quoting, boolean literals, date delimiters and join syntax. The view
' and export handlers turn any exception into a message box.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region " 抽出部分 "
    '**************************************************
    '抽出（ＦＪ）部分プログラム
    '**************************************************
    Private Sub AnalysisTargetSelect()
        'OUTPUTFLAGに抽出結果を出力する

        Dim tmpCodeC As Byte
        Dim i As Byte
        Dim j As Byte
        Dim Code As String
        Dim tmpSQLString As String
        Dim tmpSelectRuleName As String

        '変数初期化
        tmpSQLString = ""

        '分析設定がなければ警告して、メニューに戻る
        If SelectRule.Text = "" Then
            ' Both checks exit before any connection is created, so no database work happens
            ' without a rule name and at least one of StateRFM or StateDecile being nonzero.
            MessageBox.Show("分析設定名を選択してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'RFM分析、デシル分析が共に無効の場合は警告して、メニューに戻る
        If StateRFM = 0 And StateDecile = 0 Then
            MessageBox.Show("分析設定でRFM分析・デシル分析が共に無効になっています。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' OutputFlag 1 fixes the date at midnight (0:00:00), which later picks the branch that
        ' filters on RFMField in the main table alone. Any other value opens DialogOutput modally,
        ' and the date used afterwards is whatever dtmOutputDate holds once the dialog closes.
        If OutputFlag = 1 Then
            '項目追加した場合、かならずCASEで0にする
            dtmOutputDate = CDate("0:00:00")
        Else

            ' OutPutTabMode is set before ShowDialog so that it is already in place while the
            ' dialog opens.
            OutPutTabMode = 1
            DialogOutput.ShowDialog()

        End If

        ' The work continues only when the dialog's first tab is selected. This check runs on both
        ' paths, so with OutputFlag 1 it reads whichever tab the dialog form currently has
        ' selected. Exiting here happens before any connection exists.
        If DialogOutput.TabControl1.SelectedIndex <> 0 Then
            '出力時間指定、ALLDLETE以外の場合は中止
            Exit Sub
        End If

        Dim Cnct1 As System.Data.Common.DbConnection = Nothing                  ' コネクション
        Dim Cmd1 As System.Data.Common.DbCommand                               ' コマンド  

        ' FileType "40" gets an ODBC connection and command, and every other value gets OLE DB.
        ' Both are held as the common DbConnection and DbCommand types, so the rest of the method
        ' runs the same way either way.
        If FileType = "40" Then '2007 2014/01/06
            Cnct1 = New System.Data.Odbc.OdbcConnection(setConnectionString)
            Cmd1 = New OdbcCommand
        Else
            'コネクションとコマンドの作成
            Cnct1 = New OleDbConnection(setConnectionString)
            Cmd1 = New OleDbCommand
        End If
        ' Open runs before the Try, so the Finally that closes the connection covers only the work
        ' done after a successful open.
        Cnct1.Open()
        Try

        'フラグ用フィールドのクリア　1998/3/14

        If MessageBox.Show("データベースのチェック用フィールドを全てクリアしてから出力しますか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then


            ' This is an optional reset: each branch writes false or zero to SelectField on every
            ' row of MainTableName, with no WHERE. Types "0", "1", "20" and "21" bracket the field
            ' name. Types "0", "1", "50" and "51" use boolean literals, and the rest use 0.
            Select Case FileType
                Case "0", "1" '2011 2013/08/10
                    tmpSQLString = "UPDATE " & Trim(MainTableName) & " SET [" & SelectField & "]= False;"
                Case "20", "21"
                    tmpSQLString = "UPDATE " & Trim(MainTableName) & " SET [" & SelectField & "]= 0;"
                Case "30"
                    tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "= 0"   '1998/06/01 パラメータ用ブラケット”[]”を消す
                Case "40", "41"
                    tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "= 0"   '1998/06/01 パラメータ用ブラケット”[]”を消す
                Case "50", "51"
                    tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "= FALSE"   '1998/06/01 パラメータ用ブラケット”[]”を消す
            End Select

            ' The connection is assigned here and again before the final execute, because this
            ' block runs only when the user answers Yes.
            Cmd1.Connection = Cnct1
            Cmd1.CommandText = tmpSQLString
            Cmd1.ExecuteNonQuery()
        End If

        'ＲＦＭ抽出条件の設定

        tmpSelectRuleName = ""

        'ＲＦＭバージョンの時
        If dtmOutputDate = CDate("0:00:00") Then

            ' On the midnight path, the WHERE tests RFMField in the main table itself. The three
            ' loops walk codes whose digits each run from 1 to 5, giving 125 codes from 111 to 555
            ' in ascending order. Each code for which b returns 1 is ORed into tmpSelectRuleName.
            For tmpCodeC = 1 To 5
                For i = 1 To 5

                    For j = 1 To 5
                        ' Concatenating three Bytes gives a three-digit string; for example, 2, 3
                        ' and 4 give "234". This string is both the key passed to b and an
                        ' unquoted number in the SQL.
                        Code = tmpCodeC & i & j
                        If (b(Code) = 1) Then
                            Select Case FileType
                                ' These branches differ only in quoting: "0", "1", "20" and "21"
                                ' wrap RFMField in brackets, while the others use the bare name.
                                ' For example, if only 123 and 245 are selected, the bracketed
                                ' form is "[RFMField]=123 OR [RFMField]=245".
                                Case "0", "1", "20", "21" '2011 2013/08/10
                                    If tmpSelectRuleName = "" Then
                                        tmpSelectRuleName = "[" & RFMField & "]=" & Code
                                    Else
                                        tmpSelectRuleName = tmpSelectRuleName & " OR [" & RFMField & "]=" & Code

                                    End If
                                Case "30"
                                    If tmpSelectRuleName = "" Then
                                        tmpSelectRuleName = RFMField & "=" & Code
                                    Else
                                        tmpSelectRuleName = tmpSelectRuleName & " OR " & RFMField & "=" & Code

                                    End If
                                Case "40", "41"
                                    If tmpSelectRuleName = "" Then
                                        tmpSelectRuleName = RFMField & "=" & Code
                                    Else
                                        tmpSelectRuleName = tmpSelectRuleName & " OR " & RFMField & "=" & Code

                                    End If
                                Case "50", "51"
                                    If tmpSelectRuleName = "" Then
                                        tmpSelectRuleName = RFMField & "=" & Code
                                    Else
                                        tmpSelectRuleName = tmpSelectRuleName & " OR " & RFMField & "=" & Code

                                    End If
                            End Select
                        End If

                    Next
                Next
            Next

            ' With no code selected, the fallback WHERE is RFMField > 110. That matches every code
            ' the loops can produce (111 and up), so an empty selection flags all coded rows
            ' rather than none. Types "0" and "1" set True, and the others set 1.
            Select Case FileType
                Case "0", "1" '2011 2013/08/10
                    If tmpSelectRuleName = "" Then
                        tmpSQLString = "UPDATE " & Trim(MainTableName) & " SET [" & SelectField & "]=True WHERE [" & RFMField & "]> 110"
                    Else
                        tmpSQLString = "UPDATE " & Trim(MainTableName) & " SET [" & SelectField & "]=True WHERE " & tmpSelectRuleName & ""
                    End If
                Case "20", "21"
                    If tmpSelectRuleName = "" Then
                        tmpSQLString = "UPDATE " & Trim(MainTableName) & " SET [" & SelectField & "]=1 WHERE [" & RFMField & "]> 110"
                    Else
                        tmpSQLString = "UPDATE " & Trim(MainTableName) & " SET [" & SelectField & "]=1 WHERE " & tmpSelectRuleName & ""
                    End If
                Case "30"
                    If tmpSelectRuleName = "" Then
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "=1 WHERE " & RFMField & "> 110"   '1998/06/01 パラメータ用ブラケット”[]”を消す
                    Else
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "=1 WHERE " & tmpSelectRuleName & ""
                    End If
                Case "40", "41"
                    If tmpSelectRuleName = "" Then
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "=1 WHERE " & RFMField & "> 110"   '1998/06/01 パラメータ用ブラケット”[]”を消す
                    Else
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "=1 WHERE " & tmpSelectRuleName & ""
                    End If
                Case "50", "51"
                    If tmpSelectRuleName = "" Then
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "=1 WHERE " & RFMField & "> 110"   '1998/06/01 パラメータ用ブラケット”[]”を消す
                    Else
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "=1 WHERE " & tmpSelectRuleName & ""
                    End If
            End Select

        Else

            ' On the dated path, the RFM table is joined, so each code is qualified as
            ' RFMTableName.RFMField2. Every branch below also limits the matching rows to those
            ' whose RFMDateField equals dtmOutputDate.
            For tmpCodeC = 1 To 5
                For i = 1 To 5
                    For j = 1 To 5
                        Code = tmpCodeC & i & j
                        If (b(Code) = 1) Then
                            '1998/05/30  追加 FOR　ORACLE利用可能に
                            If tmpSelectRuleName = "" Then
                                tmpSelectRuleName = RFMTableName & "." & RFMField2 & "=" & Code
                            Else
                                tmpSelectRuleName = tmpSelectRuleName & " OR " & RFMTableName & "." & RFMField2 & "=" & Code
                            End If

                        End If
                    Next
                Next
            Next

            'tmpSelectRuleName　追加　1998/05/30
            Dim tmpSelectRuleName2 As String
            ' This second list repeats the same codes under the STBL alias that the EXISTS and
            ' FROM forms of types "30" to "51" give the RFM table. It is built only when the first
            ' list is non-empty and FileType is at least 30, so for the lower types it stays empty
            ' and is not used.
            tmpSelectRuleName2 = ""
            If Len(tmpSelectRuleName) > 0 And FileType >= 30 Then '2011 2013/08/10
                For tmpCodeC = 1 To 5
                    For i = 1 To 5
                        For j = 1 To 5
                            Code = tmpCodeC & i & j
                            If (b(Code) = 1) Then
                                If tmpSelectRuleName2 = "" Then
                                    tmpSelectRuleName2 = "STBL." & RFMField2 & "=" & Code
                                Else
                                    tmpSelectRuleName2 = tmpSelectRuleName2 & " OR STBL." & RFMField2 & "=" & Code
                                End If
                            End If
                        Next
                    Next
                Next
            End If

            'tmpSelectRuleName2　追加　1998/05/30
            Select Case FileType
                ' Types "0" and "1" use UPDATE with INNER JOIN, put SET after the join, and wrap
                ' the date, converted from dtmOutputDate to text, in # delimiters.
                Case "0", "1" '2011 2013/08/10
                    If tmpSelectRuleName = "" Then
                        tmpSQLString = "UPDATE " & Trim(MainTableName) & " INNER JOIN " & RFMTableName & " ON " _
                               & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField _
                               & " SET " & SelectField & "=True WHERE " & RFMDateField & "=#" & dtmOutputDate _
                               & "# AND " & RFMTableName & "." & RFMField2 & "> 110"
                    Else
                        tmpSQLString = "UPDATE " & Trim(MainTableName) & " INNER JOIN " & RFMTableName & " ON " _
                               & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField _
                               & " SET " & SelectField & "=True WHERE " & RFMDateField & "=#" & dtmOutputDate _
                               & "# AND (" & tmpSelectRuleName & ")"
                    End If
                ' Types "20" and "21" use the UPDATE ... SET ... FROM ... INNER JOIN form with the
                ' date in single quotes. Both branches filter on the table-qualified
                ' tmpSelectRuleName or on the > 110 fallback.
                Case "20", "21"
                    If tmpSelectRuleName = "" Then
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & MainTableName & "." & SelectField & "=1 FROM " _
                               & MainTableName & " INNER JOIN " & RFMTableName & " ON " _
                               & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField _
                               & " WHERE (" & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate _
                               & "' AND " & RFMTableName & "." & RFMField2 & "> 110)"
                    Else
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & MainTableName & "." & SelectField & "=1 FROM " _
                               & MainTableName & " INNER JOIN " & RFMTableName & " ON " _
                               & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField _
                               & " WHERE (" & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate _
                               & "' AND (" & tmpSelectRuleName & "))"

                    End If

                ' Types "30", "40" and "41" build identical text: a correlated EXISTS on alias
                ' STBL that matches the link fields and the date. The selected-code form uses
                ' tmpSelectRuleName2 because inside the subquery the RFM table is visible only
                ' under its alias.
                Case "30"
                    If tmpSelectRuleName = "" Then

                        tmpSQLString = "UPDATE " & MainTableName & " MTBL SET MTBL." & SelectField & "=1 WHERE EXISTS ( SELECT 1 FROM " _
                               & RFMTableName & " STBL WHERE MTBL." & MainLinkField & "=STBL." & RFMLinkField _
                               & " AND STBL." & RFMDateField & "='" & dtmOutputDate & "' AND STBL." & RFMField2 & ">110)"   '1998/06/01 パラメータ用ブラケット”[]”を消す
                    Else

                        tmpSQLString = "UPDATE " & MainTableName & " MTBL SET MTBL." & SelectField & "=1 WHERE EXISTS ( SELECT 1 FROM " _
                               & RFMTableName & " STBL WHERE MTBL." & MainLinkField & "=STBL." & RFMLinkField _
                               & " AND STBL." & RFMDateField & "='" & dtmOutputDate & "' AND (" & tmpSelectRuleName2 & "))"   '1998/06/01 パラメータ用ブラケット”[]”を消す

                    End If
                Case "40", "41"
                    If tmpSelectRuleName = "" Then

                        tmpSQLString = "UPDATE " & MainTableName & " MTBL SET MTBL." & SelectField & "=1 WHERE EXISTS ( SELECT 1 FROM " _
                               & RFMTableName & " STBL WHERE MTBL." & MainLinkField & "=STBL." & RFMLinkField _
                               & " AND STBL." & RFMDateField & "='" & dtmOutputDate & "' AND STBL." & RFMField2 & ">110)"   '1998/06/01 パラメータ用ブラケット”[]”を消す
                    Else

                        tmpSQLString = "UPDATE " & MainTableName & " MTBL SET MTBL." & SelectField & "=1 WHERE EXISTS ( SELECT 1 FROM " _
                               & RFMTableName & " STBL WHERE MTBL." & MainLinkField & "=STBL." & RFMLinkField _
                               & " AND STBL." & RFMDateField & "='" & dtmOutputDate & "' AND (" & tmpSelectRuleName2 & "))"   '1998/06/01 パラメータ用ブラケット”[]”を消す

                    End If
                ' Types "50" and "51" use UPDATE ... FROM RFMTableName AS STBL, put the join
                ' condition in the WHERE, and set the value TRUE.
                Case "50", "51"
                    If tmpSelectRuleName = "" Then
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "=TRUE FROM " & RFMTableName & " AS STBL WHERE " & MainTableName & "." & MainLinkField & " = STBL." & RFMLinkField & " AND (STBL." & RFMDateField & "='" & dtmOutputDate & "' AND STBL." & RFMField2 & "> 110)"   '1998/06/01 パラメータ用ブラケット”[]”を消す
                    Else
                        tmpSQLString = "UPDATE " & MainTableName & " SET " & SelectField & "=TRUE FROM " & RFMTableName & " AS STBL WHERE " & MainTableName & "." & MainLinkField & " = STBL." & RFMLinkField & " AND (STBL." & RFMDateField & "='" & dtmOutputDate & "' AND (" & tmpSelectRuleName2 & "))"   '1998/06/01 パラメータ用ブラケット”[]”を消す

                    End If
            End Select

        End If

        ' Only the single UPDATE built by whichever branch applied is executed here. It only sets
        ' flags and never clears them, so if the reset was declined, flags from earlier runs stay
        ' set alongside the new ones.
        Cmd1.Connection = Cnct1
        Cmd1.CommandText = tmpSQLString
        Cmd1.ExecuteNonQuery()

        Finally
            ' 回転の場所を解除する
            Cnct1.Close()
        End Try
        ' These lines run after the Finally. If a statement throws, the connection is still
        ' closed, but the cursor reset and the success message are skipped and the exception
        ' leaves the method.
        Cursor.Current = System.Windows.Forms.Cursors.Default

        MessageBox.Show("フラグ出力が正常に終了しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

#End Region

    ''' <summary>
    ''' Toolbar shortcut that calls the menu's analysis-start handler directly, passing the menu
    ''' item as the sender.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        mnuAnalysisStart_Click(Me.mnuAnalysisStart, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and mnuStop; it only sets StopFlag to 1 and does not stop any
    ''' work on its own.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click, mnuStop.Click
        StopFlag = 1


    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and mnuTargetView; it runs AnalysisListView.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click, mnuTargetView.Click
        Try
            ' Any exception is shown in a message.
            AnalysisListView()
        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and mnuTargetExport; it runs AnalysisListExport.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click, mnuTargetExport.Click
        Try
            ' Any exception from the export is shown in a message.
            AnalysisListExport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
