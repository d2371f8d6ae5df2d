Imports System.IO
Imports System.Runtime.Serialization.Formatters

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Works out whether the event settings on the setup tab differ from those last read from the
    ''' probe, stores the answer in EventConfigsDiffer and highlights the update button when they
    ''' differ. The interval that the setup tab would program is forced to 0 when events are off or
    ''' no limit box is ticked, so both cases match a probe that reports an interval of 0.
    ''' </summary>
    Private Sub CheckEventConfigsMatch()
        Dim intSetInt As Integer
        If SetupUserEventActiveCheckBox.Checked Then
            If SetupUserPressLimitCheckBox.Checked OrElse SetupUserTempLimitCheckBox.Checked OrElse SetupUserSALLimitCheckBox.Checked Then
                ' The interval is counted in tenths of a second. For example, 1 h 2 min 3 s gives
                ' 36000 + 1200 + 30 = 37230.
                intSetInt = CInt(SetupUserEventIntHrs.Value * 36000 + SetupUserEventIntMins.Value * 600 + SetupUserEventIntSecs.Value * 10)
            Else
                intSetInt = 0
            End If
        Else
            intSetInt = 0
        End If

        ' The interval comparison sets the flag first. The limit checks below can only turn it on
        ' and never clear it.
        EventConfigsDiffer = (ProbeEventInterval <> intSetInt)

        ' Limits are compared only when an interval would be programmed. An unticked limit counts
        ' as 0, and a gap no larger than LevelAxisMinSize counts as equal, so tiny floating-point
        ' differences do not light the button.
        If intSetInt <> 0 And Not ProbeIsEC Then
            Dim dblSetPL, dblSetTL As Double
            If SetupUserPressLimitCheckBox.Checked Then
                dblSetPL = UserPressLimit
            Else
                dblSetPL = 0.0
            End If
            If SetupUserTempLimitCheckBox.Checked Then
                dblSetTL = UserTempLimit
            Else
                dblSetTL = 0.0
            End If
            EventConfigsDiffer = EventConfigsDiffer OrElse (Math.Abs(ProbePressLimit - dblSetPL) > LevelAxisMinSize) OrElse (Math.Abs(ProbeTempLimit - dblSetTL) > LevelAxisMinSize)
        End If
        ' This branch and the previous one exclude each other through ProbeIsEC. In this one the
        ' salinity checkbox decides whether the second limit counts.
        If intSetInt <> 0 And ProbeIsEC Then
            Dim dblSetPL, dblSetSL As Double
            If SetupUserPressLimitCheckBox.Checked Then
                dblSetPL = UserPressLimit
            Else
                dblSetPL = 0.0
            End If
            If SetupUserSALLimitCheckBox.Checked Then
                dblSetSL = UserTempLimit
            Else
                dblSetSL = 0.0
            End If
            EventConfigsDiffer = EventConfigsDiffer OrElse (Math.Abs(ProbePressLimit - dblSetPL) > LevelAxisMinSize) OrElse (Math.Abs(ProbeTempLimit - dblSetSL) > LevelAxisMinSize)
        End If
        If EventConfigsDiffer Then
            SetupUpdateEventsButton.BackColor = ButtonHighlightColor
        Else
            ' Assigning BackColor turns UseVisualStyleBackColor off, so it is set back to True to
            ' restore the themed look.
            SetupUpdateEventsButton.BackColor = SystemColors.Control
            SetupUpdateEventsButton.UseVisualStyleBackColor = True
        End If
    End Sub

    ''' <summary>
    ''' Uploads the whole log from a baro probe. Unsaved baro data can be saved first, and answering
    ''' No discards it. When BaroConnect succeeds it leaves the serial port open, so each branch
    ''' below either closes the port here or starts the background upload.
    ''' </summary>
    Private Sub BaroDataUploadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BaroDataUploadButton.Click
        If BaroNotSaved Then
            If MessageBox.Show(BaroNotSavedWarnMsg, "Upload Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                BaroDataSave()
            End If
        End If

        If BaroConnect("Upload Data") Then
            'NOTES: No need to check EventConfigsDiffer; config cannot be changed while upload data button is enabled
            If LogEntryCount = 0 Then
                ' When the log is empty, the port is closed and the controls that BaroConnect
                ' disabled are enabled again. The level apply button returns only when water
                ' entries exist.
                ProbeIsBaro = False
                SerPort.Close()
                MessageBox.Show(NoDataWarnMsg, "Upload Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                EnableConnectButtons()
                BaroEnableFileButtons()
                If WaterLog.Entries.Count <> 0 Then
                    LevelApplyButton.Enabled = True
                End If
            Else
                ' From here the old baro data is dropped and the tab counts as unsaved, because
                ' the new records will exist only in memory. Level results only become stale when
                ' they use the baro file.
                BaroFileNameVal.Text = String.Empty
                BaroNotSaved = True
                If LevelBaroFileRadioButton.Checked Then
                    LevelNotCalculated = True
                End If
                BaroDataClear()
                ' The shared Upload fields point GetLogWorker_DoWork and
                ' GetLogWorker_ProgressChanged at this tab's controls and at BaroLog.Entries, so
                ' they must all be set before RunWorkerAsync. The bar's Maximum is the record
                ' count because the worker reports records, not percent.
                UploadProgressText = BaroUploadProgressText
                UploadProgressBar = BaroUploadProgressBar
                UploadAbortButton = BaroUploadAbortButton
                UploadProgressText.Visible = True
                UploadProgressBar.Visible = True
                UploadAbortButton.Visible = True
                UploadAbortButton.Enabled = True
                UploadProgressBar.Maximum = LogEntryCount
                UploadData = BaroLog.Entries
                UploadDataBindingSource = BaroDataBindingSource
                UploadDataGrid = BaroDataGrid
                UploadDataChart = BaroDataChart
                EnableFileButtons = AddressOf BaroEnableFileButtons
                ' RunWorkerAsync returns at once. The records are appended to BaroLog.Entries on
                ' the worker thread while this handler has already finished.
                GetLogWorker.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads only the probe's site and status, not its log. BaroConnect has already filled the site
    ''' fields and status labels. The old entries are then cleared and the tab is marked saved,
    ''' because no data is left to lose, and the port is closed.
    ''' </summary>
    Private Sub BaroStatusUploadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BaroStatusUploadButton.Click
        If BaroNotSaved Then
            If MessageBox.Show(BaroNotSavedWarnMsg, "Upload Status", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                BaroDataSave()
            End If
        End If

        If BaroConnect("Upload Status") Then
            'NOTES: No need to check EventConfigsDiffer; config cannot be changed while upload data button is enabled
            BaroFileNameVal.Text = String.Empty
            BaroNotSaved = False
            BaroDataClear()
            'NOTES: At this point SerPort is open and the baro sensor is selected and initialized
            ProbeIsBaro = False
            SerPort.Close()
            EnableConnectButtons()
            BaroEnableFileButtons()
            If WaterLog.Entries.Count <> 0 Then
                LevelApplyButton.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the current baro data with a saved file. If the dialog is cancelled or the file is
    ''' rejected, BaroDataLoad returns Nothing and nothing here changes.
    ''' </summary>
    Private Sub BaroOpenFileButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BaroOpenFileButton.Click
        If BaroNotSaved Then
            If MessageBox.Show(BaroNotSavedWarnMsg, "Open Data File", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                BaroDataSave()
            End If
        End If

        Dim ReadLog As PressLog = BaroDataLoad()
        If ReadLog IsNot Nothing Then
            Dim SaveCursor As Cursor = Cursor
            Cursor = Cursors.WaitCursor
            BaroDataClear()
            BaroLog = ReadLog
            ' A file carries no probe status, so the count comes from the loaded entries and the
            ' free space and battery labels are blanked.
            LogEntryCountStr = BaroLog.Entries.Count.ToString
            LogFreeStr = String.Empty
            BattLifeStr = String.Empty
            BaroFileNameVal.Text = OpenDialog.FileName
            BaroSerNrVal.Text = BaroLog.Site.SerNr
            BaroTabShowSite()
            BaroTabShowProbeStatus()
            ' Rebinding the grid and chart shows the new list. ZoomReset(0) undoes every zoom
            ' level, so an earlier zoom cannot hide the loaded data.
            BaroDataBindingSource.DataSource = BaroLog.Entries
            BaroDataGrid.ClearSelection()
            BaroDataChart.DataBind()
            BaroDataChart.ChartAreas("PressChartArea").AxisX.ScaleView.ZoomReset(0)
            BaroDataChart.ChartAreas("TempChartArea").AxisY.ScaleView.ZoomReset(0)
            BaroDataChart.ChartAreas("PressChartArea").AxisY.ScaleView.ZoomReset(0)
            Cursor = SaveCursor
            ' Save and export are enabled after any successful load, even for a file with no
            ' entries. BaroEnableFileButtons, by contrast, checks the entry count.
            BaroEnableSaveButtons()
            If LevelBaroFileRadioButton.Checked Then
                LevelNotCalculated = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The displayed file name changes only when the save succeeds. A cancel or a write error
    ''' leaves it as it was.
    ''' </summary>
    Private Sub BaroSaveFileButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BaroSaveFileButton.Click
        If BaroDataSave() Then
            BaroFileNameVal.Text = SaveDialog.FileName
        End If
    End Sub

    Private Sub BaroExportSheetButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BaroExportSheetButton.Click
        ' The displayed file name, which may be empty, is passed on as the default name for the
        ' exported file.
        ExportSheet(BaroDataGrid, BaroLog.Site, BaroOSGBCheckBox.Checked, BaroUTMCheckBox.Checked, BaroFileNameVal.Text)
    End Sub

    Private Sub BaroExportGoogleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BaroExportGoogleButton.Click
        ' Baro logs always use the plain KML export, with pressure as the first section heading.
        ExportGoogle(BaroDataGrid, BaroLog.Site, "--- PRESSURE ---", Units.GetPressUnitsFormat, Units.GetPressUnitsLabel, BaroFileNameVal.Text)
    End Sub

    Private Sub BaroExportChartButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BaroExportChartButton.Click
        ExportChart(BaroDataChart, BaroLog.Site, BaroFileNameVal.Text)
    End Sub

    Private Sub BaroUploadAbortButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BaroUploadAbortButton.Click
        If MessageBox.Show(AbortWarnMsg, "Abort", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The button is disabled first so the abort cannot be requested twice. CancelAsync
            ' only raises a flag, which GetLogWorker_DoWork checks before each chunk, so the chunk
            ' in progress still finishes.
            BaroUploadAbortButton.Enabled = False
            GetLogWorker.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' Opens the probe, checks that it is a baro sensor and reads its site and status into BaroLog
    ''' and the tab. On True the serial port stays open and the connect and file buttons stay
    ''' disabled, so the caller must restore them. On False the port has been closed and the
    ''' disabled controls have been enabled again.
    ''' </summary>
    Private Function BaroConnect(ByVal funcStr As String) As Boolean
        'NOTES: the function returns false when error occurs and serial port is closed and connect button(s) enabled
        LevelApplyButton.Enabled = False
        BaroDisableFileButtons()
        DisableConnectButtons()
        If Not DetectProbe() Then
            'NOTES: If disconnected SerPort is closed and the probe is not selected
            MessageBox.Show(UploadDetectErrMsg, funcStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            EnableConnectButtons()
            BaroEnableFileButtons()
            If WaterLog.Entries.Count <> 0 Then
                LevelApplyButton.Enabled = True
            End If
            Return False
        End If

        ' These three exception types count as a communication failure, and GoTo leaves the Try
        ' for the shared CommsError exit. A probe that answers but is not baro goes to
        ' InvalidProbe instead.
        Try
            GetSensorType()
            If Not ProbeIsBaro Then
                GoTo InvalidProbe
            End If
            LeveLine.PcGetSite(ProbeSiteIdent, ProbeSiteLat, ProbeSiteLon, ProbeSiteAlt)
            GetProbeStatus()
        Catch InvOpEx As InvalidOperationException
            GoTo CommsError
        Catch TimEx As TimeoutException
            GoTo CommsError
        Catch InvRespEx As LeveLineComms.InvalRespException
            GoTo CommsError
        End Try

        ' The site copied here is what the tab shows and what a later save writes. Baro logs
        ' always have IsGauge set to False.
        With BaroLog
            .IsGauge = False
            With .Site
                .SerNr = ProbeSerNr
                .Ident = ProbeSiteIdent
                .Lat = ProbeSiteLat
                .Lon = ProbeSiteLon
                .Alt = ProbeSiteAlt
            End With
        End With
        BaroSerNrVal.Text = BaroLog.Site.SerNr
        BaroTabShowSite()
        BaroTabShowProbeStatus()

        Return True

' Both error exits undo the same state. They clear the probe flag, close the port, restore the
' connect and file buttons, and re-enable level apply only when water entries exist.
InvalidProbe:
        ProbeIsBaro = False
        SerPort.Close()
        MessageBox.Show(NotBaroErrMsg, funcStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        EnableConnectButtons()
        BaroEnableFileButtons()
        If WaterLog.Entries.Count <> 0 Then
            LevelApplyButton.Enabled = True
        End If
        Return False

CommsError:
        ProbeIsBaro = False
        SerPort.Close()
        MessageBox.Show(CommsErrMsg, funcStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        EnableConnectButtons()
        BaroEnableFileButtons()
        If WaterLog.Entries.Count <> 0 Then
            LevelApplyButton.Enabled = True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Asks for a file and reads two serialized objects in a row, the marker string "LeveLineB" and
    ''' then a PressLog, in the order BaroDataSave writes them. Returns the log, or Nothing on
    ''' cancel or a bad file. The PressLogBinder on the formatter is in effect for both reads.
    ''' </summary>
    Private Function BaroDataLoad() As PressLog

        'begin code from msdn article on binary serialization
        With OpenDialog
            .Title = "Load LeveLine Baro Data"
            .DefaultExt = "llb"
            .Filter = "Baro data files (*.llb)|*.llb|" & _
                      "All files (*.*)|*.*"
            .FilterIndex = 1
            ' Clearing the name stops the dialog from offering the last file picked. OpenFile
            ' below opens the chosen file for reading.
            .FileName = String.Empty
        End With

        If OpenDialog.ShowDialog = DialogResult.Cancel Then Return Nothing

        Using LogFileStream As Stream = OpenDialog.OpenFile
            Dim LogFormatter As New Binary.BinaryFormatter With {.Binder = New PressLogBinder()}

            Dim SaveCursor As Cursor = Cursor
            Cursor = Cursors.WaitCursor
            Try
                'NOTES: file identifier = "LeveLineB" for baro log  = "LeveLineW" for water log
                '       data log format follows
                Dim LogFormatIdent As Object = LogFormatter.Deserialize(LogFileStream)
                ' Any first object other than this exact marker string is rejected before the
                ' second read.
                If TypeOf LogFormatIdent Is String AndAlso CStr(LogFormatIdent) = "LeveLineB" Then
                    Dim logObj As Object = LogFormatter.Deserialize(LogFileStream)
                    If TypeOf logObj Is PressLog Then
                        ' Assigning to the function name sets the return value. GoTo leaves both
                        ' the Try and the Using, so Finally restores the cursor and the stream is
                        ' disposed before ReadBaroLog runs.
                        BaroDataLoad = DirectCast(logObj, PressLog)
                        GoTo ReadBaroLog
                    End If
                End If
                ' If code gets here file must be serialized  wrong type or damaged
                GoTo InvalBaroFile
            Catch InvLogEx As Runtime.Serialization.SerializationException
                ' A damaged stream raises SerializationException and ends at the same error exit.
                ' Other exception types go on to the caller.
                GoTo InvalBaroFile
            Finally
                Cursor = SaveCursor
            End Try
        End Using
ReadBaroLog:
        ' Only a successful load marks the baro data as saved, because it now matches the file
        ' just read.
        BaroNotSaved = False
        Exit Function
InvalBaroFile:
        ' The reject path shows the error and returns Nothing, which the open handler takes as a
        ' signal to keep the current data.
        MessageBox.Show(InvalBaroFileErrMsg, "Open Data File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        BaroDataLoad = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Writes BaroLog, or only the selected rows when the user chooses that, to a chosen file as
    ''' the marker "LeveLineB" followed by the log. Returns True only when both objects were
    ''' written, and BaroNotSaved is cleared only then.
    ''' </summary>
    Private Function BaroDataSave() As Boolean
        'code following microsoft ex. code for SaveFileDialog control
        Dim limitedExport As Boolean = (BaroDataGrid.SelectedRows.Count <> 0 AndAlso ExportSelectionDialog.ShowDialog = Windows.Forms.DialogResult.Yes)

        With SaveDialog
            .Title = "Save LeveLine Baro Data"
            .DefaultExt = "llb"
            .Filter = "Baro data files (*.llb)|*.llb|" & _
                      "All files (*.*)|*.*"
            .FilterIndex = 1
            ' The default name is the current file's name, then the site ident, then the serial
            ' number.
            .FileName = If(BaroFileNameVal.Text <> String.Empty, Path.GetFileName(BaroFileNameVal.Text), If(BaroLog.Site.Ident <> String.Empty, BaroLog.Site.Ident, BaroLog.Site.SerNr))
        End With

        If SaveDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Return False
        'begin code adapted from microsoft beta version binary serialization article on msdn help
        Dim SaveCursor As Cursor = Cursor
        Cursor = Cursors.WaitCursor

        ' GetGridData returns BaroLog itself when the whole log is saved, or a new log that holds
        ' the selected entries in grid order.
        Dim saveLog As PressLog = GetGridData(BaroLog, BaroDataGrid, limitedExport)

        ' The stream is declared outside the Try so that Finally can dispose it whichever step
        ' fails.
        Dim logFileStream As Stream = Nothing
        Try
            logFileStream = SaveDialog.OpenFile
            Dim logFormatter As New Binary.BinaryFormatter

            ' The marker goes first because BaroDataLoad checks it before it reads the log.
            logFormatter.Serialize(logFileStream, "LeveLineB")
            logFormatter.Serialize(logFileStream, saveLog)
        Catch opErr As Exception When TypeOf opErr Is IO.IOException OrElse TypeOf opErr Is UnauthorizedAccessException
            MessageBox.Show(FileOutputErrMsg, "Save Data File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Return still runs Finally, so the cursor is restored and BaroNotSaved keeps its
            ' value. Exception types other than these two reach the caller.
            Return False
        Finally
            If logFileStream IsNot Nothing Then logFileStream.Dispose()
            Cursor = SaveCursor
        End Try

        BaroNotSaved = False

        Return True
    End Function

    ''' <summary>
    ''' The open button always comes back, but save and export return only when there are entries to
    ''' write.
    ''' </summary>
    Private Sub BaroEnableFileButtons()
        BaroOpenFileButton.Enabled = True
        If BaroLog.Entries.Count <> 0 Then
            BaroEnableSaveButtons()
        End If
    End Sub

    Private Sub BaroEnableSaveButtons()
        BaroSaveFileButton.Enabled = True
        BaroExportSheetButton.Enabled = True
        BaroExportGoogleButton.Enabled = True
        BaroExportChartButton.Enabled = True
    End Sub

    Private Sub BaroDisableFileButtons()
        BaroOpenFileButton.Enabled = False
        BaroSaveFileButton.Enabled = False
        BaroExportSheetButton.Enabled = False
        BaroExportGoogleButton.Enabled = False
        BaroExportChartButton.Enabled = False
    End Sub

    ''' <summary>
    ''' The displayed lat, lon, OSGB and UTM values all come from the same stored Lat and Lon.
    ''' </summary>
    Private Sub BaroTabShowSite()
        With BaroLog.Site
            BaroSiteIdentVal.Text = .Ident
            BaroSiteLatVal.Text = Units.FormatLat(.Lat)
            BaroSiteLonVal.Text = Units.FormatLon(.Lon)
            BaroSiteAltVal.Text = Units.FormatAlt(.Alt)
            BaroSiteOSGBVal.Text = OSGB.LatLonToOSGB(.Lat, .Lon)
            BaroSiteUTMVal.Text = UTM.LatLonToUTM(.Lat, .Lon)
        End With
    End Sub

    Private Sub BaroTabShowProbeStatus()
        BaroLogCountVal.Text = LogEntryCountStr
        BaroLogFreeVal.Text = LogFreeStr
        BaroBattLifeVal.Text = BattLifeStr
    End Sub

    ''' <summary>
    ''' Empties BaroLog.Entries and has the binding source reread it, so the grid shows no rows.
    ''' </summary>
    Private Sub BaroDataClear()
        BaroLog.Entries.Clear()
        BaroDataBindingSource.ResetBindings(False)
        For Each DPSeries As Windows.Forms.DataVisualization.Charting.Series In BaroDataChart.Series
            ' Points are removed from the last index down, so the remaining indexes stay valid as
            ' the collection shrinks.
            For index As Integer = DPSeries.Points.Count - 1 To 0 Step -1
                DPSeries.Points.RemoveAt(index)
            Next
        Next
        ' Refresh repaints at once, so the empty grid and chart appear before a load or upload
        ' begins.
        Refresh()
    End Sub

    ''' <summary>
    ''' Water version of the upload. Unlike the baro tab, it always marks level results as stale.
    ''' </summary>
    Private Sub WaterDataUploadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WaterDataUploadButton.Click
        If WaterNotSaved Then
            If MessageBox.Show(WaterNotSavedWarnMsg, "Upload Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                WaterDataSave()
            End If
        End If

        If WaterConnect("Upload Data") Then
            'NOTES: No need to check EventConfigsDiffer; config cannot be changed while upload data button is enabled
            If LogEntryCount = 0 Then
                ' Both probe flags are cleared before the port closes.
                ProbeIsBaro = False
                ProbeIsEC = False
                SerPort.Close()
                MessageBox.Show(NoDataWarnMsg, "Upload Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                EnableConnectButtons()
                WaterEnableFileButtons()
                If WaterLog.Entries.Count <> 0 Then
                    LevelApplyButton.Enabled = True
                End If
            Else
                WaterFileNameVal.Text = String.Empty
                WaterNotSaved = True
                LevelNotCalculated = True
                WaterDataClear()
                UploadProgressText = WaterUploadProgressText
                UploadProgressBar = WaterUploadProgressBar
                UploadAbortButton = WaterUploadAbortButton
                UploadProgressText.Visible = True
                UploadProgressBar.Visible = True
                UploadAbortButton.Visible = True
                UploadAbortButton.Enabled = True
                UploadProgressBar.Maximum = LogEntryCount
                ' This is the same hand-over as the baro upload, pointed at WaterLog.Entries and
                ' the water controls.
                UploadData = WaterLog.Entries
                UploadDataBindingSource = WaterDataBindingSource
                UploadDataGrid = WaterDataGrid
                UploadDataChart = WaterDataChart

                EnableFileButtons = AddressOf WaterEnableFileButtons
                GetLogWorker.RunWorkerAsync()
                'Checks for Conductivity and Salinity
                ProbeIsEC = (WaterLog.Site.SerNr(7) <> "0"c) And (WaterLog.Site.SerNr(4) >= "7"c Or WaterLog.Site.SerNr(0) > "1"c)

                ' For an EC log the density source is fixed to the temp-and-salinity option and
                ' the salinity entry is hidden. Otherwise the group is unlocked, temperature-only
                ' density is selected and the salinity entry is shown. Only site fields and
                ' controls are used here, not the entries that the worker is filling.
                If ProbeIsEC = True Then
                    LevelDensityGroupBox.Enabled = False
                    LevelDensitySalRadioButton.Checked = True
                    LevelSalVal.Visible = False
                    LevelSalUnits.Visible = False
                    LevelDensitySalRadioButton.Text = "Temp And Salinity"
                End If

                If ProbeIsEC = False Then
                    LevelDensityGroupBox.Enabled = True
                    LevelDensityTempRadioButton.Checked = True
                    LevelSalVal.Visible = True
                    LevelSalUnits.Visible = True
                    LevelDensitySalRadioButton.Text = "Temp and Salinity of:"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads only the water probe's site and status. The entries are cleared, but ProbeIsEC keeps
    ''' the value WaterConnect derived from the serial number.
    ''' </summary>
    Private Sub WaterStatusUploadButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WaterStatusUploadButton.Click
        If WaterNotSaved Then
            If MessageBox.Show(WaterNotSavedWarnMsg, "Upload Status", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                WaterDataSave()
            End If
        End If

        If WaterConnect("Upload Status") Then
            'NOTES: No need to check EventConfigsDiffer; config cannot be changed while upload data button is enabled
            WaterFileNameVal.Text = String.Empty
            WaterNotSaved = False
            WaterDataClear()
            'NOTES: At this point SerPort is open and the water sensor is selected and initialized
            ProbeIsBaro = False
            SerPort.Close()
            EnableConnectButtons()
            WaterEnableFileButtons()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the current water data with a saved file. ProbeIsEC is derived from the file's
    ''' serial number, so the EC layout follows the loaded log rather than the last probe. Level
    ''' apply is enabled because water data now exists, and level results are marked stale.
    ''' </summary>
    Private Sub WaterOpenFileButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WaterOpenFileButton.Click
        If WaterNotSaved Then
            If MessageBox.Show(WaterNotSavedWarnMsg, "Open Data File", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                WaterDataSave()
            End If
        End If

        Dim ReadLog As PressLog = WaterDataLoad()
        If ReadLog IsNot Nothing Then
            Dim SaveCursor As Cursor = Cursor
            Cursor = Cursors.WaitCursor
            WaterDataClear()
            WaterLog = ReadLog
            ProbeIsEC = False
            LogEntryCountStr = WaterLog.Entries.Count.ToString
            LogFreeStr = String.Empty
            BattLifeStr = String.Empty
            WaterFileNameVal.Text = OpenDialog.FileName
            WaterSerNrVal.Text = WaterLog.Site.SerNr
            'Checks for Conductivity and Salinity
            ProbeIsEC = (WaterLog.Site.SerNr(7) <> "0"c) And (WaterLog.Site.SerNr(4) >= "7"c Or WaterLog.Site.SerNr(0) > "1"c)
            WaterTabShowSite()
            WaterTabShowProbeStatus()
            WaterDataBindingSource.DataSource = WaterLog.Entries
            WaterDataGrid.ClearSelection()
            WaterDataChart.DataBind()
            ' The EC chart area is reset too, along with the pressure and temperature areas.
            WaterDataChart.ChartAreas("PressChartArea").AxisX.ScaleView.ZoomReset(0)
            WaterDataChart.ChartAreas("TempChartArea").AxisY.ScaleView.ZoomReset(0)
            WaterDataChart.ChartAreas("PressChartArea").AxisY.ScaleView.ZoomReset(0)
            WaterDataChart.ChartAreas("ECChartArea").AxisY.ScaleView.ZoomReset(0)
            Cursor = SaveCursor
            WaterEnableSaveButtons()
            LevelCheckBaroOptions()
            LevelApplyButton.Enabled = True
            'Level Data Sources & Tab design for EC
            If ProbeIsEC = True Then
                LevelDensityGroupBox.Enabled = False
                LevelDensitySalRadioButton.Checked = True
                LevelSalVal.Visible = False
                LevelSalUnits.Visible = False
                LevelDensitySalRadioButton.Text = "Temp And Salinity"
            End If

            If ProbeIsEC = False Then

                LevelDensityGroupBox.Enabled = True
                LevelDensityTempRadioButton.Checked = True
                LevelSalVal.Visible = True
                LevelSalUnits.Visible = True
                LevelDensitySalRadioButton.Text = "Temp and Salinity of:"
            End If
            LevelNotCalculated = True
        End If
    End Sub

    Private Sub WaterSaveFileButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WaterSaveFileButton.Click
        If WaterDataSave() Then
            WaterFileNameVal.Text = SaveDialog.FileName
        End If
    End Sub

    Private Sub WaterExportSheetButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WaterExportSheetButton.Click
        ' The wait cursor covers the whole spreadsheet export.
        Dim saveCursor As Cursor = Cursor
        Cursor = Cursors.WaitCursor
        ExportSheet(WaterDataGrid, WaterLog.Site, WaterOSGBCheckBox.Checked, WaterUTMCheckBox.Checked, WaterFileNameVal.Text)
        Cursor = saveCursor
    End Sub

    Private Sub WaterExportGoogleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WaterExportGoogleButton.Click
        ' The two tests exclude each other. EC logs get the export that adds salinity and
        ' conductivity sections.
        If ProbeIsEC = False Then
            ExportGoogle(WaterDataGrid, WaterLog.Site, "--- PRESSURE ---", Units.GetPressUnitsFormat, Units.GetPressUnitsLabel, WaterFileNameVal.Text)
        End If
        If ProbeIsEC = True Then
            ExportGoogleEC(WaterDataGrid, WaterLog.Site, "--- PRESSURE ---", Units.GetPressUnitsFormat, Units.GetPressUnitsLabel, WaterFileNameVal.Text)
        End If
    End Sub

    Private Sub WaterExportChartButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WaterExportChartButton.Click
        ExportChart(WaterDataChart, WaterLog.Site, WaterFileNameVal.Text)
    End Sub

    Private Sub WaterUploadAbortButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WaterUploadAbortButton.Click
        If MessageBox.Show(AbortWarnMsg, "Abort", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' As on the baro tab, the button is disabled first and the worker stops before its
            ' next chunk.
            WaterUploadAbortButton.Enabled = False
            GetLogWorker.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' Water version of BaroConnect. Any sensor type except baro is accepted. IsGauge follows the
    ''' probe. ProbeIsEC is reset after GetSensorType, so every early exit leaves it False, and on
    ''' success it is set again from the serial number.
    ''' </summary>
    Private Function WaterConnect(ByVal funcStr As String) As Boolean
        'NOTES: the function returns false when error occurs and serial port is closed and connect button(s) enabled
        LevelApplyButton.Enabled = False
        WaterDisableFileButtons()
        DisableConnectButtons()
        If Not DetectProbe() Then
            'NOTES: If disconnected SerPort is closed and the probe is not selected
            MessageBox.Show(UploadDetectErrMsg, funcStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            EnableConnectButtons()
            WaterEnableFileButtons()
            If WaterLog.Entries.Count <> 0 Then
                LevelApplyButton.Enabled = True
            End If
            Return False
        End If

        Try
            GetSensorType()
            ProbeIsEC = False
            If ProbeIsBaro Then
                GoTo InvalidProbe
            End If
            LeveLine.PcGetSite(ProbeSiteIdent, ProbeSiteLat, ProbeSiteLon, ProbeSiteAlt)
            GetProbeStatus()
        Catch InvOpEx As InvalidOperationException
            GoTo CommsError
        Catch TimEx As TimeoutException
            GoTo CommsError
        Catch InvRespEx As LeveLineComms.InvalRespException
            GoTo CommsError
        End Try

        With WaterLog
            .IsGauge = ProbeIsGauge
            With .Site
                .SerNr = ProbeSerNr
                .Ident = ProbeSiteIdent
                .Lat = ProbeSiteLat
                .Lon = ProbeSiteLon
                .Alt = ProbeSiteAlt
            End With
        End With
        ' A log counts as EC when the serial number's eighth character is not '0' and either its
        ' fifth is at least '7' or its first is above '1'. For example, a serial starting with '2'
        ' whose eighth character is '5' qualifies. The serial number needs at least eight
        ' characters for this test.
        WaterSerNrVal.Text = WaterLog.Site.SerNr
        'Checks for Conductivity and Salinity
        ProbeIsEC = (WaterLog.Site.SerNr(7) <> "0"c) And (WaterLog.Site.SerNr(4) >= "7"c Or WaterLog.Site.SerNr(0) > "1"c)
        WaterTabShowSite()
        WaterTabShowProbeStatus()
        Return True

' These failure exits mirror BaroConnect's. The water file buttons are restored instead of the
' baro ones.
InvalidProbe:
        ProbeIsBaro = False
        SerPort.Close()
        MessageBox.Show(NotWaterErrMsg, funcStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        EnableConnectButtons()
        WaterEnableFileButtons()
        If WaterLog.Entries.Count <> 0 Then
            LevelApplyButton.Enabled = True
        End If
        Return False

CommsError:
        ProbeIsBaro = False
        SerPort.Close()
        MessageBox.Show(CommsErrMsg, funcStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        EnableConnectButtons()
        WaterEnableFileButtons()
        If WaterLog.Entries.Count <> 0 Then
            LevelApplyButton.Enabled = True
        End If
        Return False
    End Function
End Class
