''' <summary>
''' Collects a target period that defaults to the year ending today, and opens ChartPurchase once
''' both period fields hold text.
''' </summary>
Public Class DialogOutput2
    ' キャンセルボタン 
    Private Sub Output2CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Output2CancelButton.Click
        Me.Close()
    End Sub

    ' OKボタン 
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' Each bound is checked separately with the same message, and the first empty one stops
        ' the handler before any chart is shown.
        If String.IsNullOrEmpty(StartDate.Text) Then        ' 対象期間あり
            MessageBox.Show("対象期間を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If String.IsNullOrEmpty(EndDate.Text) Then        ' 対象期間あり
            MessageBox.Show("対象期間を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' This handler leaves the dialog open after showing the chart.
        ChartPurchase.Show()

    End Sub

    ' 対象期間入力デフォルト設定
    Private Sub DialogOutput2_Load(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles MyBase.Load
        Dim OutputDateE As Date = Today
        ' The start is the same calendar day one year earlier, so the window always spans one year
        ' and ends today.
        Dim OutputDateS As Date = OutputDateE.AddYears(-1)
        StartDate.Value = OutputDateS
        EndDate.Value = OutputDateE
    End Sub
End Class
