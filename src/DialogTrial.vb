''' <summary>
''' Trial-period dialog that shows the remaining trial days on load, closes with OK, and opens the
''' order page from either order control.
''' </summary>
Public Class DialogTrial

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub DialogTrial_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim limit As String
        ' Days truncates the time span, so 2 days 23 hours left shows 2, and a limit already
        ' passed gives zero or a negative number.
        limit = CStr(ClassRegistry.getTrialLimitValue.Subtract(Now).Days)
        '残り試用日数
        Label1.Text = "試用期限は、あと" & limit & "日です。"
    End Sub

    Private Sub OrderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderButton.Click
        OpenURL("http://www.vendorshop.example/software/order.html")
    End Sub

    Private Sub OrderURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderURL.Click
        OpenURL("http://www.vendorshop.example/software/order.html")
    End Sub
End Class
