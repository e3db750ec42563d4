Imports VoiceCallManager
Imports VoiceCallManager.SMS
Imports VoiceCallManager.SMS.Decoder
Imports Xunit

Public Class PDUTests
    ''' <summary>
    ''' Uses the concatenated message once the text exceeds 70 characters for UCS2 (dcs 8) or 160
    ''' for the default alphabet.
    ''' </summary>
    Private Shared Function Submit(ByVal text As String, ByVal dcs As Integer) As Encoder.SMS
        Dim m As Encoder.SMS = If(text.Length > If(dcs = 8, 70, 160), New Encoder.ConcatenatedShortMessage, New Encoder.SMS)
        m.ServiceCenterNumber = "+919000000000" : m.TP_Destination_Address = "919876543210"
        m.TP_Data_Coding_Scheme = dcs : m.TP_User_Data = text
        Return m
    End Function

    <Fact>
    Public Sub AnEncodedSubmitDecodesToItsNumberAndText()
        ' Short enough for one part; '@' is the character coded as zero in the default 7-bit
        ' alphabet.
        Dim pdu As String = Submit("Hello @ world!", 0).GetSMSPDUCode()
        Dim b As PDUDecoder.BaseInfo = PDUDecoder.Decode(pdu)
        Assert.Equal(SMSBase.SMSType.SMS_SUBMIT, b.Type)
        Assert.Equal("919876543210", b.DestinationNumber)
        Assert.Equal("Hello @ world!", b.Text)
        ' SendSMS's arithmetic: the TPDU length is the whole less the SMSC part and its length octet.
        Dim tpdu As Integer = (Len(pdu) - Val("&H" & Left(pdu, 2)) * 2 - 2) / 2
        ' The formula works out to len/2 − L − 1, where L is the SMSC length octet. Matching len/2
        ' − 8 means L = 7: a type octet plus 6 octets for the 12-digit center number.
        Assert.Equal(pdu.Length \ 2 - 8, tpdu)
    End Sub

    <Fact>
    Public Sub ALongTextGoesInNumberedParts()
        ' 200 characters exceed 160, so the text is split.
        Dim text As String = New String("x"c, 152) & New String("y"c, 48)
        Dim parts As String() = CType(Submit(text, 0), Encoder.ConcatenatedShortMessage).GetEMSPDUCode()
        Assert.Equal(2, parts.Length)
        Dim first As PDUDecoder.BaseInfo = PDUDecoder.Decode(parts(0)), second As PDUDecoder.BaseInfo = PDUDecoder.Decode(parts(1))
        Assert.Equal(SMSBase.SMSType.EMS_SUBMIT, first.Type)
        ' EMSTotolPiece is the total of 2, and the pieces are numbered 1 and 2.
        Assert.Equal({2, 1, 2, 2}, {first.EMSTotolPiece, first.EMSCurrentPiece, second.EMSTotolPiece, second.EMSCurrentPiece})
        ' The parts' texts joined give back the original text.
        Assert.Equal(text, first.Text & second.Text)
    End Sub

    <Fact>
    Public Sub UCS2TextRoundTrips()
        ' Cyrillic text with dcs 8 survives encoding and decoding unchanged.
        Assert.Equal("Привет мир", PDUDecoder.Decode(Submit("Привет мир", 8).GetSMSPDUCode()).Text)
    End Sub

    <Fact>
    Public Sub ADeliverWrittenByHandFromTheStandard()
        ' No SMSC; SMS-DELIVER; originator +46708251358; PID 0; DCS 0; 2026-12-14 10:30:00; "hellohello".
        Dim b As PDUDecoder.BaseInfo = PDUDecoder.Decode("0004" & "0B916407281553F8" & "0000" & "62214101030000" & "0A" & "E8329BFD4697D9EC37")
        Assert.Equal(SMSBase.SMSType.SMS_RECEIVED, b.Type)
        Assert.Equal("+46708251358", b.SourceNumber)
        Assert.Equal(New Date(2026, 12, 14, 10, 30, 0), b.ReceivedDate)
        Assert.Equal("hellohello", b.Text)
    End Sub

    <Fact>
    Public Sub AStatusReportAndAMalformedPDU()
        ' A status report carries the recipient's number, the report's status, and two timestamps.
        Dim b As PDUDecoder.BaseInfo = PDUDecoder.Decode("00" & "06" & "05" & "0C91191989674523" & "62214101030000" & "62214101040000" & "00")
        Assert.Equal(SMSBase.SMSType.SMS_STATUS_REPORT, b.Type)
        Assert.Equal("+919198765432", b.SourceNumber)
        ' The status decodes to delivered to the receiving entity.
        Assert.Equal(SMS_STATUS_REPORT.EnumStatus.Received_by_SME, b.StatusFromReport)
        Assert.Equal(New Date(2026, 12, 14, 10, 40, 0), CDate(b.DestinationReceivedDate))
        ' A PDU too short to parse does not throw. Its Text is a fixed error prefix followed by
        ' the input.
        Assert.Equal("PDU½âÂë´íÎó:0001", PDUDecoder.Decode("0001").Text)
    End Sub
End Class
