Imports System.IO
Imports Sitemap4Traffic.spider
Imports Xunit

Public Class ProjectsTests

    ''' <summary>
    ''' Reads the named project's settings straight from projects/&lt;name&gt;/&lt;name&gt;.bin with
    ''' Saver.Read, so the assertions check what reached disk rather than what the form shows.
    ''' </summary>
    Private Shared Function Bin(ByVal name As String) As Settings
        Return CType(Saver.Read(Path.Combine(Ui.Project(name), name & ".bin")), Settings)
    End Function

    <Fact>
    Public Sub TheFirstStartCreatesProject1()
        Using ui As New Ui()
            Assert.Equal("project1", ui.Form.projectslist.Items(0).Text)
            Assert.True(ui.Form.projectslist.Items(0).Selected)
            Assert.Equal("http://www.mydomain.com", Bin("project1").domainname)
            Assert.Equal("http://www.mydomain.com", ui.Form.domainname.Text)
            Assert.Empty(ui.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub NewMakesTheNextProjectAndSelectsIt()
        Using ui As New Ui()
            ui.Form.ButNewProj.PerformClick()

            Assert.True(File.Exists(Path.Combine(Ui.Project("project2"), "project2.bin")))
            Assert.True(File.Exists(Path.Combine(Ui.Project("project2"), "sitemaps", "sitemaps.css")))
            Assert.True(File.Exists(Path.Combine(Ui.Project("project1"), "sitemaps", "sitemaps.css")))
            Assert.Equal(2, ui.Form.projectslist.Items.Count)
            Assert.Equal("project2", ui.Form.projectslist.SelectedItems(0).Text.Trim())
            Assert.Equal("project2", ui.Form.projectName.Text.Trim())
        End Using
    End Sub

    <Fact>
    Public Sub SelectingAProjectLoadsItsSettingsAndUrls()
        Using ui As New Ui()
            ui.Form.ButNewProj.PerformClick()
            ' Edits project2's file without going through the form; urlsFound is the last used
            ' index, so 1 here means two stored URLs.
            Dim saved As Settings = Bin("project2")
            saved.domainname = "http://shop.example"
            saved.samedoaminurl = False
            saved.urls(0) = "http://shop.example/b.html"
            saved.urls(1) = "http://shop.example/a.html"
            saved.urlsFound = 1
            Saver.Save(saved, Path.Combine(Ui.Project("project2"), "project2.bin"))

            ' Clicking project1 first checks that another project's URLs are not carried over;
            ' clicking project2 then loads the file written above.
            ui.ClickItem(ui.Form.projectslist, ui.Item(ui.Form.projectslist, "project1"))
            Assert.Equal("http://www.mydomain.com", ui.Form.domainname.Text)
            Assert.Equal(0, ui.Form.urlsListView.Items.Count)

            ui.ClickItem(ui.Form.projectslist, ui.Item(ui.Form.projectslist, "project2"))
            Assert.Equal("http://shop.example", ui.Form.domainname.Text)
            Assert.False(ui.Form.samedoaminurl.Checked)
            ' b.html was stored before a.html, yet the list is expected in a, b order.
            Assert.Equal({"http://shop.example/a.html", "http://shop.example/b.html"},
                         ui.Form.urlsListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheSettingsToTheBinFile()
        Using ui As New Ui()
            ui.Form.domainname.Text = "http://127.0.0.1:8080/"
            ui.Form.samedoaminurl.Checked = False
            ui.Form.header.Text = "My pages"
            ui.Form.excluded.Text = "http://127.0.0.1:8080/private"
            ' Queues OK for the confirmation box; the Ui timer records the box's text in Shown
            ' before pressing it.
            ui.Answer("OK")
            ui.ClickOn(ui.Form.SettingsTab, ui.Form.ButSave)

            Assert.Equal({"Project sucessfuly saved."}, ui.Shown)
            Dim saved As Settings = Bin("project1")
            Assert.Equal("http://127.0.0.1:8080/", saved.domainname)
            Assert.False(saved.samedoaminurl)
            Assert.Equal("My pages", saved.header)
            Assert.Equal("http://127.0.0.1:8080/private", saved.excludepath)
            Assert.Equal("My pages", ui.Form.header.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveRecreatesARemovedFolderWithTheEnteredSettings()
        Using ui As New Ui()
            ' The folder is gone before the click, so saving has to rebuild it from what is typed
            ' into the form.
            Directory.Delete(Ui.Project("project1"), True)
            ui.Form.domainname.Text = "http://127.0.0.1:8080/"
            ui.ClickOn(ui.Form.SettingsTab, ui.Form.ButSave)

            Assert.Equal({"Project sucessfuly saved."}, ui.Shown)
            Assert.Equal("http://127.0.0.1:8080/", Bin("project1").domainname)
            Assert.Equal("http://127.0.0.1:8080/", ui.Form.domainname.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FileSaveProjectAndChangingTabAfterAnEditSaveToo()
        Using ui As New Ui()
            ui.Form.footer.Text = "From the menu"
            ' MenuItem4 saves at once, and its confirmation box is the first entry expected in
            ' Shown below.
            ui.Form.MenuItem4.PerformClick()
            Assert.Equal("From the menu", Bin("project1").footer)

            ui.Form.footer.Text = "From the tab"
            ' Leaving the tab with an unsaved edit asks first: Yes saves and shows the
            ' confirmation again, while No keeps the file as it was.
            ui.Answer("Yes")
            Ui.Raise(ui.Form.MainTab, "OnClick", EventArgs.Empty)
            Assert.Equal("From the tab", Bin("project1").footer)
            Assert.Equal({"Project sucessfuly saved.", "Project has been changed. Do you want to save new changes?", "Project sucessfuly saved."}, ui.Shown)

            ui.Form.footer.Text = "Not kept"
            ui.Answer("No")
            Ui.Raise(ui.Form.MainTab, "OnClick", EventArgs.Empty)
            Assert.Equal("From the tab", Bin("project1").footer)
        End Using
    End Sub

    <Fact>
    Public Sub RenameMovesTheFolderAndTheBinFile()
        Using ui As New Ui()
            ui.Form.projectName.Text = "mysite"
            ui.ClickOn(ui.Form.SettingsTab, ui.Form.ButSave)

            Assert.False(Directory.Exists(Ui.Project("project1")))
            ' Separators are made uniform and a trailing backslash is trimmed, so fullpath matches
            ' the new folder however it was written.
            Assert.Equal(Path.Combine(Ui.ProjectsPath, "mysite").Replace("/", "\"), Bin("mysite").fullpath.Replace("/", "\").TrimEnd("\"c))
            Assert.Equal("mysite", ui.Form.projectslist.SelectedItems(0).Text.Trim())
        End Using
    End Sub

    <Fact>
    Public Sub RenameToAnExistingNameIsRefused()
        Using ui As New Ui()
            ui.Form.ButNewProj.PerformClick()
            ui.Form.projectName.Text = "project1"
            ' Renaming project2 to project1 is refused, yet the save still runs, and project2's
            ' folder and file stay where they were.
            ui.ClickOn(ui.Form.SettingsTab, ui.Form.ButSave)

            Assert.Equal({"Project name already exist!", "Project sucessfuly saved."}, ui.Shown)
            Assert.True(File.Exists(Path.Combine(Ui.Project("project2"), "project2.bin")))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheFolderOnlyWhenConfirmed()
        Using ui As New Ui()
            ui.Form.ButNewProj.PerformClick()
            ' No at the confirmation leaves the folder in place; Yes removes it and drops the
            ' item, leaving only project1.
            ui.Answer("No")
            ui.Form.ButDelProj.PerformClick()
            Assert.True(Directory.Exists(Ui.Project("project2")))

            ui.Answer("Yes")
            ui.Form.ButDelProj.PerformClick()
            Assert.False(Directory.Exists(Ui.Project("project2")))
            Assert.Equal({"project1"}, ui.Form.projectslist.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text.Trim()))
        End Using
    End Sub

    <Fact>
    Public Sub AProjectWithoutItsBinFileIsKeptOnNoAndRemovedOnYes()
        Using ui As New Ui()
            ui.Form.ButNewProj.PerformClick()
            ' Without its .bin, selecting the project asks whether to remove it. Either answer
            ' must leave MainTab enabled and no loading window visible.
            File.Delete(Path.Combine(Ui.Project("project2"), "project2.bin"))
            ui.Answer("No")
            ui.ClickItem(ui.Form.projectslist, ui.Item(ui.Form.projectslist, "project2"))

            Assert.Equal({"This file data is missing. Do you want to remove it?"}, ui.Shown)
            Assert.True(Directory.Exists(Ui.Project("project2")))
            Assert.True(ui.Form.MainTab.Enabled)
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is loading AndAlso f.Visible)

            ui.Answer("Yes")
            ui.ClickItem(ui.Form.projectslist, ui.Item(ui.Form.projectslist, "project2"))
            Assert.False(Directory.Exists(Ui.Project("project2")))
            Assert.True(ui.Form.MainTab.Enabled)
        End Using
    End Sub

End Class
