Partial Class Form9_chart
    ''' <summary>
    ''' Repaints the preview chart, so ChartControl1_CustomDrawSeriesPoint draws the labels with the
    ''' percentage option (CheckBox4) as it now stands.
    ''' </summary>
    Sub performch()
        ChartControl1.Refresh()
    End Sub
End Class
