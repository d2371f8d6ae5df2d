Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        Dim CompResourceManager As New System.ComponentModel.ComponentResourceManager(GetType(MainForm))

        ' 
        ' LevelAverageRecords
        ' 
        LevelAverageRecords.Text = "records"
        ' 
        ' LevelProbeIDGroupBox
        ' 
        LevelProbeIDGroupBox.Controls.Add(LevelSiteIdentLabel)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteIdentVal)
        LevelProbeIDGroupBox.Controls.Add(LevelSerNrLabel)
        LevelProbeIDGroupBox.Controls.Add(LevelSerNrVal)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteLatLabel)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteLatVal)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteLonLabel)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteLonVal)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteAltLabel)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteAltVal)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteOSGBLabel)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteOSGBVal)
        LevelProbeIDGroupBox.Controls.Add(LevelOSGBCheckBox)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteUTMLabel)
        LevelProbeIDGroupBox.Controls.Add(LevelSiteUTMVal)
        LevelProbeIDGroupBox.Controls.Add(LevelUTMCheckBox)
        LevelProbeIDGroupBox.Location = New System.Drawing.Point(799, 149)
        LevelProbeIDGroupBox.Name = "LevelProbeIDGroupBox"
        LevelProbeIDGroupBox.Size = New System.Drawing.Size(220, 165)
        LevelProbeIDGroupBox.TabIndex = 6
        LevelProbeIDGroupBox.TabStop = False
        LevelProbeIDGroupBox.Text = "Logger ID"
        HelpToolTip.SetToolTip(LevelProbeIDGroupBox, "Displays uploaded Logger ID and deployment position")
        ' 
        ' LevelSiteIdentLabel
        ' 
        LevelSiteIdentLabel.AutoSize = True
        LevelSiteIdentLabel.Location = New System.Drawing.Point(34, 20)
        LevelSiteIdentLabel.Name = "LevelSiteIdentLabel"
        LevelSiteIdentLabel.Size = New System.Drawing.Size(55, 13)
        LevelSiteIdentLabel.TabIndex = 0
        LevelSiteIdentLabel.Text = "Site Ident:"
        LevelSiteIdentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' LevelSiteIdentVal
        ' 
        LevelSiteIdentVal.BackColor = System.Drawing.SystemColors.Info
        LevelSiteIdentVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        LevelSiteIdentVal.CausesValidation = False
        LevelSiteIdentVal.Location = New System.Drawing.Point(90, 20)
        LevelSiteIdentVal.Name = "LevelSiteIdentVal"
        LevelSiteIdentVal.ReadOnly = True
        LevelSiteIdentVal.Size = New System.Drawing.Size(113, 13)
        LevelSiteIdentVal.TabIndex = 1
        LevelSiteIdentVal.TabStop = False
        ' 
        ' LevelSerNrLabel
        ' 
        LevelSerNrLabel.AutoSize = True
        LevelSerNrLabel.Location = New System.Drawing.Point(39, 40)
        LevelSerNrLabel.Name = "LevelSerNrLabel"
        LevelSerNrLabel.Size = New System.Drawing.Size(50, 13)
        LevelSerNrLabel.TabIndex = 2
        LevelSerNrLabel.Text = "Serial Nr:"
        LevelSerNrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' LevelSerNrVal
        ' 
        LevelSerNrVal.BackColor = System.Drawing.SystemColors.Info
        LevelSerNrVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        LevelSerNrVal.CausesValidation = False
        LevelSerNrVal.Location = New System.Drawing.Point(90, 40)
        LevelSerNrVal.Name = "LevelSerNrVal"
        LevelSerNrVal.ReadOnly = True
        LevelSerNrVal.Size = New System.Drawing.Size(91, 13)
        LevelSerNrVal.TabIndex = 3
        LevelSerNrVal.TabStop = False
        ' 
        ' LevelSiteLatLabel
        ' 
        LevelSiteLatLabel.AutoSize = True
        LevelSiteLatLabel.Location = New System.Drawing.Point(41, 60)
        LevelSiteLatLabel.Name = "LevelSiteLatLabel"
        LevelSiteLatLabel.Size = New System.Drawing.Size(48, 13)
        LevelSiteLatLabel.TabIndex = 4
        LevelSiteLatLabel.Text = "Latitude:"
        LevelSiteLatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' LevelSiteLatVal
        ' 
        LevelSiteLatVal.BackColor = System.Drawing.SystemColors.Info
        LevelSiteLatVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        LevelSiteLatVal.CausesValidation = False
        LevelSiteLatVal.Location = New System.Drawing.Point(90, 60)
        LevelSiteLatVal.Name = "LevelSiteLatVal"
        LevelSiteLatVal.ReadOnly = True
        LevelSiteLatVal.Size = New System.Drawing.Size(91, 13)
        LevelSiteLatVal.TabIndex = 5
        LevelSiteLatVal.TabStop = False
        ' 
        ' LevelSiteLonLabel
        ' 
        LevelSiteLonLabel.AutoSize = True
        LevelSiteLonLabel.Location = New System.Drawing.Point(32, 80)
        LevelSiteLonLabel.Name = "LevelSiteLonLabel"
        LevelSiteLonLabel.Size = New System.Drawing.Size(57, 13)
        LevelSiteLonLabel.TabIndex = 6
        LevelSiteLonLabel.Text = "Longitude:"
        LevelSiteLonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' LevelSiteLonVal
        ' 
        LevelSiteLonVal.BackColor = System.Drawing.SystemColors.Info
        LevelSiteLonVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        LevelSiteLonVal.CausesValidation = False
        LevelSiteLonVal.Location = New System.Drawing.Point(90, 80)
        LevelSiteLonVal.Name = "LevelSiteLonVal"
        LevelSiteLonVal.ReadOnly = True
        LevelSiteLonVal.Size = New System.Drawing.Size(91, 13)
        LevelSiteLonVal.TabIndex = 7
        LevelSiteLonVal.TabStop = False
        ' 
        ' LevelSiteAltLabel
        ' 
        LevelSiteAltLabel.AutoSize = True
        LevelSiteAltLabel.Location = New System.Drawing.Point(44, 100)
        LevelSiteAltLabel.Name = "LevelSiteAltLabel"
        LevelSiteAltLabel.Size = New System.Drawing.Size(45, 13)
        LevelSiteAltLabel.TabIndex = 8
        LevelSiteAltLabel.Text = "Altitude:"
        LevelSiteAltLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' LevelSiteAltVal
        ' 
        LevelSiteAltVal.BackColor = System.Drawing.SystemColors.Info
        LevelSiteAltVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        LevelSiteAltVal.CausesValidation = False
        LevelSiteAltVal.Location = New System.Drawing.Point(90, 100)
        LevelSiteAltVal.Name = "LevelSiteAltVal"
        LevelSiteAltVal.ReadOnly = True
        LevelSiteAltVal.Size = New System.Drawing.Size(91, 13)
        LevelSiteAltVal.TabIndex = 9
        LevelSiteAltVal.TabStop = False
        ' 
        ' LevelSiteOSGBLabel
        ' 
        LevelSiteOSGBLabel.AutoSize = True
        LevelSiteOSGBLabel.Location = New System.Drawing.Point(22, 120)
        LevelSiteOSGBLabel.Name = "LevelSiteOSGBLabel"
        LevelSiteOSGBLabel.Size = New System.Drawing.Size(67, 13)
        LevelSiteOSGBLabel.TabIndex = 10
        LevelSiteOSGBLabel.Text = "OS Grid Ref:"
        LevelSiteOSGBLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' LevelSiteOSGBVal
        ' 
        LevelSiteOSGBVal.BackColor = System.Drawing.SystemColors.Info
        LevelSiteOSGBVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        LevelSiteOSGBVal.CausesValidation = False
        LevelSiteOSGBVal.Location = New System.Drawing.Point(90, 120)
        LevelSiteOSGBVal.Name = "LevelSiteOSGBVal"
        LevelSiteOSGBVal.ReadOnly = True
        LevelSiteOSGBVal.Size = New System.Drawing.Size(91, 13)
        LevelSiteOSGBVal.TabIndex = 11
        LevelSiteOSGBVal.TabStop = False
        HelpToolTip.SetToolTip(LevelSiteOSGBVal, "Ordnance Survey Great Britain Grid Reference")
        ' 
        ' LevelOSGBCheckBox
        ' 
        LevelOSGBCheckBox.AutoSize = True
        LevelOSGBCheckBox.Location = New System.Drawing.Point(187, 120)
        LevelOSGBCheckBox.Name = "LevelOSGBCheckBox"
        LevelOSGBCheckBox.Size = New System.Drawing.Size(15, 14)
        LevelOSGBCheckBox.TabIndex = 12
        HelpToolTip.SetToolTip(LevelOSGBCheckBox, "Check box to include in exported data")
        ' 
        ' LevelSiteUTMLabel
        ' 
        LevelSiteUTMLabel.AutoSize = True
        LevelSiteUTMLabel.Location = New System.Drawing.Point(35, 140)
        LevelSiteUTMLabel.Name = "LevelSiteUTMLabel"
        LevelSiteUTMLabel.Size = New System.Drawing.Size(34, 13)
        LevelSiteUTMLabel.TabIndex = 13
        LevelSiteUTMLabel.Text = "UTM:"
        LevelSiteUTMLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' LevelSiteUTMVal
        ' 
        LevelSiteUTMVal.BackColor = System.Drawing.SystemColors.Info
        LevelSiteUTMVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        LevelSiteUTMVal.CausesValidation = False
        LevelSiteUTMVal.Location = New System.Drawing.Point(70, 140)
        LevelSiteUTMVal.Name = "LevelSiteUTMVal"
        LevelSiteUTMVal.ReadOnly = True
        LevelSiteUTMVal.Size = New System.Drawing.Size(111, 13)
        LevelSiteUTMVal.TabIndex = 14
        LevelSiteUTMVal.TabStop = False
        HelpToolTip.SetToolTip(LevelSiteUTMVal, "Universal Transverse Mercator Grid Reference")
        ' 
        ' LevelUTMCheckBox
        ' 
        LevelUTMCheckBox.AutoSize = True
        LevelUTMCheckBox.Location = New System.Drawing.Point(187, 140)
        LevelUTMCheckBox.Name = "LevelUTMCheckBox"
        LevelUTMCheckBox.Size = New System.Drawing.Size(15, 14)
        LevelUTMCheckBox.TabIndex = 15
        HelpToolTip.SetToolTip(LevelUTMCheckBox, "Check box to include in exported data")
        ' 
        ' LevelApplyButton
        ' 
        LevelApplyButton.Enabled = False
        LevelApplyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        LevelApplyButton.Location = New System.Drawing.Point(799, 62)
        LevelApplyButton.Name = "LevelApplyButton"
        LevelApplyButton.Size = New System.Drawing.Size(220, 58)
        LevelApplyButton.TabIndex = 7
        LevelApplyButton.Text = "Apply Correction"
        HelpToolTip.SetToolTip(LevelApplyButton, "Apply the corrections you have selected to the raw data")
        ' 
        ' LevelExportGoogleButton
        ' 
        LevelExportGoogleButton.Enabled = False
        LevelExportGoogleButton.Location = New System.Drawing.Point(1025, 62)
        LevelExportGoogleButton.Name = "LevelExportGoogleButton"
        LevelExportGoogleButton.Size = New System.Drawing.Size(95, 60)
        LevelExportGoogleButton.TabIndex = 8
        LevelExportGoogleButton.Text = "Export Google Earth File"
        HelpToolTip.SetToolTip(LevelExportGoogleButton, "Export data summary as a .kml file for use in Google Earth")
        ' 
        ' LevelExportSheetButton
        ' 
        LevelExportSheetButton.Enabled = False
        LevelExportSheetButton.Location = New System.Drawing.Point(1025, 132)
        LevelExportSheetButton.Name = "LevelExportSheetButton"
        LevelExportSheetButton.Size = New System.Drawing.Size(95, 60)
        LevelExportSheetButton.TabIndex = 9
        LevelExportSheetButton.Text = "Export Spreadsheet File"
        HelpToolTip.SetToolTip(LevelExportSheetButton, "Export data as a tab-separated values file for use in spreadsheets")
        ' 
        ' LevelExportChartButton
        ' 
        LevelExportChartButton.Enabled = False
        LevelExportChartButton.Location = New System.Drawing.Point(1025, 202)
        LevelExportChartButton.Name = "LevelExportChartButton"
        LevelExportChartButton.Size = New System.Drawing.Size(95, 60)
        LevelExportChartButton.TabIndex = 10
        LevelExportChartButton.Text = "Export Chart to File"
        HelpToolTip.SetToolTip(LevelExportChartButton, "Save the chart as a graphics file")
        ' 
        ' SetupCalECButton
        ' 
        SetupCalECButton.Location = New System.Drawing.Point(77, 255)
        SetupCalECButton.Name = "SetupCalECButton"
        SetupCalECButton.Size = New System.Drawing.Size(60, 39)
        SetupCalECButton.TabIndex = 17
        SetupCalECButton.Text = "Calibrate EC"
        HelpToolTip.SetToolTip(SetupCalECButton, "Calibrate the Probe's EC function")
        ' 
        ' SetupLastECCalVal
        ' 
        SetupLastECCalVal.BackColor = System.Drawing.SystemColors.Info
        SetupLastECCalVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        SetupLastECCalVal.CausesValidation = False
        SetupLastECCalVal.Location = New System.Drawing.Point(112, 121)
        SetupLastECCalVal.Name = "SetupLastECCalVal"
        SetupLastECCalVal.ReadOnly = True
        SetupLastECCalVal.Size = New System.Drawing.Size(91, 13)
        SetupLastECCalVal.TabIndex = 19
        SetupLastECCalVal.TabStop = False
        HelpToolTip.SetToolTip(SetupLastECCalVal, "The date on which EC was last calibrated")
        ' 
        ' SetupLastECCellVal
        ' 
        SetupLastECCellVal.BackColor = System.Drawing.SystemColors.Info
        SetupLastECCellVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        SetupLastECCellVal.CausesValidation = False
        SetupLastECCellVal.Location = New System.Drawing.Point(112, 166)
        SetupLastECCellVal.Name = "SetupLastECCellVal"
        SetupLastECCellVal.ReadOnly = True
        SetupLastECCellVal.Size = New System.Drawing.Size(91, 13)
        SetupLastECCellVal.TabIndex = 23
        SetupLastECCellVal.TabStop = False
        HelpToolTip.SetToolTip(SetupLastECCellVal, "The EC Cell Constant at the last calibration")
        ' 
        ' SetupLastECSTDVal
        ' 
        SetupLastECSTDVal.Location = New System.Drawing.Point(112, 140)
        SetupLastECSTDVal.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        SetupLastECSTDVal.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        SetupLastECSTDVal.Name = "SetupLastECSTDVal"
        SetupLastECSTDVal.Size = New System.Drawing.Size(90, 20)
        SetupLastECSTDVal.TabIndex = 24
        HelpToolTip.SetToolTip(SetupLastECSTDVal, "EC Calibration solution value in uS/cm at 25C")
        SetupLastECSTDVal.Value = New Decimal(New Integer() {1413, 0, 0, 0})
        ' 
        ' SetupResetButton
        ' 
        SetupResetButton.Location = New System.Drawing.Point(143, 255)
        SetupResetButton.Name = "SetupResetButton"
        SetupResetButton.Size = New System.Drawing.Size(60, 38)
        SetupResetButton.TabIndex = 25
        SetupResetButton.Text = "Reset LeveLine"
        HelpToolTip.SetToolTip(SetupResetButton, "Reset all user selectable settings to factory defaults")
        ' 
        ' MainTabControl
        ' 
        MainTabControl.Controls.Add(SetupTabPage)
        MainTabControl.Controls.Add(BaroTabPage)
        MainTabControl.Controls.Add(WaterTabPage)
        MainTabControl.Controls.Add(LevelTabPage)
        MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        MainTabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        MainTabControl.Location = New System.Drawing.Point(0, 0)
        MainTabControl.Name = "MainTabControl"
        MainTabControl.SelectedIndex = 0
        MainTabControl.Size = New System.Drawing.Size(1153, 802)
        MainTabControl.TabIndex = 0
        ' 
        ' SetupTabPage
        ' 
        SetupTabPage.AutoScroll = True
        SetupTabPage.Controls.Add(SetupTitleLabel)
        SetupTabPage.Controls.Add(SetupInstrGroupBox)
        SetupTabPage.Controls.Add(SetupConnectButton)
        SetupTabPage.Controls.Add(SetupDisconnectButton)
        SetupTabPage.Controls.Add(SetupProbeInfoUnitsGroupBox)
        SetupTabPage.Controls.Add(SetupPictureBox)
        SetupTabPage.Controls.Add(SetupUserConfigGroupBox)
        SetupTabPage.Controls.Add(SetupUpdateClockButton)
        SetupTabPage.Controls.Add(SetupUpdateSiteIdentButton)
        SetupTabPage.Controls.Add(SetupUpdateSitePosButton)
        SetupTabPage.Controls.Add(SetupUpdateLoggingButton)
        SetupTabPage.Controls.Add(SetupStartStopLogButton)
        SetupTabPage.Controls.Add(SetupUpdateEventsButton)
        SetupTabPage.Controls.Add(SetupProbeConfigGroupBox)
        SetupTabPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        SetupTabPage.Location = New System.Drawing.Point(4, 25)
        SetupTabPage.Name = "SetupTabPage"
        SetupTabPage.Padding = New System.Windows.Forms.Padding(3)
        SetupTabPage.Size = New System.Drawing.Size(1145, 773)
        SetupTabPage.TabIndex = 0
        SetupTabPage.Text = "Setup"
        ' 
        ' SetupTitleLabel
        ' 
        SetupTitleLabel.AutoSize = True
        SetupTitleLabel.Font = New System.Drawing.Font("Arial", 20.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        SetupTitleLabel.Location = New System.Drawing.Point(456, 15)
        SetupTitleLabel.Name = "SetupTitleLabel"
        SetupTitleLabel.Size = New System.Drawing.Size(218, 32)
        SetupTitleLabel.TabIndex = 85
        SetupTitleLabel.Text = "LeveLine Setup"
        SetupTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ' 
        ' SetupInstrGroupBox
        ' 
        SetupInstrGroupBox.Controls.Add(SetupInstrLabel)
        SetupInstrGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        SetupInstrGroupBox.Location = New System.Drawing.Point(8, 15)
        SetupInstrGroupBox.Name = "SetupInstrGroupBox"
        SetupInstrGroupBox.Size = New System.Drawing.Size(405, 169)
        SetupInstrGroupBox.TabIndex = 0
        SetupInstrGroupBox.TabStop = False
        SetupInstrGroupBox.Text = "Setup Instructions"
        ' 
        ' SetupInstrLabel
        ' 
        SetupInstrLabel.AutoSize = True
        SetupInstrLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        SetupInstrLabel.Location = New System.Drawing.Point(18, 25)
        SetupInstrLabel.Name = "SetupInstrLabel"
        SetupInstrLabel.Size = New System.Drawing.Size(367, 128)
        SetupInstrLabel.TabIndex = 0
        SetupInstrLabel.Text = CompResourceManager.GetString("SetupInstrLabel.Text")
        ' 
        ' SetupProbeInfoUnitsGroupBox
        ' 
        SetupProbeInfoUnitsGroupBox.Controls.Add(SetupProbeStatusGroupBox)
        SetupProbeInfoUnitsGroupBox.Controls.Add(SetupProbeDataGroupBox)
        SetupProbeInfoUnitsGroupBox.Controls.Add(SetupUnitsGroupBox)
        SetupProbeInfoUnitsGroupBox.Location = New System.Drawing.Point(8, 190)
        SetupProbeInfoUnitsGroupBox.Name = "SetupProbeInfoUnitsGroupBox"
        SetupProbeInfoUnitsGroupBox.Size = New System.Drawing.Size(242, 568)
        SetupProbeInfoUnitsGroupBox.TabIndex = 3
        SetupProbeInfoUnitsGroupBox.TabStop = False
        ' 
        ' SetupProbeStatusGroupBox
        ' 
        SetupProbeStatusGroupBox.Controls.Add(SetupResetButton)
        SetupProbeStatusGroupBox.Controls.Add(SetupLastECSTDVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupECCellLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupLastECCellVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupECCalSTDLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupLastECCalLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupLastECCalVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupCalECButton)
        SetupProbeStatusGroupBox.Controls.Add(SetupSerNrLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupSerNrVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupFwVerLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupFwVerVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupDepthRatingLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupDepthRatingVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupSensorTypeLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupSensorTypeVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupLastCalLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupLastCalVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupLogCountLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupLogCountVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupLogFreeLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupLogFreeVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupBattLifeLabel)
        SetupProbeStatusGroupBox.Controls.Add(SetupBattLifeVal)
        SetupProbeStatusGroupBox.Controls.Add(SetupClearMemButton)
        SetupProbeStatusGroupBox.Enabled = False
        SetupProbeStatusGroupBox.Location = New System.Drawing.Point(12, 20)
        SetupProbeStatusGroupBox.Name = "SetupProbeStatusGroupBox"
        SetupProbeStatusGroupBox.Size = New System.Drawing.Size(218, 300)
        SetupProbeStatusGroupBox.TabIndex = 0
        SetupProbeStatusGroupBox.TabStop = False
        SetupProbeStatusGroupBox.Text = "LeveLine Status"
        ' 
        ' SetupECCellLabel
        ' 
        SetupECCellLabel.AutoSize = True
        SetupECCellLabel.Location = New System.Drawing.Point(21, 166)
        SetupECCellLabel.Name = "SetupECCellLabel"
        SetupECCellLabel.Size = New System.Drawing.Size(89, 13)
        SetupECCellLabel.TabIndex = 22
        SetupECCellLabel.Text = "EC Cell Constant:"
        SetupECCellLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupECCalSTDLabel
        ' 
        SetupECCalSTDLabel.AutoSize = True
        SetupECCalSTDLabel.Location = New System.Drawing.Point(22, 143)
        SetupECCalSTDLabel.Name = "SetupECCalSTDLabel"
        SetupECCalSTDLabel.Size = New System.Drawing.Size(88, 13)
        SetupECCalSTDLabel.TabIndex = 20
        SetupECCalSTDLabel.Text = "EC Cal Standard:"
        SetupECCalSTDLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupLastECCalLabel
        ' 
        SetupLastECCalLabel.AutoSize = True
        SetupLastECCalLabel.Location = New System.Drawing.Point(45, 121)
        SetupLastECCalLabel.Name = "SetupLastECCalLabel"
        SetupLastECCalLabel.Size = New System.Drawing.Size(65, 13)
        SetupLastECCalLabel.TabIndex = 18
        SetupLastECCalLabel.Text = "Last EC Cal:"
        SetupLastECCalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupSerNrLabel
        ' 
        SetupSerNrLabel.AutoSize = True
        SetupSerNrLabel.Location = New System.Drawing.Point(61, 20)
        SetupSerNrLabel.Name = "SetupSerNrLabel"
        SetupSerNrLabel.Size = New System.Drawing.Size(50, 13)
        SetupSerNrLabel.TabIndex = 0
        SetupSerNrLabel.Text = "Serial Nr:"
        SetupSerNrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupFwVerLabel
        ' 
        SetupFwVerLabel.AutoSize = True
        SetupFwVerLabel.Location = New System.Drawing.Point(21, 40)
        SetupFwVerLabel.Name = "SetupFwVerLabel"
        SetupFwVerLabel.Size = New System.Drawing.Size(90, 13)
        SetupFwVerLabel.TabIndex = 2
        SetupFwVerLabel.Text = "Firmware Version:"
        SetupFwVerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupDepthRatingLabel
        ' 
        SetupDepthRatingLabel.AutoSize = True
        SetupDepthRatingLabel.Location = New System.Drawing.Point(38, 60)
        SetupDepthRatingLabel.Name = "SetupDepthRatingLabel"
        SetupDepthRatingLabel.Size = New System.Drawing.Size(73, 13)
        SetupDepthRatingLabel.TabIndex = 4
        SetupDepthRatingLabel.Text = "Depth Rating:"
        SetupDepthRatingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupSensorTypeLabel
        ' 
        SetupSensorTypeLabel.AutoSize = True
        SetupSensorTypeLabel.Location = New System.Drawing.Point(41, 80)
        SetupSensorTypeLabel.Name = "SetupSensorTypeLabel"
        SetupSensorTypeLabel.Size = New System.Drawing.Size(70, 13)
        SetupSensorTypeLabel.TabIndex = 6
        SetupSensorTypeLabel.Text = "Sensor Type:"
        SetupSensorTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupLastCalLabel
        ' 
        SetupLastCalLabel.AutoSize = True
        SetupLastCalLabel.Location = New System.Drawing.Point(33, 100)
        SetupLastCalLabel.Name = "SetupLastCalLabel"
        SetupLastCalLabel.Size = New System.Drawing.Size(77, 13)
        SetupLastCalLabel.TabIndex = 8
        SetupLastCalLabel.Text = "Last Level Cal:"
        SetupLastCalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupLogCountLabel
        ' 
        SetupLogCountLabel.AutoSize = True
        SetupLogCountLabel.Location = New System.Drawing.Point(27, 186)
        SetupLogCountLabel.Name = "SetupLogCountLabel"
        SetupLogCountLabel.Size = New System.Drawing.Size(84, 13)
        SetupLogCountLabel.TabIndex = 10
        SetupLogCountLabel.Text = "Records Stored:"
        SetupLogCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupLogFreeLabel
        ' 
        SetupLogFreeLabel.AutoSize = True
        SetupLogFreeLabel.Location = New System.Drawing.Point(11, 205)
        SetupLogFreeLabel.Name = "SetupLogFreeLabel"
        SetupLogFreeLabel.Size = New System.Drawing.Size(100, 13)
        SetupLogFreeLabel.TabIndex = 12
        SetupLogFreeLabel.Text = "Memory Remaining:"
        SetupLogFreeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupBattLifeLabel
        ' 
        SetupBattLifeLabel.AutoSize = True
        SetupBattLifeLabel.Location = New System.Drawing.Point(15, 225)
        SetupBattLifeLabel.Name = "SetupBattLifeLabel"
        SetupBattLifeLabel.Size = New System.Drawing.Size(96, 13)
        SetupBattLifeLabel.TabIndex = 14
        SetupBattLifeLabel.Text = "Battery Remaining:"
        SetupBattLifeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupPictureBox
        ' 
        SetupPictureBox.Image = My.Resources.LeveLine1
        SetupPictureBox.Location = New System.Drawing.Point(268, 244)
        SetupPictureBox.Name = "SetupPictureBox"
        SetupPictureBox.Size = New System.Drawing.Size(144, 514)
        SetupPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        SetupPictureBox.TabIndex = 0
        SetupPictureBox.TabStop = False
        ' 
        ' SetupUserConfigGroupBox
        ' 
        SetupUserConfigGroupBox.Controls.Add(SetupUserClockGroupBox)
        SetupUserConfigGroupBox.Controls.Add(SetupUserSiteGroupBox)
        SetupUserConfigGroupBox.Controls.Add(SetupUserLoggingGroupBox)
        SetupUserConfigGroupBox.Controls.Add(SetupUserEventGroupBox)
        SetupUserConfigGroupBox.Location = New System.Drawing.Point(430, 65)
        SetupUserConfigGroupBox.Name = "SetupUserConfigGroupBox"
        SetupUserConfigGroupBox.Size = New System.Drawing.Size(296, 693)
        SetupUserConfigGroupBox.TabIndex = 4
        SetupUserConfigGroupBox.TabStop = False
        SetupUserConfigGroupBox.Text = "User Settings Input"
        ' 
        ' SetupUserClockGroupBox
        ' 
        SetupUserClockGroupBox.Controls.Add(SetupUserTimeLabel)
        SetupUserClockGroupBox.Controls.Add(SetupUserTimeVal)
        SetupUserClockGroupBox.Controls.Add(SetupUserDateLabel)
        SetupUserClockGroupBox.Controls.Add(SetupUserDateVal)
        SetupUserClockGroupBox.Location = New System.Drawing.Point(12, 20)
        SetupUserClockGroupBox.Name = "SetupUserClockGroupBox"
        SetupUserClockGroupBox.Size = New System.Drawing.Size(272, 89)
        SetupUserClockGroupBox.TabIndex = 0
        SetupUserClockGroupBox.TabStop = False
        SetupUserClockGroupBox.Text = "Setup Clock"
        ' 
        ' SetupUserTimeLabel
        ' 
        SetupUserTimeLabel.AutoSize = True
        SetupUserTimeLabel.Location = New System.Drawing.Point(40, 28)
        SetupUserTimeLabel.Name = "SetupUserTimeLabel"
        SetupUserTimeLabel.Size = New System.Drawing.Size(33, 13)
        SetupUserTimeLabel.TabIndex = 0
        SetupUserTimeLabel.Text = "Time:"
        SetupUserTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupUserTimeVal
        ' 
        SetupUserTimeVal.Format = System.Windows.Forms.DateTimePickerFormat.Time
        SetupUserTimeVal.Location = New System.Drawing.Point(74, 25)
        SetupUserTimeVal.Name = "SetupUserTimeVal"
        SetupUserTimeVal.ShowUpDown = True
        SetupUserTimeVal.Size = New System.Drawing.Size(69, 20)
        SetupUserTimeVal.TabIndex = 1
        ' 
        ' SetupUserDateLabel
        ' 
        SetupUserDateLabel.AutoSize = True
        SetupUserDateLabel.Location = New System.Drawing.Point(40, 58)
        SetupUserDateLabel.Name = "SetupUserDateLabel"
        SetupUserDateLabel.Size = New System.Drawing.Size(33, 13)
        SetupUserDateLabel.TabIndex = 2
        SetupUserDateLabel.Text = "Date:"
        SetupUserDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupUserDateVal
        ' 
        SetupUserDateVal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        SetupUserDateVal.Location = New System.Drawing.Point(74, 55)
        SetupUserDateVal.MaxDate = New System.DateTime(2099, 12, 31, 0, 0, 0, 0)
        SetupUserDateVal.MinDate = New System.DateTime(2010, 1, 1, 0, 0, 0, 0)
        SetupUserDateVal.Name = "SetupUserDateVal"
        SetupUserDateVal.Size = New System.Drawing.Size(84, 20)
        SetupUserDateVal.TabIndex = 3
        ' 
        ' SetupUserSiteGroupBox
        ' 
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteIdentLabel)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteIdentVal)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteDegLabel)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteMinLabel)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteFracMinLabel)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLatLabel)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLatHemi)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLatDeg)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLatMin)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLatFracMin)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLonLabel)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLonHemi)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLonDeg)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLonMin)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteLonFracMin)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteAltLabel)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteAltVal)
        SetupUserSiteGroupBox.Controls.Add(SetupUserSiteAltUnits)
        SetupUserSiteGroupBox.Location = New System.Drawing.Point(12, 115)
        SetupUserSiteGroupBox.Name = "SetupUserSiteGroupBox"
        SetupUserSiteGroupBox.Size = New System.Drawing.Size(272, 159)
        SetupUserSiteGroupBox.TabIndex = 1
        SetupUserSiteGroupBox.TabStop = False
        SetupUserSiteGroupBox.Text = "Setup Ident and Deployment Position"
        ' 
        ' SetupUserSiteIdentLabel
        ' 
        SetupUserSiteIdentLabel.AutoSize = True
        SetupUserSiteIdentLabel.Location = New System.Drawing.Point(18, 22)
        SetupUserSiteIdentLabel.Name = "SetupUserSiteIdentLabel"
        SetupUserSiteIdentLabel.Size = New System.Drawing.Size(55, 13)
        SetupUserSiteIdentLabel.TabIndex = 0
        SetupUserSiteIdentLabel.Text = "Site Ident:"
        SetupUserSiteIdentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupUserSiteIdentVal
        ' 
        SetupUserSiteIdentVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        SetupUserSiteIdentVal.CausesValidation = False
        SetupUserSiteIdentVal.Location = New System.Drawing.Point(74, 22)
        SetupUserSiteIdentVal.MaxLength = 16
        SetupUserSiteIdentVal.Name = "SetupUserSiteIdentVal"
        SetupUserSiteIdentVal.Size = New System.Drawing.Size(180, 13)
        SetupUserSiteIdentVal.TabIndex = 1
        ' 
        ' SetupUserSiteDegLabel
        ' 
        SetupUserSiteDegLabel.AutoSize = True
        SetupUserSiteDegLabel.Location = New System.Drawing.Point(118, 52)
        SetupUserSiteDegLabel.Name = "SetupUserSiteDegLabel"
        SetupUserSiteDegLabel.Size = New System.Drawing.Size(27, 13)
        SetupUserSiteDegLabel.TabIndex = 2
        SetupUserSiteDegLabel.Text = "Deg"
        ' 
        ' SetupUserSiteMinLabel
        ' 
        SetupUserSiteMinLabel.AutoSize = True
        SetupUserSiteMinLabel.Location = New System.Drawing.Point(162, 52)
        SetupUserSiteMinLabel.Name = "SetupUserSiteMinLabel"
        SetupUserSiteMinLabel.Size = New System.Drawing.Size(24, 13)
        SetupUserSiteMinLabel.TabIndex = 3
        SetupUserSiteMinLabel.Text = "Min"
        ' 
        ' SetupUserSiteFracMinLabel
        ' 
        SetupUserSiteFracMinLabel.AutoSize = True
        SetupUserSiteFracMinLabel.Location = New System.Drawing.Point(193, 52)
        SetupUserSiteFracMinLabel.Name = "SetupUserSiteFracMinLabel"
        SetupUserSiteFracMinLabel.Size = New System.Drawing.Size(59, 13)
        SetupUserSiteFracMinLabel.TabIndex = 4
        SetupUserSiteFracMinLabel.Text = "Min/10000"
        ' 
        ' SetupUserSiteLatLabel
        ' 
        SetupUserSiteLatLabel.AutoSize = True
        SetupUserSiteLatLabel.Location = New System.Drawing.Point(25, 69)
        SetupUserSiteLatLabel.Name = "SetupUserSiteLatLabel"
        SetupUserSiteLatLabel.Size = New System.Drawing.Size(48, 13)
        SetupUserSiteLatLabel.TabIndex = 5
        SetupUserSiteLatLabel.Text = "Latitude:"
        SetupUserSiteLatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupUserSiteLatHemi
        ' 
        SetupUserSiteLatHemi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        SetupUserSiteLatHemi.Items.AddRange(New Object() {"N", "S"})
        SetupUserSiteLatHemi.Location = New System.Drawing.Point(74, 65)
        SetupUserSiteLatHemi.Name = "SetupUserSiteLatHemi"
        SetupUserSiteLatHemi.Size = New System.Drawing.Size(34, 21)
        SetupUserSiteLatHemi.TabIndex = 6
        ' 
        ' SetupUserSiteLatDeg
        ' 
        SetupUserSiteLatDeg.Location = New System.Drawing.Point(110, 67)
        SetupUserSiteLatDeg.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        SetupUserSiteLatDeg.Name = "SetupUserSiteLatDeg"
        SetupUserSiteLatDeg.Size = New System.Drawing.Size(43, 20)
        SetupUserSiteLatDeg.TabIndex = 7
        SetupUserSiteLatDeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' SetupUserSiteLatMin
        ' 
        SetupUserSiteLatMin.Location = New System.Drawing.Point(154, 67)
        SetupUserSiteLatMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        SetupUserSiteLatMin.Name = "SetupUserSiteLatMin"
        SetupUserSiteLatMin.Size = New System.Drawing.Size(40, 20)
        SetupUserSiteLatMin.TabIndex = 8
        SetupUserSiteLatMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' SetupUserSiteLatFracMin
        ' 
        SetupUserSiteLatFracMin.Location = New System.Drawing.Point(195, 67)
        SetupUserSiteLatFracMin.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        SetupUserSiteLatFracMin.Name = "SetupUserSiteLatFracMin"
        SetupUserSiteLatFracMin.Size = New System.Drawing.Size(55, 20)
        SetupUserSiteLatFracMin.TabIndex = 9
        SetupUserSiteLatFracMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' SetupUserSiteLonLabel
        ' 
        SetupUserSiteLonLabel.AutoSize = True
        SetupUserSiteLonLabel.Location = New System.Drawing.Point(16, 95)
        SetupUserSiteLonLabel.Name = "SetupUserSiteLonLabel"
        SetupUserSiteLonLabel.Size = New System.Drawing.Size(57, 13)
        SetupUserSiteLonLabel.TabIndex = 10
        SetupUserSiteLonLabel.Text = "Longitude:"
        SetupUserSiteLonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupUserSiteLonHemi
        ' 
        SetupUserSiteLonHemi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        SetupUserSiteLonHemi.Items.AddRange(New Object() {"E", "W"})
        SetupUserSiteLonHemi.Location = New System.Drawing.Point(74, 91)
        SetupUserSiteLonHemi.Name = "SetupUserSiteLonHemi"
        SetupUserSiteLonHemi.Size = New System.Drawing.Size(34, 21)
        SetupUserSiteLonHemi.TabIndex = 11
        ' 
        ' SetupUserSiteLonDeg
        ' 
        SetupUserSiteLonDeg.Location = New System.Drawing.Point(110, 93)
        SetupUserSiteLonDeg.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        SetupUserSiteLonDeg.Name = "SetupUserSiteLonDeg"
        SetupUserSiteLonDeg.Size = New System.Drawing.Size(43, 20)
        SetupUserSiteLonDeg.TabIndex = 12
        SetupUserSiteLonDeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' SetupUserSiteLonMin
        ' 
        SetupUserSiteLonMin.Location = New System.Drawing.Point(154, 93)
        SetupUserSiteLonMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        SetupUserSiteLonMin.Name = "SetupUserSiteLonMin"
        SetupUserSiteLonMin.Size = New System.Drawing.Size(40, 20)
        SetupUserSiteLonMin.TabIndex = 13
        SetupUserSiteLonMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' SetupUserSiteLonFracMin
        ' 
        SetupUserSiteLonFracMin.Location = New System.Drawing.Point(195, 93)
        SetupUserSiteLonFracMin.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        SetupUserSiteLonFracMin.Name = "SetupUserSiteLonFracMin"
        SetupUserSiteLonFracMin.Size = New System.Drawing.Size(55, 20)
        SetupUserSiteLonFracMin.TabIndex = 14
        SetupUserSiteLonFracMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' SetupUserSiteAltLabel
        ' 
        SetupUserSiteAltLabel.AutoSize = True
        SetupUserSiteAltLabel.Location = New System.Drawing.Point(28, 121)
        SetupUserSiteAltLabel.Name = "SetupUserSiteAltLabel"
        SetupUserSiteAltLabel.Size = New System.Drawing.Size(45, 13)
        SetupUserSiteAltLabel.TabIndex = 15
        SetupUserSiteAltLabel.Text = "Altitude:"
        SetupUserSiteAltLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupUserSiteAltVal
        ' 
        SetupUserSiteAltVal.Location = New System.Drawing.Point(74, 119)
        SetupUserSiteAltVal.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        SetupUserSiteAltVal.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        SetupUserSiteAltVal.Name = "SetupUserSiteAltVal"
        SetupUserSiteAltVal.Size = New System.Drawing.Size(53, 20)
        SetupUserSiteAltVal.TabIndex = 16
        SetupUserSiteAltVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' SetupUserSiteAltUnits
        ' 
        SetupUserSiteAltUnits.AutoSize = True
        SetupUserSiteAltUnits.Location = New System.Drawing.Point(128, 121)
        SetupUserSiteAltUnits.Name = "SetupUserSiteAltUnits"
        SetupUserSiteAltUnits.Size = New System.Drawing.Size(15, 13)
        SetupUserSiteAltUnits.TabIndex = 17
        SetupUserSiteAltUnits.Text = "m"
        ' 
        ' SetupUserLoggingGroupBox
        ' 
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogHrsLabel)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogMinsLabel)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogSecsLabel)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogIntLabel)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogIntHrs)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogIntMins)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogIntSecs)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogSchedButton)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogManualButton)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogStartTimeLabel)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogStartTimeVal)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogStartDateLabel)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogStartDateVal)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogDurLabel)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogDurVal)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogDurUnits)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogEndTimeLabel)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogEndTimeVal)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogEndDateLabel)
        SetupUserLoggingGroupBox.Controls.Add(SetupUserLogEndDateVal)
        SetupUserLoggingGroupBox.Location = New System.Drawing.Point(12, 280)
        SetupUserLoggingGroupBox.Name = "SetupUserLoggingGroupBox"
        SetupUserLoggingGroupBox.Size = New System.Drawing.Size(272, 217)
        SetupUserLoggingGroupBox.TabIndex = 2
        SetupUserLoggingGroupBox.TabStop = False
        SetupUserLoggingGroupBox.Text = "Setup Logging Start and Duration"
        ' 
        ' SetupUserLogHrsLabel
        ' 
        SetupUserLogHrsLabel.AutoSize = True
        SetupUserLogHrsLabel.Location = New System.Drawing.Point(98, 19)
        SetupUserLogHrsLabel.Name = "SetupUserLogHrsLabel"
        SetupUserLogHrsLabel.Size = New System.Drawing.Size(35, 13)
        SetupUserLogHrsLabel.TabIndex = 0
        SetupUserLogHrsLabel.Text = "Hours"
        ' 
        ' SetupUserLogMinsLabel
        ' 
        SetupUserLogMinsLabel.AutoSize = True
        SetupUserLogMinsLabel.Location = New System.Drawing.Point(137, 19)
        SetupUserLogMinsLabel.Name = "SetupUserLogMinsLabel"
        SetupUserLogMinsLabel.Size = New System.Drawing.Size(44, 13)
        SetupUserLogMinsLabel.TabIndex = 1
        SetupUserLogMinsLabel.Text = "Minutes"
        ' 
        ' SetupUserLogSecsLabel
        ' 
        SetupUserLogSecsLabel.AutoSize = True
        SetupUserLogSecsLabel.Location = New System.Drawing.Point(182, 19)
        SetupUserLogSecsLabel.Name = "SetupUserLogSecsLabel"
        SetupUserLogSecsLabel.Size = New System.Drawing.Size(49, 13)
        SetupUserLogSecsLabel.TabIndex = 2
        SetupUserLogSecsLabel.Text = "Seconds"
        ' 
        ' SetupUserLogIntLabel
        ' 
        SetupUserLogIntLabel.AutoSize = True
        SetupUserLogIntLabel.Location = New System.Drawing.Point(12, 36)
        SetupUserLogIntLabel.Name = "SetupUserLogIntLabel"
        SetupUserLogIntLabel.Size = New System.Drawing.Size(81, 13)
        SetupUserLogIntLabel.TabIndex = 3
        SetupUserLogIntLabel.Text = "Log data every:"
        SetupUserLogIntLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' SetupUserLogIntHrs
        ' 
        SetupUserLogIntHrs.Location = New System.Drawing.Point(94, 34)
        SetupUserLogIntHrs.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        SetupUserLogIntHrs.Name = "SetupUserLogIntHrs"
        SetupUserLogIntHrs.Size = New System.Drawing.Size(43, 20)
        SetupUserLogIntHrs.TabIndex = 4
        SetupUserLogIntHrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        SetupUserLogIntHrs.Value = New Decimal(New Integer() {1, 0, 0, 0})
        ' 
        ' SetupUserLogIntMins
        ' 
        SetupUserLogIntMins.Location = New System.Drawing.Point(138, 34)
        SetupUserLogIntMins.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        SetupUserLogIntMins.Name = "SetupUserLogIntMins"
        SetupUserLogIntMins.Size = New System.Drawing.Size(43, 20)
        SetupUserLogIntMins.TabIndex = 5
        SetupUserLogIntMins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' SetupUserLogIntSecs
        ' 
        SetupUserLogIntSecs.DecimalPlaces = 1
        SetupUserLogIntSecs.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        SetupUserLogIntSecs.Location = New System.Drawing.Point(182, 34)
        SetupUserLogIntSecs.Maximum = New Decimal(New Integer() {599, 0, 0, 65536})
        SetupUserLogIntSecs.Name = "SetupUserLogIntSecs"
    End Sub

End Class
