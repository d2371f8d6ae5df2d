' Stand-in for Windows Management Instrumentation under Mono, where the real
' ManagementObjectSearcher.Get throws NotImplementedException. It evaluates
'   SELECT * FROM Win32_PnPEntity [WHERE Property = "value" [AND Property = "value"] ...]
' against this machine's serial devices, compared case-insensitively like WQL.
' /dev/ttyUSB* and /dev/ttyACM* (symlinks count) are "USB Serial Port" entities, other
' serial-looking ttys (tty + letters + digits, e.g. /dev/ttyS0, /dev/ttyAMA0) are
' "Communications Port" entities; /dev/tty and the consoles /dev/tty0.. are left out.
' Name is "<Description> (<path>)", for example "USB Serial Port (/dev/ttyUSB0)".
' Status is always "OK" (Mono cannot tell a dangling symlink from a live one).

Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

  Public Class ManagementObjectSearcher

    Private Const Condition As String = "(\w+)\s*=\s*(?:""([^""]*)""|'([^']*)')"
    Private Shared ReadOnly QueryPattern As New Regex("^\s*SELECT\s+\*\s+FROM\s+(\w+)(?:\s+WHERE\s+(.*?))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private Shared ReadOnly WherePattern As New Regex("^\s*" & Condition & "(?:\s+AND\s+" & Condition & ")*\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private Shared ReadOnly ConditionPattern As New Regex(Condition)
    Private Shared ReadOnly SerialName As New Regex("^tty[A-Za-z]+[0-9]+$")
    Private Shared ReadOnly UsbSerialName As New Regex("^tty(USB|ACM)[0-9]+$")

    Private Shared ReadOnly PropertyNames As String() = {"Name", "Caption", "Description", "DeviceID", "Status"}

    Private ReadOnly QueryText As String

    ' The scope (for example "\root\CIMV2") is accepted and not used.
    Public Sub New(scope As String, query As String)
      QueryText = query
    End Sub

    Public Function [Get]() As IEnumerable(Of ManagementObject)
      Dim q As Match = QueryPattern.Match(QueryText)
      If Not q.Success OrElse Not String.Equals(q.Groups(1).Value, "Win32_PnPEntity", StringComparison.OrdinalIgnoreCase) Then
        Throw New NotSupportedException("Query not supported by the WMI stand-in: " & QueryText)
      End If

      ' The WHERE clause as (property, value) pairs, all of which must hold.
      Dim conditions As New List(Of KeyValuePair(Of String, String))()
      If q.Groups(2).Success Then
        If Not WherePattern.IsMatch(q.Groups(2).Value) Then
          Throw New NotSupportedException("WHERE clause not supported by the WMI stand-in: " & q.Groups(2).Value)
        End If
        For Each c As Match In ConditionPattern.Matches(q.Groups(2).Value)
          If Array.FindIndex(PropertyNames, Function(n) String.Equals(n, c.Groups(1).Value, StringComparison.OrdinalIgnoreCase)) < 0 Then
            Throw New ArgumentException("Invalid query: Win32_PnPEntity has no property " & c.Groups(1).Value)
          End If
          Dim value As String = If(c.Groups(2).Success, c.Groups(2).Value, c.Groups(3).Value)
          conditions.Add(New KeyValuePair(Of String, String)(c.Groups(1).Value, value))
        Next
      End If

      Dim result As New List(Of ManagementObject)()
      Dim paths As New List(Of String)(Directory.GetFileSystemEntries("/dev", "tty*"))
      paths.Sort(StringComparer.Ordinal)
      For Each path As String In paths
        Dim entity As Dictionary(Of String, Object) = SerialEntity(path)
        If entity Is Nothing Then Continue For
        Dim matches As Boolean = True
        For Each c As KeyValuePair(Of String, String) In conditions
          If Not String.Equals(CStr(entity(c.Key)), c.Value, StringComparison.OrdinalIgnoreCase) Then matches = False
        Next
        If matches Then result.Add(New ManagementObject(entity))
      Next
      Return result
    End Function

    ' The Win32_PnPEntity properties of a serial tty, or Nothing for a tty that is no serial port.
    Private Shared Function SerialEntity(path As String) As Dictionary(Of String, Object)
      Dim fileName As String = IO.Path.GetFileName(path)
      If Not SerialName.IsMatch(fileName) Then Return Nothing
      Dim description As String = If(UsbSerialName.IsMatch(fileName), "USB Serial Port", "Communications Port")
      ' The keys are those in PropertyNames.
      Dim entity As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
      entity("Name") = description & " (" & path & ")"
      entity("Caption") = entity("Name")
      entity("Description") = description
      entity("DeviceID") = path
      entity("Status") = "OK"
      Return entity
    End Function

  End Class

End Namespace
