' Stand-in for a LeveLine level/baro probe (a device), for tests and tries without hardware.
' This file reads the command line and serves the probe on standard input and output, which
' socat connects to a pseudo-terminal in place of the probe's USB serial port.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text

''' <summary>
''' Parses the command line into a Probe, then serves it over standard input and output until input
''' closes. A bad argument prints the message and the usage text and exits with 2, and a CSV read
''' error prints only the message and exits with 2. Asking for help prints the usage and exits with
''' 0. Serve checks probe.InPcMode again for every byte, so once "?XQ0!" switches modes, the bytes
''' after it in the same read are already framed as PC protocol. Partial commands longer than 64
''' bytes are thrown away. Trace is module state set while parsing and read by TraceExchange.
''' </summary>
Module Program

    Private Const Usage As String =
"Usage: mono LeveLineProbe.exe SERIAL INDICATOR FIRMWARE SENSOR CSVFILE [options]

Stand-in for a LeveLine level/baro probe (a device), for tests and tries without hardware.
It reads commands on standard input and writes replies on standard output; put it behind a
pseudo-terminal with socat, for example:
  socat PTY,link=/dev/ttyUSB0,raw,echo=0 EXEC:""mono stubs/Probe/bin/Debug/net48/LeveLineProbe.exe 12345670 0 123 G003 /tmp/level.csv""

  SERIAL     8 characters. LeveLink tells the probe kind from the serial number, so give
             a matching one: a plain probe ends in 0 (12345670); an EC probe ends in
             another digit and has a first digit above 1 or a fifth digit of 7 or more
             (20000071); an Eco probe ends in another digit, starts with 1 and has a
             fifth digit below 7 (10000001).
  INDICATOR  0 for a probe, any other character for a meter (LeveLink refuses meters).
  FIRMWARE   3 digits, e.g. 123 (shown as 1.23).
  SENSOR     4 characters: A001 baro, G003 3 bar gauge, A010 10 bar absolute, ...
  CSVFILE    the log memory, also played back in turn as live readings, one a line:
               time,pressure,temperature[,EC][,E]
             time ""yyyy-MM-dd HH:mm:ss"" with optional "".f"" tenths, pressure in mbar,
             temperature in degC, EC in uS/cm, a last field E marks an event. A header
             line is optional. With an EC column the probe answers in the EC layouts
             (26-character live data, 18-byte log entries); a meter always logs 18 bytes.

Options:
  --pc                 start in the PC protocol (as a meter, or a probe already switched)
  --sdi12              start in SDI-12 (the default); ""?XQ0!"" switches to the PC protocol
  --battery=PERCENT    battery level, 0.0 to 99.9 (default 87.5)
  --press-cal=DDMMYY   pressure calibration date, 000000 for not calibrated (default 010124)
  --temp-cal=DDMMYY    temperature calibration date, likewise (default 010124)
  --model=XXXXXX       6-character model in the SDI-12 identification (default LVLINE)
  --unanswered=LETTERS PC commands left unanswered, as by a link that drops, e.g. f
  --trace              log each command and reply on standard error"

    Private Trace As Boolean

    Function Main(args As String()) As Integer
        Dim probe As Probe
        Try
            probe = ParseArguments(args)
        Catch ex As ArgumentException
            Console.Error.WriteLine("LeveLineProbe: " & ex.Message & vbLf & vbLf & Usage)
            Return 2
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is InvalidDataException
            Console.Error.WriteLine("LeveLineProbe: " & ex.Message)     ' the CSV file
            Return 2
        End Try
        If probe Is Nothing Then Console.Error.WriteLine(Usage) : Return 0
        Serve(probe, Console.OpenStandardInput(), Console.OpenStandardOutput())
        Return 0
    End Function

    ''' <summary>Builds the probe from the command line; Nothing when help was asked for.</summary>
    Private Function ParseArguments(args As String()) As Probe
        Dim positional As New List(Of String)
        Dim pcMode As Boolean = False
        Dim batteryTenths As Integer = 875
        Dim pressCal As String = "010124", tempCal As String = "010124"
        Dim model As String = "LVLINE"
        Dim unanswered As String = ""

        For Each arg As String In args
            Dim value As String = arg.Substring(arg.IndexOf("="c) + 1)
            If arg = "-h" OrElse arg = "--help" Then
                Return Nothing
            ElseIf arg = "--pc" Then
                pcMode = True
            ElseIf arg = "--sdi12" Then
                pcMode = False
            ElseIf arg = "--trace" Then
                Trace = True
            ElseIf arg.StartsWith("--battery=") Then
                Dim percent As Double
                If Not Double.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, percent) OrElse
                   percent < 0 OrElse percent > 99.9 Then Throw New ArgumentException("--battery needs 0.0 to 99.9")
                batteryTenths = CInt(Math.Round(percent * 10))
            ElseIf arg.StartsWith("--press-cal=") OrElse arg.StartsWith("--temp-cal=") Then
                If Not IsDigits(value, 6) Then Throw New ArgumentException(arg & ": the date must be DDMMYY")
                If arg.StartsWith("--press") Then pressCal = value Else tempCal = value
            ElseIf arg.StartsWith("--model=") Then
                If value.Length <> 6 Then Throw New ArgumentException("--model needs 6 characters")
                model = value
            ElseIf arg.StartsWith("--unanswered=") Then
                unanswered = value
            ElseIf arg.StartsWith("--") Then
                Throw New ArgumentException("unknown option " & arg)
            Else
                positional.Add(arg)
            End If
        Next

        If positional.Count <> 5 Then Throw New ArgumentException("expected 5 arguments, got " & positional.Count)
        If positional(0).Length <> 8 Then Throw New ArgumentException("SERIAL must be 8 characters")
        If positional(1).Length <> 1 Then Throw New ArgumentException("INDICATOR must be 1 character")
        If Not IsDigits(positional(2), 3) Then Throw New ArgumentException("FIRMWARE must be 3 digits")
        If positional(3).Length <> 4 Then Throw New ArgumentException("SENSOR must be 4 characters")
        Dim hasEC As Boolean
        Dim readings As List(Of LogRecord) = LogRecord.LoadCsv(positional(4), hasEC)
        Return New Probe(positional(0), positional(1)(0), positional(2), positional(3), model,
                         pressCal, tempCal, batteryTenths, readings, hasEC, pcMode) With {.Unanswered = unanswered}
    End Function

    Private Function IsDigits(s As String, length As Integer) As Boolean
        If s.Length <> length Then Return False
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads commands until standard input closes. SDI-12 commands end with "!" (7-bit
    ''' characters; the break before them cannot be seen here); PC frames run from "$" to LF.
    ''' Each reply is written and flushed at once.
    ''' </summary>
    Private Sub Serve(probe As Probe, input As Stream, output As Stream)
        Const MaxCommand As Integer = 64
        Dim sdi12Text As New StringBuilder
        Dim pcFrame As New List(Of Byte)
        Dim inFrame As Boolean = False
        Dim buffer(255) As Byte

        Do
            Dim count As Integer = input.Read(buffer, 0, buffer.Length)
            If count <= 0 Then Exit Do
            For i As Integer = 0 To count - 1
                Dim b As Byte = buffer(i)
                Dim reply() As Byte = Nothing
                If Not probe.InPcMode Then
                    ' SDI-12 uses 7-bit characters with a parity bit. Masking off bit 7 lets bytes
                    ' from a host that sends even parity in that bit still match "!" and the
                    ' command letters.
                    Dim c As Char = ChrW(b And &H7F)
                    If c = "!"c Then
                        reply = probe.Sdi12Command(sdi12Text.ToString())
                        TraceExchange(Encoding.ASCII.GetBytes(sdi12Text.ToString() & "!"), reply)
                        sdi12Text.Clear()
                    ElseIf c < " "c OrElse sdi12Text.Length >= MaxCommand Then
                        sdi12Text.Clear()           ' line noise, a break or a stray line end
                    Else
                        sdi12Text.Append(c)
                    End If
                ElseIf b = AscW("$"c) Then
                    pcFrame.Clear() : pcFrame.Add(b) : inFrame = True
                ElseIf Not inFrame OrElse b = 13 Then
                    ' Outside a frame, or the CR of a CR LF ending.
                ElseIf b = 10 Then
                    reply = probe.PcCommand(pcFrame.ToArray())
                    TraceExchange(pcFrame.ToArray(), reply)
                    inFrame = False
                ElseIf pcFrame.Count >= MaxCommand Then
                    inFrame = False
                Else
                    pcFrame.Add(b)
                End If
                If reply IsNot Nothing Then
                    output.Write(reply, 0, reply.Length)
                    output.Flush()
                End If
            Next
        Loop
    End Sub

    ''' <summary>With --trace, shows a command and its reply on standard error, bytes outside
    ''' printable ASCII as \xHH.</summary>
    Private Sub TraceExchange(command As Byte(), reply As Byte())
        If Not Trace Then Exit Sub
        Console.Error.WriteLine("<< " & Printable(command) & "   >> " & If(reply Is Nothing, "(no reply)", Printable(reply)))
    End Sub

    Private Function Printable(data As Byte()) As String
        Dim sb As New StringBuilder
        For Each b As Byte In data
            If b >= 32 AndAlso b < 127 Then sb.Append(ChrW(b)) Else sb.Append("\x" & b.ToString("X2"))
        Next
        Return sb.ToString()
    End Function
End Module
