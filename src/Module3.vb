''' <summary>
''' Opens a URL with the system's default handler, falling back to xdg-open under Mono, and writes
''' one table of a DataSet to a Shift_JIS comma-separated file.
''' </summary>
Module Module3

    ''' <summary>
    ''' ブラウザでURLを開く。Mono 6.8 のシェル実行は、URLをプログラムとして探して見つからないと、
    ''' xdg-open を見つけてもそれを起動せずに失敗を返す。そのときは xdg-open に直接渡す。
    ''' </summary>
    Public Sub OpenURL(ByVal url As String)
        ' The filter catches the Win32Exception only when the Mono.Runtime type exists; on other
        ' runtimes it reaches the caller. The fallback passes the URL to xdg-open in double quotes
        ' as one argument.
        Try
            System.Diagnostics.Process.Start(url)
        Catch ex As System.ComponentModel.Win32Exception When Type.GetType("Mono.Runtime") IsNot Nothing
            System.Diagnostics.Process.Start("xdg-open", """" & url & """")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the whole text in memory, a header of column names followed by one line per row, each
    ''' ending in CRLF, and opens the file only after that. If DataMember names no table, Tables
    ''' returns Nothing and the header loop fails.
    ''' </summary>
    Public Sub ExportCSV(ByVal DataSource As System.Data.DataSet, ByVal DataMember As String, ByVal DataTarget As String)
        'DataSource とは csvファイル化する元データ
        'DataMember とは元データのテーブル参照名
        'DataTarget とは出力するcsvファイルパス

        'Dataset をDataTable型変数にセット
        '（必要な場合がある。を実行するとDataSetからでは、GetChangesを実行できないため）
        '元の DataSource がDataTable でないなら下記文を追加
        Dim DataSetSourceTable As DataTable = DataSource.Tables(DataMember)

        'csv ファイル内容作成
        Dim SB As New System.Text.StringBuilder

        'ヘッダー部分 の作成
        For DataCol As Integer = 0 To DataSetSourceTable.Columns.Count - 1
            '列名をそのまま使用しているが、わかりやすい項目名に変更も可能
            SB.Append(DataSetSourceTable.Columns(DataCol).ColumnName)
            If DataCol < (DataSetSourceTable.Columns.Count - 1) Then
                'そのフィールドの終わりに , を区切り文字として挿入
                SB.Append(",")
            End If
        Next DataCol
        'ヘッダー列の終わりに改行コードを挿入
        SB.Append(vbCrLf)
        'データ部分の作成
        For Row As Integer = 0 To DataSetSourceTable.Rows.Count - 1
            For Col As Integer = 0 To DataSetSourceTable.Columns.Count - 1
                'データベースヌルの場合は空として変換される。
                SB.Append(DataSetSourceTable.Rows(Row).Item(Col))
                If Col < (DataSetSourceTable.Columns.Count - 1) Then
                    'そのフィールドの終わりに , を区切り文字として挿入
                    SB.Append(",")
                End If
            Next Col
            '列の終わりに改行コードを挿入
            SB.Append(vbCrLf)
        Next Row

        Try
            'ファイルに書き込む
            Using Writer As New System.IO.StreamWriter(DataTarget, False, System.Text.Encoding.GetEncoding("shift-jis"))
                ' The second constructor argument False makes the writer overwrite an existing
                ' file rather than append to it.
                Writer.Write(SB.ToString)
                Writer.Flush()
                Writer.Close()
            End Using
        Catch ex As Exception
            '例外を呼び出し元へ送出する
            Throw ex
        End Try

    End Sub

End Module
