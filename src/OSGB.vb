''' <summary>
''' Converts a latitude/longitude into a lettered national grid reference using a Transverse
''' Mercator series projection. LatLonToOSGB checks the range, converts to radians, takes the
''' meridian arc from meridian, adds the easting and northing series terms and then shifts both by
''' the false origin. The resulting metres select a two-letter 100 km square from GridCodes, which
''' the shared constructor fills before first use, and give the position inside that square as two
''' three-digit 100 m figures. Missing or out-of-range input yields Inval.
''' </summary>
Public Class OSGB

    ''' <summary>
    ''' Has the same layout as a real reference (letters, easting, northing), so callers can show it
    ''' in place of a result for missing or out-of-range input.
    ''' </summary>
    Const Inval As String = "-- --- ---"
    Private Shared GridCodes As String(,)

    Shared Sub New()
        ' Row index is the 100 km northing band counted from the south and column index is the 100
        ' km easting band from the west, so lookups are GridCodes(yidx, xidx) and the table covers
        ' 700 km by 1000 km.
        ReDim GridCodes(0 To 9, 0 To 6)
        GridCodes(0, 0) = "SV"
        GridCodes(0, 1) = "SW"
        GridCodes(0, 2) = "SX"
        GridCodes(0, 3) = "SY"
        GridCodes(0, 4) = "SZ"
        GridCodes(0, 5) = "TV"
        GridCodes(0, 6) = "TW"

        GridCodes(1, 0) = "SQ"
        GridCodes(1, 1) = "SR"
        GridCodes(1, 2) = "SS"
        GridCodes(1, 3) = "ST"
        GridCodes(1, 4) = "SU"
        GridCodes(1, 5) = "TQ"
        GridCodes(1, 6) = "TR"

        GridCodes(2, 0) = "SL"
        GridCodes(2, 1) = "SM"
        GridCodes(2, 2) = "SN"
        GridCodes(2, 3) = "SO"
        GridCodes(2, 4) = "SP"
        GridCodes(2, 5) = "TL"
        GridCodes(2, 6) = "TM"

        GridCodes(3, 0) = "SF"
        GridCodes(3, 1) = "SG"
        GridCodes(3, 2) = "SH"
        GridCodes(3, 3) = "SJ"
        GridCodes(3, 4) = "SK"
        GridCodes(3, 5) = "TF"
        GridCodes(3, 6) = "TG"

        GridCodes(4, 0) = "SA"
        GridCodes(4, 1) = "SB"
        GridCodes(4, 2) = "SC"
        GridCodes(4, 3) = "SD"
        GridCodes(4, 4) = "SE"
        GridCodes(4, 5) = "TA"
        GridCodes(4, 6) = "TB"

        GridCodes(5, 0) = "NV"
        GridCodes(5, 1) = "NW"
        GridCodes(5, 2) = "NX"
        GridCodes(5, 3) = "NY"
        GridCodes(5, 4) = "NZ"
        GridCodes(5, 5) = "OV"
        GridCodes(5, 6) = "OW"

        GridCodes(6, 0) = "NQ"
        GridCodes(6, 1) = "NR"
        GridCodes(6, 2) = "NS"
        GridCodes(6, 3) = "NT"
        GridCodes(6, 4) = "NU"
        GridCodes(6, 5) = "OQ"
        GridCodes(6, 6) = "OR"

        GridCodes(7, 0) = "NL"
        GridCodes(7, 1) = "NM"
        GridCodes(7, 2) = "NN"
        GridCodes(7, 3) = "NO"
        GridCodes(7, 4) = "NP"
        GridCodes(7, 5) = "OL"
        GridCodes(7, 6) = "OM"

        GridCodes(8, 0) = "NF"
        GridCodes(8, 1) = "NG"
        GridCodes(8, 2) = "NH"
        GridCodes(8, 3) = "NJ"
        GridCodes(8, 4) = "NK"
        GridCodes(8, 5) = "OF"
        GridCodes(8, 6) = "OG"

        GridCodes(9, 0) = "NA"
        GridCodes(9, 1) = "NB"
        GridCodes(9, 2) = "NC"
        GridCodes(9, 3) = "ND"
        GridCodes(9, 4) = "NE"
        GridCodes(9, 5) = "OA"
        GridCodes(9, 6) = "OB"
    End Sub

    ' Convert lat/lon (in 1/10000 minutes) to a grid reference on the national grid.
    Public Shared Function LatLonToOSGB(ByVal lat As Integer?, ByVal lon As Integer?) As String
        ' Input is in 1/10000 minutes, 600000 per degree: 30,000,000 is 50°N and 36,000,000 is
        ' 60°N, while -4,800,000 is 8°W and 1,800,000 is 3°E. Null or anything outside that box is
        ' refused before any trigonometry.
        If Not lat.HasValue OrElse Not lon.HasValue OrElse _
            lat.Value < 30 * 1000 * 1000 OrElse lat.Value > 36 * 1000 * 1000 OrElse _
            lon.Value < CInt(-4.8 * 1000 * 1000) OrElse lon.Value > CInt(1.8 * 1000 * 1000) Then
            Return Inval
        End If

        ' Example: lat 31,200,000 / 600000 = 52°, which is about 0.9076 rad. Longitude is measured
        ' from lambda0, so the series expands around that meridian.
        Dim phi As Double = lat.Value * Math.PI / (180.0 * 600000.0) ' Latitude, radians
        Dim lambda As Double = lon.Value * Math.PI / (180.0 * 600000.0) - lambda0 ' Longitude, radians
        ' The northing starts as the meridian arc length between phi0 and phi, before the offset
        ' is applied.
        Dim m As Double = meridian(phi) - meridian(phi0)

        Dim cos_phi As Double = Math.Cos(phi)
        Dim tan_phi As Double = Math.Tan(phi)

        ' nu is the radius of curvature across the meridian; rho, written as nu³(1−e2)/a², equals
        ' the meridian radius of curvature a(1−e2)/(1−e2·sin²φ)^1.5.
        Dim nu As Double = a / Math.Sqrt(1 - (e2 * Math.Pow(Math.Sin(phi), 2)))
        Dim rho As Double = Math.Pow(nu, 3) * (1 - e2) / (a * a)

        Dim nuOverRho = nu / rho

        ' Coefficients for the third- to sixth-order terms in lambda; they depend on latitude
        ' only, through tan φ and nu/rho.
        Dim c3 As Double = nuOverRho - Math.Pow(tan_phi, 2)
        Dim c4 As Double = 9 * nuOverRho - 4 - Math.Pow(tan_phi, 2)
        Dim c5 As Double = 5 - 18 * Math.Pow(tan_phi, 2) + Math.Pow(tan_phi, 4) + 14 * nuOverRho - 14 - 58 * Math.Pow(tan_phi, 2) * (nuOverRho - 1)
        Dim c6 As Double = 61 - 58 * Math.Pow(tan_phi, 2) + Math.Pow(tan_phi, 4)

        Dim x As Double = nu * (lambda * cos_phi + Math.Pow(lambda, 3) * Math.Pow(cos_phi, 3) * c3 / 6 + Math.Pow(lambda, 5) * Math.Pow(cos_phi, 5) * c5 / 120)
        Dim y As Double = m + Math.Pow(lambda, 2) * nu * Math.Pow(cos_phi, 2) * tan_phi / 2 + Math.Pow(lambda, 4) * nu * Math.Pow(cos_phi, 4) * tan_phi * c4 / 24 + Math.Pow(lambda, 6) * nu * Math.Pow(cos_phi, 6) * tan_phi * c6 / 720

        ' False origin offsets that keep grid coordinates positive across the area the table
        ' covers.
        x += 400000
        y += -100000

        ' Reject points that fall outside the grid.
        If x < 0 OrElse x >= 70 * 10 * 1000 OrElse y < 0 OrElse y >= 100 * 10 * 1000 Then
            Return Inval
        End If

        ' Example: x = 412,345.6 and y = 234,567 give xidx 4 and yidx 2, which is square "SP"; xh
        ' = 4123 Mod 1000 = 123 and yh = 2345 Mod 1000 = 345, so the result is "SP 123 345".
        Dim xidx As Integer = CInt(Math.Floor(x / (10.0 * 10 * 1000.0)))
        Dim yidx As Integer = CInt(Math.Floor(y / (10.0 * 10 * 1000.0)))

        Dim xh As Integer = CInt(Math.Floor(x / 100)) Mod 1000
        Dim yh As Integer = CInt(Math.Floor(y / 100)) Mod 1000

        Return (GridCodes(yidx, xidx) & " " & xh.ToString("D3") & " " & yh.ToString("D3"))
    End Function

    Private Const k0 As Double = 0.9996              ' scale factor at tangent longitude
    Private Const a As Double = 6375836.6448         ' semi-major axis of ellipsoid
    Private Const b As Double = 6354369.181351548    ' semi-minor axis of ellipsoid
    Private Const e2 As Double = 0.006722670021691468          ' eccentricity squared
    Private Const n As Double = 0.0016863406406478845   ' third flattening
    Private Const n2 As Double = 2.8437447563007176E-06
    Private Const n3 As Double = 4.7955223541792146E-09
    Private Const B0 As Double = 6365107.43819344
    Private Const B2 As Double = -16100.591795530701
    Private Const B4 As Double = 16.969384273615525
    Private Const B6 As Double = -0.02221954543657831
    Private Const lambda0 As Double = -0.03490658503988659          ' -2 degrees in radians
    Private Const phi0 As Double = 0.8552113334772214                ' 49 degrees in radians

    ''' <summary>
    ''' Returns the meridian arc length from the equator to latitude phi in radians, as B0·φ plus
    ''' sine terms in 2φ, 4φ and 6φ; meridian(0) is 0.
    ''' </summary>
    Public Shared Function meridian(ByVal phi As Double) As Double
        Return B0 * phi + B2 * Math.Sin(2 * phi) + B4 * Math.Sin(4 * phi) + B6 * Math.Sin(6 * phi)
    End Function

End Class
