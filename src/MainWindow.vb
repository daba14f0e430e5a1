''' <summary>
''' The main window: the list of sites, the toolbar and the options.
''' </summary>
Public Class MainWindow
    Inherits Form

    Friend WithEvents MCToolBar As New ToolBar
    Friend WithEvents LVNewsGroups As New CheckedListBox
    Friend pbLoading As New PictureBox
    Friend WithEvents rdUpdateNever As New RadioButton
    Friend WithEvents rdUpdateAtStart As New RadioButton
    Friend WithEvents rdUpdatePer1Hour As New RadioButton
    Friend rbExternalBrowser As New RadioButton
    Friend rbIntegratedBrowser As New RadioButton
    Friend cbHideTitleBars As New CheckBox

    Public Sub New()
        Text = msgTitle
        ClientSize = New Size(440, 300)

        MCToolBar.Buttons.Add(New ToolBarButton("View") With {.Tag = "View"})
        MCToolBar.Buttons.Add(New ToolBarButton("Update") With {.Tag = "Update"})
        MCToolBar.Buttons.Add(New ToolBarButton("Update all") With {.Tag = "UpdateAll"})

        LVNewsGroups.SetBounds(8, 40, 200, 250)

        Dim Updates As New GroupBox With {.Text = "Change the wallpaper"}
        Updates.SetBounds(216, 40, 216, 100)
        AddOption(Updates, rdUpdateNever, "Never", 20)
        AddOption(Updates, rdUpdateAtStart, "At start", 45)
        AddOption(Updates, rdUpdatePer1Hour, "Every hour", 70)

        Dim Browser As New GroupBox With {.Text = "Show pages in"}
        Browser.SetBounds(216, 146, 216, 75)
        AddOption(Browser, rbExternalBrowser, "External browser", 20)
        AddOption(Browser, rbIntegratedBrowser, "Integrated browser", 45)
        rbExternalBrowser.Checked = True

        cbHideTitleBars.Text = "Hide title bars"
        cbHideTitleBars.SetBounds(224, 228, 200, 24)
        pbLoading.SetBounds(400, 260, 32, 32)

        Controls.AddRange(New Control() {LVNewsGroups, Updates, Browser, cbHideTitleBars, pbLoading, MCToolBar})
    End Sub

    Private Sub AddOption(ByVal Group As GroupBox, ByVal Item As ButtonBase, ByVal Caption As String, ByVal Top As Integer)
        Item.Text = Caption
        Item.SetBounds(8, Top, 200, 24)
        Group.Controls.Add(Item)
    End Sub

    Private Sub MainWindow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadWallpaperList()
    End Sub

End Class
