' The program's start: the main window as Main builds it.
Public Class StartTests

    <Fact>
    Public Sub MainWindowBuildsWithMenusAndCellGrid()
        ' Builds the main window's default instance. It is disposed in Finally so that the next
        ' test to use the default instance gets a new one.
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            Assert.Equal(New String() {"mnuFile", "mnuAnalysis", "mnuView", "mnuSetUp", "mnuReg", "mnuHelp"},
                         main.MainMenu1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Name).ToArray())
            Assert.Equal(8, main.ToolStrip1.Items.OfType(Of ToolStripButton)().Count())
            For r = 1 To 5
                For f = 1 To 5
                    For m = 1 To 5
                        ' Each of the 125 cell buttons is keyed by its three-digit code: r 2, f 3,
                        ' m 4 gives 234, and that button's text must read "234".
                        Dim code = CShort(r * 100 + f * 10 + m)
                        Assert.Equal(CStr(code), main.btn(code).Text)
                    Next
                Next
            Next
            Assert.Equal("Rank E", main.rank(5).Text)
        Finally
            main.Dispose()
        End Try
    End Sub

End Class
