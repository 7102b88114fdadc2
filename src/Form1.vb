''' <summary>
''' Keeps a list of phone numbers and messages in a DataTable, connects to a GSM modem on a serial
''' port, and queues each listed message in the modem's outbox. On load the table is built and the
''' button panel and Send are disabled. Connecting enables the panel, and adding a row enables Send.
''' Send walks the table in order, and the modem's sent event later writes each result into the
''' Status column of the row found by its number. The primary key on PhoneNo rejects repeated
''' numbers and lets that event find its row.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Shared by add, remove, send and the sent-event handler; its columns are read by position: 0
    ''' is PhoneNo, 1 is Message, 2 is Status.
    ''' </summary>
    Private dtTemp As DataTable
    ''' <summary>
    ''' WithEvents lets oPhoneSmsSend handle the modem's OutboxSMSSent event.
    ''' </summary>
    Private WithEvents oPhone As ATSMS.GSMModem

    Private Sub TableStructure()
        ' Creates a fresh, empty table each call, so any earlier rows and their statuses are
        ' dropped.
        dtTemp = New DataTable

        'Create Phone No Column
        dtTemp.Columns.Add("PhoneNo", GetType(System.String))

        'Create Message Column
        dtTemp.Columns.Add("Message", GetType(System.String))

        'Create Status Column
        dtTemp.Columns.Add("Status", GetType(System.String))

        'Phone No will be primary key
        dtTemp.PrimaryKey = New DataColumn() {dtTemp.Columns("PhoneNo")}
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Dispose()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableStructure()

        PicConnection.Enabled = False
        oPhone = New ATSMS.GSMModem

        ToolStripStatusLabel1.Text = "Device Disconnected"

        pnlButtons.Enabled = False
        cmdSend.Enabled = False
    End Sub

    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        ' The button caption serves as the connection state: "Disconnect" means the modem is
        ' connected.
        If cmdConnect.Text = "Disconnect" Then
            'Modem is in connected state and user click Disconnect Button
            oPhone.Disconnect()
            MsgBox("Disconnected " & oPhone.Manufacturer, MsgBoxStyle.Information)
            cmdConnect.Text = "Connect"
            PicConnection.Image = My.Resources.NotConnectedPhone
            txtPortName.Enabled = True

            'Disable
            ToolStripStatusLabel1.Text = "Device Disconnected"

            pnlButtons.Enabled = False
            cmdSend.Enabled = False

        Else
            Try
                'Close the connection
                If oPhone.IsConnected Then oPhone.Disconnect()
                'Set the parameter 
                oPhone.Port = txtPortName.Text
                ' Only the port comes from the form; the line settings are fixed at 9600 baud, 8
                ' data bits, no parity, one stop bit, with hardware flow control.
                oPhone.BaudRate = 9600
                oPhone.DataBits = 8
                oPhone.Parity = ATSMS.Common.EnumParity.None
                oPhone.StopBits = ATSMS.Common.EnumStopBits.One
                oPhone.FlowControl = ATSMS.Common.EnumFlowControl.Hardware
                ' Establish the connection with modem
                oPhone.Connect()
                MsgBox("Connected to " & oPhone.Manufacturer, MsgBoxStyle.Information)
                PicConnection.Image = My.Resources.Connection
                oPhone.Echo = False
                txtPortName.Enabled = False
                cmdConnect.Text = "Disconnect"

                'Enable device
                ToolStripStatusLabel1.Text = "Device Connected"

                pnlButtons.Enabled = True
                ' Send stays off until at least one row is added.
                cmdSend.Enabled = False
            Catch ex As Exception
                ' On failure none of the connected-state changes below Connect are applied, so the
                ' form stays usable for another attempt.
                MsgBox("Error connecting: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' When the modem is not connected, clicking Add does nothing.
        If oPhone.IsConnected Then

            If txtPhoneNo.Text = "" Then
                Err.SetError(txtPhoneNo, "Enter Phone No")
                Exit Sub
            Else
                Err.Clear()
            End If

            If txtMessage.Text = "" Then
                Err.SetError(txtMessage, "Enter Message")
                Exit Sub
            Else
                Err.Clear()
            End If

            Dim dr As DataRow = dtTemp.NewRow

            ' The number is trimmed before it becomes the key, so " 555" and "555" count as the
            ' same number; the message is kept as typed.
            dr.Item("PhoneNo") = Me.txtPhoneNo.Text.Trim
            dr.Item("Message") = Me.txtMessage.Text
            ' A number already in the list is marked on its field and not added again.
            Try
                dtTemp.Rows.Add(dr)
            Catch ex As ConstraintException
                Err.SetError(txtPhoneNo, ex.Message)
                Exit Sub
            End Try
            dtTemp.AcceptChanges()

            Me.GridViewPhoneNumbers.DataSource = dtTemp
            cmdSend.Enabled = True
        End If
    End Sub

    Private Sub cmbSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        'Send Message
        Dim i As Int32

        For i = 0 To dtTemp.Rows.Count - 1
            ' Rows are only queued here, and their Status is filled in later by oPhoneSmsSend. The
            ' rows stay in the table, so clicking Send again queues them all again.
            oPhone.SendSMSToOutbox(dtTemp.Rows(i)(0), dtTemp.Rows(i)(1).ToString & " (Demo Version) " & " Example Vendor www.vendor.example")
        Next

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

        If Not GridViewPhoneNumbers.SelectedRows.Count = 0 Then
            ' Only the first selected row is removed, even when several are selected.
            dtTemp.Rows.Remove(CType(GridViewPhoneNumbers.SelectedRows(0).DataBoundItem, DataRowView).Row)
        End If
    End Sub

    Private Sub oPhoneSmsSend(ByVal e As ATSMS.OutboxSMSSentEventArgs) Handles oPhone.OutboxSMSSent
        ' Rows.Find returns Nothing for a number with no row, such as one removed since it was queued.
        If dtTemp.Rows.Find(e.DestinationNumber) Is Nothing Then Exit Sub
        ' Any positive ErrorCode is a failure; zero or a negative code is recorded as sent.
        If e.ErrorCode > 0 Then
            dtTemp.Rows.Find(e.DestinationNumber).Item(2) = "Message Not Sent"
        Else
            dtTemp.Rows.Find(e.DestinationNumber).Item(2) = "Message Sent"
        End If

    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        Dim frm As New frmAbout
        frm.ShowDialog()
    End Sub
End Class
