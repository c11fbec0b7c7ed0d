Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports Microsoft.visualBasic.Compatibility


Public Class DialogAnalysis

    ''' <summary>
    ''' Closes without setting AnalysisEndDate or AnalysisStartFlag, unlike OkButton_Click and the
    ''' double-click handler, and any exception raised while closing is ignored.
    ''' </summary>
    Private Sub AnalysisCancelButton_Click(sender As Object, e As EventArgs) Handles AnalysisCancelButton.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts the picker at today, then lists the dates already analysed for the current setting so
    ''' the user can pick one or enter another.
    ''' </summary>
    Private Sub DialogAnalysis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AnalyzaDate.Value = Today
        FillAnalysisDates(ListView1)
    End Sub

    '''<summary>
    '''選択中の設定の分析日（分析結果テーブル）を一覧に入れる。分析結果の削除（DialogDelete）も使う
    '''</summary>
    Friend Shared Sub FillAnalysisDates(ByVal ListView1 As ListView)
        Dim strLoadOrder As String = ""
        Dim conn As Common.DbConnection = Nothing
        Dim cmd As Common.DbCommand
        Dim myReader2 As Common.DbDataReader

        ' Grouping by the date field lists each analysis date once; FileType "0", "1", "20" and
        ' "21" bracket the table name and end with a semicolon, "30" and "40" do neither, and any
        ' other value leaves the query text empty.
        Select Case FileType
            Case "0", "1"
                strLoadOrder = "SELECT " & RFMDateField & " As RFMDate FROM [" & Trim(RFMTableName) & "] WHERE " & RFMSettingIDField & "=? GROUP BY " & RFMDateField & ";"

            Case "20", "21"
                strLoadOrder = "SELECT " & RFMDateField & " As RFMDate FROM [" & Trim(RFMTableName) & "] WHERE " & RFMSettingIDField & "=? GROUP BY " & RFMDateField & ";"

            Case "30"
                strLoadOrder = "SELECT " & RFMDateField & " As RFMDate FROM " & Trim(RFMTableName) & " WHERE " & RFMSettingIDField & "=? GROUP BY " & RFMDateField

            Case "40"
                strLoadOrder = "SELECT " & RFMDateField & " As RFMDate FROM " & Trim(RFMTableName) & " WHERE " & RFMSettingIDField & "=? GROUP BY " & RFMDateField
        End Select

        Try
            ' Only FileType "40" uses ODBC; every other value opens an OLE DB connection, and both
            ' take their connection string from setConnectionString().
            If FileType = "40" Then
                conn = New Odbc.OdbcConnection(setConnectionString())
                cmd = New Odbc.OdbcCommand
            Else
                conn = New OleDb.OleDbConnection(setConnectionString())
                cmd = New OleDb.OleDbCommand
            End If

            conn.Open()

            cmd.Connection = conn

            '抽出コマンドの設定
            cmd.CommandText = strLoadOrder
            ' The single unnamed parameter binds to the one "?" placeholder by position and
            ' supplies Cid as the setting to filter on.
            Dim prmCid As Common.DbParameter = cmd.CreateParameter()
            prmCid.Value = Cid
            cmd.Parameters.Add(prmCid)

            '実行
            myReader2 = cmd.ExecuteReader()
            ' The list is cleared only after the query runs, so a failed open or query leaves the
            ' previous items in place.
            ListView1.Items.Clear()
            Dim nDate As Date
            While myReader2.Read()
                nDate = myReader2("RFMDate")
                ' Assigning the formatted string back to the Date drops any time part, and the
                ' item text then comes from the implicit Date-to-String conversion.
                nDate = nDate.ToString("yyyy/MM/dd")
                ListView1.Items.Add(New ListViewItem(nDate))
            End While

            myReader2.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not conn Is Nothing Then
                conn.Close()
            End If
        End Try

    End Sub


    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click

        ' On success the picker text becomes the shared AnalysisEndDate and AnalysisStartFlag is
        ' set to 1 before the dialog closes.
        If String.IsNullOrEmpty(AnalyzaDate.Text) Then
            MessageBox.Show("分析日を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        AnalysisEndDate = AnalyzaDate.Text
        AnalysisStartFlag = 1
        Me.Close()
    End Sub

    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click
        Try

            ' With nothing selected, SelectedItems(0) throws and the catch ignores it, so the
            ' picker keeps its value.
            AnalyzaDate.Value = CDate(ListView1.SelectedItems(0).Text)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        Try
            ' Does the same as pressing OK, using the double-clicked date.
            AnalyzaDate.Value = CDate(ListView1.SelectedItems(0).Text)
            AnalysisEndDate = AnalyzaDate.Text
            AnalysisStartFlag = 1
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
