' Stand-in for the charting library for Mono, used in place of Mono's System.Windows.Forms.DataVisualization.
' Chart areas and their axes, cursors and positions. Apart from Name, Position, InnerPlotPosition,
' AxisY.Title and AxisY.TitleFont, which Chart uses to draw, these only hold the values LeveLink sets.

Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property AlignWithChartArea As String = ""
        Public Property AxisX As New Axis()
        Public Property AxisY As New Axis()
        Public Property CursorX As New Cursor()
        Public Property CursorY As New Cursor()
        Public Property Position As New ElementPosition()
        Public Property InnerPlotPosition As New ElementPosition()
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)

        ' Looks an area up by name, as in Chart.ChartAreas("PressChartArea").
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ChartArea
            Get
                For Each area As ChartArea In Me
                    If area.Name = name Then
                        Return area
                    End If
                Next
                Throw New ArgumentException("No chart area named '" & name & "'.", "name")
            End Get
        End Property
    End Class

    ' A position in percent: of the chart for ChartArea.Position, of the area for
    ' ChartArea.InnerPlotPosition. While Auto is True the chart chooses the position itself.
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font = Control.DefaultFont
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public Property LabelStyle As New LabelStyle()
        Public Property MajorGrid As New Grid()
        Public Property ScaleView As New AxisScaleView()
        Public Property ScrollBar As New AxisScrollBar()
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Font As Font = Control.DefaultFont
        Public Property Format As String = ""
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class AxisScaleView
        Public Property MinSize As Double = Double.NaN
        Public Property MinSizeType As DateTimeIntervalType
        Public Property SmallScrollMinSize As Double = 1
        Public Property SmallScrollMinSizeType As DateTimeIntervalType

        ' The stand-in never zooms, so there is no view to reset.
        Public Sub ZoomReset(ByVal numberOfViews As Integer)
        End Sub
    End Class

    Public Class AxisScrollBar
        Public Property Enabled As Boolean = True
    End Class

    Public Class Cursor
        Public Property Interval As Double = 1
        Public Property IntervalType As DateTimeIntervalType
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property LineColor As Color = Color.Red
    End Class

End Namespace
