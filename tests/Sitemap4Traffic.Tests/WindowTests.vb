Imports Xunit

Public Class WindowTests

    <Fact>
    Public Sub TheBrowserTabOpensThePortalAndHelpItsPage()
        Using ui As New Ui()
            ' At start the first browser shows the portal page, and MenuItem2 sends it to the help
            ' page.
            Assert.Equal("http://www.webportal.example/", ui.Form.AxWebBrowser1.LocationURL)
            ui.Form.MenuItem2.PerformClick()
            Assert.Equal("http://www.vendor-a.example/help.php", ui.Form.AxWebBrowser1.LocationURL)
        End Using
    End Sub

    <Fact>
    Public Sub TheStatusBarShowsCpuAndMemoryEveryTwoSeconds()
        Using ui As New Ui()
            Dim watch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            ' The form fills the status bar on a timer, so messages are pumped for up to five
            ' seconds until the CPU text appears.
            While ui.Form.statusBarPanelCPU.Text = "" AndAlso watch.Elapsed.TotalSeconds < 5
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.Matches("^CPU usage \d+%$", ui.Form.statusBarPanelCPU.Text)
            Assert.Matches("^\d+ Mbyte Available$", ui.Form.statusBarPanelMem.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FileExitClosesTheWindow()
        Using ui As New Ui()
            ' MenuItem3 hides the form; pumping messages lets the close finish before Visible is
            ' read.
            ui.Form.MenuItem3.PerformClick()
            Application.DoEvents()
            Assert.False(ui.Form.Visible)
        End Using
    End Sub

End Class
