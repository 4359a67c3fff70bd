''' <summary>
''' The chart's shared data: one SolutionOptions per grid row, and the web geometry.
''' </summary>
Public Module ChartData

    Public Structure Titles
        Public sz_Title As String
        Public int_CharLen As Integer
        Public Pt_Location As Point
    End Structure

    Public Structure SolutionOptions
        ''' <summary>
        ''' An ARGB value, read with Color.FromArgb.
        ''' </summary>
        Public SolDisplayColor As Integer
        Public SolName As String
        Public Pt_SolCaptions As Point
        ''' <summary>
        ''' The criteria titles (Titles), kept on the first solution's entry only.
        ''' </summary>
        Public TitleLocations As ArrayList
    End Structure

    ''' <summary>
    ''' One SolutionOptions per solution row, indexed by row number.
    ''' </summary>
    Public WebFormat As New ArrayList
    ''' <summary>
    ''' The row whose SolutionFormat window is open.
    ''' </summary>
    Public int_Format As Integer
    ''' <summary>
    ''' True while a SolutionFormat window is open.
    ''' </summary>
    Public DoubleClickNo As Boolean = False

    ' Neighbouring solutions get different colours; half transparent so overlapping areas stay visible.
    Private ReadOnly DefaultColours() As Color = {Color.Red, Color.Blue, Color.Green, Color.Orange, _
        Color.Purple, Color.DeepSkyBlue, Color.Magenta, Color.Olive}
    Private Const int_DefaultAlpha As Integer = 128

    Public Function SetupDefaults(ByVal k As Integer) As SolutionOptions
        Dim Defaults As New SolutionOptions

        Defaults.SolDisplayColor = Color.FromArgb(int_DefaultAlpha, DefaultColours(k Mod DefaultColours.Length)).ToArgb()
        Defaults.SolName = "Solution " & (k + 1)
        Defaults.TitleLocations = New ArrayList
        Return Defaults

    End Function

    ''' <summary>
    ''' Returns the web indexed as (level, point, 0 for X or 1 for Y) for levels 0 to
    ''' int_NoOfLevels + 1. Point 0 lies straight above MidPoint and the others follow clockwise.
    ''' </summary>
    Public Function WebPoints(ByVal NoOfPoints As Integer, ByVal MidPoint As Point, ByVal ft_BandThickness As Single, ByVal int_NoOfLevels As Integer) As Array
        Dim Web(int_NoOfLevels + 1, NoOfPoints - 1, 1) As Single
        Dim int_Level As Integer
        Dim int_Point As Integer
        Dim Angle As Double
        Dim Radius As Single

        For int_Level = 0 To int_NoOfLevels + 1
            Radius = int_Level * ft_BandThickness
            For int_Point = 0 To NoOfPoints - 1
                Angle = 2 * Math.PI * int_Point / NoOfPoints
                Web(int_Level, int_Point, 0) = MidPoint.X + Radius * Math.Sin(Angle)
                Web(int_Level, int_Point, 1) = MidPoint.Y - Radius * Math.Cos(Angle)
            Next
        Next

        Return Web

    End Function

End Module
