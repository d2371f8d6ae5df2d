Option Infer On

Imports LeveLink.LeveLineComms

Partial Public Class MainForm
  Inherits Form

  Private Delegate Sub EnableFileButtonsDelegate()

  ' Finish a log upload: close the port, restore the UI and show the uploaded data.
  Private Sub GetLogWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles GetLogWorker.RunWorkerCompleted
    ProbeIsBaro = False
    SerPort.Close()
    ' CInt of a missing result is 0, so a worker that sets no result counts as success.
    If e.Error Is Nothing AndAlso CInt(e.Result) <> 0 Then
      MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If
    UploadProgressText.Visible = False
    UploadProgressBar.Visible = False
    UploadAbortButton.Visible = False
    UploadAbortButton.Enabled = False
    EnableConnectButtons()
    '
    ' Show the uploaded data.
    Dim oldCursor As Cursor = Me.Cursor
    Me.Cursor = Cursors.WaitCursor
    UploadDataBindingSource.ResetBindings(False)
    UploadDataGrid.ClearSelection()
    UploadDataChart.DataBind()
    UploadDataChart.ChartAreas("PressChartArea").AxisX.ScaleView.ZoomReset(0)
    UploadDataChart.ChartAreas("TempChartArea").AxisY.ScaleView.ZoomReset(0)
    UploadDataChart.ChartAreas("PressChartArea").AxisY.ScaleView.ZoomReset(0)
    If ProbeIsBaro Then
      UploadDataChart.ChartAreas("ECChartArea").AxisY.ScaleView.ZoomReset(0)
    End If
    Me.Cursor = oldCursor
    EnableFileButtons.Invoke()
    LevelCheckBaroOptions()
    ' Applying levels needs at least one water log entry.
    If WaterLog.Entries.Count <> 0 Then
      LevelApplyButton.Enabled = True
    End If
    ' A worker's error is rethrown only once the port is closed and the UI restored.
    If e.Error IsNot Nothing Then
      Throw e.Error
    End If
  End Sub

  ' Verify that the probe is a LeveLine on the right COM port.
  Private Function DetectProbe() As Boolean
    '
    Dim Detected, PcProtocolActive As Boolean
    Dim ProbeMeterInd As Char
    '
    Dim ComNr As String
    For Each ComNr In GetUSBSerialPorts()
      Try
        ' Open the selected port.
        SerPort.PortName = ComNr
        SerPort.Open() ' <<== May raise non-trappable IO error: by design, can't do anything about it
      Catch
        ' A port that cannot be opened, for example one already in use, is skipped.
        Continue For
      End Try
      Try
        ' Verify that the probe responds as a LeveLine on this port.
        ' First try this for a probe with SDI-12 interface;
        ' this is much faster than at PC ASCII level.
        ' We therefore first try at SDI-12 level, with full serial number protocol
        ' (response and parameters).
        LeveLine.SetSdi12Params()
        ' A TimeoutException here means no SDI-12 answer and leads to the PC protocol test. Any
        ' other exception skips the port without trying the PC protocol.
        LeveLine.Sdi12SendIdent(ProbeSerNr, ProbeMeterInd, ProbeFwVer)
      Catch TimExc As TimeoutException
        ' This port did not respond to SDI-12 communication.
        ' Now test for a probe with PC interface.
        Try
          LeveLine.SetPcParams() ' <<== May raise non-trappable IO error: by design, can't do anything about it
          LeveLine.PcGetSerialNr(ProbeSerNr, ProbeMeterInd, ProbeFwVer)
          ' Marks the PC protocol as already active, so the SDI-12 switch below is skipped.
          PcProtocolActive = True
        Catch
          ' This port did not respond to Pc interface communication either.
          ' Probably a different serial instrument.
          SerPort.Close()
          Continue For
        End Try
      Catch
        ' Any other error: skip this port.
        SerPort.Close()
        Continue For
      End Try
      '
      ' We now have a responding probe on this port.
      Detected = True
      ' The first responding port wins and stays open; later ports are not tried.
      Exit For
    Next ComNr
    '
    ' Abort if we didn't find a LeveLine.
    If Not Detected Then Return False
    '
    ' Now that we know it's LeveLine probe:
    ' switch a probe that answered over SDI-12 to the PC protocol.
    If Not PcProtocolActive Then
      Try
        ' The switch command goes out while the port still has SDI-12 settings; only then are the
        ' PC settings applied.
        LeveLine.Sdi12SetPcProtocol()
        LeveLine.SetPcParams()
      Catch
        SerPort.Close()
        ' A probe that answered but could not be switched counts as not detected.
        Return False
      End Try
    End If
    '
    ' Determine the probe type from the identification.
    MeterDetected = (ProbeMeterInd <> "0"c)
    ' Both flags need a serial number of at least eight characters and cannot both be true. A
    ' probe with a nonzero eighth character and a first character below "1" gets neither flag.
    ProbeIsEC = (ProbeSerNr.Chars(7) <> "0"c) And (((ProbeSerNr.Chars(4) >= "7"c) Or (ProbeSerNr.Chars(0) > "1"c)))
    ProbeIsEco = (ProbeSerNr.Chars(7) <> "0"c) And (ProbeSerNr.Chars(4) < "7"c) And (ProbeSerNr.Chars(0) = "1"c)
    '
    ' Success.
    Return True
  End Function

  ' Get the sensor type for the LeveLine probe on the selected port.
  Private Sub GetSensorType()
    Dim RawSensorType As String = Nothing
    LeveLine.PcGetSensorType(RawSensorType)
    ' The reply must be non-empty, or this throws before the empty check below.
    ProbeIsGauge = (RawSensorType.Chars(0) = "G"c)
    ' Only the exact code "A001" marks a baro probe.
    ProbeIsBaro = RawSensorType = "A001"
    ' Every leading "A", "G" and "0" is stripped, so "A001" becomes "1" and "G010" becomes "10". A
    ' code made only of these characters leaves an empty string.
    SensorType = RawSensorType.TrimStart("A"c, "G"c, "0"c)

    If SensorType.Length = 0 Then
      ' Empty sensor type.
      DepthRating = "Unknown"
      SensorType = "Unknown"
    Else
      ' Throws FormatException if anything non-numeric is left after trimming.
      Dim NomDepth As Integer = Convert.ToInt32(SensorType) 'in bar
      ' For example, "A003" gives depth "20 m" and type "3 bar absolute", "G003" gives "30 m" and
      ' "3 bar gauge", and "A010" gives "100 m".
      If ProbeIsBaro Then
        ' Baro probes have no depth rating; use 0 instead of nominal depth of 10m.
        DepthRating = "0 m"
      ElseIf Not ProbeIsGauge AndAlso NomDepth < 5 Then
        ' Piezo probes have nominal depth one rating lower than nom pressure.
        DepthRating = (NomDepth - 1).ToString & "0 m"
      Else
        ' Pressure probes have nominal pressure in depth, ie 1 rating higher.
        DepthRating = SensorType & "0 m"
      End If
      '
      ' Add bar and absolute/gauge to string.
      SensorType = SensorType & " bar " & If(RawSensorType.Chars(0) = "A"c, "absolute", "gauge")
    End If

  End Sub

  ' Retrieve the site position settings for the given LeveLine probe from the PC form.
  Private Sub SetSitePos()
    '
    ' If all position entries are 0, flag that they are unknown.
    If SetupUserSiteLatDeg.Value = 0 AndAlso
        SetupUserSiteLatMin.Value = 0 AndAlso
        SetupUserSiteLatFracMin.Value = 0 AndAlso
        SetupUserSiteLonDeg.Value = 0 AndAlso
        SetupUserSiteLonMin.Value = 0 AndAlso
        SetupUserSiteLonFracMin.Value = 0 AndAlso
        SetupUserSiteAltVal.Value = 0 Then
      ' Sending Nothing for all three marks the position unknown. A site at exactly 0° 0' with
      ' altitude 0 therefore cannot be stored as a real position.
      LeveLine.PcSetSitePos(Nothing, Nothing, Nothing)
      Exit Sub
    End If
    '
    ' Convert valid LatLon entries to 1/10000 minutes and altitude in metres.
    Dim UserLat As Integer? = CInt(SetupUserSiteLatDeg.Value) * 600000 _
                               + CInt(SetupUserSiteLatMin.Value) * 10000 _
                               + CInt(SetupUserSiteLatFracMin.Value)
    ' One degree is 600000 units and one minute is 10000. So 52° 21' with fraction entry 5000
    ' gives 31415000. Any selection other than "S" leaves the value positive.
    If CStr(SetupUserSiteLatHemi.SelectedItem) = "S" Then UserLat = -UserLat

    Dim UserLon As Integer? = CInt(SetupUserSiteLonDeg.Value) * 600000 _
                               + CInt(SetupUserSiteLonMin.Value) * 10000 _
                               + CInt(SetupUserSiteLonFracMin.Value)
    If CStr(SetupUserSiteLonHemi.SelectedItem) = "W" Then UserLon = -UserLon

    Dim UserAlt As Integer? = CInt(SetupUserSiteAltVal.Value)
    LeveLine.PcSetSitePos(UserLat, UserLon, UserAlt)
  End Sub

  ' Retrieve the logging settings for the given LeveLine probe from the PC form.
  Private Sub SetLoggingConfig()
    ' The interval is in tenths of a second: 1 h 30 min 15 s gives 36000 + 18000 + 150 = 54150.
    Dim userLogInterval As Integer = CInt(SetupUserLogIntHrs.Value * 36000D _
                                         + SetupUserLogIntMins.Value * 600D _
                                         + SetupUserLogIntSecs.Value * 10D)
    Dim userLogStart As Date? = Nothing
    If SetupUserLogSchedButton.Checked Then userLogStart = CombineDateTime(SetupUserLogStartDateVal.Value, SetupUserLogStartTimeVal.Value)
    Dim userLogDur As Integer = CInt(SetupUserLogDurVal.Value)
    LeveLine.PcSetLogInterval(userLogInterval)
    LeveLine.PcSetLogStartDateTime(userLogStart)
    LeveLine.PcSetLogDuration(userLogDur)
  End Sub

  ' Get the logging settings for the given LeveLine probe from the probe and echo into the PC form.
  Private Sub GetLoggingConfig()
    '
    ' We can't take for granted that the probe has a decent start date, 
    ' so what we do depends on results from the probe.
    LeveLine.PcGetLogInterval(ProbeLogInterval)
    LeveLine.PcGetLogStartDateTime(ProbeLogStart)
    LeveLine.PcGetLogDuration(ProbeLogDuration)
    '
    ' We can't select Event logging separately, 
    ' so we set the Scheduled flag on decent start date.
    Scheduled = ProbeLogStart.HasValue
    '
    ' Enable display of Logger end date if start and duration are part of a decent date.
    If ProbeLogStart.HasValue AndAlso ProbeLogDuration = 0 Then
      ProbeLogEnd = Nothing
    Else
      ' Duration counts hours, so a start at 08:00 with duration 48 ends two days later at 08:00.
      ' With no start date the sum is Nothing, so no end is shown.
      ProbeLogEnd = ProbeLogStart + New TimeSpan(ProbeLogDuration, 0, 0)
    End If
  End Sub

  ' Retrieve and send one set of event parameters for the given LeveLine probe.
  Private Sub SetEventConfig()
    Dim userEventInterval As Integer
    If SetupUserEventActiveCheckBox.Checked AndAlso (SetupUserPressLimitCheckBox.Checked OrElse
                                                     SetupUserTempLimitCheckBox.Checked OrElse
                                                     SetupUserSALLimitCheckBox.Checked) Then
      ' This uses the same tenths-of-a-second scale as the log interval. An interval of 0 switches
      ' event logging off, which happens when events are inactive or no limit is ticked.
      userEventInterval = CInt(SetupUserEventIntHrs.Value * 36000D _
                             + SetupUserEventIntMins.Value * 600D _
                             + SetupUserEventIntSecs.Value * 10D)
    Else
      userEventInterval = 0
    End If
    LeveLine.PcSetEventInterval(userEventInterval)

    ' 3.5.2: Do not send event limits to EC probes: the SetEventLimits command
    ' does not allow for a salinity limit.
    If userEventInterval <> 0 And Not ProbeIsEC Then
      Dim userEventPressLimit As Double = If(
        SetupUserPressLimitCheckBox.Checked,
        UserPressLimit,
        0D) 'disable press limit
      Dim userEventTempLimit As Double = If(
        SetupUserTempLimitCheckBox.Checked,
        UserTempLimit,
        0D) 'disable temp limit 
      ' The temperature limit goes first and pressure second. A limit of 0 disables that limit.
      LeveLine.PcSetEventLimits(userEventTempLimit, userEventPressLimit)
    End If
    'EC Probe Only
    If userEventInterval <> 0 And ProbeIsEC Then
      Dim userEventPressLimit As Double = If( _
        SetupUserPressLimitCheckBox.Checked, _
        UserPressLimit, _
        0D) 'disable press limit 
      ' The salinity limit is read from the temperature limit entry, which the salinity checkbox
      ' enables.
      Dim userEventSALLimit As Double = If( _
        SetupUserSALLimitCheckBox.Checked, _
        UserTempLimit, _
        0D) 'disable salinity limit 
      LeveLine.PcSetEventLimits(userEventSALLimit, userEventPressLimit)
    End If
  End Sub

  ' Get the status of a LeveLine probe.
  Private Sub GetProbeStatus()
    LeveLine.PcGetStatus(LogEntryCount, BattLife, Logging)
    '
    ' Generate log free amount assuming a big memory and no rev=5 probleme.
    LogEntryCountStr = LogEntryCount.ToString("N0")
    '
    Dim LogFree As Integer = If(ProbeIsEco OrElse ProbeIsBaro, 150000, 500000)
    ' Capacity is 150000 entries for Eco and baro probes and 500000 otherwise, and free space
    ' stops at 0. An Eco probe holding 120000 entries shows 30,000 free.
    If LogEntryCount <= LogFree Then LogFree -= LogEntryCount Else LogFree = 0
    '
    LogFreeStr = LogFree.ToString("N0") 'String
    BattLifeStr = BattLife.ToString("F1") & "%" 'gets battery life of probe in %

  End Sub

  ' Retrieve one log entry from a LeveLine probe.
  Private Function GetLogEntry(ByVal entryNr As Integer) As PressEntry
    '
    ' Get data for a single log entry.
    Dim LogIsMeasure As Boolean, LogTime As DateTime, LogTemp, LogPress, LogEC As Double, LogEvent As Boolean
    ' A detected meter always uses the EC entry format, whatever ProbeIsEC says. Probes without a
    ' meter and without EC leave EC at 0.
    If Not (MeterDetected) Then
      'only press, temp and event 
      If Not (ProbeIsEC) Then
        LeveLine.PcGetLogEntry(entryNr, LogIsMeasure, LogTime, LogTemp, LogPress, LogEvent)
      End If
      'press, temp, EC and event
      If ProbeIsEC Then
        LeveLine.PcGetECLogEntry(entryNr, LogIsMeasure, LogTime, LogTemp, LogPress, LogEvent, LogEC)
      End If
    End If
    If MeterDetected Then 'press, temp, EC and event
      LeveLine.PcGetECLogEntry(entryNr, LogIsMeasure, LogTime, LogTemp, LogPress, LogEvent, LogEC)
    End If
    '
    ' Return the log entry.
    Return New PressEntry(LogTime, LogTemp, LogPress, LogEvent, LogEC)
  End Function

  ' Retrieve a block of log entries from a LeveLine probe.
  Private Function GetLogEntries(ByVal entryNr As Integer) As List(Of PressEntry)
    '
    ' Create a list of log entries to be returned.
    Dim LogEntries As New List(Of PressEntry)()
    '
    ' Get the next 8 (modulo 4096) entries as a block.
    ' We generally get less because we only want and get actual measurements.
    ' The array dimensions are one higher than the number of entries retrieved at once.
    Dim LogMeasures(LogEntriesPerBlock) As Boolean, LogTimes(LogEntriesPerBlock) As DateTime, _
    LogTemps(LogEntriesPerBlock), LogPresses(LogEntriesPerBlock) As Double, LogEvents(LogEntriesPerBlock) As Boolean, _
    LogECs(LogEntriesPerBlock) As Double
    '
    If Not MeterDetected Then
      If Not ProbeIsEC Then LeveLine.PcGetLogEntries(entryNr, LogMeasures, LogTimes, LogTemps, LogPresses, LogEvents)
      If ProbeIsEC Then LeveLine.PcGetECLogEntries(entryNr, LogMeasures, LogTimes, LogTemps, LogPresses, LogEvents, LogECs)
    End If
    If MeterDetected Then LeveLine.PcGetECLogEntries(entryNr, LogMeasures, LogTimes, LogTemps, LogPresses, LogEvents, LogECs)

    For i As Integer = 0 To LogEntriesPerBlock - 1
      ' Entries not flagged as measurements are dropped, so a block yields 0 to 8 entries. Only
      ' indices 0 to 7 are read.
      If LogMeasures(i) Then LogEntries.Add(New PressEntry(LogTimes(i), LogTemps(i), LogPresses(i), LogEvents(i), LogECs(i)))
    Next i
    Return LogEntries
  End Function

  ' Get a list of the USB serial ports in the PC.
  Private Function GetUSBSerialPorts() As List(Of String)
    '
    ' Create a list of port names to be returned.
    Dim ComNrs As New List(Of String)()
    '
    ' Query WMI to obtain currently available USB serial ports (virtual and real).
    Dim searcher As New Management.ManagementObjectSearcher("\root\CIMV2", "SELECT * FROM Win32_PnPEntity WHERE Description = ""USB Serial Port"" AND Status = ""OK""")
    ' Only devices whose description is exactly "USB Serial Port" and whose status is OK are
    ' listed, so other adapters are never probed.
    For Each usb As Management.ManagementObject In searcher.Get()
      ' Add the port found to the list.
      ' Port name is of the form "USB Serial Port (COMxx)" for registered USB ports;
      ' return the pure port number in the list for efficiency.
      Dim deviceName As String = usb("Name").ToString()
      ' "USB Serial Port (" is 17 characters, so "USB Serial Port (COM7)" yields "COM7", the form
      ' SerialPort.PortName takes.
      If deviceName.StartsWith("USB Serial Port (") Then ComNrs.Add(deviceName.Substring(17, deviceName.LastIndexOf(")"c) - 17))
    Next
    '
    ' Return the list.
    Return ComNrs
  End Function

  ' Combine a separately set up date and time into one DateTime value
  Private Function CombineDateTime(ByVal d As Date, ByVal t As Date) As Date
    ' Seconds are kept and milliseconds dropped, and the result has unspecified Kind.
    Return New Date(d.Year, d.Month, d.Day, t.Hour, t.Minute, t.Second)
  End Function

  '
  ' UI related.
  '
  ' Data grid columns for EC use EC units in their headings;
  ' update their heading when a conductivity unit is selected.
  Private Sub Setup_EC_REF_Val_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Setup_EC_REF_Val.SelectedIndexChanged
    '
    'Chart Unit Index passed onto the My.Settings.Default property for saving when the program closes
    My.Settings.ECUnits = Setup_EC_REF_Val.SelectedIndex

    ' Adjust column headings.
    'EC values
    If Setup_EC_REF_Val.SelectedIndex = 0 Then
      ' Indices 0, 1 and 2 mean 25°C, 20°C and absolute. Any other index, such as -1, leaves
      ' headings and titles unchanged but is still saved.
      WaterECColumn.HeaderText = "EC (uS 25°C)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 1 Then
      WaterECColumn.HeaderText = "EC (uS 20°C)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 2 Then
      WaterECColumn.HeaderText = "EC (uS ABS)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 0 Then
      LevelECColumn.HeaderText = "EC (uS 25°C)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 1 Then
      LevelECColumn.HeaderText = "EC (uS 20°C)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 2 Then
      LevelECColumn.HeaderText = "EC (uS ABS)"
    End If

    ' Adjust chart axis title.
    If Setup_EC_REF_Val.SelectedIndex = 0 Then
      WaterDataChart.ChartAreas("ECChartArea").AxisY.Title = "EC (uS 25°C)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 1 Then
      WaterDataChart.ChartAreas("ECChartArea").AxisY.Title = "EC (uS 20°C)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 2 Then
      WaterDataChart.ChartAreas("ECChartArea").AxisY.Title = "EC (uS ABS)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 0 Then
      LevelDataChart.ChartAreas("ECChartArea").AxisY.Title = "EC (uS 25°C)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 1 Then
      LevelDataChart.ChartAreas("ECChartArea").AxisY.Title = "EC (uS 20°C)"
    End If
    If Setup_EC_REF_Val.SelectedIndex = 2 Then
      LevelDataChart.ChartAreas("ECChartArea").AxisY.Title = "EC (uS ABS)"
    End If

    ' Show the updated axis title.
    Dim oldCursor As Cursor = Me.Cursor
    Me.Cursor = Cursors.WaitCursor
    ' Rebinding is what makes the new axis titles appear.
    WaterDataChart.DataBind()
    LevelDataChart.DataBind()
    Me.Cursor = oldCursor

  End Sub

  Private Sub SetupLastECCalVal_TextChanged(sender As Object, e As EventArgs) Handles SetupLastECCalVal.TextChanged

  End Sub

  Private Sub SetupCalECButton_Click(sender As Object, e As EventArgs) Handles SetupCalECButton.Click
    If Not Connected Then Exit Sub

    ' Conductivity calibration.
    EC_cal_flag = 0
    Dim ans As DialogResult = DialogResult.None
    '
    ' First check if conditions are right.
    If EC_trend <> 0 Or Temp_trend <> 0 Then
      'electrical conductance (RE: EC) trend OR temperature trend is not stable
      MessageBox.Show(UnstableWarnMsg, "Stability Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If
    '
    If ProbeEC < 10 Or ProbeEC > 99999 Or ProbeTemp > 40 Or ProbeTemp < 5 Then
      'sanity check (sanity check = basic check that data is reasonable)
      'ProbeEC > 99999 OR ProbeEC < 10 OR ProbeTemp > 40°C OR ProbeTemp < 5°C
      MessageBox.Show(RangeWarnMsg, "Calibration Range Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If
    '
    ' Has the probe reported odd results?
    ' Perform a sanity check and let user decide.
    If Convert.ToDouble(SetupLastECSTDVal.Value) > ProbeEC * 1.5 _
    Or Convert.ToDouble(SetupLastECSTDVal.Value) < ProbeEC * 0.5 Then
      'SetupLastECSTDVal.Value = entered LAST EC_val reported by the probe
      'ProbeEC=probe EC value reported
      ans = MessageBox.Show(ValueWarnMsg, "Sanity Check Failed", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
      ' Reached when the standard lies outside 0.5 to 1.5 times the probe reading, for example
      ' outside 500 to 1500 for a reading of 1000. Cancel stops without calibrating.
      If ans = Windows.Forms.DialogResult.Cancel Then Exit Sub
    End If
    '
    ' Perform EC calibration if all is well.
    If EC_trend = 0 And _
       Temp_trend = 0 And _
       ProbeEC >= 10 And ProbeEC <= 99999 And _
       ProbeTemp >= 5 And ProbeTemp <= 40 Then
      ans = MessageBox.Show(CalECWarnMsg, "Calibrate EC", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
      If ans = Windows.Forms.DialogResult.Cancel Then Exit Sub
      '
      ' Send EC calibration command; on error, abort to disconnected state.
      Try
        ' The standard is rounded to an integer, and the time sent is the user's date and time
        ' plus one second.
        LeveLine.PcCalEC(CInt(SetupLastECSTDVal.Value), CombineDateTime(SetupUserDateVal.Value, SetupUserTimeVal.Value) + New TimeSpan(0, 0, 1))
      Catch InvOpExc As InvalidOperationException
        ' Only these three exception types lead to the disconnected state; any other exception
        ' propagates.
        GoTo CommsError
      Catch TimExc As TimeoutException
        GoTo CommsError
      Catch IrExc As InvalRespException
        GoTo CommsError
      End Try
    End If
    EC_cal_flag = 1
    MessageBox.Show(CalECDoneMsg, "Calibrate EC", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Exit Sub

    ' Get a comms error, return to disconnected state.
CommsError:
    SetupTabDisconnect()
    MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    EnableConnectButtons()
  End Sub

  Private Sub SetupUserSALLimitCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SetupUserSALLimitCheckBox.CheckedChanged
    If SetupUserSALLimitCheckBox.Checked Then
      ' The temperature limit entry also serves as the salinity limit entry in SetEventConfig, so
      ' it follows this checkbox.
      SetupUserTempLimitVal.Enabled = True
      SetupUserTempLimitUnits.Enabled = True
    Else
      SetupUserTempLimitVal.Enabled = False
      SetupUserTempLimitUnits.Enabled = False
    End If
    If Connected Then CheckEventConfigsMatch()
  End Sub

  Private Sub LevelTabPage_Click(sender As Object, e As EventArgs) Handles LevelTabPage.Click

  End Sub

  Private Sub WaterTabPage_Click(sender As Object, e As EventArgs) Handles WaterTabPage.Click

  End Sub

  Private Sub SetupProbeSALVal_TextChanged(sender As Object, e As EventArgs) Handles SetupProbeSALVal.TextChanged

  End Sub

  Private Sub LevelDataChart_Click(sender As Object, e As EventArgs) Handles LevelDataChart.Click

  End Sub

  Private Sub SetupResetButton_Click(sender As Object, e As EventArgs) Handles SetupResetButton.Click
    If Not Connected Then Exit Sub
    '
    ' Empty the probe memory.
    If MessageBox.Show(ResetWarnMsg, "Reset LeveLine", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub
    Try
      LeveLine.PcReset()
      ' Refreshes entry count and free space after the memory is emptied.
      GetProbeStatus()
    Catch InvOpExc As InvalidOperationException
      GoTo CommsError
    Catch TimExc As TimeoutException
      GoTo CommsError
    Catch IrExc As InvalRespException
      GoTo CommsError
    End Try
    ' A successful reset also disconnects, so the user must reconnect.
    SetupTabDisconnect()
    EnableConnectButtons()
    Exit Sub
    '
    ' Reset error, go to not-connected state.
CommsError:
    SetupTabDisconnect()
    MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    EnableConnectButtons()
  End Sub

End Class
