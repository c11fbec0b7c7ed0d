' Builds OLE DB or ODBC connection strings from the form's connection controls, and wires up the
' border text boxes and the bt button grid of the AnalysisRule form. setdbConnectionString picks a
' provider from the number in dbFileType, while setdbConnectionStringORA always builds an MSDAORA
' string. Editing borderF4, borderM4 or borderR2 rewrites a neighbouring border box, and Enter in
' the boxes from borderR5 through borderM3 moves focus along a fixed chain. Clicking a bt button
' toggles its colour and writes or clears the current rank in a, so a rank colour must be chosen
' in SelectColor first.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class AnalysisRule
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	''' <summary>
	''' Declared WithEvents so that handlers in any part of this partial class can attach to these
	''' combo boxes and labels with Handles clauses.
	''' </summary>
	Public WithEvents dbDecileAmountField As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileAmountField_Label As System.Windows.Forms.Label
	Public WithEvents dbDecileUCountField As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileZoneField As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileSettingIDField As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileTableName As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileTableName_Label As System.Windows.Forms.Label
	Public WithEvents dbDecileSettingIDField_Label As System.Windows.Forms.Label
	Public WithEvents dbDecileZoneField_Label As System.Windows.Forms.Label
	Public WithEvents dbDecileUCountField_Label As System.Windows.Forms.Label
	Public WithEvents chkRFM As System.Windows.Forms.CheckBox
	Public WithEvents chkDecile As System.Windows.Forms.CheckBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents dbDecileEDateField As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileEDateField_Label As System.Windows.Forms.Label
	Public WithEvents dbDecileSDateField As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileSDateField_Label As System.Windows.Forms.Label
	Public WithEvents dbDecileRateField As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileRateField_Label As System.Windows.Forms.Label
	Public WithEvents dbDecileDateField As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileDateField_Label As System.Windows.Forms.Label
	Public WithEvents dbDecileTotalRateField As System.Windows.Forms.ComboBox
	Public WithEvents dbDecileTotalRateField_Label As System.Windows.Forms.Label
	Public WithEvents dbRFMSettingIDField As System.Windows.Forms.ComboBox
	Public WithEvents dbRFMSettingIDField_Label As System.Windows.Forms.Label
	Public WithEvents dbCustomerNameField As System.Windows.Forms.ComboBox
	Public WithEvents dbCustomerNameField_Label As System.Windows.Forms.Label
#End Region 
	
	''' <summary>
	''' Returns an empty string when dbFileType holds a number that matches no case. Under Option
	''' Strict Off each Case converts the text to a number before comparing, so non-numeric text
	''' raises a cast error here. File, server and database names are trimmed, but the user ID and
	''' password go in exactly as typed.
	''' </summary>
	Public Function setdbConnectionString() As String
		
		Dim strTmp As String = ""
		Select Case dbFileType.Text
			Case 0
            ' Types 0 and 1 both open a database file and differ only in provider. Both pass the
            ' password through the Jet OLEDB:Database Password property.
            strTmp = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(dbFileName.Text) & ";Jet OLEDB:Database Password=" & dbFilePasswd.Text & ";"
			Case 1
            strTmp = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Trim(dbFileName.Text) & ";Jet OLEDB:Database Password=" & dbFilePasswd.Text & ";"
			Case 20
            ' Type 20 uses Windows integrated security, so dbUserID and dbFilePasswd are ignored.
            ' Type 21 sends them as a SQL Server login instead.
            strTmp = "Provider=SQLOLEDB;Server=" & Trim(dbServerName.Text) & ";Database=" & Trim(dbDatabaseName.Text) & ";Persist Security Info=FALSE;Integrated Security=SSPI"
			Case 21
            strTmp = "PROVIDER=SQLOLEDB;Data Source=" & Trim(dbServerName.Text) & ";Initial catalog=" & Trim(dbDatabaseName.Text) & ";User ID=" & dbUserID.Text & ";Password=" & dbFilePasswd.Text & ";"
			Case 30
            ' Server, user and password are wrapped in single quotes, and the server name is not
            ' trimmed, unlike the other cases.
            strTmp = "Provider=OraOLEDB.Oracle;Data Source='" & dbServerName.Text & "';User ID='" & dbUserID.Text & "';Password='" & dbFilePasswd.Text & "'"
			Case 40
            ' Type 40 treats dbServerName as an ODBC data source name rather than a host name.
            strTmp = "dsn=" & Trim(dbServerName.Text) & ";UID=" & dbUserID.Text & ";PWD=" & dbFilePasswd.Text & ";"
		End Select
		setdbConnectionString = strTmp
	End Function
	
	''' <summary>
	''' Does not depend on dbFileType. It builds the same quoted string as case 30 but with the
	''' MSDAORA.1 provider, so callers choose the Oracle provider by choosing which function to
	''' call.
	''' </summary>
	Public Function setdbConnectionStringORA() As String
		Dim strTmp As String = ""
        strTmp = "Provider=MSDAORA.1;Data Source='" & dbServerName.Text & "';User ID='" & dbUserID.Text & "';Password='" & dbFilePasswd.Text & "'"
		setdbConnectionStringORA = strTmp
	End Function
	
	Private Sub borderF4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles borderF4.TextChanged
        On Error GoTo ErrorHandler

        ' Keeps borderF5 one above borderF4; for example, typing 3 sets borderF5 to 4. Empty or
        ' non-numeric text makes CDbl fail, the error jumps to ErrorHandler, and borderF5 keeps
        ' its old value.
        borderF5.Text = CStr(CDbl(borderF4.Text) + 1)
        On Error GoTo 0
        Exit Sub
ErrorHandler: 
	End Sub
	
	Private Sub borderM4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles borderM4.TextChanged
        On Error GoTo ErrorHandler

        ' Same rule for the M boxes: borderM5 follows borderM4 plus one, and an empty or partial
        ' entry leaves borderM5 unchanged.
        borderM5.Text = CStr(CDbl(borderM4.Text) + 1)
        On Error GoTo 0
        Exit Sub
ErrorHandler: 
	End Sub
	
	Private Sub borderR2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles borderR2.TextChanged
        On Error GoTo ErrorHandler

        ' The direction is reversed here: borderR2 drives borderR1, so entering 2 in borderR2 sets
        ' borderR1 to 3.
        borderR1.Text = CStr(CDbl(borderR2.Text) + 1)
        On Error GoTo 0
        Exit Sub
ErrorHandler: 
	End Sub
	
	''' <summary>
	''' Enter (13) moves focus along the chain borderR5, R4, R3, R2, F1 to F4, then M1 to M4.
	''' KeyAscii is never altered, so every other key passes through to the box unchanged.
	''' </summary>
	Private Sub borderM3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderM3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderM4.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub borderM2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderM2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderM3.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub borderM1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderM1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderM2.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Enter here crosses from the F group to the M group, continuing the chain at borderM1.
	''' </summary>
	Private Sub borderF4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderF4.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderM1.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub borderF3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderF3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderF4.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub borderF2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderF2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderF3.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub borderF1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderF1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderF2.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Enter here leaves the R group and continues the chain at borderF1.
	''' </summary>
	Private Sub borderR2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderR2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderF1.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub borderR3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderR3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderR2.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub borderR4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderR4.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderR3.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub borderR5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles borderR5.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
            borderR4.Focus()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub bt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bt.Click
        ' Index encodes the cell as three digits, so index 245 gives r=2, f=4 and m=5. Str adds a
        ' leading space for positive numbers, which Trim removes before Mid picks out each digit.
        Dim Index As Short = bt.GetIndex(eventSender)
        Dim r, f, m As Byte

        r = Val(Mid(Trim(Str(Index)), 1, 1))
        f = Val(Mid(Trim(Str(Index)), 2, 1))
        m = Val(Mid(Trim(Str(Index)), 3, 1))

        ' If SelectColor still shows the default control colour, no rank has been picked yet, so
        ' the click changes nothing and shows an error.
        If SelectColor.BackColor = System.Drawing.SystemColors.Control Then
            MessageBox.Show("先にランクを選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Clicking a button that already has the current rank colour resets it to the default
            ' colour and stores 0. Otherwise the button takes the rank colour and stores
            ' RankValue, which CByte requires to be between 0 and 255, and no handler catches a
            ' failure there. The fourth index is ArrangeNumber, so each of its values has its own
            ' set of cells.
            If bt(Index).BackColor = SelectColor.BackColor Then
                bt(Index).BackColor = System.Drawing.SystemColors.Control
                a(r, f, m, ArrangeNumber) = 0
            Else
                bt(Index).BackColor = SelectColor.BackColor
                a(r, f, m, ArrangeNumber) = CByte(RankValue.Text)
            End If
        End If

    End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	
	Private Sub chkUseSelectField_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseSelectField.CheckStateChanged
		' Unchecking disables dbSelectField and its label and greys the box to the control colour.
		' Checking restores the window colour so the box looks editable again.
		If chkUseSelectField.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			dbSelectField_Label.Enabled = False
			dbSelectField.Enabled = False
			dbSelectField.BackColor = System.Drawing.SystemColors.Control
			
		Else
			dbSelectField_Label.Enabled = True
			dbSelectField.Enabled = True
			dbSelectField.BackColor = System.Drawing.SystemColors.Window
			
		End If
	End Sub
End Class
