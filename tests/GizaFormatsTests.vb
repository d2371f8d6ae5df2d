Imports System.IO
Imports System.Xml.Linq
Imports System.Xml.Serialization

Public Class GizaFormatsTests

    ''' <summary>
    ''' Built once and shared by Read and the write step, so both directions of the round trip use
    ''' the same element and attribute mapping.
    ''' </summary>
    Private Shared ReadOnly Serializer As New XmlSerializer(GetType(GizaFormats))

    Private Shared Function Read(xml As String) As GizaFormats
        Using reader As New StringReader(xml)
            Return CType(Serializer.Deserialize(reader), GizaFormats)
        End Using
    End Function

    ''' <summary>
    ''' Each field is joined with "|" into one string, so a single array comparison checks field
    ''' order and every value. For example, the first CSV field becomes "1|F1|Time|Logged". The
    ''' CSVFormatV1 fields come back as CSVFields and the Company fields as SiteInfoFields.
    ''' </summary>
    Private Shared Sub AssertFormats(formats As GizaFormats)
        Assert.Equal({"1|F1|Time|Logged", "2|F3|Level|LevelEvent"},
                     formats.CSVFields.Select(Function(f) f.Index & "|" & f.Format & "|" & f.Name & "|" & f.EventName).ToArray())
        Assert.Equal({"1|SerNr|SerialNumber", "2|Ident|SiteName"},
                     formats.SiteInfoFields.Select(Function(f) f.Index & "|" & f.LeveLinkName & "|" & f.GizaName).ToArray())
    End Sub

    <Fact>
    Public Sub FormatsDocumentIsReadAndWrittenInTheSameShape()
        ' Index and Format are attributes here, while the names are child elements; the written
        ' document must keep that same split.
        Dim xml As String =
            "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<Formats>" &
            "<CSVFormatV1>" &
            "<Field Index=""1"" Format=""F1""><Name>Time</Name><EventName>Logged</EventName></Field>" &
            "<Field Index=""2"" Format=""F3""><Name>Level</Name><EventName>LevelEvent</EventName></Field>" &
            "</CSVFormatV1>" &
            "<Company>" &
            "<Field Index=""1""><LeveLinkName>SerNr</LeveLinkName><GizaName>SerialNumber</GizaName></Field>" &
            "<Field Index=""2""><LeveLinkName>Ident</LeveLinkName><GizaName>SiteName</GizaName></Field>" &
            "</Company>" &
            "</Formats>"
        Dim formats As GizaFormats = Read(xml)
        AssertFormats(formats)

        Dim written As String
        Using writer As New StringWriter()
            Serializer.Serialize(writer, formats)
            written = writer.ToString()
        End Using
        ' The output is checked by element and attribute names rather than as text, so the XML
        ' declaration, indentation and any namespace declarations the serializer adds do not
        ' matter.
        Dim doc As XDocument = XDocument.Parse(written)
        Assert.Equal("Formats", doc.Root.Name.LocalName)
        Assert.Equal({"1", "2"}, doc.Root.Element("CSVFormatV1").Elements("Field").Select(Function(f) f.Attribute("Index").Value).ToArray())
        Assert.Equal({"SerNr", "Ident"}, doc.Root.Element("Company").Elements("Field").Select(Function(f) f.Element("LeveLinkName").Value).ToArray())
        ' Reading the serializer's own output must give the same values again.
        AssertFormats(Read(written))
    End Sub

End Class
