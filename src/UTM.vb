''' <summary>
''' Converts lat/lon to Universal Transverse Mercator references of the form "ZZB eeeeee nnnnnnn"
''' on the WGS84 ellipsoid, or Inval when that is not possible.
''' </summary>
Public Class UTM

    Const Inval As String = "--- ------ -------"
    ''' <summary>
    ''' Latitude bands of 8 degrees from 80° S northwards. X covers the 12 degrees up to 84° N.
    ''' </summary>
    Const Bands As String = "CDEFGHJKLMNPQRSTUVWXX"

    ' Convert lat/lon (in 1/10000 minutes) to a UTM zone, easting and northing.
    Public Shared Function LatLonToUTM(ByVal lat As Integer?, ByVal lon As Integer?) As String
        ' UTM is defined from 80° S to 84° N. A missing latitude or longitude also gives Inval.
        If Not lat.HasValue OrElse Not lon.HasValue OrElse _
            lat.Value < -80 * 600000 OrElse lat.Value > 84 * 600000 OrElse _
            lon.Value < -180 * 600000 OrElse lon.Value > 180 * 600000 Then
            Return Inval
        End If

        Dim latDeg As Double = lat.Value / 600000.0
        Dim lonDeg As Double = lon.Value / 600000.0

        ' Zones are 6 degrees wide from 180° W; 180° E belongs to zone 60.
        Dim zone As Integer = Math.Min(CInt(Math.Floor((lonDeg + 180.0) / 6.0)) + 1, 60)
        Dim band As Char = Bands.Chars(CInt(Math.Floor((latDeg + 80.0) / 8.0)))

        Dim phi As Double = latDeg * Math.PI / 180.0 ' Latitude, radians
        Dim lambda As Double = (lonDeg - (zone * 6 - 183)) * Math.PI / 180.0 ' From the central meridian, radians

        Dim sin_phi As Double = Math.Sin(phi)
        Dim cos_phi As Double = Math.Cos(phi)
        Dim tan_phi As Double = Math.Tan(phi)

        Dim nu As Double = a / Math.Sqrt(1 - e2 * sin_phi * sin_phi)
        Dim t As Double = tan_phi * tan_phi
        Dim c As Double = ep2 * cos_phi * cos_phi
        Dim aa As Double = lambda * cos_phi
        Dim m As Double = meridian(phi)

        Dim x As Double = k0 * nu * (aa + (1 - t + c) * Math.Pow(aa, 3) / 6 + (5 - 18 * t + t * t + 72 * c - 58 * ep2) * Math.Pow(aa, 5) / 120)
        Dim y As Double = k0 * (m + nu * tan_phi * (aa * aa / 2 + (5 - t + 9 * c + 4 * c * c) * Math.Pow(aa, 4) / 24 + (61 - 58 * t + t * t + 600 * c - 330 * ep2) * Math.Pow(aa, 6) / 720))

        ' The false easting puts the central meridian at 500 km, and the false northing keeps
        ' southern points positive.
        x += 500000
        If lat.Value < 0 Then y += 10000000

        Return (zone.ToString("D2") & band & " " & CInt(Math.Floor(x)).ToString("D6") & " " & CInt(Math.Floor(y)).ToString("D7"))
    End Function

    Private Const k0 As Double = 0.9996              ' scale factor at the central meridian
    Private Const a As Double = 6378137.0            ' semi-major axis of WGS84
    Private Const e2 As Double = 0.00669437999014    ' eccentricity squared
    Private Const ep2 As Double = e2 / (1 - e2)      ' second eccentricity squared

    ''' <summary>
    ''' Meridian arc length from the equator to phi, with phi in radians.
    ''' </summary>
    Private Shared Function meridian(ByVal phi As Double) As Double
        Dim e4 As Double = e2 * e2
        Dim e6 As Double = e4 * e2
        Return a * ((1 - e2 / 4 - 3 * e4 / 64 - 5 * e6 / 256) * phi _
                    - (3 * e2 / 8 + 3 * e4 / 32 + 45 * e6 / 1024) * Math.Sin(2 * phi) _
                    + (15 * e4 / 256 + 45 * e6 / 1024) * Math.Sin(4 * phi) _
                    - (35 * e6 / 3072) * Math.Sin(6 * phi))
    End Function

End Class
