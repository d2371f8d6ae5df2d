' Stand-in for Windows Management Instrumentation under Mono: one WMI object (here a
' Win32_PnPEntity) whose properties are read by name, as in usb("Name").

Imports System.Collections.Generic

Namespace System.Management

  Public Class ManagementObject

    Private ReadOnly Values As Dictionary(Of String, Object)

    Friend Sub New(properties As Dictionary(Of String, Object))
      Values = properties
    End Sub

    ' Property names are case-insensitive, as in WMI.
    Default Public ReadOnly Property Item(propertyName As String) As Object
      Get
        Dim value As Object = Nothing
        If Not Values.TryGetValue(propertyName, value) Then
          Throw New KeyNotFoundException("Not found: property " & propertyName)
        End If
        Return value
      End Get
    End Property

  End Class

End Namespace
