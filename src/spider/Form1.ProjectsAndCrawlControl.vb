' Keeps crawl projects as folders under projectsPath, each holding a .bin of Settings written and
' read by Saver, and drives the crawler threads. Loadproject lists the folders in projectslist and
' selects one through forceselect, which calls Getdata to copy that project's settings into the
' form and its saved URLs into urlsListView and curURLScollection. SetSettings goes the other way:
' it gathers the controls, drains URLScollection into the settings, saves, and can rename the
' project folder. StartParsing, ContinueParsing and StopParsing manage the parse thread and the
' worker threads that ThreadsCount starts. StopParsing ends by offering to save the crawl through
' SetSettings. The status bar properties rewrite their panel text whenever they are set.
Imports System.Threading
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports System.Data
Imports Sitemap4Traffic.Utilities.ValidateClass


Namespace spider
    Partial Public Class Form1
        Inherits System.Windows.Forms.Form

        Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
            System.Windows.Forms.Application.Exit()
        End Sub

        ''' <summary>
        ''' Copies the URLs shown for the project into URLScollection before saving. SetSettings
        ''' empties that queue by dequeuing, so working on a clone keeps curURLScollection intact.
        ''' Loadproject then rebuilds the list and reselects the same row, which reloads the project
        ''' through forceselect and Getdata.
        ''' </summary>
        Private Sub ButSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSave.Click
            ' A project must be selected, because SelectedItems(0) throws when nothing is
            ' selected.
            Dim ndx As Int32 = projectslist.SelectedItems(0).Index
            URLScollection = CType(curURLScollection.Clone, Queue)
            SetSettings(False)
            Loadproject(ndx)
        End Sub

        ''' <summary>
        ''' Runs the same save-and-reload steps as ButSave_Click.
        ''' </summary>
        Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
            Dim ndx As Int32 = projectslist.SelectedItems(0).Index
            URLScollection = CType(curURLScollection.Clone, Queue)
            SetSettings(False)
            Loadproject(ndx)
        End Sub

        ''' <summary>
        ''' Builds a Settings object from the form controls and saves it under the selected project.
        ''' When silent is True the final confirmation is not shown, but the blank-domain message
        ''' still appears.
        ''' </summary>
        Private Sub SetSettings(ByVal silent As Boolean)
            If domainname.Text.Trim() = "" Then
                MsgBox("Domain name should be set!")
                Return
            End If
            Dim ndxname As String = projectslist.SelectedItems(0).Text.Trim()

            Dim setObj As New Settings
            setObj.domainname = domainname.Text.Trim()
            setObj.samedoaminurl = samedoaminurl.Checked
            setObj.allmimetypes = allmimetypesbox.Checked
            setObj.mimeext = mimeext.Text.Trim()
            setObj.dontdownload = dontdownload.Checked
            setObj.dontdownloadtype = dontdownloadtype.Text.Trim()
            setObj.error404 = error404.Checked
            setObj.excludepath = excluded.Text.Trim()
            setObj.urlext = urlext.Text.Trim()
            setObj.encodeing = codeingBox.Text.Trim()
            setObj.header = header.Text.Trim()
            setObj.footer = footer.Text.Trim()
            If URLScollection IsNot Nothing Then
                Dim uricount As Integer = 0
                ' Relies on Settings already holding the urls array. Each dequeued URI goes into
                ' the next slot, so the queue has to fit in that array.
                System.Array.Clear(setObj.urls, 0, setObj.urls.Length)
                ' This loop leaves URLScollection empty, which is why callers hand it a clone or a
                ' queue they no longer need.
                While (URLScollection.Count > 0)
                    Dim myValue As MyUri = CType(URLScollection.Dequeue, MyUri)
                    setObj.urls(uricount) = myValue.AbsoluteUri
                    uricount += 1
                End While
                ' Stores the last slot index rather than the count. Three URLs give 2 and an empty
                ' queue gives -1. Getdata sizes its buffer as strs(urlsFound), which has urlsFound
                ' + 1 slots, and StopParsing reports urlsFound + 1 as the project's URL count.
                setObj.urlsFound = uricount - 1
            End If

            ' A folder removed from disk is made again by openFolder, and these settings then
            ' replace the defaults it wrote.
            openFolder(ndxname)
            ' fullpath ends in a backslash so that file and folder names can be appended to it
            ' directly, as Getdata does with "sitemaps\sitemap".
            setObj.fullpath = projectsPath & ndxname & "\"
            ' The first save always goes under the currently selected name, before any rename.
            Saver.Save(setObj, projectsPath & ndxname & "\" & ndxname & ".bin")
            ' A blank name box falls back to the selected name, so leaving it empty never renames
            ' the project.
            If projectName.Text.Trim <> "" Then
                ndxname = projectName.Text.Trim
            Else
                ndxname = projectslist.SelectedItems(0).Text.Trim
            End If
            ' The project is renamed when the name box holds a name other than the selected one.
            ' Settings are saved under the old name first, then the folder is moved and its .bin
            ' renamed, and fullpath is rewritten to the new location.
            If projectslist.SelectedItems(0).Text.Trim <> ndxname Then
                ' This is where the settings file ends up after the rename: new folder, new file
                ' name.
                Dim filename1 As String = projectsPath & ndxname & "\" & ndxname & ".bin"

                Dim fProjectName As String = projectslist.SelectedItems(0).Text.Trim
                Dim newfolder As String = projectsPath & ndxname & "\"
                ' An existing folder is never overwritten. In that case only the message appears,
                ' and the settings stay saved under the old name.
                If Not Directory.Exists(newfolder) Then
                    Directory.Move(setObj.fullpath.Trim, newfolder)
                    ' After the folder move the .bin inside still carries the old project name, so
                    ' it is looked up under the new folder with the old name and then renamed.
                    Dim curfol As String = newfolder & fProjectName & ".bin"
                    File.Move(curfol, filename1)
                    setObj.fullpath = projectsPath & ndxname & "\"
                    Saver.Save(setObj, filename1)
                Else
                    MsgBox("Project name already exist!")
                End If
            End If

            If silent = False Then MsgBox("Project sucessfuly saved.")

        End Sub

        ''' <summary>
        ''' Writes a default Settings file for a newly made project folder and makes it the form's
        ''' current settings. It then creates the project's sitemap folders.
        ''' </summary>
        Private Sub createSettings(ByVal pname As String)

            ' A blank project name stops here, so no file is written.
            If pname.Trim() = "" Then
                MsgBox("Domain name should be set!")
                Return
            End If
            Dim setObj As New Settings
            setObj.fullpath = projectsPath & pname & "\"
            Saver.Save(setObj, projectsPath & pname & "\" & pname & ".bin")
            ' The new defaults become the form-wide settings before the sitemap folder helpers
            ' run.
            settings = setObj
            createsitemapfolder()
            creategooglesitemapfolder()
        End Sub

        ''' <summary>
        ''' Returns True when the project folder already exists. Otherwise it creates the folder and
        ''' its default settings file and returns False. ButNewProj_Click uses that False result to
        ''' find the first free name.
        ''' </summary>
        Private Function openFolder(ByVal pname As String) As Boolean
            If Not Directory.Exists(projectsPath & pname) Then
                Directory.CreateDirectory(projectsPath & pname)
                createSettings(pname)
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Loads the selected project's settings file into the form while a topmost loading window
        ''' is shown and MainTab is disabled. Both are undone at the end.
        ''' </summary>
        Private Sub Getdata()

            frm = New loading
            frm.TopMost = True
            frm.Owner = Me
            MainTab.Enabled = False
            frm.Show()
            ' Lets the loading window paint before the long load begins.
            System.Windows.Forms.Application.DoEvents()
            If projectslist.SelectedItems.Count <= 0 Then Return

            ' The queue is rebuilt below from the saved URLs. ButSave_Click later clones it for
            ' saving.
            curURLScollection.Clear()

            urlsListView.Items.Clear()
            urlseq = 0

            ' List item text after the first can start with a line feed left over from
            ' Loadproject's split on CR alone. Trim and the replacements keep such characters out
            ' of the path.
            Dim filename As String = projectsPath & projectslist.SelectedItems.Item(0).Text.Trim() & "\" & projectslist.SelectedItems.Item(0).Text.Trim() & ".bin"
            filename = filename.Replace(Chr(13), "")
            filename = filename.Replace(Chr(10), "")
            filename = filename.Replace(Chr(13) & Chr(10), "")
            If Not File.Exists(filename) Then
                ' When the settings file is gone, the user may delete the whole project folder.
                ' deleteproject(True) skips its own confirmation and reloads the project list.
                If MsgBox("This file data is missing. Do you want to remove it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    If frm.Visible = True Then frm.Close()

                    deleteproject(True)
                End If
                MainTab.Enabled = True
                If frm.Visible = True Then frm.Close()
                Return
            End If
            ' Saver.Read returns an untyped object that must hold a Settings instance.
            settings = CType(Saver.Read(filename), Settings)
            domainname.Text = settings.domainname.Trim
            samedoaminurl.Checked = settings.samedoaminurl
            allmimetypesbox.Checked = settings.allmimetypes
            mimeext.Text = settings.mimeext.Trim
            dontdownload.Checked = settings.dontdownload
            dontdownloadtype.Text = settings.dontdownloadtype.Trim
            error404.Checked = settings.error404
            urlext.Text = settings.urlext.Trim
            excluded.Text = settings.excludepath.Trim

            ' If the saved encoding is not in the combo, IndexOf gives -1, and that index leaves
            ' nothing selected.
            codeingBox.SelectedIndex = codeingBox.Items.IndexOf(settings.encodeing.Trim())
            header.Text = settings.header.Trim
            footer.Text = settings.footer.Trim
            urlsListView.Items.Clear()

            If settings.urls IsNot Nothing Then
                ' Sorting strings puts Nothing entries first. The loop below skips them and packs
                ' the real URLs into strs, starting at index 0.
                System.Array.Sort(settings.urls)
                Dim x As Integer = 0
                ' strs gets urlsFound + 1 slots, one for each URL SetSettings stored. An urlsFound
                ' of -1 gives an empty array.
                Dim strs(settings.urlsFound) As String

                For Each s As String In settings.urls
                    If s IsNot Nothing Then
                        strs(x) = s
                        x = x + 1
                    End If
                Next

                ' The loop stops at the first empty slot. In VB a Nothing string equals "", so
                ' unfilled trailing slots end it too. urlseq is bumped before that check, so each
                ' row's number is its position starting at 1.
                For Each ss As String In strs
                    urlseq += 1
                    If ss = "" Then Exit For
                    ss = ss.Trim
                    ' "%20" is shown as a space, and the MyUri queued for later saves carries the
                    ' decoded text as well.
                    ss = ss.Replace("%20", " ")

                    Dim lvi As ListViewItem = urlsListView.Items.Add(urlseq.ToString)
                    lvi.SubItems.AddRange(New String() {ss})
                    curURLScollection.Enqueue(New MyUri(ss))
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If
            projectName.Text = projectslist.SelectedItems(0).Text

            ' Sitemap pages are counted from sitemap1.html upward until the first missing number.
            ' With pages 1, 2 and 4 on disk, only 1 and 2 are listed.
            Dim strpath As String = settings.fullpath.Trim() & "sitemaps\sitemap"
            sitemapscombo.Items.Clear()
            If File.Exists(strpath & "1.html") Then
                Dim ndx As Integer = 1
                While File.Exists(strpath & ndx.ToString() & ".html")
                    sitemapscombo.Items.Add("sitemap" & ndx.ToString() & ".html")
                    ndx = ndx + 1
                    System.Windows.Forms.Application.DoEvents()
                End While
            Else
                ' With no sitemap1.html the combo gets a single error404.html entry, so the
                ' SelectedIndex = 0 below always has an item to select.
                sitemapscombo.Items.Add("error404.html")
            End If
            sitemapscombo.SelectedIndex = 0
            MainTab.Enabled = True
            frm.Close()
            ' Clears timeTOsave now that the form matches the file just read.
            timeTOsave = False
            If frm.Visible = True Then frm.Close()
        End Sub

        ''' <summary>
        ''' Loads the project list, which also selects and reads the first project. It then sets up
        ''' the memory and total-CPU performance counters that timerMem feeds, shows the connection
        ''' state, and opens the start page in the browser control.
        ''' </summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            Loadproject()
            ramCounter.CategoryName = "Memory"
            ramCounter.CounterName = "Available MBytes"
            cpuCounter.CategoryName = "Processor"
            cpuCounter.CounterName = "% Processor Time"
            cpuCounter.InstanceName = "_Total"

            ' DropDownList style allows only encodings that are already in the list.
            codeingBox.DropDownStyle = ComboBoxStyle.DropDownList
            timerMem.Enabled = True
            ConnectionInfo()
            AxWebBrowser1.Navigate2("http://www.webportal.example/")

        End Sub

        ''' <summary>
        ''' Rebuilds projectslist from the folders under projectsPath and selects row ndx. When nm
        ''' matches a folder name, that folder's row is used instead of ndx.
        ''' </summary>
        Private Sub Loadproject(Optional ByVal ndx As Int32 = 0, Optional ByVal nm As String = "")
            Dim directory As String = projectsPath
            Dim FileList As String = GetFileList(directory)
            projectslist.Items.Clear()
            If FileList <> "" Then
                ' GetFileList joins names with CR LF, so splitting on CR alone leaves a leading
                ' line feed on every name after the first. The comparison below trims it, and
                ' Getdata strips it from paths.
                Dim files() As String = FileList.Split(Chr(13))
                Dim count As Integer = 0
                For Each str As String In files
                    projectslist.Items.Add(str)
                    ' A name match wins over the index passed in. ButNewProj_Click relies on this
                    ' to select the folder it just created.
                    If nm = str.Trim() Then ndx = count
                    count += 1
                Next
                projectslist.SelectedItems.Clear()
                ' ndx has to be a valid row. Selecting it through forceselect triggers Getdata for
                ' that project.
                projectslist.Items(ndx).Selected = True
                forceselect(projectslist, projectslist.Items(ndx))
            Else
                ' No project folders exist, so project1 is created with default settings and the
                ' list is built again, which now finds that folder.
                Dim setObj As New Settings
                If openFolder("project1") = True Then
                    setObj.fullpath = projectsPath & "project1\"
                    Saver.Save(setObj, projectsPath & "project1\" & "project1.bin")
                End If
                Loadproject(ndx)
                Return

            End If
        End Sub

        ''' <summary>
        ''' Returns the names of the subfolders of Folder, separated by CR LF. Folders a and b first
        ''' build a leading-separator string, and the final Trim turns it into "a" CR LF "b". On an
        ''' error a message is shown and the names gathered so far are returned.
        ''' </summary>
        Private Function GetFileList(ByVal Folder As String) As String
            Dim projectNames As String = ""
            Try
                Dim di As New DirectoryInfo(Folder)
                Dim fi As DirectoryInfo
                For Each fi In di.GetDirectories()
                    System.Windows.Forms.Application.DoEvents()
                    projectNames &= Chr(13) & Chr(10) & fi.Name

                Next
            Catch ex As System.Exception
                MsgBox("Couldn't Open File/Folder")
            End Try
            Return projectNames.Trim()
        End Function

        ''' <summary>
        ''' Serves both list views. sender is used late-bound as the clicked ListView. A click on
        ''' empty space gives Nothing from GetItemAt, and forceselect then restores the remembered
        ''' row.
        ''' </summary>
        Private Sub projectslist_Click(ByVal sender As Object, ByVal e As EventArgs) Handles projectslist.Click, urlsListView.Click
            Dim pt As Point = sender.PointToClient(Control.MousePosition)
            Dim it As ListViewItem = sender.GetItemAt(pt.X, pt.Y)
            forceselect(sender, it)

        End Sub
        ''' <summary>
        ''' Paints one row with the highlight colours and the others white, remembering the chosen
        ''' row per list in lastselectedndx or urllastselectedndx. With it set to Nothing, the
        ''' remembered row is selected again.
        ''' </summary>
        Private Sub forceselect(ByVal list As ListView, ByVal it As ListViewItem)

            Dim f As Boolean = False
            Dim ndx As Int16 = lastselectedndx
            If list.Name = "urlsListView" Then
                ndx = urllastselectedndx
            End If

            If Not it Is Nothing Then

                ' ndx follows the row ListView marks as Selected, not the item passed in. If no
                ' row is selected, the remembered index is kept.
                For Each currentItem As ListViewItem In list.Items
                    currentItem.BackColor = Color.White
                    currentItem.ForeColor = Color.Black
                    If currentItem.Selected Then
                        f = True
                        ndx = CType(currentItem.Index, Int16)
                    End If
                Next
                If list.Name = "projectslist" Then
                    ' Every project click reloads that project through Getdata, even when it was
                    ' already selected.
                    Getdata()
                End If
            Else
                list.Items(ndx).Selected = True
                it = list.Items(ndx)

            End If
            it.BackColor = Color.FromArgb(49, 106, 197)
            it.ForeColor = Color.White
            If list.Name = "urlsListView" Then
                urllastselectedndx = ndx
            Else
                lastselectedndx = ndx

                ' After a project is chosen, the first URL of the freshly loaded list is
                ' highlighted. That nested call takes the urlsListView branch, so it does not
                ' recurse further.
                If urlsListView.Items.Count > 0 Then
                    forceselect(urlsListView, urlsListView.Items(0))
                    urlsListView.Items(0).Selected = True
                End If
            End If
        End Sub
        ''' <summary>
        ''' Deletes the selected project's folder with everything in it, then reloads the list,
        ''' which selects the first project. With silent False the user must confirm first.
        ''' </summary>
        Private Sub deleteproject(ByVal silent As Boolean)
            If silent = False Then
                If MsgBox("Are you sure you want to delete this project?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                    Return
                End If
            End If
            Dim projectNAme As String = projectslist.SelectedItems.Item(0).Text
            Dim folderpath As String = projectsPath & projectNAme
            Dim filename As String = settings.fullpath.Trim() & projectNAme & ".bin"
            filename = filename.Replace(Chr(13), "")
            filename = filename.Replace(Chr(10), "")
            folderpath = folderpath.Replace(Chr(13), "")
            folderpath = folderpath.Replace(Chr(10), "")

            Try
                ' Passing True deletes the folder's files and subfolders along with it.
                If Directory.Exists(folderpath) = True Then Directory.Delete(folderpath, True)
            Catch ex As System.Exception
                MsgBox("Couldn't Delete Project!")
            End Try


            Loadproject()

        End Sub

        Private Sub ButDelProj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDelProj.Click
            deleteproject(False)
        End Sub

        ''' <summary>
        ''' Finds the first unused projectN name. For example, with project1 and project2 present,
        ''' openFolder returns True twice and then creates project3 with default settings, returning
        ''' False with ndx = 3. Loadproject then selects that folder by name.
        ''' </summary>
        Private Sub ButNewProj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButNewProj.Click
            Dim ndx As Int32 = 1
            Dim setObj As New Settings
            While openFolder("project" & ndx.ToString()) = True
                ndx += 1
            End While


            Loadproject(projectslist.Items.Count, "project" & ndx.ToString())
        End Sub

        Private Function getfolder(ByVal path As String) As String
            Dim arr As Array = path.Split(New [Char]() {Char.Parse("/")})
            Dim x As Integer = arr.Length - 1
            Dim ret As String = ""
            Dim ii As Integer

            For ii = 0 To x - 1
                ret = ret & arr(ii) & "/"
            Next
            Return ret
        End Function

        ''' <summary>
        ''' Resolves a relative link against a page address by dropping one path segment per "..".
        ''' The ".." count is taken before relpath is changed. "//" in the base becomes "@@" so the
        ''' scheme separator survives the slash collapsing at the end.
        ''' </summary>
        Private Function adjusturl(ByVal path As String, ByVal relpath As String)
            Dim ret As String = ""
            Dim back As Integer = 0
            Dim arr As Array = relpath.Split(New [Char]() {Char.Parse("/")})
            path = path.Replace("//", "@@")
            relpath = relpath.Replace("..", "")
            relpath = relpath.Replace("//", "/")

            For Each value As String In arr
                If value = ".." Then back += 1
            Next

            arr = path.Split(New [Char]() {Char.Parse("/")})
            Dim x As Integer = arr.Length - back - 1
            If x < 1 Then x = 1
            Dim i As Integer
            For i = 0 To x - 1
                ret = ret & arr(i) & "/"
            Next

            ret = ret & "/" & relpath

            While (ret.IndexOf("//") >= 0)
                ret = ret.Replace("//", "/")
            End While
            ret = ret.Replace("@@", "//")
            Return ret
        End Function

        ' Count the bytes downloaded
        Private Property ByteCount() As Int32
            Get
                Return nByteCount
            End Get
            Set(ByVal Value As Int32)
                nByteCount = Value
                ' Shows bytes / 1024 + 1 converted to a whole number. 1000 bytes gives 1.98, shown
                ' as 2 Kbyte, and 2048 bytes gives 3 Kbyte.
                Dim nValue As Int64 = CType((nByteCount / 1024 + 1), Int64)
                nValue = CType(Math.Round(nValue, 5), Int64)
                statusBarPanelByteCount.Text = nValue.ToString & " Kbyte"
            End Set
        End Property

        Private Property ErrCount() As Int32
            Get
                Return nErrCount
            End Get
            Set(ByVal Value As Int32)
                nErrCount = Value
                statusBarPanelErrors.Text = nErrCount.ToString & " errors"
            End Set
        End Property

        Private Property sitemapcount() As Int32
            Get
                Return msitemapcount
            End Get
            Set(ByVal Value As Int32)
                msitemapcount = Value
                ' The panel reads built/total, with the total taken from tsitemapcount.
                statusBarPanelsitemap.Text = msitemapcount.ToString & "/" & tsitemapcount.ToString & " HTML sitemap build"
            End Set
        End Property

        Private Property URLCount() As Int32
            Get
                Return nURLCount
            End Get
            Set(ByVal Value As Int32)
                nURLCount = Value
                statusBarPanelURLs.Text = nURLCount.ToString & " URL found"
            End Set
        End Property

        Private Property FreeMemory() As Single
            Get
                Return nFreeMemory
            End Get
            Set(ByVal Value As Single)
                nFreeMemory = Value
                statusBarPanelMem.Text = nFreeMemory.ToString & " Mbyte Available"
            End Set
        End Property

        Private Property CPUUsage() As Int32
            Get
                Return nCPUUsage
            End Get
            Set(ByVal Value As Int32)
                Try
                    nCPUUsage = Value
                    statusBarPanelCPU.Text = "CPU usage " & nCPUUsage.ToString & "%"
                    ' Value/10 is rounded by CInt, so 0 to 100 selects images 0 to 10; 45 gives 4
                    ' and 55 gives 6. An index outside the image list is swallowed by the Catch,
                    ' leaving the previous icon while the text is still updated. Each icon is made
                    ' once, because the handle that GetHicon makes is never released.
                    Dim iconIndex As Integer = CInt(Value / 10)
                    If cpuIcons(iconIndex) Is Nothing Then cpuIcons(iconIndex) = System.Drawing.Icon.FromHandle(CType(Me.imageListPercentage.Images(iconIndex), System.Drawing.Bitmap).GetHicon)
                    Dim validIcon As System.Drawing.Icon = cpuIcons(iconIndex)
                    statusBarPanelCPU.Icon = validIcon
                Catch ex As Exception

                End Try
            End Set
        End Property


        Private Property Downloadfolder() As String
            Get
                Return strDownloadfolder
            End Get
            Set(ByVal Value As String)
                ' Trailing backslashes are removed, so a fullpath ending in "\" is stored without
                ' it, and users of this value must add the separator themselves.
                strDownloadfolder = Value
                strDownloadfolder = strDownloadfolder.TrimEnd("\"c)
            End Set
        End Property

        Private Property FileCount() As Int32
            Get
                Return nFileCount
            End Get
            Set(ByVal Value As Int32)
                nFileCount = Value
                statusBarPanelFiles.Text = nFileCount.ToString & " file(s) downloaded"
            End Set
        End Property

        ''' <summary>
        ''' Starts Value worker threads running ThreadRunner. Each is named by its slot index, which
        ''' StopParsing reads back as its ProcessListView row. Holding the ProcessListView monitor
        ''' keeps this from overlapping with StopParsing's pass over the same threads.
        ''' </summary>
        Private Property ThreadsCount() As Int32
            Get
                Return nThreadsCount
            End Get
            Set(ByVal Value As Int32)
                ' Set the new number of threads, start from 0
                Try
                    Monitor.Enter(ProcessListView)
                    Dim nCount As Integer = 0
                    While nCount < Value
                        ' Start a new thread unless the current one is suspended
                        If threadsRun Is Nothing OrElse threadsRun(nCount) Is Nothing OrElse Not threadsRun(nCount).ThreadState = ThreadState.Suspended Then
                            threadsRun(nCount) = New Thread(AddressOf ThreadRunner)
                            threadsRun(nCount).Name = nCount.ToString
                            threadsRun(nCount).IsBackground = True ' Set background thread
                            threadsRun(nCount).Start()

                            ' A row is added only when the slot index equals the current row
                            ' count, so each slot gets one row that later sets reuse.
                            If nCount = ProcessListView.Items.Count Then
                                Dim lsvi As ListViewItem = ProcessListView.Items.Add((nCount + 1).ToString, 0)
                                Dim subitem() As String = {"", "", "0", "0"}
                                lsvi.SubItems.AddRange(subitem)
                            End If
                        End If
                        ' Increment counter
                        nCount += 1
                    End While

                    ' The new count is stored only if every thread started. Any exception skips
                    ' this line, and Finally still releases the lock.
                    nThreadsCount = Value ' Save the new Value
                Catch ex As System.Exception
                Finally
                    Monitor.Exit(ProcessListView)
                End Try

            End Set
        End Property


        Private Property TextEncoding() As System.Text.Encoding
            Get
                Return encoding
            End Get
            Set(ByVal Value As System.Text.Encoding)
                encoding = Value
            End Set
        End Property


        Private Property RequestTimeout() As Int32
            Get
                Return nRequestTimeout
            End Get
            Set(ByVal Value As Int32)
                nRequestTimeout = Value
            End Set
        End Property


        Private Property FetchTimeout() As Int32
            Get
                Return nFetchTimeout
            End Get
            Set(ByVal Value As Int32)
                nFetchTimeout = Value
            End Set
        End Property

        Private Property LastRequestCount() As Int32
            Get
                Return nLastRequestCount
            End Get
            Set(ByVal Value As Int32)
                nLastRequestCount = Value
            End Set
        End Property

        Private Property SleepConnectTime() As Int32
            Get
                Return nSleepConnectTime
            End Get
            Set(ByVal Value As Int32)
                nSleepConnectTime = Value
            End Set
        End Property

        Private Property KeepAlive() As Boolean
            Get
                Return mKeepAlive
            End Get
            Set(ByVal Value As Boolean)
                mKeepAlive = Value
            End Set
        End Property

#Region "Public Functions"
        ''' <summary>
        ''' Describes the connection as LAN, modem or proxy, checking the flags in that order and
        ''' using the first match, then appends the first address that the local host name resolves
        ''' to. When not connected it returns the fixed message instead. Any error returns the text
        ''' built so far.
        ''' </summary>
        Private Function InternetGetConnectedStateString() As String
            Dim dwflags As Long
            Dim strReturnString As String = ""
            Dim dwretval As Integer
            Dim hostEntry As System.Net.IPHostEntry
            Try
                dwretval = InternetGetConnectedState(dwflags, 0)
                If dwretval Then
                    If dwflags And Flags.INTERNET_CONNECTION_LAN Then
                        'RAS over LAN
                        strReturnString = "LAN connection"
                    ElseIf dwflags And Flags.INTERNET_CONNECTION_MODEM Then
                        'RAS over modem
                        strReturnString = "Modem connection"
                    ElseIf dwflags And Flags.INTERNET_CONNECTION_PROXY Then
                        'Proxy connection
                        strReturnString = "Proxy connection"
                    End If
                Else
                    Return "You are currently not connected to the internet"
                End If
                hostEntry = System.Net.Dns.Resolve(System.Net.Dns.GetHostName)
                strReturnString += ",  Machine IP: " + hostEntry.AddressList.GetValue(0).ToString
            Catch ex As System.Exception

            End Try
            Return strReturnString

        End Function

        ''' <summary>
        ''' Checks the connection state and, when offline, attempts an autodial. It then puts the
        ''' description from InternetGetConnectedStateString on the status bar.
        ''' </summary>
        Public Sub ConnectionInfo()
            Try
                Dim dwState As Integer = 0
                If InternetGetConnectedState(dwState, 0) = 0 Then
                    ' NOT connected... try to connect
                    If Math.Min(Interlocked.Increment(nFirstTimeCheckConnection), nFirstTimeCheckConnection - 1) = 0 Then
                        If InternetAutodial(1, 0) <> 0 Then
                            InternetGetConnectedState(dwState, 0)
                        End If
                    End If
                End If
                ' A LAN or proxy connection resets the counter, so a later loss of connection can
                ' try autodial again.
                If (dwState And Flags.INTERNET_CONNECTION_LAN) = Flags.INTERNET_CONNECTION_LAN OrElse (dwState And Flags.INTERNET_CONNECTION_PROXY) = Flags.INTERNET_CONNECTION_PROXY Then
                    nFirstTimeCheckConnection = 0
                End If
            Catch
            End Try

            statusBarPanelInfo.Text = InternetGetConnectedStateString()
        End Sub

        Public Sub InitValues()
            ' Set default values for some important options
            RequestTimeout = 20   ' *** OPTION: TIMEOUT for request in sec
            FetchTimeout = 3     ' *** OPTION: TIMEOUT for fetching data in sec
            SleepConnectTime = 2  ' *** OPTION: SLEEP TIME between connection (URL) in sec

            KeepAlive = True      ' *** OPTION: Use KEEP-ALIVE or not ???

            LastRequestCount = 20 ' *** OPTION: Try to receive the http status for the last x connection

            ' Download Folder
            Downloadfolder = settings.fullpath.Trim()

            Dim excludedpathcoll As String = settings.excludepath.Trim()
            If excludedpathcoll <> "" Then
                If excludedpathcoll.IndexOf(",") = -1 Then
                    excludepath.Enqueue(excludedpathcoll)
                Else
                    Dim ExcludedPath As Array = excludedpathcoll.Split(New [Char]() {Char.Parse(",")})
                    Dim ignoredpath As String
                    For Each ignoredpath In ExcludedPath

                        ignoredpath = ignoredpath.Replace("//", "@")
                        ignoredpath = ignoredpath + "/"
                        ignoredpath = ignoredpath.Replace("//", "/")
                        ignoredpath = ignoredpath.Replace("@", "//")
                        excludepath.Enqueue(ignoredpath)
                    Next ignoredpath

                End If
            End If

            TextEncoding = System.Text.Encoding.Default
            ' Setting this property starts the ten worker threads right away.
            ThreadsCount = 10

        End Sub

        Private Sub crawleBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            StartParsing()
        End Sub
        ' Start parsing for files to download
        Public Sub StartParsing()
            If threadParse Is Nothing OrElse _
               Not threadParse.ThreadState = ThreadState.Suspended Then

                urlstore.Clear()
                urlseq = 0
                curURLScollection.Clear()
                urlsListView.Items.Clear()

                threadParse = New Thread(AddressOf ParseRunner)
                threadParse.Start()
            End If
        End Sub

        ' This sub continue with the download
        Public Sub ContinueParsing()
            If threadParse Is Nothing Then
                Return
            End If
            If threadParse.ThreadState = ThreadState.Suspended Then
                threadParse.Resume()
            End If
            ThreadsCount = 10
        End Sub

        ' Stop process
        Public Sub StopParsing()
            RemoveHandler MainTab.MouseDown, AddressOf Form_MouseDown
            ' Clear the queueURLS
            queueURLS.Clear()
            beenStarted = False
            ThreadsRunning = False
            System.Threading.Thread.Sleep(500) ' Permit all threads to stop
            Try
                ' A suspended thread is resumed before Abort, because aborting a suspended thread
                ' raises ThreadStateException.
                If threadParse.ThreadState = ThreadState.Suspended Then
                    threadParse.Resume()
                End If
                threadParse.Abort()
            Catch ex As System.Exception

            End Try
            Try
                Monitor.Enter(ProcessListView)

                Dim nCount As Integer = 0
                While nCount < ThreadsCount
                    Try
                        If (Not threadsRun(nCount) Is Nothing) Then
                            If (threadsRun(nCount).IsAlive) Then
                                Dim t As Thread = threadsRun(nCount)
                                ' The thread's name is its slot index, given in ThreadsCount, and
                                ' also its row in ProcessListView.
                                Dim ndx As Integer = CInt(t.Name)
                                If ndx < ProcessListView.Items.Count Then
                                    Dim lvt As ListViewItem = ProcessListView.Items(ndx)
                                    lvt.SubItems.Item(2).Text = "Stopped"
                                End If
                                If t.ThreadState = ThreadState.Suspended Then
                                    t.Resume()
                                End If
                                t.Abort()
                            End If
                        End If
                    Catch ex As System.Exception

                    End Try
                    nCount += 1
                End While

            Catch ex As System.Exception
            Finally
                Monitor.Exit(ProcessListView)  ' <- Remember to release the monitor
                Dim projectindex As Int32
                ' This runs in Finally, so the question is asked even if stopping a thread failed.
                ' On Yes, SetSettings drains URLScollection itself rather than a clone, saving the
                ' crawled URLs as the project's list, and Loadproject reloads the project.
                If MsgBox(settings.domainname.Trim() & " Project has " & (settings.urlsFound + 1).ToString & " urls, The Crawler has found " & _
                           URLScollection.Count.ToString() & " urls. Do you want to save the new results?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    projectindex = projectslist.SelectedItems(0).Index
                    SetSettings(False)
                    Loadproject(projectindex)
                End If
            End Try

            ToolBar1.Buttons.Item(0).ImageIndex = 0
            ToolBar1.Buttons.Item(1).ImageIndex = 3
            ' The queue and URL store are cleared again after the dialog, so the next StartParsing
            ' begins empty.
            queueURLS.Clear()
            urlstore.Clear()
        End Sub
#End Region


    End Class
End Namespace
