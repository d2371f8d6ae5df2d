' Stand-in for a LeveLine level/baro probe (a device), for tests and tries without hardware.
' This file holds one logged reading, its binary log entry layout and the CSV loader.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO

''' <summary>
''' One reading of the probe: a log memory entry, and also a source of live readings.
''' </summary>
Public Class LogRecord
    Public Const EntrySize As Integer = 14      ' flags, time (7 bytes), pressure Int32, temperature Int16
    Public Const ECEntrySize As Integer = 18    ' the same plus EC Int32

    Public Time As DateTime
    Public Pressure As Double       ' mbar
    Public Temperature As Double    ' degC
    Public EC As Double             ' uS/cm, 0 when the CSV has none
    Public IsEvent As Boolean

    ''' <summary>
    ''' Writes this reading as a log entry at pos: flags (bit 0 measurement, bit 1 event), hour,
    ''' minute, second, tenths, day, month, year - 2000, pressure in 0.01 mbar and temperature
    ''' in 0.01 degC, little-endian; withEC appends EC in uS/cm.
    ''' </summary>
    Public Sub Encode(buffer As Byte(), pos As Integer, withEC As Boolean)
        buffer(pos) = CByte(If(IsEvent, 3, 1))
        buffer(pos + 1) = CByte(Time.Hour)
        buffer(pos + 2) = CByte(Time.Minute)
        buffer(pos + 3) = CByte(Time.Second)
        buffer(pos + 4) = CByte(Time.Millisecond \ 100)
        buffer(pos + 5) = CByte(Time.Day)
        buffer(pos + 6) = CByte(Time.Month)
        buffer(pos + 7) = CByte(Time.Year - 2000)
        PutLittleEndian(buffer, pos + 8, Scaled(Pressure, 100, Integer.MinValue, Integer.MaxValue), 4)
        PutLittleEndian(buffer, pos + 12, Scaled(Temperature, 100, Short.MinValue, Short.MaxValue), 2)
        If withEC Then PutLittleEndian(buffer, pos + 14, Scaled(EC, 1, Integer.MinValue, Integer.MaxValue), 4)
    End Sub

    ''' <summary>
    ''' value * factor, rounded half away from zero and kept within min..max.
    ''' </summary>
    Public Shared Function Scaled(value As Double, factor As Double, min As Long, max As Long) As Long
        Dim n As Double = Math.Round(value * factor, MidpointRounding.AwayFromZero)
        Return CLng(Math.Max(min, Math.Min(max, n)))
    End Function

    Private Shared Sub PutLittleEndian(buffer As Byte(), pos As Integer, value As Long, count As Integer)
        For i As Integer = 0 To count - 1
            buffer(pos + i) = CByte((value >> (8 * i)) And &HFF)
        Next
    End Sub

    ''' <summary>
    ''' Reads lines "time,pressure,temperature[,EC][,E]". time is "yyyy-MM-dd HH:mm:ss" with
    ''' optional ".f" tenths; numbers use the invariant culture; a last field "E" marks an event.
    ''' A first line that does not start with a digit is a header; empty lines are skipped.
    ''' hasEC tells whether any line gave an EC value. Throws InvalidDataException on bad lines.
    ''' </summary>
    Public Shared Function LoadCsv(path As String, ByRef hasEC As Boolean) As List(Of LogRecord)
        Dim records As New List(Of LogRecord)
        Dim timeFormats() As String = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.f"}
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim lines() As String = File.ReadAllLines(path)
        Dim firstLine As Boolean = True
        hasEC = False

        For lineNr As Integer = 1 To lines.Length
            Dim line As String = lines(lineNr - 1).Trim()
            If line.Length = 0 Then Continue For
            Dim fields As New List(Of String)
            For Each f As String In line.Split(","c)
                fields.Add(f.Trim())
            Next

            Dim rec As New LogRecord
            If Not DateTime.TryParseExact(fields(0), timeFormats, inv, DateTimeStyles.None, rec.Time) Then
                Dim isHeader As Boolean = firstLine AndAlso Not (fields(0).Length > 0 AndAlso Char.IsDigit(fields(0)(0)))
                If isHeader Then firstLine = False : Continue For
                Throw New InvalidDataException($"{path} line {lineNr}: bad time ""{fields(0)}""")
            End If
            firstLine = False
            If rec.Time.Year < 2000 OrElse rec.Time.Year > 2255 Then
                Throw New InvalidDataException($"{path} line {lineNr}: year must be 2000..2255")
            End If

            If fields.Count > 3 AndAlso fields(fields.Count - 1).ToUpperInvariant() = "E" Then
                rec.IsEvent = True
                fields.RemoveAt(fields.Count - 1)
            End If
            If fields.Count < 3 OrElse fields.Count > 4 OrElse
               Not Double.TryParse(fields(1), NumberStyles.Float, inv, rec.Pressure) OrElse
               Not Double.TryParse(fields(2), NumberStyles.Float, inv, rec.Temperature) Then
                Throw New InvalidDataException($"{path} line {lineNr}: expected time,pressure,temperature[,EC][,E]")
            End If
            If fields.Count = 4 AndAlso fields(3).Length > 0 Then
                If Not Double.TryParse(fields(3), NumberStyles.Float, inv, rec.EC) Then
                    Throw New InvalidDataException($"{path} line {lineNr}: bad EC ""{fields(3)}""")
                End If
                hasEC = True
            End If
            records.Add(rec)
        Next

        If records.Count = 0 Then Throw New InvalidDataException($"{path}: no readings")
        Return records
    End Function
End Class
