Option Strict Off
Option Explicit On
Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region "登録"

    '''<summary>
    '''ユーザー情報の登録
    '''</summary>
    Private Sub mnuRegUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegUser.Click
        RegUser.ShowDialog()
    End Sub

    '''<summary>
    '''ライセンス(シリアルコード)の登録
    '''</summary>
    Private Sub mnuRegKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegKey.Click
        RegLicense.ShowDialog()
    End Sub

    '''<summary>
    '''登録情報(ユーザー情報とシリアルコード)のクリア。試用期間の情報はそのまま
    '''</summary>
    Private Sub mnuRegClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegClear.Click
        ' Any answer other than Yes leaves both the registry and the in-memory registration values
        ' unchanged.
        If MessageBox.Show("登録されているユーザー情報とシリアルコードをクリアします。" & vbCr & "よろしいですか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        ' The registry entries are removed first; the in-memory copies are then blanked so the
        ' running form matches the cleared state without a reload. ModeFlag goes back to 0 and the
        ' licence menu item is disabled.
        Call ClassRegistry.delMasterValue()
        RegUserName = ""
        RegGroupName = ""
        RegCodeNumber = ""
        RegSerialKey1 = ""
        RegSerialKey2 = ""
        RegSerialKey3 = ""
        ModeFlag = 0
        mnuRegKey.Enabled = False
    End Sub

#End Region

End Class
