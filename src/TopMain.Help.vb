Option Strict Off
Option Explicit On
Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region "ヘルプメニュー"

    'ヘルプトピック
    Private Sub mnuHelpTopic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpTopic.Click
        ' Each help menu handler passes one fixed page address to OpenURL, so changing a page
        ' means editing its string in that handler.
        OpenURL("http://www.vendorshop.example/software/help.html")
    End Sub

    'サポートフォーム
    Private Sub mnuSupport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSupport.Click
        ' The support page shares the site folder of the help page above.
        OpenURL("http://www.vendorshop.example/software/support.html")
    End Sub

    '会社ホームページ
    Private Sub mnuNewsbit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewsbit.Click
        OpenURL("http://www.vendorshop.example/")
    End Sub

    'バージョン情報
    Private Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click
        With My.Application.Info.Version
            MessageBox.Show(_AssemblyName & vbCrLf & "バージョン " & .Major & "." & .Minor & "." & .Build, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End With
    End Sub

#End Region

End Class
