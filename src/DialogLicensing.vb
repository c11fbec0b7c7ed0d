''' <summary>
''' 初回起動時(ライセンス認証モードでないとき)に表示する試用モードの案内。OK でライセンス認証モードを
''' レジストリに記録し、次回からは表示しない。Cancel はプログラム全体を終了する。
''' </summary>
Public Class DialogLicensing

    ' 試用モードでBITRFMを起動
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The mode is saved before DialogResult is set, so it is already recorded when the caller
        ' resumes.
        ClassRegistry.setLicensingValue()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ' キャンセル
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The End that follows stops the whole process, so no caller acts on this result.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
        End
    End Sub

End Class
