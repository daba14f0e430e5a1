''' <summary>
''' Facts about the system the program runs on.
''' </summary>
Friend Module PlatformInfo

    ''' <summary>
    ''' True on Windows XP (NT 5.1) or later with visual styles on.
    ''' </summary>
    Public Function HasXPStyle() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version >= New Version(5, 1) AndAlso Application.RenderWithVisualStyles
    End Function

End Module
