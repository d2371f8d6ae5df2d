''' <summary>
''' Every field type must stay serializable and be one of PressLogBinder's types, and SiteInfo and
''' PressEntry are marked as such.
''' </summary>
<Serializable()> _
Public Class PressLog
    Public IsGauge As Boolean
    Public Site As New SiteInfo()

    Public Entries As New System.Collections.Generic.List(Of PressEntry)()

End Class

''' <summary>
''' Lets a data file bring back only the types that a saved PressLog is made of; any other type
''' is refused as an invalid file before it is made.
''' </summary>
Public Class PressLogBinder
    Inherits System.Runtime.Serialization.SerializationBinder

    Private Shared ReadOnly LogTypes As Type() = {GetType(String), GetType(PressLog), GetType(SiteInfo), GetType(PressEntry),
                                                  GetType(List(Of PressEntry)), GetType(PressEntry()), GetType(Integer?)}

    Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
        For Each logType As Type In LogTypes
            If logType.FullName = typeName Then Return logType
        Next
        Throw New System.Runtime.Serialization.SerializationException("Not a type of a data file: " & typeName)
    End Function

End Class
