Public Class MyDataGrid
    Inherits DataGrid

    ''' <summary>
    ''' Mono's DataGrid keeps its current table style when the new style has the same
    ''' MappingName, so the style is removed and added again once the data source is set.
    ''' </summary>
    Protected Overrides Sub OnDataSourceChanged(ByVal e As System.EventArgs)
        MyBase.OnDataSourceChanged(e)
        If Not DataSource Is Nothing And TableStyles.Count > 0 Then
            Dim Style As DataGridTableStyle = TableStyles(0)
            TableStyles.Remove(Style)
            TableStyles.Add(Style)
        End If
    End Sub

    ''' <summary>
    ''' Mono does not repaint a cell whose value a CurrentCellChanged handler sets, so the grid is
    ''' repainted once the handlers have run.
    ''' </summary>
    Protected Overrides Sub OnCurrentCellChanged(ByVal e As System.EventArgs)
        MyBase.OnCurrentCellChanged(e)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Mono's DataGrid uses its list manager on leaving, and that is Nothing until a data source
    ''' is set, so the grid leaves through the base class only while one is set.
    ''' </summary>
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        If Not DataSource Is Nothing Then MyBase.OnLeave(e)
    End Sub

End Class
