' Stand-in for a LeveLine level/baro probe (a device), for tests and tries without hardware.
' This file keeps the probe's state and answers its SDI-12 and PC protocol commands, as
' src/LeveLineComms.vb sends and checks them. Every reply is built from the state below.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text

Public Class Probe
    Private Const BlockEntries As Integer = 8       ' entries in a "$N" reply
    Private Const NoStart As String = "000000000000"
    ' Latin-1 maps bytes to characters one to one, so frames keep their exact bytes.
    Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    ' Identity, fixed by the command line.
    Private ReadOnly SerialNr As String
    Private ReadOnly Indicator As Char          ' "0" probe, anything else a meter
    Private ReadOnly Firmware As String         ' 3 digits
    Private ReadOnly SensorType As String       ' 4 characters
    Private ReadOnly Model As String            ' 6 characters, SDI-12 identification only
    Private ReadOnly PressCalDate As String     ' DDMMYY, "000000" = not calibrated
    Private ReadOnly TempCalDate As String
    Private ReadOnly BatteryTenths As Integer   ' tenths of a percent
    Private ReadOnly HasEC As Boolean           ' the CSV has an EC column

    ' State changed by commands.
    Public InPcMode As Boolean
    Public Unanswered As String = ""            ' PC command letters that get no reply
    Private ClockOffset As TimeSpan             ' probe clock minus the machine's clock
    Private SiteIdent, SiteLat, SiteLon, SiteAlt As String
    Private LogInterval As Integer              ' tenths of a second
    Private LogStart As DateTime?
    Private LogDuration As Integer              ' hours, 0 = no end
    Private EventInterval As Integer            ' tenths of a second, 0 = off
    Private EventLimits As String               ' pressure 6 digits + temperature 3 digits, tenths
    Private CellConstant As Double = 1.0
    Private ECStandard As Integer = 1413        ' uS/cm
    Private ECCalDate As String = "000000"
    Private ReadOnly Memory As List(Of LogRecord)
    Private ReadOnly LiveReadings As List(Of LogRecord)
    Private NextLive As Integer
    Private LastLive As LogRecord

    Public Sub New(serialNr As String, indicator As Char, firmware As String, sensorType As String,
                   model As String, pressCalDate As String, tempCalDate As String,
                   batteryTenths As Integer, readings As List(Of LogRecord), hasEC As Boolean, pcMode As Boolean)
        Me.SerialNr = serialNr
        Me.Indicator = indicator
        Me.Firmware = firmware
        Me.SensorType = sensorType
        Me.Model = model
        Me.PressCalDate = pressCalDate
        Me.TempCalDate = tempCalDate
        Me.BatteryTenths = batteryTenths
        Me.HasEC = hasEC
        Memory = New List(Of LogRecord)(readings)
        LiveReadings = New List(Of LogRecord)(readings)
        InPcMode = pcMode
        FactoryReset()
    End Sub

    ''' <summary>Settings a "$c" restores; the logged data, clock and EC calibration stay.</summary>
    Private Sub FactoryReset()
        SiteIdent = New String(" "c, 16)
        SiteLat = New String("-"c, 9)
        SiteLon = New String("-"c, 10)
        SiteAlt = New String("-"c, 6)
        LogInterval = 600
        LogStart = Nothing
        LogDuration = 0
        EventInterval = 0
        EventLimits = "000000000"
    End Sub

    Private ReadOnly Property ProbeClock As DateTime
        Get
            Return DateTime.Now + ClockOffset
        End Get
    End Property

    ''' <summary>Logging: a start is set, it has come, and the duration (if any) has not run out.</summary>
    Private ReadOnly Property IsLogging As Boolean
        Get
            If Not LogStart.HasValue Then Return False
            Dim now As DateTime = ProbeClock
            Return LogStart.Value <= now AndAlso
                   (LogDuration = 0 OrElse now < LogStart.Value.AddHours(LogDuration))
        End Get
    End Property

    ''' <summary>EC probes and meters log 18-byte entries, other probes 14.</summary>
    Private ReadOnly Property EntrySize As Integer
        Get
            Return If(HasEC OrElse Indicator <> "0"c, LogRecord.ECEntrySize, LogRecord.EntrySize)
        End Get
    End Property

#Region "SDI-12"

    ''' <summary>
    ''' Answers one SDI-12 command: address ("?" or "0") + body, without the closing "!".
    ''' Returns Nothing for commands the probe does not answer.
    ''' </summary>
    Public Function Sdi12Command(command As String) As Byte()
        If command.Length = 0 OrElse (command(0) <> "?"c AndAlso command(0) <> "0"c) Then Return Nothing
        Select Case command.Substring(1)
            Case ""         ' acknowledge active
                Return Sdi12Reply("")
            Case "I"        ' identification: 30 characters up to and including CR
                Return Sdi12Reply("13DRAREFEN" & Model & Firmware & SerialNr & Indicator)
            Case "XQ0"      ' switch to the PC protocol
                InPcMode = True
                Return Sdi12Reply("")
        End Select
        Return Nothing
    End Function

    Private Shared Function Sdi12Reply(text As String) As Byte()
        Return Latin1.GetBytes("0" & text & vbCr & vbLf)
    End Function

#End Region

#Region "PC protocol"

    ''' <summary>XOR of count bytes from start, the PC protocol checksum.</summary>
    Public Shared Function Checksum(data As Byte(), start As Integer, count As Integer) As Byte
        Dim chk As Byte = 0
        For i As Integer = start To start + count - 1
            chk = chk Xor data(i)
        Next
        Return chk
    End Function

    ''' <summary>
    ''' Answers one PC protocol frame "$" + letter + arguments + "*hh" (without LF). Frames with
    ''' a bad checksum, unknown letters or bad arguments get no reply (Nothing).
    ''' </summary>
    Public Function PcCommand(frame As Byte()) As Byte()
        Dim n As Integer = frame.Length
        If n < 5 OrElse frame(0) <> AscW("$"c) OrElse frame(n - 3) <> AscW("*"c) Then Return Nothing
        Dim given As Integer
        If Not Integer.TryParse(Latin1.GetString(frame, n - 2, 2), NumberStyles.AllowHexSpecifier, CultureInfo.InvariantCulture, given) Then Return Nothing
        If Checksum(frame, 1, n - 4) <> given Then Return Nothing

        Dim letter As Char = ChrW(frame(1))
        If Unanswered.IndexOf(letter) >= 0 Then Return Nothing
        Dim args As String = Latin1.GetString(frame, 2, n - 5)
        Select Case letter
            Case "R"c : If args = "" Then Return Reply(letter, SerialNr & Indicator & Firmware)
            Case "T"c : If args = "" Then Return Reply(letter, SensorType)
            Case "O"c : If args = "" Then Return Reply(letter, PressCalDate & TempCalDate)
            Case "f"c
                If args = "" Then Return Reply(letter, LogRecord.Scaled(CellConstant, 100, 0, 99999).ToString("D5") &
                                                       ECStandard.ToString("D5") & ECCalDate)
            Case "e"c
                If args.Length = 11 AndAlso IsDigits(args) AndAlso IsDate(args.Substring(5)) Then
                    CalibrateEC(CInt(args.Substring(0, 5)), args.Substring(5))
                    Return Reply(letter, "")
                End If
            Case "V"c
                If args.Length = 16 Then SiteIdent = args : Return Reply(letter, "")
            Case "U"c
                If args.Length = 25 AndAlso IsPosition(args.Substring(0, 9), "NS") AndAlso
                   IsPosition(args.Substring(9, 10), "EW") AndAlso IsPosition(args.Substring(19, 6), "+-") Then
                    SiteLat = args.Substring(0, 9)
                    SiteLon = args.Substring(9, 10)
                    SiteAlt = args.Substring(19, 6)
                    Return Reply(letter, "")
                End If
            Case "W"c : If args = "" Then Return Reply(letter, SiteIdent & SiteLat & SiteLon & SiteAlt)
            Case "G"c
                Dim clock As DateTime? = ParseStamp(args)
                If clock.HasValue Then ClockOffset = clock.Value - DateTime.Now : Return Reply(letter, "")
            Case "H"c : If args = "" Then Return Reply(letter, FormatStamp(ProbeClock))
            Case "I"c
                If args = NoStart Then LogStart = Nothing : Return Reply(letter, "")
                Dim start As DateTime? = ParseStamp(args)
                If start.HasValue Then LogStart = start : Return Reply(letter, "")
            Case "J"c : If args = "" Then Return Reply(letter, If(LogStart.HasValue, FormatStamp(LogStart.Value), NoStart))
            Case "K"c : If IsDigits(args, 5) Then LogDuration = CInt(args) : Return Reply(letter, "")
            Case "L"c : If args = "" Then Return Reply(letter, LogDuration.ToString("D5"))
            Case "A"c : If IsDigits(args, 7) Then LogInterval = CInt(args) : Return Reply(letter, "")
            Case "B"c : If args = "" Then Return Reply(letter, LogInterval.ToString("D7"))
            Case "C"c : If IsDigits(args, 7) Then EventInterval = CInt(args) : Return Reply(letter, "")
            Case "D"c : If args = "" Then Return Reply(letter, EventInterval.ToString("D7"))
            Case "E"c : If IsDigits(args, 9) Then EventLimits = args : Return Reply(letter, "")
            Case "F"c : If args = "" Then Return Reply(letter, EventLimits)
            Case "X"c : If args = "" Then Memory.Clear() : Return Reply(letter, "")
            Case "c"c : If args = "" Then FactoryReset() : Return Reply(letter, "")
            Case "b"c : If args = "" Then Return Reply(letter, LiveData())
            Case "P"c
                If args = "" Then Return Reply(letter, Math.Min(Memory.Count, 999999).ToString("D6") &
                                                       BatteryTenths.ToString("D3") & If(IsLogging, "1", "0"))
            Case "M"c : If IsDigits(args, 6) Then Return BinaryReply(letter, LogEntries(CInt(args), 1))
            Case "N"c : If IsDigits(args, 6) Then Return BinaryReply(letter, LogEntries(CInt(args), BlockEntries))
        End Select
        Return Nothing
    End Function

    ''' <summary>"$" + letter + payload + "*hh" + LF; hh covers letter and payload.</summary>
    Private Shared Function Reply(letter As Char, payload As String) As Byte()
        Return BinaryReply(letter, Latin1.GetBytes(payload))
    End Function

    ''' <summary>"$" + letter + data + "*hh" + LF, for text and binary replies alike.</summary>
    Private Shared Function BinaryReply(letter As Char, data As Byte()) As Byte()
        Dim frame(data.Length + 5) As Byte
        frame(0) = CByte(AscW("$"c))
        frame(1) = CByte(AscW(letter))
        data.CopyTo(frame, 2)
        Dim tail As String = "*" & Checksum(frame, 1, data.Length + 1).ToString("X2") & vbLf
        Latin1.GetBytes(tail).CopyTo(frame, data.Length + 2)
        Return frame
    End Function

#End Region

#Region "Readings and log memory"

    ''' <summary>
    ''' Next CSV reading in turn: pressure sign + 7 digits (0.1 mbar), temperature sign + 5
    ''' digits (0.01 degC) and, with an EC column, EC 7 digits (uS/cm) scaled by the cell constant.
    ''' </summary>
    Private Function LiveData() As String
        LastLive = LiveReadings(NextLive)
        NextLive = (NextLive + 1) Mod LiveReadings.Count
        Dim text As String = Signed(LogRecord.Scaled(LastLive.Pressure, 10, -9999999, 9999999), 7) &
                             Signed(LogRecord.Scaled(LastLive.Temperature, 100, -99999, 99999), 5)
        If HasEC Then text &= LogRecord.Scaled(LastLive.EC * CellConstant, 1, 0, 9999999).ToString("D7")
        Return text
    End Function

    ''' <summary>
    ''' Sets the cell constant so that the live EC last reported (raw EC times the old
    ''' constant) times new / old constant equals the standard, that is new = standard / raw EC.
    ''' </summary>
    Private Sub CalibrateEC(standard As Integer, calDate As String)
        Dim raw As Double = If(LastLive, LiveReadings(NextLive)).EC
        If raw > 0 AndAlso standard > 0 Then CellConstant = Math.Max(0.01, Math.Min(999.99, standard / raw))
        ECStandard = standard
        ECCalDate = calDate
    End Sub

    ''' <summary>count entries from entry number first; entries past the end stay all zero.</summary>
    Private Function LogEntries(first As Integer, count As Integer) As Byte()
        Dim size As Integer = EntrySize
        Dim data(count * size - 1) As Byte
        For i As Integer = 0 To count - 1
            If first + i < Memory.Count Then Memory(first + i).Encode(data, i * size, size = LogRecord.ECEntrySize)
        Next
        Return data
    End Function

#End Region

#Region "Field helpers"

    Private Shared Function Signed(value As Long, digits As Integer) As String
        Return If(value < 0, "-", "+") & Math.Abs(value).ToString("D" & digits)
    End Function

    Private Shared Function IsDigits(s As String, Optional length As Integer = -1) As Boolean
        If length >= 0 AndAlso s.Length <> length Then Return False
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Return True
    End Function

    ''' <summary>A position field: all dashes, or a hemisphere or sign letter and digits.</summary>
    Private Shared Function IsPosition(field As String, signs As String) As Boolean
        Return field = New String("-"c, field.Length) OrElse
               (signs.IndexOf(field(0)) >= 0 AndAlso IsDigits(field.Substring(1)))
    End Function

    ''' <summary>DDMMYY that is "000000" (none) or a real date.</summary>
    Private Shared Function IsDate(ddmmyy As String) As Boolean
        Return ddmmyy = "000000" OrElse ParseStamp("000000" & ddmmyy).HasValue
    End Function

    ''' <summary>HHMMSSDDMMYY as a date in 2000..2099, or Nothing when it is not one.</summary>
    Private Shared Function ParseStamp(s As String) As DateTime?
        Dim result As DateTime
        If IsDigits(s, 12) AndAlso DateTime.TryParseExact(s.Substring(6, 4) & "20" & s.Substring(10, 2) & s.Substring(0, 6),
                                                         "ddMMyyyyHHmmss", CultureInfo.InvariantCulture,
                                                         DateTimeStyles.None, result) Then Return result
        Return Nothing
    End Function

    Private Shared Function FormatStamp(t As DateTime) As String
        Return t.ToString("HHmmssddMMyy", CultureInfo.InvariantCulture)
    End Function

#End Region
End Class
