Public Class LevelLog
    Public Site As New SiteInfo
    Public Entries As New List(Of LevelEntry)
    Public GravAccel As Double
    Public BaroCorrType As BaroCorr
    Public BaroOffset As Double
    Public DensityCorrType As DensityCorr
    Public Conductivity As Double ' uncorrected temperature mS/cm
    Public ECCorr As Double  ' corrected temperature uS/cm
    Public Salinity As Double
    Public LevelOffset As Double
    Public AvgRecCount As Integer
    Public ECABS As Double
    'check if parameters are okay (if using air pressure file, do we have enough data?
    Public Function CheckParams(ByVal waterEntries As List(Of PressEntry), ByVal baroEntries As List(Of PressEntry)) As Boolean
        Const BaroCoverThreshold As Integer = 6 ' one record at 6 hours
        If BaroCorrType = BaroCorr.File Then
            If baroEntries.Count = 0 Then Return False
            ' The barometer record must start no later than 6 hours after the first water reading
            ' and end no earlier than 6 hours before the last one. waterEntries must not be empty
            ' here.
            If baroEntries.Item(0).Time - New TimeSpan(BaroCoverThreshold, 0, 0) > waterEntries.Item(0).Time Then Return False
            If baroEntries.Item(baroEntries.Count - 1).Time + New TimeSpan(BaroCoverThreshold, 0, 0) < waterEntries.Item(waterEntries.Count - 1).Time Then Return False
        End If

        Return True
    End Function
    ' main generate method
    Public Sub GenerateLevelData(ByVal waterEntries As List(Of PressEntry), ByVal baroEntries As List(Of PressEntry))
        waterEntries = ApplyBaroCorrection(waterEntries, baroEntries)
        Dim levelEntries As List(Of LevelEntry) = CalcLevelData(waterEntries)
        AverageLevels(levelEntries)
    End Sub

    ' correct for barometric pressure
    ' based on different correction types
    Private Function ApplyBaroCorrection(ByVal waterEntries As List(Of PressEntry), ByVal baroEntries As List(Of PressEntry)) As List(Of PressEntry)
        Select Case BaroCorrType
            Case BaroCorr.Fixed ' simple subtraction
                Dim result As New List(Of PressEntry)
                For Each e As PressEntry In waterEntries
                    With e
                        result.Add(New PressEntry(.Time, .TempC, .PressMbar - BaroOffset, .ZeroFlag, e.ECLCorr))
                    End With
                Next
                Return result

            Case BaroCorr.Zeros ' subtraction based on zeros
                Dim result As New List(Of PressEntry)
                Dim baroZero As Double = 0
                For Each e As PressEntry In waterEntries
                    With e
                        ' Each zero reading becomes the new baseline, so it corrects to 0, and
                        ' readings before the first zero are left as they are.
                        If .ZeroFlag Then baroZero = .PressMbar
                        result.Add(New PressEntry(.Time, .TempC, .PressMbar - baroZero, .ZeroFlag, e.ECLCorr))
                    End With
                Next
                Return result

            Case BaroCorr.File
                ' Both lists must be in ascending time order, because the enumerator only moves
                ' forward.
                Dim baroEnum As IEnumerator(Of PressEntry) = baroEntries.GetEnumerator
                ' An empty barometer list leaves the readings uncorrected.
                If baroEnum.MoveNext() = False Then Return waterEntries

                Dim prevBaro As PressEntry = baroEnum.Current
                Dim nextBaro As PressEntry = If(baroEnum.MoveNext, baroEnum.Current, Nothing)

                Dim result As New List(Of PressEntry)
                For Each e As PressEntry In waterEntries
                    With e
                        ' advance to next baro pressure as appropriate
                        While nextBaro IsNot Nothing AndAlso nextBaro.Time < .Time
                            prevBaro = nextBaro
                            nextBaro = If(baroEnum.MoveNext, baroEnum.Current, Nothing)
                        End While

                        Dim baro As Double ' cache barometric pressure
                        ' Water readings before the first barometer reading, or after the last
                        ' one, use the nearest barometer reading as it is instead of
                        ' extrapolating.
                        If prevBaro.Time > .Time OrElse nextBaro Is Nothing Then
                            ' can't interp, just use prev
                            baro = prevBaro.PressMbar
                        Else
                            baro = InterpBaro(prevBaro, nextBaro, .Time)
                        End If
                        ' subtract the baro pressure
                        result.Add(New PressEntry(.Time, .TempC, .PressMbar - baro, .ZeroFlag, e.ECLCorr))
                    End With
                Next
                Return result
        End Select
        ' None, and any type not listed above, returns the input list unchanged.
        Return waterEntries
    End Function

    ' interpolate barometric pressure from two logger entries
    Private Shared Function InterpBaro(ByVal prevBaro As PressEntry, ByVal nextBaro As PressEntry, ByVal dt As DateTime) As Double
        ' The weight is linear in elapsed seconds. For example, a barometer reading of 1000 at
        ' 0:00 and 1010 at 1:00 gives 1002.5 at 0:15.
        Dim interp As Double = (dt - prevBaro.Time).TotalSeconds / (nextBaro.Time - prevBaro.Time).TotalSeconds
        Return prevBaro.PressMbar * (1.0 - interp) + nextBaro.PressMbar * interp
    End Function

    'Gravity constants
    Private Const Grav_Std As Double = 9.80665
    Private Const Grav_K0 As Double = 9.7803267714
    Private Const Grav_K1 As Double = 0.00193185138639
    Private Const Grav_K2 As Double = -0.00669437999013
    'Density of water constants
    Private Const Den_R0 As Double = 3.9863
    Private Const Den_R1 As Double = 288.9414
    Private Const Den_R2 As Double = 68.12963
    Private Const Den_R3 As Double = 508.9292
    Private Const Den_K00 As Double = 0.824493
    Private Const Den_K01 As Double = -0.0040899
    Private Const Den_K02 As Double = 0.000076438
    Private Const Den_K03 As Double = -0.00000082467
    Private Const Den_K04 As Double = 0.0000000053675
    Private Const Den_K10 As Double = -0.005724
    Private Const Den_K11 As Double = 0.00010227
    Private Const Den_K12 As Double = -0.0000016546
    Private Const Den_K20 As Double = 0.00048314
    Private Const Sal_K0 As Double = 0.012
    Private Const Sal_K1 As Double = -0.2174
    Private Const Sal_K2 As Double = 25.3283
    Private Const Sal_K3 As Double = 13.7714
    Private Const Sal_K4 As Double = -6.4788
    Private Const Sal_K5 As Double = 2.5842
    Private Const Sal_Sea_EC25 As Double = 53.087
    ' convert raw entries to pressure / levels
    ' based on latitude, salinity correction type
    Private Function CalcLevelData(ByVal waterEntries As List(Of PressEntry)) As List(Of LevelEntry)
        CalcGravity()
        If DensityCorrType = LevelLog.DensityCorr.TempEC Then CalcSalinity()
        Dim levels As New List(Of LevelEntry)
        For Each e As PressEntry In waterEntries
            With e
                ' RealEC rewrites the Salinity field for each entry, so this call must come before
                ' CalcDensity, which reads that field.
                If DensityCorrType = LevelLog.DensityCorr.RealEC Then CalcRealSalinity(e.ECCorr, .TempC)
                Dim density As Double = CalcDensity(.TempC)
                ' Millibars times 100 gives pascals, so dividing by density in kg/m3 and by
                ' gravity gives metres of water. For example, 100 mbar at 1000 kg/m3 and 9.80665
                ' m/s2 gives about 1.02 m.
                Dim level As Double = .PressMbar * 100 / (density * GravAccel)
                level += LevelOffset
                levels.Add(New LevelEntry(.Time, .TempC, level, .ZeroFlag, e.ECCorr))
            End With
        Next
        Return levels
    End Function

    ' get acceleration due to gravity
    ' based on latitude
    Private Sub CalcGravity()
        ' Gravity is computed only when both coordinates are set, though only latitude enters the
        ' formula; otherwise standard gravity is used.
        If Site.Lat IsNot Nothing AndAlso Site.Lon IsNot Nothing Then
            Dim sinLatSquared As Double = Math.Pow(Math.Sin(Site.Lat.Value * Math.PI / 108000000.0), 2)
            GravAccel = Grav_K0 * (1.0 + Grav_K1 * sinLatSquared) / Math.Sqrt(1.0 + Grav_K2 * sinLatSquared)
        Else
            GravAccel = Grav_Std
        End If
    End Sub

    ' calculate salinity
    ' based on conductivity
    Private Sub CalcSalinity()
        Dim ksea As Double = Conductivity / Sal_Sea_EC25
        Salinity = Sal_K0 + Sal_K1 * Math.Pow(ksea, 0.5) + Sal_K2 * ksea + Sal_K3 * Math.Pow(ksea, 1.5) + Sal_K4 * Math.Pow(ksea, 2) + Sal_K5 * Math.Pow(ksea, 2.5)
    End Sub
    ''' <summary>
    ''' ECUnits 0 and 1 undo temperature compensation at 25 C and 20 C at 0.0191 per degree. For
    ''' example, 1000 at 15 C with ECUnits 0 gives 809. Any other ECUnits value leaves ECABS as the
    ''' previous call left it.
    ''' </summary>
    Private Sub CalcRealSalinity(ByVal ECCorr As Double, ByVal Temp As Double)
        'convert EC  as temp corrected to EC at 25C temp corrected
        'Calculate Salanity from EC temp corrected
        If ECCorr > 0 Then
            'Calculate EC Absolute from EC temp corrected  
            If My.Settings.ECUnits = 0 Then ECABS = ECCorr * ((Temp - 25.0) * 0.0191 + 1.0)
            If My.Settings.ECUnits = 1 Then ECABS = ECCorr * ((Temp - 20.0) * 0.0191 + 1.0)
            If My.Settings.ECUnits = 2 Then ECABS = ECCorr
            'Convert to EC temp corrected (25 standard) to EC at 25C temp corrected
            Dim ksea As Double
            ksea = (ECABS / ((Temp - 25.0) * 0.0191 + 1.0)) / 53087.0
            Salinity = Sal_K0 + Sal_K1 * Math.Pow(ksea, 0.5) + Sal_K2 * ksea + Sal_K3 * Math.Pow(ksea, 1.5) + Sal_K4 * Math.Pow(ksea, 2) + Sal_K5 * Math.Pow(ksea, 2.5)
        End If
        ' Zero or negative conductivity is treated as fresh water.
        If ECCorr <= 0 Then
            Salinity = 0.0
        End If
    End Sub
    ' calculate density of water
    ' based on temperature/salinity
    Private Function CalcDensity(ByVal temp As Double) As Double
        Dim density As Double
        ' This gives fresh-water density in kg/m3 from temperature, with a peak of 1000 at 3.9863
        ' C.
        density = 1000 - ((temp - Den_R0) ^ 2 * (temp + Den_R1)) / (temp + Den_R2) / Den_R3
        If DensityCorrType <> LevelLog.DensityCorr.TempOnly Then
            Dim k0 As Double = Den_K00 + Den_K01 * temp + Den_K02 * Math.Pow(temp, 2) + Den_K03 * Math.Pow(temp, 3) + Den_K04 * Math.Pow(temp, 4)
            Dim k1 As Double = Den_K10 + Den_K11 * temp + Den_K12 * Math.Pow(temp, 2)
            ' Salinity comes from the field: it is computed once for TempEC, per entry for RealEC,
            ' and taken as set for TempSal.
            density += k0 * Salinity + k1 * Math.Pow(Salinity, 1.5) + Den_K20 * Math.Pow(Salinity, 2)
        End If
        Return density
    End Function
    Public Enum BaroCorr
        None
        Fixed
        Zeros
        File
    End Enum
    Public Enum DensityCorr
        TempOnly
        TempEC
        TempSal
        RealEC
    End Enum

    ' simple method to average a number of levels entries together
    ' divided up either by zero (RunOme) or time increments (blind logs)
    Private Sub AverageLevels(ByVal levelEntries As List(Of LevelEntry))
        ' Each call replaces Entries rather than adding to it.
        Entries.Clear()

        ' Zero turns averaging off and copies the levels straight through.
        If AvgRecCount = 0 Then
            ' no averaging, easy case
            Entries.AddRange(levelEntries)
            Exit Sub
        End If

        Dim levelLogs As List(Of List(Of LevelEntry)) = SeparateLogs(levelEntries)
        For Each log As List(Of LevelEntry) In levelLogs
            For logIndex As Integer = 0 To log.Count - 1
                Dim totalTemp As Double = 0
                Dim totalLevel As Double = 0

                ' The window spans AvgRecCount entries on each side, and indexes past either end
                ' are clamped, so edge entries count more than once. With AvgRecCount 1 at index
                ' 0, entries 0, 0 and 1 are summed and divided by 3.
                For i As Integer = logIndex - AvgRecCount To logIndex + AvgRecCount
                    Dim liveIndex As Integer = i ' don't modify loop variable!
                    If liveIndex < 0 Then liveIndex = 0
                    If liveIndex >= log.Count Then liveIndex = log.Count - 1

                    totalTemp += log.Item(liveIndex).TempC
                    totalLevel += log.Item(liveIndex).LevelM
                Next

                totalTemp /= AvgRecCount * 2 + 1
                totalLevel /= AvgRecCount * 2 + 1
                ' The averaged entry keeps the time, zero flag and EC of the centre entry.
                Entries.Add(New LevelEntry(log.Item(logIndex).Time, totalTemp, totalLevel, log.Item(logIndex).ZeroFlag, log.Item(logIndex).ECLCorr))
            Next
        Next
    End Sub
    ' separate different logs into vectors
    Private Shared Function SeparateLogs(ByVal levelEntries As List(Of LevelEntry)) As List(Of List(Of LevelEntry))
        Dim ans As New List(Of List(Of LevelEntry))
        Dim currentLog As New List(Of LevelEntry)
        Dim prevEntry As LevelEntry = Nothing
        Dim lastTimeGap As TimeSpan

        For Each entry As LevelEntry In levelEntries
            If currentLog.Count <> 0 Then
                ' what's the gap between entries?
                Dim currentTimeGap As TimeSpan = entry.Time - prevEntry.Time
                ' A run ends next to any zero reading on either side, so each zero stands alone. A
                ' run also ends when the time step changes, but the step is only compared once the
                ' run holds two entries, so the gap across a split is never used.
                If (prevEntry.ZeroFlag OrElse entry.ZeroFlag) OrElse (currentLog.Count >= 2 AndAlso currentTimeGap <> lastTimeGap) Then
                    ' if we're going from not a zero to a zero then start a new log
                    ' This is different than RunTab v3, but seems right to me, to not
                    ' include the first zero, then start a new run on the next one
                    AddLevelLog(ans, currentLog)
                    currentLog = New List(Of LevelEntry)
                End If
                lastTimeGap = currentTimeGap
            End If

            prevEntry = entry
            currentLog.Add(entry)
        Next

        ' add last log (if any)
        AddLevelLog(ans, currentLog)

        Return ans
    End Function
    ' if a log is only two zero entries, then add them as individual logs rather than one log
    Private Shared Sub AddLevelLog(ByVal levelLogs As List(Of List(Of LevelEntry)), ByVal levelLog As List(Of LevelEntry))
        ' By the code this applies to any two-entry run, not only to zeros.
        If levelLog.Count = 2 Then
            ' add 0-length logs for each obs
            Dim tempLog As New List(Of LevelEntry)
            tempLog.Add(levelLog(0))
            levelLogs.Add(tempLog)

            tempLog = New List(Of LevelEntry)
            tempLog.Add(levelLog(1))
            levelLogs.Add(tempLog)
        Else
            levelLogs.Add(levelLog)
        End If
    End Sub
End Class
