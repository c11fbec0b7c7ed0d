''' <summary>
''' Dialog that shows the stored registration name, group and code, checks the edited values, and
''' saves them with ClassRegistry.setMasterValue while keeping the shared RegUserName, RegGroupName
''' and RegCodeNumber in step. When ModeFlag is nonzero and the name or code changes, the user must
''' confirm, and confirming also clears the stored serial values and resets ModeFlag to 0.
''' </summary>
Friend Class RegUser
	Inherits System.Windows.Forms.Form
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
	
	Private Sub RegUser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Fields start from the shared values, so reopening the dialog shows what was last saved.
		RegistrationName.Text = RegUserName
		RegistrationGroup.Text = RegGroupName
		RegistrationCode.Text = RegCodeNumber
		
	End Sub
	
	Private Sub OkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
		Dim strRegName As String
		Dim strRegGroup As String
		Dim strRegPass As String
		Dim nReturn As System.Windows.Forms.DialogResult

		strRegName = RegistrationName.Text
		strRegGroup = RegistrationGroup.Text
		strRegPass = RegistrationCode.Text
		
		' Checks run in order and each stops with the dialog still open; only leading and trailing
		' spaces are trimmed, so " 1234 " passes but is saved untrimmed, while "12 34" (5
		' characters) fails.
		If Len(Trim(strRegName)) = 0 Then
			MessageBox.Show("ユーザー名が入力されていません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			Exit Sub
		ElseIf Len(Trim(strRegPass)) = 0 Then 
			MessageBox.Show("暗証番号が入力されていません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			Exit Sub
		ElseIf Len(Trim(strRegPass)) <> 4 Then 
			MessageBox.Show("入力された暗証番号が正しくありません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			Exit Sub
		End If
		
		' When ModeFlag is 0, the values are saved with no confirmation and the mnuRegKey menu is
		' enabled.
		If ModeFlag = 0 Then
			Call ClassRegistry.setMasterValue(strRegName, strRegGroup, strRegPass)
			RegUserName = strRegName
			RegGroupName = strRegGroup
			RegCodeNumber = strRegPass
			TopMain.mnuRegKey.Enabled = True
		Else
			' A group change alone needs no confirmation; only a changed name or code does.
			If RegUserName = strRegName And RegCodeNumber = strRegPass Then
				Call ClassRegistry.setMasterValue(strRegName, strRegGroup, strRegPass)
				RegUserName = strRegName
				RegGroupName = strRegGroup
				RegCodeNumber = strRegPass
			Else
				nReturn = MessageBox.Show("登録済のユーザー情報を変更する場合、新たにシリアル番号を取得しなければなりません。" & vbCr & "また、シリアル番号を登録するまでの間、機能制限のある試用モードとなります。" & vbCr & "よろしいですか？", _AssemblyName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
				' No or Cancel leaves the saved values as they were, yet the dialog still closes.
				If nReturn = System.Windows.Forms.DialogResult.Yes Then
					Call ClassRegistry.setMasterValue(strRegName, strRegGroup, strRegPass)
					RegUserName = strRegName
					RegGroupName = strRegGroup
					RegCodeNumber = strRegPass
					Call ClassRegistry.delSerialValue()
					RegSerialKey1 = ""
					RegSerialKey2 = ""
					RegSerialKey3 = ""
					TopMain.mnuRegKey.Enabled = True
					ModeFlag = 0
				End If
			End If
		End If
		
		Me.Close()
	End Sub
End Class
