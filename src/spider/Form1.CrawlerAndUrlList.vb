' Runs a multi-threaded web crawler inside a Windows Forms form. Each worker thread takes a URI
' from a shared queue, fetches it over a custom request/response pair, saves the body under a
' per-host download folder, and scans text pages for href/src links, which are queued again after
' duplicate checks. ParseRunner seeds the queue from a start address or a folder of .txt files,
' and ThreadRunner loops UriDequeue then UriParser for each thread. The shared queues, the URL
' store and the list views are guarded with Monitor or SyncLock. The remaining handlers run the
' toolbars and the idle timer, edit and search the saved URL list, and write a Google sitemap XML
' file from the URL list view.
Imports System.Xml
Imports System.Text
Imports System.Net
Imports System.IO
Imports System.Web
Imports System.Web.HttpUtility
Imports System.Threading
Imports System.Text.RegularExpressions

Namespace spider
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Worker loop for one crawler thread. The thread's Name holds its numeric index, which retires
    ''' the thread once ThreadsCount drops to that index or below and also picks its row in
    ''' ProcessListView; a thread named "3" keeps running only while ThreadsCount is 4 or more.
    ''' </summary>
    Public Sub ThreadRunner()

        Dim uriCrawler As MyUri
        Dim Request As MyWebRequest = Nothing
        Dim UriName As String

        While ThreadsRunning AndAlso (CInt(Thread.CurrentThread.Name) < ThreadsCount)

            ' UriDequeue yields Nothing when the queue is empty, which sends the thread into the
            ' wait branch below.
            uriCrawler = UriDequeue()
            ' GlobalUri is shared by all threads, and timerMem reads it to decide whether crawling
            ' has gone idle.
            GlobalUri = uriCrawler

            If Not uriCrawler Is Nothing Then
                ' The first time any thread meets a folder, that folder is queued for crawling as
                ' well. It is marked exclude so that LogUrl never lists it, and it is queued
                ' without the repetition check, so it goes in even when urlstore already holds it.
                UriName = getfolder(uriCrawler.AbsoluteUri)
                SyncLock FOLDERScollection
                    If Not FOLDERScollection.Contains(UriName) Then
                        FOLDERScollection.Enqueue(UriName)
                        Dim mdu As New MyUri(UriName)
                        mdu.exclude = True
                        UriEnqueue(mdu, False)
                    End If
                End SyncLock
                ' SleepConnectTime and FetchTimeout are in seconds.
                If SleepConnectTime > 0 Then
                    System.Threading.Thread.Sleep(SleepConnectTime * 1000)
                End If
                ' Request is passed ByRef so a kept-alive connection from this call can be reused
                ' by the thread's next call. UriParser resets it to Nothing after a redirect or an
                ' error.
                UriParser(uriCrawler, Request)
            Else

                System.Threading.Thread.Sleep(FetchTimeout * 1000)
            End If
        End While

        ' The row is marked Stopped only on a global stop, not when the thread was retired by a
        ' lower ThreadsCount.
        Try
            Monitor.Enter(ProcessListView)
            Dim item As ListViewItem = ProcessListView.Items.Item(CInt(Thread.CurrentThread.Name))
            If Not ThreadsRunning Then item.SubItems.Item(2).Text = "Stopped"
        Catch ex As Exception
        Finally
            Monitor.Exit(ProcessListView)
        End Try
    End Sub

    ''' <summary>
    ''' With bCheckRepetition, AddURL records the absolute URI in urlstore and rejects URIs seen
    ''' before, so False means the URI was not queued. Without the check, the URI is always queued
    ''' and is not recorded.
    ''' </summary>
    Public Function UriEnqueue(ByVal uri As MyUri, ByVal bCheckRepetition As Boolean) As Boolean
        'If uri is already in crawled Uri or 
        'in Spidering queue return false
        'and do not enqueue the uri

        If bCheckRepetition AndAlso Not AddURL(uri) Then
            Return False
        End If

        ' url not spidered

        Try
            Monitor.Enter(queueURLS)
            queueURLS.Enqueue(uri)

        Catch ex As Exception
        Finally
            Monitor.Exit(queueURLS)
        End Try

        Application.DoEvents()

        Return True
    End Function

    ''' <summary>
    ''' Queue.Dequeue throws on an empty queue, and the exception is swallowed, so the caller
    ''' receives Nothing.
    ''' </summary>
    Public Function UriDequeue() As MyUri
        'returns the next Uri to be crawled or 
        'null if there are no more Uri to crawl
        Dim newUri As MyUri = Nothing
        Try
            Monitor.Enter(queueURLS)
            newUri = queueURLS.Dequeue()
        Catch ex As Exception
        Finally
            Monitor.Exit(queueURLS)
        End Try

        Return newUri
    End Function

    ''' <summary>
    ''' The start value may be an existing directory (its .txt files are queued recursively), an
    ''' existing file path (queued as is), or an address that adjusturl normalises and echoes back
    ''' to the domainname box. The seed is queued without the repetition check, so it is not entered
    ''' in urlstore.
    ''' </summary>
    Public Sub ParseRunner()
        ThreadsRunning = True

        Try
            Dim mUrl As String = settings.domainname.Trim
            If Directory.Exists(mUrl) Then
                ParseFolder(mUrl, 0)
            Else
                If Not File.Exists(mUrl) Then
                    mUrl = adjusturl(mUrl)
                    domainname.Text = mUrl
                End If

                Dim uri As New MyUri(mUrl)
                UriEnqueue(uri, False)
            End If
        Catch ex As Exception
            LogErr(domainname.Text, ex.Message)

        End Try
    End Sub

    Private Function adjusturl(ByVal strURL As String) As String

        strURL = "http://" + strURL
        strURL = strURL.Replace("http://http://", "http://")
        ' An input that already carried a scheme gets a doubled prefix from the line above, and
        ' these two replacements undo it.
        strURL = strURL.Replace("http://https://", "https://")

        ' The scheme separator is hidden as ":\\" so the slash-collapsing loop leaves it intact.
        strURL = strURL.Replace("://", ":\\")
        ' Every ".." is deleted outright rather than resolved against the parent folder.
        strURL = strURL.Replace("..", "")
        While strURL.IndexOf("//") <> -1
            strURL = strURL.Replace("//", "/")
        End While
        strURL = strURL.Replace(":\\", "://")
        Return strURL
    End Function

    ''' <summary>
    ''' Deduplicates by AbsoluteUri string. Because urlstore is a Queue, Contains is a linear scan
    ''' over every URL stored so far.
    ''' </summary>
    Public Function AddURL(ByRef uri As MyUri) As Boolean
        Dim ret As Boolean = False
        Try
            Monitor.Enter(urlstore)
            Dim nURL As String = uri.AbsoluteUri

            If Not urlstore.Contains(nURL) Then
                ret = True
                urlstore.Enqueue(nURL)

            End If
        Catch ex As Exception
        Finally
            Monitor.Exit(urlstore)
        End Try

        Return ret
    End Function


    ''' <summary>
    ''' Fetches one URI, shows progress in this thread's row, saves the body to disk and, for
    ''' scannable pages, queues the links it finds. Every step appends to strMsg, which is used only
    ''' to give context to the error log.
    ''' </summary>
    Public Sub UriParser(ByVal uri As MyUri, ByRef request As MyWebRequest)
        Dim strMsg As String = ""
        '
        If request IsNot Nothing AndAlso request.response.KeepAlive Then
            strMsg &= "Connection live to: " & uri.Host & vbCrLf & vbCrLf
        Else
            strMsg &= "Connecting: " & uri.Host & vbCrLf & vbCrLf
        End If

        Dim item As ListViewItem = Nothing

        Try
            Monitor.Enter(ProcessListView)

            ' The row index is the thread's numeric Name, as in ThreadRunner.
            item = ProcessListView.Items.Item(CInt(Thread.CurrentThread.Name))
            item.ForeColor = Color.Red
            item.SubItems.Item(1).Text = uri.AbsoluteUri
            item.SubItems.Item(2).Text = "Connecting"
            item.SubItems.Item(3).Text = ""
            item.SubItems.Item(4).Text = ""

        Catch ex As Exception

        Finally
            Monitor.Exit(ProcessListView)

        End Try

        Try
            ' set the request, but reuse the current connection if possible
            request = MyWebRequest.Create(uri, request, KeepAlive)
            ' RequestTimeout is in seconds and is converted to milliseconds here.
            request.Timeout = RequestTimeout * 1000

            Dim Response As MyWebResponse = request.GetResponse()

            strMsg &= request.Header & Response.Header

            Dim parseable As Boolean = True
            Dim isOK As Boolean = True
            ' A status line that is not 2xx is logged with the first header line. The body is
            ' still saved below but is not scanned for links, and an empty header is treated as
            ' success.
            If Response.Header.Trim <> "" AndAlso Not Response.Header.StartsWith("HTTP/1.0 2") AndAlso Not Response.Header.StartsWith("HTTP/1.1 2") Then
                LogErr(uri.AbsoluteUri(), Response.Header.Split(vbCrLf)(0).trim)
                isOK = False
                parseable = False
            End If

            ' redirection
            If isOK And Not Response.ResponseUri.Equals(uri) Then
                ' The redirect target goes through the repetition check. This URI produces no
                ' file, and dropping the request makes the next call open a fresh connection.
                UriEnqueue(New MyUri(Response.ResponseUri.AbsoluteUri), True)

                strMsg &= "Redirected to: " & Response.ResponseUri.ToString & vbCrLf

                Response.Close()
                request = Nothing
                Return
            End If

            ' URLs ending in these extensions are never scanned for links.
            Dim parseableExt As String() = {".mov", ".bmp", ".png", ".gif", ".jpg", ".css", ".zip", ".exe"}

            ' only parse text html pages
            For Each ext As String In parseableExt
                If uri.AbsoluteUri.ToLower.EndsWith(ext) Then
                    parseable = False
                    Exit For
                End If
            Next

            ' Builds the local file name. "/docs/" becomes "/docs/default.html", and
            ' "/list.php?id=5" becomes "/list.php" followed by the query's hash code and ".html".
            ' "/docs/?a=1" gets only the hash name, with no default.html.
            Dim FilePath As String = uri.LocalPath()
            If FilePath.EndsWith("/") Then
                If uri.Query = "" Then
                    FilePath &= "default.html"
                End If

            End If
            If uri.Query <> "" Then
                FilePath &= uri.Query.GetHashCode().ToString() & ".html"
            End If

            Dim hostFolder As String = Downloadfolder & "\" & uri.Host
            Dim folderPath As String = hostFolder & _
                Path.GetDirectoryName(uri.AbsolutePath())
            ' Only "%20" is decoded, to a space; any other escape stays literal in the file name.
            Dim FileName As String = hostFolder & FilePath.Replace("%20", " ")

            ' Any folder or file that resolves outside the host folder raises an IOException,
            ' which the outer Catch logs against this URI.
            If Not IsInsideFolder(hostFolder, folderPath) OrElse Not IsInsideFolder(hostFolder, FileName) Then
                Throw New IOException("Invalid local path for " & uri.AbsoluteUri)
            End If

            If Not Directory.Exists(folderPath) Then
                Directory.CreateDirectory(folderPath)
            End If
            Dim parsedSource As String = ""

            Dim ContentRead As Integer = 0
            Dim excludestr As String = settings.dontdownloadtype.Trim
            Dim dontdownload As String() = excludestr.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            Dim downloadFile As Boolean
            If settings.dontdownload = False Then


                downloadFile = True
                For Each ext As String In dontdownload
                    If uri.AbsoluteUri.ToLower.EndsWith(ext) Then
                        downloadFile = False
                        Exit For
                    End If
                Next
            Else
                downloadFile = True
            End If

            ' FileMode.Create truncates or creates the file before any data arrives, so an
            ' excluded or failed fetch leaves an empty file.
            Dim outStream As FileStream = File.Open(FileName, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            ' The encoding affects only string writes; the byte arrays below are written
            ' unchanged.
            Dim writer As New BinaryWriter(outStream, System.Text.Encoding.BigEndianUnicode)
            '
            item.SubItems.Item(1).Text = uri.AbsoluteUri
            item.SubItems.Item(2).Text = "Downloading"
            item.ForeColor = Color.Blue

            ' The file is closed even when a receive fails or times out.
            Try
                Dim reqL As Integer

                Dim bArr As Byte()
                ' ReDim with upper bound 10240 allocates 10241 bytes, and each Receive fills at
                ' most 10240 of them.
                ReDim bArr(10240)

                reqL = Response.socket.Receive(bArr, 0, 10240, System.Net.Sockets.SocketFlags.None)

                While reqL > 0
                    If ThreadsRunning = False Then
                        Exit While
                    End If
                    If downloadFile = False Then
                        Exit While
                    End If

                    ' This tells timerMem that data is still flowing, and the timer clears it
                    ' again on each tick.
                    itisAlive = True

                    ContentRead += reqL
                    If settings.dontdownload = False Then
                        writer.Write(bArr, 0, reqL)
                    End If

                    If parseable Then
                        ' The bytes are decoded as ASCII, so non-ASCII bytes become "?". The ASCII
                        ' attribute text that the link regex needs is kept.
                        parsedSource &= System.Text.Encoding.ASCII.GetString(bArr, 0, reqL)
                    End If

                    item.SubItems.Item(3).Text = ContentRead.ToString()

                    If Response.ContentLength > 0 Then

                        ' With ContentLength 20000 and 5000 bytes read, the result is 100 -
                        ' 15000*100/20000 = 25. Without a length, the column shows 100.
                        Dim percent As Double = 100.0 - CDbl((Response.ContentLength - ContentRead) * 100 / Response.ContentLength)
                        percent = Math.Round(percent, 2)
                        item.SubItems.Item(4).Text = percent.ToString()
                    Else
                        item.SubItems.Item(4).Text = "100"
                    End If

                    ' A kept-alive connection is not closed by the server, so reading stops once
                    ' ContentLength bytes have arrived. Otherwise the loop runs until Receive
                    ' returns 0.
                    If Response.KeepAlive AndAlso (ContentRead >= Response.ContentLength) AndAlso Response.ContentLength > 0 Then
                        Exit While
                    End If

                    reqL = Response.socket.Receive(bArr, 0, 10240, System.Net.Sockets.SocketFlags.None)
                End While
            Finally
                writer.Close()

                ' free file handle
                outStream.Close()
            End Try

            ' The open response stays attached to the ByRef request and is reused by this thread's
            ' next UriParser call.
            If Response.KeepAlive Then
                ' close the connection later ...

                strMsg &= "Connection kept alive to be used in subpages." + vbCrLf
            Else
                Response.Close()
                strMsg &= "Connection closed." & vbCrLf
            End If

            strMsg &= ContentRead.ToString() & " bytes, downloaded to """ & FileName & """" & vbCrLf

            ' statusBarPanelFiles serves only as the lock object for the two counters.
            SyncLock statusBarPanelFiles
                FileCount += 1
                ByteCount += ContentRead
            End SyncLock

            If ThreadsRunning And parseable Then
                strMsg &= vbCrLf & "Parsing page ..." & vbCrLf

                ' Matches href or src in all lower or all upper case, followed by a quoted value
                ' with no quote, "#" or ">" in it. A value such as "page.html#top" therefore does
                ' not match at all, and "Href" is not matched.
                Dim hrefPattern As String = "(href|HREF|src|SRC)[ ]*=[ ]*[""'][^""'#>]+[""']"
                Dim myRegEx As New Regex(hrefPattern)
                Dim theMatches As MatchCollection = myRegEx.Matches(parsedSource)
                strMsg &= "Found: " + theMatches.Count.ToString() + " ref(s)" + vbCrLf

                ' Every match is counted, including links that the filters below discard.
                URLCount += theMatches.Count

                For Each theMatch As Match In theMatches

                    ' Each link is handled in its own Try, so one malformed reference is skipped
                    ' without ending the scan.
                    Try
                        If Not ThreadsRunning Then
                            Exit For
                        End If

                        ' Keeps the text after the first "=" and trims quotes and spaces, so src =
                        ' 'img/a.gif' gives img/a.gif.
                        Dim strRef As String = theMatch.Value.Substring(theMatch.Value.IndexOf("="c) + 1).Trim(""""c, "'"c, "#"c, " "c, ">"c)

                        strRef = strRef.Trim()
                        If strRef.StartsWith("javascript") Then
                            Continue For
                        End If

                        If strRef.IndexOf("..") <> -1 Or strRef.StartsWith("/") Or Not strRef.StartsWith("http://") Then
                            strRef = (New System.Uri(uri, strRef)).AbsoluteUri
                        End If

                        strRef = adjusturl(strRef)

                        ' filter some links
                        Dim urlNew As New MyUri(strRef)
                        ' Only http and https links go on; schemes such as mailto are dropped
                        ' here.
                        If urlNew.Scheme <> System.Uri.UriSchemeHttps AndAlso urlNew.Scheme <> System.Uri.UriSchemeHttp Then
                            Continue For
                        End If

                        If urlNew.Host <> uri.Host Then
                            If settings.samedoaminurl Then

                                Continue For
                            End If
                        End If

                        ' LogUrl is called even for links already queued, and its own check keeps
                        ' the display free of duplicates.
                        LogUrl(urlNew)

                        ' try to enqueue url: if already present in queues won't be added
                        If UriEnqueue(urlNew, True) Then
                            strMsg &= urlNew.AbsoluteUri & vbCrLf
                        End If


                    Catch ex1 As Exception

                    End Try
                Next theMatch

            End If

        Catch ex As Exception

            ' Logs one line of the accumulated message with the exception text: piece 6 when there
            ' are more than six pieces, otherwise the first.
            Dim ar As Array
            ar = strMsg.Split(vbCrLf)
            If ar.Length > 6 Then
                LogErr(uri.AbsoluteUri(), ar(6).trim + ex.Message)


            ElseIf ar.Length > 1 Then
                LogErr(uri.AbsoluteUri(), ar(0).trim + ex.Message)

            End If

            ' Clearing the ByRef request makes the thread's next call start a new connection
            ' rather than reuse one that may be broken.
            request = Nothing
        Finally
            ' The row is reset after every URI, whether or not the fetch succeeded.
            EraseUri(item)
        End Try
    End Sub

    ''' <summary>
    ''' Both paths are made absolute and stripped of trailing separators, then compared
    ''' case-insensitively. The separator appended to root keeps "C:\dl\host2" from counting as
    ''' inside "C:\dl\host".
    ''' </summary>
    Private Shared Function IsInsideFolder(ByVal baseFolder As String, ByVal target As String) As Boolean
        Dim root As String = Path.GetFullPath(baseFolder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        Dim full As String = Path.GetFullPath(target).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        If String.Equals(full, root, StringComparison.OrdinalIgnoreCase) Then
            Return True
        End If
        Return full.StartsWith(root & Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Returns a thread's row to its idle look.
    ''' </summary>
    Public Sub EraseUri(ByVal item As ListViewItem)

        Try
            Monitor.Enter(ProcessListView)

            item.ForeColor = Color.Black
            item.SubItems.Item(1).Text = ""
            item.SubItems.Item(2).Text = ""
            item.SubItems.Item(3).Text = ""
            item.SubItems.Item(4).Text = ""
        Finally
            Monitor.Exit(ProcessListView)
        End Try

    End Sub

    ''' <summary>
    ''' Takes the three locks in a fixed order and releases them in reverse. A URI is listed only if
    ''' URLScollection lacks it, its folder is not in excludepath and it is not flagged exclude.
    ''' </summary>
    Public Sub LogUrl(ByVal cur As MyUri)
        Try
            Monitor.Enter(urlsListView)
            Monitor.Enter(URLScollection)
            Monitor.Enter(outBox)

            If Not URLScollection.Contains(cur) And Not excludepath.Contains(getfolder(cur.AbsoluteUri)) And Not cur.exclude Then
                urlseq += 1
                URLScollection.Enqueue(cur)

                outBox.Text &= urlseq.ToString() & ". " + cur.AbsoluteUri + vbCrLf

                Dim lin As String()
                ' Past 100 lines, the first ten line slots are set to Nothing and the blank lines
                ' they leave are collapsed, so 101 lines shrink to 91.
                If outBox.Lines.Length > 100 Then
                    lin = outBox.Lines
                    Array.Clear(lin, 0, 10)
                    outBox.Lines = lin
                    While outBox.Text.IndexOf(vbCrLf + vbCrLf) <> -1
                        outBox.Text = outBox.Text.Replace(vbCrLf + vbCrLf, vbCrLf)
                    End While

                End If
            End If
        Catch ex As Exception

        Finally
            Monitor.Exit(outBox)
            Monitor.Exit(URLScollection)
            Monitor.Exit(urlsListView)
        End Try


        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The displayed error number is ErrCount + 1, taken before the counter is raised under its own
    ''' lock.
    ''' </summary>
    Public Sub LogErr(ByVal sUri As String, ByVal sDesc As String)
        Dim item As ListViewItem
        Try
            Monitor.Enter(ErrorslistView)
            item = ErrorslistView.Items.Add((ErrCount + 1).ToString())
            item.SubItems.AddRange(New String() {sUri, sDesc})
        Catch ex As Exception
        Finally
            Monitor.Exit(ErrorslistView)
        End Try

        SyncLock statusBarPanelErrors
            ErrCount += 1
        End SyncLock
    End Sub

    ''' <summary>
    ''' Recursively queues every .txt file under the folder as a URI with the repetition check, and
    ''' stops early once ThreadsRunning is cleared.
    ''' </summary>
    Public Sub ParseFolder(ByVal folderName As String, ByVal nDepth As Integer)
        Dim directoryInf As New DirectoryInfo(folderName)
        Dim fileNames() As FileInfo = directoryInf.GetFiles("*.txt")
        For Each file1 As FileInfo In fileNames
            If Not ThreadsRunning Then
                Exit For
            End If
            Dim newUri As New MyUri(file1.FullName)
            UriEnqueue(newUri, True)
        Next file1

        Dim dirInfo As DirectoryInfo() = directoryInf.GetDirectories()
        For Each tempDir As DirectoryInfo In dirInfo
            If Not ThreadsRunning Then
                Exit For
            End If
            ParseFolder(tempDir.FullName, nDepth + 1)
        Next tempDir

    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim earlier As Long
        Select Case e.Button.Tag
            Case "1"
                ' Tag "1" stops crawling only when its image index shows the running state (1),
                ' then swaps both buttons' images.
                If e.Button.ImageIndex = 1 Then
                    e.Button.ImageIndex = 0
                    ToolBar1.Buttons.Item(1).ImageIndex = 3
                    StopParsing()
                End If
            Case "2"
                ' Each click on Tag "2" advances the image index, and crawling starts only when it
                ' reaches 4.
                e.Button.ImageIndex += 1
                If e.Button.ImageIndex >= 4 Then

                    AddHandler MainTab.MouseDown, AddressOf Form_MouseDown

                    e.Button.ImageIndex = 2
                    ToolBar1.Buttons.Item(0).ImageIndex = 1
                    ' Raises the .NET limits on connections and service points so that many
                    ' threads can connect at once.
                    ServicePointManager.DefaultConnectionLimit = 1000
                    ServicePointManager.MaxServicePoints = 1000
                    InitValues()

                    earlier = Now.Ticks
                    ' 90,000,000 ticks of 100 ns is 9 seconds, so with the 1-second sleep this
                    ' re-initialises and restarts about nine times before the final StartParsing.
                    While (Now.Ticks - earlier) < 90000000
                        InitValues()
                        ThreadsRunning = True
                        System.Threading.Thread.Sleep(1000)

                        StartParsing()
                        Application.DoEvents()
                    End While

                    StartParsing()

                    earlier = Now.Ticks
                    ' beenStarted arms the idle check in timerMem.
                    beenStarted = True

                End If
            Case "3"
                Exit Sub
            Case "4"

        End Select
    End Sub

    ''' <summary>
    ''' Samples the memory and CPU counters. The idle count advances only on ticks where crawling
    ''' has started, no bytes arrived since the last tick and no thread holds a URI, and StopParsing
    ''' runs on the 11th such tick in a row.
    ''' </summary>
    Private Sub timerMem_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerMem.Tick
        FreeMemory = ramCounter.NextValue()
        CPUUsage = CInt(cpuCounter.NextValue())
        If beenStarted And Not itisAlive And GlobalUri Is Nothing Then
            countDown += 1
            If countDown > 10 Then
                StopParsing()
            End If
        Else
            countDown = 0
        End If
        ' Cleared every tick, so the receive loop must set it again to show activity.
        itisAlive = False
    End Sub

    Private Sub urlsListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles urlsListView.SelectedIndexChanged
        If urlsListView.SelectedItems.Count > 0 Then
            ' Column 1 holds the URL, which is copied into the edit box for add, replace or
            ' delete.
            urlBox.Text = urlsListView.SelectedItems(0).SubItems(1).Text
        End If
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        ' Tag 0 searches, Tag 1 adds, Tag 2 adds silently and then deletes the selected URL (a
        ' replace), and Tag 3 deletes.
        Select Case e.Button.Tag
            Case "0"
                findurl()
                Exit Sub
            Case "1"
                urladd(False)
                Exit Sub
            Case "2"
                If urladd(True) = True Then
                    deleteurl(False)
                End If
                Exit Sub
            Case "3"
                deleteurl(False)
                Exit Sub
        End Select


    End Sub

    ''' <summary>
    ''' Compares the box text with each saved URI's AbsoluteUri on a shallow clone, so the original
    ''' queue is not drained. A duplicate shows a message and returns False; otherwise the URI is
    ''' appended, copied into URLScollection, saved, and the project is reloaded unless silent.
    ''' </summary>
    Public Function urladd(ByVal silent As Boolean) As Boolean
        Dim ret As Boolean = False
        Dim nUrl As String = urlBox.Text.Trim
        If curURLScollection IsNot Nothing Then
            Dim temp As Queue = CType(curURLScollection.Clone(), Queue)


            While temp.Count > 0

                Dim mdu As MyUri = CType(temp.Dequeue(), MyUri)
                If nUrl = mdu.AbsoluteUri Then
                    ret = True
                    MsgBox("This URL already exist!")
                    Exit While
                End If
            End While
        End If
        If Not ret Then
            curURLScollection.Enqueue(New MyUri(nUrl))
            URLScollection = CType(curURLScollection.Clone(), Queue)
            SetSettings(silent)
            If Not silent Then Loadproject(0, "")
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Asks for confirmation even in silent mode, then rebuilds the queue from fresh MyUri objects
    ''' and drops every entry equal to the selected URL.
    ''' </summary>
    Public Sub deleteurl(ByVal silent As Boolean)
        If urlsListView.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        If MsgBox("Are you sure you want to delete this url?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim ret As Boolean = False
        Dim nUrl As String = urlsListView.SelectedItems(0).SubItems(1).Text

        If curURLScollection IsNot Nothing Then

            Dim temp As Queue = CType(curURLScollection.Clone(), Queue)

            curURLScollection.Clear()

            While temp.Count > 0

                Dim mdu As MyUri = CType(temp.Dequeue(), MyUri)

                If Not nUrl = mdu.AbsoluteUri Then
                    curURLScollection.Enqueue(New MyUri(mdu.AbsoluteUri))
                End If
            End While
            URLScollection = CType(curURLScollection.Clone(), Queue)
            SetSettings(silent)

        End If


        If Not silent Then Loadproject(0, "")

    End Sub
    ''' <summary>
    ''' foundurl records URLs already shown, so repeated clicks step through the items containing
    ''' the case-sensitive text. Its "" entry keeps the count at least 1, so a count above 1 means
    ''' earlier hits exist.
    ''' </summary>
    Public Sub findurl()
        Dim ret As Boolean = False
        Dim cnt As Integer = 0
        Dim nUrl As String = findBox.Text.Trim
        If nUrl.Trim = "" Then
            Exit Sub
        End If
        If foundurl.Count < 1 Then foundurl.Enqueue("")

        If curURLScollection IsNot Nothing Then
            Dim temp As Queue = CType(curURLScollection.Clone(), Queue)
            Dim lsti As ListViewItem


            For Each lsti In urlsListView.Items

                If Not foundurl.Contains(lsti.SubItems.Item(1).Text.Trim) And (Not lsti.SubItems.Item(1).Text.IndexOf(nUrl) = -1) Then
                    foundurl.Enqueue(lsti.SubItems.Item(1).Text.Trim)
                    urlsListView.SelectedItems.Clear()
                    lsti.Selected = True
                    forceselect(urlsListView, lsti)
                    lsti.EnsureVisible()
                    ret = True
                    Exit For
                End If
                cnt += 1
            Next
        End If
        ' When no new hit remains after earlier ones, the history is reset and the search restarts
        ' from the top. The second pass has count 1, so it cannot recurse again; with three
        ' matches, the fourth click returns to the first.
        If Not ret And foundurl.Count > 1 Then
            foundurl.Clear()
            foundurl.Enqueue("")
            findurl()
        ElseIf Not ret Then
            MsgBox("Can't find '" + nUrl + "'")
        End If
    End Sub

    Private Sub allmimetypesbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles allmimetypesbox.CheckedChanged
        ' The extension list applies only when not every type is included.
        mimeext.Enabled = Not allmimetypesbox.Checked
        timeTOsave = True
    End Sub

    Private Sub sitemapscombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sitemapscombo.SelectedIndexChanged

        AxWebBrowser2.Navigate2(settings.fullpath.Trim & "sitemaps\" & sitemapscombo.Text)

    End Sub

    Private Sub createsitemapBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles createsitemapBut.Click
        ' The Enabled check and the disabling of the button prevent a second run while one is in
        ' progress.
        If createsitemapBut.Enabled = False Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        createsitemapBut.Enabled = False
        createsitemapfolder()
        createsitemaps()
        createsitemapBut.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub creategooglesitemaps()

        creategooglesitemapfolder()
        Dim mimextarr As Array = settings.mimeext.Trim.Split(",")

        Dim header As String
        Dim body As String
        Dim cnt As Integer
        Dim rowcnt As Integer = 1

        Dim itm As ListViewItem
        Dim curl As String
        Dim ar As Array

        Dim ext As String
        header = creategoogleheader()
        body = ""
        While cnt < urlsListView.Items.Count
            itm = urlsListView.Items.Item(cnt)
            curl = itm.SubItems.Item(1).Text.Trim
            If settings.allmimetypes = True Then
                body &= creategooglebody(curl)
            Else
                ar = curl.Split(".")
                ext = ar(ar.Length - 1)


                If Array.IndexOf(mimextarr, ext) <> -1 Then
                    body &= creategooglebody(curl)
                End If
            End If

            cnt += 1
            If cnt >= urlsListView.Items.Count Then
                Exit While
            End If


        End While
        ' sitemapcount rises once per generated file, not per URL.
        sitemapcount += 1
        Application.DoEvents()
        Dim footer As String = creategooglefooter()
        ' save sitemaps ...

        Dim sitemap As String = header & body & footer
        savesitemap(settings.fullpath.Trim() & "googlesitemap\sitemap.xml", sitemap, "utf-8")
        MsgBox("Done!")
        Try
            ' A failure to open the folder is ignored, because the sitemap is already saved.
            System.Diagnostics.Process.Start(settings.fullpath & "googlesitemap")
        Catch ex As Exception
        End Try
    End Sub


End Class
End Namespace
