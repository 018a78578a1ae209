' Stand-in for the SMS library that sends text messages through a GSM modem on a serial port
' (GarviLin.SMSapplication.clsSMS). A modem is a device this machine does not have, so the port is
' only described, never opened, and each message is kept in Sent (number and text) instead of being
' given to the modem.
Imports System.IO.Ports

Namespace GarviLin.SMSapplication
    Public Class clsSMS
        ''' <summary>The messages "sent", in order: the phone number and the text.</summary>
        Public Shared ReadOnly Sent As New List(Of String())

        ''' <summary>A serial port set as asked (name, speed, data bits, timeouts in ms), not opened.</summary>
        Public Function OpenPort(ByVal PortName As String, ByVal BaudRate As Integer, ByVal DataBits As Integer, ByVal ReadTimeout As Integer, ByVal WriteTimeout As Integer) As SerialPort
            Dim port As New SerialPort(PortName, BaudRate, Parity.None, DataBits, StopBits.One)
            port.ReadTimeout = ReadTimeout
            port.WriteTimeout = WriteTimeout
            Return port
        End Function

        ''' <summary>Keeps the message to PhoneNo; True as a modem that accepted it would answer.</summary>
        Public Function sendMsg(ByVal port As SerialPort, ByVal PhoneNo As String, ByVal Message As String) As Boolean
            SyncLock Sent
                Sent.Add(New String() {PhoneNo, Message})
            End SyncLock
            Return True
        End Function
    End Class
End Namespace
