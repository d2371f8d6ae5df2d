Public Class LevelLogTests

    ' Fresh water is 1000 kg/m3 at 3.9863 C, so with standard gravity 9.80665 one metre of water
    ' is 1000 * 9.80665 / 100 = 98.0665 mbar.
    Private Const Fresh4C As Double = 3.9863
    Private Const MbarPerM As Double = 98.0665
    Private Shared ReadOnly T0 As New DateTime(2024, 5, 1, 12, 0, 0)

    Private Shared Function Reading(minutes As Double, mbar As Double, Optional tempC As Double = Fresh4C,
                                    Optional zero As Boolean = False, Optional ec As Double = 0) As PressEntry
        Return New PressEntry(T0.AddMinutes(minutes), tempC, mbar, zero, ec)
    End Function

    ' Sets the fields in the order LevelApplyButton_Click does.
    Private Shared Function NewLog(Optional baroCorr As LevelLog.BaroCorr = LevelLog.BaroCorr.None,
                                   Optional baroOffset As Double = 0,
                                   Optional density As LevelLog.DensityCorr = LevelLog.DensityCorr.TempOnly,
                                   Optional salinity As Double = 0, Optional conductivity As Double = 0,
                                   Optional levelOffset As Double = 0, Optional avgRecCount As Integer = 0,
                                   Optional lat As Integer? = Nothing, Optional lon As Integer? = Nothing) As LevelLog
        Dim log As New LevelLog
        log.Site.Lat = lat
        log.Site.Lon = lon
        log.BaroCorrType = baroCorr
        log.BaroOffset = baroOffset
        log.DensityCorrType = density
        log.Salinity = salinity
        log.Conductivity = conductivity
        log.LevelOffset = levelOffset
        log.AvgRecCount = avgRecCount
        Return log
    End Function

    Private Shared Function Levels(log As LevelLog, water As List(Of PressEntry), Optional baro As List(Of PressEntry) = Nothing) As Double()
        baro = If(baro, New List(Of PressEntry))
        Assert.True(log.CheckParams(water, baro))
        log.GenerateLevelData(water, baro)
        Return log.Entries.Select(Function(e) e.LevelM).ToArray()
    End Function

    Private Shared Sub AssertLevels(expected As Double(), actual As Double())
        Assert.Equal(expected.Length, actual.Length)
        For i As Integer = 0 To expected.Length - 1
            Assert.Equal(expected(i), actual(i), 0.000001)
        Next
    End Sub

    <Fact>
    Public Sub BaroFileIsInterpolatedBetweenReadingsAndHeldAtTheNearestOutsideThem()
        ' Baro 1000 at 0:00, 1010 at 1:00, 1004 at 2:00; water 1100 throughout. Baro at
        ' -0:30 = 1000 (first held), 0:15 = 1000 + 10 * 15/60 = 1002.5, 1:00 = 1010,
        ' 1:30 = 1010 - 6 * 30/60 = 1007, 3:00 = 1004 (last held).
        ' Water pressure 100, 97.5, 90, 93, 96 mbar.
        Dim baro As New List(Of PressEntry) From {Reading(0, 1000), Reading(60, 1010), Reading(120, 1004)}
        Dim water As New List(Of PressEntry) From {Reading(-30, 1100), Reading(15, 1100), Reading(60, 1100), Reading(90, 1100), Reading(180, 1100)}
        AssertLevels({100 / MbarPerM, 97.5 / MbarPerM, 90 / MbarPerM, 93 / MbarPerM, 96 / MbarPerM},
                     Levels(NewLog(LevelLog.BaroCorr.File), water, baro))
    End Sub

    <Fact>
    Public Sub CheckParamsWantsBaroFromSixHoursAfterTheFirstToSixHoursBeforeTheLastWaterReading()
        ' Water from 0:00 to 24:00. Baro must start by 6:00 and end no earlier than 18:00.
        Dim water As New List(Of PressEntry) From {Reading(0, 1100), Reading(24 * 60, 1100)}
        Dim log As LevelLog = NewLog(LevelLog.BaroCorr.File)
        Assert.True(log.CheckParams(water, New List(Of PressEntry) From {Reading(6 * 60, 1000), Reading(18 * 60, 1000)}))
        Assert.False(log.CheckParams(water, New List(Of PressEntry) From {Reading(6 * 60 + 1, 1000), Reading(18 * 60, 1000)}))
        Assert.False(log.CheckParams(water, New List(Of PressEntry) From {Reading(6 * 60, 1000), Reading(18 * 60 - 1, 1000)}))
        Assert.False(log.CheckParams(water, New List(Of PressEntry)))
        ' Only the baro file correction needs baro readings.
        Assert.True(NewLog(LevelLog.BaroCorr.Fixed).CheckParams(water, New List(Of PressEntry)))
    End Sub

    <Fact>
    Public Sub FixedBaroOffsetIsSubtractedFromPressureAndLevelOffsetAddedToLevel()
        ' 1098.0665 - 1000 = 98.0665 mbar = 1 m, plus 0.25 m = 1.25 m; 1196.133 - 1000 = 2 m + 0.25.
        Dim water As New List(Of PressEntry) From {Reading(0, 1098.0665), Reading(1, 1196.133)}
        AssertLevels({1.25, 2.25}, Levels(NewLog(LevelLog.BaroCorr.Fixed, baroOffset:=1000, levelOffset:=0.25), water))
    End Sub

    <Fact>
    Public Sub ZerosCorrectionTakesEachZeroReadingAsTheNewBaseline()
        ' 1050 before any zero stays 1050 mbar = 1050 / 98.0665 m. Zero at 1000 -> 0; 1098.0665 -> 1 m.
        ' Zero at 1010 -> 0; 1206.133 - 1010 = 196.133 mbar = 2 m.
        Dim water As New List(Of PressEntry) From {
            Reading(0, 1050), Reading(1, 1000, zero:=True), Reading(2, 1098.0665),
            Reading(3, 1010, zero:=True), Reading(4, 1206.133)}
        AssertLevels({1050 / MbarPerM, 0, 1, 0, 2}, Levels(NewLog(LevelLog.BaroCorr.Zeros), water))
    End Sub

    <Fact>
    Public Sub GravityFollowsLatitudeOnlyWhenLatitudeAndLongitudeAreBothSet()
        ' 60 N = 60 * 600000 = 36000000. sin^2(60) = 0.75, so
        ' g = 9.7803267714 * (1 + 0.00193185138639 * 0.75) / sqrt(1 - 0.00669437999013 * 0.75)
        '   = 9.7803267714 * 1.0014488885 / sqrt(0.9949792150) = 9.8191784 m/s2 (WGS84: 9.81918).
        ' 98.0665 mbar -> 9806.65 / (1000 * 9.8191784) = 0.9987241 m; with standard gravity 1 m.
        Dim water As New List(Of PressEntry) From {Reading(0, MbarPerM)}
        AssertLevels({0.9987241}, Levels(NewLog(lat:=36000000, lon:=0), water))
        AssertLevels({1.0}, Levels(NewLog(lat:=36000000), water))
    End Sub

    <Fact>
    Public Sub DensityComesFromTemperatureAndTheGivenSalinityOrConductivity()
        ' Fresh water at 20 C: (20 - 3.9863)^2 = 256.438588; * (20 + 288.9414) / (20 + 68.12963)
        ' / 508.9292 = 1.766364, so 998.233636 kg/m3 and 98.0665 mbar -> 1000 / 998.233636 = 1.0017695 m.
        ' TempOnly ignores the salinity field.
        ' Salt at 20 C: k0 = 0.824493 - 0.081798 + 0.0305752 - 0.00659736 + 0.0008588 = 0.76753164,
        ' k1 = -0.005724 + 0.0020454 - 0.00066184 = -0.00434044.
        ' S = 35: 0.76753164*35 - 0.00434044*35^1.5 + 0.00048314*35^2 = 26.863607 - 0.898744
        ' + 0.591847 = 26.556710 -> 1024.790346 kg/m3 -> 0.9758093 m.
        ' TempEC, 26.5435 mS/cm: ratio 26.5435 / 53.087 = 0.5, S = 0.012 - 0.153725 + 12.66415
        ' + 4.868925 - 1.6197 + 0.456826 = 16.228476 (the salinity field is replaced).
        ' 12.455869 - 0.283759 + 0.127241 = 12.299351 -> 1010.532987 kg/m3 -> 0.9895768 m.
        Dim water As New List(Of PressEntry) From {Reading(0, MbarPerM, 20)}
        AssertLevels({1.0017695}, Levels(NewLog(density:=LevelLog.DensityCorr.TempOnly, salinity:=35), water))
        AssertLevels({0.9758093}, Levels(NewLog(density:=LevelLog.DensityCorr.TempSal, salinity:=35), water))
        AssertLevels({0.9895768}, Levels(NewLog(density:=LevelLog.DensityCorr.TempEC, salinity:=35, conductivity:=26.5435), water))
    End Sub

    <Fact>
    Public Sub RealECTakesTheSalinityOfEachEntryFromItsOwnConductivity()
        ' ECUnits 2: the entry's EC is conductivity at its own temperature, normalised to 25 C at
        ' 1.91 %/C before the ratio to 53087 uS/cm.
        ' 15 C, 21473.6915: / (1 - 10 * 0.0191) = 26543.5, ratio 0.5, S = 16.228476.
        '   k0(15) = 0.77783152, k1(15) = -0.00456223: 12.623021 - 0.298259 + 0.127241 = 12.452002;
        '   fresh 15 C = 1000 - 121.301588 * 303.9414 / 83.12963 / 508.9292 = 999.128549
        '   -> 1011.580551 kg/m3 -> 0.9885520 m.
        ' 15 C, EC 0: fresh, whatever the salinity field held -> 1000 / 999.128549 = 1.0008722 m.
        ' 25 C, 53087: ratio 1, S = 34.9997. k0(25) = 0.75923046, k1(25) = -0.00420138:
        '   26.572838 - 0.869937 + 0.591836 = 26.294737; fresh 25 C = 997.075118
        '   -> 1023.369855 kg/m3 -> 0.9771638 m.
        Dim water As New List(Of PressEntry) From {
            Reading(0, MbarPerM, 15, ec:=21473.6915), Reading(1, MbarPerM, 15, ec:=0), Reading(2, MbarPerM, 25, ec:=53087)}
        LeveLink.My.MySettings.Default.ECUnits = 2
        Try
            AssertLevels({0.988552, 1.0008722, 0.9771638},
                         Levels(NewLog(density:=LevelLog.DensityCorr.RealEC, salinity:=35), water))
        Finally
            LeveLink.My.MySettings.Default.ECUnits = 0
        End Try
    End Sub

    <Fact>
    Public Sub AveragingSpansAvgRecCountEachSideAndRepeatsTheEndEntries()
        ' One run at 1 min steps: 1, 2, 4, 8 m at 3.9863 C and 16 m of pressure at 13.9863 C, where
        ' fresh water is 1000 - 100 * 302.9277 / 82.11593 / 508.9292 = 999.275140 kg/m3, so
        ' 16 * 1000 / 999.275140 = 16.011606 m. Window of 5 (AvgRecCount 2), ends clamped:
        ' (1+1+1+2+4)/5 = 1.8, (1+1+2+4+8)/5 = 3.2, (1+2+4+8+16.011606)/5 = 6.2023212,
        ' (2+4+8+16.011606*2)/5 = 9.2046424, (4+8+16.011606*3)/5 = 12.0069637.
        ' Temperatures: 3.9863, 3.9863, 3.9863 + 10/5 = 5.9863, + 20/5 = 7.9863, + 30/5 = 9.9863.
        Dim water As New List(Of PressEntry) From {
            Reading(0, MbarPerM), Reading(1, 2 * MbarPerM), Reading(2, 4 * MbarPerM),
            Reading(3, 8 * MbarPerM), Reading(4, 16 * MbarPerM, 13.9863)}
        Dim log As LevelLog = NewLog(avgRecCount:=2)
        AssertLevels({1.8, 3.2, 6.2023212, 9.2046424, 12.0069637}, Levels(log, water))
        AssertLevels({3.9863, 3.9863, 5.9863, 7.9863, 9.9863}, log.Entries.Select(Function(e) e.TempC).ToArray())
        Assert.Equal(water.Select(Function(e) e.Time), log.Entries.Select(Function(e) e.Time))
    End Sub

    <Fact>
    Public Sub AveragingRunsBreakAtZerosAndTimeStepChangesAndTwoEntryRunsAreNotAveraged()
        ' AvgRecCount 1. Run 1 at 1 min steps (0..3): 1, 2, 3, 7 -> 4/3, 2, 4, 17/3.
        ' A 3 min gap, then run 2 at 2 min steps (6, 8, 10), its step taken from its own entries:
        ' 10, 20, 60 -> 40/3, 30, 140/3. The zero at 12 keeps the 2 min step but stands alone: 5.
        ' Run 3 (14, 16): 30, 36 has two entries, so each stands alone instead of giving 32 and 34.
        Dim water As New List(Of PressEntry) From {
            Reading(0, 1 * MbarPerM), Reading(1, 2 * MbarPerM), Reading(2, 3 * MbarPerM), Reading(3, 7 * MbarPerM),
            Reading(6, 10 * MbarPerM), Reading(8, 20 * MbarPerM), Reading(10, 60 * MbarPerM),
            Reading(12, 5 * MbarPerM, zero:=True),
            Reading(14, 30 * MbarPerM), Reading(16, 36 * MbarPerM)}
        Dim log As LevelLog = NewLog(avgRecCount:=1)
        AssertLevels({4 / 3, 2, 4, 17 / 3, 40 / 3, 30, 140 / 3, 5, 30, 36}, Levels(log, water))
        Assert.Equal({False, False, False, False, False, False, False, True, False, False}, log.Entries.Select(Function(e) e.ZeroFlag).ToArray())
    End Sub

End Class
