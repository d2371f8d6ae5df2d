Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'LevelDataChart
        '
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
        Series2.ChartArea = "LevelChartArea"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series2.Color = System.Drawing.Color.DarkGreen
        Series2.Name = "LevelSeries"
        Series2.XValueMember = "Time"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series2.YValueMembers = "Level"
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series3.BorderWidth = 3
        Series3.ChartArea = "ECChartArea"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series3.Color = System.Drawing.Color.Fuchsia
        Series3.Name = "ECSeries"
        Series3.XValueMember = "Time"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series3.YValueMembers = "ECLCorr"
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.LevelDataChart.Series.Add(Series1)
        Me.LevelDataChart.Series.Add(Series2)
        Me.LevelDataChart.Series.Add(Series3)
        Me.LevelDataChart.Size = New System.Drawing.Size(1120, 600)
        Me.LevelDataChart.TabIndex = 11
        Me.LevelDataChart.TabStop = False
        '
        'LevelDataGrid
        '
        Me.LevelDataGrid.AllowUserToAddRows = False
        Me.LevelDataGrid.AllowUserToDeleteRows = False
        Me.LevelDataGrid.AllowUserToResizeColumns = False
        Me.LevelDataGrid.AllowUserToResizeRows = False
        Me.LevelDataGrid.AutoGenerateColumns = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LevelDataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.LevelDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.LevelDataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LevelDateColumn, Me.LevelTimeColumn, Me.LevelColumn, Me.LevelTempColumn, Me.LevelSalinityColumn, Me.LevelECColumn, Me.LevelZeroFlagColumn})
        Me.LevelDataGrid.DataSource = Me.LevelDataBindingSource
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LevelDataGrid.DefaultCellStyle = DataGridViewCellStyle5
        Me.LevelDataGrid.Location = New System.Drawing.Point(11, 63)
        Me.LevelDataGrid.Name = "LevelDataGrid"
        Me.LevelDataGrid.RowHeadersWidth = 30
        Me.LevelDataGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.LevelDataGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LevelDataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.LevelDataGrid.Size = New System.Drawing.Size(516, 251)
        Me.LevelDataGrid.TabIndex = 1
        Me.LevelDataGrid.TabStop = False
        '
        'LevelDateColumn
        '
        Me.LevelDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LevelDateColumn.DataPropertyName = "Time"
        DataGridViewCellStyle2.Format = "d"
        Me.LevelDateColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.LevelDateColumn.HeaderText = "Date"
        Me.LevelDateColumn.Name = "LevelDateColumn"
        Me.LevelDateColumn.ReadOnly = True
        Me.LevelDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LevelDateColumn.Width = 71
        '
        'LevelTimeColumn
        '
        Me.LevelTimeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LevelTimeColumn.DataPropertyName = "Time"
        DataGridViewCellStyle3.Format = "HH:mm:ss.f"
        Me.LevelTimeColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.LevelTimeColumn.HeaderText = "Time"
        Me.LevelTimeColumn.Name = "LevelTimeColumn"
        Me.LevelTimeColumn.ReadOnly = True
        Me.LevelTimeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LevelTimeColumn.Width = 64
        '
        'LevelColumn
        '
        Me.LevelColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LevelColumn.DataPropertyName = "Level"
        Me.LevelColumn.HeaderText = "Level"
        Me.LevelColumn.Name = "LevelColumn"
        Me.LevelColumn.ReadOnly = True
        Me.LevelColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LevelTempColumn
        '
        Me.LevelTempColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LevelTempColumn.DataPropertyName = "Temperature"
        Me.LevelTempColumn.HeaderText = "Temp"
        Me.LevelTempColumn.Name = "LevelTempColumn"
        Me.LevelTempColumn.ReadOnly = True
        Me.LevelTempColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LevelTempColumn.Width = 60
        '
        'LevelSalinityColumn
        '
        Me.LevelSalinityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LevelSalinityColumn.DataPropertyName = "Salinity"
        Me.LevelSalinityColumn.HeaderText = "Sal (PSU)"
        Me.LevelSalinityColumn.Name = "LevelSalinityColumn"
        Me.LevelSalinityColumn.ReadOnly = True
        Me.LevelSalinityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LevelSalinityColumn.Width = 60
        '
        'LevelECColumn
        '
        Me.LevelECColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LevelECColumn.DataPropertyName = "ECLCorr"
        Me.LevelECColumn.HeaderText = "EC"
        Me.LevelECColumn.Name = "LevelECColumn"
        Me.LevelECColumn.ReadOnly = True
        Me.LevelECColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LevelECColumn.Width = 75
        '
        'LevelZeroFlagColumn
        '
        Me.LevelZeroFlagColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LevelZeroFlagColumn.DataPropertyName = "ZeroText"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LevelZeroFlagColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.LevelZeroFlagColumn.HeaderText = "Zero"
        Me.LevelZeroFlagColumn.Name = "LevelZeroFlagColumn"
        Me.LevelZeroFlagColumn.ReadOnly = True
        Me.LevelZeroFlagColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LevelZeroFlagColumn.Width = 36
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1153, 802)
        Me.Controls.Add(Me.MainTabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.Text = "LeveLink: LeveLine Utility v2.04"
        CType(Me.BaroDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaterDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LevelDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SetupProbeDataGroupBox.ResumeLayout(False)
        Me.SetupProbeDataGroupBox.PerformLayout()
        Me.SetupUnitsGroupBox.ResumeLayout(False)
        Me.SetupUnitsGroupBox.PerformLayout()
        Me.BaroProbeStatGroupBox.ResumeLayout(False)
        Me.BaroProbeStatGroupBox.PerformLayout()
        Me.BaroProbeIDGroupBox.ResumeLayout(False)
        Me.BaroProbeIDGroupBox.PerformLayout()
        Me.WaterProbeStatGroupBox.ResumeLayout(False)
        Me.WaterProbeStatGroupBox.PerformLayout()
        Me.WaterProbeIDGroupBox.ResumeLayout(False)
        Me.WaterProbeIDGroupBox.PerformLayout()
        Me.LevelBaroGroupBox.ResumeLayout(False)
        Me.LevelBaroGroupBox.PerformLayout()
        CType(Me.LevelBaroOffsetVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LevelDensityGroupBox.ResumeLayout(False)
        Me.LevelDensityGroupBox.PerformLayout()
        CType(Me.LevelSalVal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LevelECVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LevelOffsetGroupBox.ResumeLayout(False)
        Me.LevelOffsetGroupBox.PerformLayout()
        CType(Me.LevelOffsetVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LevelAverageGroupBox.ResumeLayout(False)
        Me.LevelAverageGroupBox.PerformLayout()
        CType(Me.LevelAverageCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LevelProbeIDGroupBox.ResumeLayout(False)
        Me.LevelProbeIDGroupBox.PerformLayout()
        CType(Me.SetupLastECSTDVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabControl.ResumeLayout(False)
        Me.SetupTabPage.ResumeLayout(False)
        Me.SetupTabPage.PerformLayout()
        Me.SetupInstrGroupBox.ResumeLayout(False)
        Me.SetupInstrGroupBox.PerformLayout()
        Me.SetupProbeInfoUnitsGroupBox.ResumeLayout(False)
        Me.SetupProbeStatusGroupBox.ResumeLayout(False)
        Me.SetupProbeStatusGroupBox.PerformLayout()
        CType(Me.SetupPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SetupUserConfigGroupBox.ResumeLayout(False)
        Me.SetupUserClockGroupBox.ResumeLayout(False)
        Me.SetupUserClockGroupBox.PerformLayout()
        Me.SetupUserSiteGroupBox.ResumeLayout(False)
        Me.SetupUserSiteGroupBox.PerformLayout()
        CType(Me.SetupUserSiteLatDeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserSiteLatMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserSiteLatFracMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserSiteLonDeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserSiteLonMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserSiteLonFracMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserSiteAltVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SetupUserLoggingGroupBox.ResumeLayout(False)
        Me.SetupUserLoggingGroupBox.PerformLayout()
        CType(Me.SetupUserLogIntHrs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserLogIntMins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserLogIntSecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserLogDurVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SetupUserEventGroupBox.ResumeLayout(False)
        Me.SetupUserEventGroupBox.PerformLayout()
        CType(Me.SetupUserEventIntHrs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserEventIntMins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserEventIntSecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserPressLimitVal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetupUserTempLimitVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SetupProbeConfigGroupBox.ResumeLayout(False)
        Me.SetupProbeClockGroupBox.ResumeLayout(False)
        Me.SetupProbeClockGroupBox.PerformLayout()
        Me.SetupProbeSiteGroupBox.ResumeLayout(False)
        Me.SetupProbeSiteGroupBox.PerformLayout()
        Me.SetupProbeLoggingGroupBox.ResumeLayout(False)
        Me.SetupProbeLoggingGroupBox.PerformLayout()
        Me.SetupProbeEventGroupBox.ResumeLayout(False)
        Me.SetupProbeEventGroupBox.PerformLayout()
        Me.BaroTabPage.ResumeLayout(False)
        Me.BaroTabPage.PerformLayout()
        CType(Me.BaroPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BaroDataChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BaroDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WaterTabPage.ResumeLayout(False)
        Me.WaterTabPage.PerformLayout()
        CType(Me.WaterPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaterDataChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaterDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LevelTabPage.ResumeLayout(False)
        Me.LevelTabPage.PerformLayout()
        CType(Me.LevelDataChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LevelDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
