' Declares the controls of a Windows Forms dialog as public fields of one partial class, so code
' anywhere in the class can create, lay out and handle them. The fields cover buttons, radio
' buttons, a panel, picture boxes, text boxes, plain labels and five VB6-compatibility label
' arrays. Every field is WithEvents, so any method in the class can subscribe to a control's
' events with a Handles clause. That binding follows whichever object is currently assigned to the
' field.
Partial Class AnalysisRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Thirty-eight buttons follow, listed from 233 down to 111. Groups 11x through 22x each run 1
    ''' to 5, but 23x holds only 1 to 3, so code that builds these names from digits must not expect
    ''' a 234 or 235.
    ''' </summary>
    Public WithEvents _bt_233 As System.Windows.Forms.Button
    Public WithEvents _bt_232 As System.Windows.Forms.Button
    Public WithEvents _bt_231 As System.Windows.Forms.Button
    Public WithEvents _bt_225 As System.Windows.Forms.Button
    Public WithEvents _bt_224 As System.Windows.Forms.Button
    Public WithEvents _bt_223 As System.Windows.Forms.Button
    Public WithEvents _bt_222 As System.Windows.Forms.Button
    Public WithEvents _bt_221 As System.Windows.Forms.Button
    Public WithEvents _bt_215 As System.Windows.Forms.Button
    Public WithEvents _bt_214 As System.Windows.Forms.Button
    Public WithEvents _bt_213 As System.Windows.Forms.Button
    Public WithEvents _bt_212 As System.Windows.Forms.Button
    Public WithEvents _bt_211 As System.Windows.Forms.Button
    Public WithEvents _bt_155 As System.Windows.Forms.Button
    Public WithEvents _bt_154 As System.Windows.Forms.Button
    Public WithEvents _bt_153 As System.Windows.Forms.Button
    Public WithEvents _bt_152 As System.Windows.Forms.Button
    Public WithEvents _bt_151 As System.Windows.Forms.Button
    Public WithEvents _bt_145 As System.Windows.Forms.Button
    Public WithEvents _bt_144 As System.Windows.Forms.Button
    Public WithEvents _bt_143 As System.Windows.Forms.Button
    Public WithEvents _bt_142 As System.Windows.Forms.Button
    Public WithEvents _bt_141 As System.Windows.Forms.Button
    Public WithEvents _bt_135 As System.Windows.Forms.Button
    Public WithEvents _bt_134 As System.Windows.Forms.Button
    Public WithEvents _bt_133 As System.Windows.Forms.Button
    Public WithEvents _bt_132 As System.Windows.Forms.Button
    Public WithEvents _bt_131 As System.Windows.Forms.Button
    Public WithEvents _bt_125 As System.Windows.Forms.Button
    Public WithEvents _bt_124 As System.Windows.Forms.Button
    Public WithEvents _bt_123 As System.Windows.Forms.Button
    Public WithEvents _bt_122 As System.Windows.Forms.Button
    Public WithEvents _bt_121 As System.Windows.Forms.Button
    Public WithEvents _bt_115 As System.Windows.Forms.Button
    Public WithEvents _bt_114 As System.Windows.Forms.Button
    Public WithEvents _bt_113 As System.Windows.Forms.Button
    Public WithEvents _bt_112 As System.Windows.Forms.Button
    Public WithEvents _bt_111 As System.Windows.Forms.Button
    ''' <summary>
    ''' Five radio buttons. Because they are WithEvents, assigning a new instance to one of these
    ''' fields moves any Handles-bound handlers to the new control and detaches them from the old
    ''' one.
    ''' </summary>
    Public WithEvents Option5 As System.Windows.Forms.RadioButton
    Public WithEvents Option4 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Rank is typed as a Panel, a container control, so any controls placed inside it move, show
    ''' and hide along with it.
    ''' </summary>
    Public WithEvents Rank As System.Windows.Forms.Panel
    ''' <summary>
    ''' The picture boxes in this list are numbered 2 to 6, with no Picture1 among them, so
    ''' index-based name lookups over them should start at 2.
    ''' </summary>
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture3 As System.Windows.Forms.PictureBox
    Public WithEvents Picture4 As System.Windows.Forms.PictureBox
    Public WithEvents Picture5 As System.Windows.Forms.PictureBox
    Public WithEvents Picture6 As System.Windows.Forms.PictureBox
    Public WithEvents RankClearButton As System.Windows.Forms.Button
    Public WithEvents RankSampleButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Cancel and OK_Button are declared as ordinary buttons; nothing in these declarations makes
    ''' either one the form's accept or cancel button.
    ''' </summary>
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents OK_Button As System.Windows.Forms.Button
    ''' <summary>
    ''' Both text boxes are Public, so code outside the form can read or overwrite what the user
    ''' typed.
    ''' </summary>
    Public WithEvents EditRuleName As System.Windows.Forms.TextBox
    Public WithEvents dbServerName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The plain Label fields can still raise events such as Click through WithEvents, even though
    ''' a label does not take keyboard focus by default.
    ''' </summary>
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents dbRankField_Label As System.Windows.Forms.Label
    Public WithEvents dbRankField2_Label As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents dbSelectField_Label As System.Windows.Forms.Label
    Public WithEvents StartDate_Label As System.Windows.Forms.Label
    Public WithEvents Line16 As System.Windows.Forms.Label
    Public WithEvents OutputTable_Label As System.Windows.Forms.Label
    Public WithEvents dbRFMField2_Label As System.Windows.Forms.Label
    Public WithEvents dbRFMDateField_Label As System.Windows.Forms.Label
    Public WithEvents dbRFMLinkField_Label As System.Windows.Forms.Label
    Public WithEvents dbRFMTableName_Label As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents dbMainTableName_Label4 As System.Windows.Forms.Label
    Public WithEvents dbMainLinkField_Label As System.Windows.Forms.Label
    Public WithEvents dbRFMField_Label As System.Windows.Forms.Label
    Public WithEvents Line12 As System.Windows.Forms.Label
    Public WithEvents dbType_Label As System.Windows.Forms.Label
    Public WithEvents dbFile_Label As System.Windows.Forms.Label
    Public WithEvents dbPass_Label As System.Windows.Forms.Label
    Public WithEvents dbName_Label As System.Windows.Forms.Label
    Public WithEvents dbUserID_Label As System.Windows.Forms.Label
    Public WithEvents RuleName_Label As System.Windows.Forms.Label
    Public WithEvents dbDsn_Label As System.Windows.Forms.Label
    Public WithEvents dbServer_Label As System.Windows.Forms.Label
    ''' <summary>
    ''' These five fields are VB6-compatibility LabelArray components, each grouping several Label
    ''' controls under one object so that they can be reached by index and share one set of
    ''' handlers. Each array is a component, not a Label itself.
    ''' </summary>
    Public WithEvents FCount As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents MCount As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents RCount As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Title_Label As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents UnitLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
End Class
