Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '==============================================================================
    ' Water data load

    Private Function WaterDataLoad() As PressLog

        ' Every property is set on each call so no filter, title or name carries over from an
        ' earlier use of OpenDialog. Clearing FileName means no earlier choice is offered.
        With OpenDialog
            .Title = "Load LeveLine Water Pressure Data"
            .DefaultExt = "llw"
            .Filter = "Water pressure data files (*.llw)|*.llw|All files (*.*)|*.*"
            .FilterIndex = 1
            .FileName = String.Empty
        End With

        ' Cancelling returns Nothing with no message. An invalid file also returns Nothing, so
        ' callers cannot tell the two apart by the result.
        If OpenDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Return Nothing
        End If

        ' The stream is disposed in the outer Finally, which runs on every way out of this block,
        ' including the Return of the loaded log.
        Dim file As Stream = OpenDialog.OpenFile()
        Try
            ' A .llw file holds two serialized objects in sequence: the identifier string, then
            ' the PressLog. WaterDataSave writes them in that order. The same formatter and binder
            ' read both.
            Dim formatter As New BinaryFormatter() With {.Binder = New PressLogBinder()}

            ' The cursor is saved outside the inner Try so that its Finally restores it after a
            ' successful load, a rejected identifier and a serialization error alike.
            Dim previousCursor As Cursor = Me.Cursor
            Me.Cursor = Cursors.WaitCursor
            Try
                ' read a string file identifier
                Dim id As Object = formatter.Deserialize(file)
                ' Exit Try leaves only the inner Try. The Finally blocks still run, and control
                ' falls through to the invalid-file message.
                If Not TypeOf id Is String OrElse CStr(id) <> "LeveLineW" Then
                    Exit Try
                End If
                Dim obj As Object = formatter.Deserialize(file)
                If TypeOf obj Is PressLog Then
                    ' success
                    WaterNotSaved = False
                    ' Returning from here still runs both Finally blocks, so the cursor is
                    ' restored and the stream closed before the caller gets the log.
                    Return CType(obj, PressLog)
                End If
            Catch ex As SerializationException
                ' invalid file
            Finally
                ' Only SerializationException is caught above. Any other exception leaves the
                ' method after both Finally blocks have run, without the message below.
                Me.Cursor = previousCursor
            End Try

        Finally
            If file IsNot Nothing Then
                file.Dispose()
            End If
        End Try

        ' Reached when the identifier is wrong, when the second object is not a PressLog, or when
        ' deserialization threw a SerializationException.
        MessageBox.Show(InvalWaterFileErrMsg, "Open Data File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return Nothing
    End Function

    '==============================================================================
    ' Water data save

    Private Function WaterDataSave() As Boolean

        ' The selection prompt appears only when some grid rows are selected. AndAlso skips the
        ' dialog otherwise. With no selection, or any answer but Yes, the whole log is saved.
        Dim exportSelection As Boolean = (WaterDataGrid.SelectedRows.Count <> 0 AndAlso _
         ExportSelectionDialog.ShowDialog() = Windows.Forms.DialogResult.Yes)

        With SaveDialog
            .Title = "Save LeveLine Water Pressure Data"
            .DefaultExt = "llw"
            .Filter = "Water pressure data files (*.llw)|*.llw|All files (*.*)|*.*"
            .FilterIndex = 1
            ' The default name is the current file's name, for example "C:\data\well3.llw" gives
            ' "well3.llw". With no current file it is the site Ident, or the serial number when
            ' Ident is empty.
            .FileName = If(String.IsNullOrEmpty(WaterFileNameVal.Text), If(String.IsNullOrEmpty(WaterLog.Site.Ident), WaterLog.Site.SerNr, WaterLog.Site.Ident), Path.GetFileName(WaterFileNameVal.Text))
        End With

        ' Cancelling returns False and leaves WaterNotSaved as it was.
        If SaveDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Return False
        End If

        Dim previousCursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        ' The data to write is built from WaterLog and the grid before the file is opened,
        ' honouring the selection answer.
        Dim data As PressLog = GetGridData(WaterLog, WaterDataGrid, exportSelection)

        Dim file As Stream = Nothing
        Try
            ' SaveFileDialog.OpenFile creates the file or replaces an existing one, so its old
            ' contents are lost once this succeeds.
            file = SaveDialog.OpenFile()
            Dim formatter As New BinaryFormatter()
            ' The identifier and the order of these two writes must match what WaterDataLoad
            ' checks; changing either makes saved files unreadable by it.
            formatter.Serialize(file, "LeveLineW")
            formatter.Serialize(file, data)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            ' Only I/O and access errors are reported here. The Finally still disposes the stream
            ' and restores the cursor before the False return.
            MessageBox.Show(FileOutputErrMsg, "Save Data File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            If file IsNot Nothing Then
                file.Dispose()
            End If
            Me.Cursor = previousCursor
        End Try

        ' WaterNotSaved is cleared only after both objects were written without an exception.
        WaterNotSaved = False
        Return True

    End Function

    Private Sub WaterEnableFileButtons()

        WaterOpenFileButton.Enabled = True
        ' Save and export buttons are enabled only when the log has entries. This method never
        ' disables them; WaterDisableFileButtons does that.
        If WaterLog.Entries.Count <> 0 Then
            WaterEnableSaveButtons()
        End If

    End Sub

    Private Sub WaterEnableSaveButtons()

        WaterSaveFileButton.Enabled = True
        WaterExportSheetButton.Enabled = True
        WaterExportGoogleButton.Enabled = True
        WaterExportChartButton.Enabled = True

    End Sub

    Private Sub WaterDisableFileButtons()

        WaterOpenFileButton.Enabled = False
        WaterSaveFileButton.Enabled = False
        WaterExportSheetButton.Enabled = False
        WaterExportGoogleButton.Enabled = False
        WaterExportChartButton.Enabled = False

    End Sub

    ''' <summary>
    ''' The OSGB and UTM references are derived from the same latitude and longitude as the text
    ''' fields. UTM.LatLonToUTM shows its dashed placeholder when either value is missing or the
    ''' latitude lies outside 80° S to 84° N.
    ''' </summary>
    Private Sub WaterTabShowSite()

        With WaterLog.Site
            WaterSiteIdentVal.Text = .Ident
            WaterSiteLatVal.Text = Units.FormatLat(.Lat)
            WaterSiteLonVal.Text = Units.FormatLon(.Lon)
            WaterSiteAltVal.Text = Units.FormatAlt(.Alt)
            WaterSiteOSGBVal.Text = OSGB.LatLonToOSGB(.Lat, .Lon)
            WaterSiteUTMVal.Text = UTM.LatLonToUTM(.Lat, .Lon)
        End With

    End Sub

    Private Sub WaterTabShowProbeStatus()

        WaterLogCountVal.Text = LogEntryCountStr
        WaterLogFreeVal.Text = LogFreeStr
        WaterBattLifeVal.Text = BattLifeStr

    End Sub

    Private Sub WaterDataClear()

        ' The entries are emptied first. ResetBindings(False) then makes the bound grid re-read
        ' the now empty list without a schema change.
        WaterLog.Entries.Clear()
        WaterDataBindingSource.ResetBindings(False)
        For Each series As DataVisualization.Charting.Series In WaterDataChart.Series
            ' Points are removed from the last index down, so each RemoveAt leaves the indices
            ' still to be visited unchanged. Refresh then repaints at once.
            For i As Integer = series.Points.Count - 1 To 0 Step -1
                series.Points.RemoveAt(i)
            Next
        Next
        Refresh()

    End Sub

    '==============================================================================
    ' Level calculations

    Private Sub LevelApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelApplyButton.Click

        ' set the site data
        With LevelData.Site
            ' Each site field is copied from the water log, so the level tab shows the site of the
            ' data the levels are calculated from.
            .SerNr = WaterLog.Site.SerNr
            .Ident = WaterLog.Site.Ident
            .Lat = WaterLog.Site.Lat
            .Lon = WaterLog.Site.Lon
            .Alt = WaterLog.Site.Alt
        End With
        LevelSerNrVal.Text = WaterLog.Site.SerNr
        LevelTabShowSite()

        ' set the calculation parameters
        With LevelData
            ' The radio buttons choose the barometric correction. None is used when neither the
            ' offset, zeros nor file option is checked.
            If LevelBaroOffsetRadioButton.Checked Then
                .BaroCorrType = LevelLog.BaroCorr.Fixed
            ElseIf LevelBaroZerosRadioButton.Checked Then
                .BaroCorrType = LevelLog.BaroCorr.Zeros
            ElseIf LevelBaroFileRadioButton.Checked Then
                .BaroCorrType = LevelLog.BaroCorr.File
            Else
                .BaroCorrType = LevelLog.BaroCorr.None
            End If
            ' BaroOffset is the field kept in step with LevelBaroOffsetVal by its ValueChanged
            ' handler and by the unit-change code. It is passed whatever correction type is
            ' chosen.
            .BaroOffset = BaroOffset
            If LevelDensitySalRadioButton.Checked Then
                .DensityCorrType = LevelLog.DensityCorr.TempSal
            ElseIf LevelDensityECRadioButton.Checked Then
                .DensityCorrType = LevelLog.DensityCorr.TempEC
            Else
                .DensityCorrType = LevelLog.DensityCorr.TempOnly
            End If
            ' An EC probe overrides whichever density option the user selected.
            If ProbeIsEC Then
                .DensityCorrType = LevelLog.DensityCorr.RealEC
            End If
            ' Salinity and conductivity are both set whatever density option is selected.
            .Salinity = CDbl(LevelSalVal.Value)
            .Conductivity = CDbl(LevelECVal.Value)
            ' The level offset is applied only when its check box is ticked; otherwise zero is
            ' passed.
            .LevelOffset = If(LevelOffsetCheckBox.Checked, LevelOffset, 0.0R)
            If LevelAverageCheckBox.Checked Then
                ' The average count is forced to be odd. For example, 6 gives numLevel 2 and the
                ' control is reset to 5, 7 gives 3 and stays 7, and 1 gives 0. A changed value
                ' raises ValueChanged, which marks the results stale.
                Dim numLevel As Integer = (Convert.ToInt32(LevelAverageCount.Value) - 1) \ 2
                LevelAverageCount.Value = numLevel * 2 + 1
                .AvgRecCount = numLevel
            Else
                .AvgRecCount = 0
            End If
        End With

        ' As for saving, the prompt is shown only when rows are selected; otherwise every row is
        ' used.
        Dim correctSelection As Boolean = (WaterDataGrid.SelectedRows.Count <> 0 AndAlso _
         CorrectSelectionDialog.ShowDialog() = Windows.Forms.DialogResult.Yes)

        Dim previousCursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        Dim rows As IEnumerable(Of DataGridViewRow) = GetGridRows(WaterDataGrid, correctSelection)

        ' Each grid row's DataBoundItem is taken as the PressEntry it displays. The list keeps the
        ' order GetGridRows returns.
        Dim data As New List(Of PressEntry)()
        For Each row As DataGridViewRow In rows
            data.Add(CType(row.DataBoundItem, PressEntry))
        Next row

        ' do calculations and display results
        If Not LevelData.CheckParams(data, BaroLog.Entries) Then
            ' When the check fails, the cursor is restored before the message. The method returns
            ' before LevelDataClear, so the previous level results and LevelNotCalculated stay as
            ' they were.
            Me.Cursor = previousCursor
            MessageBox.Show(BaroCoverErrMsg, "Apply Correction", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' The old entries and chart points are cleared first, so the new results are not mixed
        ' with those of an earlier calculation.
        LevelDataClear()
        LevelData.GenerateLevelData(data, BaroLog.Entries)
        LevelDataBindingSource.ResetBindings(False)
        LevelDataGrid.ClearSelection()
        LevelDataChart.DataBind()
        ' The level export buttons are enabled only after a calculation has passed CheckParams.
        LevelExportSheetButton.Enabled = True
        LevelExportGoogleButton.Enabled = True
        LevelExportChartButton.Enabled = True
        ' ZoomReset(0) discards every saved zoom state of these axes, so they show the full range
        ' of the new data.
        LevelDataChart.ChartAreas("LevelChartArea").AxisX.ScaleView.ZoomReset(0)
        LevelDataChart.ChartAreas("TempChartArea").AxisY.ScaleView.ZoomReset(0)
        LevelDataChart.ChartAreas("LevelChartArea").AxisY.ScaleView.ZoomReset(0)

        Me.Cursor = previousCursor
        ' The flag is cleared last, so a ValueChanged raised by the average-count correction above
        ' does not leave fresh results marked as stale.
        LevelNotCalculated = False

    End Sub

    Private Sub LevelExportSheetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelExportSheetButton.Click

        ' If a setting changed since the last Apply, the user may stop here. Answering Yes exports
        ' the results already in the grid.
        If LevelNotCalculated AndAlso MessageBox.Show(LevelNotCalcWarnMsg, "Export Spreadsheet File", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Return
        End If

        Dim previousCursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        ' An empty file name makes ExportSheet default to the site Ident or serial number.
        ExportSheet(LevelDataGrid, LevelData.Site, LevelOSGBCheckBox.Checked, LevelUTMCheckBox.Checked, String.Empty)

        Me.Cursor = previousCursor

    End Sub

    Private Sub LevelExportGoogleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelExportGoogleButton.Click

        If LevelNotCalculated AndAlso MessageBox.Show(LevelNotCalcWarnMsg, "Export Google Earth File", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Return
        End If
        ' The two tests are exclusive, so exactly one exporter runs, chosen by ProbeIsEC.
        If Not ProbeIsEC Then
            ExportGoogle(LevelDataGrid, LevelData.Site, "----- LEVEL -----", Units.GetLevelUnitsFormat(), Units.GetLevelUnitsLabel(), String.Empty)
        End If
        If ProbeIsEC Then
            ExportGoogleEC(LevelDataGrid, LevelData.Site, "----- LEVEL -----", Units.GetLevelUnitsFormat(), Units.GetLevelUnitsLabel(), String.Empty)
        End If
    End Sub

    Private Sub LevelExportChartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelExportChartButton.Click

        ' Unlike the other level exports, the chart export does not check LevelNotCalculated.
        ExportChart(LevelDataChart, LevelData.Site, String.Empty)

    End Sub

    Private Sub LevelTabShowSite()

        With LevelData.Site
            LevelSiteIdentVal.Text = .Ident
            LevelSiteLatVal.Text = Units.FormatLat(.Lat)
            LevelSiteLonVal.Text = Units.FormatLon(.Lon)
            LevelSiteAltVal.Text = Units.FormatAlt(.Alt)
            LevelSiteOSGBVal.Text = OSGB.LatLonToOSGB(.Lat, .Lon)
            LevelSiteUTMVal.Text = UTM.LatLonToUTM(.Lat, .Lon)
        End With

    End Sub

    Private Sub LevelCheckBaroOptions()

        ' While the flag is set, the offset control's ValueChanged handler returns at once, so
        ' these changes neither mark results stale nor update BaroOffset midway.
        IgnoreBaroOffsetChange = True
        If WaterLog.IsGauge Then
            ' File correction is not available for gauge logs. The option is unchecked before it
            ' is disabled so a disabled button is never left selected, and the offset becomes
            ' zero.
            If LevelBaroFileRadioButton.Checked Then
                LevelBaroNoneRadioButton.Checked = True
            End If
            LevelBaroFileRadioButton.Enabled = False
            LevelBaroOffsetVal.Value = 0D
        Else
            LevelBaroFileRadioButton.Enabled = True
            ' For other logs, file correction is allowed again and the offset resets to
            ' AbsBaroOffsetDefault in the selected pressure units.
            LevelBaroOffsetVal.Value = CDec(Units.PressToSelectedUnits(AbsBaroOffsetDefault))
        End If
        IgnoreBaroOffsetChange = False
        ' BaroOffset is set once, from the control's final value, so the field and the display
        ' agree.
        BaroOffset = Units.PressFromSelectedUnits(CDbl(LevelBaroOffsetVal.Value))

    End Sub

    Private Sub LevelBaroRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelBaroNoneRadioButton.CheckedChanged, LevelBaroZerosRadioButton.CheckedChanged, LevelBaroFileRadioButton.CheckedChanged

        ' Any change to these options marks the level results stale, and later exports will warn.
        LevelNotCalculated = True

    End Sub

    Private Sub LevelBaroOffsetRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelBaroOffsetRadioButton.CheckedChanged

        ' The offset can be edited only while the fixed-offset option is selected.
        LevelBaroOffsetVal.Enabled = LevelBaroOffsetRadioButton.Checked
        LevelNotCalculated = True

    End Sub

    Private Sub LevelChangePressUnits()

        With LevelBaroOffsetVal
            ' ensure min/max values are acceptable
            IgnoreBaroOffsetChange = True

            .Minimum = CDec(Units.PressToSelectedUnits(BaroOffsetMin))
            .Maximum = CDec(Units.PressToSelectedUnits(BaroOffsetMax))
            .DecimalPlaces = Units.GetPressUnitsDecimalPlaces()
            .Increment = CDec(Units.PressToSelectedUnits(BaroOffsetInc))
            Dim value As Decimal = CDec(Units.PressToSelectedUnits(BaroOffset))
            ' The converted offset is clamped into the new range before assignment, so the setter
            ' cannot throw.
            If value < .Minimum Then
                value = .Minimum
            ElseIf value > .Maximum Then
                value = .Maximum
            End If
            .Value = value

            IgnoreBaroOffsetChange = False
            ' BaroOffset is read back from the control, so any clamping above is kept in the
            ' stored value.
            BaroOffset = Units.PressFromSelectedUnits(CDbl(.Value))
        End With

        LevelBaroOffsetUnits.Text = Units.GetPressUnitsLabel()

    End Sub

    Private Sub LevelBaroOffsetVal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelBaroOffsetVal.ValueChanged

        ' Changes made by the form itself are skipped. User edits are stored, converted from the
        ' selected units, and mark the results stale.
        If IgnoreBaroOffsetChange Then
            Return
        End If
        BaroOffset = Units.PressFromSelectedUnits(CDbl(LevelBaroOffsetVal.Value))
        LevelNotCalculated = True

    End Sub

    Private Sub LevelDensityTempRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelDensityTempRadioButton.CheckedChanged

        LevelNotCalculated = True

    End Sub

    Private Sub LevelDensitySalRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelDensitySalRadioButton.CheckedChanged

        LevelSalVal.Enabled = LevelDensitySalRadioButton.Checked
        LevelNotCalculated = True

    End Sub

    Private Sub LevelDensityECRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelDensityECRadioButton.CheckedChanged

        LevelECVal.Enabled = LevelDensityECRadioButton.Checked
        LevelNotCalculated = True

    End Sub

    Private Sub LevelSalECVal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelSalVal.ValueChanged, LevelECVal.ValueChanged

        LevelNotCalculated = True

    End Sub

    Private Sub LevelOffsetCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelOffsetCheckBox.CheckedChanged

        LevelOffsetVal.Enabled = LevelOffsetCheckBox.Checked
        LevelNotCalculated = True

    End Sub

    Private Sub LevelChangeLevelUnits()

        With LevelOffsetVal
            ' ensure min/max values are acceptable
            IgnoreLevelOffsetChange = True

            .Minimum = CDec(Units.LevelToSelectedUnits(-LevelOffsetMax))
            .Maximum = CDec(Units.LevelToSelectedUnits(LevelOffsetMax))
            .DecimalPlaces = Units.GetLevelUnitsDecimalPlaces()
            .Increment = CDec(Units.LevelToSelectedUnits(LevelOffsetInc))
            Dim value As Decimal = CDec(Units.LevelToSelectedUnits(LevelOffset))
            If value < .Minimum Then
                value = .Minimum
            End If
            If value > .Maximum Then
                value = .Maximum
            End If
            .Value = value

            IgnoreLevelOffsetChange = False
            LevelOffset = Units.LevelFromSelectedUnits(CDbl(.Value))
        End With
        LevelOffsetUnits.Text = Units.GetLevelUnitsLabel()

    End Sub

    Private Sub LevelOffsetVal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelOffsetVal.ValueChanged

        ' As for the barometric offset, programmatic changes are ignored and user edits update
        ' LevelOffset and mark the results stale.
        If IgnoreLevelOffsetChange Then
            Return
        End If
        LevelOffset = Units.LevelFromSelectedUnits(CDbl(LevelOffsetVal.Value))
        LevelNotCalculated = True

    End Sub

    Private Sub LevelAverageCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelAverageCheckBox.CheckedChanged

        ' The count can be edited only while averaging is ticked. Toggling averaging marks the
        ' results stale.
        LevelAverageCount.Enabled = LevelAverageCheckBox.Checked
        LevelNotCalculated = True

    End Sub

    Private Sub LevelAverageCount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LevelAverageCount.ValueChanged

        LevelNotCalculated = True

    End Sub

    Private Sub LevelDataClear()

        ' The same clearing steps as WaterDataClear, applied to the level entries and chart.
        LevelData.Entries.Clear()
        LevelDataBindingSource.ResetBindings(False)
        For Each series As DataVisualization.Charting.Series In LevelDataChart.Series
            For i As Integer = series.Points.Count - 1 To 0 Step -1
                series.Points.RemoveAt(i)
            Next
        Next
        Refresh()

    End Sub

    Private Sub DisableConnectButtons()

        SetupConnectButton.Enabled = False
        BaroDataUploadButton.Enabled = False
        BaroStatusUploadButton.Enabled = False
        WaterDataUploadButton.Enabled = False
        WaterStatusUploadButton.Enabled = False

    End Sub

    Private Sub EnableConnectButtons()

        SetupConnectButton.Enabled = True
        BaroDataUploadButton.Enabled = True
        BaroStatusUploadButton.Enabled = True
        WaterDataUploadButton.Enabled = True
        WaterStatusUploadButton.Enabled = True

    End Sub

    '==============================================================================
    ' Spreadsheet export

    Private Sub ExportSheet(ByVal dataGrid As DataGridView, ByVal site As SiteInfo, ByVal exportOSGB As Boolean, ByVal exportUTM As Boolean, ByVal fileName As String)

        ' The selection prompt is shown only when the grid has selected rows; otherwise every row
        ' is exported.
        Dim exportSelection As Boolean = (dataGrid.SelectedRows.Count <> 0 AndAlso _
         ExportSelectionDialog.ShowDialog() = Windows.Forms.DialogResult.Yes)

        With SaveDialog
            .Title = "Export Spreadsheet File"
            .DefaultExt = "tab"
            .Filter = "Tab-separated value files (*.tab)|*.tab|All files (*.*)|*.*"
            .FilterIndex = 1
            ' The default name is fileName without its extension, for example "well3.llw" gives
            ' "well3". With no file name it is the site Ident, or the serial number when Ident is
            ' empty. DefaultExt supplies ".tab".
            .FileName = If(String.IsNullOrEmpty(fileName), If(String.IsNullOrEmpty(site.Ident), site.SerNr, site.Ident), Path.GetFileNameWithoutExtension(fileName))
        End With

        If SaveDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Return
        End If

        Dim previousCursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        ' The rows are gathered before the file is opened. They are written in the order
        ' GetGridRows returns.
        Dim rows As IEnumerable(Of DataGridViewRow) = GetGridRows(dataGrid, exportSelection)

        Dim file As StreamWriter = Nothing
        Try
            ' StreamWriter replaces any existing file. The Finally disposes it, which flushes what
            ' was written.
            file = New StreamWriter(SaveDialog.FileName)
            With file
                ' The file layout is: a site header line, a site values line, a blank line, a
                ' column header line, then one line per row. The OSGB and UTM columns are added to
                ' both site lines together so they stay aligned.
                .Write("Site Ident" & vbTab & "Serial number" & vbTab & "Latitude" & vbTab & "Longitude" & vbTab & "Altitude")
                If exportOSGB Then
                    .Write(vbTab & "OSGB Grid Ref")
                End If
                If exportUTM Then
                    .Write(vbTab & "UTM Grid Ref")
                End If
                .Write(vbCrLf)
                ' The Ident is written in double quotes. Degree and minute marks are stripped from
                ' the latitude and longitude text.
                .Write(""""c & site.Ident & """"c & vbTab & site.SerNr & vbTab & _
                 Units.FormatLat(site.Lat).Replace("°", String.Empty).Replace("'", String.Empty) & vbTab & _
                 Units.FormatLon(site.Lon).Replace("°", String.Empty).Replace("'", String.Empty) & vbTab & _
                 Units.FormatAlt(site.Alt))
                If exportOSGB Then
                    .Write(vbTab & OSGB.LatLonToOSGB(site.Lat, site.Lon))
                End If
                If exportUTM Then
                    .Write(vbTab & UTM.LatLonToUTM(site.Lat, site.Lon))
                End If
                .Write(vbCrLf)
                .Write(vbCrLf)
                Dim column As DataGridViewColumn
                Dim index As Integer = 0
                For Each column In dataGrid.Columns
                    ' The first two grid columns share one output column. For headers A, B and C
                    ' the line is "A & B", a tab, then "C". Degree signs are removed from the
                    ' headers.
                    If index = 1 Then
                        .Write(" & ")
                    ElseIf index >= 2 Then
                        .Write(vbTab)
                    End If
                    .Write(column.HeaderText.Replace("°", String.Empty))
                    index += 1
                Next
                .Write(vbCrLf)
                For Each row As DataGridViewRow In rows
                    index = 0
                    For Each cell As DataGridViewCell In row.Cells
                        ' Data rows use the same merge, with a space between the first two cells,
                        ' so each row has as many fields as the header line.
                        If index = 1 Then
                            .Write(" ")
                        ElseIf index >= 2 Then
                            .Write(vbTab)
                        End If
                        ' FormattedValue writes each cell as the grid displays it, not its
                        ' underlying value.
                        .Write(cell.FormattedValue)
                        index += 1
                    Next
                    .Write(vbCrLf)
                Next
            End With
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            ' Only I/O and access errors are reported here. The Finally still disposes the writer
            ' and restores the cursor.
            MessageBox.Show(FileOutputErrMsg, "Export Spreadsheet File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            If file IsNot Nothing Then
                file.Dispose()
            End If
            Me.Cursor = previousCursor
        End Try

    End Sub

End Class
