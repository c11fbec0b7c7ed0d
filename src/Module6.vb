''' <summary>
''' Turns on a flat style flag for the window that a ToolStrip's handle yields, then switches the
''' ToolStrip to system rendering and redraws it.
''' </summary>
Module Module6
    Private Const GW_CHILD As Short = 5
    Private Const TBSTYLE_FLAT As Short = &H800S
    Private Const WM_USER As Short = &H400S

    Private Const TB_SETSTYLE As Integer = (WM_USER + 56)
    Private Const TB_GETSTYLE As Integer = (WM_USER + 57)

    Public Sub SetFlatToolBar(ByRef Toolbar As ToolStrip)
        Dim toolbarhWnd As Integer
        Dim toolbarStyle As Integer
        Dim temp As Integer
        ' GW_CHILD makes GetWindow return the first child window of the ToolStrip's handle, so the
        ' style messages below go to that child, not the ToolStrip.
        toolbarhWnd = GetWindow(Toolbar.Handle.ToInt32(), GW_CHILD)
        toolbarStyle = SendMessageLong(toolbarhWnd, TB_GETSTYLE, 0, 0)
        ' The flag is ORed into the current style, so all other style bits stay as read.
        temp = toolbarStyle Or TBSTYLE_FLAT
        SendMessageLong(toolbarhWnd, TB_SETSTYLE, 0, temp)
        ' Setting system rendering and refreshing makes the ToolStrip repaint.
        Toolbar.RenderMode = ToolStripRenderMode.System
        Toolbar.Refresh()
    End Sub


    Private Declare Function SendMessageLong Lib "user32" _
    Alias "SendMessageA" (ByVal hwnd As Integer,
    ByVal wMsg As Integer,
    ByVal wParam As Integer,
    ByVal lParam As Integer) As Integer

    Private Declare Function GetWindow Lib "user32" _
    (ByVal hwnd As Integer,
    ByVal wCmd As Integer) As Integer


End Module
