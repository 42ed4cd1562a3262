' Defines attributes that store a Boolean dashboard custom property as text and describe its
' changes in undo history, one for legend visibility and one for labels, plus a heatmap gradient
' palette that round-trips through JSON. The two attribute classes differ only in the wording of
' their history message.
Imports DevExpress.Dashboard
Imports DevExpress.DashboardCommon
Imports Newtonsoft.Json

Public Class ShowLegendCustomAttribute
    Inherits Attribute
    Implements ICustomPropertyHistoryAttribute(Of Boolean)
    Implements ICustomPropertyValueConverterAttribute(Of Boolean)

    Public Function ConvertToString(ByVal value As Boolean) As String Implements ICustomPropertyValueConverter(Of Boolean).ConvertToString
        Return value.ToString()
    End Function


    Public Function ConvertFromString(ByVal strValue As String) As Boolean Implements ICustomPropertyValueConverter(Of Boolean).ConvertFromString
        ' Boolean.TryParse accepts "True" or "false" in any case, but "yes", "1", empty or Nothing
        ' leave the value False, so unreadable text means the feature is off.
        Dim value As Boolean = False
        Boolean.TryParse(strValue, value)
        Return value
    End Function


    Public Function GetHistoryMessage(ByVal newValue As Boolean, ByVal oldValue As Boolean, ByVal dashboardItemName As String) As String Implements ICustomPropertyHistory(Of Boolean).GetHistoryMessage
        ' For newValue True and item "Chart 1" this gives "Enable legend visibility for Chart 1";
        ' oldValue does not affect the text.
        Return (If(newValue, "Enable", "Disable")) + " legend visibility for " + dashboardItemName
    End Function
End Class
Public Class ShowLabelsCustomAttribute
    Inherits Attribute
    Implements ICustomPropertyHistoryAttribute(Of Boolean)
    Implements ICustomPropertyValueConverterAttribute(Of Boolean)

    Public Function ConvertToString(ByVal value As Boolean) As String Implements ICustomPropertyValueConverter(Of Boolean).ConvertToString
        Return value.ToString()
    End Function


    Public Function ConvertFromString(ByVal strValue As String) As Boolean Implements ICustomPropertyValueConverter(Of Boolean).ConvertFromString
        Dim value As Boolean = False
        Boolean.TryParse(strValue, value)
        Return value
    End Function


    Public Function GetHistoryMessage(ByVal newValue As Boolean, ByVal oldValue As Boolean, ByVal dashboardItemName As String) As String Implements ICustomPropertyHistory(Of Boolean).GetHistoryMessage
        Return (If(newValue, "Enable", "Disable")) + " Show labels for the " + dashboardItemName
    End Function
End Class

''' <summary>
''' Colors palette for Heatmap
''' </summary>
Public Class GradientHeatmapPalette
    Inherits GradientPalette
    Public Function ToJson() As String
        Return JsonConvert.SerializeObject(Me)
    End Function
    Public Shared Function FromJson(ByVal json As String) As GradientHeatmapPalette
        Try
            ' MissingMemberHandling.Error makes any JSON property absent from the palette throw,
            ' so such input and malformed JSON both end in Nothing rather than a partial palette.
            Return JsonConvert.DeserializeObject(Of GradientHeatmapPalette)(json, New JsonSerializerSettings() With {.MissingMemberHandling = MissingMemberHandling.Error})
        Catch
            ' Callers must check for Nothing before using the result.
            Return Nothing
        End Try
    End Function

End Class
