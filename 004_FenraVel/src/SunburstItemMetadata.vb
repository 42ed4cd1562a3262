' Describes the data bindings of a custom Sunburst dashboard item: one measure that supplies the
' values and a collection of dimensions that supplies the arguments. The class attributes supply
' the designer's caption, description, icon and empty-slot placeholders.
Imports DevExpress.DashboardCommon
Imports DevExpress.XtraTreeMap
<CustomItemDescription("Create a Sunburst dashboard item and insert it into the dashboard." & ControlChars.Lf & ControlChars.Lf & "The Sunburst combines a TreeMap and a Pie chart to visualize hierarchical data in a circular layout."), CustomItemImage("SunburstCustomItem.svg"), System.ComponentModel.DisplayName("Sunburst")> _
Public Class SunburstItemMetadata
    Inherits CustomItemMetadata

    ''' <summary>
    ''' This collection is created once per item and only exposed through the read-only Arguments,
    ''' so callers edit this instance rather than replace it.
    ''' </summary>
    Readonly _arguments As New DimensionCollection()

    <EmptyDataItemPlaceholder("Value")> _
    <System.ComponentModel.DisplayName("Value")> _
    Public Property Value As Measure
        Get
            Return GetPropertyValue(Of Measure)("Value")
        End Get
        Set(ByVal value As Measure)
            SetPropertyValue(value, "Value")
        End Set
    End Property
    <SupportInteractivity, SupportColoring> _
    <System.ComponentModel.DisplayName("Arguments")> _
    <EmptyDataItemPlaceholder("Argument")> _
    Public ReadOnly Property Arguments As DimensionCollection
        Get
            Return _arguments
        End Get
    End Property


End Class
