''' <summary>
''' Calls ChartData's two helpers directly, with no form. The web test uses four points around (200,
''' 300) with a band of 10, so at level L every point lies 10·L from the centre along one axis. The
''' colour test walks past the eight-colour palette.
''' </summary>
Public Class ChartDataTests

    <Fact>
    Public Sub WebPointsStartAboveTheCentreAndRunClockwiseOneBandPerLevel()
        Dim Web As Array = WebPoints(4, New Point(200, 300), 10, 5)

        Assert.Equal(6, Web.GetUpperBound(0))
        For Level As Integer = 0 To 6
            Assert.Equal(200, CSng(Web(Level, 0, 0)), 3)
            Assert.Equal(300 - 10 * Level, CSng(Web(Level, 0, 1)), 3)
            ' A quarter turn clockwise lies to the right, and half a turn below.
            Assert.Equal(200 + 10 * Level, CSng(Web(Level, 1, 0)), 3)
            Assert.Equal(300 + 10 * Level, CSng(Web(Level, 2, 1)), 3)
        Next
    End Sub

    <Fact>
    Public Sub NeighbouringSolutionsGetDistinctPartlyTransparentColours()
        ' k goes up to 11, so k+1 reaches 12. Neighbours such as 7 and 8 still map to different
        ' palette entries.
        For k As Integer = 0 To 11
            Dim Colour As Color = Color.FromArgb(SetupDefaults(k).SolDisplayColor)
            Assert.InRange(CInt(Colour.A), 1, 254)
            Assert.NotEqual(SetupDefaults(k + 1).SolDisplayColor, SetupDefaults(k).SolDisplayColor)
        Next
    End Sub

End Class
