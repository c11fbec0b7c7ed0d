Option Strict Off
Option Explicit On
Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region "デシル分析"

    '''<summary>
    '''デシル分析開始：分析期間設定ダイアログを開く（分析は DialogDecile の OK で実行）
    '''</summary>
    Private Sub mnuDecile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDecile.Click, ToolStripButton8.Click
        ' An empty rule name means no analysis setting is chosen, so the handler stops before any
        ' check of the decile state.
        If SelectRule.Text = "" Then
            MessageBox.Show("分析設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Only StateDecile 1 lets the dialog open, so any other value is refused, not just 0.
        If StateDecile <> 1 Then
            MessageBox.Show("分析設定でデシル分析が無効になっています。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' ShowDialog blocks until the dialog closes, and its result is not read here.
        DialogDecile.ShowDialog()
    End Sub

#End Region

End Class
