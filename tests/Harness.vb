''' <summary>
''' Starts the program's parts as Sub Main does, on fresh copies of its files, with the web
''' stand-in reached through the program's own proxy setting.
''' </summary>
Friend Module Harness

    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly ShippedSettings As String = IO.File.ReadAllText(Folder & SettingsFile)
    Public ReadOnly Web As New WebServer.WebServer(Folder & "www", 0)

    Public Sub Start()
        IO.File.WriteAllText(Folder & SettingsFile, ShippedSettings)
        For Each File As String In New String() {SiteDataFile, ReportFile, "currentpic.bmp"}
            IO.File.Delete(Folder & File)
        Next
        For Each Pictures As String In IO.Directory.GetDirectories(".", "FilePath.*")
            IO.Directory.Delete(Pictures, True)
        Next
        _currentWallpaper = String.Empty
        AppContext.Initialize()
        UseProxy(Web.Port)
    End Sub

    Public Sub UseProxy(ByVal Port As Integer)
        AppContext.Settings.SetValue("UseProxyServer", "Yes")
        AppContext.Settings.SetValue("ProxyAddress", "127.0.0.1")
        AppContext.Settings.SetValue("ProxyPort", CStr(Port))
    End Sub

End Module
