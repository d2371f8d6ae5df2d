Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The Baro and Water tabs' jobs, each started from its button against the probe stand-in.
''' </summary>
Public Class DataTabTests

    ' Ten baro readings, a quarter of an hour apart, so the upload takes a full and a part block.
    Private Shared ReadOnly Baro As String = String.Concat(Enumerable.Range(0, 10).Select(
        Function(i) String.Format("2026-12-01 {0:00}:{1:00}:00,{2}.00,{3:0.00}", 10 + i \ 4, (i Mod 4) * 15, 1000 + i, 10 + i / 10) & vbLf))
    ' Enough readings for an upload to be stopped halfway.
    Private Shared ReadOnly Many As String = String.Concat(Enumerable.Range(0, 40000).Select(
        Function(i) New DateTime(2026, 12, 1).AddSeconds(i).ToString("yyyy-MM-dd HH:mm:ss") & ",1000.00,10.00" & vbLf))
    ''' <summary>
    ''' The first reading is 53087 uS/cm at 25 C. The second is at ten and a half seconds, at 15 C,
    ''' with an E field, which checks tenths of a second and events in the grid.
    ''' </summary>
    Private Const EC As String = "2026-12-01 10:00:00,1098.07,25.00,53087" & vbLf & "2026-12-01 10:00:10.5,1099.00,15.00,1000,E" & vbLf

    ''' <summary>
    ''' A new GUID in the temp folder gives each call its own file name.
    ''' </summary>
    Friend Shared Function TempFile(extension As String) As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & extension)
    End Function

    ''' <summary>Clicks an upload button and waits until the upload has ended.</summary>
    Friend Shared Sub Upload(ui As Ui, button As Button)
        ui.Click(button)
        ' The tests below also use this wait after an upload that failed or was aborted.
        ui.WaitFor(Function() ui.Form.SetupConnectButton.Enabled)
    End Sub

    Private Shared Function Cells(grid As DataGridView, row As Integer) As String()
        ' FormattedValue gives each cell as the grid shows it, in the units currently chosen.
        Return grid.Rows(row).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue)).ToArray()
    End Function

    <Fact>
    Public Sub UploadBaroDataFillsGridAndChart()
        Using probe As New ProbeStandIn("10000010", "A001", Baro)
            Ui.Run(Sub(ui)
                       Upload(ui, ui.Form.BaroDataUploadButton)
                       Assert.Empty(ui.Messages)
                       Assert.Equal(10, ui.Form.BaroDataGrid.Rows.Count)
                       ' Row 9 is i = 9: hour 10 + 9 \ 4 = 12, minute (9 Mod 4) * 15 = 15,
                       ' pressure 1000 + 9 = 1009 mbar, and temperature 10 + 9 / 10 = 10.9 C.
                       Assert.Equal({"12/01/2026", "12:15:00.0", "1009.0", "10.90"}, Cells(ui.Form.BaroDataGrid, 9))
                       Assert.Equal("Uploaded 10 of 10 records", ui.Form.BaroUploadProgressText.Text)
                       ' Series 1 carries the pressures, one point per reading, the last at 1009
                       ' mbar.
                       Assert.Equal(10, ui.Form.BaroDataChart.Series(1).Points.Count)
                       Assert.Equal(1009.0, ui.Form.BaroDataChart.Series(1).Points(9).YValues(0))
                       Assert.True(ui.Form.BaroSaveFileButton.Enabled)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UploadECWaterDataShowsSalinityAndConductivity()
        Using probe As New ProbeStandIn("20000071", "A010", EC)
            Ui.Run(Sub(ui)
                       Upload(ui, ui.Form.WaterDataUploadButton)
                       Assert.Empty(ui.Messages)
                       ' Sea water gives 35 PSU; 1000 uS/cm at 15 C is 1236 uS/cm at 25 C, which
                       ' is 0.0232843 of sea water: 0.012 - 0.033174 + 0.589752 + 0.048930 - 0.003513
                       ' + 0.000214 = 0.61 PSU.
                       Assert.Equal({"12/01/2026", "10:00:00.0", "1098.1", "25.00", "35", "53087", ""}, Cells(ui.Form.WaterDataGrid, 0))
                       ' The second reading's E field shows as Z in the last column.
                       Assert.Equal({"12/01/2026", "10:00:10.5", "1099.0", "15.00", "0.61", "1236", "Z"}, Cells(ui.Form.WaterDataGrid, 1))
                       ' Series 2 has one point for each of the two EC readings.
                       Assert.Equal(2, ui.Form.WaterDataChart.Series(2).Points.Count)
                       Assert.True(ui.Form.LevelApplyButton.Enabled)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UploadRefusesTheOtherKindOfProbeAndAnEmptyLog()
        ' A 12345670 G003 probe holds water level data, so the baro upload is refused with a
        ' single message.
        Using probe As New ProbeStandIn("12345670", "G003", Baro)
            Ui.Run(Sub(ui)
                       ' Each Answer is given before the action that raises the prompt it answers,
                       ' in the order the prompts come.
                       ui.Answer("OK")
                       Upload(ui, ui.Form.BaroDataUploadButton)
                       Assert.StartsWith("The data you are attempting to upload is water level data.", ui.Messages.Single())
                       ' Emptied on the Setup tab first.
                       ui.Click(ui.Form.SetupConnectButton)
                       ui.Answer("OK")
                       ui.Click(ui.Form.SetupClearMemButton)
                       ' Leaving the Setup tab disconnects, after asking about the settings not sent.
                       ui.Answer("Yes")
                       ui.Answer("OK")
                       Upload(ui, ui.Form.WaterDataUploadButton)
                       ' Messages 0 to 3 match the four answers: the refusal, the one from the
                       ' clear-memory click, the unsent-settings question and the empty-log
                       ' notice.
                       Assert.StartsWith("The Probe's configuration has not been updated.", ui.Messages(2))
                       Assert.Equal("The connected unit does not contain any logged data.", ui.Messages(3))
                       ' The empty-log refusal leaves the port closed.
                       Assert.False(ui.Form.SerPort.IsOpen)
                   End Sub)
        End Using
        ' The reverse case: a baro probe is refused on the Water tab, and the water grid stays
        ' empty.
        Using probe As New ProbeStandIn("10000010", "A001", Baro)
            Ui.Run(Sub(ui)
                       ui.Answer("OK")
                       Upload(ui, ui.Form.WaterDataUploadButton)
                       Assert.StartsWith("The data you are attempting to upload is baro data.", ui.Messages.Single())
                       Assert.Equal(0, ui.Form.WaterDataGrid.Rows.Count)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UploadThatLosesTheProbeReportsACommunicationError()
        ' The probe is not in a Using block, since it is disposed halfway through the upload.
        Dim probe As New ProbeStandIn("10000010", "A001", Many)
        Ui.Run(Sub(ui)
                   ui.Answer("OK")
                   ui.Click(ui.Form.BaroDataUploadButton)
                   ' Disposing the probe while its 40000 records are still being read cuts the
                   ' link mid-upload.
                   probe.Dispose()
                   ui.WaitFor(Function() ui.Form.SetupConnectButton.Enabled)
                   Assert.Equal("An error occurred while trying to communicate with the Meter/Probe.", ui.Messages.Single())
                   ' Anything from none to all but one of the 40000 records, depending on how far
                   ' the upload got.
                   Assert.InRange(ui.Form.BaroDataGrid.Rows.Count, 0, 39999)
               End Sub)
    End Sub

    <Fact>
    Public Sub AbortStopsTheUploadWithTheRecordsReadSoFar()
        Using probe As New ProbeStandIn("10000010", "A001", Many)
            Ui.Run(Sub(ui)
                       ui.Click(ui.Form.BaroDataUploadButton)
                       ' Yes is given for the abort confirmation before the abort click.
                       ui.Answer("Yes")
                       ui.Click(ui.Form.BaroUploadAbortButton)
                       ui.WaitFor(Function() ui.Form.SetupConnectButton.Enabled)
                       Assert.Equal({"Are you sure you want to abort the data upload?"}, ui.Messages)
                       Assert.InRange(ui.Form.BaroDataGrid.Rows.Count, 0, 39999)
                       ' The grid and the chart hold the same records, those read before the
                       ' abort.
                       Assert.Equal(ui.Form.BaroDataGrid.Rows.Count, ui.Form.BaroDataChart.Series(1).Points.Count)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UploadStatusShowsSiteAndStatusOnly()
        Using probe As New ProbeStandIn("10000010", "A001", Baro)
            Ui.Run(Sub(ui)
                       Upload(ui, ui.Form.BaroStatusUploadButton)
                       Assert.Equal("10000010", ui.Form.BaroSerNrVal.Text)
                       Assert.Equal("10", ui.Form.BaroLogCountVal.Text)
                       Assert.Equal("87.5%", ui.Form.BaroBattLifeVal.Text)
                       ' A status upload fills the serial, log count and battery fields, but
                       ' brings no records into the grid.
                       Assert.Equal(0, ui.Form.BaroDataGrid.Rows.Count)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SaveSelectedRowsAndOpenThemAgainAsUploaded()
        Dim file As String = TempFile(".llb")
        Using probe As New ProbeStandIn("10000010", "A001", Baro)
            Ui.Run(Sub(ui)
                       Upload(ui, ui.Form.BaroDataUploadButton)
                       ' Shown in bar and F, saved in mbar and C.
                       ui.Form.SetupPressUnitsVal.SelectedIndex = 1
                       ui.Form.SetupTempUnitsVal.SelectedIndex = 1
                       ' Row 3 is selected before row 2, yet the file reopens them in time order.
                       ui.Form.BaroDataGrid.Rows(3).Selected = True
                       ui.Form.BaroDataGrid.Rows(2).Selected = True
                       ' Selected Data answers the question of what to save; the save dialog then
                       ' gets the temp path.
                       ui.Answer("Selected Data")
                       ui.Answer("Save", file)
                       ui.Click(ui.Form.BaroSaveFileButton)
                       Assert.Equal(file, ui.Form.BaroFileNameVal.Text)
                   End Sub)
        End Using
        ' A fresh run with no probe opens the file.
        Ui.Run(Sub(ui)
                   ui.Answer("Open", file)
                   ui.Click(ui.Form.BaroOpenFileButton)
                   Assert.Equal(2, ui.Form.BaroDataGrid.Rows.Count)
                   ' Row 0 is i = 2: 10:30, 1002 mbar = 1.0020 bar, and 10.2 C = 10.2 * 9 / 5 + 32
                   ' = 50.36 F. The bar and F chosen in the first run still apply here.
                   Assert.Equal({"12/01/2026", "10:30:00.0", "1.0020", "50.36"}, Cells(ui.Form.BaroDataGrid, 0))
                   Assert.Equal("10000010", ui.Form.BaroSerNrVal.Text)
                   ui.Form.SetupPressUnitsVal.SelectedIndex = 0
                   ui.Form.SetupTempUnitsVal.SelectedIndex = 0
                   ' Back in mbar and C, row 1 is i = 3: 10:45, 1003.0 mbar, 10.30 C.
                   Assert.Equal({"12/01/2026", "10:45:00.0", "1003.0", "10.30"}, Cells(ui.Form.BaroDataGrid, 1))
               End Sub)
        IO.File.Delete(file)
    End Sub

    ''' <summary>A type that no data file holds; it counts the times a file brings it back.</summary>
    <Serializable>
    Public Class Foreign
        ''' <summary>
        ''' Shared by all instances. It stays 0 unless a file is deserialized into this type.
        ''' </summary>
        Public Shared Restored As Integer

        ''' <summary>
        ''' The formatter calls this once it has rebuilt an instance, so each object restored adds
        ''' one.
        ''' </summary>
        <Runtime.Serialization.OnDeserialized>
        Private Sub Count(context As Runtime.Serialization.StreamingContext)
            Restored += 1
        End Sub
    End Class

    <Fact>
    Public Sub OpenRefusesAFileOfTheOtherKind()
        Dim water As String = TempFile(".llw")
        Dim other As String = TempFile(".llb")
        ' Plain text under a data-file extension, not a serialized file.
        File.WriteAllText(other, "time,pressure")
        ' Files that name their kind but hold another type are refused before it is made.
        Dim foreignFiles As String() = {TempFile(".llb"), TempFile(".llw")}
        For i As Integer = 0 To 1
            Using stream As Stream = File.Create(foreignFiles(i))
                Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                ' Each file starts with the tag for its own extension, LeveLineB for .llb and
                ' LeveLineW for .llw, and is followed by a Foreign object.
                formatter.Serialize(stream, {"LeveLineB", "LeveLineW"}(i))
                formatter.Serialize(stream, New Foreign())
            End Using
        Next
        Using probe As New ProbeStandIn("12345670", "G003", Baro)
            Ui.Run(Sub(ui)
                       ' A water upload from the G003 probe of the ten Baro readings gives the
                       ' water file opened below.
                       Upload(ui, ui.Form.WaterDataUploadButton)
                       ui.Answer("Save", water)
                       ui.Click(ui.Form.WaterSaveFileButton)
                       ui.Answer("Open", water)
                       ui.Answer("OK")
                       ' The opens run in this order: the water file as baro, the text file as
                       ' water, then each foreign file as its own kind. That gives four refusals.
                       ui.Click(ui.Form.BaroOpenFileButton)
                       ui.Answer("Open", other)
                       ui.Answer("OK")
                       ui.Click(ui.Form.WaterOpenFileButton)
                       ui.Answer("Open", foreignFiles(0))
                       ui.Answer("OK")
                       ui.Click(ui.Form.BaroOpenFileButton)
                       ui.Answer("Open", foreignFiles(1))
                       ui.Answer("OK")
                       ui.Click(ui.Form.WaterOpenFileButton)
                       Assert.Equal({"The selected file does not contain valid baro data.",
                                     "The selected file does not contain valid water level data.",
                                     "The selected file does not contain valid baro data.",
                                     "The selected file does not contain valid water level data."}, ui.Messages)
                       ' No Foreign object was built, so each file was refused before its second
                       ' object was read.
                       Assert.Equal(0, Foreign.Restored)
                       Assert.Equal(0, ui.Form.BaroDataGrid.Rows.Count)
                       ' The refusals leave both grids as they were: baro empty, water with its
                       ' ten rows.
                       Assert.Equal(10, ui.Form.WaterDataGrid.Rows.Count)
                   End Sub)
        End Using
        For Each f As String In {water, other}.Concat(foreignFiles)
            File.Delete(f)
        Next
    End Sub

    <Fact>
    Public Sub ExportSpreadsheetWithAndWithoutGridReferences()
        Dim plain As String = TempFile(".tab")
        Dim grids As String = TempFile(".tab")
        Using probe As New ProbeStandIn("10000010", "A001", Baro)
            Ui.Run(Sub(ui)
                       Upload(ui, ui.Form.BaroDataUploadButton)
                       ui.Answer("Save", plain)
                       ui.Click(ui.Form.BaroExportSheetButton)
                       ui.Form.BaroOSGBCheckBox.Checked = True
                       ui.Form.BaroUTMCheckBox.Checked = True
                       ui.Answer("Save", grids)
                       ui.Click(ui.Form.BaroExportSheetButton)
                   End Sub)
        End Using
        Dim lines As String() = File.ReadAllLines(plain)
        Assert.Equal("Site Ident" & vbTab & "Serial number" & vbTab & "Latitude" & vbTab & "Longitude" & vbTab & "Altitude", lines(0))
        Assert.Equal("Date & Time" & vbTab & "Pressure (mbar)" & vbTab & "Temp (C)", lines(3))
        Assert.Equal("12/01/2026 12:15:00.0" & vbTab & "1009.0" & vbTab & "10.90", lines(13))
        Assert.Equal(14, lines.Length)
        lines = File.ReadAllLines(grids)
        ' With both grid boxes checked, two columns are added at the end of the site header and of
        ' its value line.
        Assert.EndsWith(vbTab & "OSGB Grid Ref" & vbTab & "UTM Grid Ref", lines(0))
        Assert.EndsWith(vbTab & "-- --- ---" & vbTab & "--- ------ -------", lines(1))
        File.Delete(plain)
        File.Delete(grids)
    End Sub

    <Fact>
    Public Sub ExportGoogleEarthNeedsAPositionAndGivesECForECProbes()
        Dim kml As String = TempFile(".kml")
        Using probe As New ProbeStandIn("20000071", "A010", EC)
            Ui.Run(Sub(ui)
                       Upload(ui, ui.Form.WaterDataUploadButton)
                       ui.Answer("OK")
                       ui.Click(ui.Form.WaterExportGoogleButton)
                       ' No position has been set yet, so this export is refused.
                       Assert.StartsWith("No Position Data.", ui.Messages.Single())

                       ' On tab 0, Setup, a latitude of 45 and an altitude of 7 are sent, with
                       ' longitude left at 0. The form then goes back to tab 2, and No answers the
                       ' prompt raised on leaving Setup.
                       ui.Form.MainTabControl.SelectedIndex = 0
                       ui.Click(ui.Form.SetupConnectButton)
                       ui.Form.SetupUserSiteLatDeg.Value = 45
                       ui.Form.SetupUserSiteAltVal.Value = 7
                       ui.Click(ui.Form.SetupUpdateSitePosButton)
                       ui.Form.MainTabControl.SelectedIndex = 2
                       ui.Answer("No")
                       Upload(ui, ui.Form.WaterDataUploadButton)
                       ui.Answer("Save", kml)
                       ui.Click(ui.Form.WaterExportGoogleButton)
                       ' A folder that may not be written gives the file error, and the cursor comes back.
                       ui.Answer("Save", "/sys/levelink.kml")
                       ui.Answer("OK")
                       ui.Click(ui.Form.WaterExportGoogleButton)
                       Assert.StartsWith("An error occurred while trying to create the file.", ui.Messages.Last())
                       Assert.Equal(Cursors.Default, ui.Form.Cursor)
                   End Sub)
        End Using
        Dim text As String = File.ReadAllText(kml)
        ' The coordinates are longitude 0, latitude 45 and altitude 7, as set on the Setup tab.
        Assert.Contains("<coordinates>0.0000000,45.0000000,7</coordinates>", text)
        ' The highest pressure is the second reading's 1099.0 mbar. Salinity and conductivity peak
        ' at the first reading: 35 PSU and 53087.
        Assert.Contains("<b>Max:</b> 1099.0 mbar on 12/01/2026 at 10:00:10", text)
        Assert.Contains("<b>-- SALINITY --</b><br><b>Max:</b> 35.00 PSU", text)
        Assert.Contains("<b>-- CONDUCTIVITY --</b><br><b>Max:</b> 53087 uS(25°C)", text)
        File.Delete(kml)
    End Sub

    <Fact>
    Public Sub ExportGoogleEarthOfBaroDataGivesPressureAndTemperature()
        ' The file name holds &, < and >, which XML text only allows escaped.
        Dim kml As String = TempFile(" & <1>.kml")
        Using probe As New ProbeStandIn("10000010", "A001", Baro)
            Ui.Run(Sub(ui)
                       ui.Click(ui.Form.SetupConnectButton)
                       ui.Form.SetupUserSiteIdentVal.Text = "Weir & Mill <2>"
                       ui.Click(ui.Form.SetupUpdateSiteIdentButton)
                       ' South at 45 degrees with 170 degrees of longitude gives -45 and 170 in
                       ' the coordinates.
                       ui.Form.SetupUserSiteLatHemi.SelectedItem = "S"
                       ui.Form.SetupUserSiteLatDeg.Value = 45
                       ui.Form.SetupUserSiteLonDeg.Value = 170
                       ui.Click(ui.Form.SetupUpdateSitePosButton)
                       ui.Answer("Yes")
                       Upload(ui, ui.Form.BaroDataUploadButton)
                       ui.Answer("Save", kml)
                       ui.Click(ui.Form.BaroExportGoogleButton)
                   End Sub)
        End Using
        Dim text As String = File.ReadAllText(kml)
        Assert.Contains("<coordinates>170.0000000,-45.0000000,0</coordinates>", text)
        ' Ten readings from 1000 to 1009 mbar and 10.0 to 10.9 C.
        Assert.Contains("<b>Min:</b> 1000.0 mbar on 12/01/2026 at 10:00:00.0<br><b>Range:</b> 9.0 mbar<br><b>Avg:</b> 1004.5 mbar", text)
        ' The temperature peaks at the last reading, i = 9, at 12:15. The pressure average is
        ' (1000 + 1009) / 2 = 1004.5.
        Assert.Contains("<b>Max:</b> 10.90 °C on 12/01/2026 at 12:15:00.0", text)
        ' The file name and the site ident stay text in the XML.
        Dim document As Xml.Linq.XDocument = Xml.Linq.XDocument.Parse(text)
        Dim kmlName As Xml.Linq.XNamespace = "http://www.opengis.net/kml/2.2"
        ' The description and the placemark name read back as the raw text, so both were escaped
        ' in the file.
        Assert.Equal("File " & kml, document.Root.Element(kmlName + "Document").Element(kmlName + "description").Value)
        Assert.Equal("Weir & Mill <2>", document.Descendants(kmlName + "Placemark").Single().Element(kmlName + "name").Value)
        File.Delete(kml)
    End Sub

    <Fact>
    Public Sub ExportChartImageInEachFormatOfTheFilter()
        Dim files As String() = {".png", ".jpg", ".bmp", ".gif", ".tiff"}.Select(Function(e) TempFile(e)).ToArray()
        Dim emf As String = TempFile(".emf")
        Dim size As Size
        Using probe As New ProbeStandIn("10000010", "A001", Baro)
            Ui.Run(Sub(ui)
                       Upload(ui, ui.Form.BaroDataUploadButton)
                       ' The chart's size is kept so each exported image can be checked against
                       ' it.
                       size = ui.Form.BaroDataChart.Size
                       For Each f As String In files
                           ui.Answer("Save", f)
                           ui.Click(ui.Form.BaroExportChartButton)
                       Next
                       ui.Answer("Save", emf)
                       ui.Click(ui.Form.BaroExportChartButton)
                       Assert.Empty(ui.Messages)
                   End Sub)
        End Using
        ' An 88-byte EMR_HEADER whose bounds are the chart's pixels, then the " EMF" signature.
        Dim header As Byte() = File.ReadAllBytes(emf)
        ' The bounds are inclusive pixel edges, so a chart W pixels wide ends at W - 1.
        Assert.Equal({1, 88, 0, 0, size.Width - 1, size.Height - 1}, Enumerable.Range(0, 6).Select(Function(i) BitConverter.ToInt32(header, i * 4)))
        ' The signature sits at offset 4 + 4 + 16 + 16 = 40, after the record type, the size and
        ' the two rectangles.
        Assert.Equal(" EMF", System.Text.Encoding.ASCII.GetString(header, 40, 4))
        Using image As Image = Image.FromFile(emf)
            Assert.IsType(Of Imaging.Metafile)(image)
        End Using
        File.Delete(emf)
        For Each f As String In files
            Using image As Image = Image.FromFile(f)
                ' Each raster export has the chart's own pixel size.
                Assert.Equal(size, image.Size)
            End Using
            File.Delete(f)
        Next
    End Sub

End Class
