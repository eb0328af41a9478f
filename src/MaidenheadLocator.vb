''' <summary>
''' Converts between Maidenhead grid locators and decimal latitude/longitude, and derives
''' great-circle distance and bearing between two points. The string overloads of Distance and
''' Azimuth first decode each locator with LocatorToLatLong, then pass LatLong values to the numeric
''' overloads, which work in radians through DegToRad. LatLongToLocator encodes a six-character
''' locator. DMStoReal and RealtoDMS convert between degree/minute/second text and decimal degrees.
''' </summary>
Public Class MaidenheadLocator


    Public Structure LatLong
        Public Lat As Double
        Public [Long] As Double

        Public Overrides Function ToString() As String
            ' Prints six decimals with a hemisphere letter, e.g. "51.479167N 0.958333E".
            Return Math.Abs(Lat).ToString("f6") + If(Lat >= 0, "N", "S") + " " + Math.Abs([Long]).ToString("f6") + If([Long] >= 0, "E", "W")
        End Function

        ''' <summary>
        ''' Returns 0 only when both fields are exactly equal; every other case, including
        ''' non-LatLong arguments, returns -1, so it serves as an equality test only.
        ''' </summary>
        Public Function CompareTo([to] As Object) As Integer
            If TypeOf [to] Is LatLong Then
                If Me.Lat = DirectCast([to], LatLong).Lat AndAlso Me.Long = DirectCast([to], LatLong).Long Then
                    Return 0
                Else
                    Return -1
                End If

            Else
                Return -1
            End If
        End Function


    End Structure

    Public Structure Numbers
        Dim ip As Integer
        Dim fp As Double
    End Structure

    Public Shared Function LocatorToLatLong(locator As String) As LatLong
        Dim m, l As Double
        Dim ln As LatLong
        locator = locator.Trim.ToUpper
        ' Short locators are padded with "L": "JO01" becomes "JO01LL", near the middle of the
        ' square. An empty or two-character input pads to letters where digits are required and
        ' fails the pattern below.
        While locator.Length < 6
            locator += "L"
        End While
        If Not Text.RegularExpressions.Regex.IsMatch(locator, "^[A-R]{2}[0-9]{2}[A-X]{2}$") Then
            Throw New FormatException("Invalid locator format")
        End If
        Dim a As Char() = locator.ToCharArray
        Dim f As Integer = Asc(a(0)) - 65
        Dim g As Integer = Asc(a(2)) - 48
        Dim h As Integer = Asc(a(4)) - 65


        Dim p As Integer = Asc(a(1)) - 65
        Dim q As Integer = Asc(a(3)) - 48
        Dim r As Integer = Asc(a(5)) - 65
        ' m is degrees west of 180°; the final fractions add half a subsquare, giving the
        ' subsquare's centre. For "JO01LL" m = -0.958 and latitude = 51 + 11/24 + 1/48 = 51.479.
        m = (180 - 20 * f - 2 * g) - h / 12 - 1 / 24
        l = (-90 + 10 * p + q) + r / 24 + 1 / 48


        ln.Lat = l
        ln.Long = -m


        Return ln
    End Function
    Public Shared Function LatLongToLocator(ll As LatLong) As String
        Return LatLongToLocator(ll.Lat, ll.Long)
    End Function
    Public Shared Function LatLongToLocator(Lat As Double, [Long] As Double) As String
        Dim first As UInt16
        Dim second As UInt16
        Dim third As UInt16
        Dim fourth As UInt16
        Dim fifth As UInt16
        Dim loc(5) As Char
        ' Shifts to non-negative ranges (0–180, 0–360) so truncation yields field, square and
        ' subsquare indices. Example: 51.479, 0.958 gives fields 9 and 14 ("JO"), squares 0 and 1,
        ' subsquares trunc(11.5) = 11 each, i.e. "JO01LL".
        Lat = Lat + 90
        [Long] = [Long] + 180
        first = CUShort(Int(([Long] / 20)))
        [Long] = [Long] - first * 20
        loc(0) = Chr(65 + first)
        first = CUShort(Math.Truncate(Lat / 10))
        Lat = Lat - first * 10
        loc(1) = Chr(65 + first)
        second = CUShort(Math.Truncate([Long] / 2))
        third = CUShort(Math.Truncate(Lat))
        [Long] = [Long] - second * 2
        Lat = Lat - third
        loc(2) = Chr(48 + second)
        loc(3) = Chr(48 + third)
        fourth = CUShort(Math.Truncate(12 * [Long]))
        fifth = CUShort(Math.Truncate(24 * Lat))
        loc(4) = Chr(65 + fourth)
        loc(5) = Chr(65 + fifth)
        Return New String(loc)
    End Function
    Public Shared Function RadToDeg(rad As Double) As Double
        Return rad / Math.PI * 180.0#
    End Function
    ''' <summary>
    ''' Convert from degrees to radians
    ''' </summary>
    Public Shared Function DegToRad(deg As Double) As Double
        Return deg / 180.0# * Math.PI
    End Function
    ''' <summary>
    ''' Will calculate the distance (in Km) between two maidenhead locator strings
    ''' </summary>
    ''' <param name="A">Locator A</param>
    ''' <param name="B">Locator B</param>
    Public Shared Function Distance(A As String, B As String) As Double
        Return Distance(LocatorToLatLong(A), LocatorToLatLong(B))
    End Function
    Public Shared Function Distance(A As LatLong, B As LatLong) As Double

        If A.CompareTo(B) = 0 Then Return 0.0

        Dim phi1 As Double = MaidenheadLocator.DegToRad(A.Lat)
        Dim lam1 As Double = MaidenheadLocator.DegToRad(A.Long)
        Dim phi2 As Double = MaidenheadLocator.DegToRad(B.Lat)
        Dim lam2 As Double = MaidenheadLocator.DegToRad(B.Long)

        ' x is the cosine of the central angle (spherical law of cosines). Taking the arctangent
        ' of |sin/cos| gives 0..π/2, and the next line moves negative-cosine cases into the obtuse
        ' range.
        Dim x As Double = Math.Cos(lam1 - lam2) * Math.Cos(phi1) * Math.Cos(phi2) + Math.Sin(phi1) * Math.Sin(phi2)
        Dim dsig As Double = Math.Atan(Math.Abs(Math.Sqrt(1 - x * x) / x))
        If x < 0.0 Then dsig = Math.PI - dsig

        ' Converts the angle to kilometres on a sphere of radius 6367 km.
        Return 6367 * dsig
    End Function
    Public Shared Function Azimuth(A As String, B As String) As Double
        Return Azimuth(LocatorToLatLong(A), LocatorToLatLong(B))
    End Function
    Public Shared Function Azimuth(A As LatLong, B As LatLong) As Double
        If A.CompareTo(B) = 0 Then Return 0.0
        Dim phi1 As Double = MaidenheadLocator.DegToRad(A.Lat)
        Dim lam1 As Double = MaidenheadLocator.DegToRad(A.Long)
        Dim phi2 As Double = MaidenheadLocator.DegToRad(B.Lat)
        Dim lam2 As Double = MaidenheadLocator.DegToRad(B.Long)
        Dim x As Double = Math.Cos(lam1 - lam2) * Math.Cos(phi1) * Math.Cos(phi2) + Math.Sin(phi1) * Math.Sin(phi2)
        Dim dsig As Double = Math.Atan(Math.Abs(Math.Sqrt(1 - x * x) / x))
        If x < 0.0 Then dsig = Math.PI - dsig
        ' y and x are the bearing's sine and cosine, each scaled by the same positive factor away
        ' from the poles. The quadrant steps below turn the first-quadrant arctangent into 0..360°
        ' clockwise from north; due east along the equator gives 90.
        Dim y As Double = Math.Sin(lam2 - lam1) * Math.Cos(phi2) * Math.Cos(phi1)
        x = Math.Sin(phi2) - Math.Sin(phi1) * Math.Cos(dsig)
        Dim az As Double = Math.Atan(Math.Abs(y / x))
        If x < 0 Then az = Math.PI - az
        If y < 0 Then az = -az
        If az < 0 Then az += Math.PI * 2.0
        Return RadToDeg(az)
    End Function
    Public Shared Function DMStoReal(Deg As String, Min As String, Sec As String) As Double
        Dim iDeg As Double
        Dim iMin, iSec As Double
        Dim sign As Integer = 1

        ' The first character of Deg is a hemisphere letter and is removed. Only S or W make the
        ' result negative; "S33","52","30" gives -33.875.
        If Deg(0) = "S"c Or Deg(0) = "W"c Then sign = -1

        Deg = Deg.Remove(0, 1)
        iDeg = CDbl(Deg)
        iMin = CDbl(Min)
        iSec = CDbl(Sec)
        DMStoReal = (iDeg + (iMin + iSec / 60) / 60) * sign
    End Function
    Public Shared Function Num(x As Double) As Numbers
        ' CInt rounds to nearest, so fp can be negative: 2.7 gives ip 3, fp -0.3.
        Num.ip = CInt(x)
        Num.fp = x - Num.ip
    End Function
    Public Shared Function RealtoDMS(value As Double) As String

        ' Works on the magnitude only, so 33.875 and -33.875 both give "033:52:30.00".
        Dim valAbs As Double = Math.Abs(value)
        Dim iDeg As Integer
        Dim iMin As Integer
        Dim iSec As Integer
        Dim iSecHund As Integer
        Dim iMinD As Double

        iDeg = Int(valAbs)
        iMinD = (valAbs - iDeg) * 60
        iMin = Int(iMinD)
        iSec = Int((iMinD - iMin) * 60)
        iSecHund = Int(((iMinD - iMin) * 60 - iSec) * 100)

        Return iDeg.ToString("d3") & ":" & iMin.ToString("d2") & ":" & iSec.ToString("d2") & "." & iSecHund.ToString("d2")
    End Function
End Class
