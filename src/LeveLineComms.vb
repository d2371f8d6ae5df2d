Imports System.IO.Ports
Imports System.Text

''' <summary>
''' Wraps one SerialPort for both the SDI-12 and the PC protocol. Cmd, Resp and the stopwatch
''' are shared per instance, so commands on one instance must run one at a time.
''' </summary>
Public Class LeveLineComms
    Public Const LogEntriesPerBlock As Integer = 8

    ' LeveLine is slow to release the bus, therefore SDI-12 requires
    ' that we add a manual turnaround delay between Rx-to-TX before 
    ' sending the next command. The spec is 7.5-8.5 ms, so we'll use 9.
    Private Const Sdi12TurnAroundUsec As Long = 9000
    ''' <summary>
    ''' Converts microseconds to stopwatch ticks, rounding up so a wait is never shorter than
    ''' asked. With a 10 MHz stopwatch, 9000 us gives 90000 ticks. At 3,579,545 Hz it gives
    ''' 32216, rounded up from 32215.905.
    ''' </summary>
    Private ReadOnly Sdi12TurnAroundTicks As Long = (Stopwatch.Frequency * Sdi12TurnAroundUsec + 999999) \ 1000000

    ' Holding the break condition before starting a command must be held for 
    ' at least the spec duration, plus one more bit time to ensure that all data 
    ' has been flushed before we see our break. This adds some amount after the
    ' break to ensure stability. Turnaround after break is the same as others.
    Private Const Sdi12BrkLenUsec As Long = 12000
    Private ReadOnly Sdi12BrkTicks As Long = (Stopwatch.Frequency * Sdi12BrkLenUsec + 999999) \ 1000000
    Private Const Sdi12PostBrkLenUsec As Long = 9000
    Private ReadOnly Sdi12PostBrkTicks As Long = (Stopwatch.Frequency * Sdi12PostBrkLenUsec + 999999) \ 1000000

    ' This value needs to be large enough to allow host and probesonde to 
    ' swap RX and TX in Binary protocol. 
    Private Const PcTurnArounduSec As Long = 100
    ''' <summary>
    ''' With a 10 MHz stopwatch this is 1000 ticks. Waits this short are far below Thread.Sleep
    ''' granularity, which is why the waits below busy-loop on the stopwatch.
    ''' </summary>
    Private ReadOnly PcTurnAroundTicks As Long = (Stopwatch.Frequency * PcTurnArounduSec + 999999) \ 1000000

    Private Port As SerialPort

    Private Cmd As String
    Private Resp As String
    Private BinResp() As Byte

    Private Watch As New Stopwatch()
    Private TurnAroundTicks As Long

    Public Class InvalRespException
        Inherits Exception
        ''' <summary>
        ''' The message carries this prefix, the command sent and the raw response, each
        ''' separated by CR.
        ''' </summary>
        Private Const InvResp As String = "LeveLine communication error:" & vbCr
        Public Sub New(cmd As String, resp As String)
            MyBase.New(InvResp & cmd & vbCr & resp)
        End Sub
    End Class

    ''' <summary>
    ''' Create new LeveLineComms instance which uses the specified serial port to 
    ''' communicate with a LeveLine
    ''' </summary>
    ''' <param name="port">SerialPort used for communication</param>
    Public Sub New(port As SerialPort)
        Me.Port = port
    End Sub

    ' Sea Water EC to salinity conversion.
    Private Const Sal_K0 As Double = 0.012
    Private Const Sal_K1 As Double = -0.2174
    Private Const Sal_K2 As Double = 25.3283
    Private Const Sal_K3 As Double = 13.7714
    Private Const Sal_K4 As Double = -6.4788
    Private Const Sal_K5 As Double = 2.5842
    Private Const Sal_Sea_EC25 As Double = 53087

#Region "Protocol Configuration"

    ''' <summary>
    ''' SDI-12 line settings (1200 baud, 7 data bits, even parity, 1 stop bit). The Sdi12*
    ''' methods do not set these themselves, so the caller must switch the port before using
    ''' them.
    ''' </summary>
    Public Sub SetSdi12Params()
        With Port
            .BaudRate = 1200
            .DataBits = 7
            .Parity = Parity.Even
            .StopBits = StopBits.One
        End With
    End Sub

    ''' <summary>
    ''' Settings for the Pc* commands. Sdi12SetPcProtocol is sent under the SDI-12 settings, so
    ''' switch to these only after it succeeds.
    ''' </summary>
    Public Sub SetPcParams()
        With Port
            .BaudRate = 115200
            .DataBits = 8
            .Parity = Parity.None
            .StopBits = StopBits.One
        End With
    End Sub

#End Region

#Region "SDI-12 Methods"

    ''' <summary>
    ''' The order is wait, break, send, read. WaitTurnAround must run before Sdi12SendBreak,
    ''' because Delay restarts and stops the shared stopwatch and would discard a pending
    ''' turnaround.
    ''' </summary>
    Public Sub Sdi12SendIdent(ByRef serNr As String, ByRef probeMeterInd As Char, ByRef fwVer As String)

        ' Send Ident request
        Cmd = "?I!"

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            ' Clearing the input first stops stale bytes from an earlier exchange being read
            ' as this reply.
            .DiscardInBuffer()

            ' Send / receive identity command and response
            Sdi12SendBreak()
            .Write(Cmd)
            ' Resp keeps the reply's CR (compare the vbCr check in Sdi12SetPcProtocol), so the
            ' 30 characters include it. If ReadLine times out, the exception skips
            ' StartTurnAround and the next command starts without a turnaround wait.
            Resp = .ReadLine()

            ' Start SDI-12 turnaround timer
            StartTurnAround(Sdi12TurnAroundTicks)

            ' Check response
            If Resp.Length <> 30 OrElse
               String.Compare(Resp, 3, "DRAREFEN", 0, 8) <> 0 Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields
            serNr = Resp.Substring(20, 8)
            ' Layout: 3..10 vendor text, 17..19 firmware, 20..27 serial, 28 indicator, 29 CR.
            ' Firmware characters "123" become "1.23".
            probeMeterInd = Resp.Chars(28)
            fwVer = Resp.Chars(17) & "." & Resp.Substring(18, 2)
        End With

    End Sub

    Public Sub Sdi12SetPcProtocol()

        ' Send redirect to PC protocol command
        Cmd = "?XQ0!"

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            Sdi12SendBreak()
            .Write(Cmd)
            ' A valid reply is exactly the address character followed by CR.
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(Sdi12TurnAroundTicks)

            ' Check response
            If Resp.Length <> 2 OrElse Resp(1) <> vbCr Then Throw New InvalRespException(Cmd, Resp)

        End With

    End Sub

    ''' <summary>
    ''' Holds the break for Sdi12BrkTicks, then marking for Sdi12PostBrkTicks. Both waits use
    ''' Delay, which leaves the stopwatch stopped.
    ''' </summary>
    Private Sub Sdi12SendBreak()
        ' Set break for required length
        Port.BreakState = True
        Delay(Sdi12BrkTicks)
        Port.BreakState = False
        Delay(Sdi12PostBrkTicks)
    End Sub


#End Region

#Region "Config PC Methods"

    ''' <summary>
    ''' Every Pc* method follows this pattern: build "$" + letter + arguments and append "*hh",
    ''' wait out the turnaround, write with LF and read one line. It then restarts the
    ''' turnaround and checks length, echoed letter and checksum before parsing.
    ''' </summary>
    Public Sub PcGetSerialNr(ByRef serNr As String, ByRef probeMeterInd As Char, ByRef fwVer As String)

        ' Send command
        Cmd = "$R"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' 17 = "$R" + 8 serial + 1 indicator + 3 firmware digits + "*hh".
            If Resp.Length <> 17 OrElse
               Resp(1) <> "R"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields
            serNr = Resp.Substring(2, 8)
            probeMeterInd = Resp.Chars(10)
            fwVer = Resp.Chars(11) & "." & Resp.Substring(12, 2)
        End With

    End Sub

    Public Sub PcGetSensorType(ByRef senType As String)

        ' Send command
        Cmd = "$T"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' 9 = "$T" + 4 type characters + "*hh".
            If Resp.Length <> 9 OrElse
               Resp(1) <> "T"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields
            senType = Resp.Substring(2, 4)
        End With
    End Sub
    Public Sub PcGetCalDates(ByRef tempCalDate As Date?, ByRef pressCalDate As Date?)

        ' Send command
        Cmd = "$O"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write($"{Cmd}{vbLf}")
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' Layout: "$O" + pressure date DDMMYY (2..7) + temperature date DDMMYY (8..13) +
            ' "*hh".
            If Resp.Length <> 17 OrElse
               Resp(1) <> "O"c OrElse
               Not PcCheckResp() OrElse
               Not AllDigits(Resp, 2, 12) Then Throw New InvalRespException(Cmd, Resp)

            ' An all-zero date means not calibrated and maps to Nothing. YY maps to 2000 + YY,
            ' so only 2000..2099 can be read. An impossible day or month throws from the Date
            ' constructor and is rethrown as InvalRespException.
            Try
                ' Decode data
                If Resp.Substring(8, 6) = "000000" Then
                    tempCalDate = Nothing
                Else
                    tempCalDate = New Date(Convert.ToByte(Resp.Substring(12, 2)) + 2000, Convert.ToByte(Resp.Substring(10, 2)), Convert.ToByte(Resp.Substring(8, 2)))
                End If

                If Resp.Substring(2, 6) = "000000" Then
                    pressCalDate = Nothing
                Else
                    pressCalDate = New Date(Convert.ToByte(Resp.Substring(6, 2)) + 2000, Convert.ToByte(Resp.Substring(4, 2)), Convert.ToByte(Resp.Substring(2, 2)))
                End If
            Catch
                Throw New InvalRespException(Cmd, Resp)
            End Try
        End With
    End Sub
    Public Sub PcGetECCalReport(ByRef ECCalDate As Date?, ByRef Cell As Double, ByRef Std As Decimal)

        ' Send command
        Cmd = "$f"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 1500 ' It may take a while to get the report
            .DiscardInBuffer()
            .Write($"{Cmd}{vbLf}")
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' 21 = "$f" + cell constant 5 digits (2..6) + standard 5 digits (7..11) + date
            ' DDMMYY (12..17) + "*hh".
            If Resp.Length <> 21 OrElse
               Resp(1) <> "f"c OrElse
               Not PcCheckResp() OrElse
               Not AllDigits(Resp, 2, 16) Then Throw New InvalRespException(Cmd, Resp)

            Try
                ' Decode data
                If Resp.Substring(12, 6) = "000000" Then
                    ECCalDate = Nothing
                Else
                    ECCalDate = New Date(Convert.ToByte(Resp.Substring(16, 2)) + 2000, Convert.ToByte(Resp.Substring(14, 2)), Convert.ToByte(Resp.Substring(12, 2)))
                End If

                ' The cell constant has two implied decimals, so "01234" gives 12.34.
                Cell = Convert.ToInt32(Resp.Substring(2, 5)) / 100.0
                Std = Convert.ToInt32(Resp.Substring(7, 5))

            Catch
                Throw New InvalRespException(Cmd, Resp)
            End Try
        End With

    End Sub

    ''' <summary>
    ''' The ident is padded or cut to exactly 16 characters so the frame keeps fixed positions.
    ''' "Well 7" is sent with 10 trailing spaces, and PcGetSite trims them back off.
    ''' </summary>
    Public Sub PcSetSiteIdent(ident As String)
        ' Send command
        Cmd = "$V" & ident.PadRight(16).Substring(0, 16)
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "V"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With
    End Sub

    ''' <summary>
    ''' Positions are integers with 600000 units per degree, sent as hemisphere + degrees + a
    ''' 6-digit remainder. Lat -12345678 gives "S20345678" (20 x 600000 = 12000000, remainder
    ''' 345678). Fields are fixed width, so |lat| must stay below 60000000, |lon| below
    ''' 600000000 and |alt| at most 99999. Nothing sends dashes of the same width.
    ''' </summary>
    Public Sub PcSetSitePos(lat As Integer?, lon As Integer?, alt As Integer?)

        ' Send command
        Dim latStr As String
        If lat Is Nothing Then
            latStr = "---------"
        Else
            Dim hemi As String = If(lat >= 0, "N", "S")
            Dim dd As String = (Math.Abs(CInt(lat)) \ 600000).ToString("D2")
            Dim mm As String = (Math.Abs(CInt(lat)) Mod 600000).ToString("D6")
            latStr = hemi & dd & mm
        End If

        Dim lonStr As String
        If lon Is Nothing Then
            lonStr = "----------"
        Else
            Dim hemi As String = If(lon >= 0, "E", "W")
            Dim ddd As String = (Math.Abs(CInt(lon)) \ 600000).ToString("D3")
            Dim mm As String = (Math.Abs(CInt(lon)) Mod 600000).ToString("D6")
            lonStr = hemi & ddd & mm
        End If

        Dim altStr As String
        If alt Is Nothing Then
            altStr = "------"
        Else
            Dim sign As String = If(alt >= 0, "+", "-")
            Dim aaaa As String = Math.Abs(CInt(alt)).ToString("D5")
            altStr = sign & aaaa
        End If

        ' The payload is 9 + 10 + 6 characters, matching the offsets 18, 27 and 37 that
        ' PcGetSite parses.
        Cmd = "$U" & latStr & lonStr & altStr
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "U"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With
    End Sub

    Public Sub PcGetSite(ByRef ident As String, ByRef lat As Integer?, ByRef lon As Integer?, ByRef alt As Integer?)

        ' Send command
        Cmd = "$W"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' 46 = "$W" + ident 16 + lat 9 + lon 10 + alt 6 + "*hh".
            If Resp.Length <> 46 OrElse
               Resp(1) <> "W"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields
            ident = Resp.Substring(2, 16).Trim

            If Resp.Substring(18, 9) = "---------" Then
                lat = Nothing
            Else
                If (Resp.Chars(18) <> "N"c AndAlso Resp.Chars(18) <> "S"c) OrElse
                   Not AllDigits(Resp, 19, 8) Then Throw New InvalRespException(Cmd, Resp)
                ' Inverse of PcSetSitePos: "S20345678" gives 20 x 600000 + 345678 = 12345678,
                ' which is then negated.
                lat = Convert.ToInt32(Resp.Substring(19, 2)) * 600000 + Convert.ToInt32(Resp.Substring(21, 6))
                If Resp.Chars(18) = "S"c Then lat = -lat
            End If

            If Resp.Substring(27, 10) = "----------" Then
                lon = Nothing
            Else
                If (Resp.Chars(27) <> "E"c AndAlso Resp.Chars(27) <> "W"c) OrElse
                   Not AllDigits(Resp, 28, 9) Then Throw New InvalRespException(Cmd, Resp)
                lon = Convert.ToInt32(Resp.Substring(28, 3)) * 600000 + Convert.ToInt32(Resp.Substring(31, 6))
                If Resp.Chars(27) = "W"c Then lon = -lon
            End If

            If Resp.Substring(37, 6) = "------" Then
                alt = Nothing
            Else
                If (Resp.Chars(37) <> "+"c AndAlso Resp.Chars(37) <> "-"c) OrElse
                   Not AllDigits(Resp, 38, 5) Then Throw New InvalRespException(Cmd, Resp)
                ' The sign is parsed together with the digits, so "-00042" gives -42.
                alt = Convert.ToInt32(Resp.Substring(37, 6))
            End If

        End With
    End Sub

    ''' <summary>
    ''' The sign of CalStd is dropped, and the value must fit 5 digits (0..99999). The date goes
    ''' as DDMMYY. The timeout is longer than for ordinary commands.
    ''' </summary>
    Public Sub PcCalEC(CalStd As Integer, dt As Date)

        ' Send command
        Cmd = "$e" & Math.Abs(CalStd).ToString("D5") & dt.Day.ToString("D2") & dt.Month.ToString("D2") & (dt.Year Mod 100).ToString("D2")
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 1000
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "e"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With
    End Sub

    ''' <summary>
    ''' Sent as HHMMSSDDMMYY. The century is dropped, and the readers add 2000 back.
    ''' </summary>
    Public Sub PcSetDateTime(dt As Date)
        ' Send command
        Cmd = "$G" & dt.Hour.ToString("D2") & dt.Minute.ToString("D2") & dt.Second.ToString("D2") & dt.Day.ToString("D2") & dt.Month.ToString("D2") & (dt.Year Mod 100).ToString("D2")
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "G"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With
    End Sub

    ''' <summary>
    ''' Reads the clock back in the HHMMSSDDMMYY layout that PcSetDateTime sends, as "$H" + 12
    ''' digits + "*hh".
    ''' </summary>
    Public Sub PcGetDateTime(ByRef dt As DateTime)

        ' Send command
        Cmd = "$H"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 17 OrElse
               Resp(1) <> "H"c OrElse
               Not PcCheckResp() OrElse
               Not AllDigits(Resp, 2, 12) Then Throw New InvalRespException(Cmd, Resp)

            ' An out-of-range field throws from the DateTime constructor and is rethrown as
            ' InvalRespException.
            Try
                dt = New DateTime(Convert.ToInt32(Resp.Substring(12, 2)) + 2000, Convert.ToInt32(Resp.Substring(10, 2)), Convert.ToInt32(Resp.Substring(8, 2)), Convert.ToInt32(Resp.Substring(2, 2)), Convert.ToInt32(Resp.Substring(4, 2)), Convert.ToInt32(Resp.Substring(6, 2)))
            Catch
                Throw New InvalRespException(Cmd, Resp)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Nothing sends twelve zeros, which PcGetLogStartDateTime maps back to Nothing. Otherwise
    ''' the layout is the same HHMMSSDDMMYY as PcSetDateTime.
    ''' </summary>
    Public Sub PcSetLogStartDateTime(dt As DateTime?)
        Dim arguments As String
        If dt Is Nothing Then
            arguments = "000000000000"
        Else
            arguments = dt.Value.Hour.ToString("D2") & dt.Value.Minute.ToString("D2") & dt.Value.Second.ToString("D2") & dt.Value.Day.ToString("D2") & dt.Value.Month.ToString("D2") & (dt.Value.Year Mod 100).ToString("D2")
        End If
        ' Send command
        Cmd = "$I" & arguments
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "I"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With
    End Sub

    Public Sub PcGetLogStartDateTime(ByRef logStart As Date?)

        ' Send command
        Cmd = "$J"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 17 OrElse
               Resp(1) <> "J"c OrElse
               Not PcCheckResp() OrElse
               Not AllDigits(Resp, 2, 12) Then Throw New InvalRespException(Cmd, Resp)

            ' Fields are in HH MM SS DD MM YY order. An out-of-range field throws from the
            ' DateTime constructor and is rethrown as InvalRespException.
            Try
                ' Decode data
                If Resp.Substring(2, 12) = "000000000000" Then
                    logStart = Nothing
                Else
                    logStart = New DateTime(Convert.ToInt32(Resp.Substring(12, 2)) + 2000, Convert.ToInt32(Resp.Substring(10, 2)), Convert.ToInt32(Resp.Substring(8, 2)), Convert.ToInt32(Resp.Substring(2, 2)), Convert.ToInt32(Resp.Substring(4, 2)), Convert.ToInt32(Resp.Substring(6, 2)))
                End If
            Catch
                Throw New InvalRespException(Cmd, Resp)
            End Try
        End With


    End Sub


    ''' <summary>
    ''' D5 yields five digits only for 0..99999. Larger or negative values change the length and
    ''' shift the frame.
    ''' </summary>
    Public Sub PcSetLogDuration(duration As Integer)

        ' Send command
        Cmd = "$K" & duration.ToString("D5")
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "K"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With

    End Sub

    Public Sub PcGetLogDuration(ByRef duration As Integer)

        ' Send command
        Cmd = "$L"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' 10 = "$L" + 5 digits + "*hh".
            If Resp.Length <> 10 OrElse
               Resp(1) <> "L"c OrElse
               Not PcCheckResp() OrElse
               Not AllDigits(Resp, 2, 5) Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields
            duration = Convert.ToInt32(Resp.Substring(2, 5))
        End With

    End Sub

    ''' <summary>
    ''' D7 yields seven digits only for 0..9999999. The same range applies to
    ''' PcSetEventInterval.
    ''' </summary>
    Public Sub PcSetLogInterval(interval As Integer)

        ' Send command
        Cmd = "$A" & interval.ToString("D7")
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "A"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With

    End Sub

    Public Sub PcGetLogInterval(ByRef interval As Integer)

        ' Send command
        Cmd = "$B"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' 12 = "$B" + 7 digits + "*hh", the same layout as the "$D" reply.
            If Resp.Length <> 12 OrElse
               Resp(1) <> "B"c OrElse
               Not PcCheckResp() OrElse
               Not AllDigits(Resp, 2, 7) Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields
            interval = Convert.ToInt32(Resp.Substring(2, 7))
        End With
    End Sub

    Public Sub PcSetEventInterval(interval As Integer)

        ' Send command
        Cmd = "$C" & interval.ToString("D7")
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "C"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With
    End Sub

    Public Sub PcGetEventInterval(ByRef interval As Integer)

        ' Send command
        Cmd = "$D"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 12 OrElse
               Resp(1) <> "D"c OrElse
               Not PcCheckResp() OrElse
               Not AllDigits(Resp, 2, 7) Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields
            interval = Convert.ToInt32(Resp.Substring(2, 7))
        End With
    End Sub

    ''' <summary>
    ''' Limits are sent in tenths, pressure first (6 digits) then temperature (3 digits).
    ''' Temperature must therefore be 0..99.9 and pressure 0..99999.9. CInt rounds halves to
    ''' even, so 12.25 becomes 122, not 123.
    ''' </summary>
    Public Sub PcSetEventLimits(tempLimit As Double, pressLimit As Double)

        ' Convert values in Celsius / psia to tenths
        Dim t As Integer = CInt(tempLimit * 10)
        Dim p As Integer = CInt(pressLimit * 10)

        ' Send command
        Cmd = "$E" & p.ToString("D6") & t.ToString("D3")
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "E"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With
    End Sub

    Public Sub PcGetEventLimits(ByRef tempLimit As Double, ByRef pressLimit As Double)

        ' Send command
        Cmd = "$F"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' 14 = "$F" + pressure 6 digits (2..7) + temperature 3 digits (8..10) + "*hh".
            If Resp.Length <> 14 OrElse
               Resp(1) <> "F"c OrElse
               Not PcCheckResp() OrElse
               Not AllDigits(Resp, 2, 9) Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields (Temperature limit in degrees Celsius, pressure limit in psi)
            tempLimit = Convert.ToInt32(Resp.Substring(8, 3)) / 10
            pressLimit = Convert.ToInt32(Resp.Substring(2, 6)) / 10
        End With
    End Sub

    Public Sub PcClearMemory()

        ' Send command
        Cmd = "$X"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "X"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With

    End Sub

    Public Sub PcReset()

        ' Send command
        Cmd = "$c"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 5 OrElse
               Resp(1) <> "c"c OrElse
               Not PcCheckResp() Then Throw New InvalRespException(Cmd, Resp)

        End With

    End Sub

#End Region

#Region "Live Data Method"

    Public Sub PcGetLiveData(ByRef temp As Double, ByRef press As Double)

        ' Send command
        Cmd = "$b"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' AndAlso binds tighter than OrElse, so each pair of sign tests groups correctly
            ' without parentheses. Layout: pressure sign + 7 digits (2..9), temperature sign +
            ' 5 digits (10..15), then "*hh".
            If Resp.Length <> 19 OrElse
               Resp.Chars(1) <> "b"c OrElse
               Not PcCheckResp() OrElse
               Resp.Chars(2) <> "+"c AndAlso Resp.Chars(2) <> "-"c OrElse
               Not AllDigits(Resp, 3, 7) OrElse
               Resp.Chars(10) <> "+"c AndAlso Resp.Chars(10) <> "-"c OrElse
               Not AllDigits(Resp, 11, 5) Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields (Temperature in degrees Celsius, pressure in psi)
            temp = Convert.ToInt32(Resp.Substring(10, 6)) / 100
            ' The sign is part of each parse: "+0012345" gives 1234.5 psi and "-00250" gives
            ' -2.5 C.
            press = Convert.ToInt32(Resp.Substring(2, 8)) / 10
        End With

    End Sub

    ''' <summary>
    ''' Sends the same "$b" command as PcGetLiveData; only the accepted reply length differs (26
    ''' here, 19 there). Calling the wrong method for a probe fails with InvalRespException. EC
    ''' sits at 16..22.
    ''' </summary>
    Public Sub PcGetLiveECData(ByRef temp As Double, ByRef press As Double, ByRef EC As Double, ByRef SAL As Double)
        ' Send command
        Dim Red25 As Double
        Cmd = "$b"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If Resp.Length <> 26 OrElse
               Resp.Chars(1) <> "b"c OrElse
               Not PcCheckResp() OrElse
               Resp.Chars(2) <> "+"c AndAlso Resp.Chars(2) <> "-"c OrElse
               Not AllDigits(Resp, 3, 7) OrElse
               Resp.Chars(10) <> "+"c AndAlso Resp.Chars(10) <> "-"c OrElse
               Not AllDigits(Resp, 11, 5) Then Throw New InvalRespException(Cmd, Resp)

            ' Extract fields (Temperature in degrees Celsius, pressure in psi)
            temp = Convert.ToInt32(Resp.Substring(10, 6)) / 100
            press = Convert.ToInt32(Resp.Substring(2, 8)) / 10
            EC = Convert.ToInt32(Resp.Substring(16, 7))


            ' Step 1 scales EC to 25 C with a linear 1.91 %/C coefficient, then divides by the
            ' seawater reference Sal_Sea_EC25. At EC 53087 and 25 C, Red25 is 1 and the K
            ' terms sum to 34.9997, so SAL comes out as 35.00.
            If EC > 0 Then

                ' Convert EC measured to salinity as per PSS78

                ' --Step 1

                Red25 = EC / (1 + (temp - 25) * 0.0191) / Sal_Sea_EC25
                ' --Step 2
                SAL = Sal_K0 + Sal_K1 * (Red25) ^ 0.5 + Sal_K2 * Red25 + Sal_K3 * (Red25) ^ 1.5 + Sal_K4 * (Red25) ^ 2 + Sal_K5 * (Red25) ^ 2.5
                ' Rounds to two decimals through a string, which is converted back to Double
                ' on assignment.
                SAL = Format(SAL, "#0.00")
            End If
            ' The formula would give Sal_K0 (0.012) at zero EC, so zero is set explicitly.
            If EC = 0 Then
                SAL = 0
            End If

            ' The unit conversion must run after salinity, which needs the raw measured EC.
            ' Int floors the result. ECUnits values other than 0 or 1 leave EC as measured.
            If My.Settings.ECUnits = 0 Then EC = Int(EC / (1 + (temp - 25) * 0.0191))  ' Convert to EC25 uS/cm
            If My.Settings.ECUnits = 1 Then EC = Int(EC / (1 + (temp - 20) * 0.0191))  ' Convert to EC20 mS/m


        End With

    End Sub

#End Region

#Region "Log Data Methods"

    ' A log entry is 14 bytes: flags (bit 0 measurement, bit 1 event), time as binary hour,
    ' minute, second, tenths, day, month and year - 2000, pressure as Int32 in 0.01 mbar and
    ' temperature as Int16 in 0.01 C, both little-endian. EC probes and meters append EC as
    ' Int32 in uS/cm, so their entries are 18 bytes. An entry past the end of the log has no
    ' flags set.
    Private Const LogEntrySize As Integer = 14
    Private Const ECLogEntrySize As Integer = 18

    ''' <summary>
    ''' Frame "$M" + one entry + "*hh" + LF, in answer to "$M" + entry number (6 digits, from 0).
    ''' </summary>
    Public Sub PcGetLogEntry(entryNr As Integer, ByRef isMeasure As Boolean, ByRef time As DateTime, ByRef temp As Double, ByRef press As Double, ByRef isEvent As Boolean)
        PcReadLogFrame("M"c, entryNr, LogEntrySize)
        DecodeLogEntry(2, isMeasure, time, temp, press, isEvent)
    End Sub

    ''' <summary>
    ''' As PcGetLogEntry, with the 18-byte EC entry.
    ''' </summary>
    Public Sub PcGetECLogEntry(entryNr As Integer, ByRef isMeasure As Boolean, ByRef time As DateTime, ByRef temp As Double, ByRef press As Double, ByRef isEvent As Boolean, ByRef EC As Double)
        PcReadLogFrame("M"c, entryNr, ECLogEntrySize)
        DecodeLogEntry(2, isMeasure, time, temp, press, isEvent)
        EC = BitConverter.ToInt32(BinResp, 2 + LogEntrySize)
    End Sub

    ''' <summary>
    ''' Frame "$N" + LogEntriesPerBlock entries + "*hh" + LF, in answer to "$N" + number of the
    ''' first entry (6 digits). The arrays need at least LogEntriesPerBlock elements.
    ''' </summary>
    Public Sub PcGetLogEntries(entryNr As Integer, isMeasure() As Boolean, time() As DateTime, temp() As Double, press() As Double, isEvent() As Boolean)
        PcReadLogFrame("N"c, entryNr, LogEntriesPerBlock * LogEntrySize)
        For i As Integer = 0 To LogEntriesPerBlock - 1
            DecodeLogEntry(2 + i * LogEntrySize, isMeasure(i), time(i), temp(i), press(i), isEvent(i))
        Next
    End Sub

    ''' <summary>
    ''' As PcGetLogEntries, with LogEntriesPerBlock 18-byte EC entries.
    ''' </summary>
    Public Sub PcGetECLogEntries(entryNr As Integer, isMeasure() As Boolean, time() As DateTime, temp() As Double, press() As Double, isEvent() As Boolean, EC() As Double)
        PcReadLogFrame("N"c, entryNr, LogEntriesPerBlock * ECLogEntrySize)
        For i As Integer = 0 To LogEntriesPerBlock - 1
            DecodeLogEntry(2 + i * ECLogEntrySize, isMeasure(i), time(i), temp(i), press(i), isEvent(i))
            EC(i) = BitConverter.ToInt32(BinResp, 2 + i * ECLogEntrySize + LogEntrySize)
        Next
    End Sub

    ''' <summary>
    ''' Sends "$" + letter + entry number and reads the binary frame of dataSize data bytes that
    ''' answers it, checked for the echoed letter and the checksum.
    ''' </summary>
    Private Sub PcReadLogFrame(letter As Char, entryNr As Integer, dataSize As Integer)

        ' Send command
        Cmd = "$" & letter & entryNr.ToString("D6")
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            ' "$" + letter + data + "*hh" + LF.
            ReadBinResp(dataSize + 6)

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            If BinResp(1) <> AscW(letter) OrElse
               Not PcCheckBinResp() Then Throw New InvalRespException(Cmd, Encoding.ASCII.GetString(BinResp))
        End With
    End Sub

    ''' <summary>
    ''' Decodes the entry at pos of BinResp. The time of an entry that is not a measurement is
    ''' not read; an impossible time in a measurement is rethrown as InvalRespException.
    ''' </summary>
    Private Sub DecodeLogEntry(pos As Integer, ByRef isMeasure As Boolean, ByRef time As DateTime, ByRef temp As Double, ByRef press As Double, ByRef isEvent As Boolean)
        isMeasure = (BinResp(pos) And 1) <> 0
        isEvent = (BinResp(pos) And 2) <> 0
        If isMeasure Then
            Try
                time = New DateTime(BinResp(pos + 7) + 2000, BinResp(pos + 6), BinResp(pos + 5), BinResp(pos + 1), BinResp(pos + 2), BinResp(pos + 3), BinResp(pos + 4) * 100)
            Catch
                Throw New InvalRespException(Cmd, Encoding.ASCII.GetString(BinResp))
            End Try
        End If
        press = BitConverter.ToInt32(BinResp, pos + 8) / 100
        temp = BitConverter.ToInt16(BinResp, pos + 12) / 100
    End Sub

#End Region

#Region "Status Method"

    Public Sub PcGetStatus(ByRef logCount As Integer, ByRef battLife As Double, ByRef logging As Boolean)

        ' Send command
        Cmd = "$P"
        PcAppendChk()

        ' Wait for any turn around time from previous command
        WaitTurnAround()

        With Port
            .ReadTimeout = 500
            .DiscardInBuffer()
            .Write(Cmd & vbLf)
            Resp = .ReadLine()

            ' Start turnaround timer
            StartTurnAround(PcTurnAroundTicks)

            ' 15 = "$P" + log count 6 digits + battery 3 digits in tenths ("875" is 87.5) +
            ' logging flag "0"/"1" + "*hh".
            If Resp.Length <> 15 OrElse
               Resp.Chars(1) <> "P"c OrElse
               Not PcCheckResp() OrElse
               Not AllDigits(Resp, 2, 9) OrElse
               Resp.Chars(11) <> "0"c AndAlso Resp.Chars(11) <> "1"c Then Throw New InvalRespException(Cmd, Resp)

            logCount = Convert.ToInt32(Resp.Substring(2, 6))
            battLife = Convert.ToInt32(Resp.Substring(8, 3)) / 10
            logging = Resp.Chars(11) = "1"c
        End With

    End Sub

#End Region

#Region "PC Protocol Checksum Handling"

    ''' <summary>
    ''' Append PC Protocol checksum
    ''' </summary>
    Private Sub PcAppendChk()

        ' Calculate checksum
        Dim msg() As Byte = Text.Encoding.ASCII.GetBytes(Cmd.Substring(1))
        ' XOR of every byte after "$". For "$R" only "R" (0x52) is covered, so the frame
        ' becomes "$R*52". The hex is uppercase, which is what IsHexDigit accepts.
        Dim chk As Byte = 0
        For Each bt As Byte In msg
            chk = chk Xor bt
        Next

        ' Append chksum
        Cmd = Cmd & "*" & chk.ToString("X2")
    End Sub

    ''' <summary>
    ''' Check PC Protocol checksum
    ''' </summary>
    Private Function PcCheckResp() As Boolean

        ' Calculate checksum
        If Resp.Length >= 5 AndAlso
           Resp.Chars(0) = "$"c AndAlso
           Resp.Chars(Resp.Length - 3) = "*"c AndAlso
           IsHexDigit(Resp.Chars(Resp.Length - 2)) AndAlso
           IsHexDigit(Resp.Chars(Resp.Length - 1)) Then

            ' Starting from the received checksum and XORing the covered bytes leaves 0 only
            ' when they match. Substring(1, Length - 4) skips the "$" and the trailing "*hh".
            Dim chk As Byte = Convert.ToByte(Resp.Substring(Resp.Length - 2, 2), 16)
            Dim msg() As Byte = Text.Encoding.ASCII.GetBytes(Resp.Substring(1, Resp.Length - 4))
            For Each bt As Byte In msg
                chk = chk Xor bt
            Next

            ' Test if resulting checksum is 0
            Return chk = 0
        End If

        ' Malformed response
        Return False
    End Function

    ''' <summary>
    ''' Check Binary PC Protocol checksum
    ''' </summary>
    Private Function PcCheckBinResp() As Boolean
        ' Calculate checksum and verify that it is zero
        If BinResp.Length >= 6 AndAlso
           BinResp(0) = &H24 AndAlso      ' "$" + [data bytes] + "*" + chk (2)
           BinResp(BinResp.Length - 4) = &H2A AndAlso
           IsHexDigit(BinResp(BinResp.Length - 3)) AndAlso
           IsHexDigit(BinResp(BinResp.Length - 2)) Then

            ' Binary frames carry one extra byte after the two hex digits. That puts "*" at
            ' Length - 4 and the covered data at bytes 1..Length - 5.
            Dim chk As Byte = Convert.ToByte(Encoding.ASCII.GetString(BinResp, BinResp.Length - 3, 2), 16)
            For i As Integer = 1 To BinResp.Length - 5
                chk = chk Xor BinResp(i)
            Next

            Return chk = 0
        End If

        Return False        ' Malformed response 
    End Function

    ''' <summary>
    ''' Reads a binary response of the given size</summary>
    ''' <param name="size">Number of bytes to read</param>
    Private Sub ReadBinResp(size As Integer)

        ' SerialPort.Read can return fewer bytes than requested, so the loop reads until size
        ' reaches zero. The first read uses the caller's ReadTimeout and later ones 250 ms;
        ' the port keeps 250 afterwards. A stall throws TimeoutException.
        ReDim BinResp(size - 1)

        Dim offset As Integer = 0
        While size
            Dim rd As Integer = Port.Read(BinResp, offset, size)
            offset += rd
            size -= rd

            ' After the first byte we can use a short timeout
            Port.ReadTimeout = 250
        End While

    End Sub

#End Region

#Region "Turn Around Time Handling"
    ''' <summary>
    ''' Starts turnaround timing
    ''' </summary>
    ''' <param name="ticks">Turnaround time in stopwatch ticks</param>
    Private Sub StartTurnAround(ticks As Long)
        TurnAroundTicks = ticks
        Watch.Restart()
    End Sub

    ''' <summary>
    ''' Waits for turnaround time if timing period has not completed
    ''' </summary>
    Private Sub WaitTurnAround()
        ' A running stopwatch means a turnaround is pending. Stopping it after the wait makes
        ' later calls return at once until StartTurnAround runs again.
        If Watch.IsRunning Then
            Do While Watch.ElapsedTicks < TurnAroundTicks : Loop
            Watch.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Adds fixed delay
    ''' </summary>
    ''' <param name="ticks">Delay in stopwatch ticks</param>
    Private Sub Delay(ticks As Long)
        ' Restarts the stopwatch that also times the turnaround, which discards any pending
        ' turnaround. Call WaitTurnAround first.
        Watch.Restart()
        Do While Watch.ElapsedTicks < ticks : Loop
        Watch.Stop()
    End Sub
#End Region

#Region "Helper Methods"
    ''' <summary>
    ''' Tests if a substring consists of all valid digits
    ''' </summary>
    Private Shared Function AllDigits(s As String, pos As Integer, len As Integer) As Boolean
        ' Substring throws if pos + len runs past the end, which is why callers check
        ' Resp.Length first.
        For Each c As Char In s.Substring(pos, len)
            If Not Char.IsDigit(c) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Tests if a character is a hex 0...F digit
    ''' </summary>
    Private Shared Function IsHexDigit(c As Char) As Boolean
        ' Accepts uppercase only, so a reply with lowercase checksum digits counts as
        ' malformed.
        Return (c >= "0"c AndAlso c <= "9"c) OrElse (c >= "A"c AndAlso c <= "F"c)
    End Function

    Private Shared Function IsHexDigit(c As Byte) As Boolean
        Return (c >= 48 AndAlso c <= 57) OrElse (c >= 65 AndAlso c <= 70)
    End Function

#End Region
End Class
