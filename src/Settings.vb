''' <summary>
''' The program's settings: the single row of SettingsDataset, kept in SettingsFile beside the
''' program. A value is read and set by its column's name.
''' </summary>
Partial Class Settings

    Public Function GetValue(ByVal Name As String) As String
        Dim Row As SettingsDatasetRow = GetSettingsTable().Rows(0)
        If Row.IsNull(Name) Then Return String.Empty
        Return CStr(Row(Name))
    End Function

    Public Sub SetValue(ByVal Name As String, ByVal Value As String)
        GetSettingsTable().Rows(0)(Name) = Value
    End Sub

    Public Sub Save()
        WriteXml(AppDomain.CurrentDomain.BaseDirectory & SettingsFile)
    End Sub

End Class
