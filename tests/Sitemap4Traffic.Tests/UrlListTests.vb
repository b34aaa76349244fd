Imports System.IO
Imports Sitemap4Traffic.spider
Imports Xunit

Public Class UrlListTests

    ''' <summary>
    ''' Seed stores urlsFound as the last used index, so the saved list is the first urlsFound + 1
    ''' entries.
    ''' </summary>
    Private Shared Function SavedUrls() As String()
        Dim saved As Settings = CType(Saver.Read(Path.Combine(Ui.Project("project1"), "project1.bin")), Settings)
        Return saved.urls.Take(saved.urlsFound + 1).ToArray()
    End Function

    <Fact>
    Public Sub FindMovesToTheNextHitOnARepeatClick()
        Using ui As New Ui()
            ui.Seed(Nothing, "http://site.example/news1.html", "http://site.example/about.html", "http://site.example/news2.html")
            ui.Form.MainTab.SelectedTab = ui.Form.UrlsListTab
            ui.Form.findBox.Text = "news"

            Dim hits As New List(Of String)
            ' Three clicks with the same text walk news1, then news2, then wrap back to news1,
            ' skipping about.html.
            For i As Integer = 1 To 3
                ui.ClickTool(ui.Form.ToolBar2, ui.Form.findBut)
                hits.Add(ui.Form.urlsListView.SelectedItems(0).SubItems(1).Text)
            Next
            Assert.Equal({"http://site.example/news1.html", "http://site.example/news2.html", "http://site.example/news1.html"}, hits)

            ui.Form.findBox.Text = "shop"
            ' A text with no hit shows a message naming it.
            ui.ClickTool(ui.Form.ToolBar2, ui.Form.findBut)
            Assert.Equal({"Can't find 'shop'"}, ui.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub AddSavesANewUrlAndRefusesADuplicate()
        Using ui As New Ui()
            ui.Seed(Nothing, "http://site.example/a.html")
            ui.Form.MainTab.SelectedTab = ui.Form.UrlsListTab
            ui.Form.urlBox.Text = "http://site.example/b.html"
            ' Add appends to the list and saves the project at once, which shows the saved message
            ' recorded first below.
            ui.ClickTool(ui.Form.ToolBar2, ui.Form.AddBut)
            Assert.Equal({"http://site.example/a.html", "http://site.example/b.html"}, ui.Urls())
            Assert.Equal({"http://site.example/a.html", "http://site.example/b.html"}, SavedUrls())

            ui.Form.urlBox.Text = "http://site.example/a.html"
            ' A URL already listed is refused with a message, so the saved list keeps its two
            ' entries.
            ui.ClickTool(ui.Form.ToolBar2, ui.Form.AddBut)
            Assert.Equal({"Project sucessfuly saved.", "This URL already exist!"}, ui.Shown)
            Assert.Equal(2, SavedUrls().Length)
        End Using
    End Sub

    <Fact>
    Public Sub EditReplacesTheSelectedUrl()
        Using ui As New Ui()
            ui.Seed(Nothing, "http://site.example/a.html", "http://site.example/b.html")
            ui.Form.MainTab.SelectedTab = ui.Form.UrlsListTab
            ' Clicking an item copies its URL into urlBox, which Edit then replaces.
            ui.ClickItem(ui.Form.urlsListView, ui.Form.urlsListView.Items(1))
            Assert.Equal("http://site.example/b.html", ui.Form.urlBox.Text)

            ui.Form.urlBox.Text = "http://site.example/c.html"
            ' Yes confirms the edit and OK closes the saved message. The saved order is sorted
            ' before comparing, so only the list view's order is checked.
            ui.Answer("Yes", "OK")
            ui.ClickTool(ui.Form.ToolBar2, ui.Form.EditBut)
            Assert.Equal({"http://site.example/a.html", "http://site.example/c.html"}, ui.Urls())
            Assert.Equal({"http://site.example/a.html", "http://site.example/c.html"}, SavedUrls().OrderBy(Function(u) u))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedUrlOnlyWhenConfirmed()
        Using ui As New Ui()
            ui.Seed(Nothing, "http://site.example/a.html", "http://site.example/b.html")
            ui.Form.MainTab.SelectedTab = ui.Form.UrlsListTab
            ui.ClickItem(ui.Form.urlsListView, ui.Form.urlsListView.Items(0))
            ' No at the confirmation leaves both stored URLs; Yes then OK removes the selected one
            ' from the view and from the file.
            ui.Answer("No")
            ui.ClickTool(ui.Form.ToolBar2, ui.Form.delBut)
            Assert.Equal(2, SavedUrls().Length)

            ui.Answer("Yes", "OK")
            ui.ClickTool(ui.Form.ToolBar2, ui.Form.delBut)
            Assert.Equal({"http://site.example/b.html"}, ui.Urls())
            Assert.Equal({"http://site.example/b.html"}, SavedUrls())
        End Using
    End Sub

End Class
