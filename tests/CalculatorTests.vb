Imports SalatAlmanac

Public Class CalculatorTests

    <Fact>
    Public Sub NewYorkToMakkahGivesQiblaDistanceAndDaylight()
        Dim zCalculator As New Calculator
        Dim zNewYork As Setup.Location = NewLocation("New York", "40-43-N", "74-0-W", "-05:00")
        Dim zMakkah As Setup.Location = NewLocation("Makkah", "21-25-N", "39-49-E", "+03:00")

        ' The bearing from New York toward Makkah must lie between 58 and 59 degrees, and both
        ' distance formulas must land in the same band of 10250 to 10350.
        Assert.InRange(zCalculator.GetDirection(zNewYork, zMakkah), 58.0!, 59.0!)
        Assert.InRange(zCalculator.GetDistance_Haversine(zNewYork, zMakkah), 10250.0!, 10350.0!)
        Assert.InRange(zCalculator.GetDistance_Spherical_law(zNewYork, zMakkah), 10250.0!, 10350.0!)
        ' At latitude 0, day 80 must give just over 12 hours; at New York's 40.72 degrees, day 355
        ' must give about 9.1 to 9.4 hours.
        Assert.InRange(zCalculator.GetDaylightHours(0, 80), 12.0, 12.25)
        Assert.InRange(zCalculator.GetDaylightHours(40.72!, 355), 9.1, 9.4)
        ' Inside the polar circle at the solstices: the midnight sun and the polar night.
        Assert.Equal(24.0, zCalculator.GetDaylightHours(69.65!, 172))
        Assert.Equal(0.0, zCalculator.GetDaylightHours(69.65!, 355))
    End Sub

End Class
