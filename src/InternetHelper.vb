''' <summary>
''' Fetches web pages synchronously on top of an asynchronous HttpRequest and reports whether the
''' machine is online. DownloadPage creates the request and lets ApplyProxy configure it from the
''' settings. It then registers HandleDownloadState as the callback, starts the request and pumps
''' Windows messages until the callback clears Downloader. Result carries either the body or an
''' "Error" marker from the callback back to DownloadPage. Downloader and Result are shared module
''' fields, so only one download may be in progress at a time. IsOnline is built on DownloadPage,
''' while ShowConnectionStatus asks wininet directly and tells the user in a message box.
''' </summary>
Friend Module InternetHelper

    ''' <summary>
    ''' Set while a download runs; the wait loop in DownloadPage polls it and treats Nothing as
    ''' finished.
    ''' </summary>
    Private Downloader As HttpRequest
    Private Result As String
    Private Cookie As String

    Private Declare Function InternetGetConnectedStateEx Lib "wininet.dll" (ByRef lpdwFlags As Integer, ByVal lpszConnectionName As String, ByVal dwNameLen As Short, ByVal dwReserved As Integer) As Integer

    Private Sub ParseHeaders(ByVal Headers As String)

        ' The search runs on a lower-cased copy so any capitalisation of the header name matches,
        ' and 11 is the length of "set-cookie:". Only the first Set-Cookie header is read. For
        ' "Set-Cookie: id=5; path=/", Start is 1 and Ende is 17, so Cookie becomes " id=5" with
        ' its leading space.
        Dim Start As Integer = InStr(1, Headers.ToLower, "set-cookie:", CompareMethod.Binary)

        If Start <> 0 Then
            Dim Ende As Integer = InStr(Start, Headers, ";", CompareMethod.Binary)
            ' If no ";" follows the header, Cookie keeps whatever value it had before.
            If Ende > 0 Then
                Cookie = Mid(Headers, Start + 11, Ende - Start - 11)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only Completed, Failed and Aborted set Result and drop Downloader, which ends the wait loop
    ''' in DownloadPage.
    ''' </summary>
    Public Sub HandleDownloadState(ByVal State As DataSource, ByVal Position As Long, ByVal Length As Long, ByVal Percentage As Integer)

        Select Case State
            ' Progress states need no action, and the position, length and percentage arguments
            ' are not used.
            Case DataSource.None, DataSource.Connecting, DataSource.Receiving, DataSource.Received
            Case DataSource.HeadersReceived
                ParseHeaders(Downloader.GetResponse().Headers.ToString())
            Case DataSource.Completed
                Result = Downloader.GetContent()
                Downloader = Nothing
            Case DataSource.Failed
                Result = "Error"
                Downloader = Nothing
            Case DataSource.Aborted
                Result = "Error"
                Downloader = Nothing
        End Select

    End Sub

    Public Function DownloadPage(ByVal Url As String, ByVal TargetFile As String) As String

        ' The download runs while Downloader is set. Failures are marked "Error" and turned into an
        ' empty string afterwards, as an empty body is.
        Result = String.Empty
        ' ApplyProxy works on the request of this new Downloader, so it has to be called after
        ' this line.
        Downloader = New HttpRequest(Url)
        ApplyProxy()

        ' If no request could be built, the body is skipped and the function returns Nothing. VB's
        ' = treats Nothing as equal to String.Empty, so IsOnline then reports offline.
        If Downloader.GetRequest() IsNot Nothing Then

            Downloader.SetHandler(AddressOf HandleDownloadState)
            Downloader.SetAsync(True)
            Downloader.GetRequest().UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1)"

            Downloader.SetTargetFile(TargetFile)
            Downloader.Start(Nothing)

            ' DoEvents keeps the window responsive while this loop spins until one of the final
            ' states clears Downloader.
            Do
                Application.DoEvents()
            Loop While Downloader IsNot Nothing

            If Result = "Error" Then
                Result = String.Empty
            End If

            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

            DownloadPage = Result
        End If

    End Function

    Private Sub ApplyProxy()

        If AppContext.Settings.GetValue("UseProxyServer") = "Yes" Then

            ' CInt raises an exception if the port setting is not numeric. The password setting is
            ' stored encrypted and is decrypted only to build the credential.
            Downloader.GetRequest().Proxy = New System.Net.WebProxy(AppContext.Settings.GetValue("ProxyAddress"), CInt(AppContext.Settings.GetValue("ProxyPort")))

            If AppContext.Settings.GetValue("ProxyDomain") <> String.Empty Then
                Downloader.GetRequest().Proxy.Credentials = New System.Net.NetworkCredential(AppContext.Settings.GetValue("ProxyUsername"), AppContext.Crypto.Decrypt(AppContext.Settings.GetValue("ProxyPassword")), AppContext.Settings.GetValue("ProxyDomain"))
            Else
                Downloader.GetRequest().Proxy.Credentials = New System.Net.NetworkCredential(AppContext.Settings.GetValue("ProxyUsername"), AppContext.Crypto.Decrypt(AppContext.Settings.GetValue("ProxyPassword")))
            End If

        End If

    End Sub

    Public Function ShowConnectionStatus() As Boolean

        Dim Flags As Integer
        Dim ConnectionDescription As String = Space(255)

        ' The call's return value overwrites Flags, so the message depends on the return code and
        ' not on the connection flags. Only a return of exactly 1 counts as connected. The
        ' 255-space buffer is passed with size 254, and Trim removes the unused padding.
        Flags = InternetGetConnectedStateEx(Flags, ConnectionDescription, 254, Nothing)

        ConnectionDescription = ConnectionDescription.Trim

        If Flags = 1 Then
            MsgBox("Connected to " & ConnectionDescription, MsgBoxStyle.Information, Nothing)
            Return True
        Else
            MsgBox("No Internet Connection anymore", MsgBoxStyle.Information, Nothing)
            Return False
        End If

    End Function

    Public Function IsOnline() As Boolean

        ' Any non-empty response counts as online; a failed, aborted or empty download gives an
        ' empty string.
        If DownloadPage("http://www.example.com/", String.Empty) = String.Empty Then
            IsOnline = False
        Else
            IsOnline = True
        End If

    End Function

End Module
