''' <summary>
''' Every field type must stay serializable, and SiteInfo and PressEntry are marked as such.
''' </summary>
<Serializable()> _
Public Class PressLog
    Public IsGauge As Boolean
    Public Site As New SiteInfo()

    Public Entries As New System.Collections.Generic.List(Of PressEntry)()

End Class
