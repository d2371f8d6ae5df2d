' Keeps the setup tab's logging and event controls within the ranges allowed for the selected
' probe kind, and flags which user settings differ from the values read from the probe. The log
' interval is split across hour, minute and second spinners. A change in a higher unit resets the
' lower ones, then CheckEventsPossible and SetEventIntervalLimits recompute the event spinners so
' the event interval stays at least a tenth of a second under the log interval, subject to
' per-probe floors. The Ignore* flags are raised around programmatic Value, Minimum or Maximum
' changes so the matching ValueChanged handlers do not re-run the cascade. When Connected, changes
' end in a Check*Match call that highlights the corresponding update button while user and probe
' values differ.
Partial Public Class MainForm
    Inherits Form

    Private Sub SetBaroIntervalLimits()
        'A different minutes minimum applies to barometric pressure probes, due to different minimum event interval
        'Prevents settings that result in too small an event interval from being chosen.
        If SetupUserLogIntHrs.Value = 0 Then
            ' Raising Minimum above the current Value makes the NumericUpDown pull Value up to 1
            ' and raise ValueChanged, so the flag keeps the minutes handler from resetting the
            ' seconds box mid-way.
            IgnoreLogIntMinsChange = True
            SetupUserLogIntMins.Minimum = 1
            IgnoreLogIntMinsChange = False
        End If
        'Seconds minimum must be zero for these probe types, to prevent fractional value
        IgnoreLogIntSecsChange = True
        SetupUserLogIntSecs.Minimum = 0
        ' Barometric intervals are whole minutes, so seconds are zeroed with the handler
        ' suppressed; this also keeps the later event-limit calculation from seeing a fractional
        ' log interval.
        SetupUserLogIntSecs.Value = 0
        IgnoreLogIntSecsChange = False
        'Check events are possible now minute minimum is changed.
        CheckEventsPossible()
        'Ensure event intervals are to possible limits
        SetEventIntervalLimits()
        'Prevent errors caused by SetEventIntervalLimits() changing event interval seconds to a fractional value
        IgnoreEvIntSecsChange = True
        ' Runs after SetEventIntervalLimits because that method may set event seconds to 1 or to a
        ' fractional maximum when hours and minutes are zero.
        SetupUserEventIntSecs.Value = 0
        IgnoreEvIntSecsChange = False
        'Count-down second-chooser is not appropriate when a Baro probe is selected. 
        SetupUserLogIntSecs.Enabled = False
        SetupUserEventIntSecs.Enabled = False
    End Sub

    ''' <summary>
    ''' Reverses SetBaroIntervalLimits. Event seconds are re-enabled only while events are active,
    ''' so an unchecked event box keeps its seconds spinner disabled.
    ''' </summary>
    Private Sub UnsetBaroIntervalLimits()
        'A different minutes minimum applies to barometric pressure probes. 
        'Prevents settings that result in too small an event interval from being chosen.
        SetupUserLogIntSecs.Enabled = True
        ' Lowering a Minimum never changes Value, so no Ignore flag is needed in this method.
        If SetupUserEventActiveCheckBox.Checked Then SetupUserEventIntSecs.Enabled = True
        SetupUserLogIntMins.Minimum = 0 ' You cannot log without a log interval
        SetupUserEventIntMins.Minimum = 0 ' You can be free of events
        CheckEventsPossible()
    End Sub

    ''' <summary>
    ''' Enforces the EC floor only when seconds are the sole non-zero part of the log interval; for
    ''' example, 0 h 0 m 0.5 s is clamped to 1 s by the raised Minimum.
    ''' </summary>
    Private Sub SetECIntervalLimits()
        'Seconds minimum must be greater than zero for this probe type, to prevent EC readings occurring too close together.
        If SetupUserLogIntHrs.Value = 0 AndAlso SetupUserLogIntMins.Value = 0 Then
            IgnoreLogIntSecsChange = True
            SetupUserLogIntSecs.Minimum = 1
            IgnoreLogIntSecsChange = False
        End If
        'Check events are possible now second minimum has been changed
        CheckEventsPossible()
        'Ensure event intervals are to possible limits
        SetEventIntervalLimits()
    End Sub

    ''' <summary>
    ''' Same pattern as SetECIntervalLimits but with a 0.2 s floor, so 0 h 0 m 0.1 s becomes 0.2 s.
    ''' </summary>
    Private Sub SetEcoIntervalLimits()
        'Seconds minimum must be greater than zero for this probe type, to prevent EC readings occurring too close together.
        If SetupUserLogIntHrs.Value = 0 AndAlso SetupUserLogIntMins.Value = 0 Then
            IgnoreLogIntSecsChange = True
            SetupUserLogIntSecs.Minimum = 0.2
            IgnoreLogIntSecsChange = False
        End If
        'Check events are possible now second minimum has been changed
        CheckEventsPossible()
        'Ensure event intervals are to possible limits
        SetEventIntervalLimits()
    End Sub

    ''' <summary>
    ''' Restores the general 0.1 s floor for both log and event seconds when their hours and minutes
    ''' are zero; with higher units set, the existing minimum is left as it is.
    ''' </summary>
    Private Sub UnsetECIntervalLimits()
        'Seconds minimum must be greater than zero for this probe type, to prevent EC readings occurring too close together.
        If SetupUserLogIntHrs.Value = 0 AndAlso SetupUserLogIntMins.Value = 0 Then
            SetupUserLogIntSecs.Minimum = 0.1
        End If
        'Check events are possible now second minimum has been changed
        CheckEventsPossible()
        If SetupUserEventIntHrs.Value = 0 AndAlso SetupUserEventIntMins.Value = 0 Then
            SetupUserEventIntSecs.Minimum = 0.1
        End If
    End Sub
    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserLogIntHrs_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserLogIntHrs.ValueChanged
        ' Skipped during form setup, when spinner values are loaded without cascading.
        If Initializing Then Exit Sub
        'Adjust minutes box to check max & min consistency.
        IgnoreLogIntMinsChange = True
        ' Barometric probes need at least one minute, so the minutes floor is 1 only when hours
        ' are zero.
        If ProbeIsBaro Then SetupUserLogIntMins.Minimum = If(SetupUserLogIntHrs.Value <> 0, 0, 1)
        ' At the top hour, minutes and seconds are capped to zero so the total cannot exceed the
        ' hour maximum.
        SetupUserLogIntMins.Maximum = If(SetupUserLogIntHrs.Value = SetupUserLogIntHrs.Maximum, 0, 59)
        ' Lower units are reset rather than kept: hours 1 to 0 gives 0 h 1 m 0 s, and hours 0 to 2
        ' gives 2 h 0 m 0 s.
        SetupUserLogIntMins.Value = If(SetupUserLogIntHrs.Value <> 0, 0, 1)
        IgnoreLogIntMinsChange = False
        'Adjust seconds box to match consistency.
        IgnoreLogIntSecsChange = True
        SetupUserLogIntSecs.Minimum = 0
        SetupUserLogIntSecs.Maximum = If(SetupUserLogIntHrs.Value = SetupUserLogIntHrs.Maximum, 0, 59.9)
        SetupUserLogIntSecs.Value = 0
        IgnoreLogIntSecsChange = False
        ' The comparison runs before the event limits are recomputed; SetEventIntervalLimits does
        ' its own event comparison at the end.
        If Connected Then CheckLogConfigsMatch()
        CheckEventsPossible()
        SetEventIntervalLimits()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserLogIntMins_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserLogIntMins.ValueChanged
        ' The flag is set by code that moves minutes programmatically and then resets seconds
        ' itself.
        If IgnoreLogIntMinsChange Then Exit Sub
        'Adjust seconds box to not conflict with minutes chosen.
        IgnoreLogIntSecsChange = True
        ' With hours and minutes both zero, seconds carry the whole interval. Its floor becomes 1
        ' s for EC or 0.1 s otherwise, and it starts at 1 s, so 0 h 0 m becomes 0 h 0 m 1 s.
        If SetupUserLogIntHrs.Value = 0 AndAlso SetupUserLogIntMins.Value = 0 Then
            SetupUserLogIntSecs.Minimum = If(ProbeIsEC, 1, 0.1)
            SetupUserLogIntSecs.Value = 1
        Else
            SetupUserLogIntSecs.Minimum = 0
            SetupUserLogIntSecs.Value = 0
        End If
        IgnoreLogIntSecsChange = False
        If Connected Then CheckLogConfigsMatch()
        CheckEventsPossible()
        SetEventIntervalLimits()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserLogIntSecs_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserLogIntSecs.ValueChanged
        ' User edits of seconds do not change the other spinners, so only the comparisons and
        ' event limits are refreshed.
        If IgnoreLogIntSecsChange Then Exit Sub
        If Connected Then CheckLogConfigsMatch()
        CheckEventsPossible()
        SetEventIntervalLimits()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserLogSchedButton_CheckedChanged(sender As Object, e As EventArgs) Handles SetupUserLogSchedButton.CheckedChanged
        ' The start date and time pickers are editable only for a scheduled start.
        SetupUserLogStartTimeVal.Enabled = SetupUserLogSchedButton.Checked
        SetupUserLogStartDateVal.Enabled = SetupUserLogSchedButton.Checked
        If SetupUserLogSchedButton.Checked Then
            Dim nowRounded As DateTime = DateTime.Now
            ' Earliest allowed start: the current time rounded down to a five-minute mark, plus
            ' five minutes. For example, 10:37:42 gives 10:40:00, and 10:57 gives 11:00 through
            ' the TimeSpan addition.
            Dim minValue As DateTime = New DateTime(nowRounded.Year, nowRounded.Month, nowRounded.Day, nowRounded.Hour, (nowRounded.Minute \ 5) * 5, 0) + New TimeSpan(0, 5, 0)
            Dim startAt As DateTime = CombineDateTime(SetupUserLogStartDateVal.Value, SetupUserLogStartTimeVal.Value)
            ' An earlier start is moved forward. The start handler is suppressed while the two
            ' pickers are written, so the end time is computed once with both parts updated.
            If startAt < minValue Then
                startAt = minValue
                IgnoreLogStartChange = True
                SetupUserLogStartDateVal.Value = startAt
                SetupUserLogStartTimeVal.Value = startAt
                IgnoreLogStartChange = False
            End If
            UpdateUserLogEndDateTime()
        Else
            ' Without a schedule there is no known start, so no end time is shown.
            SetupUserLogEndTimeVal.Text = "Not set"
            SetupUserLogEndDateVal.Text = "Not set"
        End If
        If Connected Then CheckLogConfigsMatch()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserLogStart_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserLogStartTimeVal.ValueChanged, SetupUserLogStartDateVal.ValueChanged
        ' Suppressed while SetupUserLogSchedButton_CheckedChanged writes the pickers one at a
        ' time.
        If IgnoreLogStartChange Then Exit Sub
        UpdateUserLogEndDateTime()
        If Connected Then CheckLogConfigsMatch()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserLogDurVal_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserLogDurVal.ValueChanged
        ' The end time depends on the start, so it is recomputed only when a start is scheduled.
        If SetupUserLogSchedButton.Checked Then UpdateUserLogEndDateTime()
        If Connected Then CheckLogConfigsMatch()
    End Sub

    ''' <summary>
    ''' End = combined start date and time plus the duration in whole hours; for example, start
    ''' 10:40 with duration 24 gives 10:40 the next day. A zero duration shows "Not set".
    ''' </summary>
    Private Sub UpdateUserLogEndDateTime()
        If SetupUserLogDurVal.Value <> 0 Then
            Dim logEndDateTime As DateTime = CombineDateTime(SetupUserLogStartDateVal.Value, SetupUserLogStartTimeVal.Value)
            logEndDateTime += New TimeSpan(Convert.ToInt32(SetupUserLogDurVal.Value), 0, 0)
            SetupUserLogEndTimeVal.Text = logEndDateTime.ToLongTimeString
            SetupUserLogEndDateVal.Text = logEndDateTime.ToShortDateString
        Else
            SetupUserLogEndTimeVal.Text = "Not set"
            SetupUserLogEndDateVal.Text = "Not set"
        End If
    End Sub

    ''' <summary>
    ''' If the log interval is at the probe kind's smallest value (1 min barometric, 1 s EC, 0.1 s
    ''' otherwise), no shorter event interval exists, so events are unchecked and disabled.
    ''' Unchecking raises the check box handler, which disables the event controls. This method only
    ''' re-enables the box and never checks it.
    ''' </summary>
    Private Sub CheckEventsPossible()
        With SetupUserEventActiveCheckBox
            If ProbeIsBaro Then
                If SetupUserLogIntHrs.Value = 0 AndAlso SetupUserLogIntMins.Value = 1 Then
                    .Checked = False
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            ElseIf ProbeIsEC Then
                If SetupUserLogIntHrs.Value = 0 AndAlso SetupUserLogIntMins.Value = 0 AndAlso SetupUserLogIntSecs.Value = 1 Then
                    .Checked = False
                    .Enabled = False
                Else
                    .Enabled = True

                End If
            Else
                ' Exact decimal equality with 0.1; any other small value leaves events available.
                If SetupUserLogIntHrs.Value = 0 AndAlso SetupUserLogIntMins.Value = 0 AndAlso SetupUserLogIntSecs.Value = 0.1 Then
                    .Checked = False
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            End If
        End With
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserEventActiveCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SetupUserEventActiveCheckBox.CheckedChanged
        ' Enables or disables the event controls as a group to follow the check box.
        With SetupUserEventActiveCheckBox
            SetupUserEventHrsLabel.Enabled = .Checked
            SetupUserEventMinsLabel.Enabled = .Checked
            SetupUserEventSecsLabel.Enabled = .Checked
            SetupUserEventIntLabel.Enabled = .Checked
            SetupUserEventIntHrs.Enabled = .Checked
            SetupUserEventIntMins.Enabled = .Checked
            SetupUserEventLimitsLabel.Enabled = .Checked
            SetupUserPressLimitCheckBox.Enabled = .Checked
            ' EC probes use the SALLimit check box, and other probes use the temperature limit
            ' box; only one of the two is visible.
            If ProbeIsEC Then
                SetupUserSALLimitCheckBox.Enabled = .Checked
            Else
                SetupUserTempLimitCheckBox.Enabled = .Checked
            End If
            If ProbeIsEC Then
                SetupUserSALLimitCheckBox.Visible = True
            Else
                SetupUserSALLimitCheckBox.Visible = False
            End If
            If ProbeIsEC Then
                SetupUserTempLimitCheckBox.Visible = False
            Else
                SetupUserTempLimitCheckBox.Visible = True
            End If
            ' The pressure or level limit is switched on and off together with events.
            SetupUserPressLimitCheckBox.Checked = .Checked
            If .Checked Then
                ' Barometric event intervals are whole minutes, so seconds stay disabled for them.
                If Not ProbeIsBaro Then SetupUserEventIntSecs.Enabled = True
            Else
                ' Turning events off also clears both secondary limit boxes, so they start
                ' unchecked when events are enabled again.
                SetupUserEventIntSecs.Enabled = False
                SetupUserTempLimitCheckBox.Checked = False
                SetupUserSALLimitCheckBox.Checked = False
            End If
        End With
        If Connected Then CheckEventConfigsMatch()
    End Sub

    Private Sub SetEventIntervalLimits()
        ' ReSharper disable RedundantCast
        ' Convert the maximum event interval to tenths of a second...
        Dim maxEvIntMinAndSec As Integer = Convert.ToInt32(SetupUserLogIntHrs.Value * 36000 + SetupUserLogIntMins.Value * 600 + SetupUserLogIntSecs.Value * 10) - 1
        ' ReSharper restore RedundantCast
        ' Event interval limit cannot be below the log interval limit when in Baro mode
        If ProbeIsBaro AndAlso maxEvIntMinAndSec < 600 Then maxEvIntMinAndSec = 600
        ' Event interval limit cannot be below one tenth of a second when not in Baro mode
        If Not ProbeIsBaro AndAlso maxEvIntMinAndSec = 0 Then maxEvIntMinAndSec = 1
        ' The maximum event interval is the log interval in tenths minus one, split for the top
        ' hour. For example, a 5 min log gives 3000 - 1 = 2999, so MaxEvIntMin = 4 and MaxEvIntSec
        ' = 59.9, with hours capped at 0. The barometric floor of 600 tenths keeps a one-minute
        ' maximum. A 0.1 s log gives 0, which is raised to 1.
        MaxEvIntMin = (maxEvIntMinAndSec Mod 36000) \ 600
        MaxEvIntSec = CDec(maxEvIntMinAndSec Mod 600) / 10
        ' The current values are kept so lower units are reset only if the new maxima clamp the
        ' higher ones.
        Dim currentHrs As Decimal = SetupUserEventIntHrs.Value
        Dim currentMins As Decimal = SetupUserEventIntMins.Value
        IgnoreEvIntHrsChange = True
        ' Lowering Maximum below Value clamps Value and raises ValueChanged, hence the flag.
        SetupUserEventIntHrs.Maximum = maxEvIntMinAndSec \ 36000
        IgnoreEvIntHrsChange = False
        IgnoreEvIntMinsChange = True
        If ProbeIsBaro Then SetupUserEventIntMins.Minimum = If(SetupUserEventIntHrs.Value <> 0, 0, 1)
        ' The minutes cap is MaxEvIntMin only at the top hour, otherwise 59.
        SetupUserEventIntMins.Maximum = If(SetupUserEventIntHrs.Value = SetupUserEventIntHrs.Maximum, MaxEvIntMin, 59)
        ' Runs only if the hour clamp changed hours. Minutes then become 0 with hours left, or 1
        ' with none left, or 0 when the minute cap itself is 0.
        If SetupUserEventIntHrs.Value <> currentHrs Then SetupUserEventIntMins.Value = If(SetupUserEventIntHrs.Value <> 0, 0, If(SetupUserEventIntMins.Maximum > 0, 1, 0))
        IgnoreEvIntMinsChange = False
        IgnoreEvIntSecsChange = True
        ' With hours and minutes both zero, seconds must be at least 1 for EC or 0.1 otherwise, so
        ' the event interval is never zero.
        If SetupUserEventIntHrs.Value = 0 AndAlso SetupUserEventIntMins.Value = 0 Then
            SetupUserEventIntSecs.Minimum = If(ProbeIsEC, 1, 0.1)
        Else
            SetupUserEventIntSecs.Minimum = 0
        End If
        ' The seconds cap is MaxEvIntSec only when both higher units sit at their caps.
        SetupUserEventIntSecs.Maximum = If(SetupUserEventIntHrs.Value = SetupUserEventIntHrs.Maximum AndAlso SetupUserEventIntMins.Value = SetupUserEventIntMins.Maximum, MaxEvIntSec, 59.9)
        ' Reset seconds only if a higher unit moved. Seconds alone become 1, or the cap if that is
        ' below 1: a 0.5 s log gives 4 tenths, so event seconds become 0.4.
        If SetupUserEventIntHrs.Value <> currentHrs OrElse SetupUserEventIntMins.Value <> currentMins Then
            SetupUserEventIntSecs.Value = If(SetupUserEventIntHrs.Value = 0 AndAlso SetupUserEventIntMins.Value = 0, If(SetupUserEventIntSecs.Maximum < 1, SetupUserEventIntSecs.Maximum, 1), 0)
        End If
        IgnoreEvIntSecsChange = False
        If Connected Then CheckEventConfigsMatch()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserEventIntHrs_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserEventIntHrs.ValueChanged
        ' Mirrors the log-hours handler using the MaxEvIntMin and MaxEvIntSec limits computed by
        ' SetEventIntervalLimits, so that method must have run since the last log interval change.
        If IgnoreEvIntHrsChange Then Exit Sub
        IgnoreEvIntMinsChange = True
        If ProbeIsBaro Then SetupUserEventIntMins.Minimum = If(SetupUserEventIntHrs.Value <> 0, 0, 1)
        SetupUserEventIntMins.Maximum = If(SetupUserEventIntHrs.Value = SetupUserEventIntHrs.Maximum, MaxEvIntMin, 59)
        SetupUserEventIntMins.Value = If(SetupUserEventIntHrs.Value <> 0, 0, If(SetupUserEventIntMins.Maximum > 0, 1, 0))
        IgnoreEvIntMinsChange = False
        IgnoreEvIntSecsChange = True
        ' The seconds floor is reset to 0 here whatever the new hours and minutes are; minutes are
        ' at least 1 whenever hours are zero and the minute cap allows it.
        SetupUserEventIntSecs.Minimum = 0
        SetupUserEventIntSecs.Maximum = If(SetupUserEventIntHrs.Value = SetupUserEventIntHrs.Maximum AndAlso SetupUserEventIntMins.Value = SetupUserEventIntMins.Maximum, MaxEvIntSec, 59.9)
        SetupUserEventIntSecs.Value = 0
        IgnoreEvIntSecsChange = False
        If Connected Then CheckEventConfigsMatch()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserEventIntMins_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserEventIntMins.ValueChanged
        ' Skipped during setup and while hours or limit code moves minutes, since those paths set
        ' seconds themselves.
        If Initializing OrElse IgnoreEvIntMinsChange Then Exit Sub
        IgnoreEvIntSecsChange = True
        ' The seconds cap is recomputed first, because moving minutes onto or off their maximum
        ' changes whether MaxEvIntSec applies.
        SetupUserEventIntSecs.Maximum = If(SetupUserEventIntHrs.Value = SetupUserEventIntHrs.Maximum AndAlso SetupUserEventIntMins.Value = SetupUserEventIntMins.Maximum, MaxEvIntSec, 59.9)
        If SetupUserEventIntHrs.Value = 0 AndAlso SetupUserEventIntMins.Value = 0 Then
            SetupUserEventIntSecs.Minimum = If(ProbeIsEC, 1, 0.1)
            SetupUserEventIntSecs.Value = 1
        Else
            SetupUserEventIntSecs.Minimum = 0
            SetupUserEventIntSecs.Value = 0
        End If
        IgnoreEvIntSecsChange = False
        If Connected Then CheckEventConfigsMatch()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserEventIntSecs_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserEventIntSecs.ValueChanged
        ' User edits of event seconds affect only the probe comparison.
        If IgnoreEvIntSecsChange Then Exit Sub
        If Connected Then CheckEventConfigsMatch()
    End Sub

    ''' <summary>
    ''' Places the check box and the probe label just left of their value boxes, one pixel apart,
    ''' using each control's current Width after the text change.
    ''' </summary>
    Private Sub ShowPressLimitLabels()
        SetupUserPressLimitCheckBox.Text = "Pressure:  " + ChrW(177)
        SetupUserPressLimitCheckBox.Left = SetupUserPressLimitVal.Left - SetupUserPressLimitCheckBox.Width - 1
        SetupProbePressLimitLabel.Text = "Pressure:  " + ChrW(177)
        SetupProbePressLimitLabel.Left = SetupProbePressLimitVal.Left - SetupProbePressLimitLabel.Width - 1
    End Sub

    Private Sub ShowLevelLimitLabels()
        SetupUserPressLimitCheckBox.Text = "Level:  " + ChrW(177)
        SetupUserPressLimitCheckBox.Left = SetupUserPressLimitVal.Left - SetupUserPressLimitCheckBox.Width - 1
        SetupProbePressLimitLabel.Text = "Level:  " + ChrW(177)
        SetupProbePressLimitLabel.Left = SetupProbePressLimitVal.Left - SetupProbePressLimitLabel.Width - 1
    End Sub

    ''' <summary>
    ''' UserPressLimit holds the limit in the probe's pressure units. It is converted to the
    ''' selected units and clamped into the new range while the handler is suppressed.
    ''' </summary>
    Private Sub ChangePressLimitUnits()
        With SetupUserPressLimitVal
            IgnorePressLimitChange = True
            .Minimum = Units.PressToSelectedUnits(PressLimitInc)
            .Maximum = Units.PressToSelectedUnits(PressLimitMax)
            .DecimalPlaces = Units.GetPressUnitsDecimalPlaces
            .Increment = Units.PressToSelectedUnits(PressLimitInc)
            Dim tempVal As Decimal = Units.PressToSelectedUnits(UserPressLimit)
            If tempVal < .Minimum Then tempVal = .Minimum
            If tempVal > .Maximum Then tempVal = .Maximum
            .Value = tempVal
            IgnorePressLimitChange = False
            ' The stored limit is rebuilt from the displayed value so that it matches what the
            ' user sees after clamping and any rounding to DecimalPlaces.
            UserPressLimit = Units.PressFromSelectedUnits(SetupUserPressLimitVal.Value)
        End With
        ' Connected
        If Connected AndAlso ProbeEventInterval <> 0 AndAlso ProbePressLimit <> 0 Then SetupProbePressLimitVal.Text = Units.FormatPressure(ProbePressLimit)
        ' Units Label
        SetupUserPressLimitUnits.Text = Units.GetPressUnitsLabel
        SetupProbePressLimitUnits.Text = Units.GetPressUnitsLabel
    End Sub

    ''' <summary>
    ''' Same as ChangePressLimitUnits, but displayed as a level. The stored limit is still a
    ''' pressure, converted through PressLimitToLevelLimit and LevelLimitToPressLimit.
    ''' </summary>
    Private Sub ChangeLevelLimitUnits()
        With SetupUserPressLimitVal
            IgnorePressLimitChange = True
            .Minimum = Units.LevelToSelectedUnits(Units.PressLimitToLevelLimit(PressLimitInc))
            .Maximum = Units.LevelToSelectedUnits(LevelLimitMax)
            .DecimalPlaces = Units.GetLevelUnitsDecimalPlaces()
            .Increment = Units.LevelToSelectedUnits(Units.PressLimitToLevelLimit(PressLimitInc))
            Dim tempVal As Decimal = Units.LevelToSelectedUnits(Units.PressLimitToLevelLimit(UserPressLimit))
            If tempVal < .Minimum Then tempVal = .Minimum
            If tempVal > .Maximum Then tempVal = .Maximum
            .Value = tempVal
            IgnorePressLimitChange = False
            UserPressLimit = Units.LevelLimitToPressLimit(Units.LevelFromSelectedUnits(SetupUserPressLimitVal.Value))
        End With
        ' Connected
        If Connected AndAlso ProbeEventInterval <> 0 AndAlso ProbePressLimit <> 0 Then SetupProbePressLimitVal.Text = Units.FormatLevel(Units.PressLimitToLevelLimit(ProbePressLimit))
        ' Units Label
        SetupUserPressLimitUnits.Text = Units.GetLevelUnitsLabel
        SetupProbePressLimitUnits.Text = Units.GetLevelUnitsLabel
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserPressLimitCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SetupUserPressLimitCheckBox.CheckedChanged
        ' The value box and its units label are usable only while this limit is selected.
        If SetupUserPressLimitCheckBox.Checked Then
            SetupUserPressLimitVal.Enabled = True
            SetupUserPressLimitUnits.Enabled = True
        Else
            SetupUserPressLimitVal.Enabled = False
            SetupUserPressLimitUnits.Enabled = False
        End If
        If Connected Then CheckEventConfigsMatch()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserPressLimitVal_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserPressLimitVal.ValueChanged
        If IgnorePressLimitChange Then Exit Sub
        ' Barometric probes show the limit as pressure, and others show it as level. Either way it
        ' is stored as a pressure limit.
        UserPressLimit = If(ProbeIsBaro, Units.PressFromSelectedUnits(SetupUserPressLimitVal.Value), Units.LevelLimitToPressLimit(Units.LevelFromSelectedUnits(SetupUserPressLimitVal.Value)))
        If Connected Then CheckEventConfigsMatch()
    End Sub

    ''' <summary>
    ''' Temperature limits are differences, so TempDiff conversions are used; the range, clamping
    ''' and write-back follow ChangePressLimitUnits.
    ''' </summary>
    Private Sub ChangeTempLimitUnits()
        With SetupUserTempLimitVal
            IgnoreTempLimitChange = True
            .Minimum = Units.TempDiffToSelectedUnits(TempLimitInc)
            .Maximum = Units.TempDiffToSelectedUnits(TempLimitMax)
            .DecimalPlaces = Units.GetTempUnitsDecimalPlaces
            .Increment = Units.TempDiffToSelectedUnits(TempLimitInc)
            Dim tempVal As Decimal = Units.TempDiffToSelectedUnits(UserTempLimit)
            If tempVal < .Minimum Then tempVal = .Minimum
            If tempVal > .Maximum Then tempVal = .Maximum
            .Value = tempVal
            IgnoreTempLimitChange = False
            UserTempLimit = Units.TempDiffFromSelectedUnits(SetupUserTempLimitVal.Value)
        End With
        ' Connected
        If Connected AndAlso ProbeEventInterval <> 0 AndAlso ProbeTempLimit <> 0 Then SetupProbeTempLimitVal.Text = Units.FormatTempLimit(ProbeTempLimit)
        ' Units Label
        SetupUserTempLimitUnits.Text = Units.GetTempUnitsLabel
        SetupProbeTempLimitUnits.Text = Units.GetTempUnitsLabel
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserTempLimitCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SetupUserTempLimitCheckBox.CheckedChanged
        ' Mirrors the pressure check box for the temperature limit controls.
        If SetupUserTempLimitCheckBox.Checked Then
            SetupUserTempLimitVal.Enabled = True
            SetupUserTempLimitUnits.Enabled = True
        Else
            SetupUserTempLimitVal.Enabled = False
            SetupUserTempLimitUnits.Enabled = False

        End If
        If Connected Then CheckEventConfigsMatch()
    End Sub
    ' ReSharper disable once InconsistentNaming
    Private Sub SetupUserTempLimitVal_ValueChanged(sender As Object, e As EventArgs) Handles SetupUserTempLimitVal.ValueChanged
        If IgnoreTempLimitChange Then Exit Sub
        ' Stored in probe units through the difference conversion, not as an absolute temperature.
        UserTempLimit = Units.TempDiffFromSelectedUnits(SetupUserTempLimitVal.Value)
        If Connected Then CheckEventConfigsMatch()
    End Sub

    ''' <summary>
    ''' The reference time is local time plus UserTimeOffset. Clocks count as differing only beyond
    ''' 360 s in either direction, so a probe 5 minutes fast is not flagged.
    ''' </summary>
    Private Sub CheckClocksMatch()
        Dim UsingClock As DateTime = DateTime.Now + UserTimeOffset
        Dim clockdiff As TimeSpan = ProbeClock - UsingClock
        ClocksDiffer = Math.Abs(clockdiff.TotalSeconds) > 6 * 60
        If ClocksDiffer Then
            SetupUpdateClockButton.BackColor = ButtonHighlightColor
        Else
            SetupUpdateClockButton.BackColor = Control.DefaultBackColor
            SetupUpdateClockButton.UseVisualStyleBackColor = True
        End If
    End Sub

    Private Sub CheckSiteIdentsMatch()
        ' Compares the probe's site text directly with the text in the box.
        IdentsDiffer = ProbeSiteIdent <> SetupUserSiteIdentVal.Text
        If IdentsDiffer Then
            SetupUpdateSiteIdentButton.BackColor = ButtonHighlightColor
        Else
            SetupUpdateSiteIdentButton.BackColor = Control.DefaultBackColor
            SetupUpdateSiteIdentButton.UseVisualStyleBackColor = True
        End If
    End Sub

    ''' <summary>
    ''' An all-zero position form is treated as no position (Nothing), so it matches a probe with no
    ''' stored position; a zero on one side only counts as different.
    ''' </summary>
    Private Sub CheckSitePositionsMatch()
        Dim UserAltUsing As Integer?
        Dim UserLatUsing As Integer? = Nothing
        Dim UserLonUsing As Integer? = Nothing
        ' Latitude and longitude are in ten-thousandths of a minute, so degrees are multiplied by
        ' 600000. For example, 51° 30' .5000 gives 30,600,000 + 300,000 + 5,000 = 30,905,000.
        If SetupUserSiteLatDeg.Value <> 0 OrElse SetupUserSiteLatMin.Value <> 0 OrElse SetupUserSiteLatFracMin.Value <> 0 OrElse _
           SetupUserSiteLonDeg.Value <> 0 OrElse SetupUserSiteLonMin.Value <> 0 OrElse SetupUserSiteLonFracMin.Value <> 0 OrElse _
           SetupUserSiteAltVal.Value <> 0 _
        Then
            ' Store the user's chosen site latitude & longitude numbers in units of 10,000ths of a minute
            UserLatUsing = Convert.ToInt32(SetupUserSiteLatDeg.Value) * 600000 + Convert.ToInt32(SetupUserSiteLatMin.Value) * 10000 + Convert.ToInt32(SetupUserSiteLatFracMin.Value)
            ' Southern latitudes and western longitudes are stored as negative values.
            If CType(SetupUserSiteLatHemi.SelectedItem, String) = "S" Then UserLatUsing = -UserLatUsing
            UserLonUsing = Convert.ToInt32(SetupUserSiteLonDeg.Value) * 600000 + Convert.ToInt32(SetupUserSiteLonMin.Value) * 10000 + Convert.ToInt32(SetupUserSiteLonFracMin.Value)
            If CType(SetupUserSiteLonHemi.SelectedItem, String) = "W" Then UserLonUsing = -UserLonUsing
            UserAltUsing = Convert.ToInt32(SetupUserSiteAltVal.Value)
        End If
        ' Nullable.Equals treats two Nothing values as equal and Nothing against any number as
        ' different.
        PositionsDiffer = Not Nullable.Equals(Of Integer)(ProbeSiteLat, UserLatUsing) OrElse Not Nullable.Equals(Of Integer)(ProbeSiteLon, UserLonUsing) OrElse Not Nullable.Equals(Of Integer)(ProbeSiteAlt, UserAltUsing)
        If PositionsDiffer Then
            SetupUpdateSitePosButton.BackColor = ButtonHighlightColor
        Else
            SetupUpdateSitePosButton.BackColor = Control.DefaultBackColor
            SetupUpdateSitePosButton.UseVisualStyleBackColor = True
        End If
    End Sub

    ''' <summary>
    ''' The user's interval, start and duration are compared with the probe's values. A difference
    ''' in any of them highlights the logging update button.
    ''' </summary>
    Private Sub CheckLogConfigsMatch()
        ' Get the trio of new log configuration settings that the user has chosen, for comparison to the probe's log configuration...
        ' Work out the log interval total in tenths of a second, to be comparable to the value in LogInterval.
        Dim userLI As Integer = Convert.ToInt32(SetupUserLogIntHrs.Value * 36000 + SetupUserLogIntMins.Value * 600 + SetupUserLogIntSecs.Value * 10)
        ' Work out the log start date and time
        Dim userLS As DateTime? = Nothing
        ' Without a schedule the start stays Nothing and is left out of the comparison, so only
        ' the interval and duration can differ.
        If SetupUserLogSchedButton.Checked Then userLS = CombineDateTime(SetupUserLogStartDateVal.Value, SetupUserLogStartTimeVal.Value)
        ' For example, 1 h 0 m 0.5 s gives an interval of 36005 tenths.
        Dim userLD As Integer = Convert.ToInt32(SetupUserLogDurVal.Value)
        ' Ready for comparison to the probe's values.
        LogConfigsDiffer = ProbeLogInterval <> userLI OrElse (userLS.HasValue AndAlso Not Nullable.Equals(Of DateTime)(ProbeLogStart, userLS)) OrElse ProbeLogDuration <> userLD
        If LogConfigsDiffer Then
            SetupUpdateLoggingButton.BackColor = ButtonHighlightColor
        Else
            SetupUpdateLoggingButton.BackColor = Control.DefaultBackColor
            SetupUpdateLoggingButton.UseVisualStyleBackColor = True
        End If
    End Sub

End Class
