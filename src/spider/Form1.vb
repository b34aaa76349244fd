' Declares the main window class: a Windows Forms form whose controls are declared here as
' WithEvents fields and built by InitializeComponent. It also holds the working state that its
' other members share: an MSXML2 XMLHTTP request object, several untyped Queue collections, arrays
' of Thread and Icon slots, two performance counters, running counts, and timeout and sleep
' settings. Two wininet functions are declared for checking the connection state and for starting
' an autodial. Main is the entry point. It creates one shared visual style context before
' Application.Run, so the context exists before the first form is constructed.
Option Strict On
Imports System.Web
Imports System.Threading
Imports MSXML2
Imports System.Security.Permissions
Imports Skybound.VisualStyles

Namespace spider

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so the whole process has one context, and Main assigns it once before any Form1
    ''' instance exists.
    ''' </summary>
    Shared VSContext As VisualStyleContext

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Required for Windows Form Designer support
    ''' </summary>
    Public Sub New()
        ' The base Form constructor must finish before InitializeComponent, so the controls are
        ' created on an initialized form.
        MyBase.New()

        '
        'Required for Windows Form Designer support
        ' 
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call; managed components are released
        ' only then and not from a finalizer pass.
        If disposing Then
            ' components stays Nothing when the designer registered nothing in the container, so
            ' it is guarded before use.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own window resources are released
        ' whether or not components was disposed.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Container that the designer registers non-visual components in, so that Dispose above can
    ''' release them all in one call.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events. Assigning a new object to
    ''' one of these fields moves its handlers to that object.
    ''' </summary>
    Friend WithEvents SettingsTab As System.Windows.Forms.TabPage
    Friend WithEvents projectslist As System.Windows.Forms.ListView
    Friend WithEvents domainname As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents error404 As System.Windows.Forms.CheckBox
    Friend WithEvents footer As System.Windows.Forms.TextBox
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents projectName As System.Windows.Forms.TextBox
    Friend WithEvents header As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents urlext As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ProcessListView As System.Windows.Forms.ListView
    Friend WithEvents columnHeaderProcessBytes As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeaderErrorDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeaderProcessURL As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeaderProcessAction As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeaderProcessNo As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' ActiveX browser wrappers need the UI thread to be single-threaded apartment, which the
    ''' STAThread attribute on Main provides.
    ''' </summary>
    Friend WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents outBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents columnHeaderErrorUrl As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeaderErrorNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents toolBarButtonStop As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolBarButtonStart As System.Windows.Forms.ToolBarButton
    Friend WithEvents ErrorslistView As System.Windows.Forms.ListView
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ButtomImgs As System.Windows.Forms.ImageList
    Friend WithEvents excluded As System.Windows.Forms.TextBox
    Friend WithEvents imageListPercentage As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly but blocks the UI while it runs.
    ''' </summary>
    Friend WithEvents timerMem As System.Windows.Forms.Timer
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel6 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel7 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents statusBar As System.Windows.Forms.StatusBar
    Friend WithEvents statusBarPanelURLs As System.Windows.Forms.StatusBarPanel
    Friend WithEvents statusBarPanelFiles As System.Windows.Forms.StatusBarPanel
    Friend WithEvents statusBarPanelByteCount As System.Windows.Forms.StatusBarPanel
    Friend WithEvents statusBarPanelErrors As System.Windows.Forms.StatusBarPanel
    Friend WithEvents statusBarPanelCPU As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents statusBarPanelsitemap As System.Windows.Forms.StatusBarPanel
    Friend WithEvents statusBarPanelMem As System.Windows.Forms.StatusBarPanel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents createsitemapBut As System.Windows.Forms.Button
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents urlsListView As System.Windows.Forms.ListView
    Friend WithEvents findBox As System.Windows.Forms.TextBox
    Friend WithEvents MainTab As System.Windows.Forms.TabControl
    Friend WithEvents findBut As System.Windows.Forms.ToolBarButton
    Friend WithEvents dontdownload As System.Windows.Forms.CheckBox
    Friend WithEvents dontdownloadtype As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dontdownloadPanel As System.Windows.Forms.Panel
    Friend WithEvents googlecombo As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Second ActiveX browser on the form, under the same single-threaded apartment requirement as
    ''' the others.
    ''' </summary>
    Friend WithEvents GoogleBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents sitemapTab As System.Windows.Forms.TabControl
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents CrawlerTab As System.Windows.Forms.TabControl
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents urlBox As System.Windows.Forms.TextBox
    Friend WithEvents codeingBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AxWebBrowser2 As AxSHDocVw.AxWebBrowser
    Friend WithEvents sitemapscombo As System.Windows.Forms.ComboBox
    Friend WithEvents AddBut As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents allmimetypesbox As System.Windows.Forms.CheckBox
    Friend WithEvents mimeext As System.Windows.Forms.TextBox
    Friend WithEvents htmlsitemaplabel As System.Windows.Forms.TextBox
    Friend WithEvents googlesitmap As System.Windows.Forms.TabPage
    Friend WithEvents Htmlsitmap As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents statusBarPanelInfo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents delBut As System.Windows.Forms.ToolBarButton
    Friend WithEvents EditBut As System.Windows.Forms.ToolBarButton
    Friend WithEvents columnHeaderProcessPercent As System.Windows.Forms.ColumnHeader

    ''' <summary>
    ''' Classic MainMenu and MenuItem types, which attach to the form through its Menu property
    ''' rather than as child controls.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Projects As System.Windows.Forms.GroupBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButNewProj As System.Windows.Forms.Button
    Friend WithEvents ButDelProj As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BrowserTab As System.Windows.Forms.TabPage
    Friend WithEvents CrawleTab As System.Windows.Forms.TabPage
    Friend WithEvents UrlsListTab As System.Windows.Forms.TabPage
    Friend WithEvents SitemapsTab As System.Windows.Forms.TabPage
    Friend WithEvents samedoaminurl As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
#End Region

    '#### FOR INTERNET CONNECTION AUTO DIAL ####
    Declare Function InternetGetConnectedState Lib "wininet" (ByRef lpdwFlags As Integer, ByVal dwReserved As Integer) As Integer
    ''' <summary>
    ''' Declared with Integer parameters, so a window handle is passed as a 32-bit value.
    ''' </summary>
    Declare Function InternetAutodial Lib "wininet" (ByVal dwFlags As Integer, ByVal hwndParent As Integer) As Integer
    '### END
    Dim timeTOsave As Boolean = False

    ''' <summary>
    ''' The COM request object is created as a field initializer when each Form1 is constructed, so
    ''' every member of one form shares this single instance.
    ''' </summary>
    Dim HttpReq As XMLHTTP = New XMLHTTPClass
    ''' <summary>
    ''' The non-generic Queue stores items as Object, so under Option Strict On every dequeued value
    ''' needs an explicit cast to its real type.
    ''' </summary>
    Dim foundurl As New Queue()
    Dim upgradeRequired As Boolean = False
    Dim urlseq As Integer
    Dim first As Boolean = True
    ''' <summary>
    ''' Starts at 50 when the form is constructed; nothing in this class changes it.
    ''' </summary>
    Dim linksNo As Integer = 50
    Dim urlNo As Integer = 1
    Dim settings As New Settings()
    ''' <summary>
    ''' Ends with a backslash, so a project file name can be appended directly; for example, a
    ''' startup folder C:\app gives C:\app\projects\ plus the name.
    ''' </summary>
    Dim projectsPath As String = Application.StartupPath & "\projects\"
    ''' <summary>
    ''' Short range is -32768 to 32767, so a list index above 32767 would overflow when stored here.
    ''' </summary>
    Dim lastselectedndx As Short = 0
    Dim urllastselectedndx As Short = 0
    Dim frm As loading
    Dim itisAlive As Boolean
    Dim GlobalUri As MyUri
    Dim countDown As Short
    Dim beenStarted As Boolean
    Dim ThreadsRunning As Boolean
    Dim excludepath As New Queue()
    ''' <summary>
    ''' Like the other queues here, it starts empty when the form is constructed and holds untyped
    ''' Object items.
    ''' </summary>
    Dim queueURLS As New Queue()
    Dim URLScollection As New Queue()
    Dim curURLScollection As New Queue()
    Dim FOLDERScollection As New Queue()
    Dim threadParse As Thread
    Dim urlstore As New Queue()
    ''' <summary>
    ''' Built with no category or counter name, so CategoryName and CounterName must be set before
    ''' NextValue is called, or the counter throws InvalidOperationException.
    ''' </summary>
    Dim cpuCounter As New System.Diagnostics.PerformanceCounter()
    ''' <summary>
    ''' Needs the same setup as cpuCounter before any value is read from it.
    ''' </summary>
    Dim ramCounter As New System.Diagnostics.PerformanceCounter()
    Dim nByteCount As Integer
    Dim nErrCount As Integer
    Dim msitemapcount As Integer
    Dim tsitemapcount As Integer
    Dim nURLCount As Integer
    ''' <summary>
    ''' Single rather than Integer, so a fractional free-memory figure can be stored without
    ''' rounding.
    ''' </summary>
    Dim nFreeMemory As Single
    Dim nCPUUsage As Integer
    ''' <summary>
    ''' A VB bound of 10 gives eleven elements, indices 0 through 10, so eleven icons can be held.
    ''' </summary>
    Dim cpuIcons(10) As System.Drawing.Icon
    Dim strDownloadfolder As String
    Dim nFileCount As Integer
    ''' <summary>
    ''' Eleven Thread slots, indices 0 to 10. A thread count above 11 would not fit this array
    ''' without a ReDim.
    ''' </summary>
    Dim threadsRun(10) As Thread
    Dim nThreadsCount As Integer
    ''' <summary>
    ''' Encoding.Default is the system's current ANSI code page in the .NET Framework, so decoded
    ''' text can differ between machines with different regional settings.
    ''' </summary>
    Dim encoding As System.Text.Encoding = System.Text.Encoding.Default
    Dim nRequestTimeout As Integer
    Dim nFetchTimeout As Integer
    Dim nLastRequestCount As Integer
    Dim nSleepConnectTime As Integer
    Dim mKeepAlive As Boolean
    ''' <summary>
    ''' Starts at zero for each new form instance.
    ''' </summary>
    Dim nFirstTimeCheckConnection As Integer = 0
    Dim MainTabSelectedIndex As Integer = 0

    ''' <summary>
    ''' COM objects such as the ActiveX browsers and the XMLHTTP field expect the UI thread to be in
    ''' a single-threaded apartment; without this, the ActiveX browsers can fail to load.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Created before Application.Run, so the context already exists when the first Form1 is
        ' constructed.
        VSContext = VisualStyleContext.Create
        ' Application.Run blocks until this form closes, and closing it ends the message loop and
        ' the application.
        Application.Run(New Form1())
    End Sub

End Class

End Namespace
