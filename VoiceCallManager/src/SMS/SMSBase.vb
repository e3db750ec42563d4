Namespace SMS
    ''' <summary>
    ''' An SMS PDU as the modem gives it: the service-centre part, then the TPDU (3GPP TS 23.040), text in the
    ''' GSM 7-bit default alphabet or UCS2 (TS 23.038).
    ''' </summary>
    Public Class SMSBase
        Public Enum SMSType
            SMS_RECEIVED = 0
            SMS_SUBMIT = 1
            SMS_STATUS_REPORT = 2
            EMS_RECEIVED = 3
            EMS_SUBMIT = 4
        End Enum

        ''' <summary>The GSM 7-bit default alphabet, by septet value.</summary>
        Friend Const GSM7 As String = "@£$¥èéùìòÇ" & vbLf & "Øø" & vbCr & "ÅåΔ_ΦΓΛΩΠΨΣΘΞ" & ChrW(27) & "ÆæßÉ !""#¤%&'()*+,-./0123456789:;<=>?¡ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÑÜ§¿abcdefghijklmnopqrstuvwxyzäöñüà"

        Public SrcAddressValue, DesAddressValue As String
        Public SrcAddressType, DesAddressType As Integer
        Public TP_SCTS, TP_DP As Date
        Public tp_DCS, TP_UDL, tp_udhl, TP_MR As Integer
        Public tp_UD As String = ""
        Public IE As InfoElem()
        Protected pdu As String, pos As Integer

        Public Class InfoElem
            Public Identifier As Integer
            ''' <summary>The element's data as hex.</summary>
            Public Data As String
        End Class

        Public Shared Function GetSMSType(ByVal PDUCode As String) As SMSType
            Dim fo As Integer = CInt("&H" & Mid(PDUCode, CInt("&H" & Left(PDUCode, 2)) * 2 + 3, 2))
            Dim udh As Boolean = (fo And &H40) <> 0
            Select Case fo And 3
                Case 0 : Return If(udh, SMSType.EMS_RECEIVED, SMSType.SMS_RECEIVED)
                Case 1 : Return If(udh, SMSType.EMS_SUBMIT, SMSType.SMS_SUBMIT)
                Case 2 : Return SMSType.SMS_STATUS_REPORT
            End Select
            Throw New ArgumentException("Unknown message type")
        End Function

        ''' <summary>Skips the service-centre part and returns the first octet of the TPDU.</summary>
        Protected Function Start(ByVal PDUCode As String) As Integer
            pdu = PDUCode.Trim()
            pos = CInt("&H" & Left(pdu, 2)) * 2 + 2
            Return Octet()
        End Function

        Protected Function Octet() As Integer
            Dim v As Integer = CInt("&H" & pdu.Substring(pos, 2))
            pos += 2
            Return v
        End Function

        ''' <summary>An address: digit count, type of address, swapped semi-octets.</summary>
        Protected Sub Address(ByRef value As String, ByRef type As Integer)
            Dim digits As Integer = Octet()
            type = Octet()
            value = Swapped(pdu.Substring(pos, ((digits + 1) \ 2) * 2)).Substring(0, digits)
            pos += ((digits + 1) \ 2) * 2
        End Sub

        ''' <summary>Semi-octets read back in order, the F padding dropped.</summary>
        Protected Shared Function Swapped(ByVal s As String) As String
            Return SwapPairs(s).Replace("F", "")
        End Function

        ''' <summary>Swaps each pair of hex digits: the semi-octet order of addresses and time stamps, both ways.</summary>
        Friend Shared Function SwapPairs(ByVal s As String) As String
            Dim r As New Text.StringBuilder
            For i As Integer = 0 To s.Length - 2 Step 2
                r.Append(s(i + 1)).Append(s(i))
            Next
            Return r.ToString()
        End Function

        ''' <summary>A service-centre time stamp: seven swapped semi-octets, year to second, then the zone.</summary>
        Protected Function TimeStamp() As Date
            Dim t As String = Swapped(pdu.Substring(pos, 14))
            pos += 14
            Return New Date(2000 + CInt(t.Substring(0, 2)), CInt(t.Substring(2, 2)), CInt(t.Substring(4, 2)), CInt(t.Substring(6, 2)), CInt(t.Substring(8, 2)), CInt(t.Substring(10, 2)))
        End Function

        ''' <summary>The user data: its length, then (when the header flag is set) the information elements.</summary>
        Protected Sub UserData(ByVal header As Boolean)
            TP_UDL = Octet()
            tp_UD = pdu.Substring(pos)
            If Not header Then Return
            tp_udhl = CInt("&H" & tp_UD.Substring(0, 2))
            Dim list As New List(Of InfoElem), i As Integer = 2
            While i < (tp_udhl + 1) * 2
                Dim n As Integer = CInt("&H" & tp_UD.Substring(i + 2, 2))
                list.Add(New InfoElem With {.Identifier = CInt("&H" & tp_UD.Substring(i, 2)), .Data = tp_UD.Substring(i + 4, n * 2)})
                i += 4 + n * 2
            End While
            IE = list.ToArray()
        End Sub

        ''' <summary>The last count septets of the packed user data (a header's septets come first).</summary>
        Public Function decode7bit(ByVal ud As String, ByVal count As Integer) As String
            Dim bytes As Byte() = Hex2Bytes(ud), r As New Text.StringBuilder
            Dim total As Integer = If(TP_UDL > 0, TP_UDL, bytes.Length * 8 \ 7)
            For k As Integer = Math.Max(0, total - count) To total - 1
                Dim bit As Integer = k * 7, v As Integer = bytes(bit \ 8) >> (bit Mod 8)
                If bit Mod 8 > 1 AndAlso bit \ 8 + 1 < bytes.Length Then v = v Or (CInt(bytes(bit \ 8 + 1)) << (8 - bit Mod 8))
                r.Append(GSM7(v And &H7F))
            Next
            Return r.ToString()
        End Function

        ''' <summary>UCS2 text, after the user data header when there is one.</summary>
        Public Function DecodeUnicode(ByVal ud As String) As String
            If IE IsNot Nothing Then ud = ud.Substring((tp_udhl + 1) * 2)
            Return System.Text.Encoding.BigEndianUnicode.GetString(Hex2Bytes(ud))
        End Function

        Friend Shared Function Hex2Bytes(ByVal s As String) As Byte()
            Dim b((s.Length \ 2) - 1) As Byte
            For i As Integer = 0 To b.Length - 1
                b(i) = CByte("&H" & s.Substring(i * 2, 2))
            Next
            Return b
        End Function
    End Class

    ''' <summary>SMS-DELIVER: originating address, protocol id, coding scheme, time stamp, user data.</summary>
    Public Class SMS_RECEIVED
        Inherits SMSBase

        Public Sub New(ByVal PDUCode As String)
            Dim fo As Integer = Start(PDUCode)
            Address(SrcAddressValue, SrcAddressType)
            Octet()
            tp_DCS = Octet()
            TP_SCTS = TimeStamp()
            UserData((fo And &H40) <> 0)
        End Sub
    End Class

    Public Class EMS_RECEIVED
        Inherits SMS_RECEIVED

        Public Sub New(ByVal PDUCode As String)
            MyBase.New(PDUCode)
        End Sub
    End Class

    ''' <summary>SMS-SUBMIT: reference, destination address, protocol id, coding scheme, validity, user data.</summary>
    Public Class SMS_SUBMIT
        Inherits SMSBase

        Public Sub New(ByVal PDUCode As String)
            Dim fo As Integer = Start(PDUCode)
            TP_MR = Octet()
            Address(DesAddressValue, DesAddressType)
            Octet()
            tp_DCS = Octet()
            Select Case (fo >> 3) And 3
                Case 2 : pos += 2
                Case 1, 3 : pos += 14
            End Select
            UserData((fo And &H40) <> 0)
        End Sub
    End Class

    Public Class EMS_SUBMIT
        Inherits SMS_SUBMIT

        Public Sub New(ByVal PDUCode As String)
            MyBase.New(PDUCode)
        End Sub
    End Class

    ''' <summary>SMS-STATUS-REPORT: reference, recipient address, time stamp, discharge time, status.</summary>
    Public Class SMS_STATUS_REPORT
        Inherits SMSBase

        ''' <summary>TP-Status (TS 23.040 9.2.3.15).</summary>
        Public Enum EnumStatus
            Received_by_SME = 0
            Forwarded_not_confirmed = 1
            Replaced_by_SC = 2
            Congestion_still_trying = &H20
            SME_busy_still_trying = &H21
            Remote_procedure_error = &H40
            Incompatible_destination = &H41
            Validity_period_expired = &H46
        End Enum

        Public status As EnumStatus

        Public Sub New(ByVal PDUCode As String)
            Start(PDUCode)
            TP_MR = Octet()
            Address(SrcAddressValue, SrcAddressType)
            TP_SCTS = TimeStamp()
            TP_DP = TimeStamp()
            status = CType(Octet(), EnumStatus)
        End Sub
    End Class
End Namespace
