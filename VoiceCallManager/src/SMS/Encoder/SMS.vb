Namespace SMS.Encoder
    ''' <summary>Builds an SMS-SUBMIT PDU (3GPP TS 23.040), with the service-centre part in front.</summary>
    Public Class SMS
        Public Enum ENUM_TP_SRI
            No_SMS_Report = 0
            Request_SMS_Report = 1
        End Enum

        Public ServiceCenterNumber As String
        Public TP_Status_Report_Request As ENUM_TP_SRI
        Public TP_Destination_Address As String
        ''' <summary>0 = GSM 7-bit default alphabet, 8 = UCS2.</summary>
        Public TP_Data_Coding_Scheme As Integer
        Public TP_Message_Reference As Integer
        ''' <summary>Relative validity period (one octet).</summary>
        Public TP_Validity_Period As Integer = &HFF
        Public TP_User_Data As String = ""

        Public Function GetSMSPDUCode() As String
            Return Build("", TP_User_Data)
        End Function

        ''' <summary>The PDU for one part: header (as hex, "" for none) and the text it carries.</summary>
        Protected Function Build(ByVal udh As String, ByVal text As String) As String
            Dim sca As String = "00"
            If Not String.IsNullOrEmpty(ServiceCenterNumber) Then
                Dim a As String = AddressOctets(ServiceCenterNumber)
                sca = (a.Length \ 2 + 1).ToString("X2") & TypeOf_(ServiceCenterNumber) & a
            End If
            Dim fo As Integer = &H11 Or If(TP_Status_Report_Request = ENUM_TP_SRI.Request_SMS_Report, &H20, 0) Or If(udh <> "", &H40, 0)
            Dim da As String = TP_Destination_Address.TrimStart("+"c)
            Dim head As String = fo.ToString("X2") & (TP_Message_Reference And &HFF).ToString("X2") & da.Length.ToString("X2") & TypeOf_(TP_Destination_Address) & AddressOctets(da) & "00" & TP_Data_Coding_Scheme.ToString("X2") & (TP_Validity_Period And &HFF).ToString("X2")
            Dim hdr As Byte() = SMSBase.Hex2Bytes(udh)
            If TP_Data_Coding_Scheme = 8 Then
                Dim ud As Byte() = hdr.Concat(System.Text.Encoding.BigEndianUnicode.GetBytes(text)).ToArray()
                Return sca & head & ud.Length.ToString("X2") & BitConverter.ToString(ud).Replace("-", "")
            End If
            ' 7-bit: the header's octets, fill bits up to a septet boundary, then the septets.
            Dim skip As Integer = (hdr.Length * 8 + 6) \ 7
            Dim septets As New List(Of Integer)
            For Each ch As Char In text
                Dim v As Integer = SMSBase.GSM7.IndexOf(ch)
                septets.Add(If(v < 0, SMSBase.GSM7.IndexOf("?"c), v))
            Next
            Dim udl As Integer = skip + septets.Count
            Dim bytes((udl * 7 + 7) \ 8 - 1) As Byte
            hdr.CopyTo(bytes, 0)
            For k As Integer = 0 To septets.Count - 1
                Dim bit As Integer = (skip + k) * 7
                bytes(bit \ 8) = CByte(bytes(bit \ 8) Or ((septets(k) << (bit Mod 8)) And &HFF))
                If bit Mod 8 > 1 Then bytes(bit \ 8 + 1) = CByte(bytes(bit \ 8 + 1) Or (septets(k) >> (8 - bit Mod 8)))
            Next
            Return sca & head & udl.ToString("X2") & BitConverter.ToString(bytes).Replace("-", "")
        End Function

        Private Shared Function TypeOf_(ByVal number As String) As String
            Return If(number.StartsWith("+"), "91", "81")
        End Function

        ''' <summary>The digits as swapped semi-octets, padded with F.</summary>
        Private Shared Function AddressOctets(ByVal number As String) As String
            Dim d As String = number.TrimStart("+"c)
            Return SMSBase.SwapPairs(If(d.Length Mod 2 = 1, d & "F", d))
        End Function
    End Class

    ''' <summary>A long text sent in parts, each with a concatenation header (16-bit reference, IE 08).</summary>
    Public Class ConcatenatedShortMessage
        Inherits SMS
        Private Shared reference As Integer = New Random().Next(&H10000)

        Public Function GetEMSPDUCode() As String()
            ' The 7-octet header takes 8 septets, or 7 octets of UCS2.
            Dim size As Integer = If(TP_Data_Coding_Scheme = 8, 66, 152)
            Dim count As Integer = (TP_User_Data.Length + size - 1) \ size
            reference = (reference + 1) And &HFFFF
            Dim parts(count - 1) As String
            For i As Integer = 0 To count - 1
                Dim udh As String = "060804" & reference.ToString("X4") & count.ToString("X2") & (i + 1).ToString("X2")
                parts(i) = Build(udh, TP_User_Data.Substring(i * size, Math.Min(size, TP_User_Data.Length - i * size)))
            Next
            Return parts
        End Function
    End Class
End Namespace
