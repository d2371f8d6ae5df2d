Partial Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle1 As New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As New System.Windows.Forms.DataGridViewCellStyle
        SetupProbePressLimitVal.Location = New System.Drawing.Point(119, 114)
        SetupProbePressLimitVal.Name = "SetupProbePressLimitVal"
        SetupProbePressLimitVal.ReadOnly = True
        SetupProbePressLimitVal.Size = New System.Drawing.Size(52, 13)
        SetupProbePressLimitVal.TabIndex = 11
        SetupProbePressLimitVal.TabStop = False
        '
        'SetupProbePressLimitUnits
        '
        SetupProbePressLimitUnits.AutoSize = True
        SetupProbePressLimitUnits.Location = New System.Drawing.Point(172, 114)
        SetupProbePressLimitUnits.Name = "SetupProbePressLimitUnits"
        SetupProbePressLimitUnits.Size = New System.Drawing.Size(15, 13)
        SetupProbePressLimitUnits.TabIndex = 12
        SetupProbePressLimitUnits.Text = "m"
        SetupProbePressLimitUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeTempLimitLabel
        '
        SetupProbeTempLimitLabel.AutoSize = True
        SetupProbeTempLimitLabel.Location = New System.Drawing.Point(36, 140)
        SetupProbeTempLimitLabel.Name = "SetupProbeTempLimitLabel"
        SetupProbeTempLimitLabel.Size = New System.Drawing.Size(82, 13)
        SetupProbeTempLimitLabel.TabIndex = 13
        SetupProbeTempLimitLabel.Text = "Temperature:  ±"
        SetupProbeTempLimitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeTempLimitVal
        '
        SetupProbeTempLimitVal.BackColor = System.Drawing.SystemColors.Info
        SetupProbeTempLimitVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        SetupProbeTempLimitVal.CausesValidation = False
        SetupProbeTempLimitVal.Location = New System.Drawing.Point(119, 140)
        SetupProbeTempLimitVal.Name = "SetupProbeTempLimitVal"
        SetupProbeTempLimitVal.ReadOnly = True
        SetupProbeTempLimitVal.Size = New System.Drawing.Size(52, 13)
        SetupProbeTempLimitVal.TabIndex = 14
        SetupProbeTempLimitVal.TabStop = False
        '
        'SetupProbeTempLimitUnits
        '
        SetupProbeTempLimitUnits.AutoSize = True
        SetupProbeTempLimitUnits.Location = New System.Drawing.Point(172, 140)
        SetupProbeTempLimitUnits.Name = "SetupProbeTempLimitUnits"
        SetupProbeTempLimitUnits.Size = New System.Drawing.Size(18, 13)
        SetupProbeTempLimitUnits.TabIndex = 15
        SetupProbeTempLimitUnits.Text = "°C"
        SetupProbeTempLimitUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaroTabPage
        '
        BaroTabPage.AutoScroll = True
        BaroTabPage.Controls.Add(BaroTitleLabel)
        BaroTabPage.Controls.Add(BaroUploadProgressText)
        BaroTabPage.Controls.Add(BaroUploadProgressBar)
        BaroTabPage.Controls.Add(BaroUploadAbortButton)
        BaroTabPage.Controls.Add(BaroPictureBox)
        BaroTabPage.Controls.Add(BaroProbeStatGroupBox)
        BaroTabPage.Controls.Add(BaroProbeIDGroupBox)
        BaroTabPage.Controls.Add(BaroDataUploadButton)
        BaroTabPage.Controls.Add(BaroStatusUploadButton)
        BaroTabPage.Controls.Add(BaroOpenFileButton)
        BaroTabPage.Controls.Add(BaroExportGoogleButton)
        BaroTabPage.Controls.Add(BaroSaveFileButton)
        BaroTabPage.Controls.Add(BaroExportSheetButton)
        BaroTabPage.Controls.Add(BaroExportChartButton)
        BaroTabPage.Controls.Add(BaroFileNameLabel)
        BaroTabPage.Controls.Add(BaroFileNameVal)
        BaroTabPage.Controls.Add(BaroDataChart)
        BaroTabPage.Controls.Add(BaroDataGrid)
        BaroTabPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BaroTabPage.Location = New System.Drawing.Point(4, 25)
        BaroTabPage.Name = "BaroTabPage"
        BaroTabPage.Padding = New System.Windows.Forms.Padding(3)
        BaroTabPage.Size = New System.Drawing.Size(1145, 773)
        BaroTabPage.TabIndex = 1
        BaroTabPage.Text = "Baro Logger Data"
        '
        'BaroTitleLabel
        '
        BaroTitleLabel.AutoSize = True
        BaroTitleLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BaroTitleLabel.Location = New System.Drawing.Point(441, 15)
        BaroTitleLabel.Name = "BaroTitleLabel"
        BaroTitleLabel.Size = New System.Drawing.Size(247, 32)
        BaroTitleLabel.TabIndex = 0
        BaroTitleLabel.Text = "Baro Logger Data"
        BaroTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BaroUploadProgressText
        '
        BaroUploadProgressText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        BaroUploadProgressText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BaroUploadProgressText.Location = New System.Drawing.Point(165, 150)
        BaroUploadProgressText.Multiline = True
        BaroUploadProgressText.Name = "BaroUploadProgressText"
        BaroUploadProgressText.Size = New System.Drawing.Size(130, 38)
        BaroUploadProgressText.TabIndex = 2
        BaroUploadProgressText.TabStop = False
        BaroUploadProgressText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        BaroUploadProgressText.Visible = False
        '
        'BaroUploadProgressBar
        '
        BaroUploadProgressBar.Location = New System.Drawing.Point(135, 198)
        BaroUploadProgressBar.Name = "BaroUploadProgressBar"
        BaroUploadProgressBar.Size = New System.Drawing.Size(190, 23)
        BaroUploadProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        BaroUploadProgressBar.TabIndex = 3
        BaroUploadProgressBar.Visible = False
        '
        'BaroUploadAbortButton
        '
        BaroUploadAbortButton.Enabled = False
        BaroUploadAbortButton.Location = New System.Drawing.Point(192, 231)
        BaroUploadAbortButton.Name = "BaroUploadAbortButton"
        BaroUploadAbortButton.Size = New System.Drawing.Size(76, 23)
        BaroUploadAbortButton.TabIndex = 4
        BaroUploadAbortButton.Text = "Abort"
        BaroUploadAbortButton.Visible = False
        '
        'BaroPictureBox
        '
        BaroPictureBox.Image = My.Resources.Resources.Baro_LeveLine
        BaroPictureBox.InitialImage = Nothing
        BaroPictureBox.Location = New System.Drawing.Point(440, 63)
        BaroPictureBox.Name = "BaroPictureBox"
        BaroPictureBox.Size = New System.Drawing.Size(170, 251)
        BaroPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        BaroPictureBox.TabIndex = 0
        BaroPictureBox.TabStop = False
        '
        'BaroFileNameLabel
        '
        BaroFileNameLabel.AutoSize = True
        BaroFileNameLabel.Location = New System.Drawing.Point(40, 325)
        BaroFileNameLabel.Name = "BaroFileNameLabel"
        BaroFileNameLabel.Size = New System.Drawing.Size(57, 13)
        BaroFileNameLabel.TabIndex = 14
        BaroFileNameLabel.Text = "File Name:"
        '
        'BaroDataChart.ChartAreas
        '
        Dim ChartArea1 As New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim ChartArea2 As New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Series1 As New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series2 As New System.Windows.Forms.DataVisualization.Charting.Series
        ChartArea1.AxisX.LabelAutoFitStyle = System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.Format = "G"
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.ScaleView.MinSize = 100
        ChartArea1.AxisX.ScaleView.MinSizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea1.AxisX.ScaleView.SmallScrollMinSize = 100
        ChartArea1.AxisX.ScaleView.SmallScrollMinSizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.Format = "F2"
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.ScaleView.MinSize = 1
        ChartArea1.AxisY.ScaleView.SmallScrollMinSize = 0.1
        ChartArea1.AxisY.Title = "Temperature"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.CursorX.Interval = 100
        ChartArea1.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea1.CursorX.IsUserEnabled = True
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorX.LineColor = System.Drawing.Color.DarkBlue
        ChartArea1.CursorY.Interval = 0.1
        ChartArea1.CursorY.IsUserEnabled = True
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.CursorY.LineColor = System.Drawing.Color.DarkBlue
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 80.0!
        ChartArea1.InnerPlotPosition.Width = 90.0!
        ChartArea1.InnerPlotPosition.X = 7.5!
        ChartArea1.Name = "TempChartArea"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 45.5!
        ChartArea1.Position.Width = 94.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 51.5!
        ChartArea2.AlignWithChartArea = "TempChartArea"
        ChartArea2.AxisX.LabelStyle.Enabled = False
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea2.AxisX.ScrollBar.Enabled = False
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea2.AxisY.Title = "Pressure"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.CursorX.Interval = 100
        ChartArea2.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea2.CursorX.IsUserEnabled = True
        ChartArea2.CursorX.IsUserSelectionEnabled = True
        ChartArea2.CursorX.LineColor = System.Drawing.Color.DarkBlue
        ChartArea2.CursorY.IsUserEnabled = True
        ChartArea2.CursorY.IsUserSelectionEnabled = True
        ChartArea2.CursorY.LineColor = System.Drawing.Color.DarkBlue
        ChartArea2.InnerPlotPosition.Auto = False
        ChartArea2.InnerPlotPosition.Height = 95.0!
        ChartArea2.InnerPlotPosition.Width = 90.0!
        ChartArea2.InnerPlotPosition.X = 7.5!
        ChartArea2.Name = "PressChartArea"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 45.5!
        ChartArea2.Position.Width = 94.0!
        ChartArea2.Position.X = 3.0!
        ChartArea2.Position.Y = 3.0!
        BaroDataChart.ChartAreas.Add(ChartArea1)
        BaroDataChart.ChartAreas.Add(ChartArea2)
        BaroDataChart.DataSource = BaroDataBindingSource
        Me.BaroDataChart.Location = New System.Drawing.Point(40, 355)
        Me.BaroDataChart.Name = "BaroDataChart"
        Series1.BorderWidth = 3
        Series1.ChartArea = "TempChartArea"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series1.Color = System.Drawing.Color.Sienna
        Series1.Name = "TempSeries"
        Series1.XValueMember = "Time"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series1.YValueMembers = "Temperature"
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series2.BorderWidth = 3
        Series2.ChartArea = "PressChartArea"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series2.Color = System.Drawing.Color.DeepSkyBlue
        Series2.Name = "PressSeries"
        Series2.XValueMember = "Time"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series2.YValueMembers = "Pressure"
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        BaroDataChart.Series.Add(Series1)
        BaroDataChart.Series.Add(Series2)
        Me.BaroDataChart.Size = New System.Drawing.Size(1050, 395)
        Me.BaroDataChart.TabIndex = 16
        Me.BaroDataChart.TabStop = False
        '
        'BaroDataGrid
        '
        Me.BaroDataGrid.AllowUserToAddRows = False
        Me.BaroDataGrid.AllowUserToDeleteRows = False
        Me.BaroDataGrid.AllowUserToResizeColumns = False
        Me.BaroDataGrid.AllowUserToResizeRows = False
        Me.BaroDataGrid.AutoGenerateColumns = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BaroDataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.BaroDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.BaroDataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BaroDateColumn, Me.BaroTimeColumn, Me.BaroPressColumn, Me.BaroTempColumn})
        Me.BaroDataGrid.DataSource = Me.BaroDataBindingSource
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BaroDataGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.BaroDataGrid.Location = New System.Drawing.Point(40, 63)
        Me.BaroDataGrid.Name = "BaroDataGrid"
        Me.BaroDataGrid.RowHeadersWidth = 30
        Me.BaroDataGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.[DisableResizing]
        Me.BaroDataGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BaroDataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BaroDataGrid.Size = New System.Drawing.Size(380, 251)
        Me.BaroDataGrid.TabIndex = 1
        Me.BaroDataGrid.TabStop = False
        '
        'BaroDateColumn
        '
        Me.BaroDateColumn.DataPropertyName = "Time"
        DataGridViewCellStyle3.Format = "d"
        Me.BaroDateColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.BaroDateColumn.HeaderText = "Date"
        Me.BaroDateColumn.Name = "BaroDateColumn"
        Me.BaroDateColumn.ReadOnly = True
        Me.BaroDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BaroDateColumn.Width = 80
        '
        'BaroTimeColumn
        '
        Me.BaroTimeColumn.DataPropertyName = "Time"
        DataGridViewCellStyle4.Format = "HH:mm:ss.f"
        Me.BaroTimeColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.BaroTimeColumn.HeaderText = "Time"
        Me.BaroTimeColumn.Name = "BaroTimeColumn"
        Me.BaroTimeColumn.ReadOnly = True
        Me.BaroTimeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BaroTimeColumn.Width = 73
        '
        'BaroPressColumn
        '
        Me.BaroPressColumn.DataPropertyName = "Pressure"
        Me.BaroPressColumn.HeaderText = "Pressure"
        Me.BaroPressColumn.Name = "BaroPressColumn"
        Me.BaroPressColumn.ReadOnly = True
        Me.BaroPressColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BaroPressColumn.Width = 104
        '
        'BaroTempColumn
        '
        Me.BaroTempColumn.DataPropertyName = "Temperature"
        Me.BaroTempColumn.HeaderText = "Temp"
        Me.BaroTempColumn.Name = "BaroTempColumn"
        Me.BaroTempColumn.ReadOnly = True
        Me.BaroTempColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BaroTempColumn.Width = 74
        '
        'WaterTabPage
        '
        Me.WaterTabPage.AutoScroll = True
        Me.WaterTabPage.Controls.Add(Me.WaterTitleLabel)
        Me.WaterTabPage.Controls.Add(Me.WaterUploadProgressText)
        Me.WaterTabPage.Controls.Add(Me.WaterUploadProgressBar)
        Me.WaterTabPage.Controls.Add(Me.WaterUploadAbortButton)
        Me.WaterTabPage.Controls.Add(Me.WaterPictureBox)
        Me.WaterTabPage.Controls.Add(Me.WaterProbeStatGroupBox)
        Me.WaterTabPage.Controls.Add(Me.WaterProbeIDGroupBox)
        Me.WaterTabPage.Controls.Add(Me.WaterDataUploadButton)
        Me.WaterTabPage.Controls.Add(Me.WaterStatusUploadButton)
        Me.WaterTabPage.Controls.Add(Me.WaterOpenFileButton)
        Me.WaterTabPage.Controls.Add(Me.WaterExportGoogleButton)
        Me.WaterTabPage.Controls.Add(Me.WaterSaveFileButton)
        Me.WaterTabPage.Controls.Add(Me.WaterExportSheetButton)
        Me.WaterTabPage.Controls.Add(Me.WaterExportChartButton)
        Me.WaterTabPage.Controls.Add(Me.WaterFileNameLabel)
        Me.WaterTabPage.Controls.Add(Me.WaterFileNameVal)
        Me.WaterTabPage.Controls.Add(Me.WaterDataChart)
        Me.WaterTabPage.Controls.Add(Me.WaterDataGrid)
        Me.WaterTabPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaterTabPage.Location = New System.Drawing.Point(4, 25)
        Me.WaterTabPage.Name = "WaterTabPage"
        Me.WaterTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.WaterTabPage.Size = New System.Drawing.Size(1145, 773)
        Me.WaterTabPage.TabIndex = 2
        Me.WaterTabPage.Text = "Level Logger Data"
        '
        'WaterTitleLabel
        '
        Me.WaterTitleLabel.AutoSize = True
        Me.WaterTitleLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaterTitleLabel.Location = New System.Drawing.Point(438, 15)
        Me.WaterTitleLabel.Name = "WaterTitleLabel"
        Me.WaterTitleLabel.Size = New System.Drawing.Size(254, 32)
        Me.WaterTitleLabel.TabIndex = 0
        Me.WaterTitleLabel.Text = "Level Logger Data"
        Me.WaterTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WaterUploadProgressText
        '
        Me.WaterUploadProgressText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WaterUploadProgressText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaterUploadProgressText.Location = New System.Drawing.Point(165, 150)
        Me.WaterUploadProgressText.Multiline = True
        Me.WaterUploadProgressText.Name = "WaterUploadProgressText"
        Me.WaterUploadProgressText.Size = New System.Drawing.Size(130, 38)
        Me.WaterUploadProgressText.TabIndex = 2
        Me.WaterUploadProgressText.TabStop = False
        Me.WaterUploadProgressText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WaterUploadProgressText.Visible = False
        '
        'WaterUploadProgressBar
        '
        Me.WaterUploadProgressBar.Location = New System.Drawing.Point(135, 198)
        Me.WaterUploadProgressBar.Name = "WaterUploadProgressBar"
        Me.WaterUploadProgressBar.Size = New System.Drawing.Size(190, 23)
        Me.WaterUploadProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.WaterUploadProgressBar.TabIndex = 3
        Me.WaterUploadProgressBar.Visible = False
        '
        'WaterUploadAbortButton
        '
        Me.WaterUploadAbortButton.Enabled = False
        Me.WaterUploadAbortButton.Location = New System.Drawing.Point(192, 231)
        Me.WaterUploadAbortButton.Name = "WaterUploadAbortButton"
        Me.WaterUploadAbortButton.Size = New System.Drawing.Size(76, 23)
        Me.WaterUploadAbortButton.TabIndex = 4
        Me.WaterUploadAbortButton.Text = "Abort"
        Me.WaterUploadAbortButton.Visible = False
        '
        'WaterPictureBox
        '
        Me.WaterPictureBox.Image = My.Resources.Resources.Water_LeveLine
        Me.WaterPictureBox.InitialImage = Nothing
        Me.WaterPictureBox.Location = New System.Drawing.Point(525, 63)
        Me.WaterPictureBox.Name = "WaterPictureBox"
        Me.WaterPictureBox.Size = New System.Drawing.Size(170, 251)
        Me.WaterPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WaterPictureBox.TabIndex = 0
        Me.WaterPictureBox.TabStop = False
        '
        'WaterFileNameLabel
        '
        Me.WaterFileNameLabel.AutoSize = True
        Me.WaterFileNameLabel.Location = New System.Drawing.Point(40, 325)
        Me.WaterFileNameLabel.Name = "WaterFileNameLabel"
        Me.WaterFileNameLabel.Size = New System.Drawing.Size(57, 13)
        Me.WaterFileNameLabel.TabIndex = 14
        Me.WaterFileNameLabel.Text = "File Name:"
        '
        'WaterDataChart.ChartAreas
        '
        Dim ChartArea3 As New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim ChartArea4 As New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim ChartArea5 As New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Series3 As New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series4 As New System.Windows.Forms.DataVisualization.Charting.Series
        Dim Series5 As New System.Windows.Forms.DataVisualization.Charting.Series
        ChartArea3.AxisX.LabelAutoFitStyle = System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap
        ChartArea3.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX.LabelStyle.Format = "G"
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea3.AxisX.ScaleView.MinSize = 100
        ChartArea3.AxisX.ScaleView.MinSizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea3.AxisX.ScaleView.SmallScrollMinSize = 100
        ChartArea3.AxisX.ScaleView.SmallScrollMinSizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea3.AxisY.IsLabelAutoFit = False
        ChartArea3.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.LabelStyle.Format = "F2"
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea3.AxisY.ScaleView.MinSize = 1
        ChartArea3.AxisY.ScaleView.SmallScrollMinSize = 0.1
        ChartArea3.AxisY.Title = "Temperature"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.CursorX.Interval = 100
        ChartArea3.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea3.CursorX.IsUserEnabled = True
        ChartArea3.CursorX.IsUserSelectionEnabled = True
        ChartArea3.CursorX.LineColor = System.Drawing.Color.DarkBlue
        ChartArea3.CursorY.Interval = 0.1
        ChartArea3.CursorY.IsUserEnabled = True
        ChartArea3.CursorY.IsUserSelectionEnabled = True
        ChartArea3.CursorY.LineColor = System.Drawing.Color.DarkBlue
        ChartArea3.InnerPlotPosition.Auto = False
        ChartArea3.InnerPlotPosition.Height = 80.0!
        ChartArea3.InnerPlotPosition.Width = 90.0!
        ChartArea3.InnerPlotPosition.X = 7.5!
        ChartArea3.Name = "TempChartArea"
        ChartArea3.Position.Auto = False
        ChartArea3.Position.Height = 30.0!
        ChartArea3.Position.Width = 97.0!
        ChartArea3.Position.X = 3.0!
        ChartArea3.Position.Y = 35.0!
        ChartArea4.AlignWithChartArea = "TempChartArea"
        ChartArea4.AxisX.LabelStyle.Enabled = False
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea4.AxisX.ScrollBar.Enabled = False
        ChartArea4.AxisY.IsLabelAutoFit = False
        ChartArea4.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea4.AxisY.Title = "Pressure"
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.CursorX.Interval = 100
        ChartArea4.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea4.CursorX.IsUserEnabled = True
        ChartArea4.CursorX.IsUserSelectionEnabled = True
        ChartArea4.CursorX.LineColor = System.Drawing.Color.DarkBlue
        ChartArea4.CursorY.IsUserEnabled = True
        ChartArea4.CursorY.IsUserSelectionEnabled = True
        ChartArea4.CursorY.LineColor = System.Drawing.Color.DarkBlue
        ChartArea4.InnerPlotPosition.Auto = False
        ChartArea4.InnerPlotPosition.Height = 95.0!
        ChartArea4.InnerPlotPosition.Width = 90.0!
        ChartArea4.InnerPlotPosition.X = 7.5!
        ChartArea4.Name = "PressChartArea"
        ChartArea4.Position.Auto = False
        ChartArea4.Position.Height = 30.0!
        ChartArea4.Position.Width = 97.0!
        ChartArea4.Position.X = 3.0!
        ChartArea4.Position.Y = 3.0!
        ChartArea5.AlignWithChartArea = "TempChartArea"
        ChartArea5.AxisX.LabelStyle.Enabled = False
        ChartArea5.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea5.AxisX.ScrollBar.Enabled = False
        ChartArea5.AxisY.IsLabelAutoFit = False
        ChartArea5.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea5.AxisY.Title = "EC"
        ChartArea5.AxisY.TitleFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.CursorX.Interval = 100
        ChartArea5.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea5.CursorX.IsUserEnabled = True
        ChartArea5.CursorX.IsUserSelectionEnabled = True
        ChartArea5.CursorX.LineColor = System.Drawing.Color.DarkBlue
        ChartArea5.CursorY.IsUserEnabled = True
        ChartArea5.CursorY.IsUserSelectionEnabled = True
        ChartArea5.CursorY.LineColor = System.Drawing.Color.DarkBlue
        ChartArea5.InnerPlotPosition.Auto = False
        ChartArea5.InnerPlotPosition.Height = 95.0!
        ChartArea5.InnerPlotPosition.Width = 90.0!
        ChartArea5.InnerPlotPosition.X = 7.5!
        ChartArea5.Name = "ECChartArea"
        ChartArea5.Position.Auto = False
        ChartArea5.Position.Height = 30.0!
        ChartArea5.Position.Width = 97.0!
        ChartArea5.Position.X = 3.0!
        ChartArea5.Position.Y = 66.0!
        WaterDataChart.ChartAreas.Add(ChartArea3)
        WaterDataChart.ChartAreas.Add(ChartArea4)
        WaterDataChart.ChartAreas.Add(ChartArea5)
        WaterDataChart.DataSource = WaterDataBindingSource
        Me.WaterDataChart.Location = New System.Drawing.Point(3, 355)
        Me.WaterDataChart.Name = "WaterDataChart"
        Series3.BorderWidth = 3
        Series3.ChartArea = "TempChartArea"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series3.Color = System.Drawing.Color.Sienna
        Series3.Name = "TempSeries"
        Series3.XValueMember = "Time"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series3.YValueMembers = "Temperature"
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series4.BorderWidth = 3
        Series4.ChartArea = "PressChartArea"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series4.Color = System.Drawing.Color.MediumBlue
        Series4.Name = "PressSeries"
        Series4.XValueMember = "Time"
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series4.YValueMembers = "Pressure"
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series5.BorderWidth = 3
        Series5.ChartArea = "ECChartArea"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series5.Color = System.Drawing.Color.Fuchsia
        Series5.Name = "ECSeries"
        Series5.XValueMember = "Time"
        Series5.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series5.YValueMembers = "ECCorr"
        Series5.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        WaterDataChart.Series.Add(Series3)
        WaterDataChart.Series.Add(Series4)
        WaterDataChart.Series.Add(Series5)
        Me.WaterDataChart.Size = New System.Drawing.Size(1120, 600)
        Me.WaterDataChart.TabIndex = 16
        Me.WaterDataChart.TabStop = False
        '
        'WaterDataGrid
        '
        Me.WaterDataGrid.AllowUserToAddRows = False
        Me.WaterDataGrid.AllowUserToDeleteRows = False
        Me.WaterDataGrid.AllowUserToResizeColumns = False
        Me.WaterDataGrid.AllowUserToResizeRows = False
        Me.WaterDataGrid.AutoGenerateColumns = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.WaterDataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.WaterDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.WaterDataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WaterDateColumn, Me.WaterTimeColumn, Me.WaterPressColumn, Me.WaterTempColumn, Me.WaterSalinityColumn, Me.WaterECColumn, Me.WaterZeroFlagColumn})
        Me.WaterDataGrid.DataSource = Me.WaterDataBindingSource
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.WaterDataGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.WaterDataGrid.Location = New System.Drawing.Point(3, 63)
        Me.WaterDataGrid.Name = "WaterDataGrid"
        Me.WaterDataGrid.RowHeadersWidth = 30
        Me.WaterDataGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.[DisableResizing]
        Me.WaterDataGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.WaterDataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.WaterDataGrid.Size = New System.Drawing.Size(516, 251)
        Me.WaterDataGrid.TabIndex = 1
        Me.WaterDataGrid.TabStop = False
        '
        'WaterDateColumn
        '
        Me.WaterDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.WaterDateColumn.DataPropertyName = "Time"
        DataGridViewCellStyle7.Format = "d"
        Me.WaterDateColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.WaterDateColumn.HeaderText = "Date"
        Me.WaterDateColumn.Name = "WaterDateColumn"
        Me.WaterDateColumn.ReadOnly = True
        Me.WaterDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WaterDateColumn.Width = 71
        '
        'WaterTimeColumn
        '
        Me.WaterTimeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.WaterTimeColumn.DataPropertyName = "Time"
        DataGridViewCellStyle8.Format = "HH:mm:ss.f"
        Me.WaterTimeColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.WaterTimeColumn.HeaderText = "Time"
        Me.WaterTimeColumn.Name = "WaterTimeColumn"
        Me.WaterTimeColumn.ReadOnly = True
        Me.WaterTimeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WaterTimeColumn.Width = 64
        '
        'WaterPressColumn
        '
        Me.WaterPressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.WaterPressColumn.DataPropertyName = "Pressure"
        Me.WaterPressColumn.HeaderText = "Pressure"
        Me.WaterPressColumn.Name = "WaterPressColumn"
        Me.WaterPressColumn.ReadOnly = True
        Me.WaterPressColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'WaterTempColumn
        '
        Me.WaterTempColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.WaterTempColumn.DataPropertyName = "Temperature"
        Me.WaterTempColumn.HeaderText = "Temp"
        Me.WaterTempColumn.Name = "WaterTempColumn"
        Me.WaterTempColumn.ReadOnly = True
        Me.WaterTempColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WaterTempColumn.Width = 60
        '
        'WaterSalinityColumn
        '
        Me.WaterSalinityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.WaterSalinityColumn.DataPropertyName = "Salinity"
        Me.WaterSalinityColumn.HeaderText = "Sal (PSU)"
        Me.WaterSalinityColumn.Name = "WaterSalinityColumn"
        Me.WaterSalinityColumn.ReadOnly = True
        Me.WaterSalinityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WaterSalinityColumn.Width = 60
        '
        'WaterECColumn
        '
        Me.WaterECColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.WaterECColumn.DataPropertyName = "ECCorr"
        Me.WaterECColumn.HeaderText = "EC"
        Me.WaterECColumn.Name = "WaterECColumn"
        Me.WaterECColumn.ReadOnly = True
        Me.WaterECColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WaterECColumn.Width = 75
        '
        'WaterZeroFlagColumn
        '
        Me.WaterZeroFlagColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.WaterZeroFlagColumn.DataPropertyName = "ZeroText"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.WaterZeroFlagColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.WaterZeroFlagColumn.HeaderText = "Zero"
        Me.WaterZeroFlagColumn.Name = "WaterZeroFlagColumn"
        Me.WaterZeroFlagColumn.ReadOnly = True
        Me.WaterZeroFlagColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WaterZeroFlagColumn.Width = 36
        '
        'LevelTabPage
        '
        Me.LevelTabPage.AutoScroll = True
        Me.LevelTabPage.Controls.Add(Me.LevelTitleLabel)
        Me.LevelTabPage.Controls.Add(Me.LevelBaroGroupBox)
        Me.LevelTabPage.Controls.Add(Me.LevelDensityGroupBox)
        Me.LevelTabPage.Controls.Add(Me.LevelOffsetGroupBox)
        Me.LevelTabPage.Controls.Add(Me.LevelAverageGroupBox)
        Me.LevelTabPage.Controls.Add(Me.LevelProbeIDGroupBox)
        Me.LevelTabPage.Controls.Add(Me.LevelApplyButton)
        Me.LevelTabPage.Controls.Add(Me.LevelExportGoogleButton)
        Me.LevelTabPage.Controls.Add(Me.LevelExportSheetButton)
        Me.LevelTabPage.Controls.Add(Me.LevelExportChartButton)
        Me.LevelTabPage.Controls.Add(Me.LevelDataChart)
        Me.LevelTabPage.Controls.Add(Me.LevelDataGrid)
        Me.LevelTabPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LevelTabPage.Location = New System.Drawing.Point(4, 25)
        Me.LevelTabPage.Name = "LevelTabPage"
        Me.LevelTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.LevelTabPage.Size = New System.Drawing.Size(1145, 773)
        Me.LevelTabPage.TabIndex = 3
        Me.LevelTabPage.Text = "Level Data Correction"
        '
        'LevelTitleLabel
        '
        Me.LevelTitleLabel.AutoSize = True
        Me.LevelTitleLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LevelTitleLabel.Location = New System.Drawing.Point(459, 15)
        Me.LevelTitleLabel.Name = "LevelTitleLabel"
        Me.LevelTitleLabel.Size = New System.Drawing.Size(212, 32)
        Me.LevelTitleLabel.TabIndex = 0
        Me.LevelTitleLabel.Text = "Corrected Data"
        Me.LevelTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LevelDataChart.ChartAreas
        '
        Dim ChartArea6 As New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim ChartArea7 As New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim ChartArea8 As New System.Windows.Forms.DataVisualization.Charting.ChartArea
        ChartArea6.AxisX.LabelAutoFitStyle = System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap
        ChartArea6.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisX.LabelStyle.Format = "G"
        ChartArea6.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea6.AxisX.ScaleView.MinSize = 100
        ChartArea6.AxisX.ScaleView.MinSizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea6.AxisX.ScaleView.SmallScrollMinSize = 100
        ChartArea6.AxisX.ScaleView.SmallScrollMinSizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea6.AxisY.IsLabelAutoFit = False
        ChartArea6.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisY.LabelStyle.Format = "F2"
        ChartArea6.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea6.AxisY.ScaleView.MinSize = 1
        ChartArea6.AxisY.ScaleView.SmallScrollMinSize = 0.1
        ChartArea6.AxisY.Title = "Temperature"
        ChartArea6.AxisY.TitleFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.CursorX.Interval = 100
        ChartArea6.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea6.CursorX.IsUserEnabled = True
        ChartArea6.CursorX.IsUserSelectionEnabled = True
        ChartArea6.CursorX.LineColor = System.Drawing.Color.DarkBlue
        ChartArea6.CursorY.Interval = 0.1
        ChartArea6.CursorY.IsUserEnabled = True
        ChartArea6.CursorY.IsUserSelectionEnabled = True
        ChartArea6.CursorY.LineColor = System.Drawing.Color.DarkBlue
        ChartArea6.InnerPlotPosition.Auto = False
        ChartArea6.InnerPlotPosition.Height = 80.0!
        ChartArea6.InnerPlotPosition.Width = 90.0!
        ChartArea6.InnerPlotPosition.X = 7.5!
        ChartArea6.Name = "TempChartArea"
        ChartArea6.Position.Auto = False
        ChartArea6.Position.Height = 30.0!
        ChartArea6.Position.Width = 97.0!
        ChartArea6.Position.X = 3.0!
        ChartArea6.Position.Y = 35.0!
        ChartArea7.AlignWithChartArea = "TempChartArea"
        ChartArea7.AxisX.LabelStyle.Enabled = False
        ChartArea7.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea7.AxisX.ScrollBar.Enabled = False
        ChartArea7.AxisY.IsLabelAutoFit = False
        ChartArea7.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea7.AxisY.Title = "Level"
        ChartArea7.AxisY.TitleFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.CursorX.Interval = 100
        ChartArea7.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea7.CursorX.IsUserEnabled = True
        ChartArea7.CursorX.IsUserSelectionEnabled = True
        ChartArea7.CursorX.LineColor = System.Drawing.Color.DarkBlue
        ChartArea7.CursorY.IsUserEnabled = True
        ChartArea7.CursorY.IsUserSelectionEnabled = True
        ChartArea7.CursorY.LineColor = System.Drawing.Color.DarkBlue
        ChartArea7.InnerPlotPosition.Auto = False
        ChartArea7.InnerPlotPosition.Height = 95.0!
        ChartArea7.InnerPlotPosition.Width = 90.0!
        ChartArea7.InnerPlotPosition.X = 7.5!
        ChartArea7.Name = "LevelChartArea"
        ChartArea7.Position.Auto = False
        ChartArea7.Position.Height = 30.0!
        ChartArea7.Position.Width = 97.0!
        ChartArea7.Position.X = 3.0!
        ChartArea7.Position.Y = 3.0!
        ChartArea8.AlignWithChartArea = "TempChartArea"
        ChartArea8.AxisX.LabelStyle.Enabled = False
        ChartArea8.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea8.AxisX.ScrollBar.Enabled = False
        ChartArea8.AxisY.IsLabelAutoFit = False
        ChartArea8.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea8.AxisY.Title = "EC"
        ChartArea8.AxisY.TitleFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.CursorX.Interval = 100
        ChartArea8.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Milliseconds
        ChartArea8.CursorX.IsUserEnabled = True
        ChartArea8.CursorX.IsUserSelectionEnabled = True
        ChartArea8.CursorX.LineColor = System.Drawing.Color.DarkBlue
        ChartArea8.CursorY.IsUserEnabled = True
        ChartArea8.CursorY.IsUserSelectionEnabled = True
        ChartArea8.CursorY.LineColor = System.Drawing.Color.DarkBlue
        ChartArea8.InnerPlotPosition.Auto = False
        ChartArea8.InnerPlotPosition.Height = 95.0!
        ChartArea8.InnerPlotPosition.Width = 90.0!
        ChartArea8.InnerPlotPosition.X = 7.5!
        ChartArea8.Name = "ECChartArea"
        ChartArea8.Position.Auto = False
        ChartArea8.Position.Height = 30.0!
        ChartArea8.Position.Width = 97.0!
        ChartArea8.Position.X = 3.0!
        ChartArea8.Position.Y = 66.0!
        LevelDataChart.ChartAreas.Add(ChartArea6)
        LevelDataChart.ChartAreas.Add(ChartArea7)
        LevelDataChart.ChartAreas.Add(ChartArea8)
        LevelDataChart.DataSource = LevelDataBindingSource
        Me.LevelDataChart.Location = New System.Drawing.Point(3, 355)
        Me.LevelDataChart.Name = "LevelDataChart"
    End Sub

End Class
