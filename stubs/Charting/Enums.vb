' Stand-in for the charting library for Mono, used in place of Mono's System.Windows.Forms.DataVisualization.
' Only the enumerations and values that LeveLink uses.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartValueType
        Auto
        [Double]
        DateTime
    End Enum

    Public Enum SeriesChartType
        FastLine
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Milliseconds
    End Enum

    Public Enum LabelAutoFitStyles
        None
        WordWrap
    End Enum

    ' Listed in the order MainForm.ExportChart tests them, so the default (an extension it does not
    ' know) is Png.
    Public Enum ChartImageFormat
        Png
        Jpeg
        Bmp
        Gif
        Tiff
        Emf
    End Enum

End Namespace
