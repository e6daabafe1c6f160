''' <summary>
''' Computes solar and geographic quantities from Setup.Location values: sunrise and sunset clock
''' times, daylight length, great-circle distance by two formulas, initial bearing, and a
''' degrees-minutes-seconds string. A coordinate comes as a string that is either a plain decimal
''' number or dash-separated degree, minute and hemisphere text. GetDegreeFormat picks the form, and
''' DegreeToDecimal turns text into signed decimal degrees before any trigonometry. GetSunInfo calls
''' RiseSet once for sunrise and once for sunset with the same horizon altitude. RiseSet counts days
''' with day2000 and iterates a solar-position model with the degree-based trig helpers. It then
''' shifts the result by the location's UTC offset and daylight-saving window.
''' </summary>
Public Class Calculator

    Protected Const pi As Double = 3.14159265358979
    ''' <summary>
    ''' A full turn in radians, used to wrap bearings into 0..2pi.
    ''' </summary>
    Protected Const tpi As Double = 6.28318530717958
    ''' <summary>
    ''' degs turns radians into degrees and rads turns degrees into radians, and every angle
    ''' conversion in the class multiplies by one of them.
    ''' </summary>
    Protected Const degs As Double = 57.2957795130823
    Protected Const rads As Double = 0.0174532925199433
    ''' <summary>
    ''' Text marks dash-separated degree, minute and hemisphere strings, and Numerical marks plain
    ''' decimals; GetDegreeFormat returns one of them.
    ''' </summary>
    Public Enum DegreeFormat As Integer
        Text = 0
        Numerical = 1
    End Enum
    Public Enum Months As Integer
        January = 1
        February
        March
        April
        May
        June
        July
        August
        September
        October
        November
        December
    End Enum
    ''' <summary>
    ''' RiseSet uses these values as a sign: sunrise subtracts the hour angle from the noon estimate
    ''' and sunset adds it.
    ''' </summary>
    Public Enum SunPosition As Integer
        SunRise = 1
        SunSet = -1
    End Enum
    ''' <summary>
    ''' Both times come from RiseSet already shifted to the location's local clock.
    ''' </summary>
    Public Structure SunInfo
        Dim SunRise, SunSet As DateTime
    End Structure

    ''' <summary>
    ''' Sunrise and sunset are solved separately, each by its own iteration, so either call can
    ''' throw if its loop does not settle.
    ''' </summary>
    Public Function GetSunInfo(ByVal iLocation As Setup.Location, ByVal iDate As DateTime) As SunInfo
        Dim d_SunInfo As SunInfo
        d_SunInfo.SunRise = RiseSet(iDate, iLocation, SunPosition.SunRise, -0.833)
        d_SunInfo.SunSet = RiseSet(iDate, iLocation, SunPosition.SunSet, -0.833)
        Return d_SunInfo
    End Function
    ''' <summary>
    ''' Uses only latitude in degrees and the day of year, with no offset or calendar year, so the
    ''' result repeats every year.
    ''' </summary>
    Public Function GetDaylightHours(ByVal iLat As Single, ByVal iDayofYear As Int16) As Double
        Dim MyDate As DateTime
        Dim Decli As Double ' In radians
        Decli = Math.Asin(0.39795 * Math.Cos(0.2163108 + 2 * Math.Atan(0.9671396 * Math.Tan(0.0086 * (iDayofYear - 186)))))
        Dim DayLight As Double ' Hours
        ' The argument leaves -1..1 where the sun never sets or never rises; held at the bound, it
        ' gives 24 or 0 hours instead of the NaN of Math.Acos.
        DayLight = 24 - (24 / pi) * Math.Acos(Math.Max(-1, Math.Min(1, (Math.Sin(0.8333 * (pi / 180)) + Math.Sin(iLat * pi / 180) * Math.Sin(Decli)) / (Math.Cos(iLat * pi / 180) * Math.Cos(Decli)))))

        ' The span since MyDate, so a full 24 hours stays 24 and does not wrap to zero.
        Return MyDate.AddHours(DayLight).Subtract(MyDate).TotalHours
    End Function
    ''' <summary>
    ''' Both points are turned to radians, and the haversine of the central angle is built from
    ''' half-angle sines. For (0,0) to (0,1), deltaLong is 0.01745, A is about 7.6e-5, C about
    ''' 0.01745, and the result about 111.19. Identical points give 0.
    ''' </summary>
    Public Function GetDistance_Haversine(ByVal iFrom As Setup.Location, ByVal iTo As Setup.Location) As Single
        Dim d_Distance, C, _
        A, _
        deltaLat, _
        deltaLong, Lat1, Long1, Lat2, Long2 As Single
        ' Each of the four coordinates is tested on its own, so the two locations may mix text and
        ' decimal forms.
        If GetDegreeFormat(iFrom.Latitude) = DegreeFormat.Text Then
            Lat1 = DegreeToDecimal(iFrom.Latitude) * rads
        Else
            Lat1 = CDbl(iFrom.Latitude) * rads
        End If
        If GetDegreeFormat(iFrom.Longitude) = DegreeFormat.Text Then
            Long1 = DegreeToDecimal(iFrom.Longitude) * rads
        Else
            Long1 = CDbl(iFrom.Longitude) * rads
        End If
        If GetDegreeFormat(iTo.Latitude) = DegreeFormat.Text Then
            Lat2 = DegreeToDecimal(iTo.Latitude) * rads
        Else
            Lat2 = CDbl(iTo.Latitude) * rads
        End If
        If GetDegreeFormat(iTo.Longitude) = DegreeFormat.Text Then
            Long2 = DegreeToDecimal(iTo.Longitude) * rads
        Else
            Long2 = CDbl(iTo.Longitude) * rads
        End If
        deltaLat = Lat2 - Lat1
        deltaLong = Long2 - Long1
        A = Math.Sin(deltaLat / 2.0F) * Math.Sin(deltaLat / 2.0F) + Math.Cos(Lat1) * Math.Cos(Lat2) * Math.Sin(deltaLong / 2.0F) * Math.Sin(deltaLong / 2.0F)
        ' Atan2 of sqrt(A) and sqrt(1 - A) keeps the angle accurate for very short distances,
        ' where an arccosine loses precision.
        C = 2.0F * Math.Atan2(Math.Sqrt(A), Math.Sqrt(1.0F - A))
        ' The central angle is scaled by the radius 6371, then rounded to two decimals and
        ' returned as Single.
        d_Distance = 6371 * C
        Return Math.Round(d_Distance, 2)
    End Function
    ''' <summary>
    ''' Takes the same inputs and conversion as the haversine version, but finds the central angle
    ''' with one arccosine (spherical law of cosines).
    ''' </summary>
    Public Function GetDistance_Spherical_law(ByVal iFrom As Setup.Location, ByVal iTo As Setup.Location) As Single
        Dim d_Distance, Lat1, Long1, Lat2, Long2 As Single
        If GetDegreeFormat(iFrom.Latitude) = DegreeFormat.Text Then
            Lat1 = DegreeToDecimal(iFrom.Latitude) * rads
        Else
            Lat1 = CDbl(iFrom.Latitude) * rads
        End If
        If GetDegreeFormat(iFrom.Longitude) = DegreeFormat.Text Then
            Long1 = DegreeToDecimal(iFrom.Longitude) * rads
        Else
            Long1 = CDbl(iFrom.Longitude) * rads
        End If
        If GetDegreeFormat(iTo.Latitude) = DegreeFormat.Text Then
            Lat2 = DegreeToDecimal(iTo.Latitude) * rads
        Else
            Lat2 = CDbl(iTo.Latitude) * rads
        End If
        If GetDegreeFormat(iTo.Longitude) = DegreeFormat.Text Then
            Long2 = DegreeToDecimal(iTo.Longitude) * rads
        Else
            Long2 = CDbl(iTo.Longitude) * rads
        End If
        ' Rounding can push the cosine just above 1 for the same place; held at 1, that gives 0.
        d_Distance = Math.Round((Math.Acos(Math.Min(1, Math.Sin(Lat1) * Math.Sin(Lat2) + Math.Cos(Lat1) * Math.Cos(Lat2) * Math.Cos(Long2 - Long1))) * 6371), 2)
        Return Math.Round(d_Distance, 2)
    End Function
    ''' <summary>
    ''' Returns the initial great-circle bearing from iFrom toward iTo, in degrees clockwise from
    ''' north, from 0 up to but not including 360.
    ''' </summary>
    Public Function GetDirection(ByVal iFrom As Setup.Location, ByVal iTo As Setup.Location) As Single
        Dim d_Direction As Single
        Dim Lat1, Long1, Lat2, Long2 As Single
        If GetDegreeFormat(iFrom.Latitude) = DegreeFormat.Text Then
            Lat1 = DegreeToDecimal(iFrom.Latitude) * rads
        Else
            Lat1 = CDbl(iFrom.Latitude) * rads
        End If
        If GetDegreeFormat(iFrom.Longitude) = DegreeFormat.Text Then
            Long1 = DegreeToDecimal(iFrom.Longitude) * rads
        Else
            Long1 = CDbl(iFrom.Longitude) * rads
        End If
        If GetDegreeFormat(iTo.Latitude) = DegreeFormat.Text Then
            Lat2 = DegreeToDecimal(iTo.Latitude) * rads
        Else
            Lat2 = CDbl(iTo.Latitude) * rads
        End If
        If GetDegreeFormat(iTo.Longitude) = DegreeFormat.Text Then
            Long2 = DegreeToDecimal(iTo.Longitude) * rads
        Else
            Long2 = CDbl(iTo.Longitude) * rads
        End If
        ' Atan2 gives an angle between -pi and pi, with due east at pi/2 and due west at -pi/2.
        d_Direction = Math.Atan2(Math.Sin(Long2 - Long1) * Math.Cos(Lat2), Math.Cos(Lat1) * Math.Sin(Lat2) - Math.Sin(Lat1) * Math.Cos(Lat2) * Math.Cos(Long2 - Long1))
        ' Due west, -pi/2, wraps to 3pi/2 and becomes 270 after scaling by degs.
        Return Math.Round(RadianToCompassBearing(d_Direction) * degs, 2)
    End Function
    ''' <summary>
    ''' Adding a full turn before Mod makes negative angles positive, and angles already in 0..2pi
    ''' come through unchanged.
    ''' </summary>
    Private Function RadianToCompassBearing(ByVal rad As Single) As Single
        Return (rad + tpi) Mod tpi
    End Function
    ''' <summary>
    ''' Splits decimal degrees into whole degrees, whole minutes and rounded seconds. For 5.5, Dec
    ''' is 5, Minutes 30 and Seconds 0. Degrees are padded to 005, and minutes and seconds to two
    ''' digits.
    ''' </summary>
    Public Function ConvertToDMSFormat(ByVal Degree As Single) As String
        Dim Dec As Int16 = Math.Floor(Degree)
        Dim Minutes As Int16 = Math.Floor((Degree - Dec) * 60)
        Dim Seconds As Int16 = Math.Round(((Degree - Dec - (Minutes / 60)) * 3600))
        Dim sDec As String = Dec, sMinutes As String = Minutes, sSeconds As String = Seconds
        ' Together the two checks pad degrees to three digits: under 10 gets two zeros, and 10 to
        ' 99 gets one.
        If Dec < 100 Then
            sDec = "0" & sDec
        End If
        If Dec < 10 Then
            sDec = "0" & sDec
        End If
        If Minutes < 10 Then
            sMinutes = "0" & sMinutes
        End If
        If Seconds < 10 Then
            sSeconds = "0" & sSeconds
        End If
        Return sDec & "° " & sMinutes & Chr(146) & sSeconds & Chr(148)
    End Function
    ''' <summary>
    ''' Text form needs at least two dashes, as in 40-30-N, which splits into three parts. A value
    ''' with one leading minus, such as -40.5, splits into two parts and counts as Numerical.
    ''' </summary>
    Protected Function GetDegreeFormat(ByVal iValue As String) As DegreeFormat
        If Split(iValue, "-").GetUpperBound(0) > 1 Then
            Return DegreeFormat.Text
        Else
            Return DegreeFormat.Numerical
        End If
    End Function
    ''' <summary>
    ''' Expects degrees, minutes and a hemisphere letter joined by dashes. For 40-30-S the minutes
    ''' become 0.5 and the degrees 40.5, and S negates this to -40.5; N and E keep the sign. Minutes
    ''' are rounded to two decimals of a degree, so 20 minutes gives 0.33. Any other letter leaves
    ''' the result at 0.
    ''' </summary>
    Protected Function DegreeToDecimal(ByVal iValue As String) As Single
        Dim d_Decimal As Single
        Dim d_Degree As Single
        Dim d_Minutes As Single
        Dim d_String() As String
        d_String = Split(iValue, "-")
        'Get the Minutes part
        d_Minutes = CSng(d_String(1))
        d_Minutes = Math.Round(d_Minutes / 60, 2)
        'CONVERT FROM STRING TO NUMBER AND SET INTEGERS BEFORE COMPUTING
        d_Degree = CSng(d_String(0)) + d_Minutes
        Select Case d_String(2)
            Case "N"
                d_Decimal = d_Degree
            Case "S"
                d_Decimal = d_Degree * -1
            Case "E"
                d_Decimal = d_Degree
            Case "W"
                d_Decimal = d_Degree * -1
        End Select
        Return d_Decimal
    End Function
    ''' <summary>
    ''' For 1 January 2000 at 0h, the date moves to month 13 of 1999 and i is 484. Then 365 × 1999 −
    ''' 730548.5 is −913.5 and Fix(30.6001 × 14) is 428, so the total is −0.5.
    ''' </summary>
    Protected Function day2000(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer, ByVal hour As Integer, ByVal min As Integer, ByVal sec As Double, Optional ByVal greg As Short = 1) As Double


        ' returns day number relative to the year 2000
        ' year,month,day  : date (year is 2000 for 2000AD)
        ' hour,min,sec    : UT time
        ' greg            : 1 = gregorian calendar, 0 = julian calendar (def. 1)
        Dim jd As Double
        Dim d1 As Double

        d1 = 10000 * year + 100 * month + day


        ' January and February count as months 13 and 14 of the previous year, so the leap day
        ' falls at the end of the counted year.
        If (month <= 2) Then
            month = month + 12
            year = year - 1
        End If
        Dim i As Integer
        ' i counts leap days: the Gregorian branch applies the 4-, 100- and 400-year rules, and
        ' the other branch only every fourth year.
        If (greg = 0) Then
            i = -2 + Fix((year + 4716) / 4) - 1179
        Else
            i = Fix(year / 400) - Fix(year / 100) + Fix(year / 4)
        End If

        jd = 365.0 * year - 730548.5

        jd = (jd + i + Fix(30.6001 * (month + 1)) + day) + (hour + min / 60.0 + sec / 3600.0) / 24.0

        Return jd

    End Function
    ''' <summary>
    ''' Starts from ut = 180, a noon guess in degrees of rotation. Each pass finds the sun's
    ''' position at that moment and the hour angle where it crosses the altitude, giving a new ut.
    ''' The loop stops when two successive values differ by 0.1 degree or less.
    ''' </summary>
    Protected Function RiseSet(ByVal iDate As DateTime, ByVal iLocation As Setup.Location, ByVal SunPosition As SunPosition, Optional ByVal altitude As Single = -0.833) As DateTime
        ' LATITUDE is the latitude of observer in degrees;
        ' LONGITUDE is the west longitude in degrees;
        ' ALTITUDE is the altitude which sun crosses;
        ' it is negative and in degrees ( -0.833 is emperical )
        ' SunPosition is the sun cross elevation. For SunRise: 1, and for SunSet use: -1;


        Dim d2000, _
        gst, _
        GMT, _
        l, _
        ms, _
        dl, t, dec, ah, acosarg As Double


        Dim d1 As Double
        ' Day count at 0h UT of the date; each pass adds ut / 360 days to it.
        d1 = day2000(iDate.Year, iDate.Month, iDate.Day, 0, 0, 0, 1)

        ' The decimal result is written back into iLocation so later steps read numbers.
        If GetDegreeFormat(iLocation.Latitude) = DegreeFormat.Text Then
            iLocation.Latitude = DegreeToDecimal(iLocation.Latitude)
        End If
        If GetDegreeFormat(iLocation.Longitude) = DegreeFormat.Text Then
            iLocation.Longitude = DegreeToDecimal(iLocation.Longitude)
        End If


        Dim ml, n, ob, _
        as1, _
        sinas1, _
        cosa As Double

        Dim srp As Short

        Dim sunSign As Double

        Dim utprev As Double

        Dim ut As Double

        ut = 180
        t = 0
        sinas1 = Math.Sin(altitude * rads)
        as1 = DegSin(iLocation.Latitude)
        cosa = DegCos(iLocation.Latitude)

        sunSign = CType(SunPosition, Integer)


        ' t starts at 0, so the first pass always runs.
        Do While System.Math.Abs((ut - t)) > 0.1

            srp = CType((srp + 1), Short)

            utprev = ut
            d2000 = (d1 + (ut / 360))
            '( computing day2000 )
            gst = d2000 / 36525.0

            'SOLAR COORDINATES

            ml = Range360(280.46 + 36000.77 * gst)

            ms = 357.528 + 35999.05 * gst

            l = Range360(ml + 1.915 * DegSin(ms) + 0.02 * DegSin((2 * ms)))

            dl = -1.915 * DegSin(ms) - 0.02 * DegSin(2 * ms) + _
                2.466 * DegSin(2 * l) - 0.053 * DegSin(4 * l)

            ob = 23.4393 - 0.13 * gst

            n = ut - 180 + dl

            dec = DegArcsin((DegSin(ob) * DegSin(l)))

            'declination

            acosarg = (sinas1 - (as1 * DegSin(dec))) / (cosa * DegCos(dec))

            ' Outside -1..1, Acos gives NaN. The checks below replace it with 0 when the sun never
            ' reaches the altitude and 180 when it never drops to it.
            ah = DegArccos(acosarg)

            If acosarg > 1 Then
                ah = 0
            End If
            If acosarg < -(1) Then
                ah = 180
            End If

            t = ut
            ' Because n already holds ut - 180, the new value is 180 - dl - longitude - sunSign *
            ' ah, so 15 degrees of longitude moves the result by one hour.
            ut = (ut - ((n + iLocation.Longitude) + _
                (sunSign * ah)))


            ' srp counts passes from 0, so the exception is thrown on the 101st pass.
            If srp > 100 Then
                Throw New Exception("Unable to compute timing...")
            End If

        Loop

        Dim GMT_Diff As Single
        Dim tmp As TimeSpan
        Dim d_Time As DateTime
        ' Fifteen degrees of rotation make one hour, so a ut of 90 is 6:00.
        GMT = ut / 15 ' Convert degrees to hours
        ' An offset containing a dash is taken as behind UTC; the sign is dropped before the
        ' hours and minutes are read, so "+05:30" and "05:30" add 5.5 hours.
        If Split(iLocation.UTC, "-").GetUpperBound(0) > 0 Then
            tmp = CDate(iLocation.UTC.Trim("+"c, "-"c)).TimeOfDay
            GMT_Diff = tmp.TotalHours * -1
        Else
            tmp = CDate(iLocation.UTC.Trim("+"c, "-"c)).TimeOfDay
            GMT_Diff = tmp.TotalHours
        End If
        ' One extra hour is added when iDate lies from SartDate to EndDate, both ends included.
        If iLocation.DayLightTime Then
            If iDate >= iLocation.SartDate And iDate <= iLocation.EndDate Then
                GMT += GMT_Diff + 1
            Else
                GMT += GMT_Diff
            End If
        Else
            GMT += GMT_Diff
        End If
        ' Wraps into the clock range: 25.5 becomes 1.5 and -2 becomes 22, while exactly 24 is left
        ' unchanged.
        If GMT > 24 Then
            GMT = Math.Abs(GMT) - 24
        ElseIf GMT < 0 Then
            GMT = 24 - Math.Abs(GMT)
        End If
        GMT = Math.Round(GMT, 3)
        ' d_Time is the default DateTime, so AddHours gives a time on the minimum day, which VB
        ' renders as time only. The text is then the date of iDate and that time, parsed back by
        ' CDate.
        Return CDate(iDate.Date & " " & d_Time.AddHours(GMT))
    End Function
    ''' <summary>
    ''' These degree-based trig helpers let the solar formulas stay in degrees.
    ''' </summary>
    Private Function DegSin(ByVal x As Double) As Double

        Return (System.Math.Sin((rads * x)))


    End Function

    Private Function DegCos(ByVal x As Double) As Double

        Return (System.Math.Cos((rads * x)))


    End Function

    Private Function DegArcsin(ByVal x As Double) As Double

        Return (degs * System.Math.Asin(x))


    End Function

    Private Function DegArccos(ByVal x As Double) As Double

        Return (degs * System.Math.Acos(x))


    End Function

    ''' <summary>
    ''' Int floors toward negative infinity, so -30 becomes 330 and 370 becomes 10.
    ''' </summary>
    Private Function Range360(ByVal x As Double) As Double

        Return (x - (360 * Int((x / 360))))

    End Function

End Class
