' Bundles crawl options as one serializable object: an output folder, a domain, comma-separated
' extension lists, exclusions, header and footer text, and a fixed array of found URLs with its
' last-used index.
Namespace spider
<Serializable()> _
Public Class Settings
    ''' <summary>
    ''' Initializers run in declaration order, so this is set before fullpath reads it.
    ''' </summary>
    Dim projectsPath As String = Application.StartupPath & "\projects\"
    Public fullpath As String = projectsPath & "project1" & "\"
    Public domainname As String = "http://www.mydomain.com"
    Public samedoaminurl As Boolean = True
    Public allmimetypes As Boolean = True
    Public mimeext As String = "asp,aspx,asx,avi,cfm,cgi,dnl,do,doc,gif,jpg,jpeg,htm,html,jsp,log,lwp,mid,mv,mvc,mp3,mpeg,mov,pdf,php,php5,phtml,png,pl,ppt,py,ram,rtf,shtml,swf,spl,tif,txt,wav,wks,wma,wmv,wri,xls,xml,xpdf"
    Public dontdownload As Boolean = False
    Public dontdownloadtype As String = "zip,rar,exe"
    Public error404 As Boolean = True
    Public urlext As String = "asp,aspx,cfm,cgi,do,htm,html,jsp,mv,mvc,php,php5,phtml,pl,py,shtml"
    Public excludepath As String = ""
    Public encodeing As String = "65001  =  utf-8"
    Public header As String = "Home Page"
    Public footer As String = "Home Page"
    ''' <summary>
    ''' Upper bound 1000000 gives 1,000,001 slots. Entries up to index urlsFound are in use, and
    ''' the whole array is serialized.
    ''' </summary>
    Public urls(1000000) As String
    ''' <summary>
    ''' Minus one marks an empty list.
    ''' </summary>
    Public urlsFound As Integer = -1
End Class
End Namespace
