Public Class GridReferenceTests

    <Fact>
    Public Sub UTMGivesZoneBandEastingAndNorthingOnBothHemispheres()
        ' 51.5074 N 0.1278 W and 33.8568 S 151.2153 E, in 1/10000 minutes of arc.
        Assert.Equal("30U 699316 5710163", UTM.LatLonToUTM(30904440, -76680))
        Assert.Equal("56H 334900 6252288", UTM.LatLonToUTM(-20314080, 90729180))
    End Sub

    <Fact>
    Public Sub OSGBKeepsItsMetresFarFromTheCentralMeridian()
        ' 57.800015 N 7.5386833 W, 5.5 degrees west of 2 W, lies at easting 70995.2 m and northing
        ' 892500.1 m of the grid's transverse Mercator projection.
        Assert.Equal("NF 709 925", OSGB.LatLonToOSGB(34680009, -4523210))
    End Sub

    <Fact>
    Public Sub UTMIsInvalidWithoutPositionOrOutsideItsLatitudes()
        Assert.Equal("--- ------ -------", UTM.LatLonToUTM(Nothing, 0))
        Assert.Equal("--- ------ -------", UTM.LatLonToUTM(85 * 600000, 0))
    End Sub

End Class
