''' <summary>
''' Checks how a site's picture is fetched and written as currentpic.bmp in Folder: unmodified
''' copies, pages with no usable link, Resize drawing at a scale and position over the desktop
''' colour, keeping the user's own wallpaper, and the copy the report uses. Each test sets the
''' settings through StartWith and only then shows the window, because showing it seeds each site
''' from those settings. It then calls PrepareWallpaper, reads pixels of the written bitmap, and
''' disposes the window.
''' </summary>
Public Class WallpaperTests

    ''' <summary>
    ''' Held as a full ARGB value; comparisons mask it with &amp;HFFFFFF so the alpha byte is
    ''' ignored.
    ''' </summary>
    Private ReadOnly DesktopColour As Integer = Color.FromArgb(58, 110, 165).ToArgb()

    ''' <summary>
    ''' Starts with these settings and shows the window, which seeds each site's values from them.
    ''' </summary>
    Private Sub StartWith(ByVal Style As String, ByVal Scale As String, ByVal Location As String, ByVal PreserveWallpaper As String)
        Start()
        AppContext.Settings.SetValue("Style", Style)
        AppContext.Settings.SetValue("Scale", Scale)
        AppContext.Settings.SetValue("Location", Location)
        AppContext.Settings.SetValue("DrawBorder", "No")
        AppContext.Settings.SetValue("PreserveWallpaper", PreserveWallpaper)
        ' Show comes last because seeding happens when the window is shown; settings changed after
        ' it would not reach the sites.
        AppContext.MessageWin.Show()
    End Sub

    ''' <summary>
    ''' Returns the picture size followed by the hex RGB of each point, with alpha masked off. Hex
    ''' drops leading zeros, so pure blue would read "FF". For example, 400 by 300 with a red centre
    ''' gives "400x300 C83C3C".
    ''' </summary>
    Private Function PixelsOfCurrentPicture(ByVal ParamArray Points() As Point) As String
        Dim Colours As New Collections.Generic.List(Of String)
        ' The Using block releases the file, so a later PrepareWallpaper can overwrite it.
        Using Picture As New Bitmap(Folder & "currentpic.bmp")
            Colours.Add(Picture.Width & "x" & Picture.Height)
            For Each Place As Point In Points
                Colours.Add(Hex(Picture.GetPixel(Place.X, Place.Y).ToArgb() And &HFFFFFF))
            Next
        End Using
        Return String.Join(" ", Colours)
    End Function

    <Fact>
    Public Sub UnmodifiedPicturesOfAbsoluteAndRelativeLinksBecomeTheWallpaper()
        StartWith("Unmodified", "7", "5", "0")
        PrepareWallpaper("Daily Doodle", True)
        ' Unmodified keeps the native size, so the centre pixel of the 400 by 300 picture is
        ' checked.
        Assert.Equal("400x300 C83C3C", PixelsOfCurrentPicture(New Point(200, 150)))
        ' Cat Corner's link is relative and quoted, with an attribute after it.
        PrepareWallpaper("Cat Corner", True)
        Assert.Equal("320x200 3CB450", PixelsOfCurrentPicture(New Point(160, 100)))
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub APageWithoutTheLinkGivesNoPicture()
        StartWith("Unmodified", "7", "5", "0")
        IO.File.WriteAllText(Folder & "www/www.example.com/comics/nohref.html", "<HR><B>Today's strip</B><IMG SRC=img/cats.gif></BODY>")
        IO.File.WriteAllText(Folder & "www/www.example.com/comics/empty.html", String.Empty)
        ' Each page is added as a new site whose Content is its own address: a site root, a page
        ' without the link, a page that does not exist and an empty page.
        For Each Page As String In New String() {"http://www.example.com/", "http://www.example.com/comics/nohref.html", "http://www.example.com/comics/missing.html", "http://www.example.com/comics/empty.html"}
            AppContext.Sites.AddXMLValue("Name", Page)
            AppContext.Sites.WriteXMLValue("Content", Page)
            Assert.Equal(String.Empty, PrepareWallpaper(Page, True))
        Next
        ' None of the four may have written a picture.
        Assert.False(IO.File.Exists(Folder & "currentpic.bmp"))
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub ResizeDrawsThePictureAtScaleInItsCellOverTheDesktopColour()
        StartWith("Resize", "5", "9", "0")
        PrepareWallpaper("Daily Doodle", True)
        Dim Screen As Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
        ' Bottom comes from the working area, so the 3-pixel margin is measured above the taskbar
        ' rather than the screen edge.
        Dim Bottom As Integer = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - 3
        Dim Expected As String = Screen.Width & "x" & Screen.Height & " C83C3C C83C3C " & Hex(DesktopColour And &HFFFFFF) & " " & Hex(DesktopColour And &HFFFFFF)
        ' The first two points must lie inside the picture and the third must be desktop colour,
        ' which puts the picture's left edge between 195 and 205 pixels in from the right margin.
        ' The point (10,10) is expected to be bare desktop.
        Assert.Equal(Expected, PixelsOfCurrentPicture(New Point(Screen.Width - 3 - 100, Bottom - 75), New Point(Screen.Width - 3 - 195, Bottom - 145), New Point(Screen.Width - 3 - 205, Bottom - 75), New Point(10, 10)))
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub ResizeKeepsTheUsersOwnWallpaperUnderThePicture()
        ' The user's own wallpaper is a solid 64 by 64 image in RGB 20,20,200, which is 1414C8 in
        ' hex.
        Using Own As New Bitmap(64, 64)
            Graphics.FromImage(Own).Clear(Color.FromArgb(20, 20, 200))
            Own.Save(Folder & "own.png", Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The wallpaper path, style 2 and tile 0 go into the current user's Control Panel\Desktop
        ' key, so the program finds them as the existing wallpaper when PreserveWallpaper is "1".
        Dim Desktop As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
        Desktop.SetValue("Wallpaper", Folder & "own.png")
        Desktop.SetValue("WallpaperStyle", "2")
        Desktop.SetValue("TileWallpaper", "0")
        Desktop.Close()

        StartWith("Resize", "10", "1", "1")
        PrepareWallpaper("Cat Corner", True)
        ' (163,103) is the 3-pixel margin plus the 160,100 centre of the 320 by 200 picture, which
        ' fits location 1 at the top left; (500,400) must show the user's colour, not the desktop
        ' colour.
        Assert.Equal(Windows.Forms.Screen.PrimaryScreen.Bounds.Width & "x" & Windows.Forms.Screen.PrimaryScreen.Bounds.Height & " 3CB450 1414C8", PixelsOfCurrentPicture(New Point(163, 103), New Point(500, 400)))

        Dim Saved As New Settings
        Saved.ReadXml(Folder & SettingsFile)
        ' The user's path, style and tile are expected to be saved in the settings file.
        Assert.Equal(Folder & "own.png 2 0", Saved.GetValue("StartingWallpaper") & " " & Saved.GetValue("StartingWallpaperStyle") & " " & Saved.GetValue("StartingWallpaperTile"))
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub TheReportsCopyOfAPictureIsWhereItsPathPoints()
        StartWith("Resize", "7", "5", "0")
        ' With False, the returned name is taken as a path relative to Folder, and the copy keeps
        ' Cat Corner's native width of 320.
        Dim Picture As String = PrepareWallpaper("Cat Corner", False)
        Assert.True(IO.File.Exists(Folder & Picture), Picture)
        Using Copy As New Bitmap(Folder & Picture)
            Assert.Equal(320, Copy.Width)
        End Using
        AppContext.MessageWin.Dispose()
    End Sub

End Class
