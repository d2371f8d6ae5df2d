Imports System.Windows.Forms.DataVisualization.Charting
Imports LeveLink.Units

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Set "initializing" flag
        Initializing = False

        ' Add any initialization after the InitializeComponent() call.
        ButtonHighlightColor = Color.Yellow                             ' marks an Update button whose setting differs

        ' As of release 1.1.0, all comms with probe, text file, and Excel file is done in a separate class.
        LeveLine = New LeveLineComms(SerPort)                           ' create instance of comms class

        ' Assign data sources for log data displayed in DataGridView controls
        BaroDataBindingSource.DataSource = BaroLog.Entries
        ' The grids follow these Entries collections through their binding sources.
        WaterDataBindingSource.DataSource = WaterLog.Entries
        LevelDataBindingSource.DataSource = LevelData.Entries

    End Sub

    ' Form Load Event
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Show version number in the Main Form title bar.
        Me.Text = String.Format(Me.Text, "2", "01")

        ' Get latest units from saved settings and set comboboxes to match
        ' Setting SelectedIndex raises SelectedIndexChanged when the value changes, so the unit
        ' handlers below run here. They write the same index back to My.Settings and relabel the
        ' grids and charts. A saved index outside the item list throws
        ' ArgumentOutOfRangeException.
        SetupTempUnitsVal.SelectedIndex = My.Settings.TempUnits         ' Temp units
        SetupPressUnitsVal.SelectedIndex = My.Settings.PressUnits       ' Pressure units
        SetupLevelUnitsVal.SelectedIndex = My.Settings.LevelUnits       ' Level units

        ' Set default EC_REF units
        ' A saved index outside the item list throws ArgumentOutOfRangeException.
        Setup_EC_REF_Val.SelectedIndex = My.Settings.ECUnits            ' EC reference units

        SetupUserSiteLatHemi.SelectedItem = "N"
        SetupUserSiteLonHemi.SelectedItem = "E"

        ' Set min/max event interval limits to default values.
        SetEventIntervalLimits()

    End Sub
    ' Form Closing Event
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Disconnect and warn if necessary.
        If MainTabControl.SelectedIndex = 0 Then        ' If Setup tab is currently selected...
            ' Only the Setup tab is checked because leaving that tab while connected always ends
            ' in a disconnect, unless the user cancels and stays on it.
            If Connected Then                                               ' ...and probe is connected...
                ' Any of these flags means the screen differs from the probe. Answering No cancels
                ' the close and keeps the connection.
                If ClocksDiffer OrElse _
                IdentsDiffer OrElse _
                PositionsDiffer OrElse _
                LogConfigsDiffer OrElse _
                EventConfigsDiffer Then                                     ' ...and setup has been changed...
                    If MessageBox.Show(SetupDiffersExitWarnMsg, "Disconnect", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then      ' ...allow user to cancel closing the form...
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
                ' The probe is dropped before the save prompts, so a Cancel on a save prompt
                ' leaves the form open but disconnected.
                SetupTabDisconnect()                                ' ...and call procedure to disconnect from probe.
                EnableConnectButtons()                              ' ...and enable buttons on Connect panel.
            End If
        End If

        ' Now deal with any unsaved data
        If BaroNotSaved Then                                                            ' If baro data has not been saved...
            Dim response As DialogResult
            ' Yes saves, No discards and Cancel stops the close. Baro is asked before water, so
            ' cancelling at the water prompt keeps any baro save already made.
            response = MessageBox.Show(BaroNotSavedExitWarnMsg, "Save Baro Data", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If response = Windows.Forms.DialogResult.Cancel Then                        ' ...allow form close to be cancelled...
                e.Cancel = True
                Exit Sub
            ElseIf response = Windows.Forms.DialogResult.Yes Then                       ' ...give user the chance to save data...
                BaroDataSave()      ' ...and call sub to export to a text file or Excel.
            End If
        End If
        If WaterNotSaved Then                                                           ' If water pressure data has not been saved...
            Dim response As DialogResult
            response = MessageBox.Show(WaterNotSavedExitWarnMsg, "Save Water Pressure Data", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If response = Windows.Forms.DialogResult.Cancel Then                        ' ...allow form close to be cancelled...
                e.Cancel = True
                Exit Sub
            ElseIf response = Windows.Forms.DialogResult.Yes Then                       ' ...give user the chance to save data...
                WaterDataSave()     ' ...and call sub to export to a text file or Excel.
            End If
        End If
    End Sub

    ' Disable to de-selection of Setup tab
    Private Sub MainTabControl_Deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles MainTabControl.Deselecting

        ' TabPageIndex is the page being left, not the page being selected.
        If e.TabPageIndex = 0 Then                  ' If Setup tab is currently selected...
            If Connected Then                                           ' ...and probe is connected...
                If ClocksDiffer OrElse _
                IdentsDiffer OrElse _
                PositionsDiffer OrElse _
                LogConfigsDiffer OrElse _
                EventConfigsDiffer Then                                 ' ...and data on form has been changed...
                    ' Answering No cancels the tab change, so the user stays on Setup still
                    ' connected.
                    If MessageBox.Show(SetupDiffersTabWarnMsg, "Disconnect", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then      ' ...cancel event so tab will not be de-selected.
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
                ' After this, work on the other tabs always happens without a live probe
                ' connection.
                SetupTabDisconnect()                    ' ...and call procedure to disconnect from probe...
                EnableConnectButtons()                  ' ...and enable buttons on Connect panel.
            End If
        End If
    End Sub

    ' Respond to change in pressure units being selected in Setup tab.
    Private Sub SetupPressUnitsVal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupPressUnitsVal.SelectedIndexChanged

        Dim AxisY As Axis
        Dim PressArea As ChartArea

        ' Save pressure units value to LeveLink settings.
        My.Settings.PressUnits = SetupPressUnitsVal.SelectedIndex

        ' Change the units for the pressure limit controls.
        If ProbeIsBaro Then
            ' Pressure limit controls apply only to baro probes. Level probes convert their level
            ' limits in the level units handler instead.
            ChangePressLimitUnits()

        End If

        ' Set the Live Data readings
        If Connected Then       ' if probe is connected
            ' ProbePress holds the last probe reading, so it is reformatted only while connected.
            SetupProbePressVal.Text = FormatPressure(ProbePress)
        End If

        ' Change the units on the various pressure units labels
        SetupProbePressUnits.Text = GetPressUnitsLabel()

        ' Create pressure axis labels for datagrid and chart.
        Dim PressAxisLabel = "Pressure (" & GetPressUnitsLabel() & ")"

        ' Change the header for the pressure column for the Baro data tab DataGridView.
        BaroPressColumn.HeaderText = PressAxisLabel
        ' The cell format follows the units, so each unit shows a suitable number of decimals.
        BaroPressColumn.DefaultCellStyle.Format = GetPressUnitsFormat()

        ' Change the pressure values on the Baro data tab
        PressArea = BaroDataChart.ChartAreas("PressChartArea")
        AxisY = PressArea.AxisY
        AxisY.Title = PressAxisLabel
        AxisY.LabelStyle.Format = GetPressUnitsFormat()
        ' The conversion keeps the zoom floor and scroll step at the same physical size, 1 m and
        ' 0.1 m, whatever units are selected.
        AxisY.ScaleView.MinSize = PressToSelectedUnits(PressAxisMinSize)           ' minimum 1 m axis scale
        AxisY.ScaleView.SmallScrollMinSize = PressToSelectedUnits(PressAxisInterval) ' small scroll minimum change 0.1 m
        PressArea.CursorY.Interval = PressToSelectedUnits(PressAxisInterval)        ' Set cursor interval to 0.1 m
        ' Rebinding redraws the series with the new axis format.
        BaroDataChart.DataBind()

        ' Change the header for the pressure column for the Water data tab DataGridView.
        WaterPressColumn.HeaderText = PressAxisLabel
        WaterPressColumn.DefaultCellStyle.Format = GetPressUnitsFormat()

        ' Change the pressure values on the Water data tab
        PressArea = WaterDataChart.ChartAreas("PressChartArea")
        AxisY = PressArea.AxisY
        AxisY.Title = PressAxisLabel
        AxisY.LabelStyle.Format = GetPressUnitsFormat()
        ' The same physical limits as the baro chart, converted to the selected units.
        AxisY.ScaleView.MinSize = PressToSelectedUnits(PressAxisMinSize)           ' minimum 1 m axis scale
        AxisY.ScaleView.SmallScrollMinSize = PressToSelectedUnits(PressAxisInterval) ' small scroll minimum change 0.1 m
        PressArea.CursorY.Interval = PressToSelectedUnits(PressAxisInterval)        ' Set cursor interval to 0.1 m
        ' Rebinding redraws the water chart in the new units.
        WaterDataChart.DataBind()

        ' Change N/A text on level tab to match selected units
        LevelChangePressUnits()

    End Sub

    ' Respond to change in level units being selected in Setup tab.
    Private Sub SetupLevelUnitsVal_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SetupLevelUnitsVal.SelectedIndexChanged

        Dim LevelArea As ChartArea
        Dim AxisY As Axis

        ' Save level units value to LeveLink settings
        My.Settings.LevelUnits = SetupLevelUnitsVal.SelectedIndex

        ' Level User Offset and Set to Level panel controls on Level data tab
        If Not ProbeIsBaro Then                             ' If probe is NOT a baro probe...
            ' Level limit controls apply only to non-baro probes.
            ChangeLevelLimitUnits()                         ' ...change the units for the level limit controls
        End If

        LevelChangeLevelUnits()                 ' Change level units readings and controls on Level tab.

        ' Create level axis labels for datagrid and chart.
        Dim LevelAxisLabel = "Level (" & GetLevelUnitsLabel() & ")"

        ' Change the header for the level value column in the Level Data tab DataGridView.
        LevelColumn.HeaderText = LevelAxisLabel
        LevelColumn.DefaultCellStyle.Format = GetLevelUnitsFormat()

        ' Change the level values on the Level Data tab Chart.
        LevelArea = LevelDataChart.ChartAreas("LevelChartArea")
        AxisY = LevelArea.AxisY
        AxisY.Title = LevelAxisLabel
        AxisY.LabelStyle.Format = GetLevelUnitsFormat()
        ' LevelAxisMinSize is converted with the same function as 0.001 (1 mm), so it is given in
        ' metres.
        AxisY.ScaleView.MinSize = LevelToSelectedUnits(LevelAxisMinSize)    ' minimum axis scale
        AxisY.ScaleView.SmallScrollMinSize = LevelToSelectedUnits(LevelAxisInterval)  ' small scroll minimum change 1 mm
        ' The cursor steps in 1 mm, shown in whatever units are selected.
        LevelArea.CursorY.Interval = LevelToSelectedUnits(LevelAxisInterval)                    ' Cursor interval fixed at 1 mm
        LevelDataChart.DataBind()                                           ' Refresh the level chart

    End Sub

    ' Respond to change in temperture units being selected in Setup tab.
    Private Sub SetupTempUnitsVal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupTempUnitsVal.SelectedIndexChanged

        ' Save temp units value to LeveLink settings.
        My.Settings.TempUnits = SetupTempUnitsVal.SelectedIndex

        ' Change the units for the temp limit controls.
        ChangeTempLimitUnits()

        ' Set the Live Data readings
        If Connected Then       ' if probe is connected
            ' ProbeTemp holds the last probe reading, so it is reformatted only while connected.
            SetupProbeTempVal.Text = FormatTemp(ProbeTemp)
        End If

        ' Change the units on the various temp units labels
        SetupProbeTempUnits.Text = GetTempUnitsLabel()

        ' Create temp axis label for DataGrid and Charts.
        Dim TempAxisLabel = "Temp (" & GetTempUnitsLabel() & ")"

        ' Change the header for the temperature column for the Baro, Water and Level Data tabs DataGridView.
        BaroTempColumn.HeaderText = TempAxisLabel
        WaterTempColumn.HeaderText = TempAxisLabel
        LevelTempColumn.HeaderText = TempAxisLabel

        ' Change the default cell format to suit units for the temperature column for the Baro, Water and Level Data tabs DataGridView.
        BaroTempColumn.DefaultCellStyle.Format = GetTempUnitsFormat()
        WaterTempColumn.DefaultCellStyle.Format = GetTempUnitsFormat()
        LevelTempColumn.DefaultCellStyle.Format = GetTempUnitsFormat()


        ' Change the temperature values on the Baro, Water and Level Data tab Charts.
        TempAxisLabel = "Temperature (" & GetTempUnitsLabel() & ")"
        ' TempAxisLabel is reused, so the charts read "Temperature" while the grid headers read
        ' "Temp".
        BaroDataChart.ChartAreas("TempChartArea").AxisY.Title = TempAxisLabel
        WaterDataChart.ChartAreas("TempChartArea").AxisY.Title = TempAxisLabel
        LevelDataChart.ChartAreas("TempChartArea").AxisY.Title = TempAxisLabel

        ' Refresh the charts
        BaroDataChart.DataBind()
        WaterDataChart.DataBind()
        ' All three charts show temperature, so all three are rebound.
        LevelDataChart.DataBind()

    End Sub

    ' When user clicks connect button...
    Private Sub SetupConnectButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetupConnectButton.Click

        ' Disable the buttons in the Connect panel of the Setup Tab.
        DisableConnectButtons()

        ' Try to detect a probe at the COM port selected. If probe detected...
        If DetectProbe() Then
            Connected = True    ' Set connected flag to True.
            EC_cal_flag = 1
        Else    ' No probe detected of failed comms.
            MessageBox.Show(SetupDetectErrMsg, "Connect", MessageBoxButtons.OK, MessageBoxIcon.Error)
            EnableConnectButtons()  ' Re-enable buttons in the connect panel.
            Exit Sub                ' Go no further
        End If

        ' Check for a recognised meter to prevent data corruption
        If MeterDetected Then
            ' Stop before any configuration is read from or written to a meter.
            MessageBox.Show(SetupDetMeterErrMsg, "Connect", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SetupTabDisconnect()    ' Let go of the meter's port.
            EnableConnectButtons()  ' Re-enable buttons in the connect panel.
            Exit Sub            ' Go no further
        End If

        ' Enable all the controls on the Setup tab.
        SetupEnableControls()

        ' Any InvalidOperationException, TimeoutException or InvalRespException from the reads
        ' below jumps to CommsError. Other exception types are not caught here.
        Try
            ' Set the type of sensor for the probe (baro, vented, non-vented and what units).
            GetSensorType()

            ' Pull the various calibration dates from the probe
            LeveLine.PcGetCalDates(TempCalDate, PressCalDate)

            ' Get the latest site data from the probe
            LeveLine.PcGetSite(ProbeSiteIdent, ProbeSiteLat, ProbeSiteLon, ProbeSiteAlt)

            ' Get the Logging Interval and Logging Mode from the probe
            GetLoggingConfig()

            ' Get the latest Event Interval and Limits from the probe
            LeveLine.PcGetEventInterval(ProbeEventInterval)
            LeveLine.PcGetEventLimits(ProbeTempLimit, ProbePressLimit)

            ' Get the current date and time from the probe
            LeveLine.PcGetDateTime(ProbeClock)

            ' Get the Live Data from the probe
            If ProbeIsEC Then
                ' EC probes also return conductivity and salinity. Other probes return only
                ' temperature and pressure.
                LeveLine.PcGetLiveECData(ProbeTemp, ProbePress, ProbeEC, ProbeSAL)
            End If

            If Not ProbeIsEC Then
                LeveLine.PcGetLiveData(ProbeTemp, ProbePress)
            End If

            ' If probe is EC Then hide temp event limit control and show SAL event limit control
            If ProbeIsEC Then
                ' On an EC probe the salinity limit takes the place of the temperature limit. The
                ' limit labels below are switched to PSU to match.
                SetupUserTempLimitCheckBox.Visible = False
            Else
                SetupUserTempLimitCheckBox.Visible = True
            End If

            ' If probe is EC ...
            If ProbeIsEC Then
                SetupCalECButton.Enabled = True
            Else
                SetupCalECButton.Enabled = False
            End If

            ' If probe is EC ...
            If ProbeIsEC Then
                SetupUserSALLimitCheckBox.Visible = True
            Else
                SetupUserSALLimitCheckBox.Visible = False
            End If

            ' Label the salinity event limit control the correct label and units and if no EC Label the Temp limit
            If ProbeIsEC Then
                SetupProbeTempLimitLabel.Text = "         Salinity:  ±"
            Else
                SetupProbeTempLimitLabel.Text = "Temperature:  ±"
            End If

            ' Label the salinity live data control the correct units
            If ProbeIsEC Then
                SetupProbeTempLimitUnits.Text = "PSU"
            Else
                SetupProbeTempLimitUnits.Text = "°C"
            End If

            ' Change the Label on the Userless salinity label to units of PSU
            If ProbeIsEC Then
                SetupUserTempLimitUnits.Text = "PSU"
            Else
                SetupUserTempLimitUnits.Text = "°C"
            End If

            ' Get the probe's clear memory and sleeping statuses and show them on the Setup tab
            GetProbeStatus()

        Catch ex As InvalidOperationException
            ' GoTo out of a Catch block is allowed in VB. It leaves the Try and resumes at the
            ' label after End Try.
            GoTo CommsError
        Catch ex As TimeoutException
            GoTo CommsError
        Catch ex As LeveLineComms.InvalRespException
            GoTo CommsError
        End Try

        ' Setup the Live Data sensor rading event period limits and limits set by the user
        If ProbeIsBaro Then
            ' If it is a Baro probe set the min and max event period limits for baro sensor
            ' This is so that users do not take readings way off normal barometric pressure
            SetBaroIntervalLimits()
            ' Probe is a baro so show the pressure event limit control
            ShowPressLimitLabels()
            ' Set the png files for the various limits
            ChangePressLimitUnits()
        ElseIf ProbeIsEC Then
            ' EC probes step their interval controls in whole seconds and plain level probes in
            ' 0.1 s. Baro probes keep their existing increment.
            SetECIntervalLimits()
            ' If probe is EC change the user interval controls to whole-second increments
            SetupUserLogIntSecs.Increment = 1
            SetupUserEventIntSecs.Increment = 1
        End If

        ' Plain level probes, neither EC nor baro, step in 0.1 s.
        If Not ProbeIsEC And Not ProbeIsBaro Then
            ' If probe is not EC or Baro change the user interval controls to 0.1 s increments
            SetupUserLogIntSecs.Increment = 0.1D
            SetupUserEventIntSecs.Increment = 0.1D
        End If

        ' Show the data on the Setup Tab about the probe
        SetupTabShowProbeSensorInfo()       ' Probe info such cal and sensor type
        SetupTabShowSite()                  ' Site Ident and Position
        SetupTabShowLoggingConfig()         ' Logging Mode and Interval
        SetupTabShowLoggingStatus()         ' Logging Status and Sleep (number of samples, etc)
        SetupTabShowEventConfig()           ' Event Interval and Limits
        SetupTabShowProbeClock()            ' Probe clock and date
        SetupTabShowProbeReadings()         ' Live readings from th eprobe
        SetupTabShowProbeStatus()           ' Clear memory and sleep status

        ' Compare the clocks, sites and configs in the probe, database and screen
        CheckClocksMatch()
        CheckSiteIdentsMatch()
        CheckSitePositionsMatch()
        CheckLogConfigsMatch()
        CheckEventConfigsMatch()

        ' Check to see if logging in which case can only stop logging. Otherwise can only start logging.
        CheckStartStopLogButton(False)
        ' Keeps the success path from falling through into the CommsError cleanup.
        Exit Sub

' Reached only from the catches above. The form always ends disconnected with the Connect panel
' buttons re-enabled.
CommsError:

        ' Disable controls on the Setup tab.
        SetupTabDisconnect()

        ' Pop up a warning about the communication error
        MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        ' Re-enable buttons in the connect panel.
        EnableConnectButtons()

    End Sub

    ' When user clicks disconnect button...
    Private Sub SetupDisconnectButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetupDisconnectButton.Click

        ' Do nothing if not connected to probe
        If Not Connected Then
            Exit Sub
        End If

        ' These are the same five flags tested on tab change and on closing.
        If ClocksDiffer OrElse _
            IdentsDiffer OrElse _
            PositionsDiffer OrElse _
            LogConfigsDiffer OrElse _
            EventConfigsDiffer Then
            ' Answering No leaves the probe connected with the screen values unchanged.
            If MessageBox.Show(SetupDiffersDisWarnMsg, "Disconnect", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then      ' ...allow user to cancel disconnecting.
                Exit Sub
            End If
        End If
        SetupTabDisconnect()                    ' ...and call procedure to disconnect from probe...
        EnableConnectButtons()                  ' ...and enable buttons on Connect panel.

    End Sub

    ' When user clicks "Clear Probe" button...
    Private Sub SetupClearMemButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetupClearMemButton.Click

        ' If NOT connected, user must have pressed enter, so quit processing
        If Not Connected Then Exit Sub

        ' Confirm with user before clearing memory
        Dim response As DialogResult
        ' Closing the dialog with the title-bar X also returns Cancel. Only OK goes on to clear
        ' the memory.
        response = MessageBox.Show(ClearMemWarnMsg, "Clear Memory", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        If response = Windows.Forms.DialogResult.Cancel Then
            Exit Sub            ' Get outta here
        End If

        Try
            ' Status is read again after clearing so the Setup tab shows the probe's state after
            ' the clear. A failure in either call disconnects.
            LeveLine.PcClearMemory()
            GetProbeStatus()                            ' Set the clear memory and Sleeping status for the probe
        Catch ex As InvalidOperationException           ' If something goes wrong display warning box
            GoTo CommsError
        Catch ex As TimeoutException
            GoTo CommsError
        Catch ex As LeveLineComms.InvalRespException
            GoTo CommsError
        End Try

        ' Reached only when both the clear and the status read succeeded.
        SetupTabShowProbeStatus()
        SetupTabShowLoggingStatus()

        Exit Sub

CommsError:

        ' No Differs prompt is shown here, so a comms failure drops any unsent setup edits.
        SetupTabDisconnect()

        ' Display warning messages
        MessageBox.Show(CommsErrMsg, "Communication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        ' Re-enable buttons on Connect panel
        EnableConnectButtons()

    End Sub

End Class
