''' <summary>
''' Sunrise, solar noon and sunset from the standard solar equations: the sun's declination and
''' the equation of time for the day, and the hour angle at which its centre is 90.833 degrees
''' from the zenith (refraction and the sun's radius included).
''' </summary>
Public Class SunriseAndSunset

    Const Zenith As Double = 90.833

    ''' <summary>
    ''' The UTC times of the day's sunrise, solar noon and sunset at latitude, longitude (degrees,
    ''' north and east positive). Where the sun neither rises nor sets, sunrise and sunset meet at
    ''' noon (polar night) or lie 12 hours either side of it (polar day).
    ''' </summary>
    Public Sub CalculateSolarTimes(latitude As Double, longitude As Double, day As Date, ByRef sunrise As Date, ByRef solarNoon As Date, ByRef sunset As Date)
        ' Julian centuries since J2000.0, at the place's local noon of that day.
        Dim jd As Double = 2440587.5 + (day.Date - New Date(1970, 1, 1)).TotalDays + 0.5 - longitude / 360
        Dim t As Double = (jd - 2451545.0) / 36525

        Dim meanLong As Double = (280.46646 + t * (36000.76983 + t * 0.0003032)) Mod 360
        Dim meanAnomaly As Double = DegToRad(357.52911 + t * (35999.05029 - 0.0001537 * t))
        Dim eccentricity As Double = 0.016708634 - t * (0.000042037 + 0.0000001267 * t)
        Dim centre As Double = Math.Sin(meanAnomaly) * (1.914602 - t * (0.004817 + 0.000014 * t)) +
            Math.Sin(2 * meanAnomaly) * (0.019993 - 0.000101 * t) + Math.Sin(3 * meanAnomaly) * 0.000289
        Dim omega As Double = DegToRad(125.04 - 1934.136 * t)
        Dim apparentLong As Double = DegToRad(meanLong + centre - 0.00569 - 0.00478 * Math.Sin(omega))
        Dim obliquity As Double = DegToRad(23 + (26 + (21.448 - t * (46.815 + t * (0.00059 - t * 0.001813))) / 60) / 60 + 0.00256 * Math.Cos(omega))
        Dim declination As Double = Math.Asin(Math.Sin(obliquity) * Math.Sin(apparentLong))

        ' The equation of time, in minutes.
        Dim y As Double = Math.Tan(obliquity / 2) ^ 2
        Dim l0 As Double = DegToRad(meanLong)
        Dim eqTime As Double = 4 * RadToDeg(y * Math.Sin(2 * l0) - 2 * eccentricity * Math.Sin(meanAnomaly) +
            4 * eccentricity * y * Math.Sin(meanAnomaly) * Math.Cos(2 * l0) - 0.5 * y * y * Math.Sin(4 * l0) -
            1.25 * eccentricity * eccentricity * Math.Sin(2 * meanAnomaly))

        Dim phi As Double = DegToRad(latitude)
        Dim cosHourAngle As Double = Math.Cos(DegToRad(Zenith)) / (Math.Cos(phi) * Math.Cos(declination)) - Math.Tan(phi) * Math.Tan(declination)
        Dim hourAngle As Double = RadToDeg(Math.Acos(Math.Max(-1.0, Math.Min(1.0, cosHourAngle))))

        Dim noonMinutes As Double = 720 - 4 * longitude - eqTime
        solarNoon = day.Date.AddMinutes(noonMinutes)
        sunrise = day.Date.AddMinutes(noonMinutes - 4 * hourAngle)
        sunset = day.Date.AddMinutes(noonMinutes + 4 * hourAngle)
    End Sub

End Class
