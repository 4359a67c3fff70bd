''' <summary>
''' Form1 draws a radar-style web chart on Panel1 from a grid of ratings, with one filled polygon
''' per solution plus criteria titles and optional colour captions. The radio buttons and text boxes
''' set the number of criteria, levels and solutions, and each change calls ChangeDataTable to
''' rebuild the bound DataTable, its table style and the WebFormat entries. The chart is rebuilt
''' only when Panel2 finishes sliding down in TimerEventProcessor, in this order: lay out MidPoint
''' and band thickness, build MainWeb with WebPoints, read the ratings into SolPoint, then generate
''' titles and captions. That handler then sets one-shot Draw flags and refreshes Panel1, and
''' Panel1_Paint draws each flagged layer and clears its flag. Saving to a bitmap and copying to the
''' clipboard set the same flags and run Panel1's paint handlers into an off-screen bitmap.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Code "
    ''' <summary>
    ''' One row per solution: column 0 holds the solution name, columns 1 to NoOfPoints hold ratings
    ''' as text, and column NoOfPoints + 1 backs the Format button column.
    ''' </summary>
    Private SolutionDataTable As New DataTable
    Private MousePos As New Point
    ''' <summary>
    ''' DrawWeb and the three flags below are one-shot requests: Panel1_Paint draws a layer only
    ''' while its flag is True and then resets it, so a repaint with no flags set draws no chart.
    ''' </summary>
    Private DrawWeb As Boolean = False
    Private DrawSols As Boolean = False
    Private DrawTitles As Boolean = False
    Private DrawCaptions As Boolean = False
    ''' <summary>
    ''' Number of criteria, which is also the number of spokes, the polygon vertices per solution
    ''' and the criteria columns in the grid.
    ''' </summary>
    Private NoOfPoints As Integer
    ''' <summary>
    ''' Spacing between rings, passed to WebPoints; the layout code recomputes it as the available
    ''' half-height or half-width divided by (levels + 3).
    ''' </summary>
    Private ft_BandThickness As Single = 30
    Private int_NoOfLevels As Integer
    Private int_NoOfSolutions As Integer
    ''' <summary>
    ''' Direction for the MyTimer slide of Panel2: True moves it up and grows it, False moves it
    ''' down and shrinks it. bol_Grow2 does the same for Panel3 with MyTimer2.
    ''' </summary>
    Private bol_Grow As Boolean = True
    Private bol_Grow2 As Boolean = True
    ''' <summary>
    ''' Filled by WebPoints and indexed (level, point, coordinate), where coordinate 0 is X and 1 is
    ''' Y; the code reads levels from 0 up to int_NoOfLevels + 1.
    ''' </summary>
    Private MainWeb As Array
    ''' <summary>
    ''' Holds one Point array per solution row, in row order, so item i pairs with WebFormat(i) when
    ''' filling the polygon.
    ''' </summary>
    Private SolPoint As New ArrayList
    Private MidPoint As New Point
    ''' <summary>
    ''' Last current grid cell, compared in DataGrid1_CurrentCellChanged to detect a move and to
    ''' know which cell to validate.
    ''' </summary>
    Private OldRow As Integer = 0
    Private OldCol As Integer = 0
    ''' <summary>
    ''' While False, DataGrid1_CurrentCellChanged ignores cell changes, so validation is not
    ''' re-entered while ValidateOld writes cells.
    ''' </summary>
    Private AlTableEdit As Boolean = True

#End Region

#Region " Web Drawing Code"
    ''' <summary>
    ''' The whole drawing uses state prepared elsewhere: MainWeb, SolPoint, WebFormat titles and
    ''' captions, and MidPoint. Layers are painted in order (web, solution polygons, titles,
    ''' captions), so later layers cover earlier ones.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

        'Called whenever the Panel1 is resized, refreshed or a redraw is requested

        Dim int_Level As Integer
        Dim int_SolutionCount As Integer
        Dim int_Point As Integer
        Dim Pen_Web As Pen
        Dim SolBrush As SolidBrush


        'This region checks to see if the web is to be drawn
        If DrawWeb = True Then

            'Set the pen colour in which the web is drawn
            Pen_Web = New Pen(Color.Black)

            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' Draws rings 0 to int_NoOfLevels - 1 by joining consecutive points of each level.
            For int_Level = 0 To int_NoOfLevels - 1
                For int_Point = 0 To NoOfPoints - 2

                    e.Graphics.DrawLine(Pen_Web, MainWeb(int_Level, int_Point, 0), MainWeb(int_Level, int_Point, 1), MainWeb(int_Level, int_Point + 1, 0), MainWeb(int_Level, int_Point + 1, 1))

                Next

                ' After the inner For ends, int_Point has stepped one past NoOfPoints - 2, to
                ' NoOfPoints - 1, so this closes the ring from the last point back to point 0.
                ' With 5 points the loop draws 0-1, 1-2, 2-3 and 3-4, and this line draws 4-0.
                e.Graphics.DrawLine(Pen_Web, MainWeb(int_Level, int_Point, 0), MainWeb(int_Level, int_Point, 1), MainWeb(int_Level, 0, 0), MainWeb(int_Level, 0, 1))

            Next

            ' Spokes run from MidPoint to the points of level int_NoOfLevels, one level beyond the
            ' outermost ring drawn above.
            For int_Point = 0 To NoOfPoints - 1

                e.Graphics.DrawLine(Pen_Web, MidPoint.X, MidPoint.Y, MainWeb(int_NoOfLevels, int_Point, 0), MainWeb(int_NoOfLevels, int_Point, 1))

            Next int_Point

            'Dispose of the pen
            Pen_Web.Dispose()

            DrawWeb = False

        End If

        'This region checks if any solutions are to be drawn
        'Based on how many solutions required and their respective colours.
        If DrawSols = True Then

            ' SolDisplayColor is turned into a colour with Color.FromArgb, and each polygon is
            ' filled from the SolPoint array of the same index.
            For int_SolutionCount = 0 To int_NoOfSolutions - 1

                'Select Colour
                SolBrush = New SolidBrush(Color.FromArgb(WebFormat(int_SolutionCount).SolDisplayColor))

                e.Graphics.FillPolygon(SolBrush, SolPoint.Item(int_SolutionCount))

                SolBrush.Dispose()

                'Reset the boolean
                DrawSols = False

            Next int_SolutionCount

        End If

        'This region checks if titles for the criteria need to be drawn
        'If so they go abouts the diagram in their respective locations
        If DrawTitles = True Then

            ' Only WebFormat(0) carries the title list, which GenerateTitles stores there; each
            ' title is drawn at its precomputed top-left location in Label1's font.
            Dim TitleLocations As New ArrayList
            Dim SolBrush2 As New SolidBrush(Color.Black)
            Dim AllTitles As New Titles
            Dim int_LocCount As Integer

            TitleLocations = WebFormat(0).TitleLocations
            For int_LocCount = 0 To TitleLocations.Count - 1
                AllTitles = TitleLocations(int_LocCount)
                e.Graphics.DrawString(AllTitles.sz_Title, Label1.Font, SolBrush2, AllTitles.Pt_Location.X, AllTitles.Pt_Location.Y)
            Next

            SolBrush2.Dispose()
            DrawTitles = False
        End If

        'This region checks if the user wants caredinal captions to be drawn
        If DrawCaptions = True Then
            ' Measurements use a Graphics made from the form itself rather than e.Graphics, so
            ' text sizes come from the screen even when painting into a saved bitmap.
            Dim SolBrush4 As New SolidBrush(Color.Black)
            Dim int_CapCount As Integer
            Dim GWF As Graphics = Me.CreateGraphics
            Dim Precise As SizeF
            Dim SolutionCapt As New SolutionOptions

            For int_CapCount = 0 To int_NoOfSolutions - 1
                SolutionCapt = WebFormat(int_CapCount)
                Precise = GWF.MeasureString(SolutionCapt.SolName, Label1.Font)
                Dim SolBrush3 As New SolidBrush(Color.FromArgb(SolutionCapt.SolDisplayColor))
                ' The colour key is a square whose side equals the measured text height of the
                ' solution name.
                e.Graphics.FillRectangle(SolBrush3, New RectangleF(SolutionCapt.Pt_SolCaptions.X, SolutionCapt.Pt_SolCaptions.Y, Precise.Height, Precise.Height))
                SolBrush3.Dispose()
                ' The label starts one and a third text heights to the right of the square's left
                ' edge. For a height of 15, that is a 15 by 15 square followed by "= name" at X +
                ' 20.
                e.Graphics.DrawString("= " + SolutionCapt.SolName, Label1.Font, SolBrush4, SolutionCapt.Pt_SolCaptions.X + (Precise.Height + (Precise.Height / 3)), SolutionCapt.Pt_SolCaptions.Y)

            Next
            GWF.Dispose()
            SolBrush4.Dispose()
            DrawCaptions = False
        End If
    End Sub

    ''' <summary>
    ''' The Tick handlers are attached once here; the MouseMove handlers later only start and stop
    ''' the timers and set the direction flags.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'On loading the form attach the timers which will animate the sliding tabs
        AddHandler MyTimer.Tick, New EventHandler(AddressOf TimerEventProcessor)
        AddHandler MyTimer2.Tick, New EventHandler(AddressOf TimerEventProcessor2)

        'Set the initial midpoint of the web
        MidPoint.Y = (Me.Height - PictureBox1.Height) / 2
        MidPoint.X = Me.Width / 2

    End Sub

    ''' <summary>
    ''' Runs only when a chart can exist (more than 2 points and more than 2 levels). It moves
    ''' MidPoint and rebuilds MainWeb with the current band thickness but sets no Draw flag and does
    ''' not refresh, so SolPoint and the titles keep their old coordinates until the next rebuild.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        'On resizing of the form recalculate the workspace midpoints 
        If NoOfPoints > 2 And int_NoOfLevels > 2 Then
            MidPoint.Y = (Me.Height - PictureBox1.Height) / 2
            MidPoint.X = Me.Width / 2

            'Update the the web to cope with sizing changes
            MainWeb = WebPoints(NoOfPoints, MidPoint, ft_BandThickness, int_NoOfLevels)
        End If

    End Sub

#End Region

#Region " Panel handlers"

    ''' <summary>
    ''' Each tick moves Panel3 by 5 pixels. Growing from -82 it passes -7 and stops at -2, the first
    ''' value not below -3; shrinking from -2 it reaches -77, then -82, where it stops.
    ''' </summary>
    Private Sub TimerEventProcessor2(ByVal myObject As Object, _
                                ByVal myEventArgs As EventArgs)

        If bol_Grow2 Then
            If Panel3.Top < -3 Then
                Panel3.Top = Panel3.Top + 5
                Cursor.Current = Cursors.PanSouth
            Else
                MyTimer2.Stop()
                Cursor.Current = Cursors.Default
            End If
        Else
            If Panel3.Top > -81 Then
                Panel3.Top = Panel3.Top - 5
            Else
                ' Snaps to -82 so the retracted position does not depend on where the 5-pixel
                ' steps ended.
                Panel3.Top = -82
                MyTimer2.Stop()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moving up shifts Top and Height by 5 in opposite directions, which keeps Panel2's bottom
    ''' edge fixed while it grows. The chart rebuild happens only on the tick that completes the
    ''' downward slide.
    ''' </summary>
    Private Sub TimerEventProcessor(ByVal myObject As Object, _
                                    ByVal myEventArgs As EventArgs)

        'Determine if the second panel is to be moved up of down
        If bol_Grow Then
            ' 272 is the highest Top this slide reaches; the last step leaves Top at 272 or just
            ' below it.
            If Panel2.Top > 272 Then
                'Move panel up
                Panel2.Top = Panel2.Top - 5
                Panel2.Height = Panel2.Height + 5
                Cursor.Current = Cursors.PanNorth
            Else
                'Stop the timer from ticking so moving causes no further movement
                MyTimer.Stop()
                Cursor.Current = Cursors.Default
            End If
        Else
            'The panel is to be moved down
            If Panel2.Top < Panel1.Height Then
                ' Shrinking mirrors the growth, until Top reaches Panel1's height.
                Panel2.Top = Panel2.Top + 5
                Panel2.Height = Panel2.Height - 5
            Else
                'Stop the timer from ticking so moving causes no further movement
                Panel2.Top = Panel1.Height
                ' Parks Panel2 just below Panel1 with a 32-pixel strip left, which is what the
                ' mouse handlers use to pull it back up.
                Panel2.Height = 32
                MyTimer.Stop()

                'Refresh the Panel1 diagram
                If NoOfPoints > 2 And int_NoOfLevels > 2 Then
                    ' When captions are on, space is kept for them beside or below the web.
                    ' Otherwise the web is centred in the area left after subtracting
                    ' PictureBox1's height twice.
                    If ChxBoxCaption.Checked Then
                        'Calulate size of string for resposive design purposes
                        Dim GWF As Graphics = Me.CreateGraphics
                        ' This fixed sample string's measured height sets the caption row height,
                        ' and its width sets the width reserved for side captions.
                        Dim Precise As SizeF = GWF.MeasureString("Environmental load test", Label1.Font)
                        ' The index is set to 0 just before the Select, so this path takes Case 0;
                        ' Cases 1 to 3 match the caption layouts in GenerateCaptions.
                        CmbBox1.SelectedIndex = 0
                        Select Case CmbBox1.SelectedIndex()
                            Case 0
                                ' Captions sit three to a row, so RowCount is the number of
                                ' solutions divided by 3, rounded up. Int truncates, so 7
                                ' solutions give 2.33 and then 3 rows, while 6 give exactly 2.
                                Dim RowCount As Single = int_NoOfSolutions / 3
                                Dim int_Deduction As Integer
                                If RowCount <> Int(RowCount) Then
                                    RowCount = Int(RowCount + 1)
                                End If
                                ' Each caption row takes two text heights plus one extra. With 3
                                ' rows and a text height of 15, (3 * 2 + 1) * 15 = 105 pixels are
                                ' removed from the chart height.
                                int_Deduction = ((RowCount * 2) + 1) * Precise.Height
                                MidPoint.Y = (Me.Height - PictureBox1.Height - PictureBox1.Height - int_Deduction) / 2
                                MidPoint.X = Me.Width / 2
                                ft_BandThickness = MidPoint.Y / (int_NoOfLevels + 3)
                            ' Captions above the chart: the same deduction is reserved at the top,
                            ' so MidPoint moves down by it and the ring spacing is based on the
                            ' remaining half-height.
                            Case 1
                                Dim RowCount As Single = int_NoOfSolutions / 3
                                Dim int_Deduction As Integer

                                If RowCount <> Int(RowCount) Then
                                    RowCount = Int(RowCount + 1)
                                End If

                                int_Deduction = ((RowCount * 2) + 1) * Precise.Height
                                MidPoint.Y = int_Deduction + (Me.Height - PictureBox1.Height - PictureBox1.Height - int_Deduction) / 2
                                MidPoint.X = Me.Width / 2
                                ft_BandThickness = (Me.Height - PictureBox1.Height - PictureBox1.Height - int_Deduction) / 2 / (int_NoOfLevels + 3)
                            ' Captions to the left: the reserved width is three text heights plus
                            ' the sample string's width, and MidPoint.X is pushed right by it.
                            Case 2
                                Dim int_Width_Deduction As Integer
                                int_Width_Deduction = (Precise.Height * 3) + Precise.Width
                                MidPoint.Y = (Me.Height - PictureBox1.Height - PictureBox1.Height) / 2
                                MidPoint.X = ((Me.Width - int_Width_Deduction) / 2) + int_Width_Deduction
                                ft_BandThickness = ((Me.Width - int_Width_Deduction) - (int_Width_Deduction / 2)) / 2 / (int_NoOfLevels + 3)
                            ' Captions to the right: the same width is reserved but MidPoint.X
                            ' stays in the left part.
                            Case 3
                                Dim int_Width_Deduction As Integer
                                int_Width_Deduction = (Precise.Height * 3) + Precise.Width
                                MidPoint.Y = (Me.Height - PictureBox1.Height - PictureBox1.Height) / 2
                                MidPoint.X = (Me.Width - int_Width_Deduction) / 2
                                ft_BandThickness = ((Me.Width - int_Width_Deduction) - (int_Width_Deduction / 2)) / 2 / (int_NoOfLevels + 3)
                        End Select
                        GWF.Dispose()
                    Else
                        MidPoint.Y = (Me.Height - PictureBox1.Height - PictureBox1.Height) / 2
                        MidPoint.X = Me.Width / 2
                        ft_BandThickness = MidPoint.Y / (int_NoOfLevels + 3)
                    End If

                    ' MainWeb has to be rebuilt before ObtainDataGridValues and GenerateTitles,
                    ' because both read web coordinates from it.
                    MainWeb = WebPoints(NoOfPoints, MidPoint, ft_BandThickness, int_NoOfLevels)
                    DrawWeb = True


                    'Draw the solutions onto the Panel1 based upon the values in the DataGrid
                    If int_NoOfSolutions > 0 Then
                        ' Moving the current cell raises DataGrid1_CurrentCellChanged, which
                        ' validates the last edited rating cell before the table is read.
                        DataGrid1.CurrentCell = New DataGridCell(0, 0)
                        ObtainDataGridValues()
                        DrawSols = True
                        ' GenerateTitles writes into WebFormat(0) and GenerateCaptions into every
                        ' WebFormat entry, so both need int_NoOfSolutions > 0, which this block
                        ' checks.
                        GenerateTitles()
                        DrawTitles = True
                        If ChxBoxCaption.Checked Then
                            GenerateCaptions()
                            DrawCaptions = True
                        End If

                    End If

                    'Redraw the web
                    Panel1.Refresh()

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Hovering the top panel or its picture box slides Panel3 down by starting MyTimer2 in grow
    ''' mode.
    ''' </summary>
    Private Sub Panel3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseMove

        If Panel3.Top > -83 Then
            MyTimer2.Start()
            bol_Grow2 = True
        End If

    End Sub

    Private Sub PB2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        If Panel3.Top > -83 Then
            MyTimer2.Start()
            bol_Grow2 = True
        End If
    End Sub

    ''' <summary>
    ''' Hovering Panel2, PictureBox1 or GroupBox1 while Panel2 is below Top 100 starts the upward
    ''' slide.
    ''' </summary>
    Private Sub Panel2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove

        If Panel2.Top > 100 Then
            'Start the timer
            MyTimer.Start()
            bol_Grow = True
        End If

    End Sub

    ''' <summary>
    ''' Moving over the chart area retracts both sliding panels. Panel2 finishing its retraction is
    ''' what triggers the chart rebuild in TimerEventProcessor.
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove

        If Panel2.Top < Panel1.Height Then
            'Start the timer
            MyTimer.Start()
            'Set move to grow
            bol_Grow = False

        End If

        ' Panel3 rests at -82 when fully retracted, so the upward slide is started only while it
        ' is below that position.
        If Panel3.Top > -82 Then
            MyTimer2.Start()
            bol_Grow2 = False
        End If

    End Sub

    Private Sub PB1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        If Panel2.Top > 100 Then
            'Start the timer
            MyTimer.Start()
            bol_Grow = True

        End If


    End Sub

    Private Sub GB1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox1.MouseMove

        If Panel2.Top > 100 Then
            'Start the timer
            MyTimer.Start()
            bol_Grow = True
        End If


    End Sub

#End Region

#Region " Datagrid Code"

#Region "DataTable Code"
    ''' <summary>
    ''' Rebuilds the grid from scratch for the current NoOfPoints, int_NoOfLevels and
    ''' int_NoOfSolutions. Any change to one of these counts resets every rating to "0", discards
    ''' each solution's WebFormat settings and restores default column headers.
    ''' </summary>
    Private Sub ChangeDataTable()

        'Changes the data table to match the specifications of the user

        'setup data grid for solutions criteria table
        Dim TblStyle As New DataGridTableStyle
        Dim DC As New DataGridTextBoxColumn
        Dim DC2 As New DataColumn
        Dim DB1 As DataGridButton.DataGridButtonColumn = Nothing
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim Width As Integer
        Dim RowArray() As Object

        'Clear datagrid
        While SolutionDataTable.Columns.Count <> 0
            SolutionDataTable.Columns.RemoveAt(0)
        End While

        SolutionDataTable.Rows.Clear()
        DataGrid1.DataSource = Nothing
        WebFormat.Clear()

        ' A levels or solutions choice can arrive before any points choice, so the grid falls back
        ' to 3 criteria.
        If NoOfPoints = 0 Then
            NoOfPoints = 3
        End If

        'Get table style
        TblStyle.MappingName = SolutionDataTable.TableName
        TblStyle.AllowSorting = False

        'Add table columns - solution name
        DC2.ColumnName = "Solutions"
        DC2.DataType = System.Type.GetType("System.String")

        With DC
            .MappingName = "Solutions"
            .HeaderText = "Solution compared"
            .Width = 100
        End With
        TblStyle.GridColumnStyles.Add(DC)
        SolutionDataTable.Columns.Add(DC2)
        ' The width left after subtracting 104 pixels (the first column is 100 wide) is split
        ' evenly among the criteria columns and the Format column. For a grid 504 wide with 4
        ' criteria, (504 - 104) / 5 = 80 pixels each.
        Width = ((DataGrid1.Width - 104) / (NoOfPoints + 1))
        For i = 0 To NoOfPoints - 1

            Dim DCI As New DataGridTextBoxColumn
            Dim DC4 As New DataColumn

            DC4.ColumnName = "Criterias" & (i + 1)
            DC4.DataType = System.Type.GetType("System.String")

            With DCI
                .MappingName = "Criterias" & (i + 1)
                .HeaderText = "Criteria " & (i + 1)
                .Width = Width
                .Alignment = HorizontalAlignment.Center
            End With
            TblStyle.GridColumnStyles.Add(DCI)
            SolutionDataTable.Columns.Add(DC4)

        Next

        'Add table columns - formatting button
        Dim DC5 As New DataColumn
        DC5.ColumnName = "Edit"
        SolutionDataTable.Columns.Add(DC5)

        ' The last table's Format column stops listening to the grid.
        If DataGrid1.TableStyles.Count > 0 Then
            DB1 = DataGrid1.TableStyles(0).GridColumnStyles("Edit")
            RemoveHandler DataGrid1.MouseDown, AddressOf DB1.HandleMouseDown
            RemoveHandler DataGrid1.MouseUp, AddressOf DB1.HandleMouseUp
        End If
        ' The argument is the Format column's grid index, NoOfPoints + 1: Solutions is column 0
        ' and the criteria are columns 1 to NoOfPoints.
        DB1 = New DataGridButton.DataGridButtonColumn(NoOfPoints + 1)
        With DB1
            .MappingName = "Edit"
            .HeaderText = "Format"
            .Width = Width
            .Alignment = HorizontalAlignment.Center
        End With
        AddHandler DB1.CellButtonClicked, New EcoConcept.DataGridButton.DataGridCellButtonClickEventHandler(AddressOf HandleCellButtonClick)
        AddHandler DataGrid1.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf DB1.HandleMouseDown)
        AddHandler DataGrid1.MouseUp, New System.Windows.Forms.MouseEventHandler(AddressOf DB1.HandleMouseUp)
        TblStyle.GridColumnStyles.Add(DB1)

        TblStyle.RowHeadersVisible = False
        TblStyle.AlternatingBackColor = Color.LightGreen
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(TblStyle)

        ' RowArray holds the name plus NoOfPoints ratings; the Edit column gets no value.
        ReDim RowArray(NoOfPoints)
        'Add rows to datagrids

        For k = 0 To int_NoOfSolutions - 1
            RowArray(0) = "Solution " & k + 1
            For j = 1 To NoOfPoints
                RowArray(j) = "0"
            Next

            If NoOfPoints > 0 Then
                MainWeb = WebPoints(NoOfPoints, MidPoint, ft_BandThickness, int_NoOfLevels)
                ' One WebFormat entry is added per row, in row order, so WebFormat(k) describes
                ' the solution in row k.
                WebFormat.Add(SetupDefaults(k))
            End If
            SolutionDataTable.Rows.Add(RowArray)
        Next
        TblStyle = Nothing

        'Bind datagrids to datasource
        ' The new table starts at its first cell, so no cell of the old table is checked later.
        OldRow = 0
        OldCol = 0
        DataGrid1.DataSource = SolutionDataTable


        Dim cm As CurrencyManager = _
      Me.BindingContext(DataGrid1.DataSource, DataGrid1.DataMember)
        Dim dv As DataView = cm.List
        ' Blocking the grid's new-row line keeps the row count equal to int_NoOfSolutions and to
        ' the number of WebFormat entries that the drawing code indexes in parallel.
        dv.AllowNew = False
        dv.ApplyDefaultSort = False

    End Sub

    ''' <summary>
    ''' Reacts only to clicks in the Format column. It records the clicked row in int_Format before
    ''' showing SolutionFormat under the same MDI parent as this form.
    ''' </summary>
    Private Sub HandleCellButtonClick(ByVal sender As Object, ByVal e As EcoConcept.DataGridButton.DataGridCellButtonClickEventArgs)


        If NoOfPoints + 1 = e.ColIndex Then
            If NoOfPoints > 0 And DoubleClickNo = False Then

                'Code which loads the solution format form when grid edit button is clicked

                Dim FormatWindow As New SolutionFormat
                With FormatWindow
                    .MdiParent = Me.MdiParent
                    .AutoScale = False
                    .Anchor = AnchorStyles.None
                    int_Format = e.RowIndex
                    ' While DoubleClickNo is True, further Format clicks open no second
                    ' SolutionFormat.
                    DoubleClickNo = True
                    .Show()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only criteria cells are validated. Leaving the name column (0) or the Format column
    ''' (NoOfPoints + 1) just records the new position.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged

        'Checks if the cell has changed. Also checks if the validation handler for the table has been enabled
        'This allows for the program to programatically set new cells.
        If OldCol <> DataGrid1.CurrentCell.ColumnNumber Or OldRow <> DataGrid1.CurrentCell.RowNumber Then
            If AlTableEdit Then
                'If the cell is not the first in the row then validate the content
                If OldCol <> 0 And OldCol <> NoOfPoints + 1 Then
                    Dim Col As Integer
                    Dim Row As Integer
                    Col = DataGrid1.CurrentCell.ColumnNumber
                    Row = DataGrid1.CurrentCell.RowNumber
                    ' ValidateOld reads OldRow and OldCol, so the new position is captured first
                    ' and stored only after validation.
                    AlTableEdit = False
                    ValidateOld()
                    AlTableEdit = True
                    'Reselect the row to refresh the grid
                    OldCol = Col
                    OldRow = Row
                    ' OldRow and OldCol already equal the target cell, so if this assignment
                    ' raises CurrentCellChanged again, no change is detected and nothing runs
                    ' twice.
                    DataGrid1.CurrentCell = New DataGridCell(Row, Col)
                Else
                    'Otherwise update the old row & column integers to reflect new. No validation is needed
                    OldCol = DataGrid1.CurrentCell.ColumnNumber
                    OldRow = DataGrid1.CurrentCell.RowNumber
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Accepted ratings range from 0 to int_NoOfLevels - 1; empty, negative, too large and
    ''' non-numeric input all become "0". With 5 levels, "4.4" is stored as 4, "4.6" rounds to 5 and
    ''' is rejected, and "-0.4" rounds to 0 and is kept.
    ''' </summary>
    Private Sub ValidateOld()
        Dim str As String
        Dim Rating As Integer
        ' Rating is an Integer, so the Single from CSng is rounded, e.g. "2.6" becomes 3. The
        ' rounded whole number is written back, because ObtainDataGridValues uses it as a MainWeb
        ' level index.
        str = DataGrid1.Item(OldRow, OldCol)
        ' CSng throws on text that is not a number, so the Catch covers non-numeric entries.
        Try
            If Len(str) > 0 Then
                Rating = CSng(str)
                If Rating <= (int_NoOfLevels - 1) Then
                    If Rating < 0 Then
                        MsgBox("The value must not be negative", MsgBoxStyle.Critical)
                        DataGrid1.Item(OldRow, OldCol) = "0"
                    Else
                        DataGrid1.Item(OldRow, OldCol) = Rating
                    End If
                Else
                    MsgBox("The value must be less than or equal to the maximum number of levels in diagram", MsgBoxStyle.Critical)
                    DataGrid1.Item(OldRow, OldCol) = "0"
                End If

            Else
                DataGrid1.Item(OldRow, OldCol) = "0"
            End If
        Catch ex As Exception
            'Does not contain a numeric value
            MsgBox("The value entered must be a number", MsgBoxStyle.Critical)
            DataGrid1.Item(OldRow, OldCol) = "0"
        End Try

    End Sub

#End Region

#Region " NoOfPoints radio button and text box code"

    ''' <summary>
    ''' CheckedChanged fires for the button losing its check as well, so the If rebuilds the grid
    ''' only for the newly checked option. The same pattern holds for every points, levels and
    ''' solutions button below.
    ''' </summary>
    Private Sub RdbPt3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPt3.CheckedChanged
        If RdbPt3.Checked Then
            NoOfPoints = 3
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbPt4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPt4.CheckedChanged
        If RdbPt4.Checked Then
            NoOfPoints = 4
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbPt5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPt5.CheckedChanged
        If RdbPt5.Checked Then
            NoOfPoints = 5
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbPt6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPt6.CheckedChanged
        If RdbPt6.Checked Then
            NoOfPoints = 6
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbPt7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPt7.CheckedChanged
        If RdbPt7.Checked Then
            NoOfPoints = 7
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbPt8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPt8.CheckedChanged
        If RdbPt8.Checked Then
            NoOfPoints = 8
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbPt9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPt9.CheckedChanged
        If RdbPt9.Checked Then
            NoOfPoints = 9
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbPt10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPt10.CheckedChanged
        If RdbPt10.Checked Then
            NoOfPoints = 10
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbPtUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbPtUser.CheckedChanged
        If RdbPtUser.Checked Then
            TxtPointsUser.Enabled = True
            TxtPointsUser.Focus()
        Else
            TxtPointsUser.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Every keystroke that leaves a parseable value rebuilds the grid, and so resets all ratings.
    ''' </summary>
    Private Sub TxtBox_UserPoints_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPointsUser.TextChanged
        Dim FloatTest As Single
        Try
            If Len(TxtPointsUser.Text) > 0 Then
                FloatTest = CSng(TxtPointsUser.Text)
                If FloatTest < 0 Then
                    MsgBox("Only whole numbers greater than 2 should be entered in this box", MsgBoxStyle.Critical)
                    TxtPointsUser.Clear()
                    TxtPointsUser.Focus()
                Else
                    ' Assigning the Single to an Integer rounds it, so "4.4" gives 4 points. A 0
                    ' is then replaced by 3 in ChangeDataTable, and 1 or 2 are accepted but never
                    ' drawn, because the chart needs more than 2 points.
                    NoOfPoints = FloatTest
                    ChangeDataTable()

                End If
            Else
                TxtPointsUser.Clear()
            End If

        Catch ex As Exception

            MsgBox("Only whole numbers greater than 2 should be entered in this box", MsgBoxStyle.Critical)
            TxtPointsUser.Clear()
            TxtPointsUser.Focus()

        End Try
    End Sub


#End Region

#Region " NoOfLevels and text box code"

    Private Sub RdbLev3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLev3.CheckedChanged
        If RdbLev3.Checked Then
            int_NoOfLevels = 3
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbLev4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLev4.CheckedChanged
        If RdbLev4.Checked Then
            int_NoOfLevels = 4
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbLev5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLev5.CheckedChanged
        If RdbLev5.Checked Then
            int_NoOfLevels = 5
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbLev6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLev6.CheckedChanged
        If RdbLev6.Checked Then
            int_NoOfLevels = 6
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbLev7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLev7.CheckedChanged
        If RdbLev7.Checked Then
            int_NoOfLevels = 7
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbLev8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLev8.CheckedChanged
        If RdbLev8.Checked Then
            int_NoOfLevels = 8
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbLev9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLev9.CheckedChanged
        If RdbLev9.Checked Then
            int_NoOfLevels = 9
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbLev10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLev10.CheckedChanged
        If RdbLev10.Checked Then
            int_NoOfLevels = 10
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbLevUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbLevUser.CheckedChanged
        If RdbLevUser.Checked Then
            txtLevelUser.Enabled = True
            txtLevelUser.Focus()
        Else
            txtLevelUser.Enabled = False
        End If
    End Sub

    Private Sub txtLevelUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLevelUser.TextChanged
        Dim FloatTest As Single
        Try
            If Len(txtLevelUser.Text) > 0 Then
                FloatTest = CSng(txtLevelUser.Text)
                If FloatTest < 1 Then
                    MsgBox("Only whole numbers greater than 1 should be entered in this box", MsgBoxStyle.Critical)
                    txtLevelUser.Clear()
                    txtLevelUser.Focus()
                Else
                    ' Rounded to a whole number on assignment; the value also sets the upper limit
                    ' ValidateOld applies to ratings.
                    int_NoOfLevels = FloatTest
                    ChangeDataTable()
                End If
            Else
                txtLevelUser.Clear()
            End If

        Catch ex As Exception
            MsgBox("Only whole numbers greater than 1 should be entered in this box", MsgBoxStyle.Critical)
            txtLevelUser.Clear()
            txtLevelUser.Focus()
        End Try
    End Sub
#End Region

#Region " NoOfSolutions and textbox code"

    Private Sub RdbSol1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSol1.CheckedChanged
        If RdbSol1.Checked Then
            int_NoOfSolutions = 1
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbSol2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSol2.CheckedChanged
        If RdbSol2.Checked Then
            int_NoOfSolutions = 2
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbSol3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSol3.CheckedChanged
        If RdbSol3.Checked Then
            int_NoOfSolutions = 3
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbSol4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSol4.CheckedChanged
        If RdbSol4.Checked Then
            int_NoOfSolutions = 4
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbSol5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSol5.CheckedChanged
        If RdbSol5.Checked Then
            int_NoOfSolutions = 5
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbSol6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSol6.CheckedChanged
        If RdbSol6.Checked Then
            int_NoOfSolutions = 6
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbSol7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSol7.CheckedChanged
        If RdbSol7.Checked Then
            int_NoOfSolutions = 7
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbSol8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSol8.CheckedChanged
        If RdbSol8.Checked Then
            int_NoOfSolutions = 8
            ChangeDataTable()
        End If
    End Sub

    Private Sub RdbSolUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbSolUser.CheckedChanged
        If RdbSolUser.Checked Then
            TxtSolUser.Enabled = True
            TxtSolUser.Focus()
        Else
            TxtSolUser.Enabled = False
        End If

    End Sub

    Private Sub TxtBox_UserSol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSolUser.TextChanged
        Dim FloatTest As Single
        Try
            If Len(TxtSolUser.Text) > 0 Then
                FloatTest = CSng(TxtSolUser.Text)
                If FloatTest < 1 Then
                    MsgBox("Only whole numbers greater than 0 should be entered in this box", MsgBoxStyle.Critical)
                    TxtSolUser.Clear()
                    TxtSolUser.Focus()
                Else
                    ' Rounded on assignment; this count sets the number of grid rows and WebFormat
                    ' entries.
                    int_NoOfSolutions = FloatTest
                    ChangeDataTable()

                End If
            Else
                TxtSolUser.Clear()
            End If

        Catch ex As Exception

            MsgBox("Only whole numbers greater than 0 should be entered in this box", MsgBoxStyle.Critical)
            TxtSolUser.Clear()
            TxtSolUser.Focus()

        End Try
    End Sub

#End Region

#Region " Datagrid Header Titles"

    ''' <summary>
    ''' Hit-tests the cursor position, converted to grid coordinates, to find which header was
    ''' double-clicked.
    ''' </summary>
    Private Sub DataGrid1_DbClick(ByVal sender As Object, ByVal ne As System.EventArgs) Handles DataGrid1.DoubleClick
        Dim sz_Header As String
        Dim pt_loc As System.Drawing.Point
        Dim hti As DataGrid.HitTestInfo

        'Obtain screen position
        pt_loc = DataGrid1.PointToClient(Cursor.Position)
        hti = DataGrid1.HitTest(pt_loc)

        ' Headers exist only in the table style: GenerateTitles reads them from there, and
        ' ChangeDataTable's rebuild restores the default names. Only the header whose text matches
        ' "Solution compared", ignoring case, is excluded.
        If hti.Type = DataGrid.HitTestType.ColumnHeader AndAlso StrComp(DataGrid1.TableStyles(0).GridColumnStyles(hti.Column).HeaderText, "Solution compared", CompareMethod.Text) <> 0 Then

            'Code which requests a column title and resets its header to that title

            sz_Header = InputBox("Please enter a new critera title", "Title change", "Criteria " & hti.Column)
            ' InputBox returns an empty string on Cancel as well as on empty input, and either
            ' case restores "Criteria n", where n is the grid column index.
            If Len(sz_Header) = 0 Then
                sz_Header = "Criteria " & hti.Column
            End If
            DataGrid1.TableStyles(0).GridColumnStyles(hti.Column).HeaderText = sz_Header

            DataGrid1.Refresh()
        End If
    End Sub

#End Region

#End Region

#Region " Approximation of points on web to Datagrid values "
    ''' <summary>
    ''' Turns each grid row into a polygon. A rating r places the vertex on ring r of that
    ''' criterion's spoke, and 0 places it at MidPoint. With 4 criteria rated 0, 2, 3, 1, the
    ''' vertices are the centre, ring 2 on spoke 1, ring 3 on spoke 2 and ring 1 on spoke 3.
    ''' </summary>
    Private Sub ObtainDataGridValues()
        Dim Rating As Integer
        Dim Column As Integer
        Dim FormatCount As Integer
        Dim GraphPoint As New Point
        Dim PointArr() As Point

        SolPoint.Clear()
        For FormatCount = 0 To SolutionDataTable.Rows.Count - 1

            For Column = 0 To NoOfPoints - 1

                ' The rating text is converted to an Integer here; ValidateOld keeps visited cells
                ' to whole numbers from 0 to int_NoOfLevels - 1, which are valid level indices.
                Rating = SolutionDataTable.Rows.Item(FormatCount).Item(Column + 1)
                If Rating = 0 Then
                    'The point is zero
                    'Thus plot in default central position
                    GraphPoint.X = MidPoint.X
                    GraphPoint.Y = MidPoint.Y

                Else
                    'The point is a number
                    GraphPoint.X = MainWeb(Rating, Column, 0)
                    GraphPoint.Y = MainWeb(Rating, Column, 1)

                End If
                ' The array grows by one element per criterion, so each finished array has
                ' NoOfPoints vertices.
                ReDim Preserve PointArr(Column)
                PointArr(Column) = GraphPoint

            Next

            SolPoint.Add(PointArr)
            ' Starts a new array for the next row, so the array just added to SolPoint is not
            ' written to again.
            ReDim PointArr(0)
        Next


    End Sub

#End Region

#Region " Title, captions and font control"

    ''' <summary>
    ''' Anchors each criterion title at its spoke's point on level int_NoOfLevels + 1, one step
    ''' outside the spoke ends, and shifts it by a fraction of its own size so the text sits outside
    ''' the web. The results go into WebFormat(0).TitleLocations, where Panel1_Paint reads them.
    ''' </summary>
    Private Sub GenerateTitles()
        Dim ptX As Integer
        Dim ptY As Integer
        Dim deltaX As Integer
        Dim deltaY As Integer
        Dim angle As Single
        Dim ringWidth As Integer
        Dim GWF As Graphics
        Dim titlecounter As Integer
        Dim AllTitles As Titles = Nothing
        Dim Title As New ArrayList
        Dim SolDef As New SolutionOptions

        GWF = Me.CreateGraphics
        SolDef = WebFormat(0)
        ' Angular step between spokes in degrees; spoke i is classified by i * angle into one of
        ' four 90-degree ranges.
        angle = 360 / NoOfPoints
        ' Vertical distance from MidPoint to spoke 0's title anchor. It serves as the radius that
        ' scales deltaX and deltaY to about -1 to 1.
        ringWidth = MidPoint.Y - MainWeb(int_NoOfLevels + 1, 0, 1)


        For titlecounter = 0 To NoOfPoints - 1

            'Obtain the title from the datagrid
            AllTitles.sz_Title = DataGrid1.TableStyles(0).GridColumnStyles(titlecounter + 1).HeaderText

            'Obtain the length of the tite
            AllTitles.int_CharLen = Len(AllTitles.sz_Title)

            'Calculate the size of the enclosing rectangle for the titles at that font size
            Dim titleSize As SizeF = GWF.MeasureString(AllTitles.sz_Title, Label1.Font)

            ptX = MainWeb(int_NoOfLevels + 1, titlecounter, 0)
            ptY = MainWeb(int_NoOfLevels + 1, titlecounter, 1)

            Dim AngleCalc As Single = angle * titlecounter

            ' In each range, deltaX and deltaY are signed so the shift formula pulls the text away
            ' from the centre. When the offset equals ringWidth the text starts at the anchor, at
            ' 0 it is centred on the anchor, and at -ringWidth it sits fully on the other side.
            Select Case AngleCalc
                Case 0 To 89 'Bottom right corner
                    deltaX = ptX - MidPoint.X
                    deltaY = MidPoint.Y - ptY
                    ' Example: a title 60 wide, ringWidth 100 and deltaX 50 give 60 * (0.5 - 0.25)
                    ' = 15, so the title starts 15 pixels left of the anchor and extends mostly
                    ' rightwards.
                    AllTitles.Pt_Location.X = ptX - (titleSize.Width * (0.5 - (0.5 * (deltaX / ringWidth))))
                    AllTitles.Pt_Location.Y = ptY - (titleSize.Height * (1 - (0.5 - (0.5 * (deltaY / ringWidth)))))
                Case 90 To 179
                    deltaX = ptX - MidPoint.X
                    deltaY = ptY - MidPoint.Y
                    AllTitles.Pt_Location.X = ptX - (titleSize.Width * (0.5 - (0.5 * (deltaX / ringWidth))))
                    AllTitles.Pt_Location.Y = ptY - (titleSize.Height * (0.5 - (0.5 * (deltaY / ringWidth))))

                Case 180 To 269
                    deltaX = MidPoint.X - ptX
                    deltaY = ptY - MidPoint.Y
                    AllTitles.Pt_Location.X = ptX - (titleSize.Width * (1 - (0.5 - (0.5 * (deltaX / ringWidth)))))
                    AllTitles.Pt_Location.Y = ptY - (titleSize.Height * (0.5 - (0.5 * (deltaY / ringWidth))))

                Case 270 To 359
                    deltaX = MidPoint.X - ptX
                    deltaY = MidPoint.Y - ptY
                    AllTitles.Pt_Location.X = ptX - (titleSize.Width * (1 - (0.5 - (0.5 * (deltaX / ringWidth)))))
                    AllTitles.Pt_Location.Y = ptY - (titleSize.Height * (1 - (0.5 - (0.5 * (deltaY / ringWidth)))))

            End Select

            Title.Add(AllTitles)

        Next
        ' All titles are stored on the first solution's entry only, and the updated entry is
        ' written back into WebFormat.
        SolDef.TitleLocations = Title
        WebFormat(0) = SolDef
        GWF.Dispose()

    End Sub


    ''' <summary>
    ''' Copies each solution name from grid column 0 into its WebFormat entry, then positions the
    ''' captions by the layout chosen in CmbBox1.
    ''' </summary>
    Private Sub GenerateCaptions()

        Dim totalheight As Integer
        Dim totalwidth As Integer
        Dim GWF As Graphics
        Dim solutioncounter As Integer
        Dim solutionnametest As Integer
        Dim solutionnameloop As Integer
        Dim LongestLength As Single
        Dim SolutionCapt As SolutionOptions
        Dim precise As SizeF

        GWF = Me.CreateGraphics
        precise = GWF.MeasureString("Environmental load test", Label1.Font)
        SolutionCapt = Nothing
        LongestLength = 0

        'Obtain the string from the data table

        For solutioncounter = 0 To int_NoOfSolutions - 1
            ' Each entry is read, changed and stored back into WebFormat, so the list holds the
            ' updated name.
            SolutionCapt = WebFormat.Item(solutioncounter)
            SolutionCapt.SolName = SolutionDataTable.Rows.Item(solutioncounter).Item(0)
            WebFormat.Item(solutioncounter) = SolutionCapt
        Next

        'Workout the length of the longest string
        For solutionnameloop = 0 To int_NoOfSolutions - 1
            ' The widest name sets LongestLength, which centres every caption column on the same
            ' offset.
            Dim sizeName As SizeF = GWF.MeasureString(WebFormat(solutionnameloop).SolName, Label1.Font)
            If sizeName.Width > LongestLength Then
                LongestLength = sizeName.Width
            End If

        Next

        For solutionnametest = 0 To int_NoOfSolutions - 1

            SolutionCapt = WebFormat(solutionnametest)

            'Select case which sets the captions to the respective postion
            'Code modified to allow for extreme resizing responsively
            Select Case CmbBox1.SelectedIndex()
                ' Bottom layout with three captions per row. The text uses the width left after
                ' two text heights, and the captions centre at 1/4, 2/4 and 3/4 of that width.
                Case 0
                    Dim RowCount As Single = int_NoOfSolutions / 3
                    If RowCount <> Int(RowCount) Then
                        RowCount = Int(RowCount + 1)
                    End If
                    totalheight = ((RowCount * 2) + 1) * precise.Height
                    totalwidth = Me.Width - (precise.Height * 2)
                    ' Row is the 1-based caption row, rounded up. For the 5th solution (index 4),
                    ' 5 / 3 = 1.67 gives row 2, and its position in the row is 5 - 3 = 2, the
                    ' middle column.
                    Dim Row As Single = (solutionnametest + 1) / 3
                    If Row <> Int(Row) Then
                        Row = Int(Row + 1)
                    End If

                    SolutionCapt.Pt_SolCaptions.X = (precise.Height + totalwidth / 4 * ((solutionnametest + 1) - 3 * (Row - 1)) - (LongestLength / 2))
                    ' Rows start one text height into the caption area reserved above the bottom
                    ' edge and are spaced two text heights apart.
                    SolutionCapt.Pt_SolCaptions.Y = Me.Height - PictureBox1.Height - PictureBox1.Height - totalheight - ft_BandThickness + ((((Row - 1) * 2) + 1) * precise.Height)

                Case 1

                    ' In Cases 1 to 3 this loop sets no caption position; it recomputes MidPoint
                    ' and ft_BandThickness with the same formulas as TimerEventProcessor, after
                    ' MainWeb was already built from the earlier values.
                    Dim RowCount As Single = int_NoOfSolutions / 3
                    If RowCount <> Int(RowCount) Then
                        RowCount = Int(RowCount + 1)
                    End If


                    totalheight = ((RowCount * 2) + 1) * precise.Height
                    MidPoint.Y = totalheight + (Me.Height - PictureBox1.Height - PictureBox1.Height - totalheight) / 2
                    MidPoint.X = Me.Width / 2
                    ft_BandThickness = (Me.Height - PictureBox1.Height - PictureBox1.Height - totalheight) / 2 / (int_NoOfLevels + 3)

                Case 2
                    totalwidth = (precise.Height * 3) + precise.Width
                    MidPoint.Y = (Me.Height - PictureBox1.Height - PictureBox1.Height) / 2
                    MidPoint.X = ((Me.Width - totalwidth) / 2) + totalwidth

                    ft_BandThickness = ((Me.Width - totalwidth) - (totalwidth / 2)) / 2 / (int_NoOfLevels + 3)
                Case 3

                    totalwidth = (precise.Height * 3) + precise.Width
                    MidPoint.Y = (Me.Height - PictureBox1.Height - PictureBox1.Height) / 2
                    MidPoint.X = (Me.Width - totalwidth) / 2
                    ft_BandThickness = ((Me.Width - totalwidth) - (totalwidth / 2)) / 2 / (int_NoOfLevels + 3)

            End Select

            WebFormat(solutionnametest) = SolutionCapt
        Next
        GWF.Dispose()

    End Sub


    ''' <summary>
    ''' Label1.Font is the font for titles, captions and all text measurements, so a new choice
    ''' shows only after the next rebuild.
    ''' </summary>
    Private Sub BtnFonts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFonts.Click

        FontDialog1.Font = Label1.Font
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            Label1.Font = FontDialog1.Font
        End If

    End Sub

#End Region

#Region " Image saving and copying code."

    ''' <summary>
    ''' Saves the current chart as a BMP by replaying Panel1's paint handlers into an off-screen
    ''' bitmap the size of Panel1. It uses the MainWeb, SolPoint and WebFormat data from the last
    ''' rebuild and does not recompute the layout.
    ''' </summary>
    Private Sub BtnImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImage.Click
        'local data
        Dim dlg As New SaveFileDialog
        Dim mem As Bitmap
        Dim padocG As Graphics
        Dim pea As PaintEventArgs
        Dim dlgResult As DialogResult

        'setup dialog
        With dlg
            .FileName = "EcoConcept diagram"
            .Filter = "Bitmap Files (*.BMP)|*.Bmp|All files (*.*)|*.*"
            .FilterIndex = 1
            .DefaultExt = ".bmp"
            dlgResult = .ShowDialog()
        End With

        'get filename from dialog
        If dlg.FileName <> "" And dlgResult = DialogResult.OK Then

            Try
                'check if file already exist
                If dlg.CheckFileExists Then
                    If MsgBox("File already exist. Would you like to overwrite the file?", MsgBoxStyle.YesNo, " File exists") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If


                ' The bitmap takes Panel1's size and the paint arguments use Panel1's client
                ' rectangle, so chart coordinates match the on-screen panel.
                mem = New Bitmap(Panel1.Width, Panel1.Height)
                padocG = Graphics.FromImage(mem)
                pea = New PaintEventArgs(padocG, Panel1.ClientRectangle)

                'First update the Panel1 grahpics object
                'Load the grahpics object into the memory bitmap

                If NoOfPoints > 2 And int_NoOfLevels > 2 Then
                    DrawWeb = True
                End If

                If int_NoOfSolutions > 0 Then
                    DrawSols = True
                    DrawTitles = True
                    If ChxBoxCaption.Checked Then
                        DrawCaptions = True
                    End If
                End If

                ' Panel1_Paint consumes the Draw flags set just above, so the on-screen panel
                ' needs them set again later.
                Me.InvokePaintBackground(Panel1, pea)
                Me.InvokePaint(Panel1, pea)

                pea.Dispose()
                padocG.Dispose()

                'save to given file name
                mem.Save(dlg.FileName, Imaging.ImageFormat.Bmp)
                mem.Dispose()

            Catch

                ' A Catch without an exception variable still fills the Err object, which supplies
                ' the number and description shown.
                MsgBox("Failed to open selected file." & vbCr & "Error number:" & Err.Number & vbCr & "Description" & Err.Description, MsgBoxStyle.Critical, "File error")

            Finally
                dlg.Dispose()
                dlg = Nothing
                ' The area the dialog covered is repainted now, so that it does not wipe the chart
                ' drawn below.
                Application.DoEvents()

                'First update the Panel1 grahpics object
                'Load the grahpics object into the memory bitmap
                If NoOfPoints > 2 And int_NoOfLevels > 2 Then
                    ' Finally also runs after the Exit Sub taken when overwriting is declined, so
                    ' in every case the flags are set again and the visible chart redrawn.
                    DrawWeb = True
                End If

                If int_NoOfSolutions > 0 Then
                    DrawSols = True
                    DrawTitles = True
                    If ChxBoxCaption.Checked Then
                        DrawCaptions = True
                    End If
                End If

                'Update the image on the screen
                Panel1.Refresh()

            End Try
        End If
    End Sub

    Private Sub BtnClip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClip.Click


        'Copy the image to the clipboard
        ClipSave()


    End Sub

    ''' <summary>
    ''' Uses the same off-screen rendering as BtnImage_Click and puts the bitmap on the clipboard.
    ''' The True argument keeps the data there after the application exits; the flags consumed by
    ''' the paint handlers are not set again here.
    ''' </summary>
    Private Sub ClipSave()

        Dim mem As New Bitmap(Panel1.Width, Panel1.Height)
        Dim padocG As Graphics = Graphics.FromImage(mem)
        Dim pea As New PaintEventArgs(padocG, Panel1.ClientRectangle)

        'First update the Panel1 grahpics object
        'Load the grahpics object into the memory bitmap

        If NoOfPoints > 2 And int_NoOfLevels > 2 Then
            DrawWeb = True
        End If
        If int_NoOfSolutions > 0 Then
            DrawSols = True
            DrawTitles = True
            If ChxBoxCaption.Checked Then
                DrawCaptions = True
            End If
        End If

        Me.InvokePaintBackground(Panel1, pea)
        Me.InvokePaint(Panel1, pea)

        pea.Dispose()
        padocG.Dispose()

        'Set into clipboard
        Clipboard.SetDataObject(mem, True)
    End Sub

    'Capture key board commands
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Ctrl+C copies the chart only on these two key-down message codes. No return value is
        ' assigned, so the function returns False and the key still goes on to normal processing.
        If msg.Msg = &H100 Or _
                msg.Msg = &H104 Then
            ' Keys.Control Or Keys.C matches exactly Ctrl+C, with no other modifier held.
            Select Case keyData
                Case Keys.Control Or Keys.C
                    ClipSave()
            End Select
        End If

    End Function

#End Region
End Class
