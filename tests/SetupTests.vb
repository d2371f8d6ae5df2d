Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' The Setup tab's jobs, each started from its control against the probe stand-in.
''' </summary>
Public Class SetupTests

    ''' <summary>
    ''' Two gauge readings: the log count reads 2, and live readings show them in turn, 1100.5 mbar
    ''' and 12.25 C first, then 1101.0 and 12.30.
    ''' </summary>
    Private Const Level As String = "2026-12-01 10:00:00,1100.50,12.25" & vbLf & "2026-12-01 10:15:00,1101.00,12.30" & vbLf
    ' An EC probe's steady readings; calibration needs four of them in a row.
    Private Const Steady As String = "2026-12-01 10:00:00,1100.00,25.00,1400" & vbLf

    ''' <summary>
    ''' Requires that connecting raised no dialog and enabled Disconnect; tests that expect a dialog
    ''' on connecting click the Connect button themselves instead.
    ''' </summary>
    Private Shared Sub Connect(ui As Ui)
        Dim shown As Integer = ui.Messages.Count
        ui.Click(ui.Form.SetupConnectButton)
        Assert.Equal(shown, ui.Messages.Count)
        Assert.True(ui.Form.SetupDisconnectButton.Enabled)
    End Sub

    '''<summary>Waits four live-reading ticks, so the trends compare readings of the probe.</summary>
    Private Shared Sub WaitForSteadyTrend(ui As Ui)
        ' Counting starts when the handler is added, so ticks that ran before this call do not
        ' count towards the four.
        Dim ticks As Integer = 0
        AddHandler ui.Form.SetupUpdateTimer.Tick, Sub() ticks += 1
        ' Four fresh ticks match the trend's comparison with the reading four ticks earlier, so
        ' stability checks after this have a reading to compare.
        ui.WaitFor(Function() ticks >= 4)
    End Sub

    <Fact>
    Public Sub ConnectOverSdi12ShowsTheProbe()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       ' The firmware 1.23 comes from the 123 that ProbeStandIn passes to the
                       ' probe; pressure and temperature are the first logged record.
                       Assert.Equal("12345670", ui.Form.SetupSerNrVal.Text)
                       Assert.Equal("1.23", ui.Form.SetupFwVerVal.Text)
                       Assert.Equal("1100.5", ui.Form.SetupProbePressVal.Text)
                       Assert.Equal("12.25", ui.Form.SetupProbeTempVal.Text)
                       ' The log count is the two CSV records, and a probe with no EC field leaves
                       ' the EC box empty.
                       Assert.Equal("2", ui.Form.SetupLogCountVal.Text)
                       Assert.Equal("Not scheduled", ui.Form.SetupProbeLogStatVal.Text)
                       Assert.Equal("", ui.Form.SetupProbeECVal.Text)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectOverThePcProtocolShowsAnECProbe()
        ' The --pc option has the probe answer in the PC protocol rather than over SDI-12.
        Using probe As New ProbeStandIn("20000071", "A010", Steady, "--pc")
            Ui.Run(Sub(ui)
                       Connect(ui)
                       Assert.Equal("1400", ui.Form.SetupProbeECVal.Text)
                       ' At 25 C, 1400 uS/cm is 0.026372 of sea water's 53087: 0.012 - 0.035304
                       ' + 0.667963 + 0.058977 - 0.004506 + 0.000292 = 0.70 PSU.
                       Assert.Equal("0.70", ui.Form.SetupProbeSALVal.Text)
                       ' EC calibration is offered once the connected probe reports EC.
                       Assert.True(ui.Form.SetupCalECButton.Enabled)
                       ' For an EC probe the label beside the temperature limit reads PSU.
                       Assert.Equal("PSU", ui.Form.SetupUserTempLimitUnits.Text)
                   End Sub)
        End Using
    End Sub

    <Theory>
    <InlineData("A001", "0 m", "1 bar absolute")>
    <InlineData("A003", "20 m", "3 bar absolute")>
    <InlineData("G003", "30 m", "3 bar gauge")>
    Public Sub SensorTypeGivesDepthRatingAndText(sensor As String, depth As String, text As String)
        ' Each data row starts its own ProbeStandIn with the same log and only the sensor code
        ' changed, so depth rating and type text follow from the code alone.
        Using probe As New ProbeStandIn("12345670", sensor, Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       Assert.Equal(depth, ui.Form.SetupDepthRatingVal.Text)
                       Assert.Equal(text, ui.Form.SetupSensorTypeVal.Text)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectRefusesAMeterAndReportsNoProbe()
        Ui.Run(Sub(ui)
                   ' With no ProbeStandIn running the port does not exist; the queued OK dismisses
                   ' the notice, and the whole message list is checked to hold just that one.
                   ui.Answer("OK")
                   ui.Click(ui.Form.SetupConnectButton)
                   Assert.Equal({"No LeveLine Probe detected." & vbCrLf & vbCrLf & "Ensure that the Probe you want to" & vbCrLf & "set up is plugged into a USB port."}, ui.Messages)
               End Sub)
        ' The last argument, indicator 1, has the device answer as a meter; the connection is
        ' refused, leaving Connect enabled and the serial port closed.
        Using probe As New ProbeStandIn("12345670", "G003", Level, "--pc", "1")
            Ui.Run(Sub(ui)
                       ui.Answer("OK")
                       ui.Click(ui.Form.SetupConnectButton)
                       Assert.StartsWith("LeveLine Meter detected.", ui.Messages.Single())
                       Assert.False(ui.Form.SetupDisconnectButton.Enabled)
                       Assert.True(ui.Form.SetupConnectButton.Enabled)
                       Assert.False(ui.Form.SerPort.IsOpen)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectAsksWhenTheScreenDiffersFromTheProbe()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       ' An ident typed on screen that differs from the probe's is what makes
                       ' Disconnect ask; No keeps the port open.
                       ui.Form.SetupUserSiteIdentVal.Text = "Well 7"
                       ui.Answer("No")
                       ui.Click(ui.Form.SetupDisconnectButton)
                       Assert.StartsWith("The Probe's configuration has not been updated.", ui.Messages.Single())
                       Assert.True(ui.Form.SerPort.IsOpen)
                       ' Yes closes the port and clears the shown probe values such as the serial
                       ' number.
                       ui.Answer("Yes")
                       ui.Click(ui.Form.SetupDisconnectButton)
                       Assert.False(ui.Form.SerPort.IsOpen)
                       Assert.Equal("", ui.Form.SetupSerNrVal.Text)
                       Assert.True(ui.Form.SetupConnectButton.Enabled)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateClockSetsTheProbeToTheUserClock()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       ' Three days ahead so the result cannot match the probe's old date by
                       ' chance; only the date part is compared, since the time moves on during
                       ' the test.
                       Dim later As DateTime = DateTime.Now.AddDays(3)
                       ui.Form.SetupUserDateVal.Value = later
                       ui.Click(ui.Form.SetupUpdateClockButton)
                       Assert.Equal(later.ToShortDateString(), ui.Form.SetupProbeDateVal.Text)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateIdentAndPositionShowWhatTheProbeNowHolds()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       With ui.Form
                           ' A "$" typed at the end is taken out again.
                           .SetupUserSiteIdentVal.Text = "Well 7"
                           .SetupUserSiteIdentVal.AppendText("$")
                           ' The Update button is highlighted until it has sent the ident.
                           Assert.Equal(Color.Yellow, .SetupUpdateSiteIdentButton.BackColor)
                           ui.Click(.SetupUpdateSiteIdentButton)
                           Assert.Equal("Well 7", .SetupProbeSiteIdentVal.Text)
                           Assert.Equal(Control.DefaultBackColor, .SetupUpdateSiteIdentButton.BackColor)
                           ' 51 deg 30.4440 min N, 0 deg 7.6680 min W, 12 m.
                           .SetupUserSiteLatDeg.Value = 51
                           .SetupUserSiteLatMin.Value = 30
                           .SetupUserSiteLatFracMin.Value = 4440
                           .SetupUserSiteLonHemi.SelectedItem = "W"
                           .SetupUserSiteLonMin.Value = 7
                           .SetupUserSiteLonFracMin.Value = 6680
                           .SetupUserSiteAltVal.Value = 12
                           ui.Click(.SetupUpdateSitePosButton)
                           ' The probe column pads longitude degrees to three digits and minutes
                           ' to two, giving 000° 07.6680'.
                           Assert.Equal("N 51° 30.4440'", .SetupProbeSiteLatVal.Text)
                           Assert.Equal("W 000° 07.6680'", .SetupProbeSiteLonVal.Text)
                           Assert.Equal("12 m", .SetupProbeSiteAltVal.Text)
                           ' Charing Cross is at TQ 300 804; the grid is reached without a datum shift.
                           Assert.Equal("TQ 299 804", .SetupProbeSiteOSGBVal.Text)
                           ' Longitude 0°07.668' W lies in UTM zone 30, which runs from 6° W to
                           ' 0°, and latitude 51.5° N in band U; the figures are easting then
                           ' northing in metres.
                           Assert.Equal("30U 699316 5710163", .SetupProbeSiteUTMVal.Text)
                       End With
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateLoggingSendsIntervalScheduledStartAndDuration()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       With ui.Form
                           ' The probe shows the interval as whole minutes and seconds to one
                           ' decimal, so 15 minutes reads 15 and 00.0.
                           .SetupUserLogIntMins.Value = 15
                           .SetupUserLogSchedButton.Checked = True
                           ' Two days ahead at 08:00 puts the start in the future, so the status
                           ' becomes Scheduled to start.
                           Dim start As DateTime = DateTime.Today.AddDays(2).AddHours(8)
                           .SetupUserLogStartDateVal.Value = start
                           .SetupUserLogStartTimeVal.Value = start
                           ' The duration is in hours: the end date shown is the start plus 48
                           ' hours.
                           .SetupUserLogDurVal.Value = 48
                           ui.Click(.SetupUpdateLoggingButton)
                           Assert.Equal("15", .SetupProbeLogIntMins.Text)
                           Assert.Equal("00.0", .SetupProbeLogIntSecs.Text)
                           Assert.Equal(start.ToShortDateString(), .SetupProbeLogStartDateVal.Text)
                           Assert.Equal(start.AddHours(48).ToShortDateString(), .SetupProbeLogEndDateVal.Text)
                           Assert.Equal("Scheduled to start", .SetupProbeLogStatVal.Text)
                       End With
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub StartThenStopLogging()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       ' Starting asks nothing; the message list checked below holds only the stop
                       ' question.
                       ui.Click(ui.Form.SetupStartStopLogButton)
                       ' The status comes from the next poll of the probe.
                       ui.WaitFor(Function() ui.Form.SetupProbeLogStatVal.Text = "Logging")
                       ' The button comes back after its debounce timer, now to stop.
                       ui.WaitFor(Function() ui.Form.SetupStartStopLogButton.Enabled)
                       Assert.StartsWith("Stop", ui.Form.SetupStartStopLogButton.Text)
                       ' OK confirms the stop question; the status returns to Not scheduled on a
                       ' later poll.
                       ui.Answer("OK")
                       ui.Click(ui.Form.SetupStartStopLogButton)
                       Assert.Equal({"Are you sure you want to stop logging data?"}, ui.Messages)
                       ui.WaitFor(Function() ui.Form.SetupProbeLogStatVal.Text = "Not scheduled")
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateEventsSendsIntervalAndLimits()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       With ui.Form
                           ' The event interval of 5 minutes is set alongside a 15-minute log
                           ' interval, and the probe shows it as 05.
                           .SetupUserLogIntMins.Value = 15
                           .SetupUserEventActiveCheckBox.Checked = True
                           .SetupUserEventIntMins.Value = 5
                           ' A level limit of 0.25 m goes to the probe as the pressure limit 25.
                           .SetupUserPressLimitVal.Value = 0.25D
                           .SetupUserTempLimitCheckBox.Checked = True
                           .SetupUserTempLimitVal.Value = 1.5D
                           ui.Click(.SetupUpdateEventsButton)
                           Assert.Equal("Active", .SetupProbeEventStatVal.Text)
                           Assert.Equal("05", .SetupProbeEventIntMins.Text)
                           ' The level limit reads back to three decimals, 0.250, and the
                           ' temperature limit to one, 1.5.
                           Assert.Equal("0.250", .SetupProbePressLimitVal.Text)
                           Assert.Equal("1.5", .SetupProbeTempLimitVal.Text)
                       End With
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateEventsOnAnECProbeSendsTheSalinityLimit()
        Using probe As New ProbeStandIn("20000071", "A010", Steady)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       With ui.Form
                           .SetupUserLogIntMins.Value = 15
                           .SetupUserEventActiveCheckBox.Checked = True
                           .SetupUserEventIntMins.Value = 5
                           ' Pressure limit off and salinity limit on: the probe reports the
                           ' pressure limit as Inactive, and the temperature limit 2 reads back as
                           ' 2.0.
                           .SetupUserPressLimitCheckBox.Checked = False
                           .SetupUserSALLimitCheckBox.Checked = True
                           .SetupUserTempLimitVal.Value = 2D
                           ui.Click(.SetupUpdateEventsButton)
                           Assert.Equal("Active", .SetupProbeEventStatVal.Text)
                           Assert.Equal("Inactive", .SetupProbePressLimitVal.Text)
                           Assert.Equal("2.0", .SetupProbeTempLimitVal.Text)
                       End With
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub LiveReadingsFollowTheProbeOnEachTick()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       ' The stand-in gives its logged readings in turn.
                       ui.WaitFor(Function() ui.Form.SetupProbePressVal.Text = "1101.0")
                       Assert.Equal("12.30", ui.Form.SetupProbeTempVal.Text)
                       ' The probe date is today's date, not the logged records' date, so the
                       ' clock and the readings come from different sources.
                       Assert.Equal(DateTime.Now.ToShortDateString(), ui.Form.SetupProbeDateVal.Text)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ClearMemoryAndResetAfterConfirming()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       ' Cancel at the confirmation leaves the memory alone: the count still shows
                       ' the two records.
                       ui.Answer("Cancel")
                       ui.Click(ui.Form.SetupClearMemButton)
                       Assert.Equal("2", ui.Form.SetupLogCountVal.Text)
                       ui.Answer("OK")
                       ui.Click(ui.Form.SetupClearMemButton)
                       ' After OK the count drops to 0 and the free space reads 500,000, grouped
                       ' with a comma.
                       Assert.Equal("0", ui.Form.SetupLogCountVal.Text)
                       Assert.Equal("500,000", ui.Form.SetupLogFreeVal.Text)

                       ' An ident is stored on the probe first, so the reset has something visible
                       ' to clear.
                       ui.Form.SetupUserSiteIdentVal.Text = "Well 7"
                       ui.Click(ui.Form.SetupUpdateSiteIdentButton)
                       ui.Answer("OK")
                       ' OK confirms the reset, which closes the port; after reconnecting the
                       ' ident is empty, so the reset cleared it.
                       ui.Click(ui.Form.SetupResetButton)
                       Assert.False(ui.Form.SerPort.IsOpen)
                       Connect(ui)
                       Assert.Equal("", ui.Form.SetupProbeSiteIdentVal.Text)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CalibrateECOnceTheReadingsAreSteady()
        Using probe As New ProbeStandIn("20000071", "A010", Steady)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       ' The trend compares with the reading four ticks before, none at first.
                       ui.Answer("OK")
                       ui.Click(ui.Form.SetupCalECButton)
                       Assert.StartsWith("Temperature and/or EC readings unstable.", ui.Messages.Last())
                       ' After four ticks of the same steady record the trend is flat, so the next
                       ' attempt gets past the stability check.
                       WaitForSteadyTrend(ui)
                       ' A standard far from the reading is questioned; Cancel stops.
                       ui.Form.SetupLastECSTDVal.Value = 12880
                       ui.Answer("Cancel")
                       ui.Click(ui.Form.SetupCalECButton)
                       Assert.StartsWith("Based on the current EC reading", ui.Messages.Last())
                       ui.Form.SetupLastECSTDVal.Value = 1413
                       ' Two OKs: one confirms calibrating, the other dismisses the success
                       ' notice.
                       ui.Answer("OK")
                       ui.Answer("OK")
                       ui.Click(ui.Form.SetupCalECButton)
                       Assert.Equal("EC Calibrated successfully!", ui.Messages.Last())
                       ' The report is read back on the next tick; the EC then reads the standard.
                       ui.WaitFor(Function() ui.Form.SetupProbeECVal.Text = "1413")
                       ui.WaitFor(Function() ui.Form.SetupLastECCalVal.Text = DateTime.Now.ToShortDateString())
                       Assert.Equal("1.01", ui.Form.SetupLastECCellVal.Text)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CalibrateECRefusesReadingsOutOfRangeAndTakesItsEdge()
        ' At 2.00 C the refusal is the only dialog, so the range check comes before the
        ' calibration question.
        Using probe As New ProbeStandIn("20000071", "A010", "2026-12-01 10:00:00,1100.00,2.00,1400" & vbLf)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       WaitForSteadyTrend(ui)
                       ui.Answer("OK")
                       ui.Click(ui.Form.SetupCalECButton)
                       Assert.StartsWith("Temperature must be between 5C and 40C", ui.Messages.Single())
                   End Sub)
        End Using
        ' 40.00 C, the top of the range, is accepted: the first dialog is the calibration
        ' question, and the last calibration date becomes today.
        Using probe As New ProbeStandIn("20000071", "A010", "2026-12-01 10:00:00,1100.00,40.00,1400" & vbLf)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       WaitForSteadyTrend(ui)
                       ui.Answer("OK")
                       ui.Answer("OK")
                       ui.Click(ui.Form.SetupCalECButton)
                       Assert.StartsWith("Are you sure you want to calibrate EC?", ui.Messages.First())
                       ui.WaitFor(Function() ui.Form.SetupLastECCalVal.Text = DateTime.Now.ToShortDateString())
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CalibrationReportThatNeverComesDisconnectsWithACommsError()
        ' The probe starts with --unanswered=f; Connect is clicked directly rather than through
        ' the Connect helper, since this run expects a dialog.
        Using probe As New ProbeStandIn("20000071", "A010", Steady, "--unanswered=f")
            Ui.Run(Sub(ui)
                       ui.Answer("OK")
                       ui.Click(ui.Form.SetupConnectButton)
                       ' The error appears after the click returns, so the test waits for it; the
                       ' port is then closed and Connect enabled again.
                       ui.WaitFor(Function() ui.Messages.Count > 0)
                       Assert.Equal("An error occurred while trying to communicate with the Meter/Probe.", ui.Messages.Single())
                       Assert.False(ui.Form.SerPort.IsOpen)
                       Assert.True(ui.Form.SetupConnectButton.Enabled)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UnitsRelabelAndConvertReadingsGridsAndLimits()
        Using probe As New ProbeStandIn("12345670", "G003", "2026-12-01 10:00:00,1100.50,12.25" & vbLf)
            Ui.Run(Sub(ui)
                       Connect(ui)
                       With ui.Form
                           ' Index 1 is bar: 1100.5 mbar shows as 1.1005, and the water grid's
                           ' pressure header follows.
                           .SetupPressUnitsVal.SelectedIndex = 1
                           Assert.Equal("1.1005", .SetupProbePressVal.Text)
                           Assert.Equal("Pressure (bar)", .WaterPressColumn.HeaderText)
                           .SetupTempUnitsVal.SelectedIndex = 1
                           ' 12.25 C is 54.05 F; a 0.1 C limit step is 0.18 F.
                           Assert.Equal("54.05", .SetupProbeTempVal.Text)
                           Assert.Equal("Temp (°F)", .LevelTempColumn.HeaderText)
                           Assert.Equal(0.18D, .SetupUserTempLimitVal.Increment)
                           ' Index 2 is millimetres, for both the level column and the level limit
                           ' units.
                           .SetupLevelUnitsVal.SelectedIndex = 2
                           Assert.Equal("Level (mm)", .LevelColumn.HeaderText)
                           Assert.Equal("mm", .SetupUserPressLimitUnits.Text)
                           ' EC reference index 2 relabels the water grid's EC column as absolute.
                           .Setup_EC_REF_Val.SelectedIndex = 2
                           Assert.Equal("EC (uS ABS)", .WaterECColumn.HeaderText)
                       End With
                   End Sub)
        End Using
        ' The unit choices are saved to the user settings; they are checked here and then set back
        ' to 0 so other tests read values in the default units.
        With Global.LeveLink.My.MySettings.Default
            Assert.Equal({1, 1, 2, 2}, {.PressUnits, .TempUnits, .LevelUnits, .ECUnits})
            .PressUnits = 0 : .TempUnits = 0 : .LevelUnits = 0 : .ECUnits = 0
        End With
    End Sub

End Class
