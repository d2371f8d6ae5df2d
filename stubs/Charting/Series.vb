' Stand-in for the charting library for Mono, used in place of Mono's System.Windows.Forms.DataVisualization.
' A series and its points. Chart.DataBind fills Points; Chart draws them as a line.

Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Series
        Public Property Name As String = ""
        ' Name of the ChartArea the series is drawn in.
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        ' Property of each data source item that gives X.
        Public Property XValueMember As String = ""
        Public Property XValueType As ChartValueType
        ' Property (or comma separated properties) of each data source item that give the Y values.
        Public Property YValueMembers As String = ""
        Public Property YValueType As ChartValueType
        Public ReadOnly Property Points As New DataPointCollection()
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()

        Public Sub New(ByVal xValue As Double, ByVal yValues As Double())
            Me.XValue = xValue
            Me.YValues = yValues
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
    End Class

End Namespace
