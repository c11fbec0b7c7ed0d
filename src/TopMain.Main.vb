Imports System.IO.Ports
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created with no tables whenever a TopMain instance is constructed; the name "Result" becomes
    ''' the DataSet's DataSetName. Being Public, any code holding the form can fill or read it.
    ''' </summary>
    Public dtSetResult As New DataSet("Result")

    ''' <summary>
    ''' Windows Forms needs the UI thread to be a single-threaded apartment for COM-based features
    ''' such as the clipboard, drag-and-drop and common dialogs, so the entry point is marked
    ''' STAThread.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        ' My.Forms.TopMain creates the default instance on first access, so the form shown here is
        ' the same object other code reaches through My.Forms.TopMain. Run returns only after that
        ' form closes.
        Application.Run(My.Forms.TopMain)
    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor as non-user code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent so the setup routine can rely on every control field
        ' already holding a created control; swapping the two calls would leave those fields
        ' Nothing during setup.
        Form_Initialize_Renamed()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only when called through Dispose(), not from the finalizer. components
        ' stays Nothing when the designer added no component that needs it, hence the check.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, whichever branch ran above, so the base Form still releases its window
        ' handle and child controls.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' Assigning a different control to any WithEvents field detaches the Handles-based handlers
    ''' from the old control and attaches them to the new one.
    ''' </summary>
    Public WithEvents SelectClear As System.Windows.Forms.Button
    Public WithEvents BasicColor As System.Windows.Forms.PictureBox
    Public WithEvents SelectColor As System.Windows.Forms.PictureBox
    Public WithEvents PictureE As System.Windows.Forms.PictureBox
    Public WithEvents PictureD As System.Windows.Forms.PictureBox
    Public WithEvents PictureC As System.Windows.Forms.PictureBox
    Public WithEvents PictureB As System.Windows.Forms.PictureBox
    Public WithEvents PictureA As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Five rank check boxes, numbered 5 down to 1 in declaration order.
    ''' </summary>
    Public WithEvents _rank_5 As System.Windows.Forms.CheckBox
    Public WithEvents _rank_4 As System.Windows.Forms.CheckBox
    Public WithEvents _rank_3 As System.Windows.Forms.CheckBox
    Public WithEvents _rank_2 As System.Windows.Forms.CheckBox
    Public WithEvents _rank_1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The _btn_ names use three digits. In the declarations shown, the first digit runs 1 to 4,
    ''' and the second and third each run 1 to 5, with the third digit changing fastest.
    ''' </summary>
    Public WithEvents _btn_111 As System.Windows.Forms.Button
    Public WithEvents _btn_112 As System.Windows.Forms.Button
    Public WithEvents _btn_113 As System.Windows.Forms.Button
    Public WithEvents _btn_114 As System.Windows.Forms.Button
    Public WithEvents _btn_115 As System.Windows.Forms.Button
    Public WithEvents _btn_121 As System.Windows.Forms.Button
    Public WithEvents _btn_122 As System.Windows.Forms.Button
    Public WithEvents _btn_123 As System.Windows.Forms.Button
    Public WithEvents _btn_124 As System.Windows.Forms.Button
    Public WithEvents _btn_125 As System.Windows.Forms.Button
    Public WithEvents _btn_131 As System.Windows.Forms.Button
    Public WithEvents _btn_132 As System.Windows.Forms.Button
    Public WithEvents _btn_133 As System.Windows.Forms.Button
    Public WithEvents _btn_134 As System.Windows.Forms.Button
    Public WithEvents _btn_135 As System.Windows.Forms.Button
    Public WithEvents _btn_141 As System.Windows.Forms.Button
    Public WithEvents _btn_142 As System.Windows.Forms.Button
    Public WithEvents _btn_143 As System.Windows.Forms.Button
    Public WithEvents _btn_144 As System.Windows.Forms.Button
    Public WithEvents _btn_145 As System.Windows.Forms.Button
    Public WithEvents _btn_151 As System.Windows.Forms.Button
    Public WithEvents _btn_152 As System.Windows.Forms.Button
    Public WithEvents _btn_153 As System.Windows.Forms.Button
    Public WithEvents _btn_154 As System.Windows.Forms.Button
    Public WithEvents _btn_155 As System.Windows.Forms.Button
    Public WithEvents _btn_211 As System.Windows.Forms.Button
    Public WithEvents _btn_212 As System.Windows.Forms.Button
    Public WithEvents _btn_213 As System.Windows.Forms.Button
    Public WithEvents _btn_214 As System.Windows.Forms.Button
    Public WithEvents _btn_215 As System.Windows.Forms.Button
    Public WithEvents _btn_221 As System.Windows.Forms.Button
    Public WithEvents _btn_222 As System.Windows.Forms.Button
    Public WithEvents _btn_223 As System.Windows.Forms.Button
    Public WithEvents _btn_224 As System.Windows.Forms.Button
    Public WithEvents _btn_225 As System.Windows.Forms.Button
    Public WithEvents _btn_231 As System.Windows.Forms.Button
    Public WithEvents _btn_232 As System.Windows.Forms.Button
    Public WithEvents _btn_233 As System.Windows.Forms.Button
    Public WithEvents _btn_234 As System.Windows.Forms.Button
    Public WithEvents _btn_235 As System.Windows.Forms.Button
    Public WithEvents _btn_241 As System.Windows.Forms.Button
    Public WithEvents _btn_242 As System.Windows.Forms.Button
    Public WithEvents _btn_243 As System.Windows.Forms.Button
    Public WithEvents _btn_244 As System.Windows.Forms.Button
    Public WithEvents _btn_245 As System.Windows.Forms.Button
    Public WithEvents _btn_251 As System.Windows.Forms.Button
    Public WithEvents _btn_252 As System.Windows.Forms.Button
    Public WithEvents _btn_253 As System.Windows.Forms.Button
    Public WithEvents _btn_254 As System.Windows.Forms.Button
    Public WithEvents _btn_255 As System.Windows.Forms.Button
    Public WithEvents _btn_311 As System.Windows.Forms.Button
    Public WithEvents _btn_312 As System.Windows.Forms.Button
    Public WithEvents _btn_313 As System.Windows.Forms.Button
    Public WithEvents _btn_314 As System.Windows.Forms.Button
    Public WithEvents _btn_315 As System.Windows.Forms.Button
    Public WithEvents _btn_321 As System.Windows.Forms.Button
    Public WithEvents _btn_322 As System.Windows.Forms.Button
    Public WithEvents _btn_323 As System.Windows.Forms.Button
    Public WithEvents _btn_324 As System.Windows.Forms.Button
    Public WithEvents _btn_325 As System.Windows.Forms.Button
    Public WithEvents _btn_331 As System.Windows.Forms.Button
    Public WithEvents _btn_332 As System.Windows.Forms.Button
    Public WithEvents _btn_333 As System.Windows.Forms.Button
    Public WithEvents _btn_334 As System.Windows.Forms.Button
    Public WithEvents _btn_335 As System.Windows.Forms.Button
    Public WithEvents _btn_341 As System.Windows.Forms.Button
    Public WithEvents _btn_342 As System.Windows.Forms.Button
    Public WithEvents _btn_343 As System.Windows.Forms.Button
    Public WithEvents _btn_344 As System.Windows.Forms.Button
    Public WithEvents _btn_345 As System.Windows.Forms.Button
    Public WithEvents _btn_351 As System.Windows.Forms.Button
    Public WithEvents _btn_352 As System.Windows.Forms.Button
    Public WithEvents _btn_353 As System.Windows.Forms.Button
    Public WithEvents _btn_354 As System.Windows.Forms.Button
    Public WithEvents _btn_355 As System.Windows.Forms.Button
    ''' <summary>
    ''' The group whose names begin with 4 follows the same digit pattern as groups 1 to 3.
    ''' </summary>
    Public WithEvents _btn_411 As System.Windows.Forms.Button
    Public WithEvents _btn_412 As System.Windows.Forms.Button
    Public WithEvents _btn_413 As System.Windows.Forms.Button
    Public WithEvents _btn_414 As System.Windows.Forms.Button
    Public WithEvents _btn_415 As System.Windows.Forms.Button
    Public WithEvents _btn_421 As System.Windows.Forms.Button
    Public WithEvents _btn_422 As System.Windows.Forms.Button

End Class
