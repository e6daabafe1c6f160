''' <summary>
''' The five daily salat times of a setup's location on a given day. Each time comes from
''' Calculator.RiseSet, so the UTC offset and daylight saving apply as they do for sunrise and sunset.
''' </summary>
Public Class Salat
    Inherits Calculator

    Public Enum Name
        Fajr
        Zuhr
        Asr
        Maghrib
        Ishaa
    End Enum

    ''' <summary>
    ''' PersistingTwilight is True for Fajr or Ishaa on a day when the sun never gets that far below
    ''' the horizon, and Time then means nothing.
    ''' </summary>
    Public Structure SalatInfo
        Dim Name As Salat.Name
        Dim Time As DateTime
        Dim PersistingTwilight As Boolean
    End Structure

    Public Function GetTime(ByVal iName As Name, ByVal iSetupInfo As Setup.SetupInfo, ByVal iDate As DateTime) As SalatInfo
        Dim d_SalatInfo As SalatInfo
        Dim d_Location As Setup.Location = iSetupInfo.Location
        Dim d_Latitude As Double = ToDecimal(d_Location.Latitude)
        Dim d_Declination As Double = Declination(iDate, ToDecimal(d_Location.Longitude))

        d_SalatInfo.Name = iName
        Select Case iName
            Case Name.Fajr
                d_SalatInfo.Time = RiseSet(iDate, d_Location, SunPosition.SunRise, -iSetupInfo.FajrTwilightAngle)
                d_SalatInfo.PersistingTwilight = IsPersistingTwilight(d_Latitude, d_Declination, iSetupInfo.FajrTwilightAngle)
            Case Name.Zuhr
                ' The sun never stands higher than 90 degrees, so RiseSet takes an hour angle of 0,
                ' which is the meridian.
                d_SalatInfo.Time = RiseSet(iDate, d_Location, SunPosition.SunRise, 90)
            Case Name.Asr
                ' The shadow is AsrShadowlength times the object plus its noon shadow, which is
                ' tan(|latitude - declination|) times the object.
                Dim d_Altitude As Double = Math.Atan(1 / (iSetupInfo.AsrShadowlength + Math.Tan(Math.Abs(d_Latitude - d_Declination) * rads))) * degs
                d_SalatInfo.Time = RiseSet(iDate, d_Location, SunPosition.SunSet, d_Altitude)
            Case Name.Maghrib
                d_SalatInfo.Time = GetSunInfo(d_Location, iDate).SunSet.AddMinutes(iSetupInfo.MaghribAdjustment)
            Case Name.Ishaa
                d_SalatInfo.Time = RiseSet(iDate, d_Location, SunPosition.SunSet, -iSetupInfo.IshaTwilightAngle)
                d_SalatInfo.PersistingTwilight = IsPersistingTwilight(d_Latitude, d_Declination, iSetupInfo.IshaTwilightAngle)
        End Select
        Return d_SalatInfo
    End Function

    Private Function ToDecimal(ByVal iValue As String) As Double
        If GetDegreeFormat(iValue) = DegreeFormat.Text Then
            Return DegreeToDecimal(iValue)
        End If
        Return CDbl(iValue)
    End Function

    ''' <summary>
    ''' The sun's declination in degrees at local noon, from the solar coordinates RiseSet uses.
    ''' </summary>
    Private Function Declination(ByVal iDate As DateTime, ByVal iLongitude As Double) As Double
        Dim gst As Double = (day2000(iDate.Year, iDate.Month, iDate.Day, 12, 0, 0) - iLongitude / 360) / 36525.0
        Dim ms As Double = 357.528 + 35999.05 * gst
        Dim l As Double = 280.46 + 36000.77 * gst + 1.915 * Math.Sin(ms * rads) + 0.02 * Math.Sin(2 * ms * rads)
        Dim ob As Double = 23.4393 - 0.13 * gst
        Return Math.Asin(Math.Sin(ob * rads) * Math.Sin(l * rads)) * degs
    End Function

    ''' <summary>
    ''' True when the sun's lowest altitude, at midnight, stays above iAngle degrees below the
    ''' horizon.
    ''' </summary>
    Private Function IsPersistingTwilight(ByVal iLatitude As Double, ByVal iDeclination As Double, ByVal iAngle As Double) As Boolean
        Return Math.Sin(iLatitude * rads) * Math.Sin(iDeclination * rads) - Math.Cos(iLatitude * rads) * Math.Cos(iDeclination * rads) > Math.Sin(-iAngle * rads)
    End Function

End Class
