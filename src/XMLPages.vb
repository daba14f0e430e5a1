''' <summary>
''' An XML file of records ("pages") of named values: each child element of the root is a page,
''' each of its child elements a value. One page at a time is the current one.
''' </summary>
Public Class XMLPages

    Private Const EmptyList As String = "<Pages/>"

    Private Document As New Xml.XmlDocument
    Private FileName As String
    Private Current As Integer

    ''' <summary>
    ''' A list that no file has been read into has no pages.
    ''' </summary>
    Public Sub New()
        Document.LoadXml(EmptyList)
    End Sub

    ''' <summary>
    ''' Reads File, or starts an empty list when there is no such file, and goes to the first page.
    ''' </summary>
    Public Sub OpenXMLFile(ByVal File As String)
        FileName = File
        Document = New Xml.XmlDocument
        If IO.File.Exists(File) Then
            Document.Load(File)
        Else
            Document.LoadXml(EmptyList)
        End If
        Current = 0
    End Sub

    Public Sub MoveToTheFirstPage()
        Current = 0
    End Sub

    Public Sub MoveToTheNextPage()
        Current = Current + 1
    End Sub

    Public ReadOnly Property NumberOfPages() As Integer
        Get
            Return Pages.Count
        End Get
    End Property

    Private ReadOnly Property Pages() As Xml.XmlNodeList
        Get
            Return Document.DocumentElement.SelectNodes("*")
        End Get
    End Property

    ''' <summary>
    ''' The current page's value of Key, or "" when it has none or there is no current page.
    ''' </summary>
    Public Function ReadXMLValue(ByVal Key As String) As String
        If Current >= NumberOfPages Then Return String.Empty
        Dim Value As Xml.XmlElement = Pages(Current)(Key)
        If Value Is Nothing Then Return String.Empty
        Return Value.InnerText
    End Function

    ''' <summary>
    ''' Goes to the first page whose Key is Value. Without one, no page is current.
    ''' </summary>
    Public Function ExistsSite(ByVal Key As String, ByVal Value As String) As Boolean
        For Current = 0 To NumberOfPages - 1
            If ReadXMLValue(Key) = Value Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Adds a page holding Key = Value and makes it the current one.
    ''' </summary>
    Public Sub AddXMLValue(ByVal Key As String, ByVal Value As String)
        Document.DocumentElement.AppendChild(Document.CreateElement("Page"))
        Current = NumberOfPages - 1
        WriteXMLValue(Key, Value)
    End Sub

    Public Sub WriteXMLValue(ByVal Key As String, ByVal Value As String)
        Dim Page As Xml.XmlElement = Pages(Current)
        If Page(Key) Is Nothing Then Page.AppendChild(Document.CreateElement(Key))
        Page(Key).InnerText = Value
    End Sub

    Public Sub WriteXML()
        Document.Save(FileName)
    End Sub

End Class
