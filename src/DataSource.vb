''' <summary>
''' The states that a download reports to its ReadRangeHandler, in the order they are reached.
''' </summary>
Public Enum DataSource
    None
    Connecting
    HeadersReceived
    Receiving
    Received
    Completed
    Failed
    Aborted
End Enum
