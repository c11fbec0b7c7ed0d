''' <summary>
''' Menu dialog. The repeat- and sleep-customer buttons call TopMain.RepeatCustomer or
''' TopMain.SleepCustomer and then close. The purchase-data button shows DialogOutput2 modally and
''' closes only after it returns. On load, the two customer buttons and both rich text boxes are
''' enabled together only when StateRFM is not 0, OutputFlag is not 1 and TopMain.RFMAnalysisCount
''' returns 3 or more. The count check runs last and overrides the earlier branch, so StateRFM 1,
''' OutputFlag 0 and a count of 2 still leaves all four disabled. Load leaves the purchase-data and
''' close buttons untouched.
''' </summary>
Public Class DialogUtilizing

    Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        Me.Close()

    End Sub


    ' リピート客の抽出と保存
    Private Sub RepeatCustomerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepeatCustomerButton.Click

        ' リピート顧客閲覧・出力
        TopMain.RepeatCustomer()

        Me.Close()
    End Sub

    ' スリープ客の抽出と保存
    Private Sub SleepCustomerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SleepCustomerButton.Click

        ' スリープ顧客閲覧・出力
        TopMain.SleepCustomer()

        Me.Close()
    End Sub

    ' 月別・曜日別購買金額出力ダイアログに切り替え(V3.1.0)
    Private Sub PurchaseDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseDataButton.Click

        DialogOutput2.ShowDialog()
        Me.Close()
    End Sub

    Private Sub DialogUtilizing_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' 状態が未処理RFMの場合、下記ボタンを使用不可
        If StateRFM = 0 Then
            Me.RepeatCustomerButton.Enabled = False
            Me.SleepCustomerButton.Enabled = False
            Me.RichTextBox1.Enabled = False
            Me.RichTextBox2.Enabled = False
        ElseIf OutputFlag = 1 Then
            ' eXcel出力済の場合（現在のReportが過去のReportだった場合）は抽出＆書き出し不可(2014/02/01)
            ' ボタンを使用不可にする
            Me.RepeatCustomerButton.Enabled = False
            Me.SleepCustomerButton.Enabled = False
            Me.RichTextBox1.Enabled = False
            Me.RichTextBox2.Enabled = False
        Else
            Me.RepeatCustomerButton.Enabled = True
            Me.SleepCustomerButton.Enabled = True
            Me.RichTextBox1.Enabled = True
            Me.RichTextBox2.Enabled = True
        End If

        ' 分析実行回数が3回未満の場合はボタン処理を行わない
        If TopMain.RFMAnalysisCount() < 3 Then
            Me.RepeatCustomerButton.Enabled = False
            Me.SleepCustomerButton.Enabled = False
            Me.RichTextBox1.Enabled = False
            Me.RichTextBox2.Enabled = False
        End If

    End Sub
End Class
