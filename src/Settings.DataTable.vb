'''<summary>
'''The columns of SettingsDataTable: one String column for each property of SettingsDatasetRow.
'''</summary>
Partial Class Settings
    
    Partial Class SettingsDataTable
        
        ''' <summary>
        ''' Each column property returns the field that InitClass created or InitVars bound by name,
        ''' and Nothing before either has run. The debugger steps over members marked
        ''' DebuggerNonUserCode. Settings.GetValue and SetValue reach columns through the row's name
        ''' indexer, not through these properties.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShowSplashScreenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShowSplashScreen
            End Get
        End Property
        
        ''' <summary>
        ''' CheckForUpdates is index 1. Like every column here it is typed String, so a flag is kept
        ''' as text and a reader compares strings, not Booleans.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CheckForUpdatesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCheckForUpdates
            End Get
        End Property
        
        ''' <summary>
        ''' Harness stores "Yes" here with SetValue("UseProxyServer", ...); the column itself
        ''' accepts any text.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UseProxyServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseProxyServer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProxyAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyAddress
            End Get
        End Property
        
        ''' <summary>
        ''' The port is kept as text: Harness's CStr(Port) turns 8080 into "8080", so a reader must
        ''' convert it back to a number.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProxyPortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyPort
            End Get
        End Property
        
        ''' <summary>
        ''' No DefaultValue is given, so a new row holds DBNull in this column until it is set,
        ''' which GetValue returns as an empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProxyUsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyUsername
            End Get
        End Property
        
        ''' <summary>
        ''' The column stores whatever String SetValue gives it, with no expression or conversion,
        ''' so any encoding of the password is the caller's to apply and undo.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProxyPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyPassword
            End Get
        End Property
        
        ''' <summary>
        ''' ProxyDomain is index 7, the last of the six proxy columns, which InitClass adds in a row
        ''' from index 2 to 7.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProxyDomainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyDomain
            End Get
        End Property
        
        ''' <summary>
        ''' Holds "Never", "AtStart" or "Per1Hour", the Tag of the update choice that MainWindow
        ''' saved; any other text leaves no choice checked when the window loads.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TimeBetweenChangesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimeBetweenChanges
            End Get
        End Property
        
        ''' <summary>
        ''' Style is index 9; an index used to reach a later column would shift if a column were
        ''' inserted before it in InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStyle
            End Get
        End Property
        
        ''' <summary>
        ''' Location is index 10. With MappingType.Element, WriteXml writes it as a child element
        ''' named Location of the settings row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocation
            End Get
        End Property
        
        ''' <summary>
        ''' DrawBorder is index 11 and, like the other flags here, String rather than Boolean.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DrawBorderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDrawBorder
            End Get
        End Property
        
        ''' <summary>
        ''' Scale is index 12; its value is text, so any number in it has to be parsed by the
        ''' reader.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ScaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScale
            End Get
        End Property
        
        ''' <summary>
        ''' RandomComics is index 13; it has no default, so an unset value reads back as an empty
        ''' string through GetValue.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RandomComicsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRandomComics
            End Get
        End Property
        
        ''' <summary>
        ''' PreserveWallpaper is index 14, the first of the five columns that end the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PreserveWallpaperColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreserveWallpaper
            End Get
        End Property
        
        ''' <summary>
        ''' StartingWallpaper is index 15; it takes text of any length, since MaxLength is left at
        ''' its default of -1.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StartingWallpaperColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStartingWallpaper
            End Get
        End Property
        
        ''' <summary>
        ''' StartingWallpaperTile is index 16, right after StartingWallpaper, and is bound by its
        ''' own name in InitVars.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StartingWallpaperTileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStartingWallpaperTile
            End Get
        End Property
        
        ''' <summary>
        ''' StartingWallpaperStyle is index 17; its name is separate from the Style column at index
        ''' 9.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StartingWallpaperStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStartingWallpaperStyle
            End Get
        End Property
        
        ''' <summary>
        ''' DisableXPDropShadows is the last column, index 18, so the table has 19 columns in all.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DisableXPDropShadowsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisableXPDropShadows
            End Get
        End Property
        
        ''' <summary>
        ''' Binds each field to the column of the same name already in Columns instead of creating
        ''' it; a name not present gives Nothing, and the matching property then returns Nothing
        ''' too.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnShowSplashScreen = MyBase.Columns("ShowSplashScreen")
            Me.columnCheckForUpdates = MyBase.Columns("CheckForUpdates")
            Me.columnUseProxyServer = MyBase.Columns("UseProxyServer")
            Me.columnProxyAddress = MyBase.Columns("ProxyAddress")
            Me.columnProxyPort = MyBase.Columns("ProxyPort")
            Me.columnProxyUsername = MyBase.Columns("ProxyUsername")
            Me.columnProxyPassword = MyBase.Columns("ProxyPassword")
            Me.columnProxyDomain = MyBase.Columns("ProxyDomain")
            Me.columnTimeBetweenChanges = MyBase.Columns("TimeBetweenChanges")
            Me.columnStyle = MyBase.Columns("Style")
            Me.columnLocation = MyBase.Columns("Location")
            Me.columnDrawBorder = MyBase.Columns("DrawBorder")
            Me.columnScale = MyBase.Columns("Scale")
            Me.columnRandomComics = MyBase.Columns("RandomComics")
            Me.columnPreserveWallpaper = MyBase.Columns("PreserveWallpaper")
            Me.columnStartingWallpaper = MyBase.Columns("StartingWallpaper")
            Me.columnStartingWallpaperTile = MyBase.Columns("StartingWallpaperTile")
            Me.columnStartingWallpaperStyle = MyBase.Columns("StartingWallpaperStyle")
            ' The names here must match those in InitClass exactly for every field to be bound.
            Me.columnDisableXPDropShadows = MyBase.Columns("DisableXPDropShadows")
        End Sub
        
        ''' <summary>
        ''' Creates the 19 columns once, in the order that fixes their indexes and the order of
        ''' their elements in the saved XML. Adding a name already in Columns throws
        ''' DuplicateNameException, so this must run on a table that lacks them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' The arguments are name, type, expression and mapping: with no expression the value
            ' is stored, not computed, and Element makes ReadXml fill it from an element named
            ' ShowSplashScreen.
            Me.columnShowSplashScreen = New Global.System.Data.DataColumn("ShowSplashScreen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' Add gives it index 0; each later Add takes the next index.
            MyBase.Columns.Add(Me.columnShowSplashScreen)
            Me.columnCheckForUpdates = New Global.System.Data.DataColumn("CheckForUpdates", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheckForUpdates)
            Me.columnUseProxyServer = New Global.System.Data.DataColumn("UseProxyServer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseProxyServer)
            Me.columnProxyAddress = New Global.System.Data.DataColumn("ProxyAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxyAddress)
            Me.columnProxyPort = New Global.System.Data.DataColumn("ProxyPort", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxyPort)
            Me.columnProxyUsername = New Global.System.Data.DataColumn("ProxyUsername", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxyUsername)
            Me.columnProxyPassword = New Global.System.Data.DataColumn("ProxyPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxyPassword)
            Me.columnProxyDomain = New Global.System.Data.DataColumn("ProxyDomain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxyDomain)
            ' This name must equal the text MainWindow passes to GetValue and SetValue; a row
            ' indexed with an unknown name throws ArgumentException.
            Me.columnTimeBetweenChanges = New Global.System.Data.DataColumn("TimeBetweenChanges", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimeBetweenChanges)
            Me.columnStyle = New Global.System.Data.DataColumn("Style", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStyle)
            Me.columnLocation = New Global.System.Data.DataColumn("Location", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocation)
            Me.columnDrawBorder = New Global.System.Data.DataColumn("DrawBorder", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDrawBorder)
            Me.columnScale = New Global.System.Data.DataColumn("Scale", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScale)
            Me.columnRandomComics = New Global.System.Data.DataColumn("RandomComics", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRandomComics)
            Me.columnPreserveWallpaper = New Global.System.Data.DataColumn("PreserveWallpaper", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreserveWallpaper)
            Me.columnStartingWallpaper = New Global.System.Data.DataColumn("StartingWallpaper", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartingWallpaper)
            Me.columnStartingWallpaperTile = New Global.System.Data.DataColumn("StartingWallpaperTile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartingWallpaperTile)
            Me.columnStartingWallpaperStyle = New Global.System.Data.DataColumn("StartingWallpaperStyle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartingWallpaperStyle)
            Me.columnDisableXPDropShadows = New Global.System.Data.DataColumn("DisableXPDropShadows", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' Added last, so it is written last in each saved row.
            MyBase.Columns.Add(Me.columnDisableXPDropShadows)
        End Sub
        
    End Class
    
End Class
