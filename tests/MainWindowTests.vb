Imports NORVEVEL

''' <summary>The start, the monitoring grid and the maintenance dialogs, driven from FormMain.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartShowsOneRowPerSensor()
        Ui.Run(Sub()
                   Dim grid As DataGridView = Ui.Main.fcMainGrid
                   ' Rows are found by sensor number, not grid position. Cell values are compared
                   ' as strings.
                   Assert.Equal("101", Ui.RowOf(grid, 1).Cells("fldRoomNo").Value)
                   Assert.Equal("山田花子", Ui.RowOf(grid, 1).Cells("fldClientName").Value)
                   Assert.Equal("佐藤一郎", Ui.RowOf(grid, 2).Cells("fldClientName").Value)
                   Assert.Equal("85", Ui.RowOf(grid, 2).Cells("fldClientAge").Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingAsksFirstAndNoKeepsTheWindowOpen()
        Ui.Run(Sub()
                   Using answer As New Ui.Answer("No")
                       ' Close raises the exit prompt, which the single answer declines.
                       Ui.Main.Close()
                       Assert.Equal({"アプリを終了します。"}, answer.Messages)
                   End Using
                   ' Declining must cancel the close, so the window is still visible.
                   Assert.True(Ui.Main.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub EditingARoomInTheGridRewritesSensorInf()
        Ui.Run(Sub()
                   Dim grid As DataGridView = Ui.Main.fcMainGrid
                   Dim row As DataGridViewRow = Ui.RowOf(grid, 2)
                   ' The cell is made current first, as it would be for a user, before its value
                   ' changes.
                   grid.CurrentCell = row.Cells("fldRoomNo")
                   row.Cells("fldRoomNo").Value = "202"
                   ' The change must reach Sensor.inf immediately, with the rest of the line
                   ' unchanged.
                   Assert.Contains("202,佐藤一郎,女性,85", Ui.ReadFile("Sensor.inf"))
                   Assert.Equal("202", clsDB.SensorInfo.Find(Function(s) s.SNSID = 2).RoomNo)
                   ' Sets the room back to 102 through the same path, which rewrites the file
                   ' again.
                   row.Cells("fldRoomNo").Value = "102"
               End Sub)
    End Sub

    <Fact>
    Public Sub AStaffMemberEnteredInTheDialogIsSavedUnconfirmedBesideTheConfirmedOnes()
        Ui.Run(Sub()
                   ' Resets the staff list so the expected file content below is exact.
                   Ui.WriteFile("Staff.inf", "1,田中,tanaka@example.com,済" & vbCrLf & "2,鈴木,suzuki@example.com,済" & vbCrLf)
                   clsDB.LoadStaffInfo()
                   Using answer As New Ui.Answer("Yes")
                       answer.On(Of FormStaff)(Sub(f)
                                                   Dim grid As DataGridView = f.fcStaffGrid
                                                   ' As the user does: F2 in the empty last row, a name, Tab, F2, an address, Enter.
                                                   grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("fldName")
                                                   Ui.Key(grid, Keys.F2)
                                                   grid.EditingControl.Text = "佐藤"
                                                   Ui.Key(grid, Keys.Tab)
                                                   Ui.Key(grid, Keys.F2)
                                                   grid.EditingControl.Text = "sato@example.com"
                                                   Ui.Key(grid, Keys.Enter)
                                                   ' Closing raises the update prompt, which the single
                                                   ' "Yes" accepts.
                                                   f.fcClose.PerformClick()
                                               End Sub)
                       Ui.Main.fcStaff.PerformClick()
                   End Using
                   ' The new entry gets the next number, 3, and the unconfirmed mark, while
                   ' existing lines stay as they were. A leading byte-order mark is stripped
                   ' before comparing.
                   Assert.Equal("1,田中,tanaka@example.com,済" & vbCrLf & "2,鈴木,suzuki@example.com,済" & vbCrLf & "3,佐藤,sato@example.com,未" & vbCrLf,
                                Ui.ReadFile("Staff.inf").TrimStart(ChrW(&HFEFF)))
               End Sub)
    End Sub

    <Fact>
    Public Sub TestMailToAnEmptyAddressIsRefused()
        Ui.Run(Sub()
                   Using answer As New Ui.Answer("OK", "No")
                       answer.On(Of FormStaff)(Sub(f)
                                                   ' A row with an empty address and the unconfirmed
                                                   ' mark.
                                                   f.fcStaffGrid.Rows.Add("空欄", "", "未")
                                                   f.fcStaffGrid.CurrentCell = f.fcStaffGrid.Rows(f.fcStaffGrid.Rows.Count - 2).Cells("fldName")
                                                   f.fcSendMail.PerformClick()
                                                   f.fcClose.PerformClick()
                                               End Sub)
                       Ui.Main.fcStaff.PerformClick()
                       ' Sending is refused with the invalid-address notice and no send prompt.
                       ' The "No" then declines the update prompt on closing.
                       Assert.Equal({"メールアドレスが不正です。", "更新します。"}, answer.Messages)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SchedulePicksForADayAWeekdayAndTheMonthAreSavedAndShownAgain()
        Ui.Run(Sub()
                   Ui.WriteFile("Staff.inf", "1,田中,tanaka@example.com,済" & vbCrLf & "2,鈴木,suzuki@example.com,済" & vbCrLf)
                   ' An empty schedule means every saved entry comes from the picks below.
                   Ui.WriteFile("Schedule.inf", "")
                   clsDB.LoadStaffInfo()
                   clsDB.LoadScheduleInfo()
                   Dim year As Integer = Now.Year + 1
                   ' Each staff picker dequeues one entry, in the order of the three
                   ' double-clicks: month header, Friday label, then day 15.
                   Dim picks As New Queue(Of String())({New String() {"田中"}, New String() {"鈴木"}, New String() {"田中", "鈴木"}})
                   Dim redNewYear As Boolean, blackFourth As Boolean
                   Using answer As New Ui.Answer("Yes")
                       answer.On(Of FormSelectStaff)(Sub(f)
                                                         Dim names As String() = picks.Dequeue
                                                         For i As Integer = 0 To f.fcStaffList.Items.Count - 1
                                                             ' Selects exactly the names in the pick and clears
                                                             ' every other item.
                                                             f.fcStaffList.SetSelected(i, names.Contains(CStr(f.fcStaffList.Items(i))))
                                                         Next
                                                         f.fcOK.PerformClick()
                                                     End Sub)
                       answer.On(Of FormSchedule)(Sub(f)
                                                      ' Steps forward from the current month until the
                                                      ' header reads next year's January.
                                                      While f.fcDate.Text <> year & "年1月"
                                                          f.fcNextMonth.PerformClick()
                                                      End While
                                                      ' Colours are read before any editing changes the
                                                      ' calendar.
                                                      redNewYear = DayLabel(f, 1).ForeColor = Color.Red
                                                      blackFourth = DayLabel(f, 4).ForeColor = Color.Black
                                                      ' The header double-click applies the first pick to
                                                      ' the whole month, the Friday label the second to
                                                      ' every Friday, and day 15 the third.
                                                      Ui.DoubleClick(f.fcDate)
                                                      Ui.DoubleClick(f.lblFri)
                                                      Ui.DoubleClick(DayLabel(f, 15))
                                                      f.fcClose.PerformClick()
                                                  End Sub)
                       Ui.Main.fcSchedule.PerformClick()
                   End Using
                   ' 1 January is New Year's Day; 4 January of the next year is a working weekday
                   ' whenever it falls Monday to Friday.
                   Assert.True(redNewYear)
                   If New Date(year, 1, 4).DayOfWeek <> DayOfWeek.Sunday AndAlso New Date(year, 1, 4).DayOfWeek <> DayOfWeek.Saturday Then Assert.True(blackFourth)
                   ' First Friday among days 1 to 7. If it falls on day 1 it is moved to day 8,
                   ' since the final loop already checks day 1.
                   Dim friday As Integer = Enumerable.Range(1, 7).First(Function(d) New Date(year, 1, d).DayOfWeek = DayOfWeek.Friday)
                   If friday = 1 Then friday = 8
                   ' A day 2 or 3 that is not the checked Friday. For example, a first Friday on
                   ' day 2 gives 3.
                   Dim other As Integer = If(friday = 2, 3, 2)
                   ' Reloads from the file, so the checks prove the picks were saved.
                   clsDB.LoadScheduleInfo()
                   ' Day 15 keeps both names in list order, each followed by a tab.
                   Assert.Equal("田中" & vbTab & "鈴木" & vbTab, clsDB.ScheduleInfo.Find(Function(s) s.SDate = New Date(year, 1, 15)).StaffList)
                   Assert.Equal("鈴木" & vbTab, clsDB.ScheduleInfo.Find(Function(s) s.SDate = New Date(year, 1, friday)).StaffList)
                   Assert.Equal("田中" & vbTab, clsDB.ScheduleInfo.Find(Function(s) s.SDate = New Date(year, 1, other)).StaffList)
                   ' One entry per January day, since the month pick reached all 31.
                   Assert.Equal(31, clsDB.ScheduleInfo.Count)

                   Dim shown As New Dictionary(Of Integer, String)
                   ' The second visit only reads the calendar and declines the closing prompt.
                   Using answer As New Ui.Answer("No")
                       answer.On(Of FormSchedule)(Sub(f)
                                                      While f.fcDate.Text <> year & "年1月"
                                                          f.fcNextMonth.PerformClick()
                                                      End While
                                                      For Each d As Integer In {1, 15, friday, other, 31}
                                                          shown(d) = ListOf(f, d).Text
                                                      Next
                                                      f.fcClose.PerformClick()
                                                  End Sub)
                       Ui.Main.fcSchedule.PerformClick()
                   End Using
                   ' The day boxes list one name per line with CRLF, where the file separates
                   ' names with tabs.
                   Assert.Equal("田中" & vbCrLf & "鈴木" & vbCrLf, shown(15))
                   Assert.Equal("鈴木" & vbCrLf, shown(friday))
                   Assert.Equal("田中" & vbCrLf, shown(other))
                   For Each d As Integer In {1, 31}
                       ' Days 1 and 31 hold the Friday pick when they fall on a Friday and the
                       ' month pick otherwise.
                       Assert.Equal(If(New Date(year, 1, d).DayOfWeek = DayOfWeek.Friday, "鈴木", "田中") & vbCrLf, shown(d))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub TheStaffPickerPreselectsOnlyTheNamesScheduledForTheDay()
        Dim day As New Date(Now.Year + 1, 2, 15)
        Dim selected As String() = Nothing
        Ui.Run(Sub()
                   ' The first name is a prefix of the second.
                   Ui.WriteFile("Staff.inf", "1,田中,tanaka@example.com,済" & vbCrLf & "2,田中一,tanakah@example.com,済" & vbCrLf)
                   ' Only the longer name is scheduled for the chosen day.
                   Ui.WriteFile("Schedule.inf", day.ToString("yyyy/M/d") & ",田中一" & vbTab & vbCrLf)
                   clsDB.LoadStaffInfo()
                   clsDB.LoadScheduleInfo()
                   Using answer As New Ui.Answer("No")
                       answer.On(Of FormSelectStaff)(Sub(f)
                                                         ' The selection is captured before Cancel, so
                                                         ' nothing is saved.
                                                         selected = f.fcStaffList.SelectedItems.Cast(Of String).ToArray
                                                         f.fcCancel.PerformClick()
                                                     End Sub)
                       answer.On(Of FormSchedule)(Sub(f)
                                                      While f.fcDate.Text <> day.Year & "年2月"
                                                          f.fcNextMonth.PerformClick()
                                                      End While
                                                      Ui.DoubleClick(DayLabel(f, 15))
                                                      f.fcClose.PerformClick()
                                                  End Sub)
                       Ui.Main.fcSchedule.PerformClick()
                   End Using
               End Sub)
        ' Only the exact scheduled name is preselected. Sharing a prefix is not enough.
        Assert.Equal({"田中一"}, selected)
    End Sub

    Private Shared Function DayLabel(f As FormSchedule, day As Integer) As Label
        ' Searches the 42 day labels, six weeks of seven days, and returns the first whose text is
        ' the day number. Find searches nested controls, and indexing with (0) throws if a label
        ' is missing.
        For n As Integer = 1 To 42
            Dim l As Label = CType(f.Controls.Find("lblDay" & n, True)(0), Label)
            If l.Text = CStr(day) Then Return l
        Next
        ' Thrown when no label shows that day number.
        Throw New ArgumentException("no cell for day " & day)
    End Function

    Private Shared Function ListOf(f As FormSchedule, day As Integer) As TextBox
        ' The list box shares the number of the day label, so lblDayN maps to lblListN.
        Return CType(f.Controls.Find(DayLabel(f, day).Name.Replace("lblDay", "lblList"), True)(0), TextBox)
    End Function

    <Fact>
    Public Sub SensorsAreAddedChangedAndDeletedBehindThePassword()
        Ui.Run(Sub()
                   ' The answers follow the eight prompts in order. Refusals are acknowledged with
                   ' OK, and adding, updating and deleting are confirmed with Yes.
                   Using answer As New Ui.Answer("OK", "Yes", "Yes", "Yes", "OK", "OK", "OK", "Yes")
                       ' The password dialog opens first; Ui.EnterPassword fills it in.
                       answer.On(Of FormPassword)(AddressOf Ui.EnterPassword)
                       answer.On(Of FormSensor)(Sub(f)
                                                    ' Sensor 1 already exists, so this add is refused as
                                                    ' a duplicate.
                                                    f.fcSensorNo.Text = "1"
                                                    f.fcAdd.PerformClick()
                                                    f.fcSensorNo.Text = "5"
                                                    f.fcSocketIPA1.Text = "127" : f.fcSocketIPA2.Text = "0" : f.fcSocketIPA3.Text = "0" : f.fcSocketIPA4.Text = "6"
                                                    f.fcAdd.PerformClick()
                                                    f.fcSensorNo.Text = "6"
                                                    ' Port mode with port 8 is added as sensor 6.
                                                    f.fcModePort.Checked = True
                                                    f.fcPortNo.Text = "8"
                                                    f.fcAdd.PerformClick()
                                                    f.fcSensorNo.Text = "5"
                                                    ' Only this update succeeds. The refused ones below
                                                    ' leave the fields edited but not saved.
                                                    f.fcHeartOverValue.Text = "130"
                                                    f.fcUpdate.PerformClick()
                                                    ' A change may not take another sensor's address, port or, as alert address, link address.
                                                    f.fcSocketIPA4.Text = "2"
                                                    f.fcUpdate.PerformClick()
                                                    ' The address is restored, then the call address is
                                                    ' set to one already in use, so the option-address
                                                    ' check refuses it.
                                                    f.fcSocketIPA4.Text = "6"
                                                    f.fcCallFunc.Checked = True
                                                    f.fcCallIPA1.Text = "127" : f.fcCallIPA2.Text = "0" : f.fcCallIPA3.Text = "0" : f.fcCallIPA4.Text = "2"
                                                    f.fcUpdate.PerformClick()
                                                    f.fcSensorNo.Text = "6"
                                                    ' Port 7 clashes with another sensor's port and is
                                                    ' refused. Sensor 6 is then deleted.
                                                    f.fcPortNo.Text = "7"
                                                    f.fcUpdate.PerformClick()
                                                    f.fcDelete.PerformClick()
                                                    f.fcClose.PerformClick()
                                                End Sub)
                       Ui.Main.fcSensor.PerformClick()
                       Assert.Equal({"センサー番号が重複してます。", "追加します。", "追加します。", "更新します。", "アドレス番号が重複してます。",
                                     "オプションのアドレス番号が重複してます。", "ポート番号が重複してます。", "削除します。"}, answer.Messages)
                   End Using
                   Dim lines As String() = Ui.ReadFile("Sensor.inf").Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                   ' Sensor 5 is saved with the option off, so the refused update that ticked the
                   ' call function never reached the file.
                   Assert.StartsWith("5,True,127.0.0.6,,False,", lines.Single(Function(l) l.StartsWith("5,")))
                   ' Field 10 of the line carries the updated heart-over value.
                   Assert.Equal("130", lines.Single(Function(l) l.StartsWith("5,")).Split(","c)(10))
                   Assert.DoesNotContain(lines, Function(l) l.StartsWith("6,"))
                   ' The main grid shows a row for the new sensor without a restart.
                   Assert.Equal("5", CStr(Ui.RowOf(Ui.Main.fcMainGrid, 5).Cells("fldSensorNo").Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub ANewPasswordRefusesTheOldOne()
        Ui.Run(Sub()
                   ' The current password is kept so Finally can restore and save it for later
                   ' tests.
                   Dim old As String = Global.NORVEVEL.My.Settings.Password
                   Try
                       Using answer As New Ui.Answer("Yes")
                           answer.On(Of FormPassword)(AddressOf Ui.EnterPassword)
                           answer.On(Of FormSetting)(Sub(f)
                                                         f.fcPassword.Text = "neu-" & old
                                                         f.fcClose.PerformClick()
                                                     End Sub)
                           Ui.Main.fcSetting.PerformClick()
                       End Using
                       ' Closing the settings form saved the new password.
                       Assert.Equal("neu-" & old, Global.NORVEVEL.My.Settings.Password)
                       Using answer As New Ui.Answer("OK")
                           answer.On(Of FormPassword)(Sub(f)
                                                          f.fcPassword.Text = old
                                                          f.fcOK.PerformClick()
                                                      End Sub)
                           Ui.Main.fcSetting.PerformClick()
                           ' The old password is now rejected with the failure notice, and the
                           ' settings form never opens.
                           Assert.Equal({"認証に失敗しました。"}, answer.Messages)
                       End Using
                   Finally
                       Global.NORVEVEL.My.Settings.Password = old
                       Global.NORVEVEL.My.Settings.Save()
                   End Try
               End Sub)
    End Sub
End Class
