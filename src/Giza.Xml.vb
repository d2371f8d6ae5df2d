' Maps a "Formats" XML document for XmlSerializer: the root holds a CSVFormatV1 list and a Company
' list, and each item in either list is read and written as a Field element.
Imports System.Xml.Serialization

<Serializable()> _
<XmlRoot("Formats")> _
Public Class GizaFormats
    <XmlArray("CSVFormatV1"), XmlArrayItem("Field", GetType(CSVField))> Public CSVFields As List(Of CSVField)
    <XmlArray("Company"), XmlArrayItem("Field", GetType(SiteInfoField))> Public SiteInfoFields As List(Of SiteInfoField)
End Class

Public Class CSVField
    ''' <summary>
    ''' Kept as a string, so the serializer does no numeric check on it.
    ''' </summary>
    <XmlAttribute()> Public Index As String
    <XmlAttribute()> Public Format As String
    <XmlElement()> Public Name As String
    <XmlElement()> Public EventName As String
End Class

Public Class SiteInfoField
    <XmlAttribute()> Public Index As String
    <XmlElement()> Public LeveLinkName As String
    <XmlElement()> Public GizaName As String
End Class
