''' <summary>
''' Converts and formats pressure, level and temperature between the base units of stored data
''' (mbar, metres, °C) and the unit the user picked. Each public method indexes a private table with
''' the matching My.Settings value at call time, so results follow the current setting, and a
''' setting outside a table's range throws. ToSelected multiplies by the table factor, adding the
''' offset for absolute temperature; FromSelected divides; and the Format methods convert first and
''' then apply the entry's format string.
''' </summary>
Public Class Units

    ''' <summary>
    ''' Describes one pressure unit: its label, its numeric format string with the matching number
    ''' of decimal places, and its factor per mbar.
    ''' </summary>
    Private Class PressUnitsInfo

        Public Sub New(ByVal units As String, ByVal format As String, ByVal places As Integer, ByVal factor As Double)
            Me.Units = units
            Me.Format = format
            Me.Places = places
            Me.Factor = factor
        End Sub

        Public ReadOnly Units As String
        Public ReadOnly Format As String
        Public ReadOnly Places As Integer
        Public ReadOnly Factor As Double

    End Class

    ''' <summary>
    ''' Entry order must match the PressUnits setting values: index 0 is mbar and 7 is psi. Example:
    ''' 1013.25 mbar × 0.0145038 = 14.696 psi.
    ''' </summary>
    Private Shared pressinfo As PressUnitsInfo() = New PressUnitsInfo() { _
        New PressUnitsInfo("mbar", "F1", 1, 1.0), _
        New PressUnitsInfo("bar", "F4", 4, 1.0 / 1000.0), _
        New PressUnitsInfo("mmHg", "F2", 2, 0.7500615758456564), _
        New PressUnitsInfo("inHg", "F3", 3, 0.02952998330101009), _
        New PressUnitsInfo("cmH2O", "F1", 1, 1.0197162129779282), _
        New PressUnitsInfo("inH2O", "F2", 2, 0.4014630759755623), _
        New PressUnitsInfo("kPa", "F2", 2, 1.0 / 10.0), _
        New PressUnitsInfo("psi", "F3", 3, 0.014503773773021682) _
    }

    Private Class LevelUnitsInfo

        Public Sub New(ByVal units As String, ByVal format As String, ByVal places As Integer, ByVal factor As Double)
            Me.Units = units
            Me.Format = format
            Me.Places = places
            Me.Factor = factor
        End Sub

        Public ReadOnly Units As String
        Public ReadOnly Format As String
        Public ReadOnly Places As Integer
        Public ReadOnly Factor As Double

    End Class

    ''' <summary>
    ''' Indexed by LevelUnits, with factors that convert from metres, so 1.5 m becomes 1.5 / 0.3048
    ''' = 4.921 ft.
    ''' </summary>
    Private Shared levelinfo As LevelUnitsInfo() = New LevelUnitsInfo() { _
        New LevelUnitsInfo("m", "F3", 3, 1.0), _
        New LevelUnitsInfo("cm", "F1", 1, 100.0), _
        New LevelUnitsInfo("mm", "F0", 0, 1000.0), _
        New LevelUnitsInfo("ft", "F3", 3, 1.0 / 0.3048), _
        New LevelUnitsInfo("in", "F2", 2, 1.0 / 0.0254) _
    }

    Private Class TempUnitsInfo

        Public Sub New(ByVal units As String, ByVal absFormat As String, ByVal limFormat As String, ByVal places As Integer, ByVal factor As Double, ByVal offset As Double)
            Me.Units = units
            Me.AbsFormat = absFormat
            Me.LimFormat = limFormat
            Me.Places = places
            Me.Factor = factor
            Me.Offset = offset
        End Sub

        Public ReadOnly Units As String
        Public ReadOnly AbsFormat As String
        Public ReadOnly LimFormat As String
        Public ReadOnly Places As Integer
        Public ReadOnly Factor As Double
        Public ReadOnly Offset As Double

    End Class

    ''' <summary>
    ''' Index 0 is °C and 1 is °F. AbsFormat is used for readings and LimFormat for limits. Example:
    ''' 25 °C × 1.8 + 32 = 77 °F.
    ''' </summary>
    Private Shared tempinfo As TempUnitsInfo() = New TempUnitsInfo() { _
        New TempUnitsInfo("°C", "F2", "F1", 1, 1.0, 0.0), _
        New TempUnitsInfo("°F", "F2", "F2", 2, 9.0 / 5.0, 32.0) _
    }

    Public Shared Function GetPressUnitsLabel() As String
        Return pressinfo(My.Settings.PressUnits).Units
    End Function

    Public Shared Function GetPressUnitsFormat() As String
        Return pressinfo(My.Settings.PressUnits).Format
    End Function

    ''' <summary>
    ''' Places matches the number of digits in Format, for controls that take a decimal count
    ''' instead of a format string.
    ''' </summary>
    Public Shared Function GetPressUnitsDecimalPlaces() As Integer
        Return pressinfo(My.Settings.PressUnits).Places
    End Function

    ''' <summary>
    ''' The number of decimals comes from the selected entry's format string, so F3 prints psi with
    ''' three decimals.
    ''' </summary>
    Public Shared Function FormatPressure(ByVal press As Double) As String
        Return PressToSelectedUnits(press).ToString(pressinfo(My.Settings.PressUnits).Format)
    End Function

    Public Shared Function PressToSelectedUnits(ByVal press As Double) As Double
        Return press * pressinfo(My.Settings.PressUnits).Factor
    End Function

    ''' <summary>
    ''' Inverse of PressToSelectedUnits; it turns a value in the user's unit back into mbar.
    ''' </summary>
    Public Shared Function PressFromSelectedUnits(ByVal press As Double) As Double
        Return press / pressinfo(My.Settings.PressUnits).Factor
    End Function

    Public Shared Function GetLevelUnitsLabel() As String
        Return levelinfo(My.Settings.LevelUnits).Units
    End Function

    Public Shared Function GetLevelUnitsFormat() As String
        Return levelinfo(My.Settings.LevelUnits).Format
    End Function

    Public Shared Function GetLevelUnitsDecimalPlaces() As Integer
        Return levelinfo(My.Settings.LevelUnits).Places
    End Function

    Public Shared Function FormatLevel(ByVal level As Double) As String
        Return LevelToSelectedUnits(level).ToString(levelinfo(My.Settings.LevelUnits).Format)
    End Function

    Public Shared Function LevelToSelectedUnits(ByVal level As Double) As Double
        Return level * levelinfo(My.Settings.LevelUnits).Factor
    End Function

    Public Shared Function LevelFromSelectedUnits(ByVal level As Double) As Double
        Return level / levelinfo(My.Settings.LevelUnits).Factor
    End Function

    ''' <summary>
    ''' Plain ×100 scaling with no table lookup; PressLimitToLevelLimit undoes it.
    ''' </summary>
    Public Shared Function LevelLimitToPressLimit(ByVal levelLimit As Double) As Double
        Return levelLimit * 100.0 ' Level units -> 100*[m or ft]; Pres units -> 100*[inH20 or 100*mbar]
    End Function

    Public Shared Function PressLimitToLevelLimit(ByVal pressLimit As Double) As Double
        Return pressLimit / 100.0 ' Level units -> 100*[m or ft]; Pres units -> 100*[inH20 or 100*mbar]
    End Function


    Public Shared Function GetTempUnitsLabel() As String
        Return tempinfo(My.Settings.TempUnits).Units
    End Function

    Public Shared Function GetTempUnitsFormat() As String
        Return tempinfo(My.Settings.TempUnits).AbsFormat
    End Function

    Public Shared Function GetTempUnitsDecimalPlaces() As Integer
        Return tempinfo(My.Settings.TempUnits).Places
    End Function

    Public Shared Function FormatTemp(ByVal temp As Double) As String
        Return TempToSelectedUnits(temp).ToString(tempinfo(My.Settings.TempUnits).AbsFormat)
    End Function

    ''' <summary>
    ''' Limits are differences, so only the factor applies: a 5 °C span shows as 9.00 °F, not 41.
    ''' </summary>
    Public Shared Function FormatTempLimit(ByVal temp As Double) As String
        Return TempDiffToSelectedUnits(temp).ToString(tempinfo(My.Settings.TempUnits).LimFormat)
    End Function

    Public Shared Function TempToSelectedUnits(ByVal temp As Double) As Double
        Return temp * tempinfo(My.Settings.TempUnits).Factor + tempinfo(My.Settings.TempUnits).Offset
    End Function

    ''' <summary>
    ''' No offset is added, because a difference between temperatures does not move with the zero
    ''' point.
    ''' </summary>
    Public Shared Function TempDiffToSelectedUnits(ByVal tempDiff As Double) As Double
        Return tempDiff * tempinfo(My.Settings.TempUnits).Factor
    End Function

    Public Shared Function TempDiffFromSelectedUnits(ByVal tempDiff As Double) As Double
        Return tempDiff / tempinfo(My.Settings.TempUnits).Factor
    End Function

    ''' <summary>
    ''' There are 600000 units per degree: integer division gives whole degrees and the remainder /
    ''' 10000 gives minutes. Example: -31,234,567 gives "S 52° 03.4567'". Zero counts as north.
    ''' </summary>
    Public Shared Function FormatLat(ByVal lat As Integer?) As String
        If (Not lat.HasValue) Then
            Return "- --° --.----'"
        End If

        Return (If(lat >= 0, "N", "S") & " " & (Math.Abs(lat.Value) \ 600000I).ToString("D2") & "° " & ((Math.Abs(lat.Value) Mod 600000I) / 10000.0).ToString("00.0000") & "'")
    End Function

    ''' <summary>
    ''' Same layout as FormatLat but with three-digit degrees; zero counts as east.
    ''' </summary>
    Public Shared Function FormatLon(ByVal lon As Integer?) As String
        If (Not lon.HasValue) Then
            Return "- ---° --.----'"
        End If

        Return (If(lon >= 0, "E", "W") & " " & (Math.Abs(lon.Value) \ 600000I).ToString("D3") & "° " & ((Math.Abs(lon.Value) Mod 600000I) / 10000.0).ToString("00.0000") & "'")
    End Function

    ''' <summary>
    ''' Altitude is shown in metres as stored, without using the level-unit setting.
    ''' </summary>
    Public Shared Function FormatAlt(ByVal alt As Integer?) As String
        If (Not alt.HasValue) Then
            Return "-----"
        End If

        Return (alt.Value.ToString() + " m")
    End Function

End Class
