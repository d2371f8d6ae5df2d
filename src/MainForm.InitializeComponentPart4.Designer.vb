Partial Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'SetupUserLogIntSecs
        '
        Me.SetupUserLogIntSecs.Size = New System.Drawing.Size(50, 20)
        Me.SetupUserLogIntSecs.TabIndex = 6
        Me.SetupUserLogIntSecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetupUserLogSchedButton
        '
        Me.SetupUserLogSchedButton.AutoSize = True
        Me.SetupUserLogSchedButton.Location = New System.Drawing.Point(28, 60)
        Me.SetupUserLogSchedButton.Name = "SetupUserLogSchedButton"
        Me.SetupUserLogSchedButton.Size = New System.Drawing.Size(101, 17)
        Me.SetupUserLogSchedButton.TabIndex = 7
        Me.SetupUserLogSchedButton.Text = "Scheduled Start"
        '
        'SetupUserLogManualButton
        '
        Me.SetupUserLogManualButton.AutoSize = True
        Me.SetupUserLogManualButton.Checked = True
        Me.SetupUserLogManualButton.Location = New System.Drawing.Point(136, 60)
        Me.SetupUserLogManualButton.Name = "SetupUserLogManualButton"
        Me.SetupUserLogManualButton.Size = New System.Drawing.Size(119, 17)
        Me.SetupUserLogManualButton.TabIndex = 8
        Me.SetupUserLogManualButton.TabStop = True
        Me.SetupUserLogManualButton.Text = "Manual Deployment"
        '
        'SetupUserLogStartTimeLabel
        '
        Me.SetupUserLogStartTimeLabel.AutoSize = True
        Me.SetupUserLogStartTimeLabel.Location = New System.Drawing.Point(12, 88)
        Me.SetupUserLogStartTimeLabel.Name = "SetupUserLogStartTimeLabel"
        Me.SetupUserLogStartTimeLabel.Size = New System.Drawing.Size(81, 13)
        Me.SetupUserLogStartTimeLabel.TabIndex = 9
        Me.SetupUserLogStartTimeLabel.Text = "Start logging at:"
        Me.SetupUserLogStartTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserLogStartTimeVal
        '
        Me.SetupUserLogStartTimeVal.Enabled = False
        Me.SetupUserLogStartTimeVal.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.SetupUserLogStartTimeVal.Location = New System.Drawing.Point(94, 85)
        Me.SetupUserLogStartTimeVal.Name = "SetupUserLogStartTimeVal"
        Me.SetupUserLogStartTimeVal.ShowUpDown = True
        Me.SetupUserLogStartTimeVal.Size = New System.Drawing.Size(69, 20)
        Me.SetupUserLogStartTimeVal.TabIndex = 10
        '
        'SetupUserLogStartDateLabel
        '
        Me.SetupUserLogStartDateLabel.AutoSize = True
        Me.SetupUserLogStartDateLabel.Location = New System.Drawing.Point(69, 114)
        Me.SetupUserLogStartDateLabel.Name = "SetupUserLogStartDateLabel"
        Me.SetupUserLogStartDateLabel.Size = New System.Drawing.Size(24, 13)
        Me.SetupUserLogStartDateLabel.TabIndex = 11
        Me.SetupUserLogStartDateLabel.Text = "On:"
        Me.SetupUserLogStartDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserLogStartDateVal
        '
        Me.SetupUserLogStartDateVal.Enabled = False
        Me.SetupUserLogStartDateVal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.SetupUserLogStartDateVal.Location = New System.Drawing.Point(94, 111)
        Me.SetupUserLogStartDateVal.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.SetupUserLogStartDateVal.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.SetupUserLogStartDateVal.Name = "SetupUserLogStartDateVal"
        Me.SetupUserLogStartDateVal.Size = New System.Drawing.Size(84, 20)
        Me.SetupUserLogStartDateVal.TabIndex = 12
        '
        'SetupUserLogDurLabel
        '
        Me.SetupUserLogDurLabel.AutoSize = True
        Me.SetupUserLogDurLabel.Location = New System.Drawing.Point(26, 140)
        Me.SetupUserLogDurLabel.Name = "SetupUserLogDurLabel"
        Me.SetupUserLogDurLabel.Size = New System.Drawing.Size(67, 13)
        Me.SetupUserLogDurLabel.TabIndex = 13
        Me.SetupUserLogDurLabel.Text = "Log data for:"
        Me.SetupUserLogDurLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserLogDurVal
        '
        Me.SetupUserLogDurVal.Location = New System.Drawing.Point(94, 138)
        Me.SetupUserLogDurVal.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.SetupUserLogDurVal.Name = "SetupUserLogDurVal"
        Me.SetupUserLogDurVal.Size = New System.Drawing.Size(56, 20)
        Me.SetupUserLogDurVal.TabIndex = 14
        Me.SetupUserLogDurVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SetupUserLogDurVal.ThousandsSeparator = True
        '
        'SetupUserLogDurUnits
        '
        Me.SetupUserLogDurUnits.AutoSize = True
        Me.SetupUserLogDurUnits.Location = New System.Drawing.Point(151, 140)
        Me.SetupUserLogDurUnits.Name = "SetupUserLogDurUnits"
        Me.SetupUserLogDurUnits.Size = New System.Drawing.Size(33, 13)
        Me.SetupUserLogDurUnits.TabIndex = 15
        Me.SetupUserLogDurUnits.Text = "hours"
        '
        'SetupUserLogEndTimeLabel
        '
        Me.SetupUserLogEndTimeLabel.AutoSize = True
        Me.SetupUserLogEndTimeLabel.Location = New System.Drawing.Point(38, 172)
        Me.SetupUserLogEndTimeLabel.Name = "SetupUserLogEndTimeLabel"
        Me.SetupUserLogEndTimeLabel.Size = New System.Drawing.Size(55, 13)
        Me.SetupUserLogEndTimeLabel.TabIndex = 16
        Me.SetupUserLogEndTimeLabel.Text = "End Time:"
        Me.SetupUserLogEndTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserLogEndTimeVal
        '
        Me.SetupUserLogEndTimeVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupUserLogEndTimeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupUserLogEndTimeVal.CausesValidation = False
        Me.SetupUserLogEndTimeVal.Location = New System.Drawing.Point(94, 172)
        Me.SetupUserLogEndTimeVal.Name = "SetupUserLogEndTimeVal"
        Me.SetupUserLogEndTimeVal.ReadOnly = True
        Me.SetupUserLogEndTimeVal.Size = New System.Drawing.Size(94, 13)
        Me.SetupUserLogEndTimeVal.TabIndex = 17
        Me.SetupUserLogEndTimeVal.Text = "Not set"
        '
        'SetupUserLogEndDateLabel
        '
        Me.SetupUserLogEndDateLabel.AutoSize = True
        Me.SetupUserLogEndDateLabel.Location = New System.Drawing.Point(38, 192)
        Me.SetupUserLogEndDateLabel.Name = "SetupUserLogEndDateLabel"
        Me.SetupUserLogEndDateLabel.Size = New System.Drawing.Size(55, 13)
        Me.SetupUserLogEndDateLabel.TabIndex = 18
        Me.SetupUserLogEndDateLabel.Text = "End Date:"
        Me.SetupUserLogEndDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserLogEndDateVal
        '
        Me.SetupUserLogEndDateVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupUserLogEndDateVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupUserLogEndDateVal.CausesValidation = False
        Me.SetupUserLogEndDateVal.Location = New System.Drawing.Point(94, 192)
        Me.SetupUserLogEndDateVal.Name = "SetupUserLogEndDateVal"
        Me.SetupUserLogEndDateVal.ReadOnly = True
        Me.SetupUserLogEndDateVal.Size = New System.Drawing.Size(94, 13)
        Me.SetupUserLogEndDateVal.TabIndex = 19
        Me.SetupUserLogEndDateVal.Text = "Not set"
        '
        'SetupUserEventGroupBox
        '
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserSALLimitCheckBox)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserEventActiveCheckBox)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserEventHrsLabel)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserEventMinsLabel)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserEventSecsLabel)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserEventIntLabel)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserEventIntHrs)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserEventIntMins)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserEventIntSecs)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserEventLimitsLabel)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserPressLimitCheckBox)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserPressLimitVal)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserPressLimitUnits)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserTempLimitCheckBox)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserTempLimitUnits)
        Me.SetupUserEventGroupBox.Controls.Add(Me.SetupUserTempLimitVal)
        Me.SetupUserEventGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupUserEventGroupBox.Location = New System.Drawing.Point(12, 503)
        Me.SetupUserEventGroupBox.Name = "SetupUserEventGroupBox"
        Me.SetupUserEventGroupBox.Size = New System.Drawing.Size(272, 174)
        Me.SetupUserEventGroupBox.TabIndex = 3
        Me.SetupUserEventGroupBox.TabStop = False
        Me.SetupUserEventGroupBox.Text = "Setup Event Logging"
        '
        'SetupUserSALLimitCheckBox
        '
        Me.SetupUserSALLimitCheckBox.AutoSize = True
        Me.SetupUserSALLimitCheckBox.Enabled = False
        Me.SetupUserSALLimitCheckBox.Location = New System.Drawing.Point(40, 139)
        Me.SetupUserSALLimitCheckBox.Name = "SetupUserSALLimitCheckBox"
        Me.SetupUserSALLimitCheckBox.Size = New System.Drawing.Size(74, 17)
        Me.SetupUserSALLimitCheckBox.TabIndex = 15
        Me.SetupUserSALLimitCheckBox.Text = "Salinity:  ±"
        Me.SetupUserSALLimitCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SetupUserSALLimitCheckBox.Visible = False
        '
        'SetupUserEventActiveCheckBox
        '
        Me.SetupUserEventActiveCheckBox.AutoSize = True
        Me.SetupUserEventActiveCheckBox.Location = New System.Drawing.Point(19, 22)
        Me.SetupUserEventActiveCheckBox.Name = "SetupUserEventActiveCheckBox"
        Me.SetupUserEventActiveCheckBox.Size = New System.Drawing.Size(128, 17)
        Me.SetupUserEventActiveCheckBox.TabIndex = 0
        Me.SetupUserEventActiveCheckBox.Text = "Event Logging Active"
        '
        'SetupUserEventHrsLabel
        '
        Me.SetupUserEventHrsLabel.AutoSize = True
        Me.SetupUserEventHrsLabel.Enabled = False
        Me.SetupUserEventHrsLabel.Location = New System.Drawing.Point(119, 45)
        Me.SetupUserEventHrsLabel.Name = "SetupUserEventHrsLabel"
        Me.SetupUserEventHrsLabel.Size = New System.Drawing.Size(35, 13)
        Me.SetupUserEventHrsLabel.TabIndex = 1
        Me.SetupUserEventHrsLabel.Text = "Hours"
        '
        'SetupUserEventMinsLabel
        '
        Me.SetupUserEventMinsLabel.AutoSize = True
        Me.SetupUserEventMinsLabel.Enabled = False
        Me.SetupUserEventMinsLabel.Location = New System.Drawing.Point(158, 45)
        Me.SetupUserEventMinsLabel.Name = "SetupUserEventMinsLabel"
        Me.SetupUserEventMinsLabel.Size = New System.Drawing.Size(44, 13)
        Me.SetupUserEventMinsLabel.TabIndex = 2
        Me.SetupUserEventMinsLabel.Text = "Minutes"
        '
        'SetupUserEventSecsLabel
        '
        Me.SetupUserEventSecsLabel.AutoSize = True
        Me.SetupUserEventSecsLabel.Enabled = False
        Me.SetupUserEventSecsLabel.Location = New System.Drawing.Point(203, 45)
        Me.SetupUserEventSecsLabel.Name = "SetupUserEventSecsLabel"
        Me.SetupUserEventSecsLabel.Size = New System.Drawing.Size(49, 13)
        Me.SetupUserEventSecsLabel.TabIndex = 3
        Me.SetupUserEventSecsLabel.Text = "Seconds"
        '
        'SetupUserEventIntLabel
        '
        Me.SetupUserEventIntLabel.AutoSize = True
        Me.SetupUserEventIntLabel.Enabled = False
        Me.SetupUserEventIntLabel.Location = New System.Drawing.Point(14, 62)
        Me.SetupUserEventIntLabel.Name = "SetupUserEventIntLabel"
        Me.SetupUserEventIntLabel.Size = New System.Drawing.Size(100, 13)
        Me.SetupUserEventIntLabel.TabIndex = 4
        Me.SetupUserEventIntLabel.Text = "Check event every:"
        Me.SetupUserEventIntLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserEventIntHrs
        '
        Me.SetupUserEventIntHrs.Enabled = False
        Me.SetupUserEventIntHrs.Location = New System.Drawing.Point(115, 60)
        Me.SetupUserEventIntHrs.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.SetupUserEventIntHrs.Name = "SetupUserEventIntHrs"
        Me.SetupUserEventIntHrs.Size = New System.Drawing.Size(43, 20)
        Me.SetupUserEventIntHrs.TabIndex = 5
        Me.SetupUserEventIntHrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetupUserEventIntMins
        '
        Me.SetupUserEventIntMins.Enabled = False
        Me.SetupUserEventIntMins.Location = New System.Drawing.Point(159, 60)
        Me.SetupUserEventIntMins.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.SetupUserEventIntMins.Name = "SetupUserEventIntMins"
        Me.SetupUserEventIntMins.Size = New System.Drawing.Size(43, 20)
        Me.SetupUserEventIntMins.TabIndex = 6
        Me.SetupUserEventIntMins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SetupUserEventIntMins.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SetupUserEventIntSecs
        '
        Me.SetupUserEventIntSecs.DecimalPlaces = 1
        Me.SetupUserEventIntSecs.Enabled = False
        Me.SetupUserEventIntSecs.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.SetupUserEventIntSecs.Location = New System.Drawing.Point(203, 60)
        Me.SetupUserEventIntSecs.Maximum = New Decimal(New Integer() {599, 0, 0, 65536})
        Me.SetupUserEventIntSecs.Name = "SetupUserEventIntSecs"
        Me.SetupUserEventIntSecs.Size = New System.Drawing.Size(50, 20)
        Me.SetupUserEventIntSecs.TabIndex = 7
        Me.SetupUserEventIntSecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetupUserEventLimitsLabel
        '
        Me.SetupUserEventLimitsLabel.AutoSize = True
        Me.SetupUserEventLimitsLabel.Enabled = False
        Me.SetupUserEventLimitsLabel.Location = New System.Drawing.Point(7, 92)
        Me.SetupUserEventLimitsLabel.Name = "SetupUserEventLimitsLabel"
        Me.SetupUserEventLimitsLabel.Size = New System.Drawing.Size(258, 13)
        Me.SetupUserEventLimitsLabel.TabIndex = 8
        Me.SetupUserEventLimitsLabel.Text = "Log data when change exceeds either of these limits:"
        '
        'SetupUserPressLimitCheckBox
        '
        Me.SetupUserPressLimitCheckBox.AutoSize = True
        Me.SetupUserPressLimitCheckBox.Enabled = False
        Me.SetupUserPressLimitCheckBox.Location = New System.Drawing.Point(47, 113)
        Me.SetupUserPressLimitCheckBox.Name = "SetupUserPressLimitCheckBox"
        Me.SetupUserPressLimitCheckBox.Size = New System.Drawing.Size(67, 17)
        Me.SetupUserPressLimitCheckBox.TabIndex = 9
        Me.SetupUserPressLimitCheckBox.Text = "Level:  ±"
        Me.SetupUserPressLimitCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserPressLimitVal
        '
        Me.SetupUserPressLimitVal.Enabled = False
        Me.SetupUserPressLimitVal.Location = New System.Drawing.Point(115, 112)
        Me.SetupUserPressLimitVal.Name = "SetupUserPressLimitVal"
        Me.SetupUserPressLimitVal.Size = New System.Drawing.Size(71, 20)
        Me.SetupUserPressLimitVal.TabIndex = 10
        Me.SetupUserPressLimitVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SetupUserPressLimitVal.ThousandsSeparator = True
        '
        'SetupUserPressLimitUnits
        '
        Me.SetupUserPressLimitUnits.AutoSize = True
        Me.SetupUserPressLimitUnits.Enabled = False
        Me.SetupUserPressLimitUnits.Location = New System.Drawing.Point(187, 114)
        Me.SetupUserPressLimitUnits.Name = "SetupUserPressLimitUnits"
        Me.SetupUserPressLimitUnits.Size = New System.Drawing.Size(15, 13)
        Me.SetupUserPressLimitUnits.TabIndex = 11
        Me.SetupUserPressLimitUnits.Text = "m"
        Me.SetupUserPressLimitUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserTempLimitCheckBox
        '
        Me.SetupUserTempLimitCheckBox.AutoSize = True
        Me.SetupUserTempLimitCheckBox.Enabled = False
        Me.SetupUserTempLimitCheckBox.Location = New System.Drawing.Point(13, 139)
        Me.SetupUserTempLimitCheckBox.Name = "SetupUserTempLimitCheckBox"
        Me.SetupUserTempLimitCheckBox.Size = New System.Drawing.Size(101, 17)
        Me.SetupUserTempLimitCheckBox.TabIndex = 12
        Me.SetupUserTempLimitCheckBox.Text = "Temperature:  ±"
        Me.SetupUserTempLimitCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserTempLimitUnits
        '
        Me.SetupUserTempLimitUnits.AutoSize = True
        Me.SetupUserTempLimitUnits.Enabled = False
        Me.SetupUserTempLimitUnits.Location = New System.Drawing.Point(166, 140)
        Me.SetupUserTempLimitUnits.Name = "SetupUserTempLimitUnits"
        Me.SetupUserTempLimitUnits.Size = New System.Drawing.Size(18, 13)
        Me.SetupUserTempLimitUnits.TabIndex = 14
        Me.SetupUserTempLimitUnits.Text = "°C"
        Me.SetupUserTempLimitUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupUserTempLimitVal
        '
        Me.SetupUserTempLimitVal.Enabled = False
        Me.SetupUserTempLimitVal.Location = New System.Drawing.Point(115, 138)
        Me.SetupUserTempLimitVal.Name = "SetupUserTempLimitVal"
        Me.SetupUserTempLimitVal.Size = New System.Drawing.Size(50, 20)
        Me.SetupUserTempLimitVal.TabIndex = 13
        Me.SetupUserTempLimitVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SetupUserTempLimitVal.ThousandsSeparator = True
        '
        'SetupProbeConfigGroupBox
        '
        Me.SetupProbeConfigGroupBox.Controls.Add(Me.SetupProbeClockGroupBox)
        Me.SetupProbeConfigGroupBox.Controls.Add(Me.SetupProbeSiteGroupBox)
        Me.SetupProbeConfigGroupBox.Controls.Add(Me.SetupProbeLoggingGroupBox)
        Me.SetupProbeConfigGroupBox.Controls.Add(Me.SetupProbeEventGroupBox)
        Me.SetupProbeConfigGroupBox.Enabled = False
        Me.SetupProbeConfigGroupBox.Location = New System.Drawing.Point(826, 65)
        Me.SetupProbeConfigGroupBox.Name = "SetupProbeConfigGroupBox"
        Me.SetupProbeConfigGroupBox.Size = New System.Drawing.Size(296, 693)
        Me.SetupProbeConfigGroupBox.TabIndex = 11
        Me.SetupProbeConfigGroupBox.TabStop = False
        Me.SetupProbeConfigGroupBox.Text = "LeveLine Settings"
        '
        'SetupProbeClockGroupBox
        '
        Me.SetupProbeClockGroupBox.Controls.Add(Me.SetupProbeTimeLabel)
        Me.SetupProbeClockGroupBox.Controls.Add(Me.SetupProbeTimeVal)
        Me.SetupProbeClockGroupBox.Controls.Add(Me.SetupProbeDateLabel)
        Me.SetupProbeClockGroupBox.Controls.Add(Me.SetupProbeDateVal)
        Me.SetupProbeClockGroupBox.Location = New System.Drawing.Point(12, 20)
        Me.SetupProbeClockGroupBox.Name = "SetupProbeClockGroupBox"
        Me.SetupProbeClockGroupBox.Size = New System.Drawing.Size(272, 89)
        Me.SetupProbeClockGroupBox.TabIndex = 0
        Me.SetupProbeClockGroupBox.TabStop = False
        Me.SetupProbeClockGroupBox.Text = "LeveLine Clock"
        '
        'SetupProbeTimeLabel
        '
        Me.SetupProbeTimeLabel.AutoSize = True
        Me.SetupProbeTimeLabel.Location = New System.Drawing.Point(40, 28)
        Me.SetupProbeTimeLabel.Name = "SetupProbeTimeLabel"
        Me.SetupProbeTimeLabel.Size = New System.Drawing.Size(33, 13)
        Me.SetupProbeTimeLabel.TabIndex = 0
        Me.SetupProbeTimeLabel.Text = "Time:"
        Me.SetupProbeTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeTimeVal
        '
        Me.SetupProbeTimeVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeTimeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeTimeVal.CausesValidation = False
        Me.SetupProbeTimeVal.Location = New System.Drawing.Point(74, 28)
        Me.SetupProbeTimeVal.Name = "SetupProbeTimeVal"
        Me.SetupProbeTimeVal.ReadOnly = True
        Me.SetupProbeTimeVal.Size = New System.Drawing.Size(119, 13)
        Me.SetupProbeTimeVal.TabIndex = 1
        Me.SetupProbeTimeVal.TabStop = False
        '
        'SetupProbeDateLabel
        '
        Me.SetupProbeDateLabel.AutoSize = True
        Me.SetupProbeDateLabel.Location = New System.Drawing.Point(40, 58)
        Me.SetupProbeDateLabel.Name = "SetupProbeDateLabel"
        Me.SetupProbeDateLabel.Size = New System.Drawing.Size(33, 13)
        Me.SetupProbeDateLabel.TabIndex = 2
        Me.SetupProbeDateLabel.Text = "Date:"
        Me.SetupProbeDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeDateVal
        '
        Me.SetupProbeDateVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeDateVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeDateVal.CausesValidation = False
        Me.SetupProbeDateVal.Location = New System.Drawing.Point(74, 58)
        Me.SetupProbeDateVal.Name = "SetupProbeDateVal"
        Me.SetupProbeDateVal.ReadOnly = True
        Me.SetupProbeDateVal.Size = New System.Drawing.Size(119, 13)
        Me.SetupProbeDateVal.TabIndex = 3
        Me.SetupProbeDateVal.TabStop = False
        '
        'SetupProbeSiteGroupBox
        '
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteIdentLabel)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteIdentVal)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteLatLabel)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteLatVal)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteLonLabel)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteLonVal)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteAltLabel)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteAltVal)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteOSGBLabel)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteOSGBVal)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteUTMLabel)
        Me.SetupProbeSiteGroupBox.Controls.Add(Me.SetupProbeSiteUTMVal)
        Me.SetupProbeSiteGroupBox.Location = New System.Drawing.Point(12, 115)
        Me.SetupProbeSiteGroupBox.Name = "SetupProbeSiteGroupBox"
        Me.SetupProbeSiteGroupBox.Size = New System.Drawing.Size(272, 159)
        Me.SetupProbeSiteGroupBox.TabIndex = 1
        Me.SetupProbeSiteGroupBox.TabStop = False
        Me.SetupProbeSiteGroupBox.Text = "LeveLine Ident and Deployment Position"
        '
        'SetupProbeSiteIdentLabel
        '
        Me.SetupProbeSiteIdentLabel.AutoSize = True
        Me.SetupProbeSiteIdentLabel.Location = New System.Drawing.Point(18, 22)
        Me.SetupProbeSiteIdentLabel.Name = "SetupProbeSiteIdentLabel"
        Me.SetupProbeSiteIdentLabel.Size = New System.Drawing.Size(55, 13)
        Me.SetupProbeSiteIdentLabel.TabIndex = 0
        Me.SetupProbeSiteIdentLabel.Text = "Site Ident:"
        Me.SetupProbeSiteIdentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeSiteIdentVal
        '
        Me.SetupProbeSiteIdentVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeSiteIdentVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeSiteIdentVal.CausesValidation = False
        Me.SetupProbeSiteIdentVal.Location = New System.Drawing.Point(74, 22)
        Me.SetupProbeSiteIdentVal.Name = "SetupProbeSiteIdentVal"
        Me.SetupProbeSiteIdentVal.ReadOnly = True
        Me.SetupProbeSiteIdentVal.Size = New System.Drawing.Size(180, 13)
        Me.SetupProbeSiteIdentVal.TabIndex = 1
        Me.SetupProbeSiteIdentVal.TabStop = False
        '
        'SetupProbeSiteLatLabel
        '
        Me.SetupProbeSiteLatLabel.AutoSize = True
        Me.SetupProbeSiteLatLabel.Location = New System.Drawing.Point(51, 58)
        Me.SetupProbeSiteLatLabel.Name = "SetupProbeSiteLatLabel"
        Me.SetupProbeSiteLatLabel.Size = New System.Drawing.Size(48, 13)
        Me.SetupProbeSiteLatLabel.TabIndex = 2
        Me.SetupProbeSiteLatLabel.Text = "Latitude:"
        Me.SetupProbeSiteLatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeSiteLatVal
        '
        Me.SetupProbeSiteLatVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeSiteLatVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeSiteLatVal.CausesValidation = False
        Me.SetupProbeSiteLatVal.Location = New System.Drawing.Point(100, 58)
        Me.SetupProbeSiteLatVal.Name = "SetupProbeSiteLatVal"
        Me.SetupProbeSiteLatVal.ReadOnly = True
        Me.SetupProbeSiteLatVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupProbeSiteLatVal.TabIndex = 3
        Me.SetupProbeSiteLatVal.TabStop = False
        '
        'SetupProbeSiteLonLabel
        '
        Me.SetupProbeSiteLonLabel.AutoSize = True
        Me.SetupProbeSiteLonLabel.Location = New System.Drawing.Point(42, 77)
        Me.SetupProbeSiteLonLabel.Name = "SetupProbeSiteLonLabel"
        Me.SetupProbeSiteLonLabel.Size = New System.Drawing.Size(57, 13)
        Me.SetupProbeSiteLonLabel.TabIndex = 4
        Me.SetupProbeSiteLonLabel.Text = "Longitude:"
        Me.SetupProbeSiteLonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeSiteLonVal
        '
        Me.SetupProbeSiteLonVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeSiteLonVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeSiteLonVal.CausesValidation = False
        Me.SetupProbeSiteLonVal.Location = New System.Drawing.Point(100, 77)
        Me.SetupProbeSiteLonVal.Name = "SetupProbeSiteLonVal"
        Me.SetupProbeSiteLonVal.ReadOnly = True
        Me.SetupProbeSiteLonVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupProbeSiteLonVal.TabIndex = 5
        Me.SetupProbeSiteLonVal.TabStop = False
        '
        'SetupProbeSiteAltLabel
        '
        Me.SetupProbeSiteAltLabel.AutoSize = True
        Me.SetupProbeSiteAltLabel.Location = New System.Drawing.Point(54, 96)
        Me.SetupProbeSiteAltLabel.Name = "SetupProbeSiteAltLabel"
        Me.SetupProbeSiteAltLabel.Size = New System.Drawing.Size(45, 13)
        Me.SetupProbeSiteAltLabel.TabIndex = 6
        Me.SetupProbeSiteAltLabel.Text = "Altitude:"
        Me.SetupProbeSiteAltLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeSiteAltVal
        '
        Me.SetupProbeSiteAltVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeSiteAltVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeSiteAltVal.CausesValidation = False
        Me.SetupProbeSiteAltVal.Location = New System.Drawing.Point(100, 96)
        Me.SetupProbeSiteAltVal.Name = "SetupProbeSiteAltVal"
        Me.SetupProbeSiteAltVal.ReadOnly = True
        Me.SetupProbeSiteAltVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupProbeSiteAltVal.TabIndex = 7
        Me.SetupProbeSiteAltVal.TabStop = False
        '
        'SetupProbeSiteOSGBLabel
        '
        Me.SetupProbeSiteOSGBLabel.AutoSize = True
        Me.SetupProbeSiteOSGBLabel.Location = New System.Drawing.Point(32, 115)
        Me.SetupProbeSiteOSGBLabel.Name = "SetupProbeSiteOSGBLabel"
        Me.SetupProbeSiteOSGBLabel.Size = New System.Drawing.Size(67, 13)
        Me.SetupProbeSiteOSGBLabel.TabIndex = 8
        Me.SetupProbeSiteOSGBLabel.Text = "OS Grid Ref:"
        Me.SetupProbeSiteOSGBLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeSiteUTMLabel
        '
        Me.SetupProbeSiteUTMLabel.AutoSize = True
        Me.SetupProbeSiteUTMLabel.Location = New System.Drawing.Point(45, 134)
        Me.SetupProbeSiteUTMLabel.Name = "SetupProbeSiteUTMLabel"
        Me.SetupProbeSiteUTMLabel.Size = New System.Drawing.Size(34, 13)
        Me.SetupProbeSiteUTMLabel.TabIndex = 10
        Me.SetupProbeSiteUTMLabel.Text = "UTM:"
        Me.SetupProbeSiteUTMLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeLoggingGroupBox
        '
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogHrsLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogMinsLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogSecsLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogIntLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogIntHrs)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogIntMins)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogIntSecs)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogStatLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogStatVal)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogStartTimeLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogStartTimeVal)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogStartDateLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogStartDateVal)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogDurLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogDurVal)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogDurUnits)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogEndTimeLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogEndTimeVal)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogEndDateLabel)
        Me.SetupProbeLoggingGroupBox.Controls.Add(Me.SetupProbeLogEndDateVal)
        Me.SetupProbeLoggingGroupBox.Location = New System.Drawing.Point(12, 280)
        Me.SetupProbeLoggingGroupBox.Name = "SetupProbeLoggingGroupBox"
        Me.SetupProbeLoggingGroupBox.Size = New System.Drawing.Size(272, 217)
        Me.SetupProbeLoggingGroupBox.TabIndex = 2
        Me.SetupProbeLoggingGroupBox.TabStop = False
        Me.SetupProbeLoggingGroupBox.Text = "LeveLine Logging Start and Duration Settings"
        '
        'SetupProbeLogHrsLabel
        '
        Me.SetupProbeLogHrsLabel.AutoSize = True
        Me.SetupProbeLogHrsLabel.Location = New System.Drawing.Point(91, 19)
        Me.SetupProbeLogHrsLabel.Name = "SetupProbeLogHrsLabel"
        Me.SetupProbeLogHrsLabel.Size = New System.Drawing.Size(35, 13)
        Me.SetupProbeLogHrsLabel.TabIndex = 0
        Me.SetupProbeLogHrsLabel.Text = "Hours"
        '
        'SetupProbeLogMinsLabel
        '
        Me.SetupProbeLogMinsLabel.AutoSize = True
        Me.SetupProbeLogMinsLabel.Location = New System.Drawing.Point(131, 19)
        Me.SetupProbeLogMinsLabel.Name = "SetupProbeLogMinsLabel"
        Me.SetupProbeLogMinsLabel.Size = New System.Drawing.Size(44, 13)
        Me.SetupProbeLogMinsLabel.TabIndex = 1
        Me.SetupProbeLogMinsLabel.Text = "Minutes"
        '
        'SetupProbeLogSecsLabel
        '
        Me.SetupProbeLogSecsLabel.AutoSize = True
        Me.SetupProbeLogSecsLabel.Location = New System.Drawing.Point(172, 19)
        Me.SetupProbeLogSecsLabel.Name = "SetupProbeLogSecsLabel"
        Me.SetupProbeLogSecsLabel.Size = New System.Drawing.Size(49, 13)
        Me.SetupProbeLogSecsLabel.TabIndex = 2
        Me.SetupProbeLogSecsLabel.Text = "Seconds"
        '
        'SetupProbeLogIntLabel
        '
        Me.SetupProbeLogIntLabel.AutoSize = True
        Me.SetupProbeLogIntLabel.Location = New System.Drawing.Point(12, 36)
        Me.SetupProbeLogIntLabel.Name = "SetupProbeLogIntLabel"
        Me.SetupProbeLogIntLabel.Size = New System.Drawing.Size(81, 13)
        Me.SetupProbeLogIntLabel.TabIndex = 3
        Me.SetupProbeLogIntLabel.Text = "Log data every:"
        Me.SetupProbeLogIntLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeLogIntHrs
        '
        Me.SetupProbeLogIntHrs.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeLogIntHrs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeLogIntHrs.CausesValidation = False
        Me.SetupProbeLogIntHrs.Location = New System.Drawing.Point(94, 36)
        Me.SetupProbeLogIntHrs.Name = "SetupProbeLogIntHrs"
        Me.SetupProbeLogIntHrs.ReadOnly = True
        Me.SetupProbeLogIntHrs.Size = New System.Drawing.Size(30, 13)
        Me.SetupProbeLogIntHrs.TabIndex = 4
        Me.SetupProbeLogIntHrs.TabStop = False
        Me.SetupProbeLogIntHrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetupProbeLogIntMins
        '
        Me.SetupProbeLogIntMins.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeLogIntMins.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeLogIntMins.CausesValidation = False
        Me.SetupProbeLogIntMins.Location = New System.Drawing.Point(138, 36)
        Me.SetupProbeLogIntMins.Name = "SetupProbeLogIntMins"
        Me.SetupProbeLogIntMins.ReadOnly = True
        Me.SetupProbeLogIntMins.Size = New System.Drawing.Size(30, 13)
        Me.SetupProbeLogIntMins.TabIndex = 5
        Me.SetupProbeLogIntMins.TabStop = False
        Me.SetupProbeLogIntMins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetupProbeLogIntSecs
        '
        Me.SetupProbeLogIntSecs.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeLogIntSecs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeLogIntSecs.CausesValidation = False
        Me.SetupProbeLogIntSecs.Location = New System.Drawing.Point(182, 36)
        Me.SetupProbeLogIntSecs.Name = "SetupProbeLogIntSecs"
        Me.SetupProbeLogIntSecs.ReadOnly = True
        Me.SetupProbeLogIntSecs.Size = New System.Drawing.Size(30, 13)
        Me.SetupProbeLogIntSecs.TabIndex = 6
        Me.SetupProbeLogIntSecs.TabStop = False
        Me.SetupProbeLogIntSecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetupProbeLogStatLabel
        '
        Me.SetupProbeLogStatLabel.AutoSize = True
        Me.SetupProbeLogStatLabel.Location = New System.Drawing.Point(12, 62)
        Me.SetupProbeLogStatLabel.Name = "SetupProbeLogStatLabel"
        Me.SetupProbeLogStatLabel.Size = New System.Drawing.Size(81, 13)
        Me.SetupProbeLogStatLabel.TabIndex = 7
        Me.SetupProbeLogStatLabel.Text = "Logging Status:"
        Me.SetupProbeLogStatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeLogStatVal
        '
        Me.SetupProbeLogStatVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeLogStatVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeLogStatVal.CausesValidation = False
        Me.SetupProbeLogStatVal.Location = New System.Drawing.Point(94, 62)
        Me.SetupProbeLogStatVal.Name = "SetupProbeLogStatVal"
        Me.SetupProbeLogStatVal.ReadOnly = True
        Me.SetupProbeLogStatVal.Size = New System.Drawing.Size(119, 13)
        Me.SetupProbeLogStatVal.TabIndex = 8
        Me.SetupProbeLogStatVal.TabStop = False
        '
        'SetupProbeLogStartTimeLabel
        '
        Me.SetupProbeLogStartTimeLabel.AutoSize = True
        Me.SetupProbeLogStartTimeLabel.Location = New System.Drawing.Point(35, 88)
        Me.SetupProbeLogStartTimeLabel.Name = "SetupProbeLogStartTimeLabel"
        Me.SetupProbeLogStartTimeLabel.Size = New System.Drawing.Size(58, 13)
        Me.SetupProbeLogStartTimeLabel.TabIndex = 9
        Me.SetupProbeLogStartTimeLabel.Text = "Start Time:"
        Me.SetupProbeLogStartTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeLogStartTimeVal
        '
        Me.SetupProbeLogStartTimeVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeLogStartTimeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeLogStartTimeVal.CausesValidation = False
        Me.SetupProbeLogStartTimeVal.Location = New System.Drawing.Point(94, 88)
        Me.SetupProbeLogStartTimeVal.Name = "SetupProbeLogStartTimeVal"
        Me.SetupProbeLogStartTimeVal.ReadOnly = True
        Me.SetupProbeLogStartTimeVal.Size = New System.Drawing.Size(119, 13)
        Me.SetupProbeLogStartTimeVal.TabIndex = 10
        Me.SetupProbeLogStartTimeVal.TabStop = False
        '
        'SetupProbeLogStartDateLabel
        '
        Me.SetupProbeLogStartDateLabel.AutoSize = True
        Me.SetupProbeLogStartDateLabel.Location = New System.Drawing.Point(35, 114)
        Me.SetupProbeLogStartDateLabel.Name = "SetupProbeLogStartDateLabel"
        Me.SetupProbeLogStartDateLabel.Size = New System.Drawing.Size(58, 13)
        Me.SetupProbeLogStartDateLabel.TabIndex = 11
        Me.SetupProbeLogStartDateLabel.Text = "Start Date:"
        Me.SetupProbeLogStartDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeLogStartDateVal
        '
        Me.SetupProbeLogStartDateVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeLogStartDateVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeLogStartDateVal.CausesValidation = False
        Me.SetupProbeLogStartDateVal.Location = New System.Drawing.Point(94, 114)
        Me.SetupProbeLogStartDateVal.Name = "SetupProbeLogStartDateVal"
        Me.SetupProbeLogStartDateVal.ReadOnly = True
        Me.SetupProbeLogStartDateVal.Size = New System.Drawing.Size(119, 13)
        Me.SetupProbeLogStartDateVal.TabIndex = 12
        Me.SetupProbeLogStartDateVal.TabStop = False
        '
        'SetupProbeLogDurLabel
        '
        Me.SetupProbeLogDurLabel.AutoSize = True
        Me.SetupProbeLogDurLabel.Location = New System.Drawing.Point(43, 140)
        Me.SetupProbeLogDurLabel.Name = "SetupProbeLogDurLabel"
        Me.SetupProbeLogDurLabel.Size = New System.Drawing.Size(50, 13)
        Me.SetupProbeLogDurLabel.TabIndex = 13
        Me.SetupProbeLogDurLabel.Text = "Duration:"
        Me.SetupProbeLogDurLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeLogDurVal
        '
        Me.SetupProbeLogDurVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeLogDurVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeLogDurVal.CausesValidation = False
        Me.SetupProbeLogDurVal.Location = New System.Drawing.Point(94, 140)
        Me.SetupProbeLogDurVal.Name = "SetupProbeLogDurVal"
        Me.SetupProbeLogDurVal.ReadOnly = True
        Me.SetupProbeLogDurVal.Size = New System.Drawing.Size(52, 13)
        Me.SetupProbeLogDurVal.TabIndex = 14
        Me.SetupProbeLogDurVal.TabStop = False
        '
        'SetupProbeLogDurUnits
        '
        Me.SetupProbeLogDurUnits.AutoSize = True
        Me.SetupProbeLogDurUnits.Location = New System.Drawing.Point(147, 140)
        Me.SetupProbeLogDurUnits.Name = "SetupProbeLogDurUnits"
        Me.SetupProbeLogDurUnits.Size = New System.Drawing.Size(33, 13)
        Me.SetupProbeLogDurUnits.TabIndex = 15
        Me.SetupProbeLogDurUnits.Text = "hours"
        '
        'SetupProbeLogEndTimeLabel
        '
        Me.SetupProbeLogEndTimeLabel.AutoSize = True
        Me.SetupProbeLogEndTimeLabel.Location = New System.Drawing.Point(38, 172)
        Me.SetupProbeLogEndTimeLabel.Name = "SetupProbeLogEndTimeLabel"
        Me.SetupProbeLogEndTimeLabel.Size = New System.Drawing.Size(55, 13)
        Me.SetupProbeLogEndTimeLabel.TabIndex = 16
        Me.SetupProbeLogEndTimeLabel.Text = "End Time:"
        Me.SetupProbeLogEndTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeLogEndTimeVal
        '
        Me.SetupProbeLogEndTimeVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeLogEndTimeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeLogEndTimeVal.CausesValidation = False
        Me.SetupProbeLogEndTimeVal.Location = New System.Drawing.Point(94, 172)
        Me.SetupProbeLogEndTimeVal.Name = "SetupProbeLogEndTimeVal"
        Me.SetupProbeLogEndTimeVal.ReadOnly = True
        Me.SetupProbeLogEndTimeVal.Size = New System.Drawing.Size(94, 13)
        Me.SetupProbeLogEndTimeVal.TabIndex = 17
        Me.SetupProbeLogEndTimeVal.TabStop = False
        '
        'SetupProbeLogEndDateLabel
        '
        Me.SetupProbeLogEndDateLabel.AutoSize = True
        Me.SetupProbeLogEndDateLabel.Location = New System.Drawing.Point(38, 192)
        Me.SetupProbeLogEndDateLabel.Name = "SetupProbeLogEndDateLabel"
        Me.SetupProbeLogEndDateLabel.Size = New System.Drawing.Size(55, 13)
        Me.SetupProbeLogEndDateLabel.TabIndex = 18
        Me.SetupProbeLogEndDateLabel.Text = "End Date:"
        Me.SetupProbeLogEndDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeLogEndDateVal
        '
        Me.SetupProbeLogEndDateVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeLogEndDateVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeLogEndDateVal.CausesValidation = False
        Me.SetupProbeLogEndDateVal.Location = New System.Drawing.Point(94, 192)
        Me.SetupProbeLogEndDateVal.Name = "SetupProbeLogEndDateVal"
        Me.SetupProbeLogEndDateVal.ReadOnly = True
        Me.SetupProbeLogEndDateVal.Size = New System.Drawing.Size(94, 13)
        Me.SetupProbeLogEndDateVal.TabIndex = 19
        Me.SetupProbeLogEndDateVal.TabStop = False
        '
        'SetupProbeEventGroupBox
        '
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventStatLabel)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventStatVal)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventHrsLabel)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventMinsLabel)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventSecsLabel)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventIntLabel)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventIntHrs)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventIntMins)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventIntSecs)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeEventLimitsLabel)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbePressLimitLabel)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbePressLimitVal)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbePressLimitUnits)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeTempLimitLabel)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeTempLimitVal)
        Me.SetupProbeEventGroupBox.Controls.Add(Me.SetupProbeTempLimitUnits)
        Me.SetupProbeEventGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupProbeEventGroupBox.Location = New System.Drawing.Point(12, 503)
        Me.SetupProbeEventGroupBox.Name = "SetupProbeEventGroupBox"
        Me.SetupProbeEventGroupBox.Size = New System.Drawing.Size(272, 174)
        Me.SetupProbeEventGroupBox.TabIndex = 3
        Me.SetupProbeEventGroupBox.TabStop = False
        Me.SetupProbeEventGroupBox.Text = "LeveLine Event Settings"
        '
        'SetupProbeEventStatLabel
        '
        Me.SetupProbeEventStatLabel.AutoSize = True
        Me.SetupProbeEventStatLabel.Location = New System.Drawing.Point(47, 23)
        Me.SetupProbeEventStatLabel.Name = "SetupProbeEventStatLabel"
        Me.SetupProbeEventStatLabel.Size = New System.Drawing.Size(71, 13)
        Me.SetupProbeEventStatLabel.TabIndex = 0
        Me.SetupProbeEventStatLabel.Text = "Event Status:"
        Me.SetupProbeEventStatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeEventStatVal
        '
        Me.SetupProbeEventStatVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeEventStatVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeEventStatVal.CausesValidation = False
        Me.SetupProbeEventStatVal.Location = New System.Drawing.Point(119, 23)
        Me.SetupProbeEventStatVal.Name = "SetupProbeEventStatVal"
        Me.SetupProbeEventStatVal.ReadOnly = True
        Me.SetupProbeEventStatVal.Size = New System.Drawing.Size(119, 13)
        Me.SetupProbeEventStatVal.TabIndex = 1
        Me.SetupProbeEventStatVal.TabStop = False
        '
        'SetupProbeEventHrsLabel
        '
        Me.SetupProbeEventHrsLabel.AutoSize = True
        Me.SetupProbeEventHrsLabel.Location = New System.Drawing.Point(116, 45)
        Me.SetupProbeEventHrsLabel.Name = "SetupProbeEventHrsLabel"
        Me.SetupProbeEventHrsLabel.Size = New System.Drawing.Size(35, 13)
        Me.SetupProbeEventHrsLabel.TabIndex = 2
        Me.SetupProbeEventHrsLabel.Text = "Hours"
        '
        'SetupProbeEventMinsLabel
        '
        Me.SetupProbeEventMinsLabel.AutoSize = True
        Me.SetupProbeEventMinsLabel.Location = New System.Drawing.Point(159, 45)
        Me.SetupProbeEventMinsLabel.Name = "SetupProbeEventMinsLabel"
        Me.SetupProbeEventMinsLabel.Size = New System.Drawing.Size(44, 13)
        Me.SetupProbeEventMinsLabel.TabIndex = 3
        Me.SetupProbeEventMinsLabel.Text = "Minutes"
        '
        'SetupProbeEventSecsLabel
        '
        Me.SetupProbeEventSecsLabel.AutoSize = True
        Me.SetupProbeEventSecsLabel.Location = New System.Drawing.Point(201, 45)
        Me.SetupProbeEventSecsLabel.Name = "SetupProbeEventSecsLabel"
        Me.SetupProbeEventSecsLabel.Size = New System.Drawing.Size(49, 13)
        Me.SetupProbeEventSecsLabel.TabIndex = 4
        Me.SetupProbeEventSecsLabel.Text = "Seconds"
        '
        'SetupProbeEventIntLabel
        '
        Me.SetupProbeEventIntLabel.AutoSize = True
        Me.SetupProbeEventIntLabel.Location = New System.Drawing.Point(18, 62)
        Me.SetupProbeEventIntLabel.Name = "SetupProbeEventIntLabel"
        Me.SetupProbeEventIntLabel.Size = New System.Drawing.Size(100, 13)
        Me.SetupProbeEventIntLabel.TabIndex = 5
        Me.SetupProbeEventIntLabel.Text = "Check event every:"
        Me.SetupProbeEventIntLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeEventIntHrs
        '
        Me.SetupProbeEventIntHrs.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeEventIntHrs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeEventIntHrs.CausesValidation = False
        Me.SetupProbeEventIntHrs.Location = New System.Drawing.Point(119, 62)
        Me.SetupProbeEventIntHrs.Name = "SetupProbeEventIntHrs"
        Me.SetupProbeEventIntHrs.ReadOnly = True
        Me.SetupProbeEventIntHrs.Size = New System.Drawing.Size(30, 13)
        Me.SetupProbeEventIntHrs.TabIndex = 6
        Me.SetupProbeEventIntHrs.TabStop = False
        Me.SetupProbeEventIntHrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetupProbeEventIntMins
        '
        Me.SetupProbeEventIntMins.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeEventIntMins.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeEventIntMins.CausesValidation = False
        Me.SetupProbeEventIntMins.Location = New System.Drawing.Point(163, 62)
        Me.SetupProbeEventIntMins.Name = "SetupProbeEventIntMins"
        Me.SetupProbeEventIntMins.ReadOnly = True
        Me.SetupProbeEventIntMins.Size = New System.Drawing.Size(30, 13)
        Me.SetupProbeEventIntMins.TabIndex = 7
        Me.SetupProbeEventIntMins.TabStop = False
        Me.SetupProbeEventIntMins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetupProbeEventIntSecs
        '
        Me.SetupProbeEventIntSecs.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeEventIntSecs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeEventIntSecs.CausesValidation = False
        Me.SetupProbeEventIntSecs.Location = New System.Drawing.Point(207, 62)
        Me.SetupProbeEventIntSecs.Name = "SetupProbeEventIntSecs"
        Me.SetupProbeEventIntSecs.ReadOnly = True
        Me.SetupProbeEventIntSecs.Size = New System.Drawing.Size(30, 13)
        Me.SetupProbeEventIntSecs.TabIndex = 8
        Me.SetupProbeEventIntSecs.TabStop = False
        Me.SetupProbeEventIntSecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SetupProbeEventLimitsLabel
        '
        Me.SetupProbeEventLimitsLabel.AutoSize = True
        Me.SetupProbeEventLimitsLabel.Location = New System.Drawing.Point(7, 92)
        Me.SetupProbeEventLimitsLabel.Name = "SetupProbeEventLimitsLabel"
        Me.SetupProbeEventLimitsLabel.Size = New System.Drawing.Size(258, 13)
        Me.SetupProbeEventLimitsLabel.TabIndex = 9
        Me.SetupProbeEventLimitsLabel.Text = "Log data when change exceeds either of these limits:"
        '
        'SetupProbePressLimitLabel
        '
        Me.SetupProbePressLimitLabel.AutoSize = True
        Me.SetupProbePressLimitLabel.Location = New System.Drawing.Point(70, 114)
        Me.SetupProbePressLimitLabel.Name = "SetupProbePressLimitLabel"
        Me.SetupProbePressLimitLabel.Size = New System.Drawing.Size(48, 13)
        Me.SetupProbePressLimitLabel.TabIndex = 10
        Me.SetupProbePressLimitLabel.Text = "Level:  ±"
        Me.SetupProbePressLimitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbePressLimitVal
        '
        Me.SetupProbePressLimitVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbePressLimitVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbePressLimitVal.CausesValidation = False
    End Sub

End Class
