Imports System.IO
Imports System.Reflection
Imports Sitemap4Traffic.spider
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user would: it starts the window as Main does, clicks its controls and
''' answers its message boxes, which are modal and would otherwise wait for a person.
''' </summary>
Public Class Ui
    Implements IDisposable

    ''' <summary>
    ''' The program keeps its projects beside itself; the tests run from the build folder.
    ''' </summary>
    Public Shared ReadOnly ProjectsPath As String = Path.Combine(Application.StartupPath, "projects")

    Public ReadOnly Form As Form1
    ''' <summary>
    ''' The text of every message box the window showed, in order.
    ''' </summary>
    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly answers As New Queue(Of String)
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents answerer As New Timer With {.Interval = 50}

    ''' <summary>
    ''' A first start: the projects folder is there, as the build leaves it, but empty.
    ''' </summary>
    Public Sub New()
        If Directory.Exists(ProjectsPath) Then Directory.Delete(ProjectsPath, True)
        Directory.CreateDirectory(ProjectsPath)
        Skybound.VisualStyles.VisualStyleContext.Create()
        Form = New Form1()
        answerer.Start()
        Form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The buttons to press in the next message boxes; any box past these is answered OK or No.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray buttons As String())
        For Each b As String In buttons
            answers.Enqueue(b)
        Next
    End Sub

    Private Sub answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerer.Tick
        For Each box As Form In Application.OpenForms
            If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible AndAlso answered.Add(box) Then
                Shown.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                Dim wanted As String = If(answers.Count > 0, answers.Dequeue(), Nothing)
                Dim buttons = box.Controls.OfType(Of Button)().ToList()
                Dim press As Button = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = wanted)
                If press Is Nothing Then press = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "No")
                press.PerformClick()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicks a list item where the user would: the handlers read the mouse position.
    ''' </summary>
    Public Sub ClickItem(ByVal list As ListView, ByVal item As ListViewItem)
        Dim r As Drawing.Rectangle = item.Bounds
        Cursor.Position = list.PointToScreen(New Drawing.Point(r.Left + 5, r.Top + r.Height \ 2))
        list.SelectedItems.Clear()
        item.Selected = True
        Application.DoEvents()
        Raise(list, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clicks a button on a tab page, which only takes clicks while its page is shown.
    ''' </summary>
    Public Sub ClickOn(ByVal page As TabPage, ByVal button As Button)
        Form.MainTab.SelectedTab = page
        Application.DoEvents()
        button.PerformClick()
    End Sub

    ''' <summary>
    ''' Stores these URLs, and whatever settings change says, in project1's .bin, then clicks
    ''' project1 so that the window loads them.
    ''' </summary>
    Public Sub Seed(ByVal change As Action(Of Settings), ByVal ParamArray urls As String())
        Dim file As String = Path.Combine(Project("project1"), "project1.bin")
        Dim saved As Settings = CType(Saver.Read(file), Settings)
        If change IsNot Nothing Then change(saved)
        urls.CopyTo(saved.urls, 0)
        saved.urlsFound = urls.Length - 1
        Saver.Save(saved, file)
        ClickItem(Form.projectslist, Item(Form.projectslist, "project1"))
    End Sub

    Public Function Urls() As String()
        Return Form.urlsListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    Public Function Item(ByVal list As ListView, ByVal text As String) As ListViewItem
        Return list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text.Trim() = text)
    End Function

    Public Sub ClickTool(ByVal bar As ToolBar, ByVal button As ToolBarButton)
        Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

    Public Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(control, New Object() {e})
    End Sub

    Public Shared Function Project(ByVal name As String) As String
        Return Path.Combine(ProjectsPath, name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        answerer.Stop()
        Form.Dispose()
        Application.DoEvents()
    End Sub
End Class
