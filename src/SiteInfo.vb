''' <summary>
''' Identity and optional position of a site, stored with a PressLog; values that are not set stay
''' null.
''' </summary>
<Serializable()> _
Public Class SiteInfo
    Public SerNr As String
    Public Ident As String

    Public Lat As Integer?
    Public Lon As Integer?
    Public Alt As Integer?
End Class
