''' <summary>
''' 分析結果の削除: 選択中の設定の分析日を分析結果テーブルから一覧し、OKで選んだ日を dtmDeleteDate に渡す。
''' Cancel では dtmDeleteDate は呼び出し元が入れた "0:00:00" のままで、何も削除されない。
''' </summary>
Public Class DialogDelete

    Private Sub DeleteCancelButton_Click(sender As Object, e As EventArgs) Handles DeleteCancelButton.Click
        Me.Close()
    End Sub

    Private Sub DialogDelete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DialogAnalysis と同じ一覧（設定IDごとの分析日）
        DialogAnalysis.FillAnalysisDates(ListView1)
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' Without a selection the dialog stays open and dtmDeleteDate is not touched.
        If ListView1.SelectedItems.Count = 0 Then
            MessageBox.Show("削除する分析日を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Only the first selected row is used, and CDate parses its text with the current culture,
        ' so the list must show dates in a parsable form.
        dtmDeleteDate = CDate(ListView1.SelectedItems(0).Text)
        Me.Close()
    End Sub

End Class
