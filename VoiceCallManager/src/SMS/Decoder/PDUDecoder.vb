' Turns a hex PDU string into a flat BaseInfo record. Decode asks SMSBase.GetSMSType which of five
' message kinds the PDU is, builds the matching parser object, and copies its address, timestamp,
' part count and status values into the record. A second step chooses 7-bit or Unicode text
' decoding from the parser's coding scheme, and for EMS kinds it leaves out the user-data header.
' An exception anywhere leaves the record partly filled and puts an error text in Text.
Namespace SMS.Decoder
Public Class PDUDecoder

    Sub New(ByVal PDUCode As String)
        Decode(PDUCode)
    End Sub

    ''' <summary>
    ''' A field that no branch sets keeps its default (Nothing, 0 or the zero Date), so receive
    ''' kinds and status reports fill SourceNumber and submit kinds fill DestinationNumber, never
    ''' both.
    ''' </summary>
    Structure BaseInfo
        Public SourceNumber As String
        Public DestinationNumber As String
        Public ReceivedDate As Date
        Public Text As String
        Public Type As SMS.SMSBase.SMSType
        Public EMSTotolPiece As Integer
        Public EMSCurrentPiece As Integer
        Public StatusFromReport As SMS.SMS_STATUS_REPORT.EnumStatus
        Public DestinationReceivedDate As Object
    End Structure

    Public Shared Function Decode(ByVal PDUCode As String) As BaseInfo
        Dim B As New BaseInfo
        ' Declared as Object so each branch's parser class is reached by member name through late
        ' binding; a member missing at run time raises an exception that lands in the Catch.
        Dim TempMS As Object
        Try
            Dim Type As SMS.SMSBase.SMSType
            Type = SMS.SMSBase.GetSMSType(PDUCode)

            B.Type = Type
            Select Case Type
                Case SMS.SMSBase.SMSType.EMS_RECEIVED
                    TempMS = New SMS.EMS_RECEIVED(PDUCode)
                    B.SourceNumber = TempMS.SrcAddressValue
                    ' Type-of-address 145 (0x91) marks an international number, so a leading plus
                    ' is added; other types keep the digits as parsed.
                    If TempMS.SrcAddressType = 145 Then B.SourceNumber = "+" & B.SourceNumber
                    B.ReceivedDate = TempMS.TP_SCTS
                    If TempMS.IE Is Nothing = False Then
                        Dim UDH As String = TempMS.IE(0).Data
                        ' Only the first information element is read; characters 5-6 give the
                        ' total part count and 7-8 the current part, both in hex.
                        B.EMSTotolPiece = Convert.ToInt32(Mid(UDH, 5, 2), 16)
                        ' For example, Data "00A20302" gives a total of 3 and a current part of 2.
                        B.EMSCurrentPiece = Convert.ToInt32(Mid(UDH, 7, 2), 16)
                    End If
                Case SMS.SMSBase.SMSType.SMS_RECEIVED
                    TempMS = New SMS.SMS_RECEIVED(PDUCode)
                    B.SourceNumber = TempMS.SrcAddressValue
                    If TempMS.SrcAddressType = 145 Then B.SourceNumber = "+" & B.SourceNumber
                    B.ReceivedDate = TempMS.TP_SCTS

                Case SMS.SMSBase.SMSType.EMS_SUBMIT
                    TempMS = New SMS.EMS_SUBMIT(PDUCode)
                    B.DestinationNumber = TempMS.DesAddressValue
                    If TempMS.DesAddressType = 145 Then B.DestinationNumber = "+" & B.DestinationNumber
                    If TempMS.IE Is Nothing = False Then
                        Dim UDH As String = TempMS.IE(0).Data
                        B.EMSTotolPiece = Convert.ToInt32(Mid(UDH, 5, 2), 16)
                        B.EMSCurrentPiece = Convert.ToInt32(Mid(UDH, 7, 2), 16)
                    End If
                Case SMS.SMSBase.SMSType.SMS_SUBMIT
                    TempMS = New SMS.SMS_SUBMIT(PDUCode)
                    B.DestinationNumber = TempMS.DesAddressValue
                    If TempMS.DesAddressType = 145 Then B.DestinationNumber = "+" & B.DestinationNumber

                Case SMS.SMSBase.SMSType.SMS_STATUS_REPORT
                    TempMS = New SMS.SMS_STATUS_REPORT(PDUCode)
                    B.SourceNumber = TempMS.SrcAddressValue
                    If TempMS.SrcAddressType = 145 Then B.SourceNumber = "+" & B.SourceNumber
                    B.ReceivedDate = TempMS.TP_SCTS
                    ' TP_DP is stored in an Object field without conversion.
                    B.DestinationReceivedDate = TempMS.TP_DP
                    B.StatusFromReport = TempMS.status
                Case Else
                    Stop
            End Select

            ' A coding scheme of exactly 0 selects the GSM 7-bit alphabet; every other value is
            ' decoded as Unicode.
            If TempMS.tp_DCS = 0 Then
                If Type = SMS.SMSBase.SMSType.SMS_RECEIVED Or Type = SMS.SMSBase.SMSType.SMS_STATUS_REPORT Or Type = SMS.SMSBase.SMSType.SMS_SUBMIT Then
                    B.Text = TempMS.decode7bit(TempMS.tp_UD, TempMS.TP_UDL)
                End If

                If Type = SMS.SMSBase.SMSType.EMS_RECEIVED Or Type = SMS.SMSBase.SMSType.EMS_SUBMIT Then
                    ' The header takes 1 + tp_udhl octets of 8 bits, and that length in septets is
                    ' taken off the count; with tp_udhl 5 that is 48 / 7, about 6.86, and because
                    ' / is floating-point division a fractional value is passed on.
                    B.Text = TempMS.decode7bit(TempMS.tp_ud, TempMS.tp_udl - ((8 * (1 + TempMS.tp_udhl)) / 7))
                End If
            Else
                B.Text = TempMS.DecodeUnicode(TempMS.TP_UD)
            End If
        Catch ex As Exception
            ' The text is a fixed prefix followed by the raw PDU, and any fields assigned before
            ' the failure stay in B.
            B.Text = "PDU½âÂë´íÎó:" & PDUCode
        End Try

        Return B
    End Function
End Class
End Namespace
