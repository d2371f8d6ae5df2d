Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'BaroLogCountLabel
        '
        Me.BaroLogCountLabel.AutoSize = True
        Me.BaroLogCountLabel.Location = New System.Drawing.Point(27, 20)
        Me.BaroLogCountLabel.Name = "BaroLogCountLabel"
        Me.BaroLogCountLabel.Size = New System.Drawing.Size(84, 13)
        Me.BaroLogCountLabel.TabIndex = 0
        Me.BaroLogCountLabel.Text = "Records Stored:"
        Me.BaroLogCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroLogCountVal
        '
        Me.BaroLogCountVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroLogCountVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroLogCountVal.CausesValidation = False
        Me.BaroLogCountVal.Location = New System.Drawing.Point(112, 20)
        Me.BaroLogCountVal.Name = "BaroLogCountVal"
        Me.BaroLogCountVal.ReadOnly = True
        Me.BaroLogCountVal.Size = New System.Drawing.Size(91, 13)
        Me.BaroLogCountVal.TabIndex = 1
        Me.BaroLogCountVal.TabStop = False
        '
        'BaroLogFreeLabel
        '
        Me.BaroLogFreeLabel.AutoSize = True
        Me.BaroLogFreeLabel.Location = New System.Drawing.Point(11, 40)
        Me.BaroLogFreeLabel.Name = "BaroLogFreeLabel"
        Me.BaroLogFreeLabel.Size = New System.Drawing.Size(100, 13)
        Me.BaroLogFreeLabel.TabIndex = 2
        Me.BaroLogFreeLabel.Text = "Memory Remaining:"
        Me.BaroLogFreeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroLogFreeVal
        '
        Me.BaroLogFreeVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroLogFreeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroLogFreeVal.CausesValidation = False
        Me.BaroLogFreeVal.Location = New System.Drawing.Point(112, 40)
        Me.BaroLogFreeVal.Name = "BaroLogFreeVal"
        Me.BaroLogFreeVal.ReadOnly = True
        Me.BaroLogFreeVal.Size = New System.Drawing.Size(91, 13)
        Me.BaroLogFreeVal.TabIndex = 3
        Me.BaroLogFreeVal.TabStop = False
        '
        'BaroBattLifeLabel
        '
        Me.BaroBattLifeLabel.AutoSize = True
        Me.BaroBattLifeLabel.Location = New System.Drawing.Point(15, 60)
        Me.BaroBattLifeLabel.Name = "BaroBattLifeLabel"
        Me.BaroBattLifeLabel.Size = New System.Drawing.Size(96, 13)
        Me.BaroBattLifeLabel.TabIndex = 4
        Me.BaroBattLifeLabel.Text = "Battery Remaining:"
        Me.BaroBattLifeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroBattLifeVal
        '
        Me.BaroBattLifeVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroBattLifeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroBattLifeVal.CausesValidation = False
        Me.BaroBattLifeVal.Location = New System.Drawing.Point(112, 60)
        Me.BaroBattLifeVal.Name = "BaroBattLifeVal"
        Me.BaroBattLifeVal.ReadOnly = True
        Me.BaroBattLifeVal.Size = New System.Drawing.Size(91, 13)
        Me.BaroBattLifeVal.TabIndex = 5
        Me.BaroBattLifeVal.TabStop = False
        '
        'BaroProbeIDGroupBox
        '
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteIdentLabel)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteIdentVal)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSerNrLabel)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSerNrVal)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteLatLabel)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteLatVal)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteLonLabel)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteLonVal)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteAltLabel)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteAltVal)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteOSGBLabel)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteOSGBVal)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroOSGBCheckBox)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteUTMLabel)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroSiteUTMVal)
        Me.BaroProbeIDGroupBox.Controls.Add(Me.BaroUTMCheckBox)
        Me.BaroProbeIDGroupBox.Location = New System.Drawing.Point(630, 149)
        Me.BaroProbeIDGroupBox.Name = "BaroProbeIDGroupBox"
        Me.BaroProbeIDGroupBox.Size = New System.Drawing.Size(220, 165)
        Me.BaroProbeIDGroupBox.TabIndex = 6
        Me.BaroProbeIDGroupBox.TabStop = False
        Me.BaroProbeIDGroupBox.Text = "Logger ID"
        Me.HelpToolTip.SetToolTip(Me.BaroProbeIDGroupBox, "Displays uploaded Logger ID and deployment position")
        '
        'BaroSiteIdentLabel
        '
        Me.BaroSiteIdentLabel.AutoSize = True
        Me.BaroSiteIdentLabel.Location = New System.Drawing.Point(34, 20)
        Me.BaroSiteIdentLabel.Name = "BaroSiteIdentLabel"
        Me.BaroSiteIdentLabel.Size = New System.Drawing.Size(55, 13)
        Me.BaroSiteIdentLabel.TabIndex = 0
        Me.BaroSiteIdentLabel.Text = "Site Ident:"
        Me.BaroSiteIdentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroSiteIdentVal
        '
        Me.BaroSiteIdentVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroSiteIdentVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroSiteIdentVal.CausesValidation = False
        Me.BaroSiteIdentVal.Location = New System.Drawing.Point(90, 20)
        Me.BaroSiteIdentVal.Name = "BaroSiteIdentVal"
        Me.BaroSiteIdentVal.ReadOnly = True
        Me.BaroSiteIdentVal.Size = New System.Drawing.Size(113, 13)
        Me.BaroSiteIdentVal.TabIndex = 1
        Me.BaroSiteIdentVal.TabStop = False
        '
        'BaroSerNrLabel
        '
        Me.BaroSerNrLabel.AutoSize = True
        Me.BaroSerNrLabel.Location = New System.Drawing.Point(39, 40)
        Me.BaroSerNrLabel.Name = "BaroSerNrLabel"
        Me.BaroSerNrLabel.Size = New System.Drawing.Size(50, 13)
        Me.BaroSerNrLabel.TabIndex = 2
        Me.BaroSerNrLabel.Text = "Serial Nr:"
        Me.BaroSerNrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroSerNrVal
        '
        Me.BaroSerNrVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroSerNrVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroSerNrVal.CausesValidation = False
        Me.BaroSerNrVal.Location = New System.Drawing.Point(90, 40)
        Me.BaroSerNrVal.Name = "BaroSerNrVal"
        Me.BaroSerNrVal.ReadOnly = True
        Me.BaroSerNrVal.Size = New System.Drawing.Size(91, 13)
        Me.BaroSerNrVal.TabIndex = 3
        Me.BaroSerNrVal.TabStop = False
        '
        'BaroSiteLatLabel
        '
        Me.BaroSiteLatLabel.AutoSize = True
        Me.BaroSiteLatLabel.Location = New System.Drawing.Point(41, 60)
        Me.BaroSiteLatLabel.Name = "BaroSiteLatLabel"
        Me.BaroSiteLatLabel.Size = New System.Drawing.Size(48, 13)
        Me.BaroSiteLatLabel.TabIndex = 4
        Me.BaroSiteLatLabel.Text = "Latitude:"
        Me.BaroSiteLatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroSiteLatVal
        '
        Me.BaroSiteLatVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroSiteLatVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroSiteLatVal.CausesValidation = False
        Me.BaroSiteLatVal.Location = New System.Drawing.Point(90, 60)
        Me.BaroSiteLatVal.Name = "BaroSiteLatVal"
        Me.BaroSiteLatVal.ReadOnly = True
        Me.BaroSiteLatVal.Size = New System.Drawing.Size(91, 13)
        Me.BaroSiteLatVal.TabIndex = 5
        Me.BaroSiteLatVal.TabStop = False
        '
        'BaroSiteLonLabel
        '
        Me.BaroSiteLonLabel.AutoSize = True
        Me.BaroSiteLonLabel.Location = New System.Drawing.Point(32, 80)
        Me.BaroSiteLonLabel.Name = "BaroSiteLonLabel"
        Me.BaroSiteLonLabel.Size = New System.Drawing.Size(57, 13)
        Me.BaroSiteLonLabel.TabIndex = 6
        Me.BaroSiteLonLabel.Text = "Longitude:"
        Me.BaroSiteLonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroSiteLonVal
        '
        Me.BaroSiteLonVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroSiteLonVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroSiteLonVal.CausesValidation = False
        Me.BaroSiteLonVal.Location = New System.Drawing.Point(90, 80)
        Me.BaroSiteLonVal.Name = "BaroSiteLonVal"
        Me.BaroSiteLonVal.ReadOnly = True
        Me.BaroSiteLonVal.Size = New System.Drawing.Size(91, 13)
        Me.BaroSiteLonVal.TabIndex = 7
        Me.BaroSiteLonVal.TabStop = False
        '
        'BaroSiteAltLabel
        '
        Me.BaroSiteAltLabel.AutoSize = True
        Me.BaroSiteAltLabel.Location = New System.Drawing.Point(44, 100)
        Me.BaroSiteAltLabel.Name = "BaroSiteAltLabel"
        Me.BaroSiteAltLabel.Size = New System.Drawing.Size(45, 13)
        Me.BaroSiteAltLabel.TabIndex = 8
        Me.BaroSiteAltLabel.Text = "Altitude:"
        Me.BaroSiteAltLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroSiteAltVal
        '
        Me.BaroSiteAltVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroSiteAltVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroSiteAltVal.CausesValidation = False
        Me.BaroSiteAltVal.Location = New System.Drawing.Point(90, 100)
        Me.BaroSiteAltVal.Name = "BaroSiteAltVal"
        Me.BaroSiteAltVal.ReadOnly = True
        Me.BaroSiteAltVal.Size = New System.Drawing.Size(91, 13)
        Me.BaroSiteAltVal.TabIndex = 9
        Me.BaroSiteAltVal.TabStop = False
        '
        'BaroSiteOSGBLabel
        '
        Me.BaroSiteOSGBLabel.AutoSize = True
        Me.BaroSiteOSGBLabel.Location = New System.Drawing.Point(22, 120)
        Me.BaroSiteOSGBLabel.Name = "BaroSiteOSGBLabel"
        Me.BaroSiteOSGBLabel.Size = New System.Drawing.Size(67, 13)
        Me.BaroSiteOSGBLabel.TabIndex = 10
        Me.BaroSiteOSGBLabel.Text = "OS Grid Ref:"
        Me.BaroSiteOSGBLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroSiteOSGBVal
        '
        Me.BaroSiteOSGBVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroSiteOSGBVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroSiteOSGBVal.CausesValidation = False
        Me.BaroSiteOSGBVal.Location = New System.Drawing.Point(90, 120)
        Me.BaroSiteOSGBVal.Name = "BaroSiteOSGBVal"
        Me.BaroSiteOSGBVal.ReadOnly = True
        Me.BaroSiteOSGBVal.Size = New System.Drawing.Size(91, 13)
        Me.BaroSiteOSGBVal.TabIndex = 11
        Me.BaroSiteOSGBVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.BaroSiteOSGBVal, "Ordnance Survey Great Britain Grid Reference")
        '
        'BaroOSGBCheckBox
        '
        Me.BaroOSGBCheckBox.AutoSize = True
        Me.BaroOSGBCheckBox.Location = New System.Drawing.Point(187, 120)
        Me.BaroOSGBCheckBox.Name = "BaroOSGBCheckBox"
        Me.BaroOSGBCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.BaroOSGBCheckBox.TabIndex = 12
        Me.HelpToolTip.SetToolTip(Me.BaroOSGBCheckBox, "Check box to include in exported data")
        '
        'BaroSiteUTMLabel
        '
        Me.BaroSiteUTMLabel.AutoSize = True
        Me.BaroSiteUTMLabel.Location = New System.Drawing.Point(35, 140)
        Me.BaroSiteUTMLabel.Name = "BaroSiteUTMLabel"
        Me.BaroSiteUTMLabel.Size = New System.Drawing.Size(34, 13)
        Me.BaroSiteUTMLabel.TabIndex = 13
        Me.BaroSiteUTMLabel.Text = "UTM:"
        Me.BaroSiteUTMLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroSiteUTMVal
        '
        Me.BaroSiteUTMVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroSiteUTMVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroSiteUTMVal.CausesValidation = False
        Me.BaroSiteUTMVal.Location = New System.Drawing.Point(70, 140)
        Me.BaroSiteUTMVal.Name = "BaroSiteUTMVal"
        Me.BaroSiteUTMVal.ReadOnly = True
        Me.BaroSiteUTMVal.Size = New System.Drawing.Size(111, 13)
        Me.BaroSiteUTMVal.TabIndex = 14
        Me.BaroSiteUTMVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.BaroSiteUTMVal, "Universal Transverse Mercator Grid Reference")
        '
        'BaroUTMCheckBox
        '
        Me.BaroUTMCheckBox.AutoSize = True
        Me.BaroUTMCheckBox.Location = New System.Drawing.Point(187, 140)
        Me.BaroUTMCheckBox.Name = "BaroUTMCheckBox"
        Me.BaroUTMCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.BaroUTMCheckBox.TabIndex = 15
        Me.HelpToolTip.SetToolTip(Me.BaroUTMCheckBox, "Check box to include in exported data")
        '
        'BaroDataUploadButton
        '
        Me.BaroDataUploadButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaroDataUploadButton.Location = New System.Drawing.Point(870, 62)
        Me.BaroDataUploadButton.Name = "BaroDataUploadButton"
        Me.BaroDataUploadButton.Size = New System.Drawing.Size(105, 60)
        Me.BaroDataUploadButton.TabIndex = 7
        Me.BaroDataUploadButton.Text = "Upload Data from Probe/Meter"
        Me.HelpToolTip.SetToolTip(Me.BaroDataUploadButton, "Connect a Probe or Meter and upload logged data")
        '
        'BaroStatusUploadButton
        '
        Me.BaroStatusUploadButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaroStatusUploadButton.Location = New System.Drawing.Point(985, 62)
        Me.BaroStatusUploadButton.Name = "BaroStatusUploadButton"
        Me.BaroStatusUploadButton.Size = New System.Drawing.Size(105, 60)
        Me.BaroStatusUploadButton.TabIndex = 8
        Me.BaroStatusUploadButton.Text = "Upload Status and ID from Probe/Meter"
        Me.HelpToolTip.SetToolTip(Me.BaroStatusUploadButton, "Connect a Probe or Meter and upload status and ID")
        '
        'BaroOpenFileButton
        '
        Me.BaroOpenFileButton.Location = New System.Drawing.Point(870, 132)
        Me.BaroOpenFileButton.Name = "BaroOpenFileButton"
        Me.BaroOpenFileButton.Size = New System.Drawing.Size(105, 60)
        Me.BaroOpenFileButton.TabIndex = 9
        Me.BaroOpenFileButton.Text = "Open Baro Data File"
        Me.HelpToolTip.SetToolTip(Me.BaroOpenFileButton, "Open an existing baro data file stored on this computer")
        '
        'BaroExportGoogleButton
        '
        Me.BaroExportGoogleButton.Enabled = False
        Me.BaroExportGoogleButton.Location = New System.Drawing.Point(985, 132)
        Me.BaroExportGoogleButton.Name = "BaroExportGoogleButton"
        Me.BaroExportGoogleButton.Size = New System.Drawing.Size(105, 60)
        Me.BaroExportGoogleButton.TabIndex = 10
        Me.BaroExportGoogleButton.Text = "Export Google Earth File"
        Me.HelpToolTip.SetToolTip(Me.BaroExportGoogleButton, "Export data summary as a .kml file for use in Google Earth")
        '
        'BaroSaveFileButton
        '
        Me.BaroSaveFileButton.Enabled = False
        Me.BaroSaveFileButton.Location = New System.Drawing.Point(870, 202)
        Me.BaroSaveFileButton.Name = "BaroSaveFileButton"
        Me.BaroSaveFileButton.Size = New System.Drawing.Size(105, 60)
        Me.BaroSaveFileButton.TabIndex = 11
        Me.BaroSaveFileButton.Text = "Save Baro Data to File"
        Me.HelpToolTip.SetToolTip(Me.BaroSaveFileButton, "Save baro data for later recall")
        '
        'BaroExportSheetButton
        '
        Me.BaroExportSheetButton.Enabled = False
        Me.BaroExportSheetButton.Location = New System.Drawing.Point(985, 202)
        Me.BaroExportSheetButton.Name = "BaroExportSheetButton"
        Me.BaroExportSheetButton.Size = New System.Drawing.Size(105, 60)
        Me.BaroExportSheetButton.TabIndex = 12
        Me.BaroExportSheetButton.Text = "Export Spreadsheet File"
        Me.HelpToolTip.SetToolTip(Me.BaroExportSheetButton, "Export data as a tab-separated values file for use in spreadsheets")
        '
        'BaroExportChartButton
        '
        Me.BaroExportChartButton.Enabled = False
        Me.BaroExportChartButton.Location = New System.Drawing.Point(985, 272)
        Me.BaroExportChartButton.Name = "BaroExportChartButton"
        Me.BaroExportChartButton.Size = New System.Drawing.Size(105, 60)
        Me.BaroExportChartButton.TabIndex = 13
        Me.BaroExportChartButton.Text = "Export Chart to File"
        Me.HelpToolTip.SetToolTip(Me.BaroExportChartButton, "Save the chart as a graphics file")
        '
        'BaroFileNameVal
        '
        Me.BaroFileNameVal.BackColor = System.Drawing.SystemColors.Info
        Me.BaroFileNameVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BaroFileNameVal.CausesValidation = False
        Me.BaroFileNameVal.Location = New System.Drawing.Point(98, 325)
        Me.BaroFileNameVal.Name = "BaroFileNameVal"
        Me.BaroFileNameVal.ReadOnly = True
        Me.BaroFileNameVal.Size = New System.Drawing.Size(752, 13)
        Me.BaroFileNameVal.TabIndex = 15
        Me.BaroFileNameVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.BaroFileNameVal, "Name of current baro data file")
        '
        'WaterProbeStatGroupBox
        '
        Me.WaterProbeStatGroupBox.Controls.Add(Me.WaterLogCountLabel)
        Me.WaterProbeStatGroupBox.Controls.Add(Me.WaterLogCountVal)
        Me.WaterProbeStatGroupBox.Controls.Add(Me.WaterLogFreeLabel)
        Me.WaterProbeStatGroupBox.Controls.Add(Me.WaterLogFreeVal)
        Me.WaterProbeStatGroupBox.Controls.Add(Me.WaterBattLifeLabel)
        Me.WaterProbeStatGroupBox.Controls.Add(Me.WaterBattLifeVal)
        Me.WaterProbeStatGroupBox.Location = New System.Drawing.Point(702, 56)
        Me.WaterProbeStatGroupBox.Name = "WaterProbeStatGroupBox"
        Me.WaterProbeStatGroupBox.Size = New System.Drawing.Size(220, 85)
        Me.WaterProbeStatGroupBox.TabIndex = 5
        Me.WaterProbeStatGroupBox.TabStop = False
        Me.WaterProbeStatGroupBox.Text = "Logger Status"
        Me.HelpToolTip.SetToolTip(Me.WaterProbeStatGroupBox, "Displays memory and battery status")
        '
        'WaterLogCountLabel
        '
        Me.WaterLogCountLabel.AutoSize = True
        Me.WaterLogCountLabel.Location = New System.Drawing.Point(27, 20)
        Me.WaterLogCountLabel.Name = "WaterLogCountLabel"
        Me.WaterLogCountLabel.Size = New System.Drawing.Size(84, 13)
        Me.WaterLogCountLabel.TabIndex = 0
        Me.WaterLogCountLabel.Text = "Records Stored:"
        Me.WaterLogCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterLogCountVal
        '
        Me.WaterLogCountVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterLogCountVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterLogCountVal.CausesValidation = False
        Me.WaterLogCountVal.Location = New System.Drawing.Point(112, 20)
        Me.WaterLogCountVal.Name = "WaterLogCountVal"
        Me.WaterLogCountVal.ReadOnly = True
        Me.WaterLogCountVal.Size = New System.Drawing.Size(91, 13)
        Me.WaterLogCountVal.TabIndex = 1
        Me.WaterLogCountVal.TabStop = False
        '
        'WaterLogFreeLabel
        '
        Me.WaterLogFreeLabel.AutoSize = True
        Me.WaterLogFreeLabel.Location = New System.Drawing.Point(11, 40)
        Me.WaterLogFreeLabel.Name = "WaterLogFreeLabel"
        Me.WaterLogFreeLabel.Size = New System.Drawing.Size(100, 13)
        Me.WaterLogFreeLabel.TabIndex = 2
        Me.WaterLogFreeLabel.Text = "Memory Remaining:"
        Me.WaterLogFreeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterLogFreeVal
        '
        Me.WaterLogFreeVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterLogFreeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterLogFreeVal.CausesValidation = False
        Me.WaterLogFreeVal.Location = New System.Drawing.Point(112, 40)
        Me.WaterLogFreeVal.Name = "WaterLogFreeVal"
        Me.WaterLogFreeVal.ReadOnly = True
        Me.WaterLogFreeVal.Size = New System.Drawing.Size(91, 13)
        Me.WaterLogFreeVal.TabIndex = 3
        Me.WaterLogFreeVal.TabStop = False
        '
        'WaterBattLifeLabel
        '
        Me.WaterBattLifeLabel.AutoSize = True
        Me.WaterBattLifeLabel.Location = New System.Drawing.Point(15, 60)
        Me.WaterBattLifeLabel.Name = "WaterBattLifeLabel"
        Me.WaterBattLifeLabel.Size = New System.Drawing.Size(96, 13)
        Me.WaterBattLifeLabel.TabIndex = 4
        Me.WaterBattLifeLabel.Text = "Battery Remaining:"
        Me.WaterBattLifeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterBattLifeVal
        '
        Me.WaterBattLifeVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterBattLifeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterBattLifeVal.CausesValidation = False
        Me.WaterBattLifeVal.Location = New System.Drawing.Point(112, 60)
        Me.WaterBattLifeVal.Name = "WaterBattLifeVal"
        Me.WaterBattLifeVal.ReadOnly = True
        Me.WaterBattLifeVal.Size = New System.Drawing.Size(91, 13)
        Me.WaterBattLifeVal.TabIndex = 5
        Me.WaterBattLifeVal.TabStop = False
        '
        'WaterProbeIDGroupBox
        '
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteIdentLabel)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteIdentVal)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSerNrLabel)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSerNrVal)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteLatLabel)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteLatVal)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteLonLabel)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteLonVal)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteAltLabel)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteAltVal)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteOSGBLabel)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteOSGBVal)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterOSGBCheckBox)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteUTMLabel)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterSiteUTMVal)
        Me.WaterProbeIDGroupBox.Controls.Add(Me.WaterUTMCheckBox)
        Me.WaterProbeIDGroupBox.Location = New System.Drawing.Point(702, 149)
        Me.WaterProbeIDGroupBox.Name = "WaterProbeIDGroupBox"
        Me.WaterProbeIDGroupBox.Size = New System.Drawing.Size(220, 165)
        Me.WaterProbeIDGroupBox.TabIndex = 6
        Me.WaterProbeIDGroupBox.TabStop = False
        Me.WaterProbeIDGroupBox.Text = "Logger ID"
        Me.HelpToolTip.SetToolTip(Me.WaterProbeIDGroupBox, "Displays uploaded Logger ID and deployment position")
        '
        'WaterSiteIdentLabel
        '
        Me.WaterSiteIdentLabel.AutoSize = True
        Me.WaterSiteIdentLabel.Location = New System.Drawing.Point(34, 20)
        Me.WaterSiteIdentLabel.Name = "WaterSiteIdentLabel"
        Me.WaterSiteIdentLabel.Size = New System.Drawing.Size(55, 13)
        Me.WaterSiteIdentLabel.TabIndex = 0
        Me.WaterSiteIdentLabel.Text = "Site Ident:"
        Me.WaterSiteIdentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterSiteIdentVal
        '
        Me.WaterSiteIdentVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterSiteIdentVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterSiteIdentVal.CausesValidation = False
        Me.WaterSiteIdentVal.Location = New System.Drawing.Point(90, 20)
        Me.WaterSiteIdentVal.Name = "WaterSiteIdentVal"
        Me.WaterSiteIdentVal.ReadOnly = True
        Me.WaterSiteIdentVal.Size = New System.Drawing.Size(113, 13)
        Me.WaterSiteIdentVal.TabIndex = 1
        Me.WaterSiteIdentVal.TabStop = False
        '
        'WaterSerNrLabel
        '
        Me.WaterSerNrLabel.AutoSize = True
        Me.WaterSerNrLabel.Location = New System.Drawing.Point(39, 40)
        Me.WaterSerNrLabel.Name = "WaterSerNrLabel"
        Me.WaterSerNrLabel.Size = New System.Drawing.Size(50, 13)
        Me.WaterSerNrLabel.TabIndex = 2
        Me.WaterSerNrLabel.Text = "Serial Nr:"
        Me.WaterSerNrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterSerNrVal
        '
        Me.WaterSerNrVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterSerNrVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterSerNrVal.CausesValidation = False
        Me.WaterSerNrVal.Location = New System.Drawing.Point(90, 40)
        Me.WaterSerNrVal.Name = "WaterSerNrVal"
        Me.WaterSerNrVal.ReadOnly = True
        Me.WaterSerNrVal.Size = New System.Drawing.Size(91, 13)
        Me.WaterSerNrVal.TabIndex = 3
        Me.WaterSerNrVal.TabStop = False
        '
        'WaterSiteLatLabel
        '
        Me.WaterSiteLatLabel.AutoSize = True
        Me.WaterSiteLatLabel.Location = New System.Drawing.Point(41, 60)
        Me.WaterSiteLatLabel.Name = "WaterSiteLatLabel"
        Me.WaterSiteLatLabel.Size = New System.Drawing.Size(48, 13)
        Me.WaterSiteLatLabel.TabIndex = 4
        Me.WaterSiteLatLabel.Text = "Latitude:"
        Me.WaterSiteLatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterSiteLatVal
        '
        Me.WaterSiteLatVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterSiteLatVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterSiteLatVal.CausesValidation = False
        Me.WaterSiteLatVal.Location = New System.Drawing.Point(90, 60)
        Me.WaterSiteLatVal.Name = "WaterSiteLatVal"
        Me.WaterSiteLatVal.ReadOnly = True
        Me.WaterSiteLatVal.Size = New System.Drawing.Size(91, 13)
        Me.WaterSiteLatVal.TabIndex = 5
        Me.WaterSiteLatVal.TabStop = False
        '
        'WaterSiteLonLabel
        '
        Me.WaterSiteLonLabel.AutoSize = True
        Me.WaterSiteLonLabel.Location = New System.Drawing.Point(32, 80)
        Me.WaterSiteLonLabel.Name = "WaterSiteLonLabel"
        Me.WaterSiteLonLabel.Size = New System.Drawing.Size(57, 13)
        Me.WaterSiteLonLabel.TabIndex = 6
        Me.WaterSiteLonLabel.Text = "Longitude:"
        Me.WaterSiteLonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterSiteLonVal
        '
        Me.WaterSiteLonVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterSiteLonVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterSiteLonVal.CausesValidation = False
        Me.WaterSiteLonVal.Location = New System.Drawing.Point(90, 80)
        Me.WaterSiteLonVal.Name = "WaterSiteLonVal"
        Me.WaterSiteLonVal.ReadOnly = True
        Me.WaterSiteLonVal.Size = New System.Drawing.Size(91, 13)
        Me.WaterSiteLonVal.TabIndex = 7
        Me.WaterSiteLonVal.TabStop = False
        '
        'WaterSiteAltLabel
        '
        Me.WaterSiteAltLabel.AutoSize = True
        Me.WaterSiteAltLabel.Location = New System.Drawing.Point(44, 100)
        Me.WaterSiteAltLabel.Name = "WaterSiteAltLabel"
        Me.WaterSiteAltLabel.Size = New System.Drawing.Size(45, 13)
        Me.WaterSiteAltLabel.TabIndex = 8
        Me.WaterSiteAltLabel.Text = "Altitude:"
        Me.WaterSiteAltLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterSiteAltVal
        '
        Me.WaterSiteAltVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterSiteAltVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterSiteAltVal.CausesValidation = False
        Me.WaterSiteAltVal.Location = New System.Drawing.Point(90, 100)
        Me.WaterSiteAltVal.Name = "WaterSiteAltVal"
        Me.WaterSiteAltVal.ReadOnly = True
        Me.WaterSiteAltVal.Size = New System.Drawing.Size(91, 13)
        Me.WaterSiteAltVal.TabIndex = 9
        Me.WaterSiteAltVal.TabStop = False
        '
        'WaterSiteOSGBLabel
        '
        Me.WaterSiteOSGBLabel.AutoSize = True
        Me.WaterSiteOSGBLabel.Location = New System.Drawing.Point(22, 120)
        Me.WaterSiteOSGBLabel.Name = "WaterSiteOSGBLabel"
        Me.WaterSiteOSGBLabel.Size = New System.Drawing.Size(67, 13)
        Me.WaterSiteOSGBLabel.TabIndex = 10
        Me.WaterSiteOSGBLabel.Text = "OS Grid Ref:"
        Me.WaterSiteOSGBLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterSiteOSGBVal
        '
        Me.WaterSiteOSGBVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterSiteOSGBVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterSiteOSGBVal.CausesValidation = False
        Me.WaterSiteOSGBVal.Location = New System.Drawing.Point(90, 120)
        Me.WaterSiteOSGBVal.Name = "WaterSiteOSGBVal"
        Me.WaterSiteOSGBVal.ReadOnly = True
        Me.WaterSiteOSGBVal.Size = New System.Drawing.Size(91, 13)
        Me.WaterSiteOSGBVal.TabIndex = 11
        Me.WaterSiteOSGBVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.WaterSiteOSGBVal, "Ordnance Survey Great Britain Grid Reference")
        '
        'WaterOSGBCheckBox
        '
        Me.WaterOSGBCheckBox.AutoSize = True
        Me.WaterOSGBCheckBox.Location = New System.Drawing.Point(187, 120)
        Me.WaterOSGBCheckBox.Name = "WaterOSGBCheckBox"
        Me.WaterOSGBCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.WaterOSGBCheckBox.TabIndex = 12
        Me.HelpToolTip.SetToolTip(Me.WaterOSGBCheckBox, "Check box to include in exported data")
        '
        'WaterSiteUTMLabel
        '
        Me.WaterSiteUTMLabel.AutoSize = True
        Me.WaterSiteUTMLabel.Location = New System.Drawing.Point(35, 140)
        Me.WaterSiteUTMLabel.Name = "WaterSiteUTMLabel"
        Me.WaterSiteUTMLabel.Size = New System.Drawing.Size(34, 13)
        Me.WaterSiteUTMLabel.TabIndex = 13
        Me.WaterSiteUTMLabel.Text = "UTM:"
        Me.WaterSiteUTMLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WaterSiteUTMVal
        '
        Me.WaterSiteUTMVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterSiteUTMVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterSiteUTMVal.CausesValidation = False
        Me.WaterSiteUTMVal.Location = New System.Drawing.Point(70, 140)
        Me.WaterSiteUTMVal.Name = "WaterSiteUTMVal"
        Me.WaterSiteUTMVal.ReadOnly = True
        Me.WaterSiteUTMVal.Size = New System.Drawing.Size(111, 13)
        Me.WaterSiteUTMVal.TabIndex = 14
        Me.WaterSiteUTMVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.WaterSiteUTMVal, "Universal Transverse Mercator Grid Reference")
        '
        'WaterUTMCheckBox
        '
        Me.WaterUTMCheckBox.AutoSize = True
        Me.WaterUTMCheckBox.Location = New System.Drawing.Point(187, 140)
        Me.WaterUTMCheckBox.Name = "WaterUTMCheckBox"
        Me.WaterUTMCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.WaterUTMCheckBox.TabIndex = 15
        Me.HelpToolTip.SetToolTip(Me.WaterUTMCheckBox, "Check box to include in exported data")
        '
        'WaterDataUploadButton
        '
        Me.WaterDataUploadButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaterDataUploadButton.Location = New System.Drawing.Point(927, 62)
        Me.WaterDataUploadButton.Name = "WaterDataUploadButton"
        Me.WaterDataUploadButton.Size = New System.Drawing.Size(95, 60)
        Me.WaterDataUploadButton.TabIndex = 7
        Me.WaterDataUploadButton.Text = "Upload Data from Probe/Meter"
        Me.HelpToolTip.SetToolTip(Me.WaterDataUploadButton, "Connect a Probe or Meter and upload logged data")
        '
        'WaterStatusUploadButton
        '
        Me.WaterStatusUploadButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaterStatusUploadButton.Location = New System.Drawing.Point(1028, 62)
        Me.WaterStatusUploadButton.Name = "WaterStatusUploadButton"
        Me.WaterStatusUploadButton.Size = New System.Drawing.Size(95, 60)
        Me.WaterStatusUploadButton.TabIndex = 8
        Me.WaterStatusUploadButton.Text = "Upload Status and ID from Probe/Meter"
        Me.HelpToolTip.SetToolTip(Me.WaterStatusUploadButton, "Connect a Probe or Meter and upload status and ID")
        '
        'WaterOpenFileButton
        '
        Me.WaterOpenFileButton.Location = New System.Drawing.Point(927, 132)
        Me.WaterOpenFileButton.Name = "WaterOpenFileButton"
        Me.WaterOpenFileButton.Size = New System.Drawing.Size(95, 60)
        Me.WaterOpenFileButton.TabIndex = 9
        Me.WaterOpenFileButton.Text = "Open Level Data File"
        Me.HelpToolTip.SetToolTip(Me.WaterOpenFileButton, "Open an existing water level data file stored on this computer")
        '
        'WaterExportGoogleButton
        '
        Me.WaterExportGoogleButton.Enabled = False
        Me.WaterExportGoogleButton.Location = New System.Drawing.Point(1028, 132)
        Me.WaterExportGoogleButton.Name = "WaterExportGoogleButton"
        Me.WaterExportGoogleButton.Size = New System.Drawing.Size(95, 60)
        Me.WaterExportGoogleButton.TabIndex = 10
        Me.WaterExportGoogleButton.Text = "Export Google Earth File"
        Me.HelpToolTip.SetToolTip(Me.WaterExportGoogleButton, "Export data summary as a .kml file for use in Google Earth")
        '
        'WaterSaveFileButton
        '
        Me.WaterSaveFileButton.Enabled = False
        Me.WaterSaveFileButton.Location = New System.Drawing.Point(927, 202)
        Me.WaterSaveFileButton.Name = "WaterSaveFileButton"
        Me.WaterSaveFileButton.Size = New System.Drawing.Size(95, 60)
        Me.WaterSaveFileButton.TabIndex = 11
        Me.WaterSaveFileButton.Text = "Save Level Data to File"
        Me.HelpToolTip.SetToolTip(Me.WaterSaveFileButton, "Save water level data for later recall")
        '
        'WaterExportSheetButton
        '
        Me.WaterExportSheetButton.Enabled = False
        Me.WaterExportSheetButton.Location = New System.Drawing.Point(1028, 202)
        Me.WaterExportSheetButton.Name = "WaterExportSheetButton"
        Me.WaterExportSheetButton.Size = New System.Drawing.Size(95, 60)
        Me.WaterExportSheetButton.TabIndex = 12
        Me.WaterExportSheetButton.Text = "Export Spreadsheet File"
        Me.HelpToolTip.SetToolTip(Me.WaterExportSheetButton, "Export data as a tab-separated values file for use in spreadsheets")
        '
        'WaterExportChartButton
        '
        Me.WaterExportChartButton.Enabled = False
        Me.WaterExportChartButton.Location = New System.Drawing.Point(1028, 272)
        Me.WaterExportChartButton.Name = "WaterExportChartButton"
        Me.WaterExportChartButton.Size = New System.Drawing.Size(95, 60)
        Me.WaterExportChartButton.TabIndex = 13
        Me.WaterExportChartButton.Text = "Export Chart to File"
        Me.HelpToolTip.SetToolTip(Me.WaterExportChartButton, "Save the chart as a graphics file")
        '
        'WaterFileNameVal
        '
        Me.WaterFileNameVal.BackColor = System.Drawing.SystemColors.Info
        Me.WaterFileNameVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WaterFileNameVal.CausesValidation = False
        Me.WaterFileNameVal.Location = New System.Drawing.Point(98, 325)
        Me.WaterFileNameVal.Name = "WaterFileNameVal"
        Me.WaterFileNameVal.ReadOnly = True
        Me.WaterFileNameVal.Size = New System.Drawing.Size(752, 13)
        Me.WaterFileNameVal.TabIndex = 15
        Me.WaterFileNameVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.WaterFileNameVal, "Name of current level data file")
        '
        'LevelBaroGroupBox
        '
        Me.LevelBaroGroupBox.Controls.Add(Me.LevelBaroNoneRadioButton)
        Me.LevelBaroGroupBox.Controls.Add(Me.LevelBaroZerosRadioButton)
        Me.LevelBaroGroupBox.Controls.Add(Me.LevelBaroFileRadioButton)
        Me.LevelBaroGroupBox.Controls.Add(Me.LevelBaroOffsetRadioButton)
        Me.LevelBaroGroupBox.Controls.Add(Me.LevelBaroOffsetVal)
        Me.LevelBaroGroupBox.Controls.Add(Me.LevelBaroOffsetUnits)
        Me.LevelBaroGroupBox.Location = New System.Drawing.Point(541, 56)
        Me.LevelBaroGroupBox.Name = "LevelBaroGroupBox"
        Me.LevelBaroGroupBox.Size = New System.Drawing.Size(250, 63)
        Me.LevelBaroGroupBox.TabIndex = 2
        Me.LevelBaroGroupBox.TabStop = False
        Me.LevelBaroGroupBox.Text = "Baro Correction"
        Me.HelpToolTip.SetToolTip(Me.LevelBaroGroupBox, "Select method of barometric pressure correction. Click the Apply Correction button" & _
                " after making changes.")
        '
        'LevelBaroNoneRadioButton
        '
        Me.LevelBaroNoneRadioButton.AutoSize = True
        Me.LevelBaroNoneRadioButton.Checked = True
        Me.LevelBaroNoneRadioButton.Location = New System.Drawing.Point(10, 17)
        Me.LevelBaroNoneRadioButton.Name = "LevelBaroNoneRadioButton"
        Me.LevelBaroNoneRadioButton.Size = New System.Drawing.Size(51, 17)
        Me.LevelBaroNoneRadioButton.TabIndex = 0
        Me.LevelBaroNoneRadioButton.TabStop = True
        Me.LevelBaroNoneRadioButton.Text = "None"
        '
        'LevelBaroZerosRadioButton
        '
        Me.LevelBaroZerosRadioButton.AutoSize = True
        Me.LevelBaroZerosRadioButton.Location = New System.Drawing.Point(85, 17)
        Me.LevelBaroZerosRadioButton.Name = "LevelBaroZerosRadioButton"
        Me.LevelBaroZerosRadioButton.Size = New System.Drawing.Size(91, 17)
        Me.LevelBaroZerosRadioButton.TabIndex = 1
        Me.LevelBaroZerosRadioButton.TabStop = True
        Me.LevelBaroZerosRadioButton.Text = "Logged Zeros"
        '
        'LevelBaroFileRadioButton
        '
        Me.LevelBaroFileRadioButton.AutoSize = True
        Me.LevelBaroFileRadioButton.Location = New System.Drawing.Point(10, 38)
        Me.LevelBaroFileRadioButton.Name = "LevelBaroFileRadioButton"
        Me.LevelBaroFileRadioButton.Size = New System.Drawing.Size(66, 17)
        Me.LevelBaroFileRadioButton.TabIndex = 2
        Me.LevelBaroFileRadioButton.TabStop = True
        Me.LevelBaroFileRadioButton.Text = "Baro File"
        '
        'LevelBaroOffsetRadioButton
        '
        Me.LevelBaroOffsetRadioButton.AutoSize = True
        Me.LevelBaroOffsetRadioButton.Location = New System.Drawing.Point(85, 38)
        Me.LevelBaroOffsetRadioButton.Name = "LevelBaroOffsetRadioButton"
        Me.LevelBaroOffsetRadioButton.Size = New System.Drawing.Size(53, 17)
        Me.LevelBaroOffsetRadioButton.TabIndex = 3
        Me.LevelBaroOffsetRadioButton.TabStop = True
        Me.LevelBaroOffsetRadioButton.Text = "Fixed:"
        '
        'LevelBaroOffsetVal
        '
        Me.LevelBaroOffsetVal.Enabled = False
        Me.LevelBaroOffsetVal.Location = New System.Drawing.Point(139, 38)
        Me.LevelBaroOffsetVal.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.LevelBaroOffsetVal.Minimum = New Decimal(New Integer() {2000, 0, 0, -2147483648})
        Me.LevelBaroOffsetVal.Name = "LevelBaroOffsetVal"
        Me.LevelBaroOffsetVal.Size = New System.Drawing.Size(65, 20)
        Me.LevelBaroOffsetVal.TabIndex = 4
        Me.LevelBaroOffsetVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LevelBaroOffsetUnits
        '
        Me.LevelBaroOffsetUnits.AutoSize = True
        Me.LevelBaroOffsetUnits.Location = New System.Drawing.Point(204, 40)
        Me.LevelBaroOffsetUnits.Name = "LevelBaroOffsetUnits"
        Me.LevelBaroOffsetUnits.Size = New System.Drawing.Size(30, 13)
        Me.LevelBaroOffsetUnits.TabIndex = 5
        Me.LevelBaroOffsetUnits.Text = "mbar"
        '
        'LevelDensityGroupBox
        '
        Me.LevelDensityGroupBox.Controls.Add(Me.LevelDensityTempRadioButton)
        Me.LevelDensityGroupBox.Controls.Add(Me.LevelDensitySalRadioButton)
        Me.LevelDensityGroupBox.Controls.Add(Me.LevelSalVal)
        Me.LevelDensityGroupBox.Controls.Add(Me.LevelSalUnits)
        Me.LevelDensityGroupBox.Controls.Add(Me.LevelDensityECRadioButton)
        Me.LevelDensityGroupBox.Controls.Add(Me.LevelECVal)
        Me.LevelDensityGroupBox.Controls.Add(Me.LevelECUnits)
        Me.LevelDensityGroupBox.Location = New System.Drawing.Point(541, 128)
        Me.LevelDensityGroupBox.Name = "LevelDensityGroupBox"
        Me.LevelDensityGroupBox.Size = New System.Drawing.Size(250, 84)
        Me.LevelDensityGroupBox.TabIndex = 3
        Me.LevelDensityGroupBox.TabStop = False
        Me.LevelDensityGroupBox.Text = "Density Correction"
        Me.HelpToolTip.SetToolTip(Me.LevelDensityGroupBox, "Select method of fluid density correction. Click the Apply Correction button after" & _
                " making changes.")
        '
        'LevelDensityTempRadioButton
        '
        Me.LevelDensityTempRadioButton.AutoSize = True
        Me.LevelDensityTempRadioButton.Checked = True
        Me.LevelDensityTempRadioButton.Location = New System.Drawing.Point(10, 17)
        Me.LevelDensityTempRadioButton.Name = "LevelDensityTempRadioButton"
        Me.LevelDensityTempRadioButton.Size = New System.Drawing.Size(74, 17)
        Me.LevelDensityTempRadioButton.TabIndex = 0
        Me.LevelDensityTempRadioButton.TabStop = True
        Me.LevelDensityTempRadioButton.Text = "Temp only"
        '
        'LevelDensitySalRadioButton
        '
        Me.LevelDensitySalRadioButton.AutoSize = True
        Me.LevelDensitySalRadioButton.Location = New System.Drawing.Point(10, 38)
        Me.LevelDensitySalRadioButton.Name = "LevelDensitySalRadioButton"
        Me.LevelDensitySalRadioButton.Size = New System.Drawing.Size(124, 17)
        Me.LevelDensitySalRadioButton.TabIndex = 1
        Me.LevelDensitySalRadioButton.Text = "Temp and Salinity of:"
        '
        'LevelSalVal
        '
        Me.LevelSalVal.DecimalPlaces = 2
        Me.LevelSalVal.Enabled = False
        Me.LevelSalVal.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.LevelSalVal.Location = New System.Drawing.Point(135, 38)
        Me.LevelSalVal.Name = "LevelSalVal"
        Me.LevelSalVal.Size = New System.Drawing.Size(58, 20)
        Me.LevelSalVal.TabIndex = 2
        Me.LevelSalVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LevelSalUnits
        '
        Me.LevelSalUnits.AutoSize = True
        Me.LevelSalUnits.Location = New System.Drawing.Point(194, 40)
        Me.LevelSalUnits.Name = "LevelSalUnits"
        Me.LevelSalUnits.Size = New System.Drawing.Size(29, 13)
        Me.LevelSalUnits.TabIndex = 3
        Me.LevelSalUnits.Text = "PSU"
        '
        'LevelDensityECRadioButton
        '
        Me.LevelDensityECRadioButton.AutoSize = True
        Me.LevelDensityECRadioButton.Location = New System.Drawing.Point(10, 59)
        Me.LevelDensityECRadioButton.Name = "LevelDensityECRadioButton"
        Me.LevelDensityECRadioButton.Size = New System.Drawing.Size(105, 17)
        Me.LevelDensityECRadioButton.TabIndex = 4
        Me.LevelDensityECRadioButton.Text = "Temp and EC of:"
        '
        'LevelECVal
        '
        Me.LevelECVal.DecimalPlaces = 3
        Me.LevelECVal.Enabled = False
        Me.LevelECVal.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.LevelECVal.Location = New System.Drawing.Point(116, 59)
        Me.LevelECVal.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.LevelECVal.Name = "LevelECVal"
        Me.LevelECVal.Size = New System.Drawing.Size(65, 20)
        Me.LevelECVal.TabIndex = 5
        Me.LevelECVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LevelECUnits
        '
        Me.LevelECUnits.AutoSize = True
        Me.LevelECUnits.Location = New System.Drawing.Point(182, 61)
        Me.LevelECUnits.Name = "LevelECUnits"
        Me.LevelECUnits.Size = New System.Drawing.Size(41, 13)
        Me.LevelECUnits.TabIndex = 6
        Me.LevelECUnits.Text = "mS/cm"
        '
        'LevelOffsetGroupBox
        '
        Me.LevelOffsetGroupBox.Controls.Add(Me.LevelOffsetCheckBox)
        Me.LevelOffsetGroupBox.Controls.Add(Me.LevelOffsetVal)
        Me.LevelOffsetGroupBox.Controls.Add(Me.LevelOffsetUnits)
        Me.LevelOffsetGroupBox.Location = New System.Drawing.Point(541, 221)
        Me.LevelOffsetGroupBox.Name = "LevelOffsetGroupBox"
        Me.LevelOffsetGroupBox.Size = New System.Drawing.Size(250, 42)
        Me.LevelOffsetGroupBox.TabIndex = 4
        Me.LevelOffsetGroupBox.TabStop = False
        Me.LevelOffsetGroupBox.Text = "Offset Correction"
        Me.HelpToolTip.SetToolTip(Me.LevelOffsetGroupBox, "Input positive or negative level offset. Click the Apply Correction button after m" & _
                "aking changes.")
        '
        'LevelOffsetCheckBox
        '
        Me.LevelOffsetCheckBox.AutoSize = True
        Me.LevelOffsetCheckBox.Location = New System.Drawing.Point(10, 18)
        Me.LevelOffsetCheckBox.Name = "LevelOffsetCheckBox"
        Me.LevelOffsetCheckBox.Size = New System.Drawing.Size(96, 17)
        Me.LevelOffsetCheckBox.TabIndex = 0
        Me.LevelOffsetCheckBox.Text = "Apply offset of:"
        '
        'LevelOffsetVal
        '
        Me.LevelOffsetVal.Enabled = False
        Me.LevelOffsetVal.Location = New System.Drawing.Point(107, 17)
        Me.LevelOffsetVal.Name = "LevelOffsetVal"
        Me.LevelOffsetVal.Size = New System.Drawing.Size(78, 20)
        Me.LevelOffsetVal.TabIndex = 1
        Me.LevelOffsetVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LevelOffsetUnits
        '
        Me.LevelOffsetUnits.AutoSize = True
        Me.LevelOffsetUnits.Location = New System.Drawing.Point(186, 19)
        Me.LevelOffsetUnits.Name = "LevelOffsetUnits"
        Me.LevelOffsetUnits.Size = New System.Drawing.Size(15, 13)
        Me.LevelOffsetUnits.TabIndex = 2
        Me.LevelOffsetUnits.Text = "m"
        '
        'LevelAverageGroupBox
        '
        Me.LevelAverageGroupBox.Controls.Add(Me.LevelAverageCheckBox)
        Me.LevelAverageGroupBox.Controls.Add(Me.LevelAverageCount)
        Me.LevelAverageGroupBox.Controls.Add(Me.LevelAverageRecords)
        Me.LevelAverageGroupBox.Location = New System.Drawing.Point(541, 272)
        Me.LevelAverageGroupBox.Name = "LevelAverageGroupBox"
        Me.LevelAverageGroupBox.Size = New System.Drawing.Size(250, 42)
        Me.LevelAverageGroupBox.TabIndex = 5
        Me.LevelAverageGroupBox.TabStop = False
        Me.LevelAverageGroupBox.Text = "Averaging"
        Me.HelpToolTip.SetToolTip(Me.LevelAverageGroupBox, "Input number of records to be averaged when smoothing data. Click the Apply Corre" & _
                "ction button after making changes.")
        '
        'LevelAverageCheckBox
        '
        Me.LevelAverageCheckBox.AutoSize = True
        Me.LevelAverageCheckBox.Location = New System.Drawing.Point(10, 18)
        Me.LevelAverageCheckBox.Name = "LevelAverageCheckBox"
        Me.LevelAverageCheckBox.Size = New System.Drawing.Size(93, 17)
        Me.LevelAverageCheckBox.TabIndex = 0
        Me.LevelAverageCheckBox.Text = "Average over:"
        '
        'LevelAverageCount
        '
        Me.LevelAverageCount.Enabled = False
        Me.LevelAverageCount.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.LevelAverageCount.Location = New System.Drawing.Point(104, 17)
        Me.LevelAverageCount.Maximum = New Decimal(New Integer() {101, 0, 0, 0})
        Me.LevelAverageCount.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.LevelAverageCount.Name = "LevelAverageCount"
        Me.LevelAverageCount.Size = New System.Drawing.Size(40, 20)
        Me.LevelAverageCount.TabIndex = 1
        Me.LevelAverageCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LevelAverageCount.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'LevelAverageRecords
        '
        Me.LevelAverageRecords.AutoSize = True
        Me.LevelAverageRecords.Location = New System.Drawing.Point(145, 19)
        Me.LevelAverageRecords.Name = "LevelAverageRecords"
        Me.LevelAverageRecords.Size = New System.Drawing.Size(42, 13)
        Me.LevelAverageRecords.TabIndex = 2
    End Sub

End Class
