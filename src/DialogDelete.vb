Imports System.Data.OleDb

''' <summary>
''' 分析結果の削除: 選択中の設定の分析日を分析結果テーブルから一覧し、OKで選んだ日を dtmDeleteDate に渡す。
''' Cancel では dtmDeleteDate は呼び出し元が入れた "0:00:00" のままで、何も削除されない。
''' </summary>
Public Class DialogDelete

    Private Sub DeleteCancelButton_Click(sender As Object, e As EventArgs) Handles DeleteCancelButton.Click
        Me.Close()
    End Sub

    Private Sub DialogDelete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strLoadOrder As String = ""
        Dim conn As Common.DbConnection = Nothing
        Dim cmd As Common.DbCommand
        Dim myReader2 As Common.DbDataReader

        ' DialogAnalysis と同じ一覧（設定IDごとの分析日）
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
            If FileType = "40" Then
                conn = New Odbc.OdbcConnection(setConnectionString())
                cmd = New Odbc.OdbcCommand
            Else
                conn = New OleDb.OleDbConnection(setConnectionString())
                cmd = New OleDb.OleDbCommand
            End If

            conn.Open()

            cmd.Connection = conn
            cmd.CommandText = strLoadOrder
            Dim prmCid As Common.DbParameter = cmd.CreateParameter()
            prmCid.Value = Cid
            cmd.Parameters.Add(prmCid)

            myReader2 = cmd.ExecuteReader()
            ListView1.Items.Clear()
            Dim nDate As Date
            While myReader2.Read()
                nDate = myReader2("RFMDate")
                ListView1.Items.Add(New ListViewItem(nDate.ToString("yyyy/MM/dd")))
            End While

            myReader2.Close()

        Catch ex As Exception
            MessageBox.Show("分析結果テーブルを読み込めません。分析設定とデータベースを確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not conn Is Nothing Then
                conn.Close()
            End If
        End Try

    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        If ListView1.SelectedItems.Count = 0 Then
            MessageBox.Show("削除する分析日を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        dtmDeleteDate = CDate(ListView1.SelectedItems(0).Text)
        Me.Close()
    End Sub

End Class
