''' <summary>
''' One HTTP GET over HttpWebRequest. Start reports each state to the handler; with SetAsync(True)
''' it returns at once and the download runs on a pool thread.
''' </summary>
Public Class HttpRequest

    Private Request As Net.HttpWebRequest
    Private Response As Net.HttpWebResponse
    Private Handler As ReadRangeHandler
    Private IsAsync As Boolean
    Private TargetFile As String
    Private Content As String = String.Empty

    Public Sub New(ByVal Url As String)
        Dim Address As Uri = Nothing
        ' Only an absolute http URI gets a request; for https, relative or malformed text Request
        ' stays Nothing, so Download's call to GetResponse throws and the handler sees Failed.
        If Uri.TryCreate(Url, UriKind.Absolute, Address) AndAlso Address.Scheme = Uri.UriSchemeHttp Then
            Request = CType(Net.WebRequest.Create(Address), Net.HttpWebRequest)
        End If
    End Sub

    Public Function GetRequest() As Net.HttpWebRequest
        Return Request
    End Function

    Public Function GetResponse() As Net.HttpWebResponse
        Return Response
    End Function

    Public Function GetContent() As String
        Return Content
    End Function

    Public Sub SetHandler(ByVal Handler As ReadRangeHandler)
        Me.Handler = Handler
    End Sub

    Public Sub SetAsync(ByVal IsAsync As Boolean)
        Me.IsAsync = IsAsync
    End Sub

    Public Sub SetTargetFile(ByVal File As String)
        TargetFile = File
    End Sub

    Public Sub Start(ByVal State As Object)
        If IsAsync Then
            Threading.ThreadPool.QueueUserWorkItem(AddressOf Download, State)
        Else
            Download(State)
        End If
    End Sub

    Private Sub Report(ByVal State As DataSource, ByVal Position As Long, ByVal Length As Long)
        If Handler IsNot Nothing Then
            ' The percent uses integer division: 3000 of 8000 bytes gives 300000 \ 8000 = 37. A
            ' Length of 0, or the -1 that ContentLength holds when the server sends no length,
            ' gives 0.
            Handler(State, Position, Length, If(Length > 0, CInt(Position * 100 \ Length), 0))
        End If
    End Sub

    Private Sub Download(ByVal State As Object)
        Try
            Report(DataSource.Connecting, 0, 0)
            ' GetResponse throws a WebException for an error status such as 404 or 407, which ends
            ' in the last Catch as Failed.
            Response = CType(Request.GetResponse(), Net.HttpWebResponse)
            Report(DataSource.HeadersReceived, 0, Response.ContentLength)

            Dim Body As New IO.MemoryStream
            Dim Buffer(8191) As Byte
            Dim Count As Integer
            Using Stream As IO.Stream = Response.GetResponseStream()
                Do
                    Count = Stream.Read(Buffer, 0, Buffer.Length)
                    If Count > 0 Then
                        Body.Write(Buffer, 0, Count)
                        Report(DataSource.Receiving, Body.Length, Response.ContentLength)
                    End If
                Loop While Count > 0
            End Using
            Response.Close()
            ' Received and Completed pass the body length as both values, so the percent is 100
            ' even when ContentLength was unknown.
            Report(DataSource.Received, Body.Length, Body.Length)

            Dim Data As Byte() = Body.ToArray()
            ' The file is written before Content is set: if writing throws, Content keeps its old
            ' value and Failed is reported instead of Completed.
            If TargetFile <> String.Empty Then IO.File.WriteAllBytes(TargetFile, Data)
            Content = Text.Encoding.Default.GetString(Data)
            Report(DataSource.Completed, Body.Length, Body.Length)
        Catch e As Net.WebException When e.Status = Net.WebExceptionStatus.RequestCanceled
            Report(DataSource.Aborted, 0, 0)
        Catch
            Report(DataSource.Failed, 0, 0)
        End Try
    End Sub

End Class
