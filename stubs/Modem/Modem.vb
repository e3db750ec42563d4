' Stand-in for the GSM modem that the program drives over a serial port. socat runs it on a pseudo-terminal:
'   socat PTY,link=/dev/ttyUSB0,raw,echo=0 EXEC:"mono Modem.exe BSNL_3G 404450000000001 modem.log [caller [seconds]]"
' It answers the AT commands of VoiceCallClass with the reply texts of the device type (its first argument, _ for space). The last
' digit of a dialled number decides the call: 5 busy, 6 no answer, 7 answered and hung up by the far end after 3 s,
' any other answered and kept until AT+CHUP. Each SMS PDU sent with AT+CMGS is written to the log file, one line each.
' With a caller number the modem rings from it every 5 s while idle (RING and *ECAV lines); an answered incoming call
' (ATA) is ended by the far end after the given seconds (default 5). modem-shim.c lets Mono open the pty.
Imports System.IO
Imports System.Text
Imports System.Threading

Module Modem
    Private Out As Stream = Console.OpenStandardOutput()
    Private ReadOnly Gate As New Object
    Private Connect, Busy, FarHangup As String
    Private Imsi, LogFile, Caller As String
    Private CallSeconds As Integer = 5
    Private InCall, Answered As Boolean
    Private CallId As Integer
    Private LastReason As String = "No cause information available"

    Sub Main(ByVal args() As String)
        Dim r As String() = Replies(args(0).Replace("_", " "))
        Connect = r(0) : Busy = r(1) : FarHangup = r(2)
        Imsi = args(1) : LogFile = args(2)
        If args.Length > 3 Then Caller = args(3)
        If args.Length > 4 Then CallSeconds = CInt(args(4))
        If Caller IsNot Nothing Then
            Dim ring As New Thread(AddressOf Ringer) With {.IsBackground = True}
            ring.Start()
        End If
        Dim input As Stream = Console.OpenStandardInput()
        Dim line As New StringBuilder
        Dim pdu As Boolean
        Do
            Dim b As Integer = input.ReadByte()
            If b < 0 Then Exit Do
            If pdu Then
                If b = 26 Then
                    File.AppendAllText(LogFile, "PDU " & line.ToString().Trim() & vbLf)
                    line.Clear() : pdu = False
                    Send(vbCrLf & "+CMGS: 1" & vbCrLf & vbCrLf & "OK" & vbCrLf)
                Else
                    line.Append(ChrW(b))
                End If
            ElseIf b = 13 Or b = 10 Then
                Dim cmd As String = line.ToString().Trim()
                line.Clear()
                If cmd <> "" Then pdu = Handle(cmd)
            Else
                line.Append(ChrW(b))
            End If
        Loop
    End Sub

    ''' <summary>Connected, busy, and far-end hang-up texts of each device type, as VoiceCallClass.FindCommands reads them.</summary>
    Private Function Replies(ByVal type As String) As String()
        Select Case type
            Case "Nokia GSM" : Return {"SYNC", "BUSY", "NO CARRIER"}
            Case "Nokia Bluetooth Modem" : Return {"CR", "BUSY", "NO CARRIER"}
            Case "VISIONTEK 3G" : Return {"CONNECT", "CALL_END", "CALL_END"}
            Case "VISIONTEK GSM" : Return {"OK", "NO ANSWER", "CALL_END"}
            Case Else : Return {"*ECAV: 1,3,1", "BUSY", "*ECAV: 1,0,1,08,016"}
        End Select
    End Function

    Private Sub Send(ByVal text As String)
        SyncLock Gate
            Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
            Try
                Out.Write(bytes, 0, bytes.Length)
                Out.Flush()
            Catch ex As IOException
                ' The line was closed (socat ended): the modem is switched off.
                Environment.Exit(0)
            End Try
        End SyncLock
    End Sub

    Private Sub Ok(Optional ByVal body As String = Nothing)
        Send(If(body Is Nothing, "", vbCrLf & body & vbCrLf) & vbCrLf & "OK" & vbCrLf)
    End Sub

    ''' <summary>Answers one command; True when the PDU of AT+CMGS follows.</summary>
    Private Function Handle(ByVal cmd As String) As Boolean
        Dim up As String = cmd.ToUpperInvariant()
        If up.StartsWith("ATDT") Then
            Dim number As String = up.Substring(4).Trim().TrimEnd(";"c)
            Ok()
            Dim id As Integer = Interlocked.Increment(CallId)
            InCall = True
            Answered = False
            Later(1000, id, Sub() Dial(number, id))
        ElseIf up = "AT+CHUP" Then
            ' A call that was never answered keeps its cause (busy, no answer).
            If InCall And Answered Then LastReason = "Normal call clearing"
            InCall = False
            Interlocked.Increment(CallId)
            Ok()
        ElseIf up = "ATA" Then
            InCall = True
            Answered = True
            Dim id As Integer = Interlocked.Increment(CallId)
            Ok()
            Later(CallSeconds * 1000, id, Sub()
                                              InCall = False
                                              LastReason = "Normal call clearing"
                                              Send(vbCrLf & FarHangup & vbCrLf)
                                          End Sub)
        ElseIf up = "AT+CSQ" Then
            Ok("+CSQ: 20,99")
        ElseIf up = "AT+CIMI" Then
            Ok(Imsi)
        ElseIf up = "AT+CSCA?" Then
            Ok("+CSCA: ""+919000000000"",145")
        ElseIf up = "AT+CEER" Then
            Ok("+CEER: " & LastReason)
        ElseIf up.StartsWith("AT+CMGS=") Then
            Send(vbCrLf & "> ")
            Return True
        ElseIf up.StartsWith("AT") Then
            Ok()
        Else
            Send(vbCrLf & "ERROR" & vbCrLf)
        End If
        Return False
    End Function

    ''' <summary>What the far end of a dialled number does, by its last digit.</summary>
    Private Sub Dial(ByVal number As String, ByVal id As Integer)
        Select Case number.Substring(number.Length - 1)
            Case "5"
                InCall = False
                LastReason = "User busy"
                Send(vbCrLf & Busy & vbCrLf)
            Case "6"
                LastReason = "No answer"
            Case "7"
                Answered = True
                Send(vbCrLf & Connect & vbCrLf)
                Later(3000, id, Sub()
                                    InCall = False
                                    LastReason = "Normal call clearing"
                                    Send(vbCrLf & FarHangup & vbCrLf)
                                End Sub)
            Case Else
                Answered = True
                Send(vbCrLf & Connect & vbCrLf)
        End Select
    End Sub

    ''' <summary>Runs act after ms unless the call it belongs to has ended or another has begun.</summary>
    Private Sub Later(ByVal ms As Integer, ByVal id As Integer, ByVal act As Action)
        Dim t As New Thread(Sub()
                                Thread.Sleep(ms)
                                If CallId = id Then act()
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Ringer()
        Do
            Thread.Sleep(5000)
            If Not InCall Then Send(vbCrLf & "RING" & vbCrLf & vbCrLf & "*ECAV: 1,6,1,,,""" & Caller & """,145" & vbCrLf)
        Loop
    End Sub
End Module
