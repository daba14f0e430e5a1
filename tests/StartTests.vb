''' <summary>
''' Checks the program's start-up state: the window's site list, how new sites take their values
''' from the settings, and round trips of settings and site data through their XML files. Each test
''' calls Start first and then works through AppContext's shared window, settings and site data.
''' Tests that show the window dispose it at the end. Values are read back through fresh Settings
''' and XMLPages instances, so the asserts see what reached the files rather than what is held in
''' memory.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Builds one "name=checked" pair per list item, in list order, joined by a comma and a space,
    ''' so one string compare checks both the order and each check state; three unchecked items give
    ''' "A=False, B=False, C=False".
    ''' </summary>
    Private Function Listed() As String
        Dim Items As New Collections.Generic.List(Of String)
        For I As Integer = 0 To AppContext.MessageWin.SiteList.Items.Count - 1
            Items.Add(AppContext.MessageWin.SiteList.Items(I) & "=" & AppContext.MessageWin.SiteList.GetItemChecked(I))
        Next
        Return String.Join(", ", Items)
    End Function

    <Fact>
    Public Sub TheWindowListsTheSitesUnchecked()
        Start()
        AppContext.MessageWin.Show()
        ' All three sites are expected in this order, none checked, with the first one selected.
        Assert.Equal("Daily Doodle=False, Cat Corner=False, Office Hours=False", Listed())
        Assert.Equal(0, AppContext.MessageWin.SiteList.SelectedIndex)
        AppContext.MessageWin.Dispose()
    End Sub

    <Fact>
    Public Sub NewSitesAreSeededFromTheSettingsAndStoredOnesKeepTheirValues()
        Start()
        ' The stored file holds only Cat Corner, active and Unmodified, so the other two sites are
        ' new and must be seeded from the settings set below, before Show.
        IO.File.WriteAllText(Folder & SiteDataFile, "<Pages><Page><Name>Cat Corner</Name><ImageScale>Unmodified</ImageScale><Active>1</Active></Page></Pages>")
        AppContext.Settings.SetValue("Style", "Resize")
        AppContext.Settings.SetValue("DrawBorder", "No")
        AppContext.Settings.SetValue("Location", "3")
        AppContext.Settings.SetValue("Scale", "4")
        AppContext.MessageWin.Show()
        Assert.Equal("Daily Doodle=False, Cat Corner=True, Office Hours=False", Listed())
        AppContext.MessageWin.Dispose()

        Dim Stored As New XMLPages
        Stored.OpenXMLFile(Folder & SiteDataFile)
        Assert.Equal(3, Stored.NumberOfPages)
        Assert.True(Stored.ExistsSite("Name", "Office Hours"))
        ' The expected values trace as Style to ImageScale, DrawBorder to ShowTitleBars, Location
        ' to Position and Scale to ImageSize, with a new site inactive.
        Assert.Equal("Resize No 3 4 0", String.Join(" ", Stored.ReadXMLValue("ImageScale"), Stored.ReadXMLValue("ShowTitleBars"), Stored.ReadXMLValue("Position"), Stored.ReadXMLValue("ImageSize"), Stored.ReadXMLValue("Active")))
        Assert.True(Stored.ExistsSite("Name", "Cat Corner"))
        ' After ExistsSite moves to Cat Corner, its stored values are expected to be kept rather
        ' than reseeded.
        Assert.Equal("Unmodified 1", Stored.ReadXMLValue("ImageScale") & " " & Stored.ReadXMLValue("Active"))
    End Sub

    <Fact>
    Public Sub ASavedSettingIsReadBackFromTheFile()
        Start()
        AppContext.Settings.SetValue("Scale", "3")
        AppContext.Settings.GetSettingsTable()(0).SetStartingWallpaperNull()
        AppContext.Settings.Save()

        Dim Saved As New Settings
        Saved.ReadXml(Folder & SettingsFile)
        Assert.Equal("3", Saved.GetValue("Scale"))
        ' Style is not set in this test, so it is expected to come back as "Resize" from the state
        ' Start leaves.
        Assert.Equal("Resize", Saved.GetValue("Style"))
        Assert.Equal(String.Empty, Saved.GetValue("StartingWallpaper"))
    End Sub

    <Fact>
    Public Sub SiteDataIsWrittenAndReadAgain()
        Start()
        AppContext.SiteData.OpenXMLFile(Folder & SiteDataFile)
        ' The site data file is expected to hold no pages at this point.
        Assert.Equal(0, AppContext.SiteData.NumberOfPages)
        AppContext.SiteData.AddXMLValue("Name", "One")
        AppContext.SiteData.WriteXMLValue("Active", "1")
        AppContext.SiteData.AddXMLValue("Name", "Two")
        AppContext.SiteData.WriteXMLValue("Active", "0")
        AppContext.SiteData.WriteXMLValue("Active", "1")
        AppContext.SiteData.WriteXML()

        Dim Read As New XMLPages
        Read.OpenXMLFile(Folder & SiteDataFile)
        Assert.Equal(2, Read.NumberOfPages)
        Assert.Equal("One", Read.ReadXMLValue("Name"))
        Read.MoveToTheNextPage()
        Assert.Equal("Two 1", Read.ReadXMLValue("Name") & " " & Read.ReadXMLValue("Active"))
        ' A field that was never written reads as an empty string.
        Assert.Equal(String.Empty, Read.ReadXMLValue("Position"))
        Assert.False(Read.ExistsSite("Name", "Three"))
        ' After a failed search the test expects Name to read as empty.
        Assert.Equal(String.Empty, Read.ReadXMLValue("Name"))
    End Sub

End Class
