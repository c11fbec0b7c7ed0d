' Lets the user enter a serial key split across three text boxes and unlocks the main window when
' it matches the expected code. On load, the boxes are prefilled from the stored key parts, and
' focus moves forward as each box fills. OK joins the three parts and compares the result with
' SerialCode after Serial_Formation runs on the group name or the user name together with
' RegCodeNumber. A match saves the key, enables the TopMain menus and toolbar buttons, and leaves
' trial mode. A separate button sends a test email over SMTP.
#Region "Imports 文"
Imports System.Net.Mail
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

Imports ObvoMex.ClassRegistry
Imports ObvoMex.ClassLicense
#End Region

Partial Friend Class RegLicense

	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub

	''' <summary>
	''' getSerialValue(1) runs first so that RegSerialKey1 to RegSerialKey3 hold the stored parts
	''' before they are copied into the boxes.
	''' </summary>
	Private Sub RegLicense_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		getSerialValue(1)
		KeyNum1.Text = RegSerialKey1
		KeyNum2.Text = RegSerialKey2
		KeyNum3.Text = RegSerialKey3
	End Sub

	''' <summary>
	''' Focus moves forward once a box reaches 5, 5 and then 8 characters, but the text itself is
	''' never trimmed.
	''' </summary>
	Private Sub KeyNum1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KeyNum1.TextChanged
		If Len(KeyNum1.Text) >= 5 Then KeyNum2.Focus()
	End Sub

	Private Sub KeyNum2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KeyNum2.TextChanged
		If Len(KeyNum2.Text) >= 5 Then KeyNum3.Focus()
	End Sub

	Private Sub KeyNum3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KeyNum3.TextChanged
		If Len(KeyNum3.Text) >= 8 Then OkButton.Focus()
	End Sub

	Private Sub OkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
		Dim SerialKey1 As String
		Dim SerialKey2 As String
		Dim SerialKey3 As String
		Dim strSerialNum

		SerialKey1 = KeyNum1.Text
		SerialKey2 = KeyNum2.Text
		SerialKey3 = KeyNum3.Text
		' For example, "ABCDE", "FGHIJ" and "KLMNOPQR" join into "ABCDEFGHIJKLMNOPQR", an
		' 18-character string.
		strSerialNum = SerialKey1 & SerialKey2 & SerialKey3
		' A non-empty group name is used in place of the user name to form the expected code.
		If Len(RegGroupName) = 0 Then
			Serial_Formation(RegUserName, RegCodeNumber)
		Else
			Serial_Formation(RegGroupName, RegCodeNumber)
		End If

		' This is an exact string comparison, so case and spacing must match.
		If SerialCode = strSerialNum Then
			MessageBox.Show("シリアルコードを登録します。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
			setSerialValue(SerialKey1, SerialKey2, SerialKey3, 1)
			setSerialValueLM(RegSerialKey1, RegSerialKey2, RegSerialKey3)
			RegSerialKey1 = SerialKey1
			RegSerialKey2 = SerialKey2
			RegSerialKey3 = SerialKey3
			TopMain.mnuRegKey.Enabled = False
			ModeFlag = 1
			With TopMain
				.mnuFile.Enabled = True
				.mnuAnalysis.Enabled = True
				.mnuView.Enabled = True
				.mnuSetUp.Enabled = True
				.SelectRule.Enabled = True
				With .ToolStripButton1

					.Enabled = True
				End With
				With .ToolStripButton2

					.Enabled = True
				End With
				With .ToolStripButton3

					.Enabled = True
				End With
				With .ToolStripButton4

					.Enabled = True
				End With
				With .ToolStripButton5

					.Enabled = True
				End With
				With .ToolStripButton6

					.Enabled = True
				End With
				With .ToolStripButton7

					.Enabled = True
				End With
				With .ToolStripButton8

					.Enabled = True
				End With
			End With
			' TrialLevel is reset only after a successful match.
			TrialLevel = 0
		Else
			MessageBox.Show("シリアルコードを登録することができません。" & vbNewLine & "シリアルコードおよび登録したユーザー情報を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
			' Leaving here keeps the form open so the user can correct the key.
			Exit Sub
		End If

		Me.Close()
	End Sub

    ''' <summary>
    ''' Any send failure is caught and its message is shown instead of being thrown.
    ''' </summary>
    Private Sub SendTest_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendTest_Button.Click
        Try
            Using msg As New MailMessage("sender@mail.example", "receiver@mail.example", "ユーザー登録テスト", "山田太郎")
                Using client As New SmtpClient
                    client.Host = "smtp.mail.example"
                    client.Credentials = New System.Net.NetworkCredential("<smtp-user>", "<smtp-password>")
                    client.Port = 587 'ポート番号
                    client.Send(msg)
                    msg.Dispose()
                End Using
            End Using
        Catch ex As Exception
            'エラーとなった場合の処理
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
