' Declares the state of the main window of a tool that configures LeveLine probes and uploads,
' corrects and exports their pressure and level logs. It holds the window's controls, its warning
' and error texts, numeric limits and steps, data-grid column indexes, and constants for gravity,
' salinity and water density. It also holds the probe's last-read settings, the user's pending
' settings, flags for whether the two differ, and references used during uploads. The declarations
' run no logic. Const values are fixed at compile time, the three As New logs exist once the form
' is constructed, and every other reference field is Nothing and every Boolean False until code
' assigns them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these controls are declared WithEvents, any Handles clause bound to one follows the
    ''' field: assigning a different control to the field detaches handlers from the old control and
    ''' attaches them to the new one. Friend access makes each control reachable from anywhere in
    ''' the assembly.
    ''' </summary>
    Friend WithEvents SetupUserSiteAltVal As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserSiteAltUnits As System.Windows.Forms.Label
    Friend WithEvents SetupUserLoggingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SetupUserLogHrsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserLogMinsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserLogSecsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserLogIntLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserLogIntHrs As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserLogIntMins As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserLogIntSecs As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserLogSchedButton As System.Windows.Forms.RadioButton
    Friend WithEvents SetupUserLogManualButton As System.Windows.Forms.RadioButton
    Friend WithEvents SetupUserLogStartTimeLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserLogStartTimeVal As System.Windows.Forms.DateTimePicker
    Friend WithEvents SetupUserLogStartDateLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserLogStartDateVal As System.Windows.Forms.DateTimePicker
    Friend WithEvents SetupUserLogDurLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserLogDurVal As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserLogDurUnits As System.Windows.Forms.Label
    Friend WithEvents SetupUserLogEndTimeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The end time and end date are plain TextBoxes, unlike the DateTimePicker start fields above,
    ''' so they carry text rather than a DateTime value and cannot be picked by the user.
    ''' </summary>
    Friend WithEvents SetupUserLogEndTimeVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupUserLogEndDateLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserLogEndDateVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupUserEventGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SetupUserEventActiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SetupUserEventHrsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserEventMinsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserEventSecsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserEventIntLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserEventIntHrs As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserEventIntMins As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserEventIntSecs As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserEventLimitsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupUserPressLimitCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, while UserPressLimit and ProbePressLimit are Doubles, so
    ''' moving a limit between this control and those fields needs a conversion in each direction.
    ''' </summary>
    Friend WithEvents SetupUserPressLimitVal As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserPressLimitUnits As System.Windows.Forms.Label
    Friend WithEvents SetupUserTempLimitCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SetupUserTempLimitVal As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserTempLimitUnits As System.Windows.Forms.Label
    Friend WithEvents SetupUpdateClockButton As System.Windows.Forms.Button
    Friend WithEvents SetupUpdateSiteIdentButton As System.Windows.Forms.Button
    Friend WithEvents SetupUpdateSitePosButton As System.Windows.Forms.Button
    Friend WithEvents SetupUpdateLoggingButton As System.Windows.Forms.Button
    Friend WithEvents SetupStartStopLogButton As System.Windows.Forms.Button
    Friend WithEvents SetupUpdateEventsButton As System.Windows.Forms.Button
    Friend WithEvents SetupProbeConfigGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SetupProbeClockGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SetupProbeTimeLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeTimeVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeDateLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeDateVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeSiteGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SetupProbeSiteIdentLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeSiteIdentVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeSiteLatLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeSiteLatVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeSiteLonLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeSiteLonVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeSiteAltLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeSiteAltVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeSiteOSGBLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeSiteOSGBVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeSiteUTMLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeSiteUTMVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeLoggingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SetupProbeLogHrsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeLogMinsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeLogSecsLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeLogIntLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeLogIntHrs As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeLogIntMins As System.Windows.Forms.TextBox
    Friend WithEvents LevelExportGoogleButton As System.Windows.Forms.Button
    Friend WithEvents LevelExportSheetButton As System.Windows.Forms.Button
    Friend WithEvents LevelExportChartButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The Chart type comes from System.Windows.Forms.DataVisualization, so the project must
    ''' reference that assembly for this field to compile.
    ''' </summary>
    Friend WithEvents LevelDataChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents SetupProbeSALLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeSALVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeSALUnits As System.Windows.Forms.Label
    Friend WithEvents SetupProbeECLabel As System.Windows.Forms.Label
    Friend WithEvents SetupProbeECVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupProbeECUnits As System.Windows.Forms.Label
    Friend WithEvents Setup_EC_Ref_Label As System.Windows.Forms.Label
    Friend WithEvents Setup_EC_REF_Val As System.Windows.Forms.ComboBox
    Friend WithEvents SetupECCellLabel As System.Windows.Forms.Label
    Friend WithEvents SetupLastECCellVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupECCalSTDLabel As System.Windows.Forms.Label
    Friend WithEvents SetupLastECCalLabel As System.Windows.Forms.Label
    Friend WithEvents SetupLastECCalVal As System.Windows.Forms.TextBox
    Friend WithEvents SetupCalECButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Its Value is a Decimal, the same type as the Std field in the EC region, so the two can be
    ''' assigned to each other without conversion.
    ''' </summary>
    Friend WithEvents SetupLastECSTDVal As System.Windows.Forms.NumericUpDown
    Friend WithEvents SetupUserSALLimitCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The first six water columns follow the order of DateColNr to ECColNr (0 to 5). The zero-flag
    ''' column has no index constant of its own.
    ''' </summary>
    Friend WithEvents WaterDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WaterTimeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WaterPressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WaterTempColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WaterSalinityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WaterECColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WaterZeroFlagColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The level grid uses the same column order as the water grid, so the shared constants also
    ''' index it: column 2 (PrOrLevColNr) holds level here and pressure there.
    ''' </summary>
    Friend WithEvents LevelDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LevelTimeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LevelColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LevelTempColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LevelSalinityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LevelECColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LevelZeroFlagColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SetupResetButton As System.Windows.Forms.Button


#Region "Form and Organisation related variables and constants"

    ''' <summary>
    ''' Const strings joined with &amp; are evaluated at compile time. Each vbCrLf &amp; vbCrLf pair
    ''' leaves one blank line between paragraphs in the message box.
    ''' </summary>
    Private Const SetupDetectErrMsg As String = "No LeveLine Probe detected." & vbCrLf & vbCrLf & _
                                                "Ensure that the Probe you want to" & vbCrLf & _
                                                "set up is plugged into a USB port."
    Private Const SetupDetMeterErrMsg As String = "LeveLine Meter detected." & vbCrLf & vbCrLf & _
                                                  "This page is intended for configuration of LeveLine Probes only."
    Private Const ClearMemWarnMsg As String = "Are you sure you want to clear the Probe's memory?"
    ''' <summary>
    ''' This message has three paragraphs. It states that communication settings are reset but
    ''' logged data is kept.
    ''' </summary>
    Private Const ResetWarnMsg As String = "Are you sure you want to reset all user settings to factory defaults?" & vbCrLf & vbCrLf & _
                                           "Please note: This includes all SDI-12 and MODBUS communication settings but does not include any logged data." & vbCrLf & vbCrLf & _
                                           "You will need to re-connect LeveLink to the Probe after reset."
    Private Const CalECWarnMsg As String = "Are you sure you want to calibrate EC?" & vbCrLf & vbCrLf & _
                                           "Is the correct EC Cal Standard selected?"

    Private Const UnstableWarnMsg As String = "Temperature and/or EC readings unstable." & vbCrLf & vbCrLf & _
                                              "Allow readings to stabilise before calibrating."
    ''' <summary>
    ''' The temperature and EC ranges appear only as text. No constant in this class holds 5, 40, 10
    ''' or 99,999, so this wording is not tied to any limit value and must be edited separately if
    ''' the limits change.
    ''' </summary>
    Private Const RangeWarnMsg As String = "Temperature must be between 5C and 40C and" & vbCrLf & _
                                           "EC value must be between 10uS and 99,999us" & vbCrLf & _
                                           "before EC calibration can proceed."
    Private Const ValueWarnMsg As String = "Based on the current EC reading, the EC Cal Standard" & vbCrLf & _
                                           "you have selected appears to be incorrect." & vbCrLf & vbCrLf & _
                                           "Please verify the value of the Cal Standard before proceeding."
    Private Const CalECDoneMsg As String = "EC Calibrated successfully!"

    Private Const StopLogWarnMsg As String = "Are you sure you want to stop logging data?"

    ''' <summary>
    ''' The three SetupDiffers messages share the same first paragraph and differ only in the
    ''' question, which names the action: exit, leaving the Setup Page, or disconnect.
    ''' </summary>
    Private Const SetupDiffersExitWarnMsg As String = "The Probe's configuration has not been updated." & vbCrLf & vbCrLf & _
                                                      "Are you sure you want to exit?"
    Private Const SetupDiffersTabWarnMsg As String = "The Probe's configuration has not been updated." & vbCrLf & vbCrLf & _
                                                     "Are you sure you want to leave the Setup Page?"
    Private Const SetupDiffersDisWarnMsg As String = "The Probe's configuration has not been updated." & vbCrLf & vbCrLf & _
                                                     "Are you sure you want to disconnect?"

    ''' <summary>
    ''' This message has four paragraphs. The last applies only to Meters.
    ''' </summary>
    Private Const UploadDetectErrMsg As String = "No Probe/Meter detected." & vbCrLf & vbCrLf & _
                                                 "Ensure that the Probe/Meter you want to upload" & vbCrLf & _
                                                 "data from is plugged into a USB port." & vbCrLf & vbCrLf & _
                                                 "If uploading from a Meter, ensure Meter is in MR Mode."
    Private Const NotBaroErrMsg As String = "The data you are attempting to upload is water level data." & vbCrLf & vbCrLf & _
                                            "This page will only allow baro data to be uploaded."
    Private Const NotWaterErrMsg As String = "The data you are attempting to upload is baro data." & vbCrLf & vbCrLf & _
                                             "This page will only allow water level data to be uploaded."
    Private Const AbortWarnMsg As String = "Are you sure you want to abort the data upload?"
    Private Const InvalBaroFileErrMsg As String = "The selected file does not contain valid baro data."
    Private Const InvalWaterFileErrMsg As String = "The selected file does not contain valid water level data."

    Private Const BaroNotSavedExitWarnMsg As String = "Baro data has not been saved." & vbCrLf & vbCrLf & _
                                                      "Do you want to save it before exiting?"
    Private Const BaroNotSavedWarnMsg As String = "Baro data has not been saved." & vbCrLf & vbCrLf & _
                                                  "Do you want to save it before continuing?"
    Private Const WaterNotSavedExitWarnMsg As String = "Level data has not been saved." & vbCrLf & vbCrLf & _
                                                       "Do you want to save it before exiting?"
    Private Const WaterNotSavedWarnMsg As String = "Level data has not been saved." & vbCrLf & vbCrLf & _
                                                   "Do you want to save it before continuing?"
    Private Const NoDataWarnMsg As String = "The connected unit does not contain any logged data."
    Private Const LevelNotCalcWarnMsg As String = "Corrections have not yet been applied." & vbCrLf & vbCrLf & _
                                                  "Are you sure you want to export the water level data?"
    Private Const BaroCoverErrMsg As String = "The time period of the logged baro data does not completely cover the time period of the water level log."

    Private Const FileOutputErrMsg As String = "An error occurred while trying to create the file." & vbCrLf & vbCrLf & _
                                               "If you are overwriting an existing file, make sure that the file is not already open in another application."

    ''' <summary>
    ''' Several literals here are joined with no vbCrLf between them, so the trailing space inside
    ''' each literal is what keeps words apart. Removing one would run two words together.
    ''' </summary>
    Private Const GoogleErrMsg As String = "No Position Data." & vbCrLf & vbCrLf & _
                                           "In order to export to Google Earth, " & _
                                           "you must have a valid deployment position." & vbCrLf & vbCrLf & _
                                           "Click the Setup tab, download a valid deployment position to " & _
                                           "the LeveLine probe, then return to this tab and upload the " & _
                                           "status and ID from the probe."

    Private Const CommsErrMsg As String = "An error occurred while trying to communicate with the Meter/Probe."

    ''' <summary>
    ''' A ReadOnly field can only be assigned in its declaration or in a constructor. If it is never
    ''' assigned, it stays Color.Empty.
    ''' </summary>
    Private ReadOnly ButtonHighlightColor As Color

#End Region


#Region "Form Wide variables and constants"

    ''' <summary>
    ''' With a 0.1 step, the 0-to-500 pressure range spans 5,000 steps.
    ''' </summary>
    Private Const PressLimitMax As Double = 500
    Private Const PressLimitInc As Double = 0.1      ' .1 Deci-Bar increments
    ''' <summary>
    ''' Per the existing comment, 500 is an upper bound for every Meter size, not a per-Meter
    ''' figure.
    ''' </summary>
    Private Const LevelLimitMax As Double = 500      ' Varies with Meter size, but 500 is highest possible
    ''' <summary>
    ''' A 0.1 step over 0 to 50 gives 500 temperature steps.
    ''' </summary>
    Private Const TempLimitMax As Double = 50
    Private Const TempLimitInc As Double = 0.1       ' 0.1 deg. C increments

    ''' <summary>
    ''' The offset range is 4,000 wide. At BaroOffsetInc of 0.1 that is 40,000 steps.
    ''' </summary>
    Private Const BaroOffsetMin As Double = -2000    ' separate LeveLines can measure down to -1250 mbar hPa   
    Private Const BaroOffsetMax As Double = 2000     ' separate LeveLines cant measure up to 3000 mbar hPa
    ''' <summary>
    ''' The default of 1013 lies inside the -2000 to 2000 offset range. The BaroOffset field itself
    ''' still starts at 0 until assigned.
    ''' </summary>
    Private Const AbsBaroOffsetDefault As Double = 1013
    ' Default Baro Offset for Absolute probes = 1013 mbar hPa (Standard Atmospheric Pressure)
    Private Const BaroOffsetInc As Double = 0.1      ' .1 mbar hPa increments

    ''' <summary>
    ''' At a 0.001 step, 0 to 10000 spans ten million steps, the finest increment among these
    ''' limits.
    ''' </summary>
    Private Const LevelOffsetMax As Double = 10000
    Private Const LevelOffsetInc As Double = 0.001

    ''' <summary>
    ''' These indexes are zero-based and match the column order declared for both the water and
    ''' level grids.
    ''' </summary>
    Private Const DateColNr As Integer = 0
    Private Const TimeColNr As Integer = 1
    ''' <summary>
    ''' This single index serves both grids, which is why its name covers pressure or level.
    ''' </summary>
    Private Const PrOrLevColNr As Integer = 2
    Private Const TempColNr As Integer = 3
    Private Const SalColNr As Integer = 4
    Private Const ECColNr As Integer = 5

    ''' <summary>
    ''' Both axes allow ten intervals within their minimum size: 1 / 0.1 for pressure and 0.01 /
    ''' 0.001 for level.
    ''' </summary>
    Private Const PressAxisInterval As Double = 0.1
    Private Const PressAxisMinSize As Double = 1
    Private Const LevelAxisInterval As Double = 0.001
    Private Const LevelAxisMinSize As Double = 0.01

    ' gravity constants
    Private Const Grav_Std As Double = 9.80665                  'standard average gravity
    ''' <summary>
    ''' These are the coefficients of the closed-form normal-gravity formula g = K0 × (1 + K1·sin²φ)
    ''' / √(1 + K2·sin²φ). At latitude 0 this gives K0, about 0.0263 below Grav_Std. At 90° it gives
    ''' about 9.8322.
    ''' </summary>
    Private Const Grav_K0 As Double = 9.7803267714              'fractions to obtain gravity across latitude
    Private Const Grav_K1 As Double = 0.00193185138639
    Private Const Grav_K2 As Double = -0.00669437999013

    ' salinity constants
    Private Const Sal_K0 As Double = 0.012                      'constants for PSS-78 salinity formulae
    ''' <summary>
    ''' Together with Sal_K0, the six coefficients sum to 34.9997. In the PSS-78 polynomial every
    ''' term equals its coefficient when the conductivity ratio is 1, which gives salinity of about
    ''' 35.
    ''' </summary>
    Private Const Sal_K1 As Double = -0.2174
    Private Const Sal_K2 As Double = 25.3283
    Private Const Sal_K3 As Double = 13.7714
    Private Const Sal_K4 As Double = -6.4788
    Private Const Sal_K5 As Double = 2.5842

    ''' <summary>
    ''' Dividing an EC value at 25 °C by 53087 gives the ratio that the PSS-78 polynomial takes. EC
    ''' equal to this value gives a ratio of 1.
    ''' </summary>
    Private Const Sal_Sea_EC25 As Double = 53087                'EC of seawater (35ppt) at 25 deg C in u(Siemens)/cm

    ' density constants
    Private Const Den_R0 As Double = 3.9863                     'constants for ITS-90/NIST-75 density formulae
    ''' <summary>
    ''' The R constants belong to the pure-water density form 1000 − (T + R1)(T − R0)² / (R3 (T +
    ''' R2)) in kg/m³. The squared term vanishes at T = R0, which is where that density peaks.
    ''' </summary>
    Private Const Den_R1 As Double = 288.9414
    Private Const Den_R2 As Double = 68.12963
    Private Const Den_R3 As Double = 508.9292
    ''' <summary>
    ''' The K constants are the salinity terms of the seawater density formula. K0x multiply
    ''' salinity, K1x multiply salinity to the 1.5 power and K20 multiplies salinity squared, with
    ''' the second digit giving the power of temperature.
    ''' </summary>
    Private Const Den_K00 As Double = 0.824493
    Private Const Den_K01 As Double = -0.0040899
    Private Const Den_K02 As Double = 0.000076438
    Private Const Den_K03 As Double = -0.00000082467
    Private Const Den_K04 As Double = 0.0000000053675
    Private Const Den_K10 As Double = -0.005724
    Private Const Den_K11 As Double = 0.00010227
    Private Const Den_K12 As Double = -0.0000016546
    Private Const Den_K20 As Double = 0.00048314

    ''' <summary>
    ''' Like the other Boolean flags in this class, it starts as False.
    ''' </summary>
    Private Initializing As Boolean

#End Region


#Region "Member Value Storage"

    ''' <summary>
    ''' This is Nothing until a connection object is assigned, so any call through it before then
    ''' throws a NullReferenceException.
    ''' </summary>
    Private LeveLine As LeveLineComms

    Private Connected As Boolean

#Region "Setup Page"

    ' Clock section...
    Private IgnoreDateTimeChange As Boolean
    ''' <summary>
    ''' DateTime defaults to DateTime.MinValue and TimeSpan to TimeSpan.Zero. A TimeSpan may be
    ''' negative, so an offset can hold a time behind as well as ahead.
    ''' </summary>
    Private UserRealTime As DateTime
    Private UserTimeOffset As TimeSpan

    ' Identification section...
    Private IgnoreIdentChange As Boolean

    ' Config-Logging section...
    Private IgnoreLogIntMinsChange As Boolean
    ''' <summary>
    ''' Each Ignore flag is a separate Boolean, so clearing one leaves the others as they were.
    ''' </summary>
    Private IgnoreLogIntSecsChange As Boolean
    Private IgnoreLogStartChange As Boolean

    ' Config-Event section...
    Private MaxEvIntMin As Integer
    ''' <summary>
    ''' The seconds maximum is a Decimal, the same type as NumericUpDown.Maximum, while the minutes
    ''' maximum is an Integer.
    ''' </summary>
    Private MaxEvIntSec As Decimal
    Private IgnoreEvIntHrsChange As Boolean
    Private IgnoreEvIntMinsChange As Boolean
    Private IgnoreEvIntSecsChange As Boolean
    Private IgnorePressLimitChange As Boolean
    ''' <summary>
    ''' The user's limit is stored as a Double, while the control that edits it holds a Decimal.
    ''' </summary>
    Private UserPressLimit As Double
    Private IgnoreTempLimitChange As Boolean
    Private UserTempLimit As Double

    'Set LogButtonFlag - Keeps track of the function of the Setup Page Log button, as this changes
    'depending on whether the probe is set up for manual or scheduled logging. This variable may 
    'not be in synch with the Logging and Scheduled variables further down, but the primary purpose of
    'the Log button is to toggle between scheduled and manual logging when the probe is not logging, and
    'to switch logging off when it is.
    Private LogButtonIsStop As Boolean

#End Region

#Region "Meter Data"
    Private MeterDetected As Boolean
#End Region

#Region "Probe Data"

    ' Status Section:
    Public ProbeIsEco As Boolean
    ''' <summary>
    ''' These two flags and ProbeIsEco above are Public, so code outside the form can read and
    ''' change them. They are the only Public fields in the class.
    ''' </summary>
    Public ProbeIsEC As Boolean
    Private ProbeSerNr As String
    Private ProbeFwVer As String
    Private SensorType As String
    Private ProbeIsGauge As Boolean
    Private ProbeIsBaro As Boolean
    Private DepthRating As String
    ''' <summary>
    ''' In VB, comparing a Date? that is Nothing with = yields Nothing, which an If treats as False.
    ''' Code comparing two cal dates must check HasValue to tell unknown from unequal.
    ''' </summary>
    Private TempCalDate As Date?
    Private PressCalDate As Date?
    ' these Cal Dates must be Nullable because they return Nothing if the calibration is unknown

    ' Identification Section...
    Private ProbeSiteIdent As String
    ''' <summary>
    ''' Position parts are whole numbers, or Nothing when the probe reports them as invalid.
    ''' </summary>
    Private ProbeSiteLat As Integer?
    Private ProbeSiteLon As Integer?
    Private ProbeSiteAlt As Integer?
    ' these variables must be Nullable because they return Nothing when the ID values are Invalid

    ' Logging section of Configuration...
    Private ProbeLogInterval As Integer
    ''' <summary>
    ''' Like the log end below, the log start is Nothing when logging times do not apply, while the
    ''' interval and duration are plain Integers that default to 0.
    ''' </summary>
    Private ProbeLogStart As Date?
    Private ProbeLogDuration As Integer
    Private ProbeLogEnd As Date?
    ' Nullable because they return Nothing when the Log times are N/A

    ' EventLimit section of Configuration...
    Private ProbeEventInterval As Integer
    Private ProbePressLimit As Double
    Private ProbeTempLimit As Double

    ' Clock section...
    Private ProbeClock As DateTime

#End Region

#Region "Live Data"
    ''' <summary>
    ''' The live readings are Doubles that default to 0 until a reading is stored.
    ''' </summary>
    Private ProbeTemp As Double
    Private ProbePress As Double

    ''' <summary>
    ''' The live EC value is a Double, while the EC field in the EC region is a Single.
    ''' </summary>
    Private ProbeEC As Double
    Private ProbeSAL As Double

#End Region

#Region "Log Data"

    ''' <summary>
    ''' A new form starts with a count of 0.
    ''' </summary>
    Private LogEntryCount As Integer

    Private LogEntryCountStr As String
    ' Probe data does not use this, but string
    ' must be used to display logging status

    Private LogFreeStr As String
    ''' <summary>
    ''' The battery life is kept both as a number and as display text, so both must be updated
    ''' together to stay consistent.
    ''' </summary>
    Private BattLife As Double
    Private BattLifeStr As String
    Private Logging As Boolean
    Private Scheduled As Boolean
    ''' <summary>
    ''' These three logs are created along with the form, so they are never Nothing unless code
    ''' assigns Nothing to them.
    ''' </summary>
    Private BaroLog As New PressLog
    Private WaterLog As New PressLog
    Private LevelData As New LevelLog

#End Region

#Region "Comparison Flags"

    ''' <summary>
    ''' All comparison flags start False, meaning no differences until code sets them.
    ''' </summary>
    Private ClocksDiffer As Boolean


    Private IdentsDiffer As Boolean
    Private PositionsDiffer As Boolean
    ' Varies with last Cal Date - set True when
    ' a recalibration is successfully performed

    Private LogConfigsDiffer As Boolean
    Private EventConfigsDiffer As Boolean

    ''' <summary>
    ''' Both unsaved flags start False, so a new form never asks to save data.
    ''' </summary>
    Private BaroNotSaved As Boolean
    Private WaterNotSaved As Boolean

#End Region

#Region "Conversion"

    Private IgnoreBaroOffsetChange As Boolean
    ''' <summary>
    ''' BaroOffset starts at 0, not at AbsBaroOffsetDefault.
    ''' </summary>
    Private BaroOffset As Double

    Private IgnoreLevelOffsetChange As Boolean
    ''' <summary>
    ''' LevelOffset starts at 0.
    ''' </summary>
    Private LevelOffset As Double

    Private LevelNotCalculated As Boolean  ' set False when Corrections have been applied,
    ' and set True when calibrations change or Convert
    ' Page is opened.

#End Region

#Region "Upload"

    ' Data-Upload Textbox and ProgressBar references
    Private UploadProgressText As TextBox
    ''' <summary>
    ''' The upload references start as Nothing and point to whichever controls code assigns them, so
    ''' each must be set before an upload uses it.
    ''' </summary>
    Private UploadProgressBar As ProgressBar
    Private UploadAbortButton As Button
    ''' <summary>
    ''' Unlike the logs, this list is not created with New, so it stays Nothing until a list is
    ''' assigned to it.
    ''' </summary>
    Private UploadData As List(Of PressEntry)
    Private UploadDataBindingSource As BindingSource
    Private UploadDataGrid As DataGridView
    Private UploadDataChart As System.Windows.Forms.DataVisualization.Charting.Chart
    ''' <summary>
    ''' This delegate is Nothing until assigned, and invoking it while Nothing throws.
    ''' </summary>
    Private EnableFileButtons As EnableFileButtonsDelegate


#End Region

#Region "Temperature Compensation"

    ''' <summary>
    ''' The four temperature values and the trend integer start at 0.
    ''' </summary>
    Private Temp_trend As Integer
    Private Temp_T1 As Double
    Private Temp_T2 As Double
    Private Temp_T3 As Double
    Private Temp_T4 As Double

#End Region

#Region "EC"

    ''' <summary>
    ''' A Single holds about seven significant digits, enough for EC values up to 99,999 with one
    ''' decimal place.
    ''' </summary>
    Private EC As Single
    Private EC_trend As Integer
    Private EC_T1 As Double
    Private EC_T2 As Double
    Private EC_T3 As Double
    Private EC_T4 As Double
    ''' <summary>
    ''' This flag is an Integer rather than a Boolean, so it can hold more than two states.
    ''' </summary>
    Private EC_cal_flag As Integer
    Private ECCalDate As Date?
    ' set by comparing time of repeated EC Cal actions
    Private Cell As Double
    ''' <summary>
    ''' Std is a Decimal, the same type as the cal-standard NumericUpDown's Value, while Cell is a
    ''' Double.
    ''' </summary>
    Private Std As Decimal

#End Region


#End Region

End Class
