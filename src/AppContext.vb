''' <summary>
''' What the whole program shares: its files, its settings, the site lists and the main window.
''' </summary>
Friend Module AppContext

    Public Const SitesFile As String = "Sites.xml"
    Public Const SiteDataFile As String = "SiteData.xml"
    Public Const ReportFile As String = "Funnies.html"
    Public Const SettingsFile As String = "Settings.xml"
    Public Const msgTitle As String = "Funnies"
    Public Const SitesMissing As String = "The list of sites (" & SitesFile & ") is missing. Funnies ends now."

    Public Settings As Settings
    Public Crypto As CryptoHelper
    Public Sites As XMLPages
    Public SiteData As XMLPages
    Public MessageWin As MainWindow

    Public Sub Main()
        Initialize()
        Application.Run(MessageWin)
    End Sub

    ''' <summary>
    ''' Reads the settings and creates the parts that Main then runs.
    ''' </summary>
    Public Sub Initialize()
        Settings = New Settings
        Settings.ReadXml(AppDomain.CurrentDomain.BaseDirectory & SettingsFile)
        Crypto = New CryptoHelper
        Sites = New XMLPages
        SiteData = New XMLPages
        MessageWin = New MainWindow
    End Sub

End Module
