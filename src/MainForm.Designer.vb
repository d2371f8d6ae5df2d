Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SerPort = New System.IO.Ports.SerialPort(Me.components)
        Me.SetupUpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StartStopLogButtonTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BaroDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.WaterDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LevelDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GetLogWorker = New System.ComponentModel.BackgroundWorker()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SetupConnectButton = New System.Windows.Forms.Button()
        Me.SetupDisconnectButton = New System.Windows.Forms.Button()
        Me.SetupSerNrVal = New System.Windows.Forms.TextBox()
        Me.SetupFwVerVal = New System.Windows.Forms.TextBox()
        Me.SetupDepthRatingVal = New System.Windows.Forms.TextBox()
        Me.SetupSensorTypeVal = New System.Windows.Forms.TextBox()
        Me.SetupLastCalVal = New System.Windows.Forms.TextBox()
        Me.SetupLogCountVal = New System.Windows.Forms.TextBox()
        Me.SetupLogFreeVal = New System.Windows.Forms.TextBox()
        Me.SetupBattLifeVal = New System.Windows.Forms.TextBox()
        Me.SetupClearMemButton = New System.Windows.Forms.Button()
        Me.SetupProbeDataGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupProbeSALLabel = New System.Windows.Forms.Label()
        Me.SetupProbeSALVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeSALUnits = New System.Windows.Forms.Label()
        Me.SetupProbeECLabel = New System.Windows.Forms.Label()
        Me.SetupProbeECVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeECUnits = New System.Windows.Forms.Label()
        Me.SetupProbePressLabel = New System.Windows.Forms.Label()
        Me.SetupProbePressVal = New System.Windows.Forms.TextBox()
        Me.SetupProbePressUnits = New System.Windows.Forms.Label()
        Me.SetupProbeTempLabel = New System.Windows.Forms.Label()
        Me.SetupProbeTempVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeTempUnits = New System.Windows.Forms.Label()
        Me.SetupUnitsGroupBox = New System.Windows.Forms.GroupBox()
        Me.Setup_EC_Ref_Label = New System.Windows.Forms.Label()
        Me.Setup_EC_REF_Val = New System.Windows.Forms.ComboBox()
        Me.SetupPressUnitsLabel = New System.Windows.Forms.Label()
        Me.SetupPressUnitsVal = New System.Windows.Forms.ComboBox()
        Me.SetupLevelUnitsLabel = New System.Windows.Forms.Label()
        Me.SetupLevelUnitsVal = New System.Windows.Forms.ComboBox()
        Me.SetupTempUnitsLabel = New System.Windows.Forms.Label()
        Me.SetupTempUnitsVal = New System.Windows.Forms.ComboBox()
        Me.SetupUpdateClockButton = New System.Windows.Forms.Button()
        Me.SetupUpdateSiteIdentButton = New System.Windows.Forms.Button()
        Me.SetupUpdateSitePosButton = New System.Windows.Forms.Button()
        Me.SetupUpdateLoggingButton = New System.Windows.Forms.Button()
        Me.SetupStartStopLogButton = New System.Windows.Forms.Button()
        Me.SetupUpdateEventsButton = New System.Windows.Forms.Button()
        Me.SetupProbeSiteOSGBVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeSiteUTMVal = New System.Windows.Forms.TextBox()
        Me.BaroProbeStatGroupBox = New System.Windows.Forms.GroupBox()
        Me.BaroLogCountLabel = New System.Windows.Forms.Label()
        Me.BaroLogCountVal = New System.Windows.Forms.TextBox()
        Me.BaroLogFreeLabel = New System.Windows.Forms.Label()
        Me.BaroLogFreeVal = New System.Windows.Forms.TextBox()
        Me.BaroBattLifeLabel = New System.Windows.Forms.Label()
        Me.BaroBattLifeVal = New System.Windows.Forms.TextBox()
        Me.BaroProbeIDGroupBox = New System.Windows.Forms.GroupBox()
        Me.BaroSiteIdentLabel = New System.Windows.Forms.Label()
        Me.BaroSiteIdentVal = New System.Windows.Forms.TextBox()
        Me.BaroSerNrLabel = New System.Windows.Forms.Label()
        Me.BaroSerNrVal = New System.Windows.Forms.TextBox()
        Me.BaroSiteLatLabel = New System.Windows.Forms.Label()
        Me.BaroSiteLatVal = New System.Windows.Forms.TextBox()
        Me.BaroSiteLonLabel = New System.Windows.Forms.Label()
        Me.BaroSiteLonVal = New System.Windows.Forms.TextBox()
        Me.BaroSiteAltLabel = New System.Windows.Forms.Label()
        Me.BaroSiteAltVal = New System.Windows.Forms.TextBox()
        Me.BaroSiteOSGBLabel = New System.Windows.Forms.Label()
        Me.BaroSiteOSGBVal = New System.Windows.Forms.TextBox()
        Me.BaroOSGBCheckBox = New System.Windows.Forms.CheckBox()
        Me.BaroSiteUTMLabel = New System.Windows.Forms.Label()
        Me.BaroSiteUTMVal = New System.Windows.Forms.TextBox()
        Me.BaroUTMCheckBox = New System.Windows.Forms.CheckBox()
        Me.BaroDataUploadButton = New System.Windows.Forms.Button()
        Me.BaroStatusUploadButton = New System.Windows.Forms.Button()
        Me.BaroOpenFileButton = New System.Windows.Forms.Button()
        Me.BaroExportGoogleButton = New System.Windows.Forms.Button()
        Me.BaroSaveFileButton = New System.Windows.Forms.Button()
        Me.BaroExportSheetButton = New System.Windows.Forms.Button()
        Me.BaroExportChartButton = New System.Windows.Forms.Button()
        Me.BaroFileNameVal = New System.Windows.Forms.TextBox()
        Me.WaterProbeStatGroupBox = New System.Windows.Forms.GroupBox()
        Me.WaterLogCountLabel = New System.Windows.Forms.Label()
        Me.WaterLogCountVal = New System.Windows.Forms.TextBox()
        Me.WaterLogFreeLabel = New System.Windows.Forms.Label()
        Me.WaterLogFreeVal = New System.Windows.Forms.TextBox()
        Me.WaterBattLifeLabel = New System.Windows.Forms.Label()
        Me.WaterBattLifeVal = New System.Windows.Forms.TextBox()
        Me.WaterProbeIDGroupBox = New System.Windows.Forms.GroupBox()
        Me.WaterSiteIdentLabel = New System.Windows.Forms.Label()
        Me.WaterSiteIdentVal = New System.Windows.Forms.TextBox()
        Me.WaterSerNrLabel = New System.Windows.Forms.Label()
        Me.WaterSerNrVal = New System.Windows.Forms.TextBox()
        Me.WaterSiteLatLabel = New System.Windows.Forms.Label()
        Me.WaterSiteLatVal = New System.Windows.Forms.TextBox()
        Me.WaterSiteLonLabel = New System.Windows.Forms.Label()
        Me.WaterSiteLonVal = New System.Windows.Forms.TextBox()
        Me.WaterSiteAltLabel = New System.Windows.Forms.Label()
        Me.WaterSiteAltVal = New System.Windows.Forms.TextBox()
        Me.WaterSiteOSGBLabel = New System.Windows.Forms.Label()
        Me.WaterSiteOSGBVal = New System.Windows.Forms.TextBox()
        Me.WaterOSGBCheckBox = New System.Windows.Forms.CheckBox()
        Me.WaterSiteUTMLabel = New System.Windows.Forms.Label()
        Me.WaterSiteUTMVal = New System.Windows.Forms.TextBox()
        Me.WaterUTMCheckBox = New System.Windows.Forms.CheckBox()
        Me.WaterDataUploadButton = New System.Windows.Forms.Button()
        Me.WaterStatusUploadButton = New System.Windows.Forms.Button()
        Me.WaterOpenFileButton = New System.Windows.Forms.Button()
        Me.WaterExportGoogleButton = New System.Windows.Forms.Button()
        Me.WaterSaveFileButton = New System.Windows.Forms.Button()
        Me.WaterExportSheetButton = New System.Windows.Forms.Button()
        Me.WaterExportChartButton = New System.Windows.Forms.Button()
        Me.WaterFileNameVal = New System.Windows.Forms.TextBox()
        Me.LevelBaroGroupBox = New System.Windows.Forms.GroupBox()
        Me.LevelBaroNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me.LevelBaroZerosRadioButton = New System.Windows.Forms.RadioButton()
        Me.LevelBaroFileRadioButton = New System.Windows.Forms.RadioButton()
        Me.LevelBaroOffsetRadioButton = New System.Windows.Forms.RadioButton()
        Me.LevelBaroOffsetVal = New System.Windows.Forms.NumericUpDown()
        Me.LevelBaroOffsetUnits = New System.Windows.Forms.Label()
        Me.LevelDensityGroupBox = New System.Windows.Forms.GroupBox()
        Me.LevelDensityTempRadioButton = New System.Windows.Forms.RadioButton()
        Me.LevelDensitySalRadioButton = New System.Windows.Forms.RadioButton()
        Me.LevelSalVal = New System.Windows.Forms.NumericUpDown()
        Me.LevelSalUnits = New System.Windows.Forms.Label()
        Me.LevelDensityECRadioButton = New System.Windows.Forms.RadioButton()
        Me.LevelECVal = New System.Windows.Forms.NumericUpDown()
        Me.LevelECUnits = New System.Windows.Forms.Label()
        Me.LevelOffsetGroupBox = New System.Windows.Forms.GroupBox()
        Me.LevelOffsetCheckBox = New System.Windows.Forms.CheckBox()
        Me.LevelOffsetVal = New System.Windows.Forms.NumericUpDown()
        Me.LevelOffsetUnits = New System.Windows.Forms.Label()
        Me.LevelAverageGroupBox = New System.Windows.Forms.GroupBox()
        Me.LevelAverageCheckBox = New System.Windows.Forms.CheckBox()
        Me.LevelAverageCount = New System.Windows.Forms.NumericUpDown()
        Me.LevelAverageRecords = New System.Windows.Forms.Label()
        Me.LevelProbeIDGroupBox = New System.Windows.Forms.GroupBox()
        Me.LevelSiteIdentLabel = New System.Windows.Forms.Label()
        Me.LevelSiteIdentVal = New System.Windows.Forms.TextBox()
        Me.LevelSerNrLabel = New System.Windows.Forms.Label()
        Me.LevelSerNrVal = New System.Windows.Forms.TextBox()
        Me.LevelSiteLatLabel = New System.Windows.Forms.Label()
        Me.LevelSiteLatVal = New System.Windows.Forms.TextBox()
        Me.LevelSiteLonLabel = New System.Windows.Forms.Label()
        Me.LevelSiteLonVal = New System.Windows.Forms.TextBox()
        Me.LevelSiteAltLabel = New System.Windows.Forms.Label()
        Me.LevelSiteAltVal = New System.Windows.Forms.TextBox()
        Me.LevelSiteOSGBLabel = New System.Windows.Forms.Label()
        Me.LevelSiteOSGBVal = New System.Windows.Forms.TextBox()
        Me.LevelOSGBCheckBox = New System.Windows.Forms.CheckBox()
        Me.LevelSiteUTMLabel = New System.Windows.Forms.Label()
        Me.LevelSiteUTMVal = New System.Windows.Forms.TextBox()
        Me.LevelUTMCheckBox = New System.Windows.Forms.CheckBox()
        Me.LevelApplyButton = New System.Windows.Forms.Button()
        Me.LevelExportGoogleButton = New System.Windows.Forms.Button()
        Me.LevelExportSheetButton = New System.Windows.Forms.Button()
        Me.LevelExportChartButton = New System.Windows.Forms.Button()
        Me.SetupCalECButton = New System.Windows.Forms.Button()
        Me.SetupLastECCalVal = New System.Windows.Forms.TextBox()
        Me.SetupLastECCellVal = New System.Windows.Forms.TextBox()
        Me.SetupLastECSTDVal = New System.Windows.Forms.NumericUpDown()
        Me.SetupResetButton = New System.Windows.Forms.Button()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.SetupTabPage = New System.Windows.Forms.TabPage()
        Me.SetupTitleLabel = New System.Windows.Forms.Label()
        Me.SetupInstrGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupInstrLabel = New System.Windows.Forms.Label()
        Me.SetupProbeInfoUnitsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupProbeStatusGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupECCellLabel = New System.Windows.Forms.Label()
        Me.SetupECCalSTDLabel = New System.Windows.Forms.Label()
        Me.SetupLastECCalLabel = New System.Windows.Forms.Label()
        Me.SetupSerNrLabel = New System.Windows.Forms.Label()
        Me.SetupFwVerLabel = New System.Windows.Forms.Label()
        Me.SetupDepthRatingLabel = New System.Windows.Forms.Label()
        Me.SetupSensorTypeLabel = New System.Windows.Forms.Label()
        Me.SetupLastCalLabel = New System.Windows.Forms.Label()
        Me.SetupLogCountLabel = New System.Windows.Forms.Label()
        Me.SetupLogFreeLabel = New System.Windows.Forms.Label()
        Me.SetupBattLifeLabel = New System.Windows.Forms.Label()
        Me.SetupPictureBox = New System.Windows.Forms.PictureBox()
        Me.SetupUserConfigGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupUserClockGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupUserTimeLabel = New System.Windows.Forms.Label()
        Me.SetupUserTimeVal = New System.Windows.Forms.DateTimePicker()
        Me.SetupUserDateLabel = New System.Windows.Forms.Label()
        Me.SetupUserDateVal = New System.Windows.Forms.DateTimePicker()
        Me.SetupUserSiteGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupUserSiteIdentLabel = New System.Windows.Forms.Label()
        Me.SetupUserSiteIdentVal = New System.Windows.Forms.TextBox()
        Me.SetupUserSiteDegLabel = New System.Windows.Forms.Label()
        Me.SetupUserSiteMinLabel = New System.Windows.Forms.Label()
        Me.SetupUserSiteFracMinLabel = New System.Windows.Forms.Label()
        Me.SetupUserSiteLatLabel = New System.Windows.Forms.Label()
        Me.SetupUserSiteLatHemi = New System.Windows.Forms.ComboBox()
        Me.SetupUserSiteLatDeg = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserSiteLatMin = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserSiteLatFracMin = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserSiteLonLabel = New System.Windows.Forms.Label()
        Me.SetupUserSiteLonHemi = New System.Windows.Forms.ComboBox()
        Me.SetupUserSiteLonDeg = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserSiteLonMin = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserSiteLonFracMin = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserSiteAltLabel = New System.Windows.Forms.Label()
        Me.SetupUserSiteAltVal = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserSiteAltUnits = New System.Windows.Forms.Label()
        Me.SetupUserLoggingGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupUserLogHrsLabel = New System.Windows.Forms.Label()
        Me.SetupUserLogMinsLabel = New System.Windows.Forms.Label()
        Me.SetupUserLogSecsLabel = New System.Windows.Forms.Label()
        Me.SetupUserLogIntLabel = New System.Windows.Forms.Label()
        Me.SetupUserLogIntHrs = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserLogIntMins = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserLogIntSecs = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserLogSchedButton = New System.Windows.Forms.RadioButton()
        Me.SetupUserLogManualButton = New System.Windows.Forms.RadioButton()
        Me.SetupUserLogStartTimeLabel = New System.Windows.Forms.Label()
        Me.SetupUserLogStartTimeVal = New System.Windows.Forms.DateTimePicker()
        Me.SetupUserLogStartDateLabel = New System.Windows.Forms.Label()
        Me.SetupUserLogStartDateVal = New System.Windows.Forms.DateTimePicker()
        Me.SetupUserLogDurLabel = New System.Windows.Forms.Label()
        Me.SetupUserLogDurVal = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserLogDurUnits = New System.Windows.Forms.Label()
        Me.SetupUserLogEndTimeLabel = New System.Windows.Forms.Label()
        Me.SetupUserLogEndTimeVal = New System.Windows.Forms.TextBox()
        Me.SetupUserLogEndDateLabel = New System.Windows.Forms.Label()
        Me.SetupUserLogEndDateVal = New System.Windows.Forms.TextBox()
        Me.SetupUserEventGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupUserSALLimitCheckBox = New System.Windows.Forms.CheckBox()
        Me.SetupUserEventActiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.SetupUserEventHrsLabel = New System.Windows.Forms.Label()
        Me.SetupUserEventMinsLabel = New System.Windows.Forms.Label()
        Me.SetupUserEventSecsLabel = New System.Windows.Forms.Label()
        Me.SetupUserEventIntLabel = New System.Windows.Forms.Label()
        Me.SetupUserEventIntHrs = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserEventIntMins = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserEventIntSecs = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserEventLimitsLabel = New System.Windows.Forms.Label()
        Me.SetupUserPressLimitCheckBox = New System.Windows.Forms.CheckBox()
        Me.SetupUserPressLimitVal = New System.Windows.Forms.NumericUpDown()
        Me.SetupUserPressLimitUnits = New System.Windows.Forms.Label()
        Me.SetupUserTempLimitCheckBox = New System.Windows.Forms.CheckBox()
        Me.SetupUserTempLimitUnits = New System.Windows.Forms.Label()
        Me.SetupUserTempLimitVal = New System.Windows.Forms.NumericUpDown()
        Me.SetupProbeConfigGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupProbeClockGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupProbeTimeLabel = New System.Windows.Forms.Label()
        Me.SetupProbeTimeVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeDateLabel = New System.Windows.Forms.Label()
        Me.SetupProbeDateVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeSiteGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupProbeSiteIdentLabel = New System.Windows.Forms.Label()
        Me.SetupProbeSiteIdentVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeSiteLatLabel = New System.Windows.Forms.Label()
        Me.SetupProbeSiteLatVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeSiteLonLabel = New System.Windows.Forms.Label()
        Me.SetupProbeSiteLonVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeSiteAltLabel = New System.Windows.Forms.Label()
        Me.SetupProbeSiteAltVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeSiteOSGBLabel = New System.Windows.Forms.Label()
        Me.SetupProbeSiteUTMLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLoggingGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupProbeLogHrsLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogMinsLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogSecsLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogIntLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogIntHrs = New System.Windows.Forms.TextBox()
        Me.SetupProbeLogIntMins = New System.Windows.Forms.TextBox()
        Me.SetupProbeLogIntSecs = New System.Windows.Forms.TextBox()
        Me.SetupProbeLogStatLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogStatVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeLogStartTimeLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogStartTimeVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeLogStartDateLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogStartDateVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeLogDurLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogDurVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeLogDurUnits = New System.Windows.Forms.Label()
        Me.SetupProbeLogEndTimeLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogEndTimeVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeLogEndDateLabel = New System.Windows.Forms.Label()
        Me.SetupProbeLogEndDateVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeEventGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetupProbeEventStatLabel = New System.Windows.Forms.Label()
        Me.SetupProbeEventStatVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeEventHrsLabel = New System.Windows.Forms.Label()
        Me.SetupProbeEventMinsLabel = New System.Windows.Forms.Label()
        Me.SetupProbeEventSecsLabel = New System.Windows.Forms.Label()
        Me.SetupProbeEventIntLabel = New System.Windows.Forms.Label()
        Me.SetupProbeEventIntHrs = New System.Windows.Forms.TextBox()
        Me.SetupProbeEventIntMins = New System.Windows.Forms.TextBox()
        Me.SetupProbeEventIntSecs = New System.Windows.Forms.TextBox()
        Me.SetupProbeEventLimitsLabel = New System.Windows.Forms.Label()
        Me.SetupProbePressLimitLabel = New System.Windows.Forms.Label()
        Me.SetupProbePressLimitVal = New System.Windows.Forms.TextBox()
        Me.SetupProbePressLimitUnits = New System.Windows.Forms.Label()
        Me.SetupProbeTempLimitLabel = New System.Windows.Forms.Label()
        Me.SetupProbeTempLimitVal = New System.Windows.Forms.TextBox()
        Me.SetupProbeTempLimitUnits = New System.Windows.Forms.Label()
        Me.BaroTabPage = New System.Windows.Forms.TabPage()
        Me.BaroTitleLabel = New System.Windows.Forms.Label()
        Me.BaroUploadProgressText = New System.Windows.Forms.TextBox()
        Me.BaroUploadProgressBar = New System.Windows.Forms.ProgressBar()
        Me.BaroUploadAbortButton = New System.Windows.Forms.Button()
        Me.BaroPictureBox = New System.Windows.Forms.PictureBox()
        Me.BaroFileNameLabel = New System.Windows.Forms.Label()
        Me.BaroDataChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.BaroDataGrid = New System.Windows.Forms.DataGridView()
        Me.BaroDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BaroTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BaroPressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BaroTempColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WaterTabPage = New System.Windows.Forms.TabPage()
        Me.WaterTitleLabel = New System.Windows.Forms.Label()
        Me.WaterUploadProgressText = New System.Windows.Forms.TextBox()
        Me.WaterUploadProgressBar = New System.Windows.Forms.ProgressBar()
        Me.WaterUploadAbortButton = New System.Windows.Forms.Button()
        Me.WaterPictureBox = New System.Windows.Forms.PictureBox()
        Me.WaterFileNameLabel = New System.Windows.Forms.Label()
        Me.WaterDataChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.WaterDataGrid = New System.Windows.Forms.DataGridView()
        Me.WaterDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WaterTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WaterPressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WaterTempColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WaterSalinityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WaterECColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WaterZeroFlagColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LevelTabPage = New System.Windows.Forms.TabPage()
        Me.LevelTitleLabel = New System.Windows.Forms.Label()
        Me.LevelDataChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.LevelDataGrid = New System.Windows.Forms.DataGridView()
        Me.LevelDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LevelTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LevelColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LevelTempColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LevelSalinityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LevelECColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LevelZeroFlagColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.BaroDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaterDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LevelDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SetupProbeDataGroupBox.SuspendLayout()
        Me.SetupUnitsGroupBox.SuspendLayout()
        Me.BaroProbeStatGroupBox.SuspendLayout()
        Me.BaroProbeIDGroupBox.SuspendLayout()
        Me.WaterProbeStatGroupBox.SuspendLayout()
        Me.WaterProbeIDGroupBox.SuspendLayout()
        Me.LevelBaroGroupBox.SuspendLayout()
        CType(Me.LevelBaroOffsetVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LevelDensityGroupBox.SuspendLayout()
        CType(Me.LevelSalVal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LevelECVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LevelOffsetGroupBox.SuspendLayout()
        CType(Me.LevelOffsetVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LevelAverageGroupBox.SuspendLayout()
        CType(Me.LevelAverageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LevelProbeIDGroupBox.SuspendLayout()
        CType(Me.SetupLastECSTDVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabControl.SuspendLayout()
        Me.SetupTabPage.SuspendLayout()
        Me.SetupInstrGroupBox.SuspendLayout()
        Me.SetupProbeInfoUnitsGroupBox.SuspendLayout()
        Me.SetupProbeStatusGroupBox.SuspendLayout()
        CType(Me.SetupPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SetupUserConfigGroupBox.SuspendLayout()
        Me.SetupUserClockGroupBox.SuspendLayout()
        Me.SetupUserSiteGroupBox.SuspendLayout()
        CType(Me.SetupUserSiteLatDeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserSiteLatMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserSiteLatFracMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserSiteLonDeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserSiteLonMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserSiteLonFracMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserSiteAltVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SetupUserLoggingGroupBox.SuspendLayout()
        CType(Me.SetupUserLogIntHrs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserLogIntMins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserLogIntSecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserLogDurVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SetupUserEventGroupBox.SuspendLayout()
        CType(Me.SetupUserEventIntHrs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserEventIntMins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserEventIntSecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserPressLimitVal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetupUserTempLimitVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SetupProbeConfigGroupBox.SuspendLayout()
        Me.SetupProbeClockGroupBox.SuspendLayout()
        Me.SetupProbeSiteGroupBox.SuspendLayout()
        Me.SetupProbeLoggingGroupBox.SuspendLayout()
        Me.SetupProbeEventGroupBox.SuspendLayout()
        Me.BaroTabPage.SuspendLayout()
        CType(Me.BaroPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BaroDataChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BaroDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WaterTabPage.SuspendLayout()
        CType(Me.WaterPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaterDataChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaterDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LevelTabPage.SuspendLayout()
        CType(Me.LevelDataChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LevelDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SetupUpdateTimer
        '
        Me.SetupUpdateTimer.Enabled = True
        Me.SetupUpdateTimer.Interval = 1000
        '
        'StartStopLogButtonTimer
        '
        Me.StartStopLogButtonTimer.Interval = 3000
        '
        'BaroDataBindingSource
        '
        Me.BaroDataBindingSource.AllowNew = False
        '
        'WaterDataBindingSource
        '
        Me.WaterDataBindingSource.AllowNew = False
        '
        'LevelDataBindingSource
        '
        Me.LevelDataBindingSource.AllowNew = False
        '
        'GetLogWorker
        '
        Me.GetLogWorker.WorkerReportsProgress = True
        Me.GetLogWorker.WorkerSupportsCancellation = True
        '
        'HelpToolTip
        '
        Me.HelpToolTip.AutomaticDelay = 1000
        Me.HelpToolTip.AutoPopDelay = 5000
        Me.HelpToolTip.InitialDelay = 1000
        Me.HelpToolTip.IsBalloon = True
        Me.HelpToolTip.ReshowDelay = 200
        Me.HelpToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'SetupConnectButton
        '
        Me.SetupConnectButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupConnectButton.Location = New System.Drawing.Point(268, 190)
        Me.SetupConnectButton.Name = "SetupConnectButton"
        Me.SetupConnectButton.Size = New System.Drawing.Size(69, 46)
        Me.SetupConnectButton.TabIndex = 1
        Me.SetupConnectButton.Text = "Connect to LeveLine"
        Me.HelpToolTip.SetToolTip(Me.SetupConnectButton, "Establish communications with a LeveLine Probe")
        '
        'SetupDisconnectButton
        '
        Me.SetupDisconnectButton.Enabled = False
        Me.SetupDisconnectButton.Location = New System.Drawing.Point(343, 190)
        Me.SetupDisconnectButton.Name = "SetupDisconnectButton"
        Me.SetupDisconnectButton.Size = New System.Drawing.Size(70, 46)
        Me.SetupDisconnectButton.TabIndex = 2
        Me.SetupDisconnectButton.Text = "Disconnect LeveLine"
        Me.HelpToolTip.SetToolTip(Me.SetupDisconnectButton, "Stop communications with a LeveLine Probe")
        '
        'SetupSerNrVal
        '
        Me.SetupSerNrVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupSerNrVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupSerNrVal.CausesValidation = False
        Me.SetupSerNrVal.Location = New System.Drawing.Point(112, 20)
        Me.SetupSerNrVal.Name = "SetupSerNrVal"
        Me.SetupSerNrVal.ReadOnly = True
        Me.SetupSerNrVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupSerNrVal.TabIndex = 1
        Me.SetupSerNrVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupSerNrVal, "The Probe's serial number")
        '
        'SetupFwVerVal
        '
        Me.SetupFwVerVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupFwVerVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupFwVerVal.CausesValidation = False
        Me.SetupFwVerVal.Location = New System.Drawing.Point(112, 40)
        Me.SetupFwVerVal.Name = "SetupFwVerVal"
        Me.SetupFwVerVal.ReadOnly = True
        Me.SetupFwVerVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupFwVerVal.TabIndex = 3
        Me.SetupFwVerVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupFwVerVal, "The Probe's firmware version number")
        '
        'SetupDepthRatingVal
        '
        Me.SetupDepthRatingVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupDepthRatingVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupDepthRatingVal.CausesValidation = False
        Me.SetupDepthRatingVal.Location = New System.Drawing.Point(112, 60)
        Me.SetupDepthRatingVal.Name = "SetupDepthRatingVal"
        Me.SetupDepthRatingVal.ReadOnly = True
        Me.SetupDepthRatingVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupDepthRatingVal.TabIndex = 5
        Me.SetupDepthRatingVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupDepthRatingVal, "The Probe's depth rating")
        '
        'SetupSensorTypeVal
        '
        Me.SetupSensorTypeVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupSensorTypeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupSensorTypeVal.CausesValidation = False
        Me.SetupSensorTypeVal.Location = New System.Drawing.Point(112, 80)
        Me.SetupSensorTypeVal.Name = "SetupSensorTypeVal"
        Me.SetupSensorTypeVal.ReadOnly = True
        Me.SetupSensorTypeVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupSensorTypeVal.TabIndex = 7
        Me.SetupSensorTypeVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupSensorTypeVal, "The Probe's pressure rating")
        '
        'SetupLastCalVal
        '
        Me.SetupLastCalVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupLastCalVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupLastCalVal.CausesValidation = False
        Me.SetupLastCalVal.Location = New System.Drawing.Point(112, 100)
        Me.SetupLastCalVal.Name = "SetupLastCalVal"
        Me.SetupLastCalVal.ReadOnly = True
        Me.SetupLastCalVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupLastCalVal.TabIndex = 9
        Me.SetupLastCalVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupLastCalVal, "The date on which the Probe was last calibrated")
        '
        'SetupLogCountVal
        '
        Me.SetupLogCountVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupLogCountVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupLogCountVal.CausesValidation = False
        Me.SetupLogCountVal.Location = New System.Drawing.Point(112, 186)
        Me.SetupLogCountVal.Name = "SetupLogCountVal"
        Me.SetupLogCountVal.ReadOnly = True
        Me.SetupLogCountVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupLogCountVal.TabIndex = 11
        Me.SetupLogCountVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupLogCountVal, "The number of data records stored in the Probe's memory")
        '
        'SetupLogFreeVal
        '
        Me.SetupLogFreeVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupLogFreeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupLogFreeVal.CausesValidation = False
        Me.SetupLogFreeVal.Location = New System.Drawing.Point(112, 205)
        Me.SetupLogFreeVal.Name = "SetupLogFreeVal"
        Me.SetupLogFreeVal.ReadOnly = True
        Me.SetupLogFreeVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupLogFreeVal.TabIndex = 13
        Me.SetupLogFreeVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupLogFreeVal, "The number of unused data records in the Probe's memory")
        '
        'SetupBattLifeVal
        '
        Me.SetupBattLifeVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupBattLifeVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupBattLifeVal.CausesValidation = False
        Me.SetupBattLifeVal.Location = New System.Drawing.Point(112, 225)
        Me.SetupBattLifeVal.Name = "SetupBattLifeVal"
        Me.SetupBattLifeVal.ReadOnly = True
        Me.SetupBattLifeVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupBattLifeVal.TabIndex = 15
        Me.SetupBattLifeVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupBattLifeVal, "The percentage of the Probe's battery life remaining")
        '
        'SetupClearMemButton
        '
        Me.SetupClearMemButton.Location = New System.Drawing.Point(11, 255)
        Me.SetupClearMemButton.Name = "SetupClearMemButton"
        Me.SetupClearMemButton.Size = New System.Drawing.Size(60, 38)
        Me.SetupClearMemButton.TabIndex = 16
        Me.SetupClearMemButton.Text = "Clear Memory"
        Me.HelpToolTip.SetToolTip(Me.SetupClearMemButton, "Clear all logged data from the Probe's memory")
        '
        'SetupProbeDataGroupBox
        '
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbeSALLabel)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbeSALVal)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbeSALUnits)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbeECLabel)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbeECVal)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbeECUnits)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbePressLabel)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbePressVal)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbePressUnits)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbeTempLabel)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbeTempVal)
        Me.SetupProbeDataGroupBox.Controls.Add(Me.SetupProbeTempUnits)
        Me.SetupProbeDataGroupBox.Enabled = False
        Me.SetupProbeDataGroupBox.Location = New System.Drawing.Point(12, 326)
        Me.SetupProbeDataGroupBox.Name = "SetupProbeDataGroupBox"
        Me.SetupProbeDataGroupBox.Size = New System.Drawing.Size(218, 104)
        Me.SetupProbeDataGroupBox.TabIndex = 1
        Me.SetupProbeDataGroupBox.TabStop = False
        Me.SetupProbeDataGroupBox.Text = "Live LeveLine Data"
        Me.HelpToolTip.SetToolTip(Me.SetupProbeDataGroupBox, "Displays live data from the Probe")
        '
        'SetupProbeSALLabel
        '
        Me.SetupProbeSALLabel.AutoSize = True
        Me.SetupProbeSALLabel.Location = New System.Drawing.Point(67, 83)
        Me.SetupProbeSALLabel.Name = "SetupProbeSALLabel"
        Me.SetupProbeSALLabel.Size = New System.Drawing.Size(43, 13)
        Me.SetupProbeSALLabel.TabIndex = 9
        Me.SetupProbeSALLabel.Text = "Salinity:"
        Me.SetupProbeSALLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeSALVal
        '
        Me.SetupProbeSALVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeSALVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeSALVal.CausesValidation = False
        Me.SetupProbeSALVal.Location = New System.Drawing.Point(112, 83)
        Me.SetupProbeSALVal.Name = "SetupProbeSALVal"
        Me.SetupProbeSALVal.ReadOnly = True
        Me.SetupProbeSALVal.Size = New System.Drawing.Size(53, 13)
        Me.SetupProbeSALVal.TabIndex = 10
        Me.SetupProbeSALVal.TabStop = False
        '
        'SetupProbeSALUnits
        '
        Me.SetupProbeSALUnits.AutoSize = True
        Me.SetupProbeSALUnits.Location = New System.Drawing.Point(167, 83)
        Me.SetupProbeSALUnits.Name = "SetupProbeSALUnits"
        Me.SetupProbeSALUnits.Size = New System.Drawing.Size(29, 13)
        Me.SetupProbeSALUnits.TabIndex = 11
        Me.SetupProbeSALUnits.Text = "PSU"
        '
        'SetupProbeECLabel
        '
        Me.SetupProbeECLabel.AutoSize = True
        Me.SetupProbeECLabel.Location = New System.Drawing.Point(86, 64)
        Me.SetupProbeECLabel.Name = "SetupProbeECLabel"
        Me.SetupProbeECLabel.Size = New System.Drawing.Size(24, 13)
        Me.SetupProbeECLabel.TabIndex = 6
        Me.SetupProbeECLabel.Text = "EC:"
        Me.SetupProbeECLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeECVal
        '
        Me.SetupProbeECVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeECVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeECVal.CausesValidation = False
        Me.SetupProbeECVal.Location = New System.Drawing.Point(112, 64)
        Me.SetupProbeECVal.Name = "SetupProbeECVal"
        Me.SetupProbeECVal.ReadOnly = True
        Me.SetupProbeECVal.Size = New System.Drawing.Size(53, 13)
        Me.SetupProbeECVal.TabIndex = 7
        Me.SetupProbeECVal.TabStop = False
        '
        'SetupProbeECUnits
        '
        Me.SetupProbeECUnits.AutoSize = True
        Me.SetupProbeECUnits.Location = New System.Drawing.Point(166, 64)
        Me.SetupProbeECUnits.Name = "SetupProbeECUnits"
        Me.SetupProbeECUnits.Size = New System.Drawing.Size(39, 13)
        Me.SetupProbeECUnits.TabIndex = 8
        Me.SetupProbeECUnits.Text = "uS/cm"
        '
        'SetupProbePressLabel
        '
        Me.SetupProbePressLabel.AutoSize = True
        Me.SetupProbePressLabel.Location = New System.Drawing.Point(60, 24)
        Me.SetupProbePressLabel.Name = "SetupProbePressLabel"
        Me.SetupProbePressLabel.Size = New System.Drawing.Size(51, 13)
        Me.SetupProbePressLabel.TabIndex = 0
        Me.SetupProbePressLabel.Text = "Pressure:"
        Me.SetupProbePressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbePressVal
        '
        Me.SetupProbePressVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbePressVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbePressVal.CausesValidation = False
        Me.SetupProbePressVal.Location = New System.Drawing.Point(112, 24)
        Me.SetupProbePressVal.Name = "SetupProbePressVal"
        Me.SetupProbePressVal.ReadOnly = True
        Me.SetupProbePressVal.Size = New System.Drawing.Size(53, 13)
        Me.SetupProbePressVal.TabIndex = 1
        Me.SetupProbePressVal.TabStop = False
        '
        'SetupProbePressUnits
        '
        Me.SetupProbePressUnits.AutoSize = True
        Me.SetupProbePressUnits.Location = New System.Drawing.Point(166, 24)
        Me.SetupProbePressUnits.Name = "SetupProbePressUnits"
        Me.SetupProbePressUnits.Size = New System.Drawing.Size(30, 13)
        Me.SetupProbePressUnits.TabIndex = 2
        Me.SetupProbePressUnits.Text = "mbar"
        '
        'SetupProbeTempLabel
        '
        Me.SetupProbeTempLabel.AutoSize = True
        Me.SetupProbeTempLabel.Location = New System.Drawing.Point(41, 44)
        Me.SetupProbeTempLabel.Name = "SetupProbeTempLabel"
        Me.SetupProbeTempLabel.Size = New System.Drawing.Size(70, 13)
        Me.SetupProbeTempLabel.TabIndex = 3
        Me.SetupProbeTempLabel.Text = "Temperature:"
        Me.SetupProbeTempLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupProbeTempVal
        '
        Me.SetupProbeTempVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeTempVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeTempVal.CausesValidation = False
        Me.SetupProbeTempVal.Location = New System.Drawing.Point(112, 44)
        Me.SetupProbeTempVal.Name = "SetupProbeTempVal"
        Me.SetupProbeTempVal.ReadOnly = True
        Me.SetupProbeTempVal.Size = New System.Drawing.Size(53, 13)
        Me.SetupProbeTempVal.TabIndex = 4
        Me.SetupProbeTempVal.TabStop = False
        '
        'SetupProbeTempUnits
        '
        Me.SetupProbeTempUnits.AutoSize = True
        Me.SetupProbeTempUnits.Location = New System.Drawing.Point(166, 44)
        Me.SetupProbeTempUnits.Name = "SetupProbeTempUnits"
        Me.SetupProbeTempUnits.Size = New System.Drawing.Size(18, 13)
        Me.SetupProbeTempUnits.TabIndex = 5
        Me.SetupProbeTempUnits.Text = "°C"
        '
        'SetupUnitsGroupBox
        '
        Me.SetupUnitsGroupBox.Controls.Add(Me.Setup_EC_Ref_Label)
        Me.SetupUnitsGroupBox.Controls.Add(Me.Setup_EC_REF_Val)
        Me.SetupUnitsGroupBox.Controls.Add(Me.SetupPressUnitsLabel)
        Me.SetupUnitsGroupBox.Controls.Add(Me.SetupPressUnitsVal)
        Me.SetupUnitsGroupBox.Controls.Add(Me.SetupLevelUnitsLabel)
        Me.SetupUnitsGroupBox.Controls.Add(Me.SetupLevelUnitsVal)
        Me.SetupUnitsGroupBox.Controls.Add(Me.SetupTempUnitsLabel)
        Me.SetupUnitsGroupBox.Controls.Add(Me.SetupTempUnitsVal)
        Me.SetupUnitsGroupBox.Location = New System.Drawing.Point(12, 438)
        Me.SetupUnitsGroupBox.Name = "SetupUnitsGroupBox"
        Me.SetupUnitsGroupBox.Size = New System.Drawing.Size(218, 124)
        Me.SetupUnitsGroupBox.TabIndex = 2
        Me.SetupUnitsGroupBox.TabStop = False
        Me.SetupUnitsGroupBox.Text = "PC Application Setup"
        Me.HelpToolTip.SetToolTip(Me.SetupUnitsGroupBox, "Select the units of measurement for displayed and exported data")
        '
        'Setup_EC_Ref_Label
        '
        Me.Setup_EC_Ref_Label.AutoSize = True
        Me.Setup_EC_Ref_Label.Location = New System.Drawing.Point(11, 98)
        Me.Setup_EC_Ref_Label.Name = "Setup_EC_Ref_Label"
        Me.Setup_EC_Ref_Label.Size = New System.Drawing.Size(107, 13)
        Me.Setup_EC_Ref_Label.TabIndex = 6
        Me.Setup_EC_Ref_Label.Text = "EC Ref Temperature:"
        Me.Setup_EC_Ref_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Setup_EC_REF_Val
        '
        Me.Setup_EC_REF_Val.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Setup_EC_REF_Val.Items.AddRange(New Object() {"25 °C", "20 °C", "ABS"})
        Me.Setup_EC_REF_Val.Location = New System.Drawing.Point(120, 94)
        Me.Setup_EC_REF_Val.Name = "Setup_EC_REF_Val"
        Me.Setup_EC_REF_Val.Size = New System.Drawing.Size(52, 21)
        Me.Setup_EC_REF_Val.TabIndex = 7
        '
        'SetupPressUnitsLabel
        '
        Me.SetupPressUnitsLabel.AutoSize = True
        Me.SetupPressUnitsLabel.Location = New System.Drawing.Point(28, 23)
        Me.SetupPressUnitsLabel.Name = "SetupPressUnitsLabel"
        Me.SetupPressUnitsLabel.Size = New System.Drawing.Size(51, 13)
        Me.SetupPressUnitsLabel.TabIndex = 0
        Me.SetupPressUnitsLabel.Text = "Pressure:"
        Me.SetupPressUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupPressUnitsVal
        '
        Me.SetupPressUnitsVal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SetupPressUnitsVal.Items.AddRange(New Object() {"mbar", "bar", "mmHg", "inHg", "cm water", "inches water", "kPa", "psi"})
        Me.SetupPressUnitsVal.Location = New System.Drawing.Point(80, 19)
        Me.SetupPressUnitsVal.Name = "SetupPressUnitsVal"
        Me.SetupPressUnitsVal.Size = New System.Drawing.Size(92, 21)
        Me.SetupPressUnitsVal.TabIndex = 1
        '
        'SetupLevelUnitsLabel
        '
        Me.SetupLevelUnitsLabel.AutoSize = True
        Me.SetupLevelUnitsLabel.Location = New System.Drawing.Point(43, 48)
        Me.SetupLevelUnitsLabel.Name = "SetupLevelUnitsLabel"
        Me.SetupLevelUnitsLabel.Size = New System.Drawing.Size(36, 13)
        Me.SetupLevelUnitsLabel.TabIndex = 2
        Me.SetupLevelUnitsLabel.Text = "Level:"
        Me.SetupLevelUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupLevelUnitsVal
        '
        Me.SetupLevelUnitsVal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SetupLevelUnitsVal.Items.AddRange(New Object() {"metres", "centimetres", "millimetres", "feet", "inches"})
        Me.SetupLevelUnitsVal.Location = New System.Drawing.Point(80, 44)
        Me.SetupLevelUnitsVal.Name = "SetupLevelUnitsVal"
        Me.SetupLevelUnitsVal.Size = New System.Drawing.Size(92, 21)
        Me.SetupLevelUnitsVal.TabIndex = 3
        '
        'SetupTempUnitsLabel
        '
        Me.SetupTempUnitsLabel.AutoSize = True
        Me.SetupTempUnitsLabel.Location = New System.Drawing.Point(49, 73)
        Me.SetupTempUnitsLabel.Name = "SetupTempUnitsLabel"
        Me.SetupTempUnitsLabel.Size = New System.Drawing.Size(70, 13)
        Me.SetupTempUnitsLabel.TabIndex = 4
        Me.SetupTempUnitsLabel.Text = "Temperature:"
        Me.SetupTempUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SetupTempUnitsVal
        '
        Me.SetupTempUnitsVal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SetupTempUnitsVal.Items.AddRange(New Object() {"°C", "°F"})
        Me.SetupTempUnitsVal.Location = New System.Drawing.Point(120, 69)
        Me.SetupTempUnitsVal.Name = "SetupTempUnitsVal"
        Me.SetupTempUnitsVal.Size = New System.Drawing.Size(52, 21)
        Me.SetupTempUnitsVal.TabIndex = 5
        '
        'SetupUpdateClockButton
        '
        Me.SetupUpdateClockButton.Enabled = False
        Me.SetupUpdateClockButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupUpdateClockButton.Location = New System.Drawing.Point(738, 109)
        Me.SetupUpdateClockButton.Name = "SetupUpdateClockButton"
        Me.SetupUpdateClockButton.Size = New System.Drawing.Size(76, 50)
        Me.SetupUpdateClockButton.TabIndex = 5
        Me.SetupUpdateClockButton.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Clock" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.HelpToolTip.SetToolTip(Me.SetupUpdateClockButton, "Set the Probe's time and date")
        '
        'SetupUpdateSiteIdentButton
        '
        Me.SetupUpdateSiteIdentButton.Enabled = False
        Me.SetupUpdateSiteIdentButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupUpdateSiteIdentButton.Location = New System.Drawing.Point(738, 183)
        Me.SetupUpdateSiteIdentButton.Name = "SetupUpdateSiteIdentButton"
        Me.SetupUpdateSiteIdentButton.Size = New System.Drawing.Size(76, 50)
        Me.SetupUpdateSiteIdentButton.TabIndex = 6
        Me.SetupUpdateSiteIdentButton.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ident" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.HelpToolTip.SetToolTip(Me.SetupUpdateSiteIdentButton, "Set the Probe's site ident")
        '
        'SetupUpdateSitePosButton
        '
        Me.SetupUpdateSitePosButton.Enabled = False
        Me.SetupUpdateSitePosButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupUpdateSitePosButton.Location = New System.Drawing.Point(738, 257)
        Me.SetupUpdateSitePosButton.Name = "SetupUpdateSitePosButton"
        Me.SetupUpdateSitePosButton.Size = New System.Drawing.Size(76, 50)
        Me.SetupUpdateSitePosButton.TabIndex = 7
        Me.SetupUpdateSitePosButton.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Position" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.HelpToolTip.SetToolTip(Me.SetupUpdateSitePosButton, "Set the Probe's position and altitude")
        '
        'SetupUpdateLoggingButton
        '
        Me.SetupUpdateLoggingButton.Enabled = False
        Me.SetupUpdateLoggingButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupUpdateLoggingButton.Location = New System.Drawing.Point(738, 380)
        Me.SetupUpdateLoggingButton.Name = "SetupUpdateLoggingButton"
        Me.SetupUpdateLoggingButton.Size = New System.Drawing.Size(76, 50)
        Me.SetupUpdateLoggingButton.TabIndex = 8
        Me.SetupUpdateLoggingButton.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Logging" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.HelpToolTip.SetToolTip(Me.SetupUpdateLoggingButton, "Set the logging interval, duration and start time")
        '
        'SetupStartStopLogButton
        '
        Me.SetupStartStopLogButton.Enabled = False
        Me.SetupStartStopLogButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupStartStopLogButton.Location = New System.Drawing.Point(738, 473)
        Me.SetupStartStopLogButton.Name = "SetupStartStopLogButton"
        Me.SetupStartStopLogButton.Size = New System.Drawing.Size(76, 50)
        Me.SetupStartStopLogButton.TabIndex = 9
        Me.SetupStartStopLogButton.Text = "Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Logging" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Now"
        Me.HelpToolTip.SetToolTip(Me.SetupStartStopLogButton, "Override the schedule and start/stop logging now")
        '
        'SetupUpdateEventsButton
        '
        Me.SetupUpdateEventsButton.Enabled = False
        Me.SetupUpdateEventsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupUpdateEventsButton.Location = New System.Drawing.Point(738, 631)
        Me.SetupUpdateEventsButton.Name = "SetupUpdateEventsButton"
        Me.SetupUpdateEventsButton.Size = New System.Drawing.Size(76, 50)
        Me.SetupUpdateEventsButton.TabIndex = 10
        Me.SetupUpdateEventsButton.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Events" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">>"
        Me.HelpToolTip.SetToolTip(Me.SetupUpdateEventsButton, "Set the event checking interval and event logging trigger limits")
        '
        'SetupProbeSiteOSGBVal
        '
        Me.SetupProbeSiteOSGBVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeSiteOSGBVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeSiteOSGBVal.CausesValidation = False
        Me.SetupProbeSiteOSGBVal.Location = New System.Drawing.Point(100, 115)
        Me.SetupProbeSiteOSGBVal.Name = "SetupProbeSiteOSGBVal"
        Me.SetupProbeSiteOSGBVal.ReadOnly = True
        Me.SetupProbeSiteOSGBVal.Size = New System.Drawing.Size(91, 13)
        Me.SetupProbeSiteOSGBVal.TabIndex = 9
        Me.SetupProbeSiteOSGBVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupProbeSiteOSGBVal, "Ordnance Survey Great Britain Grid Reference")
        '
        'SetupProbeSiteUTMVal
        '
        Me.SetupProbeSiteUTMVal.BackColor = System.Drawing.SystemColors.Info
        Me.SetupProbeSiteUTMVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SetupProbeSiteUTMVal.CausesValidation = False
        Me.SetupProbeSiteUTMVal.Location = New System.Drawing.Point(80, 134)
        Me.SetupProbeSiteUTMVal.Name = "SetupProbeSiteUTMVal"
        Me.SetupProbeSiteUTMVal.ReadOnly = True
        Me.SetupProbeSiteUTMVal.Size = New System.Drawing.Size(111, 13)
        Me.SetupProbeSiteUTMVal.TabIndex = 11
        Me.SetupProbeSiteUTMVal.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SetupProbeSiteUTMVal, "Universal Transverse Mercator Grid Reference")
        '
        'BaroProbeStatGroupBox
        '
        Me.BaroProbeStatGroupBox.Controls.Add(Me.BaroLogCountLabel)
        Me.BaroProbeStatGroupBox.Controls.Add(Me.BaroLogCountVal)
        Me.BaroProbeStatGroupBox.Controls.Add(Me.BaroLogFreeLabel)
        Me.BaroProbeStatGroupBox.Controls.Add(Me.BaroLogFreeVal)
        Me.BaroProbeStatGroupBox.Controls.Add(Me.BaroBattLifeLabel)
        Me.BaroProbeStatGroupBox.Controls.Add(Me.BaroBattLifeVal)
        Me.BaroProbeStatGroupBox.Location = New System.Drawing.Point(630, 56)
        Me.BaroProbeStatGroupBox.Name = "BaroProbeStatGroupBox"
        Me.BaroProbeStatGroupBox.Size = New System.Drawing.Size(220, 85)
        Me.BaroProbeStatGroupBox.TabIndex = 5
        Me.BaroProbeStatGroupBox.TabStop = False
        Me.BaroProbeStatGroupBox.Text = "Logger Status"
        Me.HelpToolTip.SetToolTip(Me.BaroProbeStatGroupBox, "Displays memory and battery status")
        Call Me.InitializeComponentPart2()
        Call Me.InitializeComponentPart3()
        Call Me.InitializeComponentPart4()
        Call Me.InitializeComponentPart5()
        Call Me.InitializeComponentPart6()
    End Sub

End Class
