Imports SalatAlmanac

''' <summary>
''' Expected times come from an independent calculation (the sun's position after Meeus, with the
''' same angles); each must agree within two minutes.
''' </summary>
Public Class SalatTests

    Private Shared ReadOnly EQUINOX As New DateTime(2026, 3, 20)

    ''' <summary>
    ''' Each setup uses an 18-degree twilight for Fajr and Ishaa, a shadow factor of 1 for Asr and
    ''' no Maghrib offset.
    ''' </summary>
    Private Shared Function NewSetup(ByVal iLocation As Setup.Location) As Setup.SetupInfo
        Dim zSetupInfo As Setup.SetupInfo
        zSetupInfo.Location = iLocation
        zSetupInfo.FajrTwilightAngle = 18
        ' With a factor of 1, Makkah at about 21.4 degrees north and an equinox declination near
        ' 0, Asr's altitude is atan(1 / (1 + tan 21.4)) = atan(0.718), about 35.7 degrees.
        zSetupInfo.AsrShadowlength = 1
        zSetupInfo.MaghribAdjustment = 0
        zSetupInfo.IshaTwilightAngle = 18
        Return zSetupInfo
    End Function

    Private Shared Sub AssertTimes(ByVal iSetupInfo As Setup.SetupInfo, ByVal iDate As DateTime, ByVal iExpected() As String)
        Dim zSalat As New Salat
        ' The loop runs over the enum's values 0 to 4, which also index iExpected, so the expected
        ' times must be listed with Fajr first.
        For zName As Salat.Name = Salat.Name.Fajr To Salat.Name.Ishaa
            Dim zInfo As Salat.SalatInfo = zSalat.GetTime(zName, iSetupInfo, iDate)
            Assert.Equal(zName, zInfo.Name)
            Assert.False(zInfo.PersistingTwilight)
            Assert.Equal(iDate.Date, zInfo.Time.Date)
            Dim zDifference As Double = (zInfo.Time - iDate.Date.Add(TimeSpan.Parse(iExpected(zName)))).TotalMinutes
            Assert.True(Math.Abs(zDifference) <= 2, zName.ToString & " " & zInfo.Time.ToShortTimeString)
        Next
    End Sub

    <Fact>
    Public Sub MakkahHasItsFiveTimes()
        AssertTimes(NewSetup(NewLocation("Makkah", "21-25-N", "39-49-E", "+03:00")), EQUINOX,
                    New String() {"05:11", "12:28", "15:53", "18:32", "19:46"})
    End Sub

    <Fact>
    Public Sub NewYorkBehindUtcHasItsFiveTimes()
        AssertTimes(NewSetup(NewLocation("New York", "40-43-N", "74-0-W", "-05:00")), EQUINOX,
                    New String() {"04:28", "12:03", "15:29", "18:08", "19:40"})
    End Sub

    <Fact>
    Public Sub DaylightSavingMovesEveryTimeOneHourLater()
        Dim zSetupInfo As Setup.SetupInfo = NewSetup(NewLocation("New York", "40-43-N", "74-0-W", "-05:00"))
        zSetupInfo.Location.DayLightTime = True
        zSetupInfo.Location.SartDate = #3/8/2026#
        zSetupInfo.Location.EndDate = #11/1/2026#
        ' The equinox falls between the start and end dates, so each New York time is one hour
        ' later, with 04:28 becoming 05:28.
        AssertTimes(zSetupInfo, EQUINOX, New String() {"05:28", "13:03", "16:29", "19:08", "20:40"})
    End Sub

    <Fact>
    Public Sub NorthOf55InJuneHasPersistingTwilight()
        Dim zSetupInfo As Setup.SetupInfo = NewSetup(NewLocation("Oslo", "59-55-N", "10-45-E", "+01:00"))
        Dim zSalat As New Salat
        ' Oslo, at about 59.9 degrees north with a June declination near 23.4, has its lowest sun
        ' at about -6.6 degrees, which is above -18, so both twilights persist. In December the
        ' lowest sun is about -53.5 degrees.
        Assert.True(zSalat.GetTime(Salat.Name.Fajr, zSetupInfo, #6/21/2026#).PersistingTwilight)
        Assert.True(zSalat.GetTime(Salat.Name.Ishaa, zSetupInfo, #6/21/2026#).PersistingTwilight)
        Assert.False(zSalat.GetTime(Salat.Name.Fajr, zSetupInfo, #12/21/2026#).PersistingTwilight)
    End Sub

End Class
