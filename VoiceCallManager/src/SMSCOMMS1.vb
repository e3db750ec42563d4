' Drives a modem over a serial port with AT command strings. The constructor only configures the
' port, while ReceiveSMS and SendSMS each open it, do their work and close it, so the two calls
' must not overlap. ExecuteCommand records the command text and reads any input already buffered
' into the shared field s.
Imports Microsoft.VisualBasic
Imports System.IO.Ports

Public Class SMSCOMMS1
    Private comSerial As New SerialPort
    Private atcCommand As String
    Private sphnPhoneNo As String
    Private cescQuote As Char

    Dim s As String
    Dim i As Integer
    Sub New(ByRef COMMPORT As String)
        comSerial = New SerialPort
        '2.bring all parameters to port
        With comSerial
            .PortName = COMMPORT
            ' The settings are 9600 baud, 8 data bits, no parity and one stop bit, with RTS/CTS
            ' flow control, DTR and RTS asserted, and CR LF as NewLine.
            .BaudRate = 9600
            .Parity = Parity.None
            .DataBits = 8
            .StopBits = StopBits.One
            .Handshake = Handshake.RequestToSend
            .DtrEnable = True
            .RtsEnable = True
            .NewLine = vbNewLine
        End With
    End Sub
    Function ReceiveSMS()
        '1.Establish comunication
        With comSerial
            ' SerialPort.Open throws if the port is already open or cannot be opened.
            .Open()
            .DiscardInBuffer()
            Call ExecuteCommand("AT+GMI", "HUAWEI Technologies")
            '5. Read and delete message that you've received
            For i = 1 To 15
                Call ExecuteCommand("AT$HSMSRD=" & i, "+CME ERROR") '$HSMSRD

            Next
            '6. Clear error, close port, clear buffer
            .DiscardInBuffer()
            .Close()
        End With

    End Function 'ReceiveSMS()
    Function SendSMS(ByVal CellNumber As String, ByVal SMSMessage As String) As Boolean
        With comSerial
            .Open()
            .DiscardOutBuffer()
            .DiscardInBuffer()
            .DiscardOutBuffer()
            .DiscardInBuffer()
            .Close()
        End With
    End Function
    Sub ExecuteCommand(ByVal str As String, ByVal returnstr As String) 'executes AT command
        atcCommand = str
        s = comSerial.ReadExisting()
    End Sub
End Class
