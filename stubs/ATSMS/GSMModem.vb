' Replacement of the ATSMS GSM modem component, which can't be had: only the members that
' SMSDemoApp calls. It talks AT commands to the modem over the port, which it opens as a file,
' since Mono's SerialPort can't open a pseudo-terminal; the line settings are kept, not applied.
' The port is opened twice, for writing and for the reader thread, as Mono's FileStream is not
' safe to read and write from two threads.
Namespace Common
    Public Enum EnumParity
        None
    End Enum

    Public Enum EnumStopBits
        One
    End Enum

    Public Enum EnumFlowControl
        Hardware
    End Enum
End Namespace

Public Class OutboxSMSSentEventArgs
    Inherits EventArgs

    Public Property DestinationNumber As String
    ' 0 when the modem took the message, else the +CMS ERROR code (500, unknown error, without one)
    Public Property ErrorCode As Integer
End Class

Public Class GSMModem
    Public Event OutboxSMSSent(ByVal e As OutboxSMSSentEventArgs)

    Public Property Port As String
    Public Property BaudRate As Integer
    Public Property DataBits As Integer
    Public Property Parity As Common.EnumParity
    Public Property StopBits As Common.EnumStopBits
    Public Property FlowControl As Common.EnumFlowControl

    Private line As FileStream
    Private answers As FileStream
    Private modemName As String
    ' What the modem answered to the command in progress; every reader thread appends here, since
    ' a reader of an earlier connection may still be blocked in a read of the same device.
    Private ReadOnly received As New StringBuilder
    ' OutboxSMSSent is raised on the thread that created the modem.
    Private ReadOnly creator As SynchronizationContext = SynchronizationContext.Current
    Private outbox As Tasks.Task = Tasks.Task.CompletedTask

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return line IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property Manufacturer As String
        Get
            Return modemName
        End Get
    End Property

    Public WriteOnly Property Echo As Boolean
        Set(ByVal value As Boolean)
            Command(If(value, "ATE1", "ATE0"))
        End Set
    End Property

    Public Sub Connect()
        line = New FileStream(Port, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim opened As New FileStream(Port, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        answers = opened
        Dim reader As New Thread(Sub() ReadAnswers(opened))
        reader.IsBackground = True
        reader.Start()
        Try
            If Not Command("AT").EndsWith("OK" & vbCrLf) Then Throw New IOException("The modem did not answer AT with OK")
            modemName = Command("AT+CGMI").Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)(0)
        Catch
            Disconnect()
            Throw
        End Try
    End Sub

    Public Sub Disconnect()
        line.Close()
        answers.Close()
        line = Nothing
    End Sub

    ' Queues the message; the modem is given one message at a time, in the order queued.
    Public Sub SendSMSToOutbox(ByVal number As String, ByVal text As String)
        outbox = outbox.ContinueWith(Sub() Send(number, text))
    End Sub

    Private Sub Send(ByVal number As String, ByVal text As String)
        Dim sent As New OutboxSMSSentEventArgs With {.DestinationNumber = number, .ErrorCode = 500}
        Try
            SyncLock Me
                Command("AT+CMGF=1")
                If Command("AT+CMGS=""" & number & """").EndsWith("> ") Then
                    Dim answer As String = Command(text, Chr(26))
                    Dim refused As Match = Regex.Match(answer, "\+CMS ERROR: (\d+)")
                    If refused.Success Then
                        sent.ErrorCode = CInt(refused.Groups(1).Value)
                    ElseIf answer.EndsWith("OK" & vbCrLf) Then
                        sent.ErrorCode = 0
                    End If
                End If
            End SyncLock
        Catch ex As Exception
            ' Not connected, or no answer: the message stays unsent, with the unknown error code.
        End Try
        If creator Is Nothing Then
            RaiseEvent OutboxSMSSent(sent)
        Else
            creator.Post(Sub() RaiseEvent OutboxSMSSent(sent), Nothing)
        End If
    End Sub

    ' Sends text and waits for a whole answer: a last line OK or ERROR, or the "> " prompt.
    Private Function Command(ByVal text As String, Optional ByVal ending As String = vbCr) As String
        SyncLock Me
            SyncLock received
                received.Length = 0
                Dim bytes As Byte() = Encoding.ASCII.GetBytes(text & ending)
                line.Write(bytes, 0, bytes.Length)
                line.Flush()
                Do Until Regex.IsMatch(received.ToString, "(OK|ERROR(: \d+)?)\r\n$|> $")
                    If Not Monitor.Wait(received, 10000) Then Throw New TimeoutException("The modem did not answer " & text)
                Loop
                Return received.ToString
            End SyncLock
        End SyncLock
    End Function

    Private Sub ReadAnswers(ByVal opened As FileStream)
        Dim buffer(255) As Byte
        Try
            Dim count As Integer = opened.Read(buffer, 0, buffer.Length)
            Do While count > 0
                SyncLock received
                    received.Append(Encoding.ASCII.GetString(buffer, 0, count))
                    Monitor.PulseAll(received)
                End SyncLock
                count = opened.Read(buffer, 0, buffer.Length)
            Loop
        Catch ex As Exception
            ' The port was closed.
        End Try
    End Sub
End Class
