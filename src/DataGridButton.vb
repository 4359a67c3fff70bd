Namespace DataGridButton

    ''' <summary>
    ''' Handlers receive the button column as sender, and the event args give the grid row and the
    ''' column number of the button that was clicked.
    ''' </summary>
    Public Delegate Sub DataGridCellButtonClickEventHandler(ByVal sender As Object, ByVal e As DataGridCellButtonClickEventArgs)

    ''' <summary>
    ''' Holds the cell of a finished button click: RowIndex is the grid row, and ColIndex is the
    ''' column number the column was built with.
    ''' </summary>
    Public Class DataGridCellButtonClickEventArgs
        Inherits EventArgs

        Public RowIndex As Integer
        Public ColIndex As Integer

        Public Sub New(ByVal Row As Integer, ByVal Col As Integer)
            RowIndex = Row
            ColIndex = Col
        End Sub

    End Class

    ''' <summary>
    ''' A column that paints a push button in each of its cells. Its cells hold no value.
    ''' </summary>
    Public Class DataGridButtonColumn
        Inherits DataGridColumnStyle

        ''' <summary>
        ''' Raised only from HandleMouseUp, and only after a press and a release on the same cell of
        ''' this column.
        ''' </summary>
        Public Event CellButtonClicked As DataGridCellButtonClickEventHandler

        ''' <summary>
        ''' Compared with each hit test, so it must equal this style's position among the grid's
        ''' column styles, or presses on the button are never seen.
        ''' </summary>
        Private int_ColumnNum As Integer
        ' The row whose button is held down, or -1.
        Private int_PressedRow As Integer = -1

        Public Sub New(ByVal colNum As Integer)
            MyBase.New()
            int_ColumnNum = colNum
        End Sub

        ''' <summary>
        ''' Both mouse handlers take the grid as sender and must be attached to its MouseDown and
        ''' MouseUp events for the buttons to respond.
        ''' </summary>
        Public Sub HandleMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim Grid As DataGrid = sender
            Dim hti As DataGrid.HitTestInfo = Grid.HitTest(e.X, e.Y)

            ' A press on a header, a caption or another column leaves int_PressedRow unchanged.
            ' Invalidating just this cell makes Paint redraw it pushed.
            If hti.Type = DataGrid.HitTestType.Cell And hti.Column = int_ColumnNum Then
                int_PressedRow = hti.Row
                Grid.Invalidate(Grid.GetCellBounds(hti.Row, hti.Column))
            End If
        End Sub

        Public Sub HandleMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim Grid As DataGrid = sender
            Dim hti As DataGrid.HitTestInfo = Grid.HitTest(e.X, e.Y)
            Dim int_Row As Integer = int_PressedRow

            ' A release with no recorded press, such as one whose press began in another column,
            ' changes nothing.
            If int_Row = -1 Then
                Return
            End If
            ' The row is cleared before the repaint so the button draws raised again. The event
            ' fires only when the release lands on the pressed cell: a press on row 1 and a
            ' release on row 2 repaints row 1 and raises nothing.
            int_PressedRow = -1
            Grid.Invalidate(Grid.GetCellBounds(int_Row, int_ColumnNum))
            If hti.Type = DataGrid.HitTestType.Cell And hti.Column = int_ColumnNum And hti.Row = int_Row Then
                RaiseEvent CellButtonClicked(Me, New DataGridCellButtonClickEventArgs(int_Row, int_ColumnNum))
            End If
        End Sub

        ''' <summary>
        ''' The shorter overloads pass on to the seven-argument one. Brushes and alignment are not
        ''' used there.
        ''' </summary>
        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer)
            Paint(g, bounds, source, rowNum, Nothing, Nothing, False)
        End Sub

        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal alignToRight As Boolean)
            Paint(g, bounds, source, rowNum, Nothing, Nothing, alignToRight)
        End Sub

        ' The grid paints its cells through this overload.
        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
            ' Only the held button draws pushed, because every other row differs from
            ' int_PressedRow, which is -1 when nothing is held.
            If rowNum = int_PressedRow Then
                ControlPaint.DrawButton(g, bounds, ButtonState.Pushed)
            Else
                ControlPaint.DrawButton(g, bounds, ButtonState.Normal)
            End If
        End Sub

        ''' <summary>
        ''' Abort, Commit and Edit do nothing because the cells hold no value. Commit returns True
        ''' so the grid can always leave the cell.
        ''' </summary>
        Protected Overrides Sub Abort(ByVal rowNum As Integer)
        End Sub

        Protected Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean
            Return True
        End Function

        Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
        End Sub

        ''' <summary>
        ''' The column reports no size needs of its own: zero heights and an empty size.
        ''' </summary>
        Protected Overrides Function GetMinimumHeight() As Integer
            Return 0
        End Function

        Protected Overrides Function GetPreferredHeight(ByVal g As Graphics, ByVal value As Object) As Integer
            Return 0
        End Function

        Protected Overrides Function GetPreferredSize(ByVal g As Graphics, ByVal value As Object) As Size
            Return Size.Empty
        End Function

    End Class

End Namespace
