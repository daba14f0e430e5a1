''' <summary>
''' Keeps the list of picture sites and turns a site's current picture into the Windows desktop
''' wallpaper or into an HTML report. LoadWallpaperList merges the sites file into the per-site
''' settings and fills the checked list. PickNextWallpaper chooses among the active sites and passes
''' the name to PrepareWallpaper. PrepareWallpaper downloads the site page, follows its picture
''' link, builds currentpic.bmp and registers it through the registry and SystemParametersInfo.
''' ExportReport calls PrepareWallpaper for each active site to store the pictures instead. SetBusy
''' brackets these long operations, and _currentWallpaper holds the last shown site between
''' PickNextWallpaper calls.
''' </summary>
Friend Module WallpaperRotator

    ''' <summary>
    ''' Holds the last value passed to SetBusy.
    ''' </summary>
    Public IsBusy As Boolean
    ''' <summary>
    ''' The site name PickNextWallpaper last showed. While it is empty, the next sequential pick
    ''' starts at the first active site.
    ''' </summary>
    Public _currentWallpaper As String

    Private Declare Function GetSysColor Lib "user32" (ByVal nIndex As Integer) As Integer
    Private Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer

    ''' <summary>
    ''' Gets the button's Index by its Tag
    ''' </summary>
    ''' <param name="sTag">the button's tag</param>
    ''' <returns>Index of the Button</returns>
    Public Function FindButtonIndex(ByVal sTag As String) As Integer

        'Default value of FindButtonIndex is set to 0 !!!!!
        Dim I As Integer
        ' When no button carries the tag, the loop ends without an assignment and 0 is returned,
        ' so SetControlsEnabled then acts on the first button.
        For I = 0 To AppContext.MessageWin.MCToolBar.Buttons.Count - 1
            If AppContext.MessageWin.MCToolBar.Buttons.Item(I).Tag = sTag Then
                FindButtonIndex = I
                Exit For
            End If
        Next I
    End Function

    Public Sub SetBusy(ByVal bEnable As Boolean)
        'disable controls now

        IsBusy = bEnable

        If IsBusy = True Then
            AppContext.MessageWin.pbLoading.Enabled = True
            AppContext.MessageWin.Cursor = Cursors.WaitCursor
        Else
            AppContext.MessageWin.pbLoading.Enabled = False
            AppContext.MessageWin.Cursor = Cursors.Arrow
        End If

        ' Controls are enabled exactly when not busy, so SetBusy(False) undoes what SetBusy(True)
        ' disabled.
        SetControlsEnabled(Not IsBusy)

    End Sub

    Public Sub SetControlsEnabled(ByVal bEnable As Boolean)

        ' Any exception, such as a missing control, is swallowed where it occurs, and the controls
        ' after that point keep their current state.
        Try

            AppContext.MessageWin.MCToolBar.Buttons.Item(FindButtonIndex("View")).Enabled = bEnable
            AppContext.MessageWin.MCToolBar.Buttons.Item(FindButtonIndex("Update")).Enabled = bEnable
            AppContext.MessageWin.MCToolBar.Buttons.Item(FindButtonIndex("UpdateAll")).Enabled = bEnable
            AppContext.MessageWin.rdUpdateNever.Enabled = bEnable
            AppContext.MessageWin.rdUpdateAtStart.Enabled = bEnable
            AppContext.MessageWin.rdUpdatePer1Hour.Enabled = bEnable
            AppContext.MessageWin.rbExternalBrowser.Enabled = bEnable
            AppContext.MessageWin.rbIntegratedBrowser.Enabled = bEnable
            AppContext.MessageWin.cbHideTitleBars.Enabled = bEnable

        Catch

        End Try

    End Sub

    Public Sub LoadWallpaperList()

        ' The sites file is the master list, so without it the program quits. Exit Sub is still
        ' needed because Application.Exit returns to its caller instead of ending this method.
        If IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & SitesFile) Then

            AppContext.Sites.OpenXMLFile(AppDomain.CurrentDomain.BaseDirectory & SitesFile)
        Else
            MsgBox(SitesMissing, MsgBoxStyle.Critical, msgTitle)
            Application.Exit()
            Exit Sub
        End If

        ' SiteData holds the per-site choices. Sites that are new in the sites file get a record
        ' below, filled from the global defaults.
        AppContext.SiteData.OpenXMLFile(AppDomain.CurrentDomain.BaseDirectory & SiteDataFile)

        'Delete the old listview
        AppContext.MessageWin.SiteList.Items.Clear()

        AppContext.Sites.MoveToTheFirstPage()

        Dim I As Integer

        ' Each pass reads the current record of Sites and then advances, which relies on
        ' MoveToTheFirstPage having been called above.
        For I = 0 To AppContext.Sites.NumberOfPages - 1

            If AppContext.SiteData.ExistsSite("Name", AppContext.Sites.ReadXMLValue("Name")) = False Then

                ' A new site starts inactive ("0") and unchecked, and the data file is written
                ' once for every site added.
                AppContext.SiteData.AddXMLValue("Name", AppContext.Sites.ReadXMLValue("Name"))
                AppContext.SiteData.WriteXMLValue("ImageScale", AppContext.Settings.GetValue("Style"))
                AppContext.SiteData.WriteXMLValue("ShowTitleBars", AppContext.Settings.GetValue("DrawBorder"))
                AppContext.SiteData.WriteXMLValue("Position", AppContext.Settings.GetValue("Location"))
                AppContext.SiteData.WriteXMLValue("ImageSize", AppContext.Settings.GetValue("Scale"))
                AppContext.SiteData.WriteXMLValue("Active", "0")
                AppContext.SiteData.WriteXML()

                AppContext.MessageWin.SiteList.Items.Add(AppContext.Sites.ReadXMLValue("Name"), False)
            Else
                'Check if the Site is active: active = checked, inactive = unchecked
                If AppContext.SiteData.ReadXMLValue("Active") = "0" Then
                    AppContext.MessageWin.SiteList.Items.Add(AppContext.Sites.ReadXMLValue("Name"), False)
                Else
                    AppContext.MessageWin.SiteList.Items.Add(AppContext.Sites.ReadXMLValue("Name"), True)
                End If
            End If
            AppContext.Sites.MoveToTheNextPage()
        Next I

        'Select the first element in the List View-Control
        If AppContext.MessageWin.SiteList.Items.Count > 0 Then
            AppContext.MessageWin.SiteList.SelectedIndex = 0
        End If

    End Sub

    Public Sub ExportReport()

        Dim Menu As String
        Dim FreigebenerName As String
        Dim I As Integer

        Dim Adressen As Collections.ArrayList

        Dim CheckName As String

        ' IsOnline performs a real download of a test page. When it fails, no report is built or
        ' opened.
        If IsOnline() Then

            SetBusy(True)

            Try
                Menu = "<HTML><BODY><CENTER>"
                Menu = Menu & "<TABLE CELLSPACING=0 CELLPADDING=3><COLGROUP><COL ALIGN=left NOWRAP> <COL ALIGN=center> <COL><TBODY>"

                Adressen = New Collections.ArrayList

                AppContext.SiteData.MoveToTheFirstPage()

                ' Only records with Active "1" are collected, and the later Sort puts the report
                ' rows in alphabetical order of site name.
                For I = 0 To AppContext.SiteData.NumberOfPages - 1

                    If AppContext.SiteData.ReadXMLValue("Active") = "1" Then

                        CheckName = AppContext.SiteData.ReadXMLValue("Name")

                        Adressen.Add(CheckName)

                    End If

                    AppContext.SiteData.MoveToTheNextPage()

                Next I

                Adressen.Sort()

                For Each CheckName In Adressen
                    'Set the Registry on the Page where the value Name = Name_Freigeben
                    If AppContext.Sites.ExistsSite("Name", CheckName) Then
                        ' With False, PrepareWallpaper stores the picture in the site's own folder
                        ' and returns its relative path. It returns an empty string when the page
                        ' gives no usable link, and then the site gets no row. Each row shows the
                        ' site's Content value and links the image to the site name.
                        FreigebenerName = PrepareWallpaper(CheckName, False)

                        If FreigebenerName <> String.Empty Then
                            Menu = Menu & "<TR><TD>" & AppContext.Sites.ReadXMLValue("Content") & "</TD><TD><A HREF=""" & CheckName & """>"
                            Menu = Menu & "<IMG SRC=""" & FreigebenerName & """></A></TD></TR>"
                        End If
                    End If
                Next

                Menu = Menu & "</TBODY></TABLE></CENTER></BODY></HTML>"

                Using oSave As IO.StreamWriter = IO.File.CreateText(AppDomain.CurrentDomain.BaseDirectory() & ReportFile)
                    oSave.WriteLine(Menu)
                End Using
            Finally
                ' The Finally block re-enables the controls even if a download or the file write
                ' throws.
                SetBusy(False)
            End Try

            ' Opens the generated report with whatever program Windows has registered for its
            ' extension.
            System.Diagnostics.Process.Start(AppDomain.CurrentDomain.BaseDirectory & ReportFile)

        End If

    End Sub

    ''' <summary>
    ''' Downloads the site page and takes the picture link from the tag after the first "&lt;HR".
    ''' With AsWallpaper False the picture is stored per site and its path relative to the program's
    ''' folder is returned. With True it becomes currentpic.bmp and is set as wallpaper. Any markup
    ''' not found gives an empty result.
    ''' </summary>
    Public Function PrepareWallpaper(ByVal Adresse As String, ByVal AsWallpaper As Boolean) As String

        Dim Adr As String
        Dim Teile As String
        Dim Start As Integer
        Dim Ende As Integer

        ' The results of both ExistsSite calls are ignored. The ReadXMLValue calls below depend on
        ' the record these lookups leave current in Sites and in SiteData.
        AppContext.Sites.ExistsSite("Name", Adresse)

        AppContext.SiteData.ExistsSite("Name", Adresse)

        ' The site's Content value serves as the page address. A failed download yields an empty
        ' string, the "<HR" search then returns 0, and the function ends with an empty result.
        Teile = DownloadPage(AppContext.Sites.ReadXMLValue("Content"), String.Empty)
        Start = InStr(1, Teile, "<HR", CompareMethod.Binary)

        If Start = 0 Then Return String.Empty

        Ende = InStr(Start + 24, Teile, ">")

        If Ende = 0 Then Return String.Empty

        Dim Adr1 As String = Mid(Teile, Start + 24, Ende - Start - 24)

        Start = InStr(1, Adr1.ToLower, "href=", CompareMethod.Binary)

        If Start = 0 Then Return String.Empty

        ' Adr holds everything after "href=", possibly followed by more attributes. For
        ' href="img/a.gif" alt="x", element 1 of the split on the quote character is img/a.gif.
        Adr = Mid(Adr1, Start + 5)

        ' A quoted link ends at its closing quote.
        If Left(Adr, 1) = """" Or Left(Adr, 1) = "'" Then Adr = Split(Adr, Left(Adr, 1))(1)

        If InStr(1, Adr, "http") = 0 Then Adr = AppContext.Sites.ReadXMLValue("Path") & Adr

        Start = InStrRev(Adr, "/")

        ' HTMLFile keeps the leading slash, so for ".../img/a.gif" it is "/a.gif" and the
        ' temporary path becomes "FilePath.Names/a.gif".
        Dim HTMLFile As String = Mid(Adr, Start)

        If Left(HTMLFile, 4) = "HTML" Then
            'When a site doesn't have a HTML-file use this one.
            HTMLFile = "default.html"
        End If

        ' The slash is trimmed only for this check. A name containing a separator, a drive colon
        ' or ".." is refused, so the file cannot land outside the target folders.
        If Not IsPlainFileName(HTMLFile.TrimStart("/"c)) Then Return String.Empty

        ' The temporary copy sits relative to the current working directory, not the program
        ' folder. An old copy is removed first so a stale picture is not reused if the download
        ' writes nothing.
        If IO.File.Exists("FilePath.Names" & HTMLFile) Then
            IO.File.Delete("FilePath.Names" & HTMLFile)
        End If

        IO.Directory.CreateDirectory("FilePath.Names")
        DownloadPage(Adr, "FilePath.Names" & HTMLFile)

        If Not AsWallpaper Then

            ' Stored pictures go under the program folder, in "FilePath.Pictures" plus the site
            ' name. Copy errors are ignored, and the relative path is returned either way.
            If IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "FilePath.Pictures" & Adresse & HTMLFile) Then
                IO.File.Delete(AppDomain.CurrentDomain.BaseDirectory & "FilePath.Pictures" & Adresse & HTMLFile)
            End If

            Try
                IO.Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory & "FilePath.Pictures" & Adresse)
                IO.File.Copy("FilePath.Names" & HTMLFile, AppDomain.CurrentDomain.BaseDirectory & "FilePath.Pictures" & Adresse & HTMLFile)
                IO.File.Delete("FilePath.Names" & HTMLFile)
            Catch
            End Try

            Return "FilePath.Pictures" & Adresse & HTMLFile

        Else

            If IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "currentpic.bmp") Then
                IO.File.Delete(AppDomain.CurrentDomain.BaseDirectory & "currentpic.bmp")
            End If

            If AppContext.SiteData.ReadXMLValue("ImageScale") = "Resize" Then
                Dim Graphic As New Bitmap("FilePath.Names" & HTMLFile)

                Dim BMP As Bitmap
                Dim NewWidth As Integer
                Dim NewHeight As Integer
                Dim Funnie As Graphics

                ' ImageSize is taken in tenths: "5" gives 50 / 100 = 0.5, so an 800 x 600 picture
                ' becomes 400 x 300. Val yields 0 for non-numeric text.
                Dim Scale As Single = Val(AppContext.SiteData.ReadXMLValue("ImageSize")) * 10
                Scale = Scale / 100

                NewWidth = Graphic.Width * Scale
                NewHeight = Graphic.Height * Scale

                BMP = New Bitmap(NewWidth, NewHeight)

                Funnie = Graphics.FromImage(BMP)

                Funnie.DrawImage(Graphic, 0, 0, NewWidth - 1, NewHeight - 1)

                Dim pen1 As New Pen(System.Drawing.Color.Black, 5)

                'Draw a border
                If AppContext.SiteData.ReadXMLValue("ShowTitleBars") = "Yes" Then
                    ' Draws a 5-pixel black pen along the edges of the scaled picture.
                    Funnie.DrawRectangle(pen1, 0, 0, BMP.Width, BMP.Height)
                End If

                Dim aR As Integer
                Dim aG As Integer
                Dim aB As Integer

                Dim Teil1 As Integer
                Dim Teil2 As Integer

                If PlatformInfo.HasXPStyle() Then

                    Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Plus!\Themes", True)
                    Dim sColor As String = Nothing

                    If key IsNot Nothing Then
                        sColor = CType(key.GetValue("(current)"), String)
                        key.Close()
                    End If

                    ' This is the fallback, the default desktop colour, when the theme key or value
                    ' is missing. It goes through the same parsing below.
                    If sColor Is Nothing Then sColor = "58 110 165"

                    ' The theme value is parsed as three space-separated numbers. For "10 20 30",
                    ' Teil1 is 3 and Teil2 is 6, giving red 10, green 20 and blue 30.
                    Teil1 = InStr(1, sColor, " ")
                    Teil2 = InStr(Teil1 + 1, sColor, " ")

                    aR = Val(Left(sColor, Teil1 - 1))
                    aG = Val(Mid(sColor, Teil1 + 1, Teil2 - Teil1 - 1))
                    aB = Val(Mid(sColor, Teil2 + 1))
                Else

                    Dim DesktopColor As Long = GetSysColor(1)

                    aR = DesktopColor Mod 256
                    aG = (DesktopColor And &HFF00FF00) / 256
                    aB = (DesktopColor And 16711680) / 65536

                End If

                ' This colour fills the screen-sized canvas wherever no original wallpaper is
                ' drawn.
                Dim Rahmen As New SolidBrush(System.Drawing.Color.FromArgb(255, aR, aG, aB))

                Dim CoordX As Integer = 0
                Dim CoordY As Integer

                ' The canvas matches the full bounds of the primary screen, and the scaled picture
                ' is placed on it below.
                Dim TitelBMP As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)

                Dim Rechteck As Graphics = Graphics.FromImage(TitelBMP)

                If CDbl(AppContext.Settings.GetValue("PreserveWallpaper")) = 1 Then
                    Dim aKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
                    Dim Wallpaper As String

                    Wallpaper = CType(aKey.GetValue("Wallpaper"), String)
                    aKey.Close()

                    ' A wallpaper path without "currentpic.bmp" is the user's own, so it is saved
                    ' together with its style and tile values for ApplyWallpaper to restore. Once
                    ' currentpic.bmp is active, the saved original is used instead, so the
                    ' generated file never replaces the saved path.
                    If InStr(1, Wallpaper.ToLower, "currentpic.bmp") = 0 Then

                        AppContext.Settings.SetValue("StartingWallpaper", Wallpaper)

                        Dim Backg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
                        AppContext.Settings.SetValue("StartingWallpaperStyle", CType(Backg.GetValue("WallpaperStyle"), String))
                        AppContext.Settings.SetValue("StartingWallpaperTile", CType(Backg.GetValue("TileWallpaper"), String))
                        Backg.Close()

                        Call AppContext.Settings.Save()

                    Else
                        Wallpaper = AppContext.Settings.GetValue("StartingWallpaper")
                    End If

                    If IO.File.Exists(Wallpaper) Then
                        'Draw the Original Background
                        Dim Original As New Bitmap(Wallpaper)
                        ' The original wallpaper is stretched over the whole canvas.
                        Rechteck.DrawImage(Original, 0, 0, TitelBMP.Width, TitelBMP.Height)
                        Original.Dispose()
                    Else
                        Rechteck.FillRectangle(Rahmen, 0, 0, TitelBMP.Width, TitelBMP.Height)
                    End If
                Else
                    Rechteck.FillRectangle(Rahmen, 0, 0, TitelBMP.Width, TitelBMP.Height)
                End If

                Dim Pos As String = AppContext.SiteData.ReadXMLValue("Position")

                ' Position "1" to "9" is a 3 x 3 grid read row by row: 1, 4 and 7 are the left
                ' column and 1, 2 and 3 the top row, with a 3-pixel margin at the edges. For "5"
                ' on a 1920-pixel-wide screen with a 400-pixel picture, CoordX is 960 - 200 = 760.
                ' An unknown value leaves the picture at 0, 0.
                Select Case Pos
                    Case "1", "4", "7"
                        CoordX = 3
                    Case "2", "5", "8"
                        CoordX = Screen.PrimaryScreen.Bounds.Width / 2 - BMP.Width / 2
                    Case "3", "6", "9"
                        CoordX = Screen.PrimaryScreen.Bounds.Width - BMP.Width - 3
                End Select

                Select Case Pos
                    Case "1", "2", "3"
                        CoordY = 3
                    Case "4", "5", "6"
                        ' Vertical placement uses the working area height, which leaves out the
                        ' taskbar, while horizontal placement uses the full screen width.
                        CoordY = Screen.PrimaryScreen.WorkingArea.Height / 2 - BMP.Height / 2
                    Case "7", "8", "9"
                        CoordY = Screen.PrimaryScreen.WorkingArea.Height - BMP.Height - 3
                End Select

                'Place the picture on the screen-sized image
                Rechteck.DrawImage(BMP, CoordX, CoordY, BMP.Width, BMP.Height)

                TitelBMP.Save(AppDomain.CurrentDomain.BaseDirectory & "currentpic.bmp", System.Drawing.Imaging.ImageFormat.Bmp)

                ' Graphic is only dropped, not disposed. The forced collection and finalizer wait
                ' release the file the Bitmap was loaded from, so the Delete below can remove it.
                Graphic = Nothing

                System.GC.Collect()
                System.GC.WaitForPendingFinalizers()
                IO.File.Delete("FilePath.Names" & HTMLFile)
            End If

            If AppContext.SiteData.ReadXMLValue("ImageScale") = "Unmodified" Then

                ' Unmodified saves the downloaded picture unchanged in BMP format, and the
                ' temporary copy is kept.
                Dim Bitmapper As New Bitmap("FilePath.Names" & HTMLFile)

                Bitmapper.Save(AppDomain.CurrentDomain.BaseDirectory & "currentpic.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
                Bitmapper.Dispose()

            End If

            Dim SRegistry As Microsoft.Win32.RegistryKey
            SRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)

            If AppContext.SiteData.ReadXMLValue("ImageScale") = "Unmodified" Then

                'Set Wallpaper
                SRegistry.SetValue("TileWallpaper", "1")
                SRegistry.SetValue("WallpaperStyle", "1")
            End If

            If AppContext.SiteData.ReadXMLValue("ImageScale") = "Resize" Then

                'Set Wallpaper
                SRegistry.SetValue("TileWallpaper", "1")
                SRegistry.SetValue("WallpaperStyle", "0")

            End If

            'Close this key
            SRegistry.Close()

            'Change Backgroundpath
            Dim Pathkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Colors", True)

            ' ApplyWallpaper makes the same Background choice, so the two places must stay in
            ' step.
            If CDbl(AppContext.Settings.GetValue("PreserveWallpaper")) = 1 Then
                Pathkey.SetValue("Background", "0")
            Else
                'En save it in the Registry
                Pathkey.SetValue("Background", "1")
            End If

            Pathkey.Close()

            ' Action 20 sets the desktop wallpaper to the given file. Flags 3 write the change to
            ' the user profile and broadcast it so the desktop repaints.
            Call SystemParametersInfo(20, 0, AppDomain.CurrentDomain.BaseDirectory & "currentpic.bmp", 3)

            ' This path has no site folder. PickNextWallpaper, the caller that passes True,
            ' discards it.
            Return "FilePath.Pictures" & HTMLFile
        End If

    End Function

    ''' <summary>
    ''' Rejects the platform's directory, alternate and volume separator characters, and any "..",
    ''' even inside a name such as "a..b".
    ''' </summary>
    Private Function IsPlainFileName(ByVal Name As String) As Boolean
        If Name.IndexOfAny(New Char() {IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar, IO.Path.VolumeSeparatorChar}) >= 0 Then Return False
        Return Name.IndexOf("..") < 0
    End Function

    ''' <summary>
    ''' With PreserveWallpaper 1 and a saved original file, this restores the original wallpaper with
    ''' its saved style and tile values. Otherwise it reapplies currentpic.
    ''' </summary>
    Public Sub ApplyWallpaper()

        Dim Pathkey As Microsoft.Win32.RegistryKey
        Dim Wallpaper As String

        If CDbl(AppContext.Settings.GetValue("PreserveWallpaper")) = 1 Then

            Wallpaper = AppContext.Settings.GetValue("StartingWallpaper")

            ' If the saved original file no longer exists, execution falls through and
            ' currentpic.bmp is reapplied instead.
            If IO.File.Exists(Wallpaper) Then
                Dim aKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
                aKey.SetValue("TileWallpaper", AppContext.Settings.GetValue("StartingWallpaperTile"))
                aKey.SetValue("WallpaperStyle", AppContext.Settings.GetValue("StartingWallpaperStyle"))
                aKey.Close()

                Call SystemParametersInfo(20, 0, Wallpaper, 3)
                Exit Sub
            End If

        End If

        Pathkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Colors", True)

        ' Makes the same Background choice as PrepareWallpaper.
        If CDbl(AppContext.Settings.GetValue("PreserveWallpaper")) = 1 Then
            Pathkey.SetValue("Background", "0")
        Else
            'En save it in the Registry
            Pathkey.SetValue("Background", "1")
        End If
        'Close this key
        Pathkey.Close()

        Call SystemParametersInfo(20, 0, AppDomain.CurrentDomain.BaseDirectory & "currentpic.bmp", 3)

    End Sub

    ''' <summary>
    ''' Picks the next active site in order or at random and shows its picture
    ''' </summary>
    Public Sub PickNextWallpaper()

        Dim Names() As String
        Dim Count As Integer
        Dim Position As Integer
        Dim Zaehler As Integer

        ' Walks the list in display order and collects the sites whose stored Active is "1". Names
        ' is 1-based and its element 0 stays unused. Position becomes the index of
        ' _currentWallpaper if that site is active, and otherwise stays 0.
        For Zaehler = 0 To AppContext.MessageWin.SiteList.Items.Count - 1

            AppContext.SiteData.ExistsSite("Name", CStr(AppContext.MessageWin.SiteList.Items(Zaehler)))

            If AppContext.SiteData.ReadXMLValue("Active") = "1" Then

                Count = Count + 1
                ReDim Preserve Names(Count)
                Names(Count) = CStr(AppContext.MessageWin.SiteList.Items(Zaehler))

                If _currentWallpaper <> String.Empty AndAlso AppContext.MessageWin.SiteList.Items(Zaehler) = _currentWallpaper Then
                    Position = Count
                End If

            End If

        Next

        ' With no active site, nothing is shown and _currentWallpaper is unchanged.
        If Count <> 0 Then

            If CDbl(AppContext.Settings.GetValue("RandomComics")) = 1 Then

                'Select a random element

                If Count > 1 Then
                    Do
                        ' Int(Count * Rnd() + 1) lies in 1..Count. The draw repeats until it
                        ' differs from the current position, so with two or more active sites the
                        ' same one never shows twice in a row.
                        Zaehler = Int(Count * Rnd() + 1)
                        Application.DoEvents()
                    Loop While Zaehler = Position
                    Position = Zaehler
                Else
                    'Return the first Entry
                    Position = 1
                End If

            End If

            ' Sequential mode takes the site after the current one and wraps around. With 3 active
            ' sites and the third one current, Position 4 exceeds Count and becomes 1. A current
            ' site that is no longer active leaves Position at 0, which also restarts at 1.
            If CDbl(AppContext.Settings.GetValue("RandomComics")) = 0 Then

                'increment position by 1
                If (_currentWallpaper = String.Empty) Or (Position = 0) Then
                    Position = 1
                Else
                    Position = Position + 1

                    If Position > Count Then
                        'Return the first Entry
                        Position = 1
                    End If
                End If
            End If

            _currentWallpaper = Names(Position)

            'Set the state of the wallpaper to disabled
            SetBusy(True)

            ' The Finally block brings the controls back even when the download or image work
            ' throws.
            Try
                'Show this Picture
                PrepareWallpaper(_currentWallpaper, True)
            Finally
                'Enable the system again
                SetBusy(False)
            End Try

        End If

    End Sub

End Module
