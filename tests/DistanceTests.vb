''' <summary>
''' Checks distance against a JFK-to-Heathrow trip in kilometres, nautical miles (either letter
''' case) and statute miles, and checks that a point's distance to itself is zero.
''' </summary>
Public Class DistanceTests
    ' JFK to Heathrow
    <Theory>
    <InlineData("k", 5539.9)>
    <InlineData("n", 2989.3)>
    <InlineData("N", 2989.3)>
    <InlineData("m", 3442.3)>
    Public Sub ConvertsToTheUnitAsked(unit As String, expected As Double)
        ' Precision 1 rounds both values to one decimal place before comparing them.
        Assert.Equal(expected, CDbl(distance(40.6398, -73.7789, 51.47, -0.4543, unit)), 1)
    End Sub

    <Fact>
    Public Sub PointToItselfIsZeroNotNaN()
        ' Both points are the same spot near the pole, so the result must be exactly zero.
        Assert.Equal(0.0, CDbl(distance(-89.92, 10, -89.92, 10, "k")))
    End Sub
End Class
