' Drives Form1 as a user does, under Xvfb, with the modem stand-in (stubs/gsm-modem) put behind a
' pseudo-terminal of each test's own by socat.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit makes a new instance for each test, so every test gets its own terminal path and its own
''' modem process, started in the constructor and killed in Dispose; the assembly-level setting
''' keeps tests from running at once, since they share Application.OpenForms and the thread's
''' synchronization context.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A fresh GUID in "N" form, 32 hex digits without hyphens, keeps one test's symlink from
    ''' colliding with a leftover one.
    ''' </summary>
    Private ReadOnly port As String = Path.Combine(Path.GetTempPath(), "gsm-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly modem As Process
    ' What the stand-in took: "to <number>: <text>" lines.
    Private ReadOnly taken As New List(Of String)

    ''' <summary>
    ''' The search climbs one directory at a time from the test binaries until a parent holds
    ''' stubs/gsm-modem; the first step only drops the trailing separator of BaseDirectory.
    ''' </summary>
    Public Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "stubs", "gsm-modem"))
            root = Path.GetDirectoryName(root)
        Loop
        ' socat makes a raw pseudo-terminal with echo off, links it at port, and runs the modem
        ' program on its other end; shell execution must be off for stderr to be redirected.
        modem = New Process With {.StartInfo = New ProcessStartInfo("socat", "PTY,link=" & port & ",raw,echo=0 EXEC:" & Path.Combine(root, "stubs", "gsm-modem")) With {.UseShellExecute = False, .RedirectStandardError = True}}
        ' The handler runs on a pool thread, hence the lock; a Nothing Data marks the end of the
        ' stream and is not recorded.
        AddHandler modem.ErrorDataReceived, Sub(sender, e)
                                                SyncLock taken
                                                    If e.Data IsNot Nothing Then taken.Add(e.Data)
                                                End SyncLock
                                            End Sub
        modem.Start()
        modem.BeginErrorReadLine()
        ' Connect opens port as a file, so the test must not start before socat has created the
        ' link.
        Do Until File.Exists(port)
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Waiting for the exit makes sure the process is gone before the next test starts its own.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        modem.Kill()
        modem.WaitForExit()
    End Sub

    ' The main window, as the program opens it, on this thread's WinForms message loop.
    Private Shared Function Open() As Form1
        ' Setting the WinForms context before the form exists means a GSMModem built on this
        ' thread captures it and posts OutboxSMSSent back here, where WaitFor's DoEvents runs it.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ' Does action, which opens a modal box, and hands the box to answer from a timer.
    Private Shared Sub Answer(ByVal action As Action, ByVal answer As Action(Of Form))
        ' action blocks while the modal box runs its own message loop on this thread, and that
        ' loop fires the timer; stopping it on the first hit runs answer once.
        Using timer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' Form1 is opened with Show, so it is never Modal and only
                                       ' the box is picked.
                                       Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                       If box IsNot Nothing Then
                                           timer.Stop()
                                           answer(box)
                                       End If
                                   End Sub
            timer.Start()
            action()
        End Using
    End Sub

    ' The text of the MsgBox that action shows, which is closed.
    Private Shared Function MessageOf(ByVal action As Action) As String
        ' text stays Nothing if action shows no box.
        Dim text As String = Nothing
        Answer(action, Sub(box)
                           ' The box exposes no public text, so it is read from its non-public
                           ' msgbox_text field; closing it lets action return.
                           text = box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                           box.Close()
                       End Sub)
        Return text
    End Function

    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        ' A timeout does not throw: the loop just ends and the following assertion reports what
        ' was not reached.
        Dim deadline As Date = Now.AddSeconds(20)
        Do Until condition() OrElse Now > deadline
            ' Pumping messages lets posted send events and timers run while this thread waits.
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Private Function Connect(ByVal form As Form1) As String
        form.txtPortName.Text = port
        ' The returned text is the message shown after the click, success or error alike.
        Return MessageOf(AddressOf form.cmdConnect.PerformClick)
    End Function

    Private Shared Sub Add(ByVal form As Form1, ByVal number As String, ByVal message As String)
        form.TabControl1.SelectedTab = form.TabPage2
        form.txtPhoneNo.Text = number
        form.txtMessage.Text = message
        form.cmdAdd.PerformClick()
    End Sub

    Private Shared Function StatusOf(ByVal form As Form1, ByVal row As Integer) As String
        ' Convert.ToString turns an unset cell into "", which the WaitFor conditions compare
        ' against.
        Return Convert.ToString(form.GridViewPhoneNumbers.Rows(row).Cells("Status").Value)
    End Function

    Private Shared Sub AssertDisconnected(ByVal form As Form1)
        Assert.Equal("Device Disconnected", form.ToolStripStatusLabel1.Text)
        Assert.Equal("Connect", form.cmdConnect.Text)
        Assert.True(form.txtPortName.Enabled)
        Assert.False(form.pnlButtons.Enabled)
        Assert.False(form.cmdSend.Enabled)
    End Sub

    <Fact>
    Public Sub StartShowsTheDisconnectedWindow()
        Using form As Form1 = Open()
            Assert.StartsWith("Bulk SMS Sender", form.Text)
            Assert.Equal("Conection", form.TabControl1.SelectedTab.Text)
            AssertDisconnected(form)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectReportsTheManufacturerOrTheError()
        Using form As Form1 = Open()
            ' Before the port field holds this test's terminal, the click fails with an error
            ' message and leaves the window disconnected.
            Assert.StartsWith("Error connecting: ", MessageOf(AddressOf form.cmdConnect.PerformClick))
            AssertDisconnected(form)

            Assert.Equal("Connected to Stand-in GSM Modem", Connect(form))
            Assert.Equal("Device Connected", form.ToolStripStatusLabel1.Text)
            Assert.Equal("Disconnect", form.cmdConnect.Text)
            Assert.False(form.txtPortName.Enabled)
            Assert.True(form.pnlButtons.Enabled)
            ' Send stays off until a number has been added.
            Assert.False(form.cmdSend.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectFreesThePort()
        Using form As Form1 = Open()
            Connect(form)
            Assert.Equal("Disconnected Stand-in GSM Modem", MessageOf(AddressOf form.cmdConnect.PerformClick))
            AssertDisconnected(form)
        End Using
    End Sub

    <Fact>
    Public Sub AddMarksAnEmptyFieldUntilItIsFilled()
        Using form As Form1 = Open()
            Connect(form)
            Add(form, "", "Hello")
            Assert.Equal("Enter Phone No", form.Err.GetError(form.txtPhoneNo))
            Add(form, "+15550001", "")
            ' Filling the number clears its mark even though the message is still empty.
            Assert.Equal("", form.Err.GetError(form.txtPhoneNo))
            Assert.Equal("Enter Message", form.Err.GetError(form.txtMessage))
            Assert.False(form.cmdSend.Enabled)

            ' The surrounding spaces are trimmed before the number reaches the grid.
            Add(form, " +15550001 ", "Hello")
            Assert.Equal("", form.Err.GetError(form.txtMessage))
            Assert.Equal("+15550001", form.GridViewPhoneNumbers.Rows(0).Cells("PhoneNo").Value)
            Assert.True(form.cmdSend.Enabled)

            Add(form, "+15550001", "Again")
            Assert.Contains("+15550001", form.Err.GetError(form.txtPhoneNo))
            ' A repeated number is rejected: the second row is still the grid's blank new row.
            Assert.True(form.GridViewPhoneNumbers.Rows(1).IsNewRow)
        End Using
    End Sub

    <Fact>
    Public Sub RemovedNumberIsNeitherShownNorSentTo()
        Using form As Form1 = Open()
            Connect(form)
            Add(form, "+15550001", "Hello")
            Add(form, "+15550002", "Hello")
            ' Clearing the selection first makes Remove act on the first row only.
            form.GridViewPhoneNumbers.ClearSelection()
            form.GridViewPhoneNumbers.Rows(0).Selected = True
            form.cmdRemove.PerformClick()
            Assert.Equal("+15550002", form.GridViewPhoneNumbers.Rows(0).Cells("PhoneNo").Value)
            Assert.True(form.GridViewPhoneNumbers.Rows(1).IsNewRow)

            form.cmdSend.PerformClick()
            WaitFor(Function() StatusOf(form, 0) <> "")
            Assert.Equal("Message Sent", StatusOf(form, 0))
            ' The modem process received exactly one message, for the remaining number, with the
            ' program's suffix appended to the text.
            Assert.Equal({"to +15550002: Hello (Demo Version)  Example Vendor www.vendor.example"}, taken)
        End Using
    End Sub

    <Fact>
    Public Sub SendToAllShowsWhetherTheModemTookEachMessage()
        Using form As Form1 = Open()
            Connect(form)
            Add(form, "+15550001", "Hello")
            Add(form, "abc", "Hello") ' the stand-in refuses a number that is not digits
            form.cmdSend.PerformClick()
            ' Messages go out one at a time in the order queued, so the second row's status is the
            ' last to be set.
            WaitFor(Function() StatusOf(form, 1) <> "")
            Assert.Equal("Message Sent", StatusOf(form, 0))
            Assert.Equal("Message Not Sent", StatusOf(form, 1))
        End Using
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutBoxAsADialog()
        Using form As Form1 = Open()
            Dim about As frmAbout = Nothing
            Answer(AddressOf form.AboutToolStripMenuItem1.PerformClick, Sub(box)
                                                                            about = box
                                                                            ' OK closes the modal box; a form closed after
                                                                            ' ShowDialog is hidden rather than disposed, so it
                                                                            ' can still be inspected.
                                                                            about.cmdOK.PerformClick()
                                                                        End Sub)
            Assert.NotNull(about)
            Assert.False(about.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ExitDisposesTheForm()
        Using form As Form1 = Open()
            form.ExitToolStripMenuItem.PerformClick()
            ' Disposing an already disposed form again at the end of Using does nothing.
            Assert.True(form.IsDisposed)
        End Using
    End Sub
End Class
