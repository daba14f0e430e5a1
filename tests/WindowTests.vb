''' <summary>
''' Drives the message window through its toolbar, site check list, update choices and timer. The
''' tests cover stored checks, update order and random choice, viewing, the report, recovery from
''' failures, offline updates, the update schedule, restoring the user's wallpaper on close and
''' proxy credentials. Toolbar clicks and timer ticks invoke the protected OnButtonClick and OnTick
''' through reflection, so the window's own handlers run without a message loop. Restart disposes
''' the window and initialises AppContext again, so only what was persisted survives. The results
''' are read from _currentWallpaper, IsBusy, the written files, the registry and the desktop
''' wallpaper.
''' </summary>
Public Class WindowTests

    ''' <summary>
    ''' The ANSI alias lets lpvParam be passed as a String buffer that the call fills.
    ''' </summary>
    Private Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer

    ''' <summary>
    ''' The desktop's wallpaper, as SPI_GETDESKWALLPAPER gives it.
    ''' </summary>
    Private Function DesktopWallpaper() As String
        ' The buffer is 260 spaces and the same length goes in uParam. The call writes a
        ' null-terminated path into it, and splitting at Chr(0) keeps only the text before the
        ' terminator.
        Dim Path As String = Space(260)
        SystemParametersInfo(115, 260, Path, 0)
        Return Path.Split(Chr(0))(0)
    End Function

    ''' <summary>
    ''' Clicks a toolbar button as the window does when it is pressed.
    ''' </summary>
    Private Sub Click(ByVal Tag As String)
        Dim Button As ToolBarButton = AppContext.MessageWin.MCToolBar.Buttons(FindButtonIndex(Tag))
        ' OnButtonClick is protected, so it is reached through reflection. Raising it runs the
        ' same ButtonClick handling as a real press. Any exception comes back wrapped by Invoke.
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(AppContext.MessageWin.MCToolBar, New Object() {New ToolBarButtonClickEventArgs(Button)})
    End Sub

    Private Sub Restart()
        AppContext.MessageWin.Dispose()
        AppContext.Initialize()
        ' The proxy is set again after Initialize so that downloads keep going to the test web
        ' server.
        UseProxy(Web.Port)
        AppContext.MessageWin.Show()
    End Sub

    ''' <summary>
    ''' Items are checked after Show, once the list has been filled.
    ''' </summary>
    Private Sub StartChecking(ByVal ParamArray Items() As Integer)
        Start()
        AppContext.MessageWin.Show()
        For Each Item As Integer In Items
            AppContext.MessageWin.SiteList.SetItemChecked(Item, True)
        Next
    End Sub

    <Fact>
    Public Sub ChecksAreStoredAndSurviveARestart()
        StartChecking(0, 1)
        AppContext.MessageWin.SiteList.SetItemChecked(0, False)
        Restart()
        ' Site 0 was checked and then unchecked before the restart, so only index 1 may come back
        ' checked.
        Assert.Equal(New Integer() {1}, AppContext.MessageWin.SiteList.CheckedIndices.Cast(Of Integer)())
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub UpdateWalksTheActiveSitesInTurnAndWrapsAround()
        StartChecking(0, 2)
        Dim Shown As New Collections.Generic.List(Of String)
        For Each Time As Integer In New Integer() {1, 2, 3}
            ' Deleting the picture first proves that each click wrote a new one.
            IO.File.Delete(Folder & "currentpic.bmp")
            Click("Update")
            Assert.True(IO.File.Exists(Folder & "currentpic.bmp"))
            Shown.Add(_currentWallpaper)
        Next
        ' With sites 0 and 2 active, the third update wraps back to the first.
        Assert.Equal("Daily Doodle, Office Hours, Daily Doodle", String.Join(", ", Shown))
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub RandomUpdateNeverRepeatsTheCurrentSite()
        StartChecking(1, 2)
        AppContext.Settings.SetValue("RandomComics", "1")
        Dim Previous As String = String.Empty
        For Each Time As Integer In New Integer() {1, 2, 3, 4, 5, 6}
            Click("Update")
            Assert.Contains(_currentWallpaper, New String() {"Cat Corner", "Office Hours"})
            ' Previous starts empty, so the first pass always differs. With two active sites,
            ' never repeating forces them to alternate.
            Assert.NotEqual(Previous, _currentWallpaper)
            Previous = _currentWallpaper
        Next
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub UpdateWithoutAnActiveSiteChangesNothing()
        ' No site is checked.
        StartChecking()
        Click("Update")
        Assert.Equal(String.Empty, _currentWallpaper)
        Assert.False(IO.File.Exists(Folder & "currentpic.bmp"))
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub ViewShowsTheSelectedSite()
        StartChecking()
        ' View uses the selected item whatever its check state; index 1 is Cat Corner.
        AppContext.MessageWin.SiteList.SelectedIndex = 1
        Click("View")
        Assert.Equal("Cat Corner", _currentWallpaper)
        Assert.True(IO.File.Exists(Folder & "currentpic.bmp"))
        Assert.False(IsBusy)
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub TheReportListsTheActiveSitesInNameOrderWithTheirPictures()
        ' The sites are checked in the order 2, 1, yet the rows are expected in name order.
        StartChecking(2, 1)
        ' Mono 6.8 as Debian builds it finds xdg-open but runs nothing: opening the written report
        ' throws Win32Exception here.
        Dim Opening As Exception = Record.Exception(Sub() Click("UpdateAll"))
        ' A failure is expected to arrive as the InnerException because reflection wraps what the
        ' handler throws.
        Assert.True(Opening Is Nothing OrElse TypeOf Opening.InnerException Is ComponentModel.Win32Exception)
        Dim Report As String = IO.File.ReadAllText(Folder & ReportFile)
        Dim Rows As Text.RegularExpressions.MatchCollection = Text.RegularExpressions.Regex.Matches(Report, "<TD>([^<]*)</TD><TD><A HREF=""([^""]*)""><IMG SRC=""([^""]*)"">")
        Assert.Equal(2, Rows.Count)
        Assert.Equal("Cat Corner http://www.example.com/comics/cats.html", Rows(0).Groups(2).Value & " " & Rows(0).Groups(1).Value)
        Assert.Equal("Office Hours http://www.example.com/comics/office.html", Rows(1).Groups(2).Value & " " & Rows(1).Groups(1).Value)
        For Each Row As Text.RegularExpressions.Match In Rows
            ' Group 3 is each row's image path, expected to exist relative to Folder.
            Assert.True(IO.File.Exists(Folder & Row.Groups(3).Value), Row.Groups(3).Value)
        Next
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub AFailedPictureOrReportLeavesTheWindowUsable()
        StartChecking(1)
        IO.File.WriteAllText(Folder & "www/www.example.com/comics/broken.html", "<HR><B>Today's strip</B><A href=img/missing.png></A>")
        AppContext.Sites.ExistsSite("Name", "Cat Corner")
        ' ExistsSite above moves to Cat Corner, so this write repoints that site to a page whose
        ' image is missing.
        AppContext.Sites.WriteXMLValue("Content", "http://www.example.com/comics/broken.html")
        AppContext.MessageWin.SiteList.SelectedIndex = 1
        For Each Tag As String In New String() {"Update", "View"}
            ' Both actions must throw, yet leave IsBusy cleared.
            Assert.NotNull(Record.Exception(Sub() Click(Tag)))
            Assert.False(IsBusy, Tag)
        Next
        ' A directory at the report's path makes writing the report fail; it is removed before the
        ' asserts so a failing assert does not leave it behind.
        IO.Directory.CreateDirectory(Folder & ReportFile)
        Dim Writing As Exception = Record.Exception(Sub() Click("UpdateAll"))
        IO.Directory.Delete(Folder & ReportFile)
        Assert.NotNull(Writing)
        Assert.False(IsBusy)
        ' The update choices must be enabled again after the failure.
        Assert.True(AppContext.MessageWin.rdUpdateNever.Enabled)
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub NoReportIsWrittenOffline()
        StartChecking(0)
        ' Port 0 takes a free port. Stopping the listener leaves nothing listening there, so the
        ' proxy is unreachable and the program counts as offline.
        Dim Closed As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Closed.Start()
        UseProxy(CType(Closed.LocalEndpoint, Net.IPEndPoint).Port)
        Closed.Stop()
        Click("UpdateAll")
        Assert.False(IO.File.Exists(Folder & ReportFile))
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub TheUpdateChoiceIsKeptAndActedOnAtTheNextStart()
        StartChecking(1)
        AppContext.MessageWin.rdUpdatePer1Hour.Checked = True
        Assert.True(AppContext.MessageWin.UpdateTimer.Enabled)
        ' OnTick is protected and is invoked once, as if the hourly timer had fired.
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(AppContext.MessageWin.UpdateTimer, New Object() {EventArgs.Empty})
        Assert.Equal("Cat Corner", _currentWallpaper)

        Restart()
        Assert.True(AppContext.MessageWin.rdUpdatePer1Hour.Checked)
        AppContext.MessageWin.rdUpdateAtStart.Checked = True
        Assert.False(AppContext.MessageWin.UpdateTimer.Enabled)
        ' Clearing this proves that the next start itself ran the update.
        _currentWallpaper = String.Empty
        Restart()
        Assert.True(AppContext.MessageWin.rdUpdateAtStart.Checked)
        Assert.Equal("Cat Corner", _currentWallpaper)
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub ClosingPutsTheUsersWallpaperBack()
        StartChecking()
        ' An empty file is enough for the path to exist.
        IO.File.WriteAllText(Folder & "own.bmp", String.Empty)
        AppContext.Settings.SetValue("PreserveWallpaper", "1")
        AppContext.Settings.SetValue("StartingWallpaper", Folder & "own.bmp")
        AppContext.Settings.SetValue("StartingWallpaperStyle", "2")
        AppContext.Settings.SetValue("StartingWallpaperTile", "0")
        Dim Desktop As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
        ' Different values are written first, so the later check proves that closing wrote style 2
        ' and tile 0 back.
        Desktop.SetValue("WallpaperStyle", "0")
        Desktop.SetValue("TileWallpaper", "1")
        Desktop.Close()
        AppContext.MessageWin.Close()
        Desktop = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
        Assert.Equal("2 0", Desktop.GetValue("WallpaperStyle") & " " & Desktop.GetValue("TileWallpaper"))
        Desktop.Close()
        Assert.Equal(Folder & "own.bmp", DesktopWallpaper())
    End Sub

    <Fact>
    Public Sub ClosingWithoutTheUsersWallpaperReappliesThePictureInTheProgramsFolder()
        ' PreserveWallpaper is left unset here.
        StartChecking()
        AppContext.MessageWin.Close()
        Assert.Equal(Folder & "currentpic.bmp", DesktopWallpaper())
    End Sub

    <Fact>
    Public Sub DownloadsThroughTheProxyCarryItsUserAndDecryptedPassword()
        Start()
        Dim Proxy As New WebServer.WebServer(Folder & "www", 0, "funny", "secret")
        UseProxy(Proxy.Port)
        AppContext.Settings.SetValue("ProxyUsername", "funny")
        ' The stored password is in encrypted form; IsOnline succeeds with it and fails once it is
        ' empty.
        AppContext.Settings.SetValue("ProxyPassword", "em7iIslSqMCxjtUUAxa5Zz==")
        Assert.True(IsOnline())
        AppContext.Settings.SetValue("ProxyPassword", String.Empty)
        Assert.False(IsOnline())
    End Sub

End Class
