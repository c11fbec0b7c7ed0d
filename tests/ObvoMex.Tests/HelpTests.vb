' ヘルプメニュー: the version text, and a help item handing its address on.
Imports System.IO

Public Class HelpTests

    <Fact>
    Public Sub VersionShowsNameAndMajorMinorBuild()
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            Using d As New ModalDriver()
                main.mnuVersion.PerformClick()
                ' The single message holds the name line, then "バージョン" followed by major, minor
                ' and build.
                Assert.Equal("BitRFM" & vbCrLf & "バージョン 3.1.0", d.Messages.Single())
            End Using
        Finally
            main.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub HelpTopicHandsItsAddressToTheBrowserOpener()
        Dim log = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "xdg-open.log")
        ' The log is deleted first so that only this click's address can be read from it.
        If File.Exists(log) Then File.Delete(log)
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        Try
            main.mnuHelpTopic.PerformClick()
            ' The address is handed on asynchronously, so the test polls for the log for up to
            ' about five seconds before reading it.
            For waited = 0 To 50
                If File.Exists(log) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("http://www.vendorshop.example/software/help.html", File.ReadAllText(log).Trim())
        Finally
            main.Dispose()
        End Try
    End Sub

End Class
