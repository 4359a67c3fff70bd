''' <summary>
''' Drives the chart window the way a user would, through the Ui helpers: choosing counts with radio
''' buttons or text boxes, typing ratings into the grid, then checking the grid, WebFormat and the
''' drawn pixels. xUnit builds a new instance for every test, so each test gets a freshly shown
''' Form1. WebFormat and DoubleClickNo, however, are shared module state, which is why the assembly
''' turns off parallel runs. Drawn output is read from the screen or from the clipboard after the
''' copy button, and is probed at points from At, which repeats the WebPoints geometry. A modal box
''' must be answered by queuing Answer or NextMessage before the action that opens it.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private Chart As Form1 = NewForm()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms is copied first because closing a form removes it from the collection while it
        ' is being walked.
        For Each Shown As Form In New ArrayList(Application.OpenForms)
            Shown.Close()
        Next
        Chart.Dispose()
    End Sub

    Private Function Cell(ByVal Row As Integer, ByVal Col As Integer) As String
        ' The grid indexer returns the stored value, so a rating reads back as text such as "0" or
        ' "3".
        Return Chart.DataGrid1(Row, Col).ToString()
    End Function

    Private Function Rows() As Integer
        ' Counts rows through the binding manager of the current data source, so it follows the
        ' table the grid is bound to now.
        Return Chart.BindingContext(Chart.DataGrid1.DataSource).Count
    End Function

    ''' <summary>
    ''' A point of the drawn chart, Angle degrees clockwise from straight up and Bands rings out.
    ''' </summary>
    Private Function At(ByVal Angle As Double, ByVal Bands As Double) As Point
        ' The form's private centre and band width are read at call time, so points follow the
        ' chart after a resize. For example, At(0, 4) lies four bands straight above the centre,
        ' and At(90, 1) lies one band to its right.
        Dim Centre As Point = GetField(Chart, "MidPoint")
        Dim Radius As Double = Bands * CSng(GetField(Chart, "ft_BandThickness"))
        Return New Point(CInt(Centre.X + Radius * Math.Sin(Angle * Math.PI / 180)), CInt(Centre.Y - Radius * Math.Cos(Angle * Math.PI / 180)))
    End Function

    Private Shared Function IsDark(ByVal Image As Bitmap, ByVal Where As Point) As Boolean
        ' The 3×3 block around the point lets a line one pixel off still count. A brightness below
        ' 0.5 is taken as drawn ink.
        For dx As Integer = -1 To 1
            For dy As Integer = -1 To 1
                If Image.GetPixel(Where.X + dx, Where.Y + dy).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    Private Shared Function OnScreen(ByVal Shown As Control) As Bitmap
        ' Messages are pumped first so pending paints reach the screen. The copy takes whatever is
        ' on screen, including any window that overlaps the control.
        Pump(200)
        Dim Shot As New Bitmap(Shown.Width, Shown.Height)
        Graphics.FromImage(Shot).CopyFromScreen(Shown.PointToScreen(Point.Empty), Point.Empty, Shown.Size)
        Return Shot
    End Function

    Private Function CopyChart() As Bitmap
        ' Goes through the copy button, so the image is exactly what the chart code places on the
        ' clipboard.
        Chart.BtnClip.PerformClick()
        Return ClipboardImage()
    End Function

    ''' <summary>
    ''' Sets up the grid for Solutions solutions on 5 criteria with the levels button "4".
    ''' </summary>
    Private Sub FiveCriteria(ByVal Solutions As RadioButton)
        Solutions.Checked = True
        Chart.RdbPt5.Checked = True
        Chart.RdbLev5.Checked = True
    End Sub

    ' Types each value into Box and checks that the code's message shows and the box is cleared.
    Private Shared Sub RejectsTyped(ByVal Box As TextBox, ByVal Message As String, ByVal ParamArray Typed() As String)
        For Each Value As String In Typed
            ' The message box is modal and opens inside the Text setter, so the answer is queued
            ' before each value is typed. Its timer closes the box and fills Said.
            Dim Said As List(Of String) = NextMessage()
            Box.Text = Value
            Assert.Contains(Message, Said)
            Assert.Equal("", Box.Text)
        Next
    End Sub

    <Fact>
    Public Sub StartShowsTheWindowWithBothStripImages()
        Assert.True(Chart.Visible)
        Assert.Equal("EcoConcept Chart Creator", Chart.Text)
        Assert.NotNull(Chart.PictureBox1.Image)
        Assert.NotNull(Chart.PictureBox2.Image)
    End Sub

    <Fact>
    Public Sub StripsSlideOpenOnHoverAndShutOverTheChart()
        FiveCriteria(Chart.RdbSol1)
        Dim Bottom As Integer = Chart.Panel2.Bottom
        ' Each handler is called directly with a point inside the strip. NewForm parks the pointer
        ' at (0, 0), so real mouse moves cannot interfere.
        CallPrivate(Chart, "PB1_MouseMove", Chart.PictureBox1, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        ' The slide is driven by MyTimer, so messages are pumped until the timer stops itself.
        Assert.True(PumpUntil(Function() Not Chart.MyTimer.Enabled))
        ' It rises in 5 px steps to just below 272 and keeps its bottom edge in place.
        Assert.InRange(Chart.Panel2.Top, 268, 272)
        Assert.Equal(Bottom, Chart.Panel2.Bottom)

        ' Moving over the chart slides the strip back down until its top meets the chart's bottom
        ' edge, leaving 32 pixels of it showing.
        CallPrivate(Chart, "Panel1_MouseMove", Chart.Panel1, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Assert.True(PumpUntil(Function() Not Chart.MyTimer.Enabled))
        Assert.Equal(Chart.Panel1.Height, Chart.Panel2.Top)
        Assert.Equal(32, Chart.Panel2.Height)
        ' The chart is drawn on screen: the spokes meet at the centre.
        Dim Screen As Bitmap = OnScreen(Chart.Panel1)
        ' At(0, 0) is the centre, where the spokes meet, and At(0, 4) is four bands up the top
        ' spoke.
        Assert.True(IsDark(Screen, At(0, 0)))
        Assert.True(IsDark(Screen, At(0, 4)))

        ' The top strip has its own timer, MyTimer2. Hovering brings its top to -2, and moving
        ' over the chart returns it to -82.
        CallPrivate(Chart, "Panel3_MouseMove", Chart.Panel3, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Assert.True(PumpUntil(Function() Not Chart.MyTimer2.Enabled))
        Assert.Equal(-2, Chart.Panel3.Top)
        CallPrivate(Chart, "Panel1_MouseMove", Chart.Panel1, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Assert.True(PumpUntil(Function() Not Chart.MyTimer2.Enabled))
        Assert.Equal(-82, Chart.Panel3.Top)
    End Sub

    <Fact>
    Public Sub SolutionButtonsAndTypedCountBuildOneRowPerSolution()
        ' Three solutions give three rows, named Solution 1 to Solution 3, with every rating 0.
        Chart.RdbSol3.Checked = True
        Assert.Equal(3, Rows())
        Assert.Equal("Solution 3", Cell(2, 0))
        Assert.Equal("0", Cell(2, 1))

        ' The user button is checked before its count is typed. WebFormat grows with the rows, one
        ' entry per solution.
        Chart.RdbSolUser.Checked = True
        Chart.TxtSolUser.Text = "5"
        Assert.Equal(5, Rows())
        Assert.Equal(5, WebFormat.Count)

        ' Each rejected value shows the message and clears the box, while the five rows already
        ' built stay.
        RejectsTyped(Chart.TxtSolUser, "Only whole numbers greater than 0 should be entered in this box", "abc", "0")
        Assert.Equal(5, Rows())
    End Sub

    <Fact>
    Public Sub LeavingTheGridBeforeAnyTableIsBuiltKeepsTheProgramRunning()
        ' Focus enters and leaves the grid before any data source is set, which runs the grid's
        ' leave handling with no table. The next table must still build.
        Chart.ActiveControl = Chart.DataGrid1
        Chart.ActiveControl = Chart.RdbSol3
        Chart.RdbSol3.Checked = True
        Assert.Equal(3, Rows())
    End Sub

    <Fact>
    Public Sub PointButtonsAndTypedCountBuildOneColumnPerCriterionThenFormat()
        Chart.RdbSol3.Checked = True
        Chart.RdbPt5.Checked = True
        Dim Styles As GridColumnStylesCollection = Chart.DataGrid1.TableStyles(0).GridColumnStyles
        ' Seven styles: the solution names, five criteria and the Format button column at index 6.
        Assert.Equal(7, Styles.Count)
        Assert.Equal("Criteria 5", Styles(5).HeaderText)
        Assert.Equal("Format", Styles(6).HeaderText)
        ' The grid shows the new table, not the first one it was given.
        Assert.Equal("0", Cell(2, 5))

        Chart.RdbPtUser.Checked = True
        ' A typed count of 7 puts the last criterion at index 7, pushing Format to 8.
        Chart.TxtPointsUser.Text = "7"
        Assert.Equal("Criteria 7", Chart.DataGrid1.TableStyles(0).GridColumnStyles(7).HeaderText)
        Assert.Equal("0", Cell(2, 7))

        ' Negative and non-numeric counts are both refused with the same message.
        RejectsTyped(Chart.TxtPointsUser, "Only whole numbers greater than 2 should be entered in this box", "-1", "x")
    End Sub

    <Fact>
    Public Sub LevelButtonsAllowRatingsUpToTheirCaptionAndTypedLevelsAsTheyAre()
        Chart.RdbSol1.Checked = True
        Chart.RdbPt3.Checked = True
        Chart.RdbLev4.Checked = True
        ' RdbLev4's caption is "3", and that caption is the highest rating the grid then accepts.
        Assert.Equal("3", Chart.RdbLev4.Text)
        TypeRating(Chart, 0, 1, "3")
        Assert.Equal("3", Cell(0, 1))
        ' The rejection box is modal, so it is answered before typing. A rejected rating is reset
        ' to 0.
        Dim Said As List(Of String) = NextMessage()
        TypeRating(Chart, 0, 1, "4")
        Assert.Contains("The value must be less than or equal to the maximum number of levels in diagram", Said)
        Assert.Equal("0", Cell(0, 1))

        Chart.RdbLevUser.Checked = True
        Chart.txtLevelUser.Text = "6"
        ' A typed level count is used as given: with 6 levels, a rating of 5 is kept.
        TypeRating(Chart, 0, 1, "5")
        Assert.Equal("5", Cell(0, 1))

        RejectsTyped(Chart.txtLevelUser, "Only whole numbers greater than 1 should be entered in this box", "0")
    End Sub

    <Fact>
    Public Sub RatingsAreCheckedOnLeavingTheCell()
        Chart.RdbSol3.Checked = True
        Chart.RdbPt3.Checked = True
        Chart.RdbLev5.Checked = True
        CallPrivate(Chart, "Panel2_MouseMove", Chart.Panel2, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Assert.True(PumpUntil(Function() Not Chart.MyTimer.Enabled))
        TypeRating(Chart, 0, 1, "2")
        Assert.Equal("2", Cell(0, 1))
        ' 2.6 is stored as the whole number 3 when the cell is left.
        TypeRating(Chart, 0, 1, "2.6")
        Assert.Equal("3", Cell(0, 1))

        ' Each case types a bad value into row 2 and expects its message and a reset to 0.
        For Each Case_ As String() In New String()() { _
                New String() {"x", "The value entered must be a number"}, _
                New String() {"-1", "The value must not be negative"}, _
                New String() {"5", "The value must be less than or equal to the maximum number of levels in diagram"}}
            Dim Said As List(Of String) = NextMessage()
            TypeRating(Chart, 2, 1, Case_(0))
            Assert.Contains(Case_(1), Said)
            Assert.Equal("0", Cell(2, 1))
        Next
        ' The grid shows the 0 at once, just as it shows the 0 two cells along.
        Dim Grid As Bitmap = OnScreen(Chart.DataGrid1)
        Dim Checked As Rectangle = Chart.DataGrid1.GetCellBounds(2, 1)
        Dim Other As Rectangle = Chart.DataGrid1.GetCellBounds(2, 3)
        ' The inner pixels of cell (2,1) must match those of (2,3), which also holds 0. A
        ' two-pixel border is left out of the comparison.
        For x As Integer = 2 To Checked.Width - 3
            For y As Integer = 2 To Checked.Height - 3
                Assert.Equal(Grid.GetPixel(Other.X + x, Other.Y + y), Grid.GetPixel(Checked.X + x, Checked.Y + y))
            Next
        Next
        ' The cell left last in the larger table is not checked once a smaller table is built.
        Chart.RdbSol1.Checked = True
        TypeRating(Chart, 0, 1, "2")
        Assert.Equal("2", Cell(0, 1))
    End Sub

    <Fact>
    Public Sub DoubleClickingAHeaderRenamesTheCriterionInGridAndChart()
        FiveCriteria(Chart.RdbSol2)
        ' Row 0's bounds give column 2's horizontal span. Six pixels above the row's top falls in
        ' the column header.
        Dim Header As Rectangle = Chart.DataGrid1.GetCellBounds(0, 2)
        Cursor.Position = Chart.DataGrid1.PointToScreen(New Point(Header.X + Header.Width \ 2, Header.Y - 6))
        Dim Offered As String = Nothing
        ' The rename box is modal. Answer records the offered title, types the new one and presses
        ' OK once the box is open.
        Answer(Sub(Box)
                   Offered = Find(Of TextBox)(Box, Nothing).Text
                   Find(Of TextBox)(Box, Nothing).Text = "Cost"
                   Find(Of Button)(Box, "OK").PerformClick()
               End Sub)
        ' The handler is given empty EventArgs, so which header is renamed depends on where the
        ' pointer was placed.
        CallPrivate(Chart, "DataGrid1_DbClick", Chart.DataGrid1, EventArgs.Empty)
        Assert.Equal("Criteria 2", Offered)
        Assert.Equal("Cost", Chart.DataGrid1.TableStyles(0).GridColumnStyles(2).HeaderText)
        ' The chart is drawn before TitleLocations is read. Title index 1 belongs to grid column 2
        ' because column 0 holds the names.
        SlideUpAndDown(Chart)
        Dim Title As Titles = CType(WebFormat(0), SolutionOptions).TitleLocations(1)
        Assert.Equal("Cost", Title.sz_Title)

        ' An empty answer restores the default title.
        Answer(Sub(Box)
                   Find(Of TextBox)(Box, Nothing).Text = ""
                   Find(Of Button)(Box, "OK").PerformClick()
               End Sub)
        CallPrivate(Chart, "DataGrid1_DbClick", Chart.DataGrid1, EventArgs.Empty)
        Assert.Equal("Criteria 2", Chart.DataGrid1.TableStyles(0).GridColumnStyles(2).HeaderText)

        ' A double-click on the grid's caption renames nothing.
        Cursor.Position = Chart.DataGrid1.PointToScreen(New Point(Header.X + Header.Width \ 2, 6))
        CallPrivate(Chart, "DataGrid1_DbClick", Chart.DataGrid1, EventArgs.Empty)
        Assert.Equal("Criteria 2", Chart.DataGrid1.TableStyles(0).GridColumnStyles(2).HeaderText)
    End Sub

    Private Sub ClickFormat(ByVal Row As Integer)
        ' With five criteria, column 6 holds the Format buttons. The click lands 4 pixels in from
        ' the left edge, at mid-height.
        Dim Button As Rectangle = Chart.DataGrid1.GetCellBounds(Row, 6)
        Dim Click As New MouseEventArgs(MouseButtons.Left, 1, Button.X + 4, Button.Y + Button.Height \ 2, 0)
        ' The grid's own handlers raise MouseDown and MouseUp, giving the button column the press
        ' and release on one cell that it needs.
        CallPrivate(Chart.DataGrid1, "OnMouseDown", Click)
        CallPrivate(Chart.DataGrid1, "OnMouseUp", Click)
        Pump(100)
    End Sub

    Private Function FormatWindows() As List(Of SolutionFormat)
        ' A format window is found among the open forms after ClickFormat returns, so it is not
        ' modal and is reached directly instead of through Answer.
        Return Application.OpenForms.OfType(Of SolutionFormat)().ToList()
    End Function

    <Fact>
    Public Sub FormatButtonOpensOneSolutionFormatWindowForItsRow()
        FiveCriteria(Chart.RdbSol3)
        ' A press and release elsewhere in the grid opens nothing.
        Dim Rating As Rectangle = Chart.DataGrid1.GetCellBounds(1, 2)
        Dim Click As New MouseEventArgs(MouseButtons.Left, 1, Rating.X + 4, Rating.Y + 4, 0)
        CallPrivate(Chart.DataGrid1, "OnMouseDown", Click)
        CallPrivate(Chart.DataGrid1, "OnMouseUp", Click)
        Assert.Empty(FormatWindows())

        ' Row 1's button opens a window for Solution 2 and sets int_Format to 1.
        ClickFormat(1)
        Assert.Single(FormatWindows())
        Assert.Equal(1, int_Format)
        Assert.Equal("Solution 2", FormatWindows()(0).Label1.Text)
        ' A second click while a window is open is ignored: there is still one window, and
        ' int_Format stays 1.
        ClickFormat(2)
        Assert.Single(FormatWindows())
        Assert.Equal(1, int_Format)
    End Sub

    Private Sub ChooseColour(ByVal Window As SolutionFormat, ByVal Chosen As Color)
        Dim Captions() As String = {"Red:", "Green:", "Blue:"}
        Dim Values() As Integer = {Chosen.R, Chosen.G, Chosen.B}
        Answer(Sub(Box)
                   For Channel As Integer = 0 To 2
                       Dim Caption As Label = Find(Of Label)(Box, Captions(Channel))
                       ' Each channel's box is the text box level with its caption, within 8
                       ' pixels, and to its right.
                       Dim Entry As TextBox = Box.Controls.OfType(Of TextBox)().First(Function(Value) Math.Abs(Value.Top - Caption.Top) < 8 And Value.Left > Caption.Left)
                       ' Mono's dialog takes a value only after a key press in its box.
                       CallPrivate(Entry, "OnKeyPress", New KeyPressEventArgs("0"c))
                       Entry.Text = CStr(Values(Channel))
                   Next
                   Find(Of Button)(Box, "OK").PerformClick()
               End Sub)
        ' The colour dialog is modal, so Answer is queued before the click that opens it.
        Window.BtnColour.PerformClick()
    End Sub

    <Fact>
    Public Sub SolutionFormatSetsTheRowsColourKeepingItsTransparency()
        FiveCriteria(Chart.RdbSol3)
        For Col As Integer = 1 To 5
            ' Row 1 rates every criterion 3, so its polygon covers the point probed at the end.
            TypeRating(Chart, 1, Col, "3")
        Next
        Dim Before As Color = Color.FromArgb(CType(WebFormat(1), SolutionOptions).SolDisplayColor)

        ClickFormat(1)
        ChooseColour(FormatWindows()(0), Color.FromArgb(10, 200, 30))
        ' Cancel discards the chosen colour, and closing the window clears DoubleClickNo.
        FormatWindows()(0).BtnCancel.PerformClick()
        Assert.Equal(Before.ToArgb(), CType(WebFormat(1), SolutionOptions).SolDisplayColor)
        Assert.False(DoubleClickNo)

        ClickFormat(1)
        ChooseColour(FormatWindows()(0), Color.FromArgb(10, 200, 30))
        FormatWindows()(0).BtnOK.PerformClick()
        Dim After As Integer = CType(WebFormat(1), SolutionOptions).SolDisplayColor
        ' OK stores the chosen RGB under the old alpha, Before.A.
        Assert.Equal(Color.FromArgb(Before.A, 10, 200, 30).ToArgb(), After)
        Assert.False(DoubleClickNo)
        Assert.Empty(FormatWindows())

        SlideUpAndDown(Chart)
        ' 36° lies midway between the first two of five spokes. At rating 3, the polygon edge
        ' there is 3·cos 36° ≈ 2.43 bands out, so 1.2 bands lies inside and shows the new colour
        ' over white.
        AssertNear(OverWhite(After), CopyChart().GetPixel(At(36, 1.2).X, At(36, 1.2).Y))
    End Sub

    Private Shared Function DarkIn(ByVal Image As Bitmap, ByVal Area As Rectangle) As Boolean
        ' Right and Bottom are included, so the scan covers one pixel past the width and height.
        For x As Integer = Area.Left To Area.Right
            For y As Integer = Area.Top To Area.Bottom
                If Image.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub ChartDrawsTheWebEachSolutionInItsColourAndTheTitles()
        FiveCriteria(Chart.RdbSol3)
        ' Each solution rates two neighbouring criteria 3, so it fills its own sector of the web.
        Dim Rated()() As Integer = {New Integer() {1, 2}, New Integer() {3, 4}, New Integer() {5, 1}}
        For Row As Integer = 0 To 2
            For Each Col As Integer In Rated(Row)
                TypeRating(Chart, Row, Col, "3")
            Next
        Next
        SlideUpAndDown(Chart)
        Dim Drawn As Bitmap = CopyChart()
        Assert.Equal(Chart.Panel1.Size, Drawn.Size)

        Dim Sectors() As Integer = {0, 2, 4}
        For Row As Integer = 0 To 2
            ' Sectors 0, 2 and 4 are probed at 36°, 180° and 324°, each between one row's two
            ' rated spokes.
            Dim Inside As Point = At(36 + 72 * Sectors(Row), 1.2)
            AssertNear(OverWhite(CType(WebFormat(Row), SolutionOptions).SolDisplayColor), Drawn.GetPixel(Inside.X, Inside.Y))
        Next
        ' A sector no solution rates stays white, and the web's second ring crosses it.
        AssertNear(Color.White, Drawn.GetPixel(At(108, 1.2).X, At(108, 1.2).Y))
        ' Between two spokes a ring is a straight edge, nearer the centre than the ring's radius
        ' by cos 36°. Ring 2 at 108° therefore crosses at 2 × 0.809 ≈ 1.62 bands.
        Assert.True(IsDark(Drawn, At(108, 2 * Math.Cos(Math.PI / 5))))

        Dim Titles As ArrayList = CType(WebFormat(0), SolutionOptions).TitleLocations
        ' There are five titles, one per criterion. A 40 by 14 box from each title's location must
        ' hold dark text.
        Assert.Equal(5, Titles.Count)
        For Each Title As Titles In Titles
            Assert.True(DarkIn(Drawn, New Rectangle(Title.Pt_Location, New Size(40, 14))), Title.sz_Title)
        Next
    End Sub

    <Fact>
    Public Sub CaptionsAddALegendSwatchInEachSolutionsColour()
        FiveCriteria(Chart.RdbSol3)
        ' Checking the caption box makes the chart draw a legend. Each solution's swatch is probed
        ' 3 pixels inside Pt_SolCaptions.
        Chart.ChxBoxCaption.Checked = True
        SlideUpAndDown(Chart)
        Dim Drawn As Bitmap = CopyChart()
        For Row As Integer = 0 To 2
            Dim Caption As SolutionOptions = WebFormat(Row)
            Assert.Equal("Solution " & (Row + 1), Caption.SolName)
            AssertNear(OverWhite(Caption.SolDisplayColor), Drawn.GetPixel(Caption.Pt_SolCaptions.X + 3, Caption.Pt_SolCaptions.Y + 3))
        Next
    End Sub

    <Fact>
    Public Sub FontsButtonSetsTheFontOfTheTestLabelAndTheTitles()
        FiveCriteria(Chart.RdbSol1)
        SlideUpAndDown(Chart)
        Dim Before As Bitmap = CopyChart()
        Dim OldFamily As String = Chart.Label1.Font.Name
        Answer(Sub(Box)
                   ' The family list is the list box whose first item is not a number, unlike the
                   ' size list, and that has no "Regular" item, unlike the style list. Taking
                   ' index 1 when 0 is selected, and 0 otherwise, always changes the family.
                   Dim Families As ListBox = Box.Controls.OfType(Of ListBox)().First(Function(List) Not IsNumeric(List.Items(0)) And Not List.Items.Contains("Regular"))
                   Families.SelectedIndex = If(Families.SelectedIndex = 0, 1, 0)
                   Find(Of Button)(Box, "OK").PerformClick()
               End Sub)
        Chart.BtnFonts.PerformClick()
        Assert.NotEqual(OldFamily, Chart.Label1.Font.Name)

        Dim After As Bitmap = CopyChart()
        Dim Title As Titles = CType(WebFormat(0), SolutionOptions).TitleLocations(0)
        Dim Changed As Boolean = False
        ' At least one pixel in the first title's 60 by 14 area must differ between the two
        ' copies.
        For x As Integer = Title.Pt_Location.X To Title.Pt_Location.X + 60
            For y As Integer = Title.Pt_Location.Y To Title.Pt_Location.Y + 14
                Changed = Changed Or Before.GetPixel(x, y) <> After.GetPixel(x, y)
            Next
        Next
        Assert.True(Changed)
    End Sub

    <Fact>
    Public Sub CopyButtonAndCtrlCPutTheChartOnTheClipboard()
        FiveCriteria(Chart.RdbSol1)
        SlideUpAndDown(Chart)
        Dim Copied As Bitmap = CopyChart()
        Assert.Equal(Chart.Panel1.Size, Copied.Size)
        Assert.True(IsDark(Copied, At(0, 0)))
        Assert.True(IsDark(Copied, At(0, 4.5)))

        ' Text goes on the clipboard first, so an image found afterwards can only have come from
        ' the Ctrl+C path.
        Clipboard.SetText("text")
        ' Ctrl+C is passed to the form's ProcessCmdKey as its key data, as a key press would pass
        ' it.
        CallPrivate(Chart, "ProcessCmdKey", Message.Create(Chart.Handle, &H100, IntPtr.Zero, IntPtr.Zero), Keys.Control Or Keys.C)
        Copied = ClipboardImage()
        Assert.NotNull(Copied)
        Assert.True(IsDark(Copied, At(0, 4.5)))
    End Sub

    <Fact>
    Public Sub SaveImageWritesTheChartAsABitmapFile()
        FiveCriteria(Chart.RdbSol1)
        SlideUpAndDown(Chart)
        Dim Target As String = IO.Path.Combine(IO.Path.GetTempPath(), "EcoConcept test chart.bmp")
        ' The file is deleted first, so the checks read only what this save writes.
        IO.File.Delete(Target)
        Answer(Sub(Box)
                   ' The editable combo box is the dialog's file name box. Save accepts the full
                   ' path typed into it.
                   Box.Controls.OfType(Of ComboBox)().First(Function(Entry) Entry.DropDownStyle = ComboBoxStyle.DropDown).Text = Target
                   Find(Of Button)(Box, "Save").PerformClick()
               End Sub)
        Chart.BtnImage.PerformClick()

        ' A bitmap file begins with the two ASCII bytes "BM".
        Assert.Equal("BM", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(Target), 0, 2))
        Using Saved As New Bitmap(Target)
            Assert.Equal(Chart.Panel1.Size, Saved.Size)
            Assert.True(IsDark(Saved, At(0, 4.5)))
        End Using
        IO.File.Delete(Target)
        ' The chart on screen is drawn again afterwards, where the dialog stood too.
        Dim Screen As Bitmap = OnScreen(Chart.Panel1)
        Assert.True(IsDark(Screen, At(0, 0)))
        Assert.True(IsDark(Screen, At(0, 4.5)))
    End Sub

    <Fact>
    Public Sub ResizingTheWindowRebuildsTheWebAroundTheNewCentre()
        FiveCriteria(Chart.RdbSol1)
        SlideUpAndDown(Chart)
        ' The band width is read before the resize and used for the new geometry, so it is
        ' expected to stay the same when only the height changes.
        Dim Band As Single = GetField(Chart, "ft_BandThickness")
        Chart.Height = 720
        Pump(100)
        Dim Drawn As Bitmap = CopyChart()
        ' The expected centre is half the form's width across and half of the form's height, less
        ' the picture strip, down. The top spoke ends five bands above it.
        Dim Top As New Point(Chart.Width \ 2, CInt((Chart.Height - Chart.PictureBox1.Height) / 2 - 5 * Band))
        ' The top spoke now ends five bands above the new centre.
        Assert.True(IsDark(Drawn, Top + New Size(0, 3)))
        Assert.False(IsDark(Drawn, Top - New Size(0, 12)))
    End Sub

End Class
