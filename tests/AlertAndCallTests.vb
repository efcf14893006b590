Imports NORVEVEL

''' <summary>Alerts from a watched sensor, mail to the staff on duty, nurse calls and test mail.</summary>
Public Class AlertAndCallTests

    ''' <summary>Staff.inf holds 田中 and 鈴木; today's schedule names the given names, or there is none.</summary>
    Private Shared Sub StaffOnDuty(ParamArray names As String())
        ' Rewrites the staff file from scratch on every call, so recipients left by earlier tests
        ' cannot leak in. Each line holds a number, a name, a mail address and a mark. Both staff
        ' are given the mark that TestMailFromTheStaffDialogIsDeliveredAndMarked expects after a
        ' successful test mail.
        Ui.WriteFile("Staff.inf", "1,田中,tanaka@example.com,済" & vbCrLf & "2,鈴木,suzuki@example.com,済" & vbCrLf)
        ' With names, the file gets one line for today: the date, a comma, then each name followed
        ' by a tab. For two names that is "<today>,A<TAB>B<TAB>". With no names the file is
        ' emptied, so today has no schedule at all.
        Ui.WriteFile("Schedule.inf", If(names.Length > 0, Now.Date & "," & String.Concat(names.Select(Function(n) n & vbTab)) & vbCrLf, ""))
        ' Writing the files changes nothing in the running app by itself. Both loads pull the new
        ' contents into clsDB before any alert fires.
        clsDB.LoadStaffInfo()
        clsDB.LoadScheduleInfo()
    End Sub

    ''' <summary>Watches sensor 1 (leave after 2 s) while it reports an empty bed, confirms the alert and stops.</summary>
    Private Shared Function LeaveAlert() As String
        ' Stays Nothing if the alert form never shows within the wait. Callers that compare the
        ' result against "name,message" then fail instead of hanging.
        Dim shown As String = Nothing
        ' A reading has the form status, heart, breath, as the socket tests show. The all-zero
        ' reading therefore reports status 0, the empty bed, on every poll. The Using disposes the
        ' sensor only after the UI work has fully finished.
        Using sensor As New SensorStandIn("127.0.0.2", "0,0,0")
            Ui.Run(Sub()
                       Dim grid As DataGridView = Ui.Main.fcMainGrid
                       Dim row As DataGridViewRow = Ui.RowOf(grid, 1)
                       ' The form is read from the main window's field by name, so the test
                       ' inspects the same instance that the app shows and hides.
                       Dim alertForm As FormAlert = CType(Ui.Field(Ui.Main, "mmFormAlert"), FormAlert)
                       ' The first click on the operation cell starts watching sensor 1. The click
                       ' in the Finally block stops it again.
                       Ui.ClickCell(grid, "fldOperation", row.Index)
                       Try
                           ' Allows 15 s for connecting, initializing and the 2 s leave time
                           ' before the alert row must appear.
                           If Ui.WaitFor(Function() alertForm.Visible AndAlso alertForm.fcMessageGrid.Rows.Count > 0, 15) Then
                               ' The name and the message are joined with a comma, which is the
                               ' exact form callers assert against.
                               shown = CStr(alertForm.fcMessageGrid.Rows(0).Cells("fldName").Value) & "," &
                                       CStr(alertForm.fcMessageGrid.Rows(0).Cells("fldMessage").Value)
                               Ui.ClickCell(alertForm.fcMessageGrid, "fldConfirm", 0)
                               ' This assert sits inside the Try, so when it fails the Finally
                               ' block still stops watching and clears the alerts.
                               Assert.True(Ui.WaitFor(Function() Not alertForm.Visible))
                           End If
                       Finally
                           ' The second click stops watching, so the sensor is no longer polled
                           ' when the Using disposes it, and the next test finds sensor 1 idle.
                           Ui.ClickCell(grid, "fldOperation", row.Index)
                           ' Deletes the first remaining alert by its sensor id until none are
                           ' left. This also covers a wait that timed out or a sensor that raised
                           ' several alerts, so later tests start with an empty alert list.
                           While clsAlert.RowsCount > 0
                               clsAlert.Delete(clsAlert.AlertInfo(0).SNSID)
                           End While
                       End Try
                   End Sub)
        End Using
        Return shown
    End Function

    ''' <summary>A leave alert with today's schedule naming the given staff, mailed to the given addresses.</summary>
    Private Shared Sub AlertIsLoggedMailedPassedToTheDeviceAndShown(scheduled As String(), mailedTo As String())
        Dim alertLog As String = IO.Path.Combine("Log", "Alert.log")
        ' Only text appended after this length is searched, so log entries from earlier tests
        ' cannot satisfy the assertion below.
        Dim before As Integer = Ui.ReadFile(alertLog).Length
        ' Removing the device log means the later wait can only succeed on what this alert writes.
        IO.File.Delete(IO.Path.Combine(Ui.Folder, "MIOAlert.log"))
        ' The mail server is started before the alert so any mail sent is captured. Disposing it
        ' at the end stops the server process.
        Using mail As New MailStandIn
            Ui.Run(Sub() StaffOnDuty(scheduled))
            Assert.Equal("山田花子,離床", LeaveAlert())
            ' The new log text must contain sensor number 1 followed by the leave message.
            Assert.Contains(",1,離床", Ui.ReadFile(alertLog).Substring(before))
            Assert.True(Ui.WaitUntil(Function() Ui.ReadFile("MIOAlert.log").Contains(" 1 1"), 10))
            ' Waits for at least as many messages as expected recipients. The subject and body
            ' checks below then run over every captured message, not only those counted here.
            Assert.True(Ui.WaitUntil(Function() mail.Messages.Count >= mailedTo.Length, 10))
            Dim mails As List(Of MailStandIn.MAIL) = mail.Messages
            ' The first n recipients are sorted before the comparison, so arrival order does not
            ' matter. Callers must therefore pass the expected addresses in ascending order.
            Assert.Equal(mailedTo, mails.Take(mailedTo.Length).Select(Function(m) m.To).OrderBy(Function(t) t))
            For Each m As MailStandIn.MAIL In mails
                Assert.Equal("離床", m.Subject)
                ' Every body must hold the room line and the name line, joined by CRLF.
                Assert.Contains("部屋番号：101" & vbCrLf & "名前：山田花子", m.Body)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AnAlertIsLoggedMailedPassedToTheDeviceAndShownUntilConfirmed()
        ' Both scheduled names are on the staff list, so two mails are expected, with the
        ' addresses listed in sorted order.
        AlertIsLoggedMailedPassedToTheDeviceAndShown({"田中", "鈴木"}, {"suzuki@example.com", "tanaka@example.com"})
    End Sub

    <Fact>
    Public Sub AScheduledNameMissingFromTheStaffListIsSkippedAndTheAlertStillGoesOn()
        ' The first scheduled name has no line in Staff.inf. Only the other name is mailed, and
        ' the alert must still show.
        AlertIsLoggedMailedPassedToTheDeviceAndShown({"佐藤", "田中"}, {"tanaka@example.com"})
    End Sub

    <Fact>
    Public Sub WithoutAScheduleForTodayTheAlertShowsAndNoMailGoes()
        Using mail As New MailStandIn
            ' With no arguments the schedule file is emptied, so nobody is on duty today.
            Ui.Run(Sub() StaffOnDuty())
            Assert.Equal("山田花子,離床", LeaveAlert())
            ' Waits one second so that any mail sent after the alert has time to reach the server
            ' before the emptiness check.
            Threading.Thread.Sleep(1000)
            Assert.Empty(mail.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ANurseCallShowsTheResidentUntilConfirmed()
        Dim systemLog As String = IO.Path.Combine("Log", "System.log")
        ' Length of the system log before the call, so only lines written during this test are
        ' checked at the end.
        Dim before As Integer = Ui.ReadFile(systemLog).Length
        Ui.Run(Sub()
                   Dim callForm As FormCall = CType(Ui.Field(Ui.Main, "mmFormCall"), FormCall)
                   ' Binding the client to a chosen local address makes the call arrive from that
                   ' address. Port 0 lets the system pick the local port.
                   Using button As New Net.Sockets.TcpClient(New Net.IPEndPoint(Net.IPAddress.Parse("127.0.0.3"), 0))
                       ' Connecting to the app's listener is itself the call; no data is written.
                       button.Connect("127.0.0.1", 5000)
                       Assert.True(Ui.WaitFor(Function() callForm.Visible AndAlso callForm.fcMessageGrid.Rows.Count > 0))
                       Assert.Equal("山田花子", CStr(callForm.fcMessageGrid.Rows(0).Cells("fldName").Value))
                       Assert.Equal("101", CStr(callForm.fcMessageGrid.Rows(0).Cells("fldRoomNo").Value))
                       ' A second click before the list is redrawn finds the call gone.
                       Ui.ClickCell(callForm.fcMessageGrid, "fldConfirm", 0)
                       Ui.ClickCell(callForm.fcMessageGrid, "fldConfirm", 0)
                       ' After confirming, the form must hide and the call list must be empty,
                       ' even though the second click found nothing to confirm.
                       Assert.True(Ui.WaitFor(Function() Not callForm.Visible))
                       Assert.Equal(0, clsCall.RowsCount)
                   End Using
               End Sub)
        ' The double confirm must leave nothing naming FormCall in the system log text written
        ' since the start.
        Assert.DoesNotContain("FormCall", Ui.ReadFile(systemLog).Substring(before))
    End Sub

    <Fact>
    Public Sub AnAlertOrCallArrivingAsAnotherIsConfirmedIsShown()
        Ui.Run(Sub()
                   Dim alertForm As FormAlert = CType(Ui.Field(Ui.Main, "mmFormAlert"), FormAlert)
                   ' Alerts are added straight to clsAlert, with no sensor involved, so only the
                   ' form's reaction to list changes is tested.
                   clsAlert.Add(New ClassAlert.ALERT With {.SNSID = 1, .Name = "山田花子", .Message = clsMessage.MessageLeave, .RoomNo = "101"})
                   alertForm.Show()
                   Assert.True(Ui.WaitFor(Function() alertForm.fcMessageGrid.Rows.Count = 1))
                   ' Confirming the only alert would normally empty the list and hide the form.
                   Ui.ClickCell(alertForm.fcMessageGrid, "fldConfirm", 0)
                   ' A second alert arrives right after the confirm. Within 2 s the form must show
                   ' it in the first row instead of closing.
                   clsAlert.Add(New ClassAlert.ALERT With {.SNSID = 3, .Name = "鈴木次郎", .Message = clsMessage.MessageLeave, .RoomNo = "103"})
                   Assert.True(Ui.WaitFor(Function() CStr(alertForm.fcMessageGrid.Rows(0).Cells("fldName").Value) = "鈴木次郎", 2))
                   ' Removing the last alert directly, not through the form, must still make the
                   ' form hide on its own.
                   clsAlert.Delete(3)
                   Assert.True(Ui.WaitFor(Function() Not alertForm.Visible))

                   Dim callForm As FormCall = CType(Ui.Field(Ui.Main, "mmFormCall"), FormCall)
                   ' The same sequence is repeated for nurse calls through clsCall and FormCall.
                   clsCall.Add(New ClassCall.STCALL With {.SNSID = 1, .Name = "山田花子", .RoomNo = "101"})
                   callForm.Show()
                   Assert.True(Ui.WaitFor(Function() callForm.fcMessageGrid.Rows.Count = 1))
                   Ui.ClickCell(callForm.fcMessageGrid, "fldConfirm", 0)
                   clsCall.Add(New ClassCall.STCALL With {.SNSID = 3, .Name = "鈴木次郎", .RoomNo = "103"})
                   Assert.True(Ui.WaitFor(Function() CStr(callForm.fcMessageGrid.Rows(0).Cells("fldName").Value) = "鈴木次郎", 2))
                   clsCall.Delete(3)
                   Assert.True(Ui.WaitFor(Function() Not callForm.Visible))
               End Sub)
    End Sub

    <Fact>
    Public Sub AReadingBackInRangeIsNotMailed()
        ' The three resources are disposed in reverse order. The TCP link to the sensor's port
        ' 10001 is only needed as the sender object passed to the handler.
        Using mail As New MailStandIn, sensor As New SensorStandIn("127.0.0.2"), link As New Net.Sockets.TcpClient("127.0.0.2", 10001)
            Ui.Run(Sub()
                       StaffOnDuty("田中")
                       ' As the sensor's link raises it when the heart rate has been back in range for a minute.
                       Dim onAlerted As Reflection.MethodInfo = GetType(FormMain).GetMethod("OnAlerted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                       onAlerted.Invoke(Ui.Main, {link, AlertedEventArgs.ReturnHeartAlertTimeOut})
                   End Sub)
            ' Someone is on duty today, so the absence of mail after one second comes from the
            ' event kind, not from an empty schedule.
            Threading.Thread.Sleep(1000)
            Assert.Empty(mail.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub TestMailFromTheStaffDialogIsDeliveredAndMarked()
        Using mail As New MailStandIn
            Dim confirmed As String = Nothing
            Ui.Run(Sub()
                       ' The three answers reply, in order, to the send prompt, the success notice
                       ' and the update prompt on closing; the last one declines.
                       Using answer As New Ui.Answer("Yes", "OK", "No")
                           answer.On(Of FormStaff)(Sub(f)
                                                       ' Adds a row with a name, an address and the
                                                       ' unconfirmed mark.
                                                       f.fcStaffGrid.Rows.Add("試験", "shiken@example.com", "未")
                                                       ' Count - 2 skips the empty new-row line at the
                                                       ' bottom of the grid, so this is the row just added.
                                                       Dim row As DataGridViewRow = f.fcStaffGrid.Rows(f.fcStaffGrid.Rows.Count - 2)
                                                       ' The current cell picks the row whose address the
                                                       ' send button mails. The mail is asserted to go to
                                                       ' this row's address.
                                                       f.fcStaffGrid.CurrentCell = row.Cells("fldName")
                                                       f.fcSendMail.PerformClick()
                                                       ' The mark is read right after sending and before
                                                       ' closing. It is expected to have switched to the
                                                       ' confirmed mark.
                                                       confirmed = CStr(row.Cells("fldConfirmed").Value)
                                                       f.fcClose.PerformClick()
                                                   End Sub)
                           ' answer.On runs the handler against the FormStaff that this click
                           ' opens.
                           Ui.Main.fcStaff.PerformClick()
                           Assert.Equal({"テストメールを送信します。", "成功しました。", "更新します。"}, answer.Messages)
                       End Using
                   End Sub)
            Assert.Equal("済", confirmed)
            ' Waits up to 10 s; Single then also requires that exactly one message arrived.
            Assert.True(Ui.WaitUntil(Function() mail.Messages.Count = 1, 10))
            Dim sent As MailStandIn.MAIL = mail.Messages.Single
            Assert.Equal("shiken@example.com", sent.To)
            Assert.Equal("NORVEVEL テスト", sent.Subject)
        End Using
    End Sub

    <Fact>
    Public Sub SendMailDeliversRecipientSubjectAndBody()
        Using mail As New MailStandIn
            Using message As New Net.Mail.MailMessage("dummy@xxx.com", "nurse@example.com", "件名", "本文")
                ' SendMail reports success as True; the server must then have received the
                ' message.
                Assert.True(clsSMTP.SendMail(message))
            End Using
            Assert.True(Ui.WaitUntil(Function() mail.Messages.Count = 1, 10))
            Dim sent As MailStandIn.MAIL = mail.Messages.Single
            ' Recipient, subject and body are compared together as one array.
            Assert.Equal({"nurse@example.com", "件名", "本文"}, {sent.To, sent.Subject, sent.Body})
        End Using
    End Sub

    <Fact>
    Public Sub SendMailWithAnEmptySettingReturnsFalseWithoutAServer()
        ' The original setting is kept and restored in Finally, so later tests still reach the
        ' mail server.
        Dim original As String = Ui.ReadFile("SMTP.inf")
        Try
            ' The setting line keeps the same layout but leaves the third field empty.
            Ui.WriteFile("SMTP.inf", "127.0.0.1,norvevel,,norvevel@localhost" & vbCrLf)
            Using message As New Net.Mail.MailMessage("dummy@xxx.com", "nurse@example.com", "件名", "本文")
                ' A fresh ClassSMTP is built after the file is rewritten, instead of the shared
                ' clsSMTP used above. No mail server is running here, so the only acceptable
                ' result is False.
                Assert.False(New ClassSMTP().SendMail(message))
            End Using
        Finally
            Ui.WriteFile("SMTP.inf", original)
        End Try
    End Sub
End Class
