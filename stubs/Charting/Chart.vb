' Stand-in for the charting library for Mono, used in place of Mono's System.Windows.Forms.DataVisualization,
' whose Chart throws NotImplementedException in BeginInit, DataBind and SaveImage.
' It binds series to a data source and draws each series as a plain line in its chart area, with
' the area's frame and Y axis title. There are no axis labels, grid lines, cursors or zooming.
' Images are saved through GDI+, except Emf, which libgdiplus can neither encode nor record: that
' is written here as an enhanced metafile holding the same drawing as a bitmap.

Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartAreaCollection()
        Public ReadOnly Property Series As New SeriesCollection()
        ' A BindingSource, or any other IEnumerable, whose items DataBind reads the series values from.
        Public Property DataSource As Object

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ' Refills the points of every series from DataSource: one point per item, X from the item's
        ' XValueMember property (the item's position if it has none), Y from its YValueMembers.
        Public Sub DataBind()
            Dim items As IEnumerable = Nothing
            If DataSource IsNot Nothing Then
                items = TryCast(DataSource, IEnumerable)
                If items Is Nothing Then
                    Throw New ArgumentException("The chart data source must be an IEnumerable.")
                End If
            End If

            For Each s As Series In Series
                s.Points.Clear()
                If items IsNot Nothing Then
                    Dim yNames As String() = s.YValueMembers.Split(","c)
                    Dim index As Integer = 0
                    For Each item As Object In items
                        index += 1
                        Dim x As Double = index
                        If s.XValueMember <> "" Then
                            x = ToDouble(ReadMember(item, s.XValueMember))
                        End If
                        Dim y(yNames.Length - 1) As Double
                        For i As Integer = 0 To yNames.Length - 1
                            y(i) = ToDouble(ReadMember(item, yNames(i).Trim()))
                        Next
                        s.Points.Add(New DataPoint(x, y))
                    Next
                End If
            Next
            Invalidate()
        End Sub

        Private Shared Function ReadMember(ByVal item As Object, ByVal name As String) As Object
            Dim member As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(name, True)
            If member Is Nothing Then
                Throw New ArgumentException("The chart data source item has no property '" & name & "'.")
            End If
            Return member.GetValue(item)
        End Function

        Private Shared Function ToDouble(ByVal value As Object) As Double
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                Return Double.NaN
            ElseIf TypeOf value Is DateTime Then
                Return DirectCast(value, DateTime).ToOADate()
            Else
                Return Convert.ToDouble(value)
            End If
        End Function

        ' Draws the chart into a bitmap the size of the chart and saves it. Errors from the encoder
        ' or the file throw; the caller shows its file error.
        Public Sub SaveImage(ByVal fileName As String, ByVal format As ChartImageFormat)
            Using image As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g As Graphics = Graphics.FromImage(image)
                    g.Clear(BackColor)
                    DrawChart(g, image.Size)
                End Using
                If format = ChartImageFormat.Emf Then
                    SaveEmf(image, fileName)
                Else
                    image.Save(fileName, ToImageFormat(format))
                End If
            End Using
        End Sub

        ' Writes the bitmap as an enhanced metafile of three records: EMR_HEADER, one
        ' EMR_STRETCHDIBITS that draws the bitmap at its own size as a 32-bit bottom-up DIB, and
        ' EMR_EOF. All values are little-endian Int32s unless written as Short; sizes are at 96 dpi.
        Private Shared Sub SaveEmf(ByVal image As Bitmap, ByVal fileName As String)
            Dim w As Integer = image.Width, h As Integer = image.Height
            Dim bits(w * h * 4 - 1) As Byte
            Dim data As BitmapData = image.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            For row As Integer = 0 To h - 1
                Marshal.Copy(IntPtr.Add(data.Scan0, row * data.Stride), bits, (h - 1 - row) * w * 4, w * 4)
            Next
            image.UnlockBits(data)
            Dim stretchSize As Integer = 80 + 40 + bits.Length
            Using out As New BinaryWriter(File.Create(fileName))
                ' EMR_HEADER: type, size, bounds in pixels, frame in 0.01 mm, " EMF", version, file
                ' size, record count, handles, reserved, no description or palette, then a 96 dpi
                ' reference device: 960 pixels in 254 mm each way.
                out.Write(1) : out.Write(88)
                WriteRect(out, w - 1, h - 1)
                WriteRect(out, w * 2540 \ 96 - 1, h * 2540 \ 96 - 1)
                out.Write(&H464D4520) : out.Write(&H10000) : out.Write(88 + stretchSize + 20) : out.Write(3)
                out.Write(CShort(1)) : out.Write(CShort(0))
                out.Write(0) : out.Write(0) : out.Write(0)
                out.Write(960) : out.Write(960) : out.Write(254) : out.Write(254)
                ' EMR_STRETCHDIBITS: type, size, bounds, destination corner, source rectangle, offsets
                ' and sizes of the bitmap header and bits, DIB_RGB_COLORS, SRCCOPY, destination size.
                out.Write(81) : out.Write(stretchSize)
                WriteRect(out, w - 1, h - 1)
                out.Write(0) : out.Write(0)
                out.Write(0) : out.Write(0) : out.Write(w) : out.Write(h)
                out.Write(80) : out.Write(40) : out.Write(120) : out.Write(bits.Length)
                out.Write(0) : out.Write(&HCC0020)
                out.Write(w) : out.Write(h)
                ' BITMAPINFOHEADER: size, width, height, planes, bits per pixel, BI_RGB, image size,
                ' 3780 pixels per metre each way, no colour table.
                out.Write(40) : out.Write(w) : out.Write(h) : out.Write(CShort(1)) : out.Write(CShort(32))
                out.Write(0) : out.Write(bits.Length) : out.Write(3780) : out.Write(3780) : out.Write(0) : out.Write(0)
                out.Write(bits)
                ' EMR_EOF: type, size, no palette, offset to where one would be, size again.
                out.Write(14) : out.Write(20) : out.Write(0) : out.Write(16) : out.Write(20)
            End Using
        End Sub

        ' A RECTL from (0, 0) to (right, bottom), both corners included.
        Private Shared Sub WriteRect(ByVal out As BinaryWriter, ByVal right As Integer, ByVal bottom As Integer)
            out.Write(0) : out.Write(0) : out.Write(right) : out.Write(bottom)
        End Sub

        Private Shared Function ToImageFormat(ByVal format As ChartImageFormat) As ImageFormat
            Select Case format
                Case ChartImageFormat.Jpeg
                    Return ImageFormat.Jpeg
                Case ChartImageFormat.Bmp
                    Return ImageFormat.Bmp
                Case ChartImageFormat.Gif
                    Return ImageFormat.Gif
                Case ChartImageFormat.Tiff
                    Return ImageFormat.Tiff
                Case Else
                    Return ImageFormat.Png
            End Select
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            DrawChart(e.Graphics, ClientSize)
        End Sub

        Private Sub DrawChart(ByVal g As Graphics, ByVal size As Size)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim whole As New RectangleF(0, 0, size.Width, size.Height)
            For i As Integer = 0 To ChartAreas.Count - 1
                Dim area As ChartArea = ChartAreas(i)

                ' Areas placed automatically are stacked one above the other.
                Dim areaRect As RectangleF
                If area.Position.Auto Then
                    Dim height As Single = CSng(size.Height / ChartAreas.Count)
                    areaRect = New RectangleF(0, i * height, size.Width, height)
                Else
                    areaRect = Percent(whole, area.Position)
                End If

                ' Without an inner plot position, leave room on the left for the axis title.
                Dim plotRect As RectangleF
                If area.InnerPlotPosition.Auto Then
                    plotRect = RectangleF.FromLTRB(areaRect.Left + areaRect.Width * 0.08F, areaRect.Top + areaRect.Height * 0.05F,
                                                   areaRect.Right - areaRect.Width * 0.02F, areaRect.Bottom - areaRect.Height * 0.05F)
                Else
                    plotRect = Percent(areaRect, area.InnerPlotPosition)
                End If

                g.DrawRectangle(Pens.Gray, plotRect.X, plotRect.Y, plotRect.Width, plotRect.Height)
                DrawTitle(g, area.AxisY, areaRect.Left, plotRect)
                For Each s As Series In Series
                    If s.ChartArea = area.Name Then
                        DrawSeries(g, s, plotRect)
                    End If
                Next
            Next
        End Sub

        ' The part of outer given by a position in percent of outer.
        Private Shared Function Percent(ByVal outer As RectangleF, ByVal position As ElementPosition) As RectangleF
            Return New RectangleF(outer.X + outer.Width * position.X / 100, outer.Y + outer.Height * position.Y / 100,
                                  outer.Width * position.Width / 100, outer.Height * position.Height / 100)
        End Function

        ' Draws the axis title turned to read upwards, centred between left and the plot.
        Private Shared Sub DrawTitle(ByVal g As Graphics, ByVal axis As Axis, ByVal left As Single, ByVal plotRect As RectangleF)
            If String.IsNullOrEmpty(axis.Title) Then
                Return
            End If
            Dim state As GraphicsState = g.Save()
            g.TranslateTransform((left + plotRect.Left) / 2, plotRect.Top + plotRect.Height / 2)
            g.RotateTransform(-90)
            Using format As New StringFormat()
                format.Alignment = StringAlignment.Center
                format.LineAlignment = StringAlignment.Center
                g.DrawString(axis.Title, axis.TitleFont, Brushes.Black, 0, 0, format)
            End Using
            g.Restore(state)
        End Sub

        ' Draws the points that have a finite X and first Y as a line, scaled so that their
        ' smallest and largest values fill the plot.
        Private Shared Sub DrawSeries(ByVal g As Graphics, ByVal s As Series, ByVal plotRect As RectangleF)
            Dim shown As New List(Of DataPoint)
            Dim minX As Double = Double.MaxValue
            Dim maxX As Double = Double.MinValue
            Dim minY As Double = Double.MaxValue
            Dim maxY As Double = Double.MinValue
            For Each p As DataPoint In s.Points
                If p.YValues.Length > 0 AndAlso IsFinite(p.XValue) AndAlso IsFinite(p.YValues(0)) Then
                    shown.Add(p)
                    minX = Math.Min(minX, p.XValue)
                    maxX = Math.Max(maxX, p.XValue)
                    minY = Math.Min(minY, p.YValues(0))
                    maxY = Math.Max(maxY, p.YValues(0))
                End If
            Next
            If shown.Count = 0 Then
                Return
            End If
            ' A single value is drawn in the middle.
            If maxX = minX Then
                minX -= 1
                maxX += 1
            End If
            If maxY = minY Then
                minY -= 1
                maxY += 1
            End If

            Dim line(shown.Count - 1) As PointF
            For i As Integer = 0 To shown.Count - 1
                line(i) = New PointF(CSng(plotRect.Left + (shown(i).XValue - minX) / (maxX - minX) * plotRect.Width),
                                     CSng(plotRect.Bottom - (shown(i).YValues(0) - minY) / (maxY - minY) * plotRect.Height))
            Next

            Dim lineColor As Color = If(s.Color.IsEmpty, Color.Black, s.Color)
            If line.Length = 1 Then
                Using brush As New SolidBrush(lineColor)
                    g.FillEllipse(brush, line(0).X - s.BorderWidth, line(0).Y - s.BorderWidth, s.BorderWidth * 2, s.BorderWidth * 2)
                End Using
            Else
                Using pen As New Pen(lineColor, s.BorderWidth)
                    g.DrawLines(pen, line)
                End Using
            End If
        End Sub

        Private Shared Function IsFinite(ByVal value As Double) As Boolean
            Return Not Double.IsNaN(value) AndAlso Not Double.IsInfinity(value)
        End Function

    End Class

End Namespace
