Imports System.IO
Imports System.Threading
Imports Sitemap4Traffic.spider
Imports Xunit

''' <summary>
''' Each test runs a local TestSite and a Ui around Form1 in one Using block, so both are disposed
''' even when an assertion fails; the crawl tests press Start and read the window, the others call
''' the crawler's parsing directly.
''' </summary>
Public Class CrawlTests

    ''' <summary>
    ''' Four addresses in all: the root, page1 linked absolutely, page2 linked relatively, and
    ''' missing.html, which the site does not serve.
    ''' </summary>
    Private Shared Sub Serve(ByVal site As TestSite)
        site.Pages("/") = "<html><a href=""/page1.html"">1</a> <a href='page2.html'>2</a> <a href=""/missing.html"">x</a></html>"
        site.Pages("/page1.html") = "<html><title>One</title><a href=""/"">home</a></html>"
        site.Pages("/page2.html") = "<html><title>Two</title></html>"
    End Sub

    ''' <summary>
    ''' Presses Start on the Crawle tab and pumps the window until it has shown count message
    ''' boxes. The crawler's threads write into the window, and Mono's Windows Forms then paints
    ''' on them too, which can crash it: so the window stays hidden while they run, and they are
    ''' given time to run out before it is closed.
    ''' </summary>
    Private Shared Sub Crawl(ByVal ui As Ui, ByVal count As Integer, Optional ByVal duringCrawl As Action = Nothing)
        ui.Form.MainTab.SelectedTab = ui.Form.CrawleTab
        ui.Form.Hide()
        ui.ClickTool(ui.Form.ToolBar1, ui.Form.toolBarButtonStart)
        If duringCrawl IsNot Nothing Then duringCrawl()
        Dim watch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        ' Gives up waiting after 120 seconds without failing; the assertions that follow report
        ' what is missing.
        While ui.Shown.Count < count AndAlso watch.Elapsed.TotalSeconds < 120
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Thread.Sleep(6000)
    End Sub

    <Fact>
    Public Sub CrawlSavesThePagesAndListsTheirUrls()
        Using site As New TestSite(), ui As New Ui()
            Serve(site)
            ui.Seed(Sub(s) s.domainname = site.Root)
            ' Replies for the two message boxes this test waits for, in order.
            ui.Answer("Yes", "OK")
            Crawl(ui, 2)

            ' The project starts with no URLs, and the crawler finds the four addresses Serve
            ' links.
            Assert.StartsWith(site.Root & " Project has 0 urls, The Crawler has found 4 urls.", ui.Shown(0))
            Dim host As String = Path.Combine(Ui.Project("project1"), "127.0.0.1")
            ' The root address is saved as default.html in a folder named after the host.
            Assert.Equal(site.Pages("/"), File.ReadAllText(Path.Combine(host, "default.html")))
            Assert.Equal(site.Pages("/page1.html"), File.ReadAllText(Path.Combine(host, "page1.html")))
            Assert.Contains("1. " & site.Root & "page1.html", ui.Form.outBox.Text)
            Dim errors = ui.Form.ErrorslistView.Items.Cast(Of ListViewItem)()
            Assert.NotEmpty(errors)
            ' The list is not empty and every row is the missing page with its status line, so the
            ' 404 is logged.
            Assert.All(errors, Sub(e) Assert.Equal({site.Root & "missing.html", "HTTP/1.1 404 Not Found"}, {e.SubItems(1).Text, e.SubItems(2).Text}))
            Dim expected As String() = {site.Root, site.Root & "missing.html", site.Root & "page1.html", site.Root & "page2.html"}
            ' The project's list holds all four addresses, the 404 one included, in this order.
            Assert.Equal(expected, ui.Urls())
        End Using
    End Sub

    <Fact>
    Public Sub StopAsksToSaveAndNoKeepsTheSavedList()
        Using site As New TestSite(), ui As New Ui()
            Serve(site)
            ui.Seed(Sub(s) s.domainname = site.Root, site.Root & "old.html")
            ui.Answer("No")
            ' Stop is pressed right after Start; answering No to the one box shown leaves the
            ' saved list as seeded, which reselecting the project shows.
            Crawl(ui, 1, Sub() ui.ClickTool(ui.Form.ToolBar1, ui.Form.toolBarButtonStop))

            Assert.Contains("The Crawler has found", ui.Shown.Single())
            ui.ClickItem(ui.Form.projectslist, ui.Item(ui.Form.projectslist, "project1"))
            Assert.Equal({site.Root & "old.html"}, ui.Urls())
        End Using
    End Sub

    ''' <summary>
    ''' Readies the crawler as Start does, InitValues then ParseRunner, but with no worker left
    ''' running, so that each test hands UriParser its own addresses.
    ''' </summary>
    Private Shared Sub Ready(ByVal ui As Ui, ByVal site As TestSite, ByVal sameDomain As Boolean, Optional ByVal dontDownloadType As String = "zip,rar,exe")
        ui.Seed(Sub(s)
                    s.domainname = site.Root
                    s.samedoaminurl = sameDomain
                    s.dontdownloadtype = dontDownloadType
                End Sub)
        ui.Form.InitValues()
        Thread.Sleep(500)
        ui.Form.ParseRunner()
    End Sub

    ''' <summary>
    ''' Parses these addresses one after another on a thread named after the first worker row, as
    ''' ThreadRunner does, keeping one request between them.
    ''' </summary>
    Private Shared Sub Parse(ByVal ui As Ui, ByVal ParamArray urls As String())
        ' One request shared across the addresses lets a kept-alive connection be reused, which
        ' AKeptAliveAnswerEndsAtItsContentLength counts.
        Dim request As MyWebRequest = Nothing
        Dim worker As New Thread(Sub()
                                     For Each url As String In urls
                                         ui.Form.UriParser(New MyUri(url), request)
                                     Next
                                 End Sub) With {.Name = "0"}
        worker.Start()
        worker.Join()
    End Sub

    Private Shared Function Errors(ByVal ui As Ui) As String()
        Return ui.Form.ErrorslistView.Items.Cast(Of ListViewItem)().Select(Function(e) e.SubItems(1).Text & " " & e.SubItems(2).Text).ToArray()
    End Function

    <Fact>
    Public Sub ANon2xxAnswerIsLoggedAndNotParsed()
        Using site As New TestSite(), ui As New Ui()
            Ready(ui, site, True)
            Parse(ui, site.Root & "missing.html")

            ' The 404 answer gives exactly one error row with its status line.
            Assert.Equal({site.Root & "missing.html HTTP/1.1 404 Not Found"}, Errors(ui))
            Assert.DoesNotContain("from404", ui.Form.outBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AKeptAliveAnswerEndsAtItsContentLength()
        Using site As New TestSite(), ui As New Ui()
            Serve(site)
            Ready(ui, site, True)
            Dim watch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            Parse(ui, site.Root & "page1.html", site.Root & "page2.html")

            ' Both pages in under ten seconds over one connection shows each read stopped at
            ' Content-Length instead of waiting for the server to close or time out.
            Assert.InRange(watch.Elapsed.TotalSeconds, 0, 10)
            Assert.Empty(Errors(ui))
            Assert.Equal(1, site.Connections)
            Dim host As String = Path.Combine(Ui.Project("project1"), "127.0.0.1")
            Assert.Equal(site.Pages("/page1.html"), File.ReadAllText(Path.Combine(host, "page1.html")))
            Assert.Equal(site.Pages("/page2.html"), File.ReadAllText(Path.Combine(host, "page2.html")))
        End Using
    End Sub

    <Fact>
    Public Sub LinksToOtherHostsStayOutWhileSameDomainIsOn()
        Using site As New TestSite(), ui As New Ui()
            Dim other As String = site.Root.Replace("127.0.0.1", "localhost") & "other.html"
            site.Pages("/") = "<a href=""/in.html"">in</a> <a href=""" & other & """>out</a>"
            Ready(ui, site, True)
            Parse(ui, site.Root)
            Assert.Contains(site.Root & "in.html", ui.Form.outBox.Text)
            Assert.DoesNotContain(other, ui.Form.outBox.Text)

            ' Readied again with the same-domain rule off, the other host's link is listed.
            Ready(ui, site, False)
            Parse(ui, site.Root)
            Assert.Contains(other, ui.Form.outBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheDontDownloadTypesAreNotReadAndAnEmptyListReadsEverything()
        Using site As New TestSite(), ui As New Ui()
            Serve(site)
            site.Pages("/files.zip") = "<a href=""/inzip.html"">z</a>"
            Dim host As String = Path.Combine(Ui.Project("project1"), "127.0.0.1")
            Ready(ui, site, True)
            Parse(ui, site.Root & "files.zip")
            ' A .zip address is on the do-not-download list, so its saved file is empty although
            ' the site serves a body.
            Assert.Equal("", File.ReadAllText(Path.Combine(host, "files.zip")))

            ' With an empty list the root page is read, saved and parsed, so its links appear.
            Ready(ui, site, True, "")
            Parse(ui, site.Root)
            Assert.Equal(site.Pages("/"), File.ReadAllText(Path.Combine(host, "default.html")))
            Assert.Contains(site.Root & "page1.html", ui.Form.outBox.Text)
        End Using
    End Sub

End Class
