''' <summary>
''' Trial-end dialog. OK sets DialogResult.OK and closes, leaving the caller to act on that result.
''' Cancel sets DialogResult.Cancel, closes, then stops the whole program with the End statement.
''' The order button and the order link both open the same order page through OpenURL.
''' </summary>
Public Class DialogTrialEnd

    ' ライセンス登録モードでBITRFMを起動
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ' キャンセル
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
        End


    End Sub

    Private Sub OrderButton_Click(sender As Object, e As EventArgs) Handles OrderButton.Click

        ' ブラウザで注文フォームに接続(2014/02/01)
        OpenURL("http://www.order.example/software/order.html")
    End Sub

    Private Sub OrderURL_Click(sender As Object, e As EventArgs) Handles OrderURL.Click

        ' ブラウザで注文フォームに接続(2014/02/01)
        OpenURL("http://www.order.example/software/order.html")
    End Sub
End Class
