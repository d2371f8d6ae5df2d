' Exports logged data to files the user picks, and uploads log records from an instrument on a
' background worker. The two KML exports take rows from GetGridRows and compute min, max, average
' and range for each measured column, with the times of the extremes. Each then writes one Google
' Earth placemark at the site position, with those figures in its description. The chart export
' saves the chart as an image whose format follows the chosen file extension, and GetGridData
' returns the whole log or just its selected part. All exports share SaveDialog and set its
' properties again each time. The upload worker fetches records in chunks with retries and appends
' them to UploadData; the progress handler shows the record count reached as text and as the
' progress bar value.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports Cursor = System.Windows.Forms.Cursor

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a one-placemark KML file summarizing the grid's level or pressure column and its
    ''' temperature column. The caller supplies the heading, number format and units for the first
    ''' column, so the same code serves both kinds of log. The steps run in order: check the
    ''' position, choose the rows, ask for a file name, compute statistics under a wait cursor, then
    ''' write the file.
    ''' </summary>
    Private Sub ExportGoogle(ByVal dataGrid As DataGridView, ByVal site As SiteInfo, ByVal prOrLevHeading As String, ByVal prOrLevFormat As String, ByVal prOrLevUnits As String, ByVal fileName As String)

        ' Both coordinates are needed for the placemark's Point; altitude is optional and is
        ' written as 0 when absent.
        If Not site.Lat.HasValue OrElse Not site.Lon.HasValue Then
            MessageBox.Show(GoogleErrMsg, "Export Google Earth File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' The choice dialog only appears when the grid has selected rows; answering Yes exports
        ' just those rows, and any other answer exports every row.
        Dim exportSelection As Integer = 0
        If dataGrid.SelectedRows.Count > 0 AndAlso ExportSelectionDialog.ShowDialog() = DialogResult.Yes Then
            exportSelection = 1
        End If

        ' SaveDialog is shared with the other exports, so every property this export depends on is
        ' set again here instead of relying on what a previous export left.
        With SaveDialog
            .Title = "Export Google Earth File"
            .DefaultExt = "kml"
            .Filter = ("KML files (*.kml)|*.kml|" & "All files (*.*)|*.*")
            .FilterIndex = 1

            ' The suggested name is the given file name without folder or extension, else the
            ' site's Ident, else its serial number; e.g. a log loaded from well7.csv suggests
            ' well7.
            .FileName = If(Not String.IsNullOrEmpty(fileName), Path.GetFileNameWithoutExtension(fileName), If(Not String.IsNullOrEmpty(site.Ident), site.Ident, site.SerNr))

        End With

        ' Cancel returns before the cursor is changed, so nothing needs restoring.
        If SaveDialog.ShowDialog() = DialogResult.Cancel Then
            Return
        End If

        ' With a selection the rows come sorted by grid position, so rows(0) and the last row are
        ' the first and last selected in grid order, not in click order.
        Dim rows As IEnumerable(Of DataGridViewRow) = GetGridRows(dataGrid, exportSelection <> 0)

        Dim oldCursor As Cursor = Cursor
        Cursor = Cursors.WaitCursor

        Dim prOrLevMax As String
        Dim prOrLevMaxTime As Date
        Dim prOrLevMin As String
        Dim prOrLevMinTime As Date
        Dim prOrLevRange As String
        Dim prOrLevAvg As String

        Dim startDateCell As String
        Dim startTimeCell As String
        Dim stopDateCell As String
        Dim stopTimeCell As String

        Dim tempMax As String
        Dim tempMaxTime As Date
        Dim tempMin As String
        Dim tempMinTime As Date
        Dim tempRange As String
        Dim tempAvg As String

        ' Log start and stop are taken from the first and last chosen rows as the grid formats
        ' them, so they follow the grid's display format rather than the culture formats used for
        ' the min and max times below.
        startDateCell = rows(0).Cells(DateColNr).FormattedValue.ToString()
        startTimeCell = rows(0).Cells(TimeColNr).FormattedValue.ToString()
        stopDateCell = rows(rows.Count - 1).Cells(DateColNr).FormattedValue.ToString()
        stopTimeCell = rows(rows.Count - 1).Cells(TimeColNr).FormattedValue.ToString()

        ' Starting min at Double.MaxValue and max at Double.MinValue lets the first row set both;
        ' the averages start at 0 and hold running sums until after the loop.
        Dim prOrLevMinNum As Double = Double.MaxValue
        Dim prOrLevMaxNum As Double = Double.MinValue
        Dim prOrLevAvgNum As Double = 0
        Dim tempMinNum As Double = Double.MaxValue
        Dim tempMaxNum As Double = Double.MinValue
        Dim tempAvgNum As Double = 0

        For Each r As DataGridViewRow In rows
            ' The Object cell value is converted implicitly to Double, so this column must hold
            ' values convertible to a number.
            Dim prOrLev As Double = r.Cells(PrOrLevColNr).Value

            ' Strict comparisons keep the first row that reaches an extreme: if 1.20 appears at
            ' 09:00 and again at 10:00, the min time stays 09:00. The time kept is the Date value
            ' of the date column, whose time part supplies the "at" text in the description.
            If prOrLev < prOrLevMinNum Then
                prOrLevMinNum = prOrLev
                prOrLevMinTime = r.Cells(DateColNr).Value
            End If
            If prOrLev > prOrLevMaxNum Then
                prOrLevMaxNum = prOrLev
                prOrLevMaxTime = r.Cells(DateColNr).Value
            End If
            prOrLevAvgNum += prOrLev

            Dim temperature As Double = r.Cells(TempColNr).Value
            If temperature < tempMinNum Then
                tempMinNum = temperature
                tempMinTime = r.Cells(DateColNr).Value
            End If
            If temperature > tempMaxNum Then
                tempMaxNum = temperature
                tempMaxTime = r.Cells(DateColNr).Value
            End If
            tempAvgNum += temperature

        Next

        ' Sums become means here; e.g. levels 1.0, 2.0 and 4.5 sum to 7.5 and average 2.5 over 3
        ' rows.
        prOrLevAvgNum = prOrLevAvgNum / rows.Count
        tempAvgNum = tempAvgNum / rows.Count

        ' Temperature format and label come from the Units settings, while the first column's
        ' format and units come from the caller.
        Dim tempFormat As String = Units.GetTempUnitsFormat()
        Dim tempUnits As String = Units.GetTempUnitsLabel()

        ' Each figure becomes "number units", and range is max minus min in the same format; e.g.
        ' max 4.5 and min 1.0 with format 0.00 and units m give "3.50 m".
        prOrLevMin = prOrLevMinNum.ToString(prOrLevFormat) & " " & prOrLevUnits
        prOrLevMax = prOrLevMaxNum.ToString(prOrLevFormat) & " " & prOrLevUnits
        prOrLevRange = (prOrLevMaxNum - prOrLevMinNum).ToString(prOrLevFormat) & " " & prOrLevUnits
        prOrLevAvg = prOrLevAvgNum.ToString(prOrLevFormat) & " " & prOrLevUnits
        tempMin = tempMinNum.ToString(tempFormat) & " " & tempUnits
        tempMax = tempMaxNum.ToString(tempFormat) & " " & tempUnits
        tempRange = (tempMaxNum - tempMinNum).ToString(tempFormat) & " " & tempUnits
        tempAvg = tempAvgNum.ToString(tempFormat) & " " & tempUnits

        ' The wait cursor covers only the statistics; the file is written with the previous cursor
        ' back.
        Cursor = oldCursor

        'Prepare to save the file
        Dim sw As StreamWriter = Nothing

        ' The whole document goes out in one Write. The site name and file path pass through
        ' SecurityElement.Escape because they sit in plain XML text. The HTML description sits in
        ' a CDATA section, so its <b> and <br> tags reach Google Earth as markup. Coordinates are
        ' written longitude first, as KML requires, and the stored values are divided by 600000
        ' using the invariant culture so the decimal point is always a dot; e.g. a stored latitude
        ' of 27000000 becomes 45.0000000.
        Try
            ' StreamWriter(path) creates or overwrites the chosen file and writes UTF-8, which
            ' matches the encoding named in the XML declaration.
            sw = New StreamWriter(SaveDialog.FileName)

            'Prepare the KML file
            sw.Write( _
                "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & _
                "<kml xmlns=""http://www.opengis.net/kml/2.2"">" & vbCrLf & _
                "  <Document>" & vbCrLf & _
                "    <name>LeveLine Data</name>" & vbCrLf & _
                "    <open>1</open>" & vbCrLf & _
                "    <description>File " & Security.SecurityElement.Escape(SaveDialog.FileName) & "</description>" & vbCrLf & _
                "    <Style id=""pushpin"">" & vbCrLf & _
                "      <IconStyle>" & vbCrLf & _
                "        <Icon>" & vbCrLf & _
                "          <href>http://maps.google.com/mapfiles/kml/pushpin/ylw-pushpin.png</href>" & vbCrLf & _
                "        </Icon>" & vbCrLf & _
                "      </IconStyle>" & vbCrLf & _
                "    </Style>" & vbCrLf & _
                "    <Folder>" & vbCrLf & _
                "      <name>LeveLine Data</name>" & vbCrLf & _
                "      <visibility>1</visibility>" & vbCrLf & _
                "      <Placemark>" & vbCrLf & _
                "        <name>" & Security.SecurityElement.Escape(site.Ident) & "</name>" & vbCrLf & _
                "        <visibility>1</visibility>" & vbCrLf & _
                "        <description><![CDATA[<b>Log start:</b> " & startDateCell & " at " & startTimeCell & "<br>" & _
                             "<b>Log stop:</b> " & stopDateCell & " at " & stopTimeCell & "<br><br>" & _
                             "<b>" & prOrLevHeading & "</b><br>" & _
                             "<b>Max:</b> " & prOrLevMax & " on " & prOrLevMaxTime.ToString("d") & " at " & prOrLevMaxTime.ToString("HH:mm:ss.f") & "<br>" & _
                             "<b>Min:</b> " & prOrLevMin & " on " & prOrLevMinTime.ToString("d") & " at " & prOrLevMinTime.ToString("HH:mm:ss.f") & "<br>" & _
                             "<b>Range:</b> " & prOrLevRange & "<br>" & _
                             "<b>Avg:</b> " & prOrLevAvg & "<br><br>" & _
                             "<b>-- TEMPERATURE --</b><br>" & _
                             "<b>Max:</b> " & tempMax & " on " & tempMaxTime.ToString("d") & " at " & tempMaxTime.ToString("HH:mm:ss.f") & "<br>" & _
                             "<b>Min:</b> " & tempMin & " on " & tempMinTime.ToString("d") & " at " & tempMinTime.ToString("HH:mm:ss.f") & "<br>" & _
                             "<b>Range:</b> " & tempRange & "<br>" & _
                             "<b>Avg:</b> " & tempAvg & "<br><br>]]>" & vbCrLf & _
                "        </description>" & vbCrLf & _
                "        <styleUrl>#pushpin</styleUrl>" & vbCrLf & _
                "        <Point>" & vbCrLf & _
                "          <coordinates>" & (site.Lon.Value / 600000).ToString("F7", CultureInfo.InvariantCulture) & "," & (site.Lat.Value / 600000).ToString("F7", CultureInfo.InvariantCulture) & "," & If(site.Alt.HasValue, site.Alt.Value, 0).ToString() & "</coordinates>" & vbCrLf & _
                "        </Point>" & vbCrLf & _
                "      </Placemark>" & vbCrLf & _
                "    </Folder>" & vbCrLf & _
                "  </Document>" & vbCrLf & _
                "</kml>" & vbCrLf)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            ' Only these two are reported. Any other exception from opening or writing the file
            ' reaches the caller.
            MessageBox.Show(FileOutputErrMsg, "Export Google Earth File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'Close the file
            If sw IsNot Nothing Then

                ' Dispose flushes and closes the writer whether the write succeeded or failed; a
                ' null writer here means the constructor itself threw.
                sw.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as ExportGoogle, with salinity and conductivity added to the
    ''' statistics, a different document name, and times shown to whole seconds instead of tenths.
    ''' </summary>
    Private Sub ExportGoogleEC(ByVal dataGrid As DataGridView, ByVal site As SiteInfo, ByVal prOrLevHeading As String, ByVal prOrLevFormat As String, ByVal prOrLevUnits As String, ByVal fileName As String)

        If Not site.Lat.HasValue OrElse Not site.Lon.HasValue Then
            MessageBox.Show(GoogleErrMsg, "Export Google Earth File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim exportSelection As Integer = 0
        ' The selection prompt works as in ExportGoogle: it only appears when rows are selected,
        ' and Yes limits the export to them.
        If dataGrid.SelectedRows.Count > 0 AndAlso ExportSelectionDialog.ShowDialog() = DialogResult.Yes Then
            exportSelection = 1
        End If


        With SaveDialog
            .Title = "Export Google Earth File"
            .DefaultExt = "kml"
            .Filter = ("KML files (*.kml)|*.kml|" & "All files (*.*)|*.*")
            .FilterIndex = 1
            ' The suggested file name is chosen by the same fallback as ExportGoogle: the given
            ' file name, then Ident, then the serial number.
            .FileName = If(Not String.IsNullOrEmpty(fileName), Path.GetFileNameWithoutExtension(fileName), If(Not String.IsNullOrEmpty(site.Ident), site.Ident, site.SerNr))
        End With

        If SaveDialog.ShowDialog() = DialogResult.Cancel Then
            Return
        End If

        Dim rows As IEnumerable(Of DataGridViewRow) = GetGridRows(dataGrid, exportSelection <> 0)

        Dim oldCursor As Cursor = Cursor
        ' Unlike ExportGoogle, the wait cursor stays on through the file write and is restored
        ' only at the end of the method.
        Cursor = Cursors.WaitCursor

        Dim prOrLevMax As String
        Dim prOrLevMaxTime As Date
        Dim prOrLevMin As String
        Dim prOrLevMinTime As Date
        Dim prOrLevRange As String
        Dim prOrLevAvg As String

        Dim startDateCell As String
        Dim startTimeCell As String
        Dim stopDateCell As String
        Dim stopTimeCell As String

        Dim tempMax As String
        Dim tempMaxTime As Date
        Dim tempMin As String
        Dim tempMinTime As Date
        Dim tempRange As String
        Dim tempAvg As String

        Dim salinityAvg, salinityMax, salinityMin, salRange As String
        Dim ecMax, ecMin, ecAvg As String
        Dim salMaxTime, salMinTime As Date
        Dim ecMaxTime As Date
        Dim ecMinTime As Date
        Dim condUnits As String

        ' Start and stop again come from the first and last chosen rows in their grid-formatted
        ' form.
        startDateCell = rows(0).Cells(DateColNr).FormattedValue.ToString()
        startTimeCell = rows(0).Cells(TimeColNr).FormattedValue.ToString()
        stopDateCell = rows(rows.Count - 1).Cells(DateColNr).FormattedValue.ToString()
        stopTimeCell = rows(rows.Count - 1).Cells(TimeColNr).FormattedValue.ToString()

        Dim prOrLevMinNum As Double = Double.MaxValue
        Dim prOrLevMaxNum As Double = Double.MinValue
        Dim prOrLevAvgNum As Double = 0
        Dim tempMinNum As Double = Double.MaxValue
        Dim tempMaxNum As Double = Double.MinValue
        Dim tempAvgNum As Double = 0
        ' Salinity and conductivity start their extremes and sums the same way as level and
        ' temperature, so the first row sets every min and max.
        Dim salinityMinNum As Double = Double.MaxValue
        Dim salinityMaxNum As Double = Double.MinValue
        Dim salinityAvgNum As Double = 0
        Dim ecMinNum As Double = Double.MaxValue
        Dim ecMaxNum As Double = Double.MinValue
        Dim ecAvgNum As Double = 0


        For Each r As DataGridViewRow In rows
            Dim prOrLev As Double = r.Cells(PrOrLevColNr).Value

            If prOrLev < prOrLevMinNum Then
                prOrLevMinNum = prOrLev
                prOrLevMinTime = r.Cells(DateColNr).Value
            End If
            If prOrLev > prOrLevMaxNum Then
                prOrLevMaxNum = prOrLev
                prOrLevMaxTime = r.Cells(DateColNr).Value
            End If
            prOrLevAvgNum += prOrLev

            Dim temperature As Double = r.Cells(TempColNr).Value
            If temperature < tempMinNum Then
                tempMinNum = temperature
                tempMinTime = r.Cells(DateColNr).Value
            End If
            If temperature > tempMaxNum Then
                tempMaxNum = temperature
                tempMaxTime = r.Cells(DateColNr).Value
            End If
            tempAvgNum += temperature

            ' Salinity and conductivity are tracked exactly like level and temperature: the first
            ' occurrence wins ties, and the sums feed the averages below.
            Dim salinity As Double = r.Cells(SalColNr).Value
            If salinity < salinityMinNum Then
                salinityMinNum = salinity
                salMinTime = r.Cells(DateColNr).Value
            End If
            If salinity > salinityMaxNum Then
                salinityMaxNum = salinity
                salMaxTime = r.Cells(DateColNr).Value
            End If
            salinityAvgNum += salinity

            Dim ec As Double = r.Cells(ECColNr).Value
            If ec < ecMinNum Then
                ecMinNum = ec
                ecMinTime = r.Cells(DateColNr).Value
            End If
            If ec > ecMaxNum Then
                ecMaxNum = ec
                ecMaxTime = r.Cells(DateColNr).Value
            End If
            ecAvgNum += ec
        Next

        ' All four averages divide by the same row count, since every row contributes one value to
        ' each sum.
        prOrLevAvgNum = prOrLevAvgNum / rows.Count
        tempAvgNum = tempAvgNum / rows.Count
        salinityAvgNum = salinityAvgNum / rows.Count
        ecAvgNum = ecAvgNum / rows.Count

        Dim tempFormat As String = Units.GetTempUnitsFormat()
        Dim tempUnits As String = Units.GetTempUnitsLabel()
        ' Salinity is always labeled PSU. The conductivity label follows the reference chosen in
        ' Setup_EC_REF_Val: indexes 0, 1 and 2 each pick a label, and any other index, including
        ' -1 for no selection, leaves plain uS.
        Dim salinityUnits As String = "PSU"
        condUnits = "uS"
        If Setup_EC_REF_Val.SelectedIndex = 0 Then condUnits = "uS(25°C)"
        If Setup_EC_REF_Val.SelectedIndex = 1 Then condUnits = "uS(20°C)"
        If Setup_EC_REF_Val.SelectedIndex = 2 Then condUnits = "uS(ABS)"


        prOrLevMin = prOrLevMinNum.ToString(prOrLevFormat) & " " & prOrLevUnits
        prOrLevMax = prOrLevMaxNum.ToString(prOrLevFormat) & " " & prOrLevUnits
        prOrLevRange = (prOrLevMaxNum - prOrLevMinNum).ToString(prOrLevFormat) & " " & prOrLevUnits
        prOrLevAvg = prOrLevAvgNum.ToString(prOrLevFormat) & " " & prOrLevUnits
        tempMin = tempMinNum.ToString(tempFormat) & " " & tempUnits
        tempMax = tempMaxNum.ToString(tempFormat) & " " & tempUnits
        tempRange = (tempMaxNum - tempMinNum).ToString(tempFormat) & " " & tempUnits
        tempAvg = tempAvgNum.ToString(tempFormat) & " " & tempUnits
        ' Salinity shows two decimals and conductivity none; e.g. salinity 35.456 gives "35.46
        ' PSU", and conductivity 1234.6 gives "1235" followed by its label.
        salinityMin = salinityMinNum.ToString("#0.00") & " " & salinityUnits
        salinityMax = salinityMaxNum.ToString("#0.00") & " " & salinityUnits
        salRange = (salinityMaxNum - salinityMinNum).ToString("#0.00") & " " & salinityUnits
        salinityAvg = salinityAvgNum.ToString("#0.00") & " " & salinityUnits
        ecMin = ecMinNum.ToString("#0") & " " & condUnits
        ecMax = ecMaxNum.ToString("#0") & " " & condUnits
        Dim ecRange As String = (ecMaxNum - ecMinNum).ToString("#0") & " " & condUnits
        ecAvg = ecAvgNum.ToString("#0") & " " & condUnits

        'Prepare to save the file
        Dim sw As StreamWriter = Nothing

        Try
            ' The file is written the same way as in ExportGoogle, with two more description
            ' sections for salinity and conductivity.
            sw = New StreamWriter(SaveDialog.FileName)

            'Prepare the KML file
            sw.Write( _
                "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & _
                "<kml xmlns=""http://www.opengis.net/kml/2.2"">" & vbCrLf & _
                "  <Document>" & vbCrLf & _
                "    <name>LeveLine CTD Data</name>" & vbCrLf & _
                "    <open>1</open>" & vbCrLf & _
                "    <description>File " & Security.SecurityElement.Escape(SaveDialog.FileName) & "</description>" & vbCrLf & _
                "    <Style id=""pushpin"">" & vbCrLf & _
                "      <IconStyle>" & vbCrLf & _
                "        <Icon>" & vbCrLf & _
                "          <href>http://maps.google.com/mapfiles/kml/pushpin/ylw-pushpin.png</href>" & vbCrLf & _
                "        </Icon>" & vbCrLf & _
                "      </IconStyle>" & vbCrLf & _
                "    </Style>" & vbCrLf & _
                "    <Folder>" & vbCrLf & _
                "      <name>LeveLine Data</name>" & vbCrLf & _
                "      <visibility>1</visibility>" & vbCrLf & _
                "      <Placemark>" & vbCrLf & _
                "        <name>" & Security.SecurityElement.Escape(site.Ident) & "</name>" & vbCrLf & _
                "        <visibility>1</visibility>" & vbCrLf & _
                "        <description><![CDATA[<b>Log start:</b> " & startDateCell & " at " & startTimeCell & "<br>" & _
                             "<b>Log stop:</b> " & stopDateCell & " at " & stopTimeCell & "<br><br>" & _
                             "<b>" & prOrLevHeading & "</b><br>" & _
                             "<b>Max:</b> " & prOrLevMax & " on " & prOrLevMaxTime.ToString("d") & " at " & prOrLevMaxTime.ToString("HH:mm:ss") & "<br>" & _
                             "<b>Min:</b> " & prOrLevMin & " on " & prOrLevMinTime.ToString("d") & " at " & prOrLevMinTime.ToString("HH:mm:ss") & "<br>" & _
                             "<b>Range:</b> " & prOrLevRange & "<br>" & _
                             "<b>Avg:</b> " & prOrLevAvg & "<br><br>" & _
                             "<b>-- TEMPERATURE --</b><br>" & _
                             "<b>Max:</b> " & tempMax & " on " & tempMaxTime.ToString("d") & " at " & tempMaxTime.ToString("HH:mm:ss") & "<br>" & _
                             "<b>Min:</b> " & tempMin & " on " & tempMinTime.ToString("d") & " at " & tempMinTime.ToString("HH:mm:ss") & "<br>" & _
                             "<b>Range:</b> " & tempRange & "<br>" & _
                             "<b>Avg:</b> " & tempAvg & "<br><br>" & _
                             "<b>-- SALINITY --</b><br>" & _
                             "<b>Max:</b> " & salinityMax & " on " & salMaxTime.ToString("d") & " at " & salMaxTime.ToString("HH:mm:ss") & "<br>" & _
                             "<b>Min:</b> " & salinityMin & " on " & salMinTime.ToString("d") & " at " & salMinTime.ToString("HH:mm:ss") & "<br>" & _
                             "<b>Range:</b> " & salRange & "<br>" & _
                             "<b>Avg:</b> " & salinityAvg & "<br><br>" & _
                             "<b>-- CONDUCTIVITY --</b><br>" & _
                             "<b>Max:</b> " & ecMax & " on " & ecMaxTime.ToString("d") & " at " & ecMaxTime.ToString("HH:mm:ss") & "<br>" & _
                             "<b>Min:</b> " & ecMin & " on " & ecMinTime.ToString("d") & " at " & ecMinTime.ToString("HH:mm:ss") & "<br>" & _
                             "<b>Range:</b> " & ecRange & "<br>" & _
                             "<b>Avg:</b> " & ecAvg & "<br><br>]]>" & vbCrLf & _
                "        </description>" & vbCrLf & _
                "        <styleUrl>#pushpin</styleUrl>" & vbCrLf & _
                "        <Point>" & vbCrLf & _
                "          <coordinates>" & (site.Lon.Value / 600000).ToString("F7", CultureInfo.InvariantCulture) & "," & (site.Lat.Value / 600000).ToString("F7", CultureInfo.InvariantCulture) & "," & If(site.Alt.HasValue, site.Alt.Value, 0).ToString() & "</coordinates>" & vbCrLf & _
                "        </Point>" & vbCrLf & _
                "      </Placemark>" & vbCrLf & _
                "    </Folder>" & vbCrLf & _
                "  </Document>" & vbCrLf & _
                "</kml>" & vbCrLf)

        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            MessageBox.Show(FileOutputErrMsg, "Export Google Earth File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'Close the file
            If sw IsNot Nothing Then

                sw.Dispose()
            End If
        End Try

        ' This runs after the Finally block, so the wait cursor covers the whole write.
        Cursor = oldCursor

    End Sub

    ''' <summary>
    ''' Saves the chart as an image file. The user picks the name and type in the dialog, but the
    ''' format actually written is decided by the extension of the chosen name, not by the filter
    ''' index.
    ''' </summary>
    Private Sub ExportChart(ByVal dataChart As Chart, ByVal site As SiteInfo, ByVal fileName As String)
        With SaveDialog
            .Title = "Export Chart Image"
            .DefaultExt = "png"
            ' The filters take indexes 1 to 6 in the order listed; FilterIndex 1 preselects PNG,
            ' matching DefaultExt.
            .Filter = ("PNG image (*.png)|*.png|" & _
                       "JPEG image (*.jpg)|*.jpg|" & _
                       "Windows BMP image (*.bmp)|*.bmp|" & _
                       "GIF image (*.gif)|*.gif|" & _
                       "TIFF image (*.tiff)|*.tiff|" & _
                       "Windows Enhanced Metafile image (*.emf)|*.emf")
            .FilterIndex = 1
            .FileName = If(Not String.IsNullOrEmpty(fileName), Path.GetFileNameWithoutExtension(fileName), If(Not String.IsNullOrEmpty(site.Ident), site.Ident, site.SerNr))
        End With

        ' Cancel returns before the wait cursor is set, so nothing is left to restore.
        If SaveDialog.ShowDialog() = DialogResult.Cancel Then
            Return
        End If

        Dim oldCursor As Cursor = Cursor
        Cursor = Cursors.WaitCursor

        ' extension
        Dim chartFormat As ChartImageFormat

        ' The match ignores case, so ".PNG" is a PNG; any extension not listed leaves chartFormat
        ' at its enum default.
        Select Case Path.GetExtension(SaveDialog.FileName).ToLowerInvariant()
            ' Only these exact spellings match; e.g. "chart.tif" or "chart.jpeg" fall outside the
            ' list.
            Case ".png"
                chartFormat = ChartImageFormat.Png
            Case ".jpg"
                chartFormat = ChartImageFormat.Jpeg
            Case ".bmp"
                chartFormat = ChartImageFormat.Bmp
            Case ".gif"
                chartFormat = ChartImageFormat.Gif
            Case ".tiff"
                chartFormat = ChartImageFormat.Tiff
            Case ".emf"
                chartFormat = ChartImageFormat.Emf
        End Select

        Try
            ' Any exception from SaveImage, not only file errors, becomes the error message, and
            ' Finally restores the cursor in every case.
            dataChart.SaveImage(SaveDialog.FileName, chartFormat)
        Catch ex As Exception
            MessageBox.Show(FileOutputErrMsg, "Export Spreadsheet File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = oldCursor
        End Try
    End Sub

    ''' <summary>
    ''' Returns the log for later processing. When selected is False this is the original PressLog
    ''' itself; otherwise it is a new PressLog built from the entries bound to the selected rows.
    ''' Each selected row must be bound to a PressEntry, or DirectCast throws InvalidCastException.
    ''' </summary>
    Private Function GetGridData(ByVal dataLog As PressLog, ByVal dataGrid As DataGridView, ByVal selected As Boolean) As PressLog
        If selected Then
            Dim selectLog As New PressLog()
            ' IsGauge and Site are carried over so the partial log keeps the same kind and site as
            ' the full one.
            selectLog.IsGauge = dataLog.IsGauge
            selectLog.Site = dataLog.Site
            ' SelectedRows does not follow grid order, so sorting by Index keeps the entries in
            ' time order. The entries behind the rows are carried over as uploaded, in mbar and
            ' degrees C, whatever units the grid shows.
            selectLog.Entries = (From r As DataGridViewRow In dataGrid.SelectedRows
                                 Order By r.Index
                                 Select DirectCast(r.DataBoundItem, PressEntry)).ToList()
            Return selectLog
        Else
            ' No copy is made here, so changes the caller makes to the result also change dataLog.
            Return dataLog
        End If
    End Function

    ''' <summary>
    ''' Gives the rows an export walks through, in grid index order either way. Both results are
    ''' lazy sequences: each use by a caller, such as an index, Count or For Each, enumerates again.
    ''' For a selection, each of those uses sorts the grid's current selection again.
    ''' </summary>
    Private Function GetGridRows(ByVal dataGrid As DataGridView, ByVal selected As Boolean) As IEnumerable(Of DataGridViewRow)
        If selected Then
            Return From r As DataGridViewRow In dataGrid.SelectedRows
                   Order By r.Index
                   Select r
        Else
            ' Cast only changes the element type; every row of the grid is included, in index
            ' order.
            Return dataGrid.Rows.Cast(Of DataGridViewRow)()
        End If
    End Function

    ''' <summary>
    ''' Runs on the BackgroundWorker thread, so it reads and writes no controls. It reports through
    ''' ReportProgress, which needs WorkerReportsProgress enabled, and leaves its outcome in
    ''' e.Result: 0 after the loop ends, 1 when a chunk cannot be read.
    ''' </summary>
    Private Sub GetLogWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles GetLogWorker.DoWork
        Dim worker As BackgroundWorker = DirectCast(sender, BackgroundWorker)
        ' 1 is the failure value; it stays unless control reaches the end of the loop, because the
        ' GoTo paths jump past the line that sets 0.
        e.Result = 1

        Dim entryNr As Integer

        ' Each pass fetches the chunk of 8 records starting at entryNr, so 20 records take passes
        ' at 0, 8 and 16.
        For entryNr = 0 To LogEntryCount - 1 Step LeveLineComms.LogEntriesPerBlock
            'Perform the cancel when needed
            If worker.CancellationPending Then
                ' Cancelling leaves the loop normally, so it still passes the clamp and sets the
                ' result to 0 like a full run, with entryNr at the first chunk not fetched.
                Exit For
            End If

            'Report progress to the main thread
            If ((entryNr Mod 32) = 0) Then
                ' The value passed is a record count, not a percentage, and ProgressChanged uses
                ' it as both text and bar value. It is sent only when entryNr is a multiple of 32,
                ' e.g. at 0, 32 and 64, which limits calls to the UI thread.
                worker.ReportProgress(entryNr)
            End If

            'Get the log chunk
            Dim entries As List(Of PressEntry)

            ' Each chunk gets two attempts: a timeout or invalid response on the first try retries
            ' the same entryNr once, and a second such failure stops the upload. An IOException
            ' stops it at once, without a retry.
            Dim retries As Integer = 2
            While True
                Try
                    ' GetLogEntries receives the chunk's first record number; its exceptions
                    ' decide between retrying and stopping.
                    entries = GetLogEntries(entryNr)
                Catch ex As IOException
                    GoTo UploadDone
                Catch ex As TimeoutException
                    retries -= 1
                    If retries = 0 Then
                        GoTo UploadDone
                    Else
                        Continue While
                    End If
                Catch ex As LeveLineComms.InvalRespException
                    retries -= 1
                    If retries = 0 Then
                        GoTo UploadDone
                    Else
                        Continue While
                    End If
                End Try
                ' This is reached only after GetLogEntries returns, so entries is set when used
                ' below. The chunk is then appended to UploadData, so records accumulate in chunk
                ' order; this method never clears what UploadData already holds.
                Exit While
            End While

            'Add the log chunk to the log list
            UploadData.AddRange(entries)
        Next

        'Make sure the entry number is not too high
        If entryNr > LogEntryCount Then entryNr = LogEntryCount

        'Report output success
        e.Result = 0

UploadDone:
        ' After a full run, entryNr is one step past the last chunk start, e.g. 24 for 20
        ' records, and the clamp above brings it to 20. On an early stop it is the start of the
        ' failed chunk, which is always below LogEntryCount.
        worker.ReportProgress(entryNr)

        'Pause needed if output was successful (to display 100% on the worker thread)
        If CInt(e.Result) = 0 Then
            ' Thread.Sleep blocks only the worker thread, so the UI thread stays free to paint the
            ' last progress update.
            Thread.Sleep(1000)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread for each ReportProgress call. e.ProgressPercentage carries the record
    ''' count from DoWork, so the bar's Maximum must be at least LogEntryCount, because a Value
    ''' above Maximum throws ArgumentOutOfRangeException. The clamp in DoWork keeps the final value
    ''' at LogEntryCount.
    ''' </summary>
    Private Sub GetLogWorker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles GetLogWorker.ProgressChanged
        ' N0 groups thousands according to the current culture; e.g. 1024 of 20000 shows as
        ' "Uploaded 1,024 of 20,000 records" under an English culture.
        UploadProgressText.Text = "Uploaded " & e.ProgressPercentage.ToString("N0") & " of " & LogEntryCount.ToString("N0") & " records"
        UploadProgressBar.Value = e.ProgressPercentage
    End Sub

End Class
