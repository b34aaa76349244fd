Option Strict Off
Option Explicit On 


Imports System.Math
Imports System.IO
Imports System.Text
Imports System.Xml
Imports Sitemap4Traffic.spider.Utilities
Imports MSXML2
Imports SHDocVw
Imports IEControls
Imports System.Runtime.InteropServices
Namespace spider
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bit values meant to be combined with Or and tested with And; the names and values match the
    ''' WinINet connection-state flags.
    ''' </summary>
    Private Enum Flags As Integer
        INTERNET_CONNECTION_MODEM = 1
        INTERNET_CONNECTION_LAN = 2
        INTERNET_CONNECTION_PROXY = 4
        INTERNET_RAS_INSTALLED = 16
    End Enum

    ''' <summary>
    ''' Writes the HTML sitemap pages for the project's URL list. It counts the listed URLs whose
    ''' extension is in settings.urlext and derives how many pages of linksNo rows that makes. It
    ''' then walks the list once, filling each page with the next linksNo matching URLs titled from
    ''' their saved copies, wrapping them in createheader and createfooter and saving sitemapN.html
    ''' in the sitemaps folder, which createsitemapfolder must have made. It ends by opening that
    ''' folder and reloading the selected project, so a project must be selected.
    ''' </summary>
    Public Sub createsitemaps()

        Dim urlextlist As String
        urlextlist = settings.urlext.Trim

        ' The split keeps spaces, and the match below is exact and case-sensitive, so 'html,htm'
        ' matches page.htm but 'html, htm' does not.
        Dim urlextarray() As String = urlextlist.Split(",")

        Dim host As String
        host = settings.domainname.Trim

        Dim i As Integer
        Dim j As Integer

        Dim rselected As Integer


        Dim linkpagesplited As Integer

        Dim pageurl As String

        Dim mydots() As String
        Dim pageitem As ListViewItem
        Dim uri As MyUri
        linkpagesplited = 0
        Dim sitenumber As Integer

        Dim extension As String
        Dim snumber As Integer = 1

        Dim l As ListViewItem

        Dim MtextHeader As String
        Dim mtext As String
        Dim mTextFooter As String
        Dim myts As String

        i = 0
        Dim link As String
        Dim fnamesitemap As String
        For Each l In urlsListView.Items
            link = l.SubItems(1).Text.Trim
            Dim mmydots() As String = link.Split(".")
            extension = mmydots(mmydots.Length - 1)
            If Array.IndexOf(urlextarray, extension) <> -1 Then
                linkpagesplited = linkpagesplited + 1
            End If

        Next

        ' Assigning the Double quotient to an Integer rounds to the nearest even number, and the
        ' check below raises it to the ceiling: 25 matches with linksNo 10 gives 2.5, rounded to
        ' 2, then 2*10 < 25 makes 3; 27 gives 2.7, rounded to 3, already enough. linksNo must be
        ' above zero.
        sitenumber = linkpagesplited / linksNo

        If sitenumber * linksNo < linkpagesplited Then
            sitenumber = sitenumber + 1
        End If
        If sitenumber * linksNo < linkpagesplited Then
            sitenumber = sitenumber + 1
        End If

        tsitemapcount = sitenumber


        ' i runs over every list item once across all pages; each pass of this loop builds one
        ' page, and snumber is its 1-based number, shown with the total in the title, header and
        ' page links.
        While (i < urlsListView.Items.Count)

            MtextHeader = createheader(host, settings.header.Trim, snumber.ToString, sitenumber.ToString)
            mtext = ""
            ' j numbers the rows of this page from 1 and counts only matching URLs, so a page ends
            ' after linksNo matches or at the end of the list, whichever comes first.
            j = 1
            While (j <= linksNo)

                pageitem = urlsListView.Items(i)
                pageurl = pageitem.SubItems(1).Text.Trim

                uri = New MyUri(pageurl)
                mydots = pageurl.Split(".")

                extension = mydots(mydots.Length - 1)
                'if the extension == file
                If Array.IndexOf(urlextarray, extension) <> -1 Then
                    ' getTitle reads the saved local copy of the page; an empty title makes
                    ' createbody show the address instead.
                    mtext = mtext + createbody(j.ToString, getTitle(uri), pageurl)
                    j = j + 1

                End If
                i = i + 1
                ' Reaching the end of the list closes the current page even if it holds fewer than
                ' linksNo rows.
                If i >= urlsListView.Items.Count Then
                    Exit While
                End If

            End While
            sitemapcount = sitemapcount + 1
            ' Lets the window repaint and answer input between pages, since getstamp below may
            ' wait on the network for each page.
            Application.DoEvents()
            ' The footer's credit link comes from getstamp, which asks a remote service once per
            ' page and can set upgradeRequired.
            mTextFooter = createfooter(host, getstamp(snumber.ToString, settings.domainname), settings.footer.Trim, snumber.ToString, sitenumber.ToString)

            myts = MtextHeader & mtext & mTextFooter
            ' settings.fullpath is joined without a separator, so it must end with a backslash;
            ' the name matches the sitemapN.html links getPagesLinks writes.
            fnamesitemap = settings.fullpath.Trim & "sitemaps\" & "sitemap" & snumber.ToString & ".html"

            savesitemap(fnamesitemap, myts)

            ' Once getstamp has set upgradeRequired, the page just written is saved again as an
            ' empty file; nothing here clears the flag, so every later page is emptied too.
            If upgradeRequired = True Then
                fnamesitemap = settings.fullpath.Trim & "sitemaps\" & "sitemap" & snumber.ToString & ".html"
                savesitemap(fnamesitemap, "")

            End If
            snumber = snumber + 1
        End While
        If upgradeRequired = True Then
            MsgBox("This application is out of date. You need to upgrade for a newer version.")
        Else
            MsgBox("Done!")
        End If
        ' Opens the sitemaps folder in the shell; any failure to start it is ignored.
        Try
            Process.Start(settings.fullpath + "sitemaps")
        Catch ex As Exception
        End Try


        ' SelectedItems(0) throws when no project is selected; the index is then passed to
        ' Loadproject.
        rselected = projectslist.SelectedItems(0).Index
        Loadproject(rselected, "")


    End Sub


    Public Function getTitle(ByVal u As MyUri) As String

        Dim path As String
        path = u.AbsolutePath
        path = path.Replace(u.Scheme & "://", "")

        path = path.Replace("://", "")
        path = path.Replace("/", "\")
        path = settings.fullpath.Trim & u.Host & path
        path = path.Replace("\\", "\")

        Dim myfile As StreamReader
        Dim whole_file As String
        Dim strtitle As String = ""
        Dim pos1 As Integer
        Dim pos2 As Integer

        Try
            ' settings.encodeing holds a code page number before '=' and a charset name after it,
            ' as createheader reads; only the number is used here, so '1252=windows-1252' reads
            ' with code page 1252.
            myfile = New StreamReader(path, System.Text.Encoding.GetEncoding(CInt(settings.encodeing.Trim.Split("=")(0).Trim)))
            whole_file = myfile.ReadToEnd()

            ' Searching a lower-cased copy makes the tags case-insensitive, while the title is cut
            ' from the original text so its case is kept.
            pos1 = whole_file.ToLower.IndexOf("<title>")
            If pos1 >= 0 Then
                pos2 = whole_file.ToLower.IndexOf("</title>", pos1)
                If pos2 > pos1 Then
                    strtitle = whole_file.Substring(pos1, pos2 - pos1).Trim

                    ' The cut starts at '<title>' itself, so its seven characters are dropped
                    ' here: '<title>One</title>' gives pos1 0, pos2 10, then 'One'.
                    strtitle = strtitle.Substring(7, strtitle.Length - 7).Trim
                End If
            End If

        Catch ex As Exception
        Finally
            If Not (myfile Is Nothing) Then
                myfile.Close()
            End If
        End Try


        Return strtitle
    End Function

    ''' <summary>
    ''' Builds the page links shown above and below each sitemap table: a '&lt;&lt;' link to the
    ''' previous page, a window of at most 11 page numbers with the current one as plain text in
    ''' class 'visitedsitemap', and a '&gt;&gt;' link to the next page. Both arguments are used as
    ''' numbers through late-bound conversion.
    ''' </summary>
    Public Function getPagesLinks(ByVal pno As String, ByVal pttl As String) As String
        Dim i As Integer
        Dim F As Integer
        Dim Pages As String = ""
        If pno > 1 Then
            Pages += "<a href='sitemap" + (pno - 1).ToString + ".html'><<</a>&nbsp;&nbsp;"
        End If

        ' The window starts five before the current page and spans ten more, is clipped to
        ' 1..pttl, and is slid back to keep ten when near the end: pno 3 of 20 shows 1 to 11, pno
        ' 18 of 20 shows 10 to 20, pno 2 of 4 shows 1 to 4.
        i = pno - 5
        If i <= 0 Then
            i = 1
        End If

        F = i + 10
        If F > pttl Then
            F = pttl
        End If

        If F - i < 10 Then
            i = F - 10
        End If

        If i <= 0 Then
            i = 1
        End If
        While (i <= F)

            If pno = i Then

                Pages = Pages + "<font class='visitedsitemap'>" + (i).ToString + "&nbsp;&nbsp;</font>"
            Else
                Pages = Pages + "<a href='sitemap" + (i).ToString + ".html'>" + (i).ToString + "</a>&nbsp;&nbsp;"
            End If
            i = i + 1
        End While
        ' No '>>' link on the last page, as no '<<' on the first.
        If CInt(pno) < CInt(pttl) Then
            Pages += "<a href='sitemap" + (pno + 1).ToString + ".html'>>></a>&nbsp;&nbsp;"
        End If
        Return Pages

    End Function
    ''' <summary>
    ''' Opening of an XML sitemap in the sitemaps.org format; creategooglebody entries go after it
    ''' and creategooglefooter closes it.
    ''' </summary>
    Public Function creategoogleheader() As String
        Dim htmlh As String

        htmlh = ""
        htmlh = htmlh + "<?xml version='1.0' encoding='UTF-8'?>" + Chr(13) + Chr(10)
        htmlh = htmlh + "<urlset xmlns='http://www.sitemaps.org/schemas/sitemap/0.9'   xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance' xsi:schemaLocation='http://www.google.com/schemas/sitemap/0.84 http://www.sitemaps.org/schemas/sitemap/0.9/sitemap.xsd'>" + Chr(13) + Chr(10)
        htmlh = htmlh + "<!--#Generated by Sitemap4traffic v1.0, http://www.vendor-a.example/ -->" + Chr(13) + Chr(10)

        Return htmlh
    End Function


    ''' <summary>
    ''' Builds the top of a sitemap page up to the header row of the inner link table. createbody
    ''' rows and then createfooter, which closes that table, must follow in that order for valid
    ''' markup. title is the heading shown linked to host; pno and pttl are the page number and
    ''' total.
    ''' </summary>
    Public Function createheader(ByVal host As String, ByVal title As String, ByVal pno As String, ByVal pttl As String) As String
        Dim htmlh As String

        htmlh = "<html><head>"
        htmlh = htmlh + ""
        htmlh = htmlh + ""
        htmlh = htmlh + ""

        htmlh = htmlh + "<meta name='vs_targetSchema' content='http://schemas.microsoft.com/intellisense/ie5'>"
        ' '######', '@@@@@@' and 'hhhhhh' are placeholders replaced at the end.
        htmlh = htmlh + "<title>Sitemap # ######/@@@@@@</title>"

        ' The charset is the part of settings.encodeing after '=', the same setting whose code
        ' page savesitemap writes with; a value without '=' throws here.
        htmlh = htmlh & "<meta http-equiv='Content-Type' content='text/html; charset=" & settings.encodeing.Trim.Split("=")(1).Trim & "'>"
        htmlh = htmlh + "<LINK media='screen' href='sitemaps.css' type='text/css' rel='stylesheet'>"

        htmlh = htmlh + "</head><body>"
        htmlh = htmlh + "<TABLE class='table1' id='Table1' cellSpacing='1' cellPadding='1' width='100%' border='0'>"
        htmlh = htmlh + "<TR><TD width='10%' height='10'></TD>"
        htmlh = htmlh + "<TD valign='bottom' width='80%' height='10'><a href='" & host & "'><h3>hhhhhh</h3></a></TD>"
        htmlh = htmlh + "<TD width='10%' height='10'></TD></TR>"
        htmlh = htmlh + "<TR><TD width='10%' height='30'></TD>"
        htmlh = htmlh + "<TD valign='top' width='80%' height='30'><h6>Sitemap # ######/@@@@@@</h6></TD>"
        htmlh = htmlh + "<TD width='10%' height='30'></TD></TR>"

        htmlh = htmlh + "<TR><TD style='HEIGHT: 10px' width='10%' height='10'></TD>"
        htmlh = htmlh + "<TD style='HEIGHT: 10px' vAlign='top' align='center' width='80%' height='10'>"

        htmlh = htmlh + getPagesLinks(CInt(pno), CInt(pttl))


        htmlh = htmlh + "</TD><TD style='HEIGHT: 10px' width='10%' height='10'></TD></TR>"

        htmlh = htmlh + "<TR><TD width='10%'></TD>"
        htmlh = htmlh + "<TD align='left' width='80%'>"
        htmlh = htmlh + "<TABLE class='table2' id='Table2' cellSpacing='1' cellPadding='1' width='90%' border='0'>"
        htmlh = htmlh + "<TR class='THEAD'><TD class='cbord' align='center' width='10%'>#</TD>"
        htmlh = htmlh + "<TD class='cbord' align='center'>Page Title</TD></TR>"


        ' The page number and total go in before the title, so placeholder-like text inside the
        ' title is left as written.
        htmlh = htmlh.Replace("######", pno)
        htmlh = htmlh.Replace("@@@@@@", pttl)
        htmlh = htmlh.Replace("hhhhhh", title)
        Return htmlh
    End Function

    ''' <summary>
    ''' One &lt;url&gt; entry of the XML sitemap, one line per address.
    ''' </summary>
    Public Function creategooglebody(ByVal href As String) As String
        Dim htmlb As String = ""


        htmlb += "<url><loc>" + href.Trim + "</loc></url>" + Chr(13) + Chr(10)

        Return htmlb
    End Function
    ''' <summary>
    ''' One table row of a sitemap page: the row number and a link to href, labelled with the title,
    ''' or with the address when the title is blank.
    ''' </summary>
    Public Function createbody(ByVal no As String, ByVal title As String, ByVal href As String) As String
        Dim htmlb As String

        htmlb = ""
        If title.Trim = "" Then
            title = href

        End If
        htmlb += "<TR><TD class='cbord' align='center' width='10%'>" & no & "</TD>"
        htmlb += "<TD class='cbord' align='center'><A href='" & href.Trim & "'>" & title.Trim & "</A></TD></TR>"
        Return htmlb
    End Function
    ''' <summary>
    ''' Closes the urlset that creategoogleheader opens.
    ''' </summary>
    Public Function creategooglefooter() As String
        Dim htmlf As String

        htmlf = ""
        htmlf = htmlf + "</urlset>" + Chr(13) + Chr(10)
        htmlf = htmlf + Chr(13) + Chr(10)

        Return htmlf
    End Function
    ''' <summary>
    ''' Closes the link table that createheader left open and repeats the page links. It then adds
    ''' the footer text linked to host, puts the stamp from getstamp in a cell of class
    ''' 'sitemap4trafic', and ends the document.
    ''' </summary>
    Public Function createfooter(ByVal host As String, ByVal sitemap4trafic As String, ByVal footer As String, ByVal pno As String, ByVal pttl As String) As String
        Dim htmlf As String


        htmlf = ""
        htmlf = htmlf + "</TABLE></TD><TD width='10%'></TD></TR>"


        htmlf = htmlf + "<TR><TD style='HEIGHT: 10px' width='10%' height='10'></TD>"
        htmlf = htmlf + "<TD style='HEIGHT: 10px' vAlign='top' align='center' width='80%' height='10'>"

        htmlf = htmlf + getPagesLinks(CInt(pno), CInt(pttl))
        htmlf = htmlf + "</TD><TD style='HEIGHT: 10px' width='10%' height='10'></TD></TR>"

        htmlf = htmlf + "<TR><TD width='10%' height='70'></TD>"
        htmlf = htmlf + "<TD valign='bottom' width='80%' height='70'><a href='" & host & "'><h6>" & footer & "</h6></a></TD>"
        htmlf = htmlf + "<TD width='10%' height='70'></TD></TR>"

        htmlf = htmlf + "<TR><TD width='10%' height='70'></TD>"
        htmlf = htmlf + "<TD class='sitemap4trafic' valign='top' width='80%' height='70'>" & sitemap4trafic & "</TD>"
        htmlf = htmlf + "<TD width='10%' height='70'></TD></TR>"

        htmlf = htmlf + "</TABLE></body></html>"

        Return htmlf
    End Function

    ''' <summary>
    ''' Returns the credit link placed at the bottom of a sitemap page. It asks a remote service for
    ''' a 'text@url' pair for this page and host and uses it when the answer passes the checks
    ''' below; otherwise it picks one of its own links at random. An answer of exactly 'urlsList'
    ''' sets upgradeRequired, which createsitemaps acts on.
    ''' </summary>
    Public Function getstamp(ByVal pno As String, ByVal host As String) As String
        Dim ws() As String
        Dim t As Long
        Dim status As String
        Dim linkshare As String
        Dim externalLink As String
        ' The service is sent the zero-based page index: page 1 is sent as 0.
        pno = CStr(pno - 1)

        Dim myuri As New MyUri(host)
        host = myuri.Host
        host = "www." & host
        host = host.Replace("www.www.", "www.")

        linkshare = "remote"
        externalLink = ""
        status = ""
        ReDim ws(7)


        Try
            HttpReq.open("GET", "http://www.vendor-a.example/s4t/zgetxbackzlinks.php?v=1.0&pno=" + pno + "&h=" + host)
            HttpReq.setRequestHeader("Content-type", "text/xml")
            HttpReq.send()


            ' Waits for readyState 4 for at most 400,000,000 ticks, which is 40 seconds at 100 ns
            ' a tick, pumping window messages meanwhile, then reads whatever response text there
            ' is.
            t = Now.Ticks
            While (HttpReq.readyState <> 4) '0 if no error
                Application.DoEvents()

                If Now.Ticks - t > 400000000 Then
                    Exit While
                End If
            End While
            status = HttpReq.responseText.Trim
            If status = "urlsList" Then
                linkshare = "local"
                upgradeRequired = True
            End If

        Catch ex As Exception
            linkshare = "local"
        End Try

        'error detector
        If status.Trim = "" Then
            linkshare = "local"
        Else
            ' The answer falls back to a local link when it is empty, mentions 'Warning' or
            ' 'Error', lacks an '@', or has no absolute http or https address after its first '@';
            ' so does 'urlsList', which has no '@'.
            If status.IndexOf("Warning") >= 0 Then
                linkshare = "local"
            End If
            If status.IndexOf("Error") >= 0 Then
                linkshare = "local"
            End If
            If status.IndexOf("@") < 0 Then
                linkshare = "local"
            Else
                Dim remoteUri As System.Uri = Nothing
                If Not System.Uri.TryCreate(status.Split("@")(1).Trim, UriKind.Absolute, remoteUri) OrElse (remoteUri.Scheme <> System.Uri.UriSchemeHttp AndAlso remoteUri.Scheme <> System.Uri.UriSchemeHttps) Then
                    linkshare = "local"
                End If
            End If
        End If

        ' The link is wrapped in HTML comments marking its start and end in the saved page.
        externalLink += "<!-- What ever you do, DON'T CHANGE OR REMOVE THE CONTENT BETWEEN THIS AND THE 'END SIGN'. -->"
        externalLink += "<!-- DOING SO WILL VIOLATE THIS APPLICATION COPYRIGHT AND WILL HARM YOU AND YOUR WEBSITE. -->"

        If linkshare = "remote" Then
            externalLink = externalLink + "<A href='" & System.Net.WebUtility.HtmlEncode(status.Split("@")(1)) & "'>" & System.Net.WebUtility.HtmlEncode(status.Split("@")(0)) & "</A>"
        Else
            Dim i As Integer

            ws(0) = "Build by vendor-b.example tools@http://www.vendor-b.example/tools.html"
            ws(1) = "Created by sitemap-4-traffic@http://www.vendor-a.example/"
            ws(2) = "Build by vendor-b.example promotion@http://www.vendor-b.example/promotion.html"
            ws(3) = "Free site submission@http://www.vendor-b.example/submit.html"
            ws(4) = "Build by sitemap 4 trafic@http://www.vendor-b.example/"
            ws(5) = "Created using sitemap 4 traffic@http://www.vendor-a.example/default.php"
            ws(6) = "Free site submission@http://www.vendor-b.example/submit.html"

            Randomize()
            ' Rnd gives a value from 0 up to but not including 1, so i is 0 to 5; Randomize
            ' reseeds from the clock, so pages may get different links.
            i = Int(6 * Rnd() + 0)
            externalLink += "<A href='" & ws(i).Split("@")(1) & "'>" & ws(i).Split("@")(0) & "</A>"
        End If

        externalLink += "<!-- END SIGN. -->"

        Return externalLink

    End Function
    ''' <summary>
    ''' Writes bdy to fname, replacing any existing file. The encoding is the code page from
    ''' settings.encodeing unless coding names another. Any failure, such as a missing sitemaps
    ''' folder, shows one message box.
    ''' </summary>
    Public Sub savesitemap(ByVal fname As String, ByVal bdy As String, Optional ByVal coding As String = "")

        Dim encoding As System.Text.Encoding

        Dim mfs As FileStream

        Dim mys As StreamWriter

        Try
            encoding = System.Text.Encoding.GetEncoding(CInt(settings.encodeing.Trim.Split("=")(0).Trim))
            If coding <> "" Then
                encoding = System.Text.Encoding.GetEncoding(coding)
            End If
            mfs = New FileStream(fname, FileMode.Create, FileAccess.Write)


            mys = New StreamWriter(mfs, encoding)
            mys.Write(bdy)
            mys.Flush()
            mys.Close()
            mfs.Close()
        Catch ex As Exception
            MsgBox("Couldn't Save File " & fname)
        End Try


    End Sub
    ''' <summary>
    ''' Recreates the sitemaps folder empty, removing every earlier sitemap. It copies in the
    ''' stylesheet that createheader's pages link to and two other files from the res folder beside
    ''' the program. It must run before createsitemaps saves pages, and a failure at any step skips
    ''' the rest and shows one message.
    ''' </summary>
    Public Sub createsitemapfolder()

        Try

            If Directory.Exists(settings.fullpath.Trim & "sitemaps\") = True Then
                Directory.Delete(settings.fullpath.Trim() & "sitemaps\", True)
            End If

            Directory.CreateDirectory(settings.fullpath.Trim & "sitemaps\")

            File.Copy(Application.StartupPath + "\res\sitemaps.css", settings.fullpath.Trim() & "sitemaps\" & "sitemaps.css")
            File.Copy(Application.StartupPath + "\res\info_48.png", settings.fullpath.Trim() & "sitemaps\" & "info_48.png")
            File.Copy(Application.StartupPath + "\res\error404.html", settings.fullpath.Trim() & "sitemaps\" & "error404.html")


        Catch ex As Exception
            MsgBox("Couldn't Create Sitemaps Folder!")
        End Try
    End Sub
    ''' <summary>
    ''' Same recreation for the googlesitemap folder, without resource files; failures are ignored
    ''' silently.
    ''' </summary>
    Public Sub creategooglesitemapfolder()

        Try
            If Directory.Exists(settings.fullpath.Trim & "googlesitemap\") = True Then
                Directory.Delete(settings.fullpath.Trim() & "googlesitemap\", True)
            End If

            Directory.CreateDirectory(settings.fullpath.Trim & "googlesitemap\")


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The Google webmaster page is loaded only while the field first is true.
    ''' </summary>
    Private Sub sitemapTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sitemapTab.Click
        If first = True Then
            GoogleBrowser.Navigate2("https://www.google.com/webmasters/tools/siteoverview")
        End If
    End Sub

    ''' <summary>
    ''' Adds each distinct non-empty address the browser reaches to googlecombo and shows it; an
    ''' address already listed is not shown again.
    ''' </summary>
    Private Sub GoogleBrowser_DownloadComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles GoogleBrowser.DownloadComplete

        If GoogleBrowser.LocationURL.Trim <> "" Then

            If googlecombo.Items.Contains(GoogleBrowser.LocationURL.Trim) = False Then

                googlecombo.Items.Add(GoogleBrowser.LocationURL.Trim)
                googlecombo.Text = GoogleBrowser.LocationURL.Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' The options panel is usable only while the do-not-download box is unchecked; the same event
    ''' also marks the project changed through samedoaminurl_CheckedChanged.
    ''' </summary>
    Private Sub dontdownloadcheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dontdownload.CheckedChanged
        dontdownloadPanel.Enabled = Not dontdownload.Checked
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        creategooglesitemaps()

    End Sub

    ''' <summary>
    ''' Any edit to these project fields marks the project as changed, which MainTab_Click checks.
    ''' </summary>
    Private Sub urlext_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles urlext.TextChanged, dontdownloadtype.TextChanged, header.TextChanged, footer.TextChanged, domainname.TextChanged, projectName.TextChanged, excluded.TextChanged, codeingBox.TextChanged, allmimetypesbox.TextChanged, mimeext.TextChanged
        timeTOsave = True
    End Sub


    Private Sub samedoaminurl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles samedoaminurl.CheckedChanged, error404.CheckedChanged, dontdownload.CheckedChanged
        timeTOsave = True
    End Sub

    ''' <summary>
    ''' On a tab click with unsaved edits, asks whether to save. Yes copies the current URL queue
    ''' into URLScollection, calls SetSettings(False) and reloads the project. The flag is cleared
    ''' either way, so No drops the prompt until the next edit. The tab now selected is recorded for
    ''' Form_MouseDown.
    ''' </summary>
    Private Sub MainTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainTab.Click

        If timeTOsave = True Then
            If MsgBox("Project has been changed. Do you want to save new changes?", MsgBoxStyle.YesNo) = vbYes Then
                Dim projectindex As Integer = projectslist.SelectedItems(0).Index
                ' A clone, so later changes to curURLScollection do not reach URLScollection.
                URLScollection = CType(curURLScollection.Clone, Queue)

                SetSettings(False)
                Loadproject(projectindex, "")
            End If
        End If
        timeTOsave = False
        MainTabSelectedIndex = MainTab.SelectedIndex
    End Sub

    ''' <summary>
    ''' Puts the tab back to the one MainTab_Click last recorded and tells the user to stop the
    ''' crawler; with no Handles clause it runs only when attached with AddHandler.
    ''' </summary>
    Protected Sub Form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MainTab.SelectedIndex = MainTabSelectedIndex
        MsgBox("You need to stop the crawler first!")
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        Me.AxWebBrowser1.Navigate2("http://www.vendor-a.example/help.php")


    End Sub

End Class
End Namespace
