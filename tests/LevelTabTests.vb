Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The Level tab's corrections and exports on data uploaded from the probe stand-in. At 3.99 C
''' fresh water is 1000.000 kg/m3, so without a position 98.0665 mbar is 1 m of water.
''' </summary>
Public Class LevelTabTests

    ''' <summary>
    ''' Three gauge readings a quarter hour apart at 3.99 C; uncorrected they give 11.197, 10.197
    ''' and 11.248 m.
    ''' </summary>
    Private Const Gauge As String = "2026-12-01 10:00:00,1098.07,3.99" & vbLf & "2026-12-01 10:15:00,1000.00,3.99" & vbLf & "2026-12-01 10:30:00,1103.07,3.99" & vbLf

    ''' <summary>
    ''' Reads column 2 of the level grid as displayed text, one entry per row in grid order, so
    ''' assertions compare levels already rounded to three decimals.
    ''' </summary>
    Private Shared Function Levels(ui As Ui) As String()
        Return ui.Form.LevelDataGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).FormattedValue)).ToArray()
    End Function

    ''' <summary>
    ''' Checking the radio button only selects a correction; the grid changes when Apply is clicked,
    ''' and any dialog that click raises needs its answer queued with ui.Answer first.
    ''' </summary>
    Private Shared Function Apply(ui As Ui, choice As RadioButton) As String()
        choice.Checked = True
        ui.Click(ui.Form.LevelApplyButton)
        Return Levels(ui)
    End Function

    <Fact>
    Public Sub NoZerosAndFixedBaroCorrections()
        ' Only the 10:30 record has a fourth field, E. Under Zeros the 10:00 row before it keeps
        ' 11.197 m, while the 18:00 row, 98.07 mbar above the zero, gives 1.000 m.
        Using water As New ProbeStandIn("12345670", "A010", "2026-12-01 10:00:00,1098.07,3.99" & vbLf & "2026-12-01 10:30:00,1000.00,3.99,E" & vbLf &
                                                            "2026-12-01 11:00:00,1103.07,3.99" & vbLf & "2026-12-01 18:00:00,1098.07,3.99" & vbLf)
            Ui.Run(Sub(ui)
                       DataTabTests.Upload(ui, ui.Form.WaterDataUploadButton)
                       With ui.Form
                           ' P / 98.0665: 1098.07 gives 11.197 m, 1000 gives 10.197, 1103.07 gives 11.248.
                           Assert.Equal({"11.197", "10.197", "11.248", "11.197"}, Apply(ui, .LevelBaroNoneRadioButton))
                           ' From the zero at 10:30 on, 1000 mbar is taken off: 103.07 gives 1.051 m.
                           Assert.Equal({"11.197", "0.000", "1.051", "1.000"}, Apply(ui, .LevelBaroZerosRadioButton))
                           ' An absolute probe's fixed offset is 1013 mbar: 85.07 gives 0.867 m.
                           Assert.Equal({"0.867", "-0.133", "0.918", "0.867"}, Apply(ui, .LevelBaroOffsetRadioButton))
                       End With
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub BaroFileCoversTheSelectedRowsOnly()
        ' Every ProbeStandIn serves the one ProbeStandIn.Port, so the baro probe is uploaded and
        ' saved in one run, and the water probe is uploaded in a second.
        Dim baroFile As String = DataTabTests.TempFile(".llb")
        Using baro As New ProbeStandIn("10000010", "A001", "2026-12-01 10:00:00,1000.00,3.99" & vbLf & "2026-12-01 11:00:00,1010.00,3.99" & vbLf)
            Ui.Run(Sub(ui)
                       DataTabTests.Upload(ui, ui.Form.BaroDataUploadButton)
                       ui.Answer("Save", baroFile)
                       ui.Click(ui.Form.BaroSaveFileButton)
                   End Sub)
        End Using
        Using water As New ProbeStandIn("12345670", "A010", "2026-12-01 10:00:00,1098.07,3.99" & vbLf & "2026-12-01 10:30:00,1000.00,3.99" & vbLf &
                                                            "2026-12-01 11:00:00,1103.07,3.99" & vbLf & "2026-12-01 18:00:00,1098.07,3.99" & vbLf)
            Ui.Run(Sub(ui)
                       ui.Answer("Open", baroFile)
                       ui.Click(ui.Form.BaroOpenFileButton)
                       DataTabTests.Upload(ui, ui.Form.WaterDataUploadButton)
                       ' 18:00 is more than 6 hours after the last baro reading.
                       ui.Answer("OK")
                       Apply(ui, ui.Form.LevelBaroFileRadioButton)
                       Assert.StartsWith("The time period of the logged baro data does not completely cover", ui.Messages.Single())
                       ' Rows 0 to 2 span 10:00 to 11:00, inside the baro log; the queued Selected
                       ' Data answer limits the correction to them, so three levels come back.
                       For i As Integer = 0 To 2
                           ui.Form.WaterDataGrid.Rows(i).Selected = True
                       Next
                       ' Each level is water pressure less the baro at the same time, over
                       ' 98.0665: 98.07 gives 1.000, -5 gives -0.051 and 93.07 gives 0.949 m.
                       ui.Answer("Selected Data")
                       ' Baro 1000 at 10:00, 1005 at 10:30 and 1010 at 11:00.
                       Assert.Equal({"1.000", "-0.051", "0.949"}, Apply(ui, ui.Form.LevelBaroFileRadioButton))
                   End Sub)
        End Using
        File.Delete(baroFile)
    End Sub

    <Fact>
    Public Sub DensityLevelOffsetAndAveraging()
        Using water As New ProbeStandIn("12345670", "G003", Gauge)
            Ui.Run(Sub(ui)
                       DataTabTests.Upload(ui, ui.Form.WaterDataUploadButton)
                       With ui.Form
                           ' Salinity 35 at 3.99 C: 1000 + 0.809343 * 35 - 0.005342 * 207.06 +
                           ' 0.00048314 * 1225 = 1027.81 kg/m3.
                           .LevelSalVal.Value = 35
                           ' Level is pressure in Pa over density times 9.80665: 109807 / (1027.81
                           ' × 9.80665) = 10.894 m.
                           Assert.Equal({"10.894", "9.921", "10.944"}, Apply(ui, .LevelDensitySalRadioButton))
                           ' 53.087 mS/cm is sea water: salinity 34.9997.
                           .LevelECVal.Value = 53.087D
                           ' The EC-derived salinity is close enough to 35 that every level
                           ' matches to three decimals.
                           Assert.Equal({"10.894", "9.921", "10.944"}, Apply(ui, .LevelDensityECRadioButton))
                           .LevelOffsetCheckBox.Checked = True
                           .LevelOffsetVal.Value = 0.5D
                           ' At 3.99 C temperature alone gives 1000 kg/m3, so the 0.5 m offset is
                           ' simply added: 11.197 + 0.5 = 11.697.
                           Assert.Equal({"11.697", "10.697", "11.748"}, Apply(ui, .LevelDensityTempRadioButton))
                           .LevelOffsetCheckBox.Checked = False
                           ' Three records: each with its neighbours, the ends counted twice.
                           .LevelAverageCheckBox.Checked = True
                           .LevelAverageCount.Value = 3
                           ' With unrounded levels 11.1974, 10.1972 and 11.2481, the first row is
                           ' (11.1974 × 2 + 10.1972) / 3 = 10.864 and the middle (11.1974 +
                           ' 10.1972 + 11.2481) / 3 = 10.881.
                           Assert.Equal({"10.864", "10.881", "10.898"}, Apply(ui, .LevelDensityTempRadioButton))
                       End With
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RealECTakesEachReadingsSalinity()
        Using water As New ProbeStandIn("20000071", "A010", "2026-12-01 10:00:00,1050.00,25.00,53087" & vbLf & "2026-12-01 10:15:00,1050.00,25.00,0" & vbLf)
            Ui.Run(Sub(ui)
                       DataTabTests.Upload(ui, ui.Form.WaterDataUploadButton)
                       ' Both readings carry their own EC, 53087 and 0, so density follows each
                       ' reading and the manual density choices are disabled.
                       Assert.False(ui.Form.LevelDensityGroupBox.Enabled)
                       ' At 25 C sea water is 1023.370 kg/m3 and fresh water 997.075.
                       Assert.Equal({"10.463", "10.738"}, Apply(ui, ui.Form.LevelBaroNoneRadioButton))
                       ' Column 4 shows the salinity row 0 used, 35, which makes 105000 Pa /
                       ' (1023.370 × 9.80665) = 10.463 m.
                       Assert.Equal("35", CStr(ui.Form.LevelDataGrid.Rows(0).Cells(4).FormattedValue))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub LevelExportsAskWhenCorrectionsAreNotApplied()
        Dim sheet As String = DataTabTests.TempFile(".tab")
        Dim chart As String = DataTabTests.TempFile(".png")
        Using water As New ProbeStandIn("12345670", "G003", Gauge)
            Ui.Run(Sub(ui)
                       DataTabTests.Upload(ui, ui.Form.WaterDataUploadButton)
                       ' Corrections are applied once and then changed by checking the offset
                       ' without applying, so each export below asks whether to go on.
                       Apply(ui, ui.Form.LevelBaroNoneRadioButton)
                       ui.Form.LevelOffsetCheckBox.Checked = True
                       ' No stops the sheet export before any save dialog, so the file is never
                       ' written.
                       ui.Answer("No")
                       ui.Click(ui.Form.LevelExportSheetButton)
                       Assert.False(File.Exists(sheet))
                       ' Yes goes on; OK then dismisses the position-data notice, which ends that
                       ' export.
                       ui.Answer("Yes")
                       ui.Answer("OK")
                       ui.Click(ui.Form.LevelExportGoogleButton)
                       Assert.StartsWith("No Position Data.", ui.Messages.Last())
                       ui.Answer("Yes")
                       ui.Answer("Save", sheet)
                       ui.Click(ui.Form.LevelExportSheetButton)
                       ui.Answer("Save", chart)
                       ui.Click(ui.Form.LevelExportChartButton)
                       Assert.Equal(4, ui.Messages.Count)
                       ' Four dialogs in all: the chart export adds none, and every one but the
                       ' third, the position notice, is the corrections question.
                       Assert.All(ui.Messages.Where(Function(m, i) i <> 2), Sub(m) Assert.StartsWith("Corrections have not yet been applied.", m))
                   End Sub)
        End Using
        ' The last sheet row is 10:30 with 11.248 m, the level as last applied, without the offset
        ' checked afterwards.
        Assert.Equal("12/01/2026 10:30:00.0" & vbTab & "11.248" & vbTab & "3.99" & vbTab & "0" & vbTab & "0" & vbTab, File.ReadAllLines(sheet).Last())
        Assert.True(New FileInfo(chart).Length > 0)
        File.Delete(sheet)
        File.Delete(chart)
    End Sub

End Class
