Namespace spider
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Projects = New System.Windows.Forms.GroupBox
        Me.projectslist = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButDelProj = New System.Windows.Forms.Button
        Me.ButNewProj = New System.Windows.Forms.Button
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.MainTab = New System.Windows.Forms.TabControl
        Me.BrowserTab = New System.Windows.Forms.TabPage
        Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser
        Me.SettingsTab = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.header = New System.Windows.Forms.TextBox
        Me.footer = New System.Windows.Forms.TextBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.dontdownloadPanel = New System.Windows.Forms.Panel
        Me.dontdownloadtype = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.dontdownload = New System.Windows.Forms.CheckBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.mimeext = New System.Windows.Forms.TextBox
        Me.allmimetypesbox = New System.Windows.Forms.CheckBox
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.urlext = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.excluded = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.codeingBox = New System.Windows.Forms.ComboBox
        Me.domainname = New System.Windows.Forms.TextBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.error404 = New System.Windows.Forms.CheckBox
        Me.samedoaminurl = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButSave = New System.Windows.Forms.Button
        Me.projectName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label0 = New System.Windows.Forms.Label
        Me.UrlsListTab = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.urlsListView = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.urlBox = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ToolBar2 = New System.Windows.Forms.ToolBar
        Me.findBut = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.AddBut = New System.Windows.Forms.ToolBarButton
        Me.EditBut = New System.Windows.Forms.ToolBarButton
        Me.delBut = New System.Windows.Forms.ToolBarButton
        Me.imageListPercentage = New System.Windows.Forms.ImageList(Me.components)
        Me.findBox = New System.Windows.Forms.TextBox
        Me.SitemapsTab = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.sitemapTab = New System.Windows.Forms.TabControl
        Me.Htmlsitmap = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.AxWebBrowser2 = New AxSHDocVw.AxWebBrowser
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.sitemapscombo = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.createsitemapBut = New System.Windows.Forms.Button
        Me.htmlsitemaplabel = New System.Windows.Forms.TextBox
        Me.googlesitmap = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GoogleBrowser = New AxSHDocVw.AxWebBrowser
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.googlecombo = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CrawleTab = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CrawlerTab = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.outBox = New System.Windows.Forms.TextBox
        Me.ProcessListView = New System.Windows.Forms.ListView
        Me.columnHeaderProcessNo = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderProcessURL = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderProcessAction = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderProcessBytes = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderProcessPercent = New System.Windows.Forms.ColumnHeader
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.ErrorslistView = New System.Windows.Forms.ListView
        Me.columnHeaderErrorNo = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderErrorUrl = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderErrorDescription = New System.Windows.Forms.ColumnHeader
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.toolBarButtonStop = New System.Windows.Forms.ToolBarButton
        Me.toolBarButtonStart = New System.Windows.Forms.ToolBarButton
        Me.ButtomImgs = New System.Windows.Forms.ImageList(Me.components)
        Me.timerMem = New System.Windows.Forms.Timer(Me.components)
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel6 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel7 = New System.Windows.Forms.StatusBarPanel
        Me.statusBar = New System.Windows.Forms.StatusBar
        Me.statusBarPanelInfo = New System.Windows.Forms.StatusBarPanel
        Me.statusBarPanelsitemap = New System.Windows.Forms.StatusBarPanel
        Me.statusBarPanelURLs = New System.Windows.Forms.StatusBarPanel
        Me.statusBarPanelFiles = New System.Windows.Forms.StatusBarPanel
        Me.statusBarPanelErrors = New System.Windows.Forms.StatusBarPanel
        Me.statusBarPanelCPU = New System.Windows.Forms.StatusBarPanel
        Me.statusBarPanelByteCount = New System.Windows.Forms.StatusBarPanel
        Me.statusBarPanelMem = New System.Windows.Forms.StatusBarPanel
        Me.Projects.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MainTab.SuspendLayout()
        Me.BrowserTab.SuspendLayout()
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingsTab.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.dontdownloadPanel.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.UrlsListTab.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SitemapsTab.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.sitemapTab.SuspendLayout()
        Me.Htmlsitmap.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.AxWebBrowser2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.googlesitmap.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.GoogleBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.CrawleTab.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.CrawlerTab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusBarPanelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusBarPanelsitemap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusBarPanelURLs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusBarPanelFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusBarPanelErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusBarPanelCPU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusBarPanelByteCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusBarPanelMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem3})
        Me.MenuItem1.Text = "File"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "Save Project"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Exit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Help"
        '
        'Projects
        '
        Me.Projects.BackColor = System.Drawing.SystemColors.Control
        Me.Projects.Controls.Add(Me.projectslist)
        Me.Projects.Controls.Add(Me.Panel1)
        Me.Projects.Dock = System.Windows.Forms.DockStyle.Left
        Me.Projects.Location = New System.Drawing.Point(0, 0)
        Me.Projects.Name = "Projects"
        Me.Projects.Size = New System.Drawing.Size(120, 524)
        Me.Projects.TabIndex = 0
        Me.Projects.TabStop = False
        Me.Projects.Text = "Projects"
        '
        'projectslist
        '
        Me.projectslist.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.projectslist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.projectslist.FullRowSelect = True
        Me.projectslist.Location = New System.Drawing.Point(3, 34)
        Me.projectslist.MultiSelect = False
        Me.projectslist.Name = "projectslist"
        Me.projectslist.Size = New System.Drawing.Size(114, 487)
        Me.projectslist.TabIndex = 2
        Me.projectslist.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Project Name"
        Me.ColumnHeader1.Width = 110
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.ButDelProj)
        Me.Panel1.Controls.Add(Me.ButNewProj)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(114, 18)
        Me.Panel1.TabIndex = 3
        '
        'ButDelProj
        '
        Me.ButDelProj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButDelProj.Location = New System.Drawing.Point(60, 0)
        Me.ButDelProj.Name = "ButDelProj"
        Me.ButDelProj.Size = New System.Drawing.Size(54, 18)
        Me.ButDelProj.TabIndex = 1
        Me.ButDelProj.Text = "Delete"
        '
        'ButNewProj
        '
        Me.ButNewProj.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButNewProj.Location = New System.Drawing.Point(0, 0)
        Me.ButNewProj.Name = "ButNewProj"
        Me.ButNewProj.Size = New System.Drawing.Size(60, 18)
        Me.ButNewProj.TabIndex = 0
        Me.ButNewProj.Text = "New"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(120, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 524)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'MainTab
        '
        Me.MainTab.Controls.Add(Me.BrowserTab)
        Me.MainTab.Controls.Add(Me.SettingsTab)
        Me.MainTab.Controls.Add(Me.CrawleTab)
        Me.MainTab.Controls.Add(Me.UrlsListTab)
        Me.MainTab.Controls.Add(Me.SitemapsTab)
        Me.MainTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTab.Location = New System.Drawing.Point(124, 0)
        Me.MainTab.Name = "MainTab"
        Me.MainTab.SelectedIndex = 0
        Me.MainTab.Size = New System.Drawing.Size(524, 524)
        Me.MainTab.TabIndex = 2
        '
        'BrowserTab
        '
        Me.BrowserTab.Controls.Add(Me.AxWebBrowser1)
        Me.BrowserTab.Location = New System.Drawing.Point(4, 22)
        Me.BrowserTab.Name = "BrowserTab"
        Me.BrowserTab.Size = New System.Drawing.Size(516, 498)
        Me.BrowserTab.TabIndex = 0
        Me.BrowserTab.Text = "  Browser  "
        '
        'AxWebBrowser1
        '
        Me.AxWebBrowser1.ContainingControl = Me
        Me.AxWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxWebBrowser1.Enabled = True
        Me.AxWebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.AxWebBrowser1.OcxState = CType(resources.GetObject("AxWebBrowser1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowser1.Size = New System.Drawing.Size(516, 498)
        Me.AxWebBrowser1.TabIndex = 0
        '
        'SettingsTab
        '
        Me.SettingsTab.Controls.Add(Me.GroupBox1)
        Me.SettingsTab.Controls.Add(Me.Label0)
        Me.SettingsTab.Location = New System.Drawing.Point(4, 22)
        Me.SettingsTab.Name = "SettingsTab"
        Me.SettingsTab.Size = New System.Drawing.Size(516, 498)
        Me.SettingsTab.TabIndex = 1
        Me.SettingsTab.Text = "  Settings  "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel8)
        Me.GroupBox1.Controls.Add(Me.Panel10)
        Me.GroupBox1.Controls.Add(Me.dontdownloadPanel)
        Me.GroupBox1.Controls.Add(Me.dontdownload)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.allmimetypesbox)
        Me.GroupBox1.Controls.Add(Me.Panel12)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Panel11)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Panel7)
        Me.GroupBox1.Controls.Add(Me.Panel9)
        Me.GroupBox1.Controls.Add(Me.error404)
        Me.GroupBox1.Controls.Add(Me.samedoaminurl)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(516, 466)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.footer)
        Me.Panel8.Controls.Add(Me.header)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(3, 417)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(510, 21)
        Me.Panel8.TabIndex = 26
        '
        'header
        '
        Me.header.Dock = System.Windows.Forms.DockStyle.Left
        Me.header.Location = New System.Drawing.Point(0, 0)
        Me.header.Name = "header"
        Me.header.Size = New System.Drawing.Size(220, 20)
        Me.header.TabIndex = 9
        Me.header.Text = "Home Page"
        '
        'footer
        '
        Me.footer.Dock = System.Windows.Forms.DockStyle.Left
        Me.footer.Location = New System.Drawing.Point(220, 0)
        Me.footer.Name = "footer"
        Me.footer.Size = New System.Drawing.Size(230, 20)
        Me.footer.TabIndex = 11
        Me.footer.Text = "Home Page"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(3, 394)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(510, 23)
        Me.Panel10.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(232, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(278, 23)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Sitemap Footer title"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(232, 23)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Sitemap Header title"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'dontdownloadPanel
        '
        Me.dontdownloadPanel.Controls.Add(Me.dontdownloadtype)
        Me.dontdownloadPanel.Controls.Add(Me.Label10)
        Me.dontdownloadPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.dontdownloadPanel.Location = New System.Drawing.Point(3, 370)
        Me.dontdownloadPanel.Name = "dontdownloadPanel"
        Me.dontdownloadPanel.Size = New System.Drawing.Size(510, 24)
        Me.dontdownloadPanel.TabIndex = 24
        '
        'dontdownloadtype
        '
        Me.dontdownloadtype.Dock = System.Windows.Forms.DockStyle.Left
        Me.dontdownloadtype.Location = New System.Drawing.Point(128, 0)
        Me.dontdownloadtype.Name = "dontdownloadtype"
        Me.dontdownloadtype.Size = New System.Drawing.Size(321, 20)
        Me.dontdownloadtype.TabIndex = 23
        Me.dontdownloadtype.Text = "zip,rar,exe"
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 24)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Don't downloaf file type:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dontdownload
        '
        Me.dontdownload.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.dontdownload.Dock = System.Windows.Forms.DockStyle.Top
        Me.dontdownload.Location = New System.Drawing.Point(3, 342)
        Me.dontdownload.Name = "dontdownload"
        Me.dontdownload.Size = New System.Drawing.Size(510, 28)
        Me.dontdownload.TabIndex = 22
        Me.dontdownload.Text = "Don't download any file."
        Me.dontdownload.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.mimeext)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(3, 302)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(510, 40)
        Me.Panel5.TabIndex = 29
        '
        'mimeext
        '
        Me.mimeext.Dock = System.Windows.Forms.DockStyle.Left
        Me.mimeext.Enabled = False
        Me.mimeext.Location = New System.Drawing.Point(0, 0)
        Me.mimeext.Multiline = True
        Me.mimeext.Name = "mimeext"
        Me.mimeext.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.mimeext.Size = New System.Drawing.Size(453, 40)
        Me.mimeext.TabIndex = 18
        Me.mimeext.Text = "asp,aspx,asx,avi,cfm,cgi,dnl,do,doc,gif,jpg,jpeg,htm,html,jsp,log,lwp,mid,mv,mvc,m" & _
        "p3,mpeg,mov,pdf,php,php5,phtml,png,pl,ppt,py,ram,rtf,shtml,swf,spl,tif,txt,wav,w" & _
        "ks,wma,wmv,wri,xls,xml,xpdf"
        '
        'allmimetypesbox
        '
        Me.allmimetypesbox.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.allmimetypesbox.Checked = True
        Me.allmimetypesbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.allmimetypesbox.Dock = System.Windows.Forms.DockStyle.Top
        Me.allmimetypesbox.Location = New System.Drawing.Point(3, 274)
        Me.allmimetypesbox.Name = "allmimetypesbox"
        Me.allmimetypesbox.Size = New System.Drawing.Size(510, 28)
        Me.allmimetypesbox.TabIndex = 17
        Me.allmimetypesbox.Text = "Include all Mime types (Mime types that will be included in google sitemap)"
        Me.allmimetypesbox.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.urlext)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(3, 234)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(510, 40)
        Me.Panel12.TabIndex = 31
        '
        'urlext
        '
        Me.urlext.Dock = System.Windows.Forms.DockStyle.Left
        Me.urlext.Location = New System.Drawing.Point(0, 0)
        Me.urlext.Multiline = True
        Me.urlext.Name = "urlext"
        Me.urlext.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.urlext.Size = New System.Drawing.Size(453, 40)
        Me.urlext.TabIndex = 6
        Me.urlext.Text = "asp,aspx,cfm,cgi,do,htm,html,jsp,mv,mvc,php,php5,phtml,pl,py,shtml"
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(3, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(510, 25)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "File types that will be included in html sitemaps."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.excluded)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(3, 169)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(510, 40)
        Me.Panel11.TabIndex = 30
        '
        'excluded
        '
        Me.excluded.Dock = System.Windows.Forms.DockStyle.Left
        Me.excluded.Location = New System.Drawing.Point(0, 0)
        Me.excluded.Multiline = True
        Me.excluded.Name = "excluded"
        Me.excluded.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.excluded.Size = New System.Drawing.Size(453, 40)
        Me.excluded.TabIndex = 4
        Me.excluded.Text = ""
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(3, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(510, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Excluded domains and folders (use full url path and separated by commas)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.codeingBox)
        Me.Panel7.Controls.Add(Me.domainname)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(3, 120)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(510, 24)
        Me.Panel7.TabIndex = 25
        '
        'codeingBox
        '
        Me.codeingBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.codeingBox.Items.AddRange(New Object() {"37  =  IBM037", "437  =  IBM437", "500  =  IBM500", "708  =  ASMO-708", "720  =  DOS-720", "737  =  ibm737", "775  =  ibm775", "850  =  ibm850", "852  =  ibm852", "855  =  IBM855", "857  =  ibm857", "858  =  IBM00858", "860  =  IBM860", "861  =  ibm861", "862  =  DOS-862", "863  =  IBM863", "864  =  IBM864", "865  =  IBM865", "866  =  cp866", "869  =  ibm869", "870  =  IBM870", "874  =  windows-874", "875  =  cp875", "932  =  shift_jis", "936  =  gb2312", "949  =  ks_c_5601-1987", "950  =  big5", "1026  =  IBM1026", "1047  =  IBM01047", "1140  =  IBM01140", "1141  =  IBM01141", "1142  =  IBM01142", "1143  =  IBM01143", "1144  =  IBM01144", "1145  =  IBM01145", "1146  =  IBM01146", "1147  =  IBM01147", "1148  =  IBM01148", "1149  =  IBM01149", "1200  =  utf-16", "1201  =  unicodeFFFE", "1250  =  windows-1250", "1251  =  windows-1251", "1252  =  Windows-1252", "1253  =  windows-1253", "1254  =  windows-1254", "1255  =  windows-1255", "1256  =  windows-1256", "1257  =  windows-1257", "1258  =  windows-1258", "1361    =  Johab", "10000  =  macintosh", "10001  =  x-mac-japanese", "10002  =  x-mac-chinesetrad", "10003  =  x-mac-korean", "10004  =  x-mac-arabic", "10005  =  x-mac-hebrew", "10006  =  x-mac-greek", "10007  =  x-mac-cyrillic", "10008  =  x-mac-chinesesimp", "10010  =  x-mac-romanian", "10017  =  x-mac-ukrainian", "10021  =  x-mac-thai", "10029  =  x-mac-ce", "10079  =  x-mac-icelandic", "10081  =  x-mac-turkish", "10082  =  x-mac-croatian", "20000  =  x-Chinese-CNS", "20001  =  x-cp20001", "20002  =  x-Chinese-Eten", "20003  =  x-cp20003", "20004  =  x-cp20004", "20005  =  x-cp20005", "20105  =  x-IA5", "20106  =  x-IA5-German", "20107  =  x-IA5-Swedish", "20108  =  x-IA5-Norwegian", "20127  =  us-ascii", "20261  =  x-cp20261", "20269  =  x-cp20269", "20273  =  IBM273", "20277  =  IBM277", "20278  =  IBM278", "20280  =  IBM280", "20284  =  IBM284", "20285  =  IBM285", "20290  =  IBM290", "20297  =  IBM297", "20420  =  IBM420", "20423  =  IBM423", "20424  =  IBM424", "20833  =  x-EBCDIC-KoreanExtended", "20838  =  IBM-Thai", "20866  =  koi8-r", "20871  =  IBM871", "20880  =  IBM880", "20905  =  IBM905", "20924  =  IBM00924", "20932  =  EUC-JP", "20936  =  x-cp20936", "20949  =  x-cp20949", "21025  =  cp1025", "21866  =  koi8-u", "28591  =  iso-8859-1", "28592  =  iso-8859-2", "28593  =  iso-8859-3", "28594  =  iso-8859-4", "28595  =  iso-8859-5", "28596  =  iso-8859-6", "28597  =  iso-8859-7", "28598  =  iso-8859-8", "28599  =  iso-8859-9", "28603  =  iso-8859-13", "28605  =  iso-8859-15", "29001  =  x-Europa", "38598  =  iso-8859-8-i", "50220  =  iso-2022-jp", "50221  =  csISO2022JP", "50222  =  iso-2022-jp", "50225  =  iso-2022-kr", "50227  =  x-cp50227:", "51932  =  euc-jp", "51936  =  EUC-CN", "51949  =  euc-kr", "52936  =  hz-gb-2312", "54936  =  GB18030", "57002  =  x-iscii-de", "57003  =  x-iscii-be", "57004  =  x-iscii-ta", "57005  =  x-iscii-te", "57006  =  x-iscii-as", "57007  =  x-iscii-or", "57008  =  x-iscii-ka", "57009  =  x-iscii-ma", "57010  =  x-iscii-gu", "57011  =  x-iscii-pa", "65000  =  utf-7", "65001  =  utf-8", "65005  =  utf-32", "65006  =  utf-32BE"})
        Me.codeingBox.Location = New System.Drawing.Point(230, 0)
        Me.codeingBox.Name = "codeingBox"
        Me.codeingBox.Size = New System.Drawing.Size(225, 21)
        Me.codeingBox.TabIndex = 20
        Me.codeingBox.Text = "65001  =  utf-8"
        '
        'domainname
        '
        Me.domainname.Dock = System.Windows.Forms.DockStyle.Left
        Me.domainname.Location = New System.Drawing.Point(0, 0)
        Me.domainname.Name = "domainname"
        Me.domainname.Size = New System.Drawing.Size(230, 20)
        Me.domainname.TabIndex = 2
        Me.domainname.Text = ""
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label8)
        Me.Panel9.Controls.Add(Me.Label1)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(3, 91)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(510, 29)
        Me.Panel9.TabIndex = 27
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(230, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(280, 29)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Website codepage"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 29)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Domain Path (http://www.mydoamin.com/)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'error404
        '
        Me.error404.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.error404.Checked = True
        Me.error404.CheckState = System.Windows.Forms.CheckState.Checked
        Me.error404.Dock = System.Windows.Forms.DockStyle.Top
        Me.error404.Location = New System.Drawing.Point(3, 63)
        Me.error404.Name = "error404"
        Me.error404.Size = New System.Drawing.Size(510, 28)
        Me.error404.TabIndex = 7
        Me.error404.Text = "Don't include urls on Error 404 (File Not Found)."
        Me.error404.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'samedoaminurl
        '
        Me.samedoaminurl.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.samedoaminurl.Checked = True
        Me.samedoaminurl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.samedoaminurl.Dock = System.Windows.Forms.DockStyle.Top
        Me.samedoaminurl.Location = New System.Drawing.Point(3, 35)
        Me.samedoaminurl.Name = "samedoaminurl"
        Me.samedoaminurl.Size = New System.Drawing.Size(510, 28)
        Me.samedoaminurl.TabIndex = 0
        Me.samedoaminurl.Text = "Add only the urls that is pointing to the same domain."
        Me.samedoaminurl.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButSave)
        Me.Panel2.Controls.Add(Me.projectName)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(510, 19)
        Me.Panel2.TabIndex = 15
        '
        'ButSave
        '
        Me.ButSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButSave.Location = New System.Drawing.Point(256, 0)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(75, 19)
        Me.ButSave.TabIndex = 14
        Me.ButSave.Text = "Save"
        '
        'projectName
        '
        Me.projectName.Dock = System.Windows.Forms.DockStyle.Left
        Me.projectName.Location = New System.Drawing.Point(80, 0)
        Me.projectName.Name = "projectName"
        Me.projectName.Size = New System.Drawing.Size(176, 20)
        Me.projectName.TabIndex = 13
        Me.projectName.Text = ""
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 19)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Project Name"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label0
        '
        Me.Label0.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label0.ForeColor = System.Drawing.Color.Red
        Me.Label0.Location = New System.Drawing.Point(0, 0)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(516, 32)
        Me.Label0.TabIndex = 3
        Me.Label0.Text = "If you don't understand any of the following setting just leave the default value" & _
        "s."
        Me.Label0.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'UrlsListTab
        '
        Me.UrlsListTab.Controls.Add(Me.GroupBox4)
        Me.UrlsListTab.Location = New System.Drawing.Point(4, 22)
        Me.UrlsListTab.Name = "UrlsListTab"
        Me.UrlsListTab.Size = New System.Drawing.Size(516, 498)
        Me.UrlsListTab.TabIndex = 3
        Me.UrlsListTab.Text = "  Url's List  "
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.urlsListView)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(516, 498)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'urlsListView
        '
        Me.urlsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader4})
        Me.urlsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.urlsListView.FullRowSelect = True
        Me.urlsListView.Location = New System.Drawing.Point(3, 60)
        Me.urlsListView.Name = "urlsListView"
        Me.urlsListView.Size = New System.Drawing.Size(510, 435)
        Me.urlsListView.TabIndex = 3
        Me.urlsListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "No"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "URL"
        Me.ColumnHeader4.Width = 286
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.urlBox)
        Me.GroupBox5.Controls.Add(Me.Panel3)
        Me.GroupBox5.Controls.Add(Me.findBox)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(510, 44)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Find / Add / Edit / Delete"
        '
        'urlBox
        '
        Me.urlBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.urlBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.urlBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.urlBox.Location = New System.Drawing.Point(203, 16)
        Me.urlBox.Name = "urlBox"
        Me.urlBox.Size = New System.Drawing.Size(304, 22)
        Me.urlBox.TabIndex = 3
        Me.urlBox.Text = ""
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel3.Controls.Add(Me.ToolBar2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(103, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(100, 25)
        Me.Panel3.TabIndex = 2
        '
        'ToolBar2
        '
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.findBut, Me.ToolBarButton1, Me.AddBut, Me.EditBut, Me.delBut})
        Me.ToolBar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.ImageList = Me.imageListPercentage
        Me.ToolBar2.Location = New System.Drawing.Point(0, -3)
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(100, 28)
        Me.ToolBar2.TabIndex = 1
        '
        'findBut
        '
        Me.findBut.ImageIndex = 11
        Me.findBut.Tag = "0"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'AddBut
        '
        Me.AddBut.ImageIndex = 12
        Me.AddBut.Tag = "1"
        Me.AddBut.ToolTipText = "Add as new URL"
        '
        'EditBut
        '
        Me.EditBut.ImageIndex = 13
        Me.EditBut.Tag = "2"
        Me.EditBut.ToolTipText = "Save changes to this URL"
        '
        'delBut
        '
        Me.delBut.ImageIndex = 14
        Me.delBut.Tag = "3"
        Me.delBut.ToolTipText = "Delete this URL"
        '
        'imageListPercentage
        '
        Me.imageListPercentage.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imageListPercentage.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageListPercentage.ImageStream = CType(resources.GetObject("imageListPercentage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageListPercentage.TransparentColor = System.Drawing.Color.Transparent
        '
        'findBox
        '
        Me.findBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.findBox.Location = New System.Drawing.Point(3, 16)
        Me.findBox.Name = "findBox"
        Me.findBox.TabIndex = 4
        Me.findBox.Text = ""
        '
        'SitemapsTab
        '
        Me.SitemapsTab.Controls.Add(Me.GroupBox6)
        Me.SitemapsTab.Location = New System.Drawing.Point(4, 22)
        Me.SitemapsTab.Name = "SitemapsTab"
        Me.SitemapsTab.Size = New System.Drawing.Size(516, 498)
        Me.SitemapsTab.TabIndex = 4
        Me.SitemapsTab.Text = "  Sitemaps  "
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.sitemapTab)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(516, 498)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'sitemapTab
        '
        Me.sitemapTab.Controls.Add(Me.Htmlsitmap)
        Me.sitemapTab.Controls.Add(Me.googlesitmap)
        Me.sitemapTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sitemapTab.Location = New System.Drawing.Point(3, 16)
        Me.sitemapTab.Name = "sitemapTab"
        Me.sitemapTab.SelectedIndex = 0
        Me.sitemapTab.Size = New System.Drawing.Size(510, 479)
        Me.sitemapTab.TabIndex = 0
        '
        'Htmlsitmap
        '
        Me.Htmlsitmap.Controls.Add(Me.GroupBox7)
        Me.Htmlsitmap.Location = New System.Drawing.Point(4, 22)
        Me.Htmlsitmap.Name = "Htmlsitmap"
        Me.Htmlsitmap.Size = New System.Drawing.Size(502, 453)
        Me.Htmlsitmap.TabIndex = 0
        Me.Htmlsitmap.Text = " Html Pages "
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.createsitemapBut)
        Me.GroupBox7.Controls.Add(Me.htmlsitemaplabel)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(502, 453)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.AxWebBrowser2)
        Me.GroupBox8.Controls.Add(Me.Panel4)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(3, 231)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(496, 219)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        '
        'AxWebBrowser2
        '
        Me.AxWebBrowser2.ContainingControl = Me
        Me.AxWebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxWebBrowser2.Enabled = True
        Me.AxWebBrowser2.Location = New System.Drawing.Point(3, 40)
        Me.AxWebBrowser2.OcxState = CType(resources.GetObject("AxWebBrowser2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowser2.Size = New System.Drawing.Size(490, 176)
        Me.AxWebBrowser2.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.sitemapscombo)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 16)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(490, 24)
        Me.Panel4.TabIndex = 0
        '
        'sitemapscombo
        '
        Me.sitemapscombo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sitemapscombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.sitemapscombo.Location = New System.Drawing.Point(80, 0)
        Me.sitemapscombo.MaxDropDownItems = 10
        Me.sitemapscombo.Name = "sitemapscombo"
        Me.sitemapscombo.Size = New System.Drawing.Size(410, 23)
        Me.sitemapscombo.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Select Sitemap"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'createsitemapBut
        '
        Me.createsitemapBut.Dock = System.Windows.Forms.DockStyle.Top
        Me.createsitemapBut.Location = New System.Drawing.Point(3, 208)
        Me.createsitemapBut.Name = "createsitemapBut"
        Me.createsitemapBut.Size = New System.Drawing.Size(496, 23)
        Me.createsitemapBut.TabIndex = 1
        Me.createsitemapBut.Text = "Create Html Sitemaps"
        '
        'htmlsitemaplabel
        '
        Me.htmlsitemaplabel.BackColor = System.Drawing.Color.White
        Me.htmlsitemaplabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.htmlsitemaplabel.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.htmlsitemaplabel.Location = New System.Drawing.Point(3, 16)
        Me.htmlsitemaplabel.Multiline = True
        Me.htmlsitemaplabel.Name = "htmlsitemaplabel"
        Me.htmlsitemaplabel.ReadOnly = True
        Me.htmlsitemaplabel.Size = New System.Drawing.Size(496, 192)
        Me.htmlsitemaplabel.TabIndex = 0
        Me.htmlsitemaplabel.Text = "**Complete this step after crawling your website." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This is very essential step." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The s" & _
        "ystem will create an html sitemaps that contain all the links that has been coll" & _
        "ected by the crawler. Each page contains no more than 100 link." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "After the system creates these pages, you can find them at Appl" & _
        "icationPath\projects\projectname\sitmaps\ folder. Upload these html pages with si" & _
        "temaps.css to your site -better in separte folder on your site-. On top of your " & _
        "homepage put a link pointing to #1 html sitemap page."
        '
        'googlesitmap
        '
        Me.googlesitmap.Controls.Add(Me.GroupBox9)
        Me.googlesitmap.Location = New System.Drawing.Point(4, 22)
        Me.googlesitmap.Name = "googlesitmap"
        Me.googlesitmap.Size = New System.Drawing.Size(502, 453)
        Me.googlesitmap.TabIndex = 1
        Me.googlesitmap.Text = "     Google     "
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.GroupBox10)
        Me.GroupBox9.Controls.Add(Me.Button2)
        Me.GroupBox9.Controls.Add(Me.TextBox1)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(502, 453)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.GoogleBrowser)
        Me.GroupBox10.Controls.Add(Me.Panel6)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox10.Location = New System.Drawing.Point(3, 231)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(496, 219)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        '
        'GoogleBrowser
        '
        Me.GoogleBrowser.ContainingControl = Me
        Me.GoogleBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GoogleBrowser.Enabled = True
        Me.GoogleBrowser.Location = New System.Drawing.Point(3, 40)
        Me.GoogleBrowser.OcxState = CType(resources.GetObject("GoogleBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GoogleBrowser.Size = New System.Drawing.Size(490, 176)
        Me.GoogleBrowser.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.googlecombo)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(3, 16)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(490, 24)
        Me.Panel6.TabIndex = 0
        '
        'googlecombo
        '
        Me.googlecombo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.googlecombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.googlecombo.Location = New System.Drawing.Point(80, 0)
        Me.googlecombo.MaxDropDownItems = 10
        Me.googlecombo.Name = "googlecombo"
        Me.googlecombo.Size = New System.Drawing.Size(410, 21)
        Me.googlecombo.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Select Sitemap"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button2.Location = New System.Drawing.Point(3, 208)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(496, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Create Google Sitemap"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(3, 16)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(496, 192)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "**Complete this step after crawling your website." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The system will create a google sitemap.xml file tha" & _
        "t contain all the links that has been collected by the crawler. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can find this file at ApplicationPath\" & _
        "projects\projectname\googlesitmap\ folder. Upload the sitemap.xml file to your we" & _
        "bsite. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Now go to google webmaters page [below] and log in (register if you didn't reg" & _
        "ister before). Add your website then add the new sitemap.xml url to your website." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'CrawleTab
        '
        Me.CrawleTab.Controls.Add(Me.GroupBox2)
        Me.CrawleTab.Location = New System.Drawing.Point(4, 22)
        Me.CrawleTab.Name = "CrawleTab"
        Me.CrawleTab.Size = New System.Drawing.Size(516, 498)
        Me.CrawleTab.TabIndex = 2
        Me.CrawleTab.Text = "   Crawle   "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.ToolBar1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(516, 498)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Crawler"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CrawlerTab)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 42)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(510, 453)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'CrawlerTab
        '
        Me.CrawlerTab.Controls.Add(Me.TabPage1)
        Me.CrawlerTab.Controls.Add(Me.TabPage3)
        Me.CrawlerTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrawlerTab.Location = New System.Drawing.Point(3, 16)
        Me.CrawlerTab.Name = "CrawlerTab"
        Me.CrawlerTab.SelectedIndex = 0
        Me.CrawlerTab.Size = New System.Drawing.Size(504, 434)
        Me.CrawlerTab.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.outBox)
        Me.TabPage1.Controls.Add(Me.ProcessListView)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(496, 408)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = " Processing "
        '
        'outBox
        '
        Me.outBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.outBox.Location = New System.Drawing.Point(0, 184)
        Me.outBox.Multiline = True
        Me.outBox.Name = "outBox"
        Me.outBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.outBox.Size = New System.Drawing.Size(496, 224)
        Me.outBox.TabIndex = 2
        Me.outBox.Text = ""
        '
        'ProcessListView
        '
        Me.ProcessListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeaderProcessNo, Me.columnHeaderProcessURL, Me.columnHeaderProcessAction, Me.columnHeaderProcessBytes, Me.columnHeaderProcessPercent})
        Me.ProcessListView.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProcessListView.Location = New System.Drawing.Point(0, 0)
        Me.ProcessListView.Name = "ProcessListView"
        Me.ProcessListView.Size = New System.Drawing.Size(496, 184)
        Me.ProcessListView.TabIndex = 1
        Me.ProcessListView.View = System.Windows.Forms.View.Details
        '
        'columnHeaderProcessNo
        '
        Me.columnHeaderProcessNo.Text = "No"
        Me.columnHeaderProcessNo.Width = 56
        '
        'columnHeaderProcessURL
        '
        Me.columnHeaderProcessURL.Text = "Address"
        Me.columnHeaderProcessURL.Width = 200
        '
        'columnHeaderProcessAction
        '
        Me.columnHeaderProcessAction.Text = "Action"
        Me.columnHeaderProcessAction.Width = 74
        '
        'columnHeaderProcessBytes
        '
        Me.columnHeaderProcessBytes.Text = "Bytes"
        '
        'columnHeaderProcessPercent
        '
        Me.columnHeaderProcessPercent.Text = "%"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ErrorslistView)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(496, 405)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "     Errors      "
        '
        'ErrorslistView
        '
        Me.ErrorslistView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeaderErrorNo, Me.columnHeaderErrorUrl, Me.columnHeaderErrorDescription})
        Me.ErrorslistView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErrorslistView.Location = New System.Drawing.Point(0, 0)
        Me.ErrorslistView.Name = "ErrorslistView"
        Me.ErrorslistView.Size = New System.Drawing.Size(496, 405)
        Me.ErrorslistView.TabIndex = 3
        Me.ErrorslistView.View = System.Windows.Forms.View.Details
        '
        'columnHeaderErrorNo
        '
        Me.columnHeaderErrorNo.Text = "No"
        Me.columnHeaderErrorNo.Width = 56
        '
        'columnHeaderErrorUrl
        '
        Me.columnHeaderErrorUrl.Text = "Address"
        Me.columnHeaderErrorUrl.Width = 200
        '
        'columnHeaderErrorDescription
        '
        Me.columnHeaderErrorDescription.Text = "Description"
        Me.columnHeaderErrorDescription.Width = 319
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.AutoSize = False
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.toolBarButtonStop, Me.toolBarButtonStart})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(50, 11)
        Me.ToolBar1.Divider = False
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ButtomImgs
        Me.ToolBar1.Location = New System.Drawing.Point(3, 16)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.Size = New System.Drawing.Size(510, 26)
        Me.ToolBar1.TabIndex = 2
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.ToolBar1.Wrappable = False
        '
        'toolBarButtonStop
        '
        Me.toolBarButtonStop.ImageIndex = 0
        Me.toolBarButtonStop.Tag = "1"
        Me.toolBarButtonStop.Text = "Stop"
        Me.toolBarButtonStop.ToolTipText = "Stop the crawler"
        '
        'toolBarButtonStart
        '
        Me.toolBarButtonStart.ImageIndex = 3
        Me.toolBarButtonStart.Tag = "2"
        Me.toolBarButtonStart.Text = "Start"
        Me.toolBarButtonStart.ToolTipText = "Start the crawler"
        '
        'ButtomImgs
        '
        Me.ButtomImgs.ImageSize = New System.Drawing.Size(13, 12)
        Me.ButtomImgs.ImageStream = CType(resources.GetObject("ButtomImgs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ButtomImgs.TransparentColor = System.Drawing.Color.Transparent
        '
        'timerMem
        '
        Me.timerMem.Interval = 2000
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.ToolTipText = "View total parsed uris"
        Me.StatusBarPanel1.Width = 174
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel2.ToolTipText = "View unique hits count"
        Me.StatusBarPanel2.Width = 10
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel3.ToolTipText = "View total hits count"
        Me.StatusBarPanel3.Width = 10
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel4.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel4.ToolTipText = "View total bytes of parsed items"
        Me.StatusBarPanel4.Width = 10
        '
        'StatusBarPanel5
        '
        Me.StatusBarPanel5.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel5.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel5.ToolTipText = "View errors count"
        Me.StatusBarPanel5.Width = 10
        '
        'StatusBarPanel6
        '
        Me.StatusBarPanel6.Icon = CType(resources.GetObject("StatusBarPanel6.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel6.ToolTipText = "CPU usage"
        Me.StatusBarPanel6.Width = 110
        '
        'StatusBarPanel7
        '
        Me.StatusBarPanel7.ToolTipText = "Available memory"
        '
        'statusBar
        '
        Me.statusBar.Location = New System.Drawing.Point(0, 524)
        Me.statusBar.Name = "statusBar"
        Me.statusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.statusBarPanelInfo, Me.statusBarPanelsitemap, Me.statusBarPanelURLs, Me.statusBarPanelFiles, Me.statusBarPanelErrors, Me.statusBarPanelCPU, Me.statusBarPanelByteCount, Me.statusBarPanelMem})
        Me.statusBar.ShowPanels = True
        Me.statusBar.Size = New System.Drawing.Size(648, 22)
        Me.statusBar.TabIndex = 3
        Me.statusBar.Text = "Ready"
        '
        'statusBarPanelInfo
        '
        Me.statusBarPanelInfo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.statusBarPanelInfo.ToolTipText = "Internet Connection State"
        Me.statusBarPanelInfo.Width = 372
        '
        'statusBarPanelsitemap
        '
        Me.statusBarPanelsitemap.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.statusBarPanelsitemap.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.statusBarPanelsitemap.ToolTipText = "Sitemap count"
        Me.statusBarPanelsitemap.Width = 10
        '
        'statusBarPanelURLs
        '
        Me.statusBarPanelURLs.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.statusBarPanelURLs.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.statusBarPanelURLs.ToolTipText = "Total URLs Found"
        Me.statusBarPanelURLs.Width = 10
        '
        'statusBarPanelFiles
        '
        Me.statusBarPanelFiles.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.statusBarPanelFiles.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.statusBarPanelFiles.ToolTipText = "Total Downloaded Files"
        Me.statusBarPanelFiles.Width = 10
        '
        'statusBarPanelErrors
        '
        Me.statusBarPanelErrors.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.statusBarPanelErrors.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.statusBarPanelErrors.ToolTipText = "Total Errors Found"
        Me.statusBarPanelErrors.Width = 10
        '
        'statusBarPanelCPU
        '
        Me.statusBarPanelCPU.Icon = CType(resources.GetObject("statusBarPanelCPU.Icon"), System.Drawing.Icon)
        Me.statusBarPanelCPU.ToolTipText = "CPU usage"
        Me.statusBarPanelCPU.Width = 110
        '
        'statusBarPanelByteCount
        '
        Me.statusBarPanelByteCount.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.statusBarPanelByteCount.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.statusBarPanelByteCount.ToolTipText = "Total processed bytes"
        Me.statusBarPanelByteCount.Width = 10
        '
        'statusBarPanelMem
        '
        Me.statusBarPanelMem.ToolTipText = "Available Memory"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(648, 546)
        Me.Controls.Add(Me.MainTab)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Projects)
        Me.Controls.Add(Me.statusBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(600, 580)
        Me.Name = "Form1"
        Me.Text = "Sitemap 4 Traffic"
        Me.Projects.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.MainTab.ResumeLayout(False)
        Me.BrowserTab.ResumeLayout(False)
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingsTab.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.dontdownloadPanel.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.UrlsListTab.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.SitemapsTab.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.sitemapTab.ResumeLayout(False)
        Me.Htmlsitmap.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.AxWebBrowser2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.googlesitmap.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.GoogleBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.CrawleTab.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.CrawlerTab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusBarPanelInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusBarPanelsitemap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusBarPanelURLs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusBarPanelFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusBarPanelErrors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusBarPanelCPU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusBarPanelByteCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusBarPanelMem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
