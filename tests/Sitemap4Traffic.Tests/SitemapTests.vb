Imports System.IO
Imports System.Text.RegularExpressions
Imports Sitemap4Traffic.spider
Imports Xunit

Public Class SitemapTests

    ''' <summary>
    ''' Builds count page URLs numbered with two digits, so Pages(52) gives page01.html to
    ''' page52.html.
    ''' </summary>
    Private Shared Function Pages(ByVal count As Integer) As String()
        Return Enumerable.Range(1, count).Select(Function(n) "http://site.example/page" & n.ToString("00") & ".html").ToArray()
    End Function

    Private Shared Function Rows(ByVal html As String) As Integer
        ' Counts table rows by the cell marker that starts each URL row in a generated sitemap
        ' page.
        Return Regex.Matches(html, "<TR><TD class='cbord'").Count
    End Function

    Private Shared Sub Open(ByVal ui As Ui, ByVal page As TabPage)
        ' Both tab levels are switched and pending messages are pumped so that the page's controls
        ' accept clicks.
        ui.Form.MainTab.SelectedTab = ui.Form.SitemapsTab
        ui.Form.sitemapTab.SelectedTab = page
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub CreateHtmlSitemapsWritesPagesOf50AndPreviewsThem()
        Using ui As New Ui()
            ' A copy of page02 is stored under the project folder by host and path, which is where
            ' its title is read from.
            Dim saved As String = Path.Combine(Ui.Project("project1"), "site.example")
            Directory.CreateDirectory(saved)
            File.WriteAllText(Path.Combine(saved, "page02.html"), "<html><head><title>Second page</title></head></html>")
            ui.Seed(Sub(s)
                        s.domainname = "http://site.example/"
                        s.footer = "Back home"
                    End Sub, Pages(52).Concat({"http://site.example/logo.png"}).ToArray())
            Open(ui, ui.Form.Htmlsitmap)
            ui.Answer("OK")
            ui.Form.createsitemapBut.PerformClick()

            Assert.Equal({"Done!"}, ui.Shown)
            Dim folder As String = Path.Combine(Ui.Project("project1"), "sitemaps")
            Dim first As String = File.ReadAllText(Path.Combine(folder, "sitemap1.html"))
            Dim second As String = File.ReadAllText(Path.Combine(folder, "sitemap2.html"))
            Assert.False(File.Exists(Path.Combine(folder, "sitemap3.html")))
            Assert.True(File.Exists(Path.Combine(folder, "sitemaps.css")))
            Assert.Equal(50, Rows(first))
            Assert.Equal(2, Rows(second))
            Assert.Contains(">Second page</A>", first)
            Assert.Contains(">http://site.example/page01.html</A>", first)
            Assert.Contains(">http://site.example/page52.html</A>", second)
            Assert.DoesNotContain("logo.png", first & second)
            ' Each page carries pager links to the others, and the footer text is written into an
            ' h6, checked here on the last page.
            Assert.Contains("<a href='sitemap2.html'>2</a>", first)
            Assert.Contains("<h6>Back home</h6>", second)
            Assert.Contains("<!-- END SIGN. -->", second)
            Assert.True(ui.Form.createsitemapBut.Enabled)
            ' After the run the combo lists the pages that were written and the preview opens the
            ' first; picking another entry navigates the preview to that file.
            Assert.Equal({"sitemap1.html", "sitemap2.html"}, ui.Form.sitemapscombo.Items.Cast(Of String)())
            Assert.EndsWith("sitemaps\sitemap1.html", ui.Form.AxWebBrowser2.LocationURL)
            ui.Form.sitemapscombo.SelectedIndex = 1
            Assert.EndsWith("\project1\sitemaps\sitemap2.html", ui.Form.AxWebBrowser2.LocationURL)
        End Using
    End Sub

    <Fact>
    Public Sub FiftyUrlsMakeOneSitemapPage()
        Using ui As New Ui()
            ' Exactly 50 URLs is the boundary: one full page and no sitemap2.
            ui.Seed(Nothing, Pages(50))
            Open(ui, ui.Form.Htmlsitmap)
            ui.Form.createsitemapBut.PerformClick()

            Dim folder As String = Path.Combine(Ui.Project("project1"), "sitemaps")
            Assert.Equal(50, Rows(File.ReadAllText(Path.Combine(folder, "sitemap1.html"))))
            Assert.False(File.Exists(Path.Combine(folder, "sitemap2.html")))
        End Using
    End Sub

    <Fact>
    Public Sub PagerLinksSurroundTheCurrentPage()
        Using ui As New Ui()
            ' The current page and the total are passed as strings. For 7 of 20 the pager shows a
            ' previous arrow to 6, then numbers 2 to 12 with 7 unlinked, then a next arrow to 8.
            Dim middle As String = ui.Form.getPagesLinks("7", "20")
            Assert.StartsWith("<a href='sitemap6.html'><<</a>&nbsp;&nbsp;<a href='sitemap2.html'>2</a>", middle)
            Assert.Contains("<font class='visitedsitemap'>7&nbsp;&nbsp;</font>", middle)
            Assert.EndsWith("<a href='sitemap12.html'>12</a>&nbsp;&nbsp;<a href='sitemap8.html'>>></a>&nbsp;&nbsp;", middle)

            ' At the last page the eleven numbers shift back to 10 through 20, and no next arrow
            ' follows.
            Dim last As String = ui.Form.getPagesLinks("20", "20")
            Assert.StartsWith("<a href='sitemap19.html'><<</a>&nbsp;&nbsp;<a href='sitemap10.html'>10</a>", last)
            Assert.EndsWith("<font class='visitedsitemap'>20&nbsp;&nbsp;</font>", last)

            ' A single page yields only the unlinked current number, with no arrows.
            Assert.Equal("<font class='visitedsitemap'>1&nbsp;&nbsp;</font>", ui.Form.getPagesLinks("1", "1"))
        End Using
    End Sub

    <Fact>
    Public Sub TheTitleComesFromTheSavedPage()
        Using ui As New Ui()
            Dim saved As String = Path.Combine(Ui.Project("project1"), "site.example", "shop")
            Directory.CreateDirectory(saved)
            ' The title is read from the stored copy and trimmed of its spaces; a URL with no
            ' stored copy gives an empty title.
            File.WriteAllText(Path.Combine(saved, "index.html"), "<html><head><TITLE> The shop </TITLE></head></html>")

            Assert.Equal("The shop", ui.Form.getTitle(New MyUri("http://site.example/shop/index.html")))
            Assert.Equal("", ui.Form.getTitle(New MyUri("http://site.example/shop/other.html")))
        End Using
    End Sub

    <Fact>
    Public Sub CreateGoogleSitemapListsEveryUrl()
        Using ui As New Ui()
            ' With the settings left as created, every URL is listed in the order stored, the .zip
            ' included.
            ui.Seed(Nothing, "http://site.example/a.html", "http://site.example/b.php", "http://site.example/c.zip")
            Open(ui, ui.Form.googlesitmap)
            ui.Answer("OK")
            ui.Form.Button2.PerformClick()

            Assert.Equal({"Done!"}, ui.Shown)
            Dim xml As String = File.ReadAllText(Path.Combine(Ui.Project("project1"), "googlesitemap", "sitemap.xml"))
            Assert.Equal({"http://site.example/a.html", "http://site.example/b.php", "http://site.example/c.zip"},
                         Regex.Matches(xml, "<url><loc>(.*?)</loc></url>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
            Assert.StartsWith("<?xml version='1.0' encoding='UTF-8'?>", xml)
            Assert.Contains("</urlset>", xml)

            ' Clicking the inner tab control fills the submission combo with the webmaster tools
            ' address.
            Ui.Raise(ui.Form.sitemapTab, "OnClick", EventArgs.Empty)
            Assert.Equal("https://www.google.com/webmasters/tools/siteoverview", ui.Form.googlecombo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutAllMimeTypesTheGoogleSitemapKeepsTheListedExtensions()
        Using ui As New Ui()
            ui.Seed(Sub(s)
                        ' With allmimetypes off, only URLs whose extension appears in the comma
                        ' list mimeext are kept, so c.zip drops out.
                        s.allmimetypes = False
                        s.mimeext = "html,php"
                    End Sub, "http://site.example/a.html", "http://site.example/b.php", "http://site.example/c.zip")
            Open(ui, ui.Form.googlesitmap)
            ui.Form.Button2.PerformClick()

            Dim xml As String = File.ReadAllText(Path.Combine(Ui.Project("project1"), "googlesitemap", "sitemap.xml"))
            Assert.Equal({"http://site.example/a.html", "http://site.example/b.php"},
                         Regex.Matches(xml, "<url><loc>(.*?)</loc></url>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
        End Using
    End Sub

End Class
