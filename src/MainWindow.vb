''' <summary>
''' The main window: the list of sites, the toolbar and the options.
''' </summary>
Public Class MainWindow
    Inherits Form

    Friend WithEvents MCToolBar As New ToolBar
    Friend WithEvents SiteList As New CheckedListBox
    Friend pbLoading As New PictureBox
    Friend WithEvents rdUpdateNever As New RadioButton
    Friend WithEvents rdUpdateAtStart As New RadioButton
    Friend WithEvents rdUpdatePer1Hour As New RadioButton
    Friend rbExternalBrowser As New RadioButton
    Friend rbIntegratedBrowser As New RadioButton
    Friend cbHideTitleBars As New CheckBox
    ''' <summary>
    ''' 3600000 ms is one hour; the timer runs only while rdUpdatePer1Hour is checked, because
    ''' UpdateChoice_CheckedChanged sets Enabled from it.
    ''' </summary>
    Friend WithEvents UpdateTimer As New Timer With {.Interval = 3600000}

    Public Sub New()
        Text = msgTitle
        ClientSize = New Size(440, 300)

        ' ButtonClick matches on these tags, so a caption can change without touching the handler.
        MCToolBar.Buttons.Add(New ToolBarButton("View") With {.Tag = "View"})
        MCToolBar.Buttons.Add(New ToolBarButton("Update") With {.Tag = "Update"})
        MCToolBar.Buttons.Add(New ToolBarButton("Update all") With {.Tag = "UpdateAll"})

        SiteList.SetBounds(8, 40, 200, 250)

        Dim Updates As New GroupBox With {.Text = "Change the wallpaper"}
        Updates.SetBounds(216, 40, 216, 100)
        AddOption(Updates, rdUpdateNever, "Never", 20)
        AddOption(Updates, rdUpdateAtStart, "At start", 45)
        AddOption(Updates, rdUpdatePer1Hour, "Every hour", 70)
        ' These tags are the stored values of the TimeBetweenChanges setting: Load checks the
        ' button whose tag equals it, and a new choice saves its tag.
        rdUpdateNever.Tag = "Never"
        rdUpdateAtStart.Tag = "AtStart"
        rdUpdatePer1Hour.Tag = "Per1Hour"

        Dim Browser As New GroupBox With {.Text = "Show pages in"}
        Browser.SetBounds(216, 146, 216, 75)
        AddOption(Browser, rbExternalBrowser, "External browser", 20)
        AddOption(Browser, rbIntegratedBrowser, "Integrated browser", 45)
        ' The browser choice starts at External browser and is not read from the settings here.
        rbExternalBrowser.Checked = True

        cbHideTitleBars.Text = "Hide title bars"
        cbHideTitleBars.SetBounds(224, 228, 200, 24)
        pbLoading.SetBounds(400, 260, 32, 32)

        Controls.AddRange(New Control() {SiteList, Updates, Browser, cbHideTitleBars, pbLoading, MCToolBar})
    End Sub

    ''' <summary>
    ''' ButtonBase lets one helper place radio buttons and check boxes alike, at x 8 inside the
    ''' group, 200 by 24.
    ''' </summary>
    Private Sub AddOption(ByVal Group As GroupBox, ByVal Item As ButtonBase, ByVal Caption As String, ByVal Top As Integer)
        Item.Text = Caption
        Item.SetBounds(8, Top, 200, 24)
        Group.Controls.Add(Item)
    End Sub

    ''' <summary>
    ''' Lists the sites and checks the stored update choice, whose handler starts the timer and
    ''' saves only a choice that differs from the stored one.
    ''' </summary>
    Private Sub MainWindow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadWallpaperList()
        For Each Choice As RadioButton In New RadioButton() {rdUpdateNever, rdUpdateAtStart, rdUpdatePer1Hour}
            ' Each assignment that changes a button raises UpdateChoice_CheckedChanged; the
            ' checked button's tag already equals the stored value, so nothing is saved, but the
            ' timer is set. A stored value matching no tag leaves all three unchecked and the
            ' timer off.
            Choice.Checked = (Choice.Tag = AppContext.Settings.GetValue("TimeBetweenChanges"))
        Next
        ' Only the At start choice picks a new wallpaper here, once per load.
        If rdUpdateAtStart.Checked Then PickNextWallpaper()
    End Sub

    Private Sub MainWindow_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ApplyWallpaper()
    End Sub

    Private Sub SiteList_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles SiteList.ItemCheck
        ' ExistsSite is called for its side effect of making the named site's page current in
        ' SiteData; ItemCheck fires before the box changes, so the new state comes from NewValue.
        AppContext.SiteData.ExistsSite("Name", CStr(SiteList.Items(e.Index)))
        AppContext.SiteData.WriteXMLValue("Active", If(e.NewValue = CheckState.Checked, "1", "0"))
        ' Each check is written to SiteData's file at once.
        AppContext.SiteData.WriteXML()
    End Sub

    Private Sub MCToolBar_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles MCToolBar.ButtonClick
        Select Case e.Button.Tag
            Case "View"
                _currentWallpaper = CStr(SiteList.SelectedItem)
                SetBusy(True)
                Try
                    PrepareWallpaper(_currentWallpaper, True)
                Finally
                    ' Finally clears the busy state even when PrepareWallpaper throws.
                    SetBusy(False)
                End Try
            Case "Update"
                PickNextWallpaper()
            Case "UpdateAll"
                ExportReport()
        End Select
    End Sub

    Private Sub UpdateChoice_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdUpdateNever.CheckedChanged, rdUpdateAtStart.CheckedChanged, rdUpdatePer1Hour.CheckedChanged
        ' The event fires both for the choice being left and for the one picked; only a checked
        ' button whose tag differs from the stored value saves. Sender is used late bound as a
        ' RadioButton.
        If sender.Checked AndAlso sender.Tag <> AppContext.Settings.GetValue("TimeBetweenChanges") Then
            AppContext.Settings.SetValue("TimeBetweenChanges", sender.Tag)
            AppContext.Settings.Save()
        End If
        ' This runs on every change, so the timer ends up matching rdUpdatePer1Hour whichever
        ' event comes last.
        UpdateTimer.Enabled = rdUpdatePer1Hour.Checked
    End Sub

    Private Sub UpdateTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateTimer.Tick
        If IsOnline() Then
            PickNextWallpaper()
        Else
            ShowConnectionStatus()
        End If
    End Sub

End Class
