' When the form loads and StateRFM is 1, this dialog reads each distinct analysis date stored for
' setting Cid and lists it, using ODBC when FileType is 40 and OLE DB otherwise. Clicking a list
' entry copies its text into OutputDate. OK checks that a date and a mode are chosen, then writes
' OutputMode and the parsed dtmOutputDate to shared state and closes. Cancel instead resets
' dtmOutputDate before closing.
Imports System.Data.OleDb

Public Class DialogRFM

    Private Sub DialogRFM_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim SQLstrDate As String = ""

        Dim objConn As Common.DbConnection = Nothing

        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー'
        '　アクセスDBからデータ読込み　（基準分析日を設定する【追加：2013/2/12】　'
        'ーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーーー'
        If StateRFM = 1 Then    '解析済みの場合

            ' Cases 0, 1, 20 and 21 bracket the table name and end with a semicolon, while 30 and
            ' 40 leave it bare. Any other FileType leaves the query empty. GROUP BY on the date
            ' field yields one row per distinct date.
            Select Case FileType
                Case 0, 1
                    'ーーーーーーーーーーーーーーーーーーーーーーーーーーー
                    '　Access:基幹（F2009/POS連携）：解析設定の日付の数だけ表示　'
                    'ーーーーーーーーーーーーーーーーーーーーーーーーーーー
                    SQLstrDate = "SELECT " & RFMDateField & " As RFMDate FROM [" & Trim(RFMTableName) & "] WHERE " & RFMSettingIDField & "=" & Cid & " GROUP BY " & RFMDateField & ";"
                Case 20, 21
                    'ーーーーーーーーーーーーーーーーーーーーーーーーーーー
                    '　Access:基幹連携：解析設定の日付の数だけ表示　'
                    'ーーーーーーーーーーーーーーーーーーーーーーーーーーー
                    SQLstrDate = "SELECT " & RFMDateField & " As RFMDate FROM [" & Trim(RFMTableName) & "] WHERE " & RFMSettingIDField & "=" & Cid & " GROUP BY " & RFMDateField & ";"

                Case 30
                    'ーーーーーーーーーーーーーーーーーーーーーーーーーーー
                    '　FoxPro:基幹（F2009/POS連携）：解析設定の日付の数だけ表示　'
                    'ーーーーーーーーーーーーーーーーーーーーーーーーーーー
                    SQLstrDate = "SELECT " & RFMDateField & " As RFMDate FROM " & Trim(RFMTableName) & " WHERE " & RFMSettingIDField & "=" & Cid & " GROUP BY " & RFMDateField
                Case 40
                    'ーーーーーーーーーーーーーーーーーーーーーーーーーーー
                    '　DB2：解析設定の日付の数だけ表示　'
                    'ーーーーーーーーーーーーーーーーーーーーーーーーーーー
                    SQLstrDate = "SELECT " & RFMDateField & " As RFMDate FROM " & Trim(RFMTableName) & " WHERE " & RFMSettingIDField & "=" & Cid & " GROUP BY " & RFMDateField
            End Select

            Dim objDR As System.Data.Common.DbDataReader
            Dim objCmd As Common.DbCommand
            ' Both branches are typed as the common base classes, so the rest of the method is
            ' shared by either provider.
            If FileType = 40 Then
                objConn = New System.Data.Odbc.OdbcConnection(setConnectionString)
                objCmd = New System.Data.Odbc.OdbcCommand
            Else
                objConn = New System.Data.OleDb.OleDbConnection(setConnectionString)
                objCmd = New System.Data.OleDb.OleDbCommand
            End If

            ' A failure in opening, executing or reading shows the whole exception text, and the
            ' list keeps whatever entries were already added. Finally closes the connection on
            ' every path.
            Try
                objConn.Open()

                objCmd.Connection = objConn
                objCmd.CommandText = SQLstrDate

                objDR = objCmd.ExecuteReader()

                Dim dtmTmp As Date

                ' Clearing first keeps a reload from duplicating entries.
                ListView1.Items.Clear()

                Do While objDR.Read

                    dtmTmp = objDR.Item("RFMDate")
                    dtmTmp = dtmTmp.ToString("yyyy/MM/dd")

                    ListView1.Items.Add(New ListViewItem(dtmTmp))

                Loop

                objDR.Close()

            Catch err As Exception
                MessageBox.Show(err.ToString, "エラーが発生しました")
            Finally
                If objConn IsNot Nothing Then
                    objConn.Close()
                End If
            End Try

        End If

        ' Preselecting the first radio button means OK's mode check normally passes without user
        ' action.
        Radio1.Checked = True

    End Sub

    Private Sub RFMCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RFMCancelButton.Click

        Try
            ' CDate of a time-only string gives the default Date at midnight, which is the value
            ' Cancel leaves behind to mark that no date was chosen.
            dtmOutputDate = CDate("0:00:00")    '初期化（判断用）
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Try

            ' The checks run in this order, so a missing date is reported before a missing mode.
            If String.IsNullOrEmpty(OutputDate.Text) = True Then
                MessageBox.Show("基準となる分析日を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If Radio1.Checked = False And Radio2.Checked = False Then
                MessageBox.Show("閲覧か出力のいずれかを選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Radio1 maps to 0 and Radio2 maps to 1.
            If Radio1.Checked = True Then
                OutputMode = 0  'DataViewer
            ElseIf Radio2.Checked = True Then
                OutputMode = 1  'csv
            End If

            ' A parse failure here leaves the dialog open and shows a message.
            dtmOutputDate = CDate(OutputDate.Text)

            ' Close is reached only when the parse succeeded. OutputMode has already been set even
            ' when the parse fails.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("選択された分析日を日付として読み取れません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click
        Try
            ' With nothing selected, SelectedItems(0) throws, and the empty Catch leaves
            ' OutputDate unchanged.
            OutputDate.Text = ListView1.SelectedItems(0).Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing the selection does nothing here. Only a click copies the entry's text.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles Radio2.CheckedChanged

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles Radio1.CheckedChanged

    End Sub

End Class
