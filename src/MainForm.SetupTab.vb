Partial Public Class MainForm
  Inherits System.Windows.Forms.Form

#Region " Setup Tab Methods "

  Private Sub SetupUpdateClockButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUpdateClockButton.Click
    If Not Connected Then
      Exit Sub
    End If
    Try
      ' Presumably at the time this button was pressed the user clock will be ahead of the probe clock.
      ' To allow for the time it will take to set the probe clock, add a second to it on setting.
      LeveLine.PcSetDateTime(CombineDateTime(SetupUserDateVal.Value, SetupUserTimeVal.Value) + New TimeSpan(0, 0, 1))
      ' Read the clock back so the display shows what the probe holds, not what was sent.
      LeveLine.PcGetDateTime(ProbeClock)
    Catch ex As InvalidOperationException
      ' All three exception types lead to the same handling: drop the link and tell the user.
      GoTo CommsError
    Catch ex As TimeoutException
      GoTo CommsError
    Catch ex As LeveLineComms.InvalRespException
      GoTo CommsError
    End Try
    SetupTabShowProbeClock()
    ' Resetting BackColor and UseVisualStyleBackColor together gives the button its normal themed
    ' look again.
    SetupUpdateClockButton.BackColor = SystemColors.Control
    SetupUpdateClockButton.UseVisualStyleBackColor = True
    ' Clocks match again now.
    ClocksDiffer = False
    Exit Sub
' Disconnect runs before the modal message box. The message box keeps pumping messages, so timer
' ticks can fire while it is open; with Connected already False they stop polling the closed port.
CommsError:
    ' If there are communication problems with the link to the probe go to the disconnected state and inform the user.
    SetupTabDisconnect()
    MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    EnableConnectButtons()
  End Sub

  Private Sub SetupUpdateSiteIdentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUpdateSiteIdentButton.Click
    If Not Connected Then
      Exit Sub
    End If
    Try
      LeveLine.PcSetSiteIdent(SetupUserSiteIdentVal.Text)
      LeveLine.PcGetSite(ProbeSiteIdent, ProbeSiteLat, ProbeSiteLon, ProbeSiteAlt)
    Catch ex As InvalidOperationException
      GoTo CommsError
    Catch ex As TimeoutException
      GoTo CommsError
    Catch ex As LeveLineComms.InvalRespException
      GoTo CommsError
    End Try
    SetupTabShowSite()
    SetupUpdateSiteIdentButton.BackColor = SystemColors.Control
    SetupUpdateSiteIdentButton.UseVisualStyleBackColor = True
    IdentsDiffer = False
    Exit Sub
CommsError:
    SetupTabDisconnect()
    MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    EnableConnectButtons()
  End Sub

  Private Sub SetupUpdateSitePosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUpdateSitePosButton.Click
    If Not Connected Then
      Exit Sub
    End If
    Try
      SetSitePos()
      LeveLine.PcGetSite(ProbeSiteIdent, ProbeSiteLat, ProbeSiteLon, ProbeSiteAlt)
    Catch ex As InvalidOperationException
      GoTo CommsError
    Catch ex As TimeoutException
      GoTo CommsError
    Catch ex As LeveLineComms.InvalRespException
      GoTo CommsError
    End Try
    SetupTabShowSite()
    SetupUpdateSitePosButton.BackColor = SystemColors.Control
    SetupUpdateSitePosButton.UseVisualStyleBackColor = True
    PositionsDiffer = False
    Exit Sub
CommsError:
    SetupTabDisconnect()
    MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    EnableConnectButtons()
  End Sub

  Private Sub SetupUpdateLoggingButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUpdateLoggingButton.Click
    If Not Connected Then
      Exit Sub
    End If
    Try
      SetLoggingConfig()
      GetLoggingConfig()
    Catch ex As InvalidOperationException
      GoTo CommsError
    Catch ex As TimeoutException
      GoTo CommsError
    Catch ex As LeveLineComms.InvalRespException
      GoTo CommsError
    End Try
    SetupTabShowLoggingConfig()
    SetupTabShowLoggingStatus()
    SetupUpdateLoggingButton.BackColor = SystemColors.Control
    SetupUpdateLoggingButton.UseVisualStyleBackColor = True
    LogConfigsDiffer = False
    Exit Sub
CommsError:
    SetupTabDisconnect()
    MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    EnableConnectButtons()
  End Sub

  Private Sub SetupStartStopLogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupStartStopLogButton.Click
    If Not Connected Then
      Exit Sub
    End If
    ' Check that the user really wants to stop logging.
    If LogButtonIsStop AndAlso MessageBox.Show(StopLogWarnMsg, "Stop Logging", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
      Exit Sub
    End If
    ' The button stays disabled until StartStopLogButtonTimer fires after the toggle below. After
    ' a comms error it stays off, because SetupTabDisconnect also stops that timer.
    SetupStartStopLogButton.Enabled = False
    Try
      ' If we are starting logging the button is labelled 'Start Logging Now' and we want to set the start to now.
      LeveLine.PcSetLogStartDateTime(If(Not LogButtonIsStop, ProbeClock, CType(Nothing, DateTime?)))
      GetLoggingConfig()
    Catch ex As InvalidOperationException
      GoTo CommsError
    Catch ex As TimeoutException
      GoTo CommsError
    Catch ex As LeveLineComms.InvalRespException
      GoTo CommsError
    End Try
    SetupTabShowLoggingConfig()
    SetupTabShowLoggingStatus()
    ' The label flips now. Because the button is disabled, the poll timer will not flip it again
    ' until the debounce timer re-enables it.
    ToggleStartStopLogButton(True)
    Exit Sub
CommsError:
    SetupTabDisconnect()
    MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    EnableConnectButtons()
  End Sub

  Private Sub SetupUpdateEventsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUpdateEventsButton.Click
    If Not Connected Then
      Exit Sub
    End If
    ' Avoid repeat of event limit config not matching drawn in SetupUserPressLimitVal_ValueChanged.
    IgnorePressLimitChange = True
    ' Round the entered limits to the nearest 0.1 mbar (Pa) to match those possible in the LeveLine.
    UserPressLimit = CInt(UserPressLimit / 0.1) * 0.1
    ' Now rounded to 0.1 mbar (Pa), set the edit box value in primary selected units to match, to prevent an infinite
    ' loop if trying to set it in the LeveLine, reading the back the limits and seeing the mismatch and reporting it to the user.
    SetupUserPressLimitVal.Value = CDec(If(ProbeIsBaro, Units.PressToSelectedUnits(UserPressLimit), Units.LevelToSelectedUnits(Units.PressLimitToLevelLimit(UserPressLimit))))
    IgnorePressLimitChange = False
    ' Same for the temperature.
    IgnoreTempLimitChange = True
    ' For example a limit of 0.46 becomes 4.6, then 5, then 0.5.
    UserTempLimit = CInt(UserTempLimit / 0.1) * 0.1
    SetupUserTempLimitVal.Value = CDec(Units.TempDiffToSelectedUnits(UserTempLimit))
    IgnoreTempLimitChange = False
    Try
      'Set both the interval and limit settings, then read them back.
      SetEventConfig()
      LeveLine.PcGetEventInterval(ProbeEventInterval)
      LeveLine.PcGetEventLimits(ProbeTempLimit, ProbePressLimit)
    Catch ex As InvalidOperationException
      GoTo CommsError
    Catch ex As TimeoutException
      GoTo CommsError
    Catch ex As LeveLineComms.InvalRespException
      GoTo CommsError
    End Try
    SetupTabShowEventConfig()
    SetupUpdateEventsButton.BackColor = SystemColors.Control
    SetupUpdateEventsButton.UseVisualStyleBackColor = True
    EventConfigsDiffer = False
    Exit Sub
CommsError:
    SetupTabDisconnect()
    MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    EnableConnectButtons()
  End Sub

  Private Sub SetupUpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUpdateTimer.Tick
    Dim OldLogging As Boolean
    ' Regardless of whether a probe is connected or not, update the user's perception of the current local 
    ' laptop clock. This is what the PC's user will want their logging checks etc. based on which come from 
    ' the probe on connection and changes through the life of the program in the probe tab's status fields.
    ' Don't allow change event to recognise this as a probe reset.
    IgnoreDateTimeChange = True
    UserRealTime = DateTime.Now
    ' The displayed user clock is the PC time plus the offset the user last set.
    SetupUserTimeVal.Value = UserRealTime + UserTimeOffset
    ' The date picker gets the same full DateTime as the time picker, so both stay consistent.
    SetupUserDateVal.Value = SetupUserTimeVal.Value
    IgnoreDateTimeChange = False
    ' Only do the following if actually connected to the probe.
    If Not Connected Then
      Exit Sub
    End If
    ' Logging flag here still from previous poll of the probe.
    OldLogging = Logging
    Try
      'Get the probe status and display the probe status information.
      LeveLine.PcGetDateTime(ProbeClock)
      ' Must read either ghost or baro flag instead of connection type char here because persistence files
      ' may have been created by earlier programs and probes may have been changed.
      If ProbeIsEC Then
        LeveLine.PcGetLiveECData(ProbeTemp, ProbePress, ProbeEC, ProbeSAL)
      End If
      If Not ProbeIsEC Then
        LeveLine.PcGetLiveData(ProbeTemp, ProbePress)
      End If
      GetProbeStatus()
    Catch ex As InvalidOperationException
      GoTo CommsError
    Catch ex As TimeoutException
      GoTo CommsError
    Catch ex As LeveLineComms.InvalRespException
      GoTo CommsError
    End Try
    ' We want to quickly show any change in config from flat in the case logging just stopped,
    ' and there has been no change in state (no re-config or set now) to show that.
    If OldLogging And Not Logging Then
      ' No "Set Now" this time, probe just stopped.
      Try
        GetLoggingConfig()
      Catch ex As InvalidOperationException
        GoTo CommsError
      Catch ex As TimeoutException
        GoTo CommsError
      Catch ex As LeveLineComms.InvalRespException
        GoTo CommsError
      End Try
      SetupTabShowLoggingConfig()
    End If
    'Display the updated values.
    SetupTabShowLoggingStatus()
    SetupTabShowProbeClock()
    SetupTabShowProbeReadings()
    SetupTabShowProbeStatus()
    ' Display EC values 
    If EC_cal_flag = 1 And ProbeIsEC Then
      Try
        SetupTabShowECCal()
      Catch ex As InvalidOperationException
        GoTo CommsError
      Catch ex As TimeoutException
        GoTo CommsError
      Catch ex As LeveLineComms.InvalRespException
        GoTo CommsError
      End Try
    End If
    ' If the start stop log button was enabled and does not match the logging status (which means logging
    ' must have started or stopped) then re-label and re-enable it and start the delay timer before it can be re-used.
    If SetupStartStopLogButton.Enabled Then CheckStartStopLogButton(True)
    Exit Sub
CommsError:
    SetupTabDisconnect()
    MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    EnableConnectButtons()
  End Sub

  ' Pixie function to set the start / stop log button to 'Start Logging Now' or 'Stop Logging Now' accordingly if
  ' the log state does not match the end which suggests we are 'Stop Logging Now'.
  ' Debounce using a timeout to allow the log start / stop activity to reach the stage flagged by a "logging" 
  ' bit setting before we let the user toggle the button back to 'Start Logging Now', so they have to wait for 
  ' the activity to finish before they can toggle it.
  Private Sub CheckStartStopLogButton(ByVal disable As Boolean)
    ' Xor is True only when the label disagrees with the probe. That is, the probe is logging
    ' while the label offers Start, or it is stopped while the label offers Stop.
    If Logging Xor LogButtonIsStop Then
      If disable Then
        SetupStartStopLogButton.Enabled = False
      End If
      ' The two parameters mean enable the timer to re-enable the button and confirm we want to swap its function's direction.
      ToggleStartStopLogButton(disable)
    End If
  End Sub

  ' Toggle the start / stop log button to 'Start Logging Now' or 'Stop Logging Now' and optionally start the 
  ' debounce timer to re-enable it after the start / stop has completed.
  Private Sub ToggleStartStopLogButton(ByVal delayEnable As Boolean)
    ' The new text is chosen from the value before the flip below; both lines must keep this
    ' order.
    SetupStartStopLogButton.Text = If(LogButtonIsStop, "Start" & vbCrLf & "Logging" & vbCrLf & "Now", "Stop" & vbCrLf & "Logging" & vbCrLf & "Now")
    If delayEnable Then
      StartStopLogButtonTimer.Enabled = True
    End If
    LogButtonIsStop = Not LogButtonIsStop
  End Sub

  Private Sub StartStopLogButtonTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartStopLogButtonTimer.Tick
    ' The timer is one-shot: it turns itself off on the first tick.
    StartStopLogButtonTimer.Enabled = False
    ' If the link dropped during the delay, the button stays disabled.
    If Connected Then
      SetupStartStopLogButton.Enabled = True
    End If
  End Sub

  Private Sub SetupTabDisconnect()
    ' The old probe type is saved before the flags are cleared, because the branch below needs it.
    ' A baro probe never also runs the EC unset.
    Dim WasBaro As Boolean = ProbeIsBaro
    Dim WasEC As Boolean = ProbeIsEC
    ProbeIsBaro = False
    ProbeIsEco = False
    ProbeIsEC = False
    If WasBaro Then
      ' Unset the possible upper level limits at default range - bit renders as lower.
      UnsetBaroIntervalLimits()
      ShowLevelLimitLabels()
      ChangeLevelLimitUnits()
    ElseIf WasEC Then
      UnsetECIntervalLimits()
    End If
    ' Clear probe data labels.
    SetupTabClearProbeData()
    SetupDisableControls()
    ' Close the serial port.
    Connected = False
    SerPort.Close()
  End Sub

  Private Sub SetupTabClearProbeData()
    ' Clear probe static data labels.
    SetupSerNrVal.Clear()
    SetupFwVerVal.Clear()
    SetupDepthRatingVal.Clear()
    SetupSensorTypeVal.Clear()
    SetupLastCalVal.Clear()
    SetupLastECCalVal.Clear()
    SetupLastECCellVal.Clear()
    SetupLogCountVal.Clear()
    SetupLogFreeVal.Clear()
    SetupBattLifeVal.Clear()

    ' Clear probe changing data labels.
    SetupProbePressVal.Clear()
    SetupProbeTempVal.Clear()
    SetupProbeECVal.Clear()
    SetupProbeSALVal.Clear()
    SetupProbeTimeVal.Clear()
    SetupProbeDateVal.Clear()
    SetupProbeSiteIdentVal.Clear()
    SetupProbeSiteLatVal.Clear()
    SetupProbeSiteLonVal.Clear()
    SetupProbeSiteAltVal.Clear()
    SetupProbeSiteOSGBVal.Clear()
    SetupProbeSiteUTMVal.Clear()
    SetupProbeLogIntHrs.Clear()
    SetupProbeLogIntMins.Clear()
    SetupProbeLogIntSecs.Clear()
    SetupProbeLogStatVal.Clear()
    SetupProbeLogStartTimeVal.Clear()
    SetupProbeLogStartDateVal.Clear()
    SetupProbeLogDurVal.Clear()
    SetupProbeLogEndTimeVal.Clear()
    SetupProbeLogEndDateVal.Clear()
    SetupProbeEventStatVal.Clear()
    SetupProbeEventIntHrs.Clear()
    SetupProbeEventIntMins.Clear()
    SetupProbeEventIntSecs.Clear()
    SetupProbeTempLimitVal.Clear()
    SetupProbePressLimitVal.Clear()
  End Sub

  Private Sub SetupEnableControls()
    SetupProbeStatusGroupBox.Enabled = True
    SetupProbeDataGroupBox.Enabled = True
    SetupProbeConfigGroupBox.Enabled = True
    SetupUpdateClockButton.Enabled = True
    SetupUpdateSiteIdentButton.Enabled = True
    SetupUpdateSitePosButton.Enabled = True
    SetupUpdateLoggingButton.Enabled = True
    SetupStartStopLogButton.Enabled = True
    SetupUpdateEventsButton.Enabled = True
    SetupDisconnectButton.Enabled = True

    If ProbeIsEC Then
      SetupLastECCalLabel.Enabled = True
      SetupLastECCalVal.Enabled = True
      SetupECCalSTDLabel.Enabled = True
      SetupLastECSTDVal.Enabled = True
      SetupECCellLabel.Enabled = True
      SetupLastECCellVal.Enabled = True
    End If

    If ProbeIsEC Then
      SetupProbeECLabel.Enabled = True
      SetupProbeECVal.Enabled = True
      SetupProbeECUnits.Enabled = True
      SetupProbeSALLabel.Enabled = True
      SetupProbeSALVal.Enabled = True
      SetupProbeSALUnits.Enabled = True
      Setup_EC_Ref_Label.Enabled = True
      Setup_EC_REF_Val.Enabled = True

    End If

    If Not ProbeIsEC Then
      SetupLastECCalLabel.Enabled = False
      SetupLastECCalVal.Enabled = False
      SetupECCalSTDLabel.Enabled = False
      SetupLastECSTDVal.Enabled = False
      SetupECCellLabel.Enabled = False
      SetupLastECCellVal.Enabled = False
      SetupLastECCalVal.Text = ""
      SetupLastECSTDVal.Value = 1413
      SetupLastECCellVal.Text = ""

      SetupProbeECLabel.Enabled = False
      SetupProbeECVal.Text = ""
      SetupProbeECVal.Enabled = False
      SetupProbeSALLabel.Enabled = False
      SetupProbeECUnits.Enabled = False
      SetupProbeSALVal.Text = ""
      SetupProbeSALVal.Enabled = False
      SetupProbeSALUnits.Enabled = False

      Setup_EC_Ref_Label.Enabled = False
      Setup_EC_REF_Val.Enabled = False

    End If

  End Sub

  Private Sub SetupDisableControls()
    SetupProbeStatusGroupBox.Enabled = False
    SetupProbeDataGroupBox.Enabled = False
    SetupProbeConfigGroupBox.Enabled = False
    SetupUpdateClockButton.BackColor = SystemColors.Control
    SetupUpdateClockButton.UseVisualStyleBackColor = True
    SetupUpdateClockButton.Enabled = False

    SetupUpdateSiteIdentButton.BackColor = SystemColors.Control
    SetupUpdateSiteIdentButton.UseVisualStyleBackColor = True
    SetupUpdateSiteIdentButton.Enabled = False

    SetupUpdateSitePosButton.BackColor = SystemColors.Control
    SetupUpdateSitePosButton.UseVisualStyleBackColor = True
    SetupUpdateSitePosButton.Enabled = False
    SetupUpdateLoggingButton.BackColor = SystemColors.Control
    SetupUpdateLoggingButton.UseVisualStyleBackColor = True
    SetupUpdateLoggingButton.Enabled = False

    SetupStartStopLogButton.Text = "Start" & vbCrLf & "Logging" & vbCrLf & "Now"
    ' The flag is reset together with the label so the Xor check in CheckStartStopLogButton starts
    ' from a matching state.
    LogButtonIsStop = False
    SetupStartStopLogButton.Enabled = False

    SetupUpdateEventsButton.BackColor = SystemColors.Control
    SetupUpdateEventsButton.UseVisualStyleBackColor = True
    SetupUpdateEventsButton.Enabled = False

    SetupDisconnectButton.Enabled = False
    ' Stopping the debounce timer stops it from re-enabling the start / stop button after
    ' disconnection.
    StartStopLogButtonTimer.Enabled = False


    ' Set EC calibration report fields to default values
    SetupLastECCalVal.Text = ""
    ' This is the same default that SetupTabShowECCal uses when the probe reports a standard below
    ' 10.
    SetupLastECSTDVal.Value = 1413
    SetupLastECCellVal.Text = ""


  End Sub

  Private Sub SetupTabShowProbeSensorInfo()
    SetupSerNrVal.Text = ProbeSerNr
    SetupFwVerVal.Text = ProbeFwVer
    SetupDepthRatingVal.Text = DepthRating
    SetupSensorTypeVal.Text = SensorType
    SetupLastCalVal.Text = If(PressCalDate.HasValue, PressCalDate.Value.ToShortDateString, "Not calibrated")
  End Sub

  Private Sub SetupTabShowSite()
    SetupProbeSiteIdentVal.Text = ProbeSiteIdent
    SetupProbeSiteLatVal.Text = Units.FormatLat(ProbeSiteLat)
    SetupProbeSiteLonVal.Text = Units.FormatLon(ProbeSiteLon)
    SetupProbeSiteAltVal.Text = Units.FormatAlt(ProbeSiteAlt)
    SetupProbeSiteOSGBVal.Text = OSGB.LatLonToOSGB(ProbeSiteLat, ProbeSiteLon)
    SetupProbeSiteUTMVal.Text = UTM.LatLonToUTM(ProbeSiteLat, ProbeSiteLon)
  End Sub

  Private Sub SetupTabShowLoggingConfig()
    ' ProbeLogInterval counts tenths of a second: 36000 per hour and 600 per minute. For example
    ' 37255 shows as 1 h, 02 min, 05.5 s.
    SetupProbeLogIntHrs.Text = (ProbeLogInterval \ 36000).ToString
    SetupProbeLogIntMins.Text = ((ProbeLogInterval Mod 36000) \ 600).ToString("D2")
    SetupProbeLogIntSecs.Text = ((ProbeLogInterval Mod 600) / 10).ToString("00.0")
    SetupProbeLogStartTimeVal.Text = If(ProbeLogStart.HasValue, ProbeLogStart.Value.ToLongTimeString, "Not set")
    SetupProbeLogStartDateVal.Text = If(ProbeLogStart.HasValue, ProbeLogStart.Value.ToShortDateString, "Not set")
    SetupProbeLogDurVal.Text = ProbeLogDuration.ToString
    SetupProbeLogEndTimeVal.Text = If(ProbeLogEnd.HasValue, ProbeLogEnd.Value.ToLongTimeString, "Not set")
    SetupProbeLogEndDateVal.Text = If(ProbeLogEnd.HasValue, ProbeLogEnd.Value.ToShortDateString, "Not set")
  End Sub

  Private Sub SetupTabShowEventConfig()
    ' Events count as active only with a non-zero interval and at least one non-zero limit. A zero
    ' limit is shown as "Inactive".
    If ProbeEventInterval <> 0 AndAlso (ProbeTempLimit <> 0 OrElse ProbePressLimit <> 0) Then
      SetupProbeEventStatVal.Text = "Active"
      ' This uses the same tenths-of-a-second layout as the logging interval.
      SetupProbeEventIntHrs.Text = (ProbeEventInterval \ 36000).ToString
      SetupProbeEventIntMins.Text = ((ProbeEventInterval Mod 36000) \ 600).ToString("D2")
      SetupProbeEventIntSecs.Text = ((ProbeEventInterval Mod 600) / 10).ToString("00.0")
      SetupProbePressLimitVal.Text = If(ProbePressLimit <> 0, If(ProbeIsBaro, Units.FormatPressure(ProbePressLimit), Units.FormatLevel(Units.PressLimitToLevelLimit(ProbePressLimit))), "Inactive")
      SetupProbeTempLimitVal.Text = If(ProbeTempLimit <> 0, Units.FormatTempLimit(ProbeTempLimit), "Inactive")
    Else
      SetupProbeEventStatVal.Text = "Inactive"
      SetupProbeEventIntHrs.Clear()
      SetupProbeEventIntMins.Clear()
      SetupProbeEventIntSecs.Clear()
      SetupProbePressLimitVal.Clear()
      SetupProbeTempLimitVal.Clear()
    End If
  End Sub

  Private Sub SetupTabShowProbeClock()
    SetupProbeTimeVal.Text = ProbeClock.ToLongTimeString
    SetupProbeDateVal.Text = ProbeClock.ToShortDateString
  End Sub

  Private Sub SetupTabShowProbeReadings()
    SetupProbePressVal.Text = Units.FormatPressure(ProbePress)
    SetupProbeTempVal.Text = Units.FormatTemp(ProbeTemp)
    If ProbeIsEC Then
      ' Only show EC readings if reading is not negative, which indicates an error.
      If ProbeEC < 0 Then
        SetupProbeECVal.Text = "------"
      Else
        SetupProbeECVal.Text = CStr(ProbeEC)
      End If
      If ProbeEC < 0 Then
        SetupProbeSALVal.Text = "--.--"
      Else
        SetupProbeSALVal.Text = Format(ProbeSAL, "#0.00")
      End If
      ' Only show Salinity if EC < 70000 uS
      If ProbeSAL > 70 Then
        SetupProbeSALVal.Text = "--.--"
      End If


      ' Most recent Temp reading
      ' 3 previous Temp Readings
      Temp_T4 = Temp_T3
      Temp_T3 = Temp_T2
      Temp_T2 = Temp_T1
      Temp_T1 = ProbeTemp
      Temp_trend = 0
      ' "Combine Temp and EC trends to give overall trend with stronger arrows = "++", "- -" 
      If ProbeTemp > Temp_T4 + 0.1 Then
        Temp_trend = 1
      End If

      If ProbeTemp < Temp_T4 - 0.1 Then
        Temp_trend = -1
      End If

      ' Most recent EC reading
      ' 3 previous EC Readings
      EC_T4 = EC_T3
      EC_T3 = EC_T2
      EC_T2 = EC_T1
      EC_T1 = ProbeEC
      EC_trend = 0
      ' From 100 upward the band is ±10 % of the older reading. Below 100 it is ±10 absolute. The
      ' two meet at 100, where 10 % is 10. For example 1000 then 1101 gives +1.
      If ProbeEC >= 100 Then
        If ProbeEC > EC_T4 * 1.1 Then
          EC_trend = 1
        End If

        If ProbeEC < EC_T4 * 0.9 Then
          EC_trend = -1
        End If
      End If
      If ProbeEC < 100 Then
        If ProbeEC > EC_T4 + 10 Then
          EC_trend = 1
        End If

        If ProbeEC < EC_T4 - 10 Then
          EC_trend = -1
        End If
      End If
    End If
    If Not ProbeIsEC Then
      SetupProbeECVal.Text = ""
      SetupProbeSALVal.Text = ""
    End If
  End Sub


#Region "EC Calibration Information Display"
  Private Sub SetupTabShowECCal()
    LeveLine.PcGetECCalReport(ECCalDate, Cell, Std)
    SetupLastECCalVal.Text = If(ECCalDate.HasValue, ECCalDate.Value.ToShortDateString, "Not calibrated")
    SetupLastECCellVal.Text = Format(Cell, "#0.00")
    ' A standard below 10 is replaced by 1413, so the control never shows a value under 10.
    If (Std < 10) Then
      Std = 1413
    End If
    SetupLastECSTDVal.Value = Std
    EC_cal_flag = 0
  End Sub
#End Region

  Private Sub SetupTabShowProbeStatus()
    SetupLogCountVal.Text = LogEntryCountStr
    SetupLogFreeVal.Text = LogFreeStr
    SetupBattLifeVal.Text = BattLifeStr
  End Sub

  Private Sub SetupTabShowLoggingStatus()
    If Logging Then
      SetupProbeLogStatVal.Text = "Logging"
    ElseIf Scheduled Then
      SetupProbeLogStatVal.Text = "Scheduled to start"
    Else
      SetupProbeLogStatVal.Text = "Not scheduled"
    End If
  End Sub

  Private Sub SetupUserClockVal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUserTimeVal.ValueChanged, SetupUserDateVal.ValueChanged
    ' This event is triggered by timer updates from within this module and we don't want to read it in those cases.
    If IgnoreDateTimeChange Then
      Exit Sub
    End If
    ' Offset this real-time laptop clock's time with user's time difference between the probe and the local PC but only
    ' if using the up-down fields.
    UserTimeOffset = CombineDateTime(SetupUserDateVal.Value, SetupUserTimeVal.Value) - UserRealTime
    ' Check the user time and date match the probe's just displayed copy of the probe clock.
    If Connected Then
      CheckClocksMatch()
    End If
  End Sub

  Private Sub SetupUserSiteIdentVal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUserSiteIdentVal.TextChanged
    ' Avoid loop when we iteratively removed bad characters from the content.
    If IgnoreIdentChange Then
      Exit Sub
    End If
    ' Kept are the characters from space to '}' except '$', '*' and '\'. Everything else is
    ' removed, including '~', control characters and non-ASCII.
    Dim CleanText As String = System.Text.RegularExpressions.Regex.Replace(SetupUserSiteIdentVal.Text, "[^ -#%-)+-\[\]-}]", String.Empty)
    If CleanText <> SetupUserSiteIdentVal.Text Then
      ' Changing the text moves the cursor to the end, so save the position.
      Dim OldPos As Integer = SetupUserSiteIdentVal.SelectionStart
      ' Avoid loop calling this routine again.
      IgnoreIdentChange = True
      SetupUserSiteIdentVal.Text = CleanText
      IgnoreIdentChange = False
      ' Reset the cursor position, moving it back one for the removed character.
      SetupUserSiteIdentVal.SelectionStart = OldPos - 1
    End If
    If Connected Then
      CheckSiteIdentsMatch()
    End If
  End Sub

  Private Sub SetupUserSiteLatDeg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUserSiteLatDeg.ValueChanged
    ' At poles, set the minutes to 0 and stop further entries.
    If SetupUserSiteLatDeg.Value = 90 Then
      ' Lowering Maximum below the current Value pulls the NumericUpDown value down to it. That
      ' raises ValueChanged and reaches SetupUserSitePos_Changed.
      SetupUserSiteLatMin.Maximum = 0
      SetupUserSiteLatFracMin.Maximum = 0
    Else
      ' Allow minutes values up to 59 again.
      SetupUserSiteLatMin.Maximum = 59
      ' Reset maximum 
      SetupUserSiteLatFracMin.Maximum = 9999
    End If
    If Connected Then
      CheckSitePositionsMatch()
    End If
  End Sub

  Private Sub SetupUserSiteLonDeg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUserSiteLonDeg.ValueChanged
    ' At 180 degrees, set the minutes to 0 and stop further entries.
    If SetupUserSiteLonDeg.Value = 180 Then
      SetupUserSiteLonMin.Maximum = 0
      SetupUserSiteLonFracMin.Maximum = 0
    Else
      ' Check there are no greater minutes values than 59 set for each longitude zone, e.g. if greater from 179 to 180.
      SetupUserSiteLonMin.Maximum = 59
      ' Reset maximum 
      SetupUserSiteLonFracMin.Maximum = 9999
    End If
    If Connected Then
      CheckSitePositionsMatch()
    End If
  End Sub

  Private Sub SetupUserSitePos_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupUserSiteLatHemi.SelectedIndexChanged, SetupUserSiteLonHemi.SelectedIndexChanged, SetupUserSiteLatMin.ValueChanged, SetupUserSiteLonMin.ValueChanged, SetupUserSiteLatFracMin.ValueChanged, SetupUserSiteLonFracMin.ValueChanged, SetupUserSiteAltVal.ValueChanged
    If Connected Then
      CheckSitePositionsMatch()
    End If
  End Sub

#End Region

End Class
