''' <summary>
''' Callback signature that receives a DataSource, processed and total counts, and a percentage.
''' </summary>
Public Delegate Sub ReadRangeHandler(ByVal State As DataSource, _
    ByVal TotalProcessed As Long, ByVal TotalToProcess As Long, ByVal CurrentPercentage As Integer)
