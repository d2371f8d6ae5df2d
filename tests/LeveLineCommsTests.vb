Imports System.Text

Public Class LeveLineCommsTests

    ' Every 8-entry log frame below: six measurements (the third also an event) whose pressure
    ' needs three bytes and whose temperature goes negative, an event that is not a measurement,
    ' and an entry past the end of the log (all zero, so its time is no date at all).
    Private Shared ReadOnly Times As DateTime() = Enumerable.Range(0, 6).Select(Function(i) New DateTime(2026, 12, 31, 22, 0, 0).AddMinutes(45 * i).AddSeconds(7 * i).AddMilliseconds(100 * i)).ToArray()
    ''' <summary>
    ''' Every pressure is above 65535, so it needs three bytes: 101325 for entry 0 and 965524 for
    ''' entry 7. The temperatures run 1150, 450, then go negative from entry 2 (-250) down to -3750.
    ''' The EC values reach 701521 at entry 7.
    ''' </summary>
    Private Shared ReadOnly Pressures As Integer() = Enumerable.Range(0, 8).Select(Function(i) 101325 + 123457 * i).ToArray()
    Private Shared ReadOnly Temperatures As Short() = Enumerable.Range(0, 8).Select(Function(i) CShort(1150 - 700 * i)).ToArray()
    Private Shared ReadOnly ECs As Integer() = Enumerable.Range(0, 8).Select(Function(i) 1500 + 100003 * i).ToArray()

    <Fact>
    Public Sub PcReplyWithItsChecksumIsAcceptedAndTheCommandCarriesOne()
        Using line As New DeviceLine()
            line.Comms.SetPcParams()
            ' The task starts before the call so the device is already waiting. The reply's
            ' checksum covers "B0000900", and PcGetLogInterval should read 900 from its digits.
            Dim sent = line.Answer(Pc("$B0000900"))
            Dim interval As Integer
            line.Comms.PcGetLogInterval(interval)
            ' The sent command carries its own checksum: "B" alone XORs to 0x42.
            Assert.Equal("$B*42" & vbLf, sent.Result)
            Assert.Equal(900, interval)
        End Using
    End Sub

    ''' <summary>
    ''' Each reply differs from the valid one in exactly one way: a wrong checksum digit, a
    ''' lowercase hex digit, one extra digit, the letter D instead of B, or a "+" among the digits.
    ''' </summary>
    <Fact>
    Public Sub PcReplyIsRefusedOnChecksumCaseLengthLetterOrNonDigits()
        ' Pc("$B0000900") ends in "*7B".
        Dim replies As String() = {"$B0000900*7C" & vbLf, "$B0000900*7b" & vbLf, Pc("$B00009000"), Pc("$D0000900"), Pc("$B+000900")}
        Using line As New DeviceLine()
            line.Comms.SetPcParams()
            For Each reply As String In replies
                line.Answer(reply)
                ' Record.Exception returns Nothing when no exception is thrown, which the message
                ' handles with "no exception".
                Dim ex As Exception = Record.Exception(Sub() line.Comms.PcGetLogInterval(0))
                Assert.True(TypeOf ex Is LeveLineComms.InvalRespException, reply & " gave " & If(ex?.ToString(), "no exception"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PcGetDateTimeReadsBackWhatPcSetDateTimeSendsAndRefusesAnImpossibleDate()
        Dim clock As New DateTime(2031, 12, 5, 23, 41, 7)
        Using line As New DeviceLine()
            line.Comms.SetPcParams()
            Dim sent = line.Answer("$G*47" & vbLf)
            line.Comms.PcSetDateTime(clock)
            ' The date and time go out as HHMMSS then DDMMYY, so 23:41:07 on 5 December 2031
            ' becomes "234107051231".
            Assert.Equal(Pc("$G234107051231"), sent.Result)

            Dim read As DateTime
            ' The twelve digits after "$G" in the sent command are echoed back in an $H reply, so
            ' the get must decode exactly what the set encoded.
            sent = line.Answer(Pc("$H" & sent.Result.Substring(2, 12)))
            line.Comms.PcGetDateTime(read)
            Assert.Equal("$H*48" & vbLf, sent.Result)
            Assert.Equal(clock, read)

            ' 12:00:00 on 31/02/26 has valid digits but is no real date, so it must raise
            ' InvalRespException.
            line.Answer(Pc("$H120000310226")) ' 31 February
            Assert.Throws(Of LeveLineComms.InvalRespException)(Sub() line.Comms.PcGetDateTime(read))
        End Using
    End Sub

    <Fact>
    Public Sub PcGetSiteDecodesHemispheresAltitudeSignAndDashes()
        Dim ident As String = Nothing
        Dim lat, lon, alt As Integer?
        Using line As New DeviceLine()
            line.Comms.SetPcParams()
            ' The latitude field is two degree digits plus minutes in 1/10000 of a minute.
            ' "S20345678" gives -(20 * 600000 + 345678) = -12345678. The longitude "W001234567"
            ' gives -(600000 + 234567) = -834567, and the signed altitude "-00042" gives -42.
            line.Answer(Pc("$W" & "Well 7".PadRight(16) & "S20345678W001234567-00042"))
            line.Comms.PcGetSite(ident, lat, lon, alt)
            Assert.Equal({"Well 7", "-12345678", "-834567", "-42"}, {ident, CStr(lat), CStr(lon), CStr(alt)})

            ' This covers the other hemispheres and the largest minutes: 51 * 600000 + 30000 =
            ' 30630000, and 179 * 600000 + 599999 = 107999999.
            line.Answer(Pc("$W" & "North bank".PadRight(16) & "N51030000E179599999+00123"))
            line.Comms.PcGetSite(ident, lat, lon, alt)
            Assert.Equal({"North bank", "30630000", "107999999", "123"}, {ident, CStr(lat), CStr(lon), CStr(alt)})

            ' A blank ident is returned as an empty string, and an all-dash position gives Nothing
            ' for latitude, longitude and altitude.
            line.Answer(Pc("$W" & New String(" "c, 16) & New String("-"c, 25)))
            line.Comms.PcGetSite(ident, lat, lon, alt)
            Assert.Equal("", ident)
            Assert.Null(lat)
            Assert.Null(lon)
            Assert.Null(alt)
        End Using
    End Sub

    <Fact>
    Public Sub PcGetLogEntriesDecodesABlockAndTellsMeasurementsAndEvents()
        Using line As New DeviceLine()
            line.Comms.SetPcParams()
            Dim sent = line.Answer(LogFrame("N"c, LogEntries(False)))
            ' Each array has eight elements, one for each entry in the frame.
            Dim isMeasure(7), isEvent(7) As Boolean, time(7) As DateTime, temp(7), press(7) As Double
            line.Comms.PcGetLogEntries(16, isMeasure, time, temp, press, isEvent)
            ' The start index goes out as six digits. The checksum is "N" (0x4E) XOR "1" XOR "6",
            ' which is 0x4E XOR 0x07 = 0x49.
            Assert.Equal("$N000016*49" & vbLf, sent.Result)
            AssertBlock(isMeasure, time, temp, press, isEvent)
        End Using
    End Sub

    ''' <summary>
    ''' EC entries are 18 bytes each instead of 14, because a four-byte EC value follows the
    ''' temperature.
    ''' </summary>
    <Fact>
    Public Sub PcGetECLogEntriesDecodesTheLongerEntriesWithEC()
        Using line As New DeviceLine()
            line.Comms.SetPcParams()
            line.Answer(LogFrame("N"c, LogEntries(True)))
            Dim isMeasure(7), isEvent(7) As Boolean, time(7) As DateTime, temp(7), press(7), ec(7) As Double
            line.Comms.PcGetECLogEntries(16, isMeasure, time, temp, press, isEvent, ec)
            AssertBlock(isMeasure, time, temp, press, isEvent)
            Assert.Equal(ECs.Select(Function(v) CDbl(v)).ToArray(), ec)
        End Using
    End Sub

    <Fact>
    Public Sub PcGetLogEntriesRefusesACorruptFrameAndTimesOutOnAShortOne()
        Dim good As Byte() = LogFrame("N"c, LogEntries(False))
        Dim badChecksum As Byte() = CType(good.Clone(), Byte())
        ' The low checksum digit sits just before the LF. It is set to "0" or "1", whichever
        ' differs, so the checksum is sure to be wrong.
        badChecksum(good.Length - 2) = CByte(If(badChecksum(good.Length - 2) = AscW("0"c), AscW("1"c), AscW("0"c)))
        Dim impossible = LogEntries(False)
        ' Byte 6 of entry 1 is its month.
        impossible(1)(6) = 13 ' month 13 in a measurement
        Dim corrupt As New Dictionary(Of String, Byte()) From {
            {"bad checksum", badChecksum},
            {"wrong letter", LogFrame("M"c, LogEntries(False))},
            {"impossible date", LogFrame("N"c, impossible)}}
        Dim isMeasure(7), isEvent(7) As Boolean, time(7) As DateTime, temp(7), press(7) As Double
        Using line As New DeviceLine()
            line.Comms.SetPcParams()
            For Each frame In corrupt
                line.Answer(frame.Value)
                Dim ex As Exception = Record.Exception(Sub() line.Comms.PcGetLogEntries(0, isMeasure, time, temp, press, isEvent))
                Assert.True(TypeOf ex Is LeveLineComms.InvalRespException, frame.Key & " gave " & If(ex?.ToString(), "no exception"))
            Next

            ' Half a frame has no LF, so the reply never completes and the read ends in
            ' TimeoutException instead of InvalRespException.
            line.Answer(good.Take(good.Length \ 2).ToArray())
            Assert.Throws(Of TimeoutException)(Sub() line.Comms.PcGetLogEntries(0, isMeasure, time, temp, press, isEvent))
        End Using
    End Sub

    <Fact>
    Public Sub Sdi12IdentAndSwitchToPcProtocolAreAccepted()
        Dim serNr As String = Nothing, indicator As Char, fwVer As String = Nothing
        Using line As New DeviceLine()
            line.Comms.SetSdi12Params()
            ' The reply follows the SDI-12 identification layout: address, version, an 8-character
            ' vendor field, a 6-character model, a 3-digit version, then the rest. From that,
            ' "201" is expected as "2.01", "20000071" as the serial and the last "1" as the
            ' indicator.
            Dim sent = line.Answer("013DRAREFENLLINE1201200000711" & vbCr & vbLf)
            line.Comms.Sdi12SendIdent(serNr, indicator, fwVer)
            ' The device side stops reading at "!", so an SDI-12 command has no line ending.
            Assert.Equal("?I!", sent.Result)
            Assert.Equal({"20000071", "1", "2.01"}, {serNr, CStr(indicator), fwVer})

            sent = line.Answer("0" & vbCr & vbLf)
            line.Comms.Sdi12SetPcProtocol()
            Assert.Equal("?XQ0!", sent.Result)
        End Using
    End Sub

    <Fact>
    Public Sub Sdi12IdentOfAnotherVendorIsRefused()
        Using line As New DeviceLine()
            line.Comms.SetSdi12Params()
            ' This differs from the accepted reply in only one letter of the vendor field.
            line.Answer("013DRAREFANLLINE1201200000711" & vbCr & vbLf)
            Assert.Throws(Of LeveLineComms.InvalRespException)(Sub() line.Comms.Sdi12SendIdent(Nothing, Nothing, Nothing))
        End Using
    End Sub

    ''' <summary>A PC protocol text frame: body + "*" + uppercase XOR of all but "$" + LF.</summary>
    Private Shared Function Pc(body As String) As String
        Dim chk As Integer = 0
        ' Substring(1) leaves the "$" out of the checksum.
        For Each c As Char In body.Substring(1)
            chk = chk Xor AscW(c)
        Next
        ' "X2" gives two uppercase hex digits; the refusal test depends on that case.
        Return body & "*" & chk.ToString("X2") & vbLf
    End Function

    ''' <summary>"$" + letter + entries + "*" + uppercase XOR of letter and entries + LF.</summary>
    Private Shared Function LogFrame(letter As Char, entries As List(Of Byte())) As Byte()
        ' The letter is put in front of the entry bytes so the checksum covers both. Only "$" is
        ' outside it.
        Dim data As Byte() = {CByte(AscW(letter))}.Concat(entries.SelectMany(Function(e) e)).ToArray()
        Dim chk As Byte = 0
        For Each b As Byte In data
            chk = chk Xor b
        Next
        Return {CByte(AscW("$"c))}.Concat(data).Concat(Encoding.ASCII.GetBytes("*" & chk.ToString("X2") & vbLf)).ToArray()
    End Function

    ''' <summary>
    ''' The eight entries: flags, hour, minute, second, tenths, day, month, year - 2000, Int32 LE
    ''' pressure in 0.01 mbar, Int16 LE temperature in 0.01 C, and with EC an Int32 LE EC.
    ''' </summary>
    Private Shared Function LogEntries(withEC As Boolean) As List(Of Byte())
        Dim entries As New List(Of Byte())
        For i As Integer = 0 To 7
            ' Entries 0 to 5 get flag 1, a measurement, except entry 2, which gets 3, a
            ' measurement and an event. Entry 6 gets 2, an event only, and entry 7 gets 0.
            Dim flags As Byte = CByte(If(i < 6, If(i = 2, 3, 1), If(i = 6, 2, 0)))
            Dim t As DateTime = If(i < 6, Times(i), New DateTime(2026, 12, 1))
            ' Tenths come from the milliseconds: entry 5 has 500 ms, giving 5. From entry 3 onward
            ' the times pass midnight into 2027, so the year byte becomes 27.
            Dim e As New List(Of Byte) From {flags, CByte(t.Hour), CByte(t.Minute), CByte(t.Second), CByte(t.Millisecond \ 100), CByte(t.Day), CByte(t.Month), CByte(t.Year - 2000)}
            ' The whole eight-byte header of entry 7 is zero, including its day and month. Its
            ' pressure and temperature are still appended.
            If i = 7 Then e = Enumerable.Repeat(CByte(0), 8).ToList()
            e.AddRange(BitConverter.GetBytes(Pressures(i)))
            e.AddRange(BitConverter.GetBytes(Temperatures(i)))
            If withEC Then e.AddRange(BitConverter.GetBytes(ECs(i)))
            entries.Add(e.ToArray())
        Next
        Return entries
    End Function

    Private Shared Sub AssertBlock(isMeasure As Boolean(), time As DateTime(), temp As Double(), press As Double(), isEvent As Boolean())
        Assert.Equal({True, True, True, True, True, True, False, False}, isMeasure)
        Assert.Equal({False, False, True, False, False, False, True, False}, isEvent)
        ' Only the six measurement times are compared. Temperature and pressure are compared on
        ' all eight entries, scaled by 1/100, so entry 7 gives -37.5 and 9655.24.
        Assert.Equal(Times, time.Take(6).ToArray())
        Assert.Equal(Temperatures.Select(Function(v) v / 100).ToArray(), temp)
        Assert.Equal(Pressures.Select(Function(v) v / 100).ToArray(), press)
    End Sub

End Class
