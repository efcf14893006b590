Imports NORVEVEL

''' <summary>The settings files, the holiday rules and the alert list the jobs rest on.</summary>
Public Class RulesTests

    <Fact>
    Public Sub SensorInfKeepsEveryFieldWithPulseBeforeBreath()
        ' Kept so that Finally can restore the fixture the shared FormMain reads.
        Dim original As String = Ui.ReadFile("Sensor.inf")
        Try
            Dim db As New ClassDB
            Dim s As New ClassDB.SENSOR With {.SNSID = 9, .CommSpec = True, .SocketAddress = "127.0.0.9", .PortNo = "4", .CallFunc = True, .CallAddress = "127.0.0.10",
                .LeaveMinute = 1, .LeaveSecond = 2, .StayMinute = 3, .StaySecond = 4,
                .HeartOverValue = 121, .HeartOverMinute = 5, .HeartOverSecond = 6, .HeartUnderValue = 41, .HeartUnderMinute = 7, .HeartUnderSecond = 8,
                .BreathOverValue = 31, .BreathOverMinute = 9, .BreathOverSecond = 10, .BreathUnderValue = 7, .BreathUnderMinute = 11, .BreathUnderSecond = 12,
                .RoomNo = "201", .ClientName = "試験", .ClientSex = "男性", .ClientAge = "90"}
            db.SensorInfo.Add(s)
            db.SaveSensorInfo()
            ' The expected text is exactly one line, in this order: id, network flag, socket,
            ' port, call flag, call address, leave and stay times, then the heart over and under
            ' limits before the breath ones, then room, name, sex and age. Trim drops a byte-order
            ' mark and the line break.
            Assert.Equal("9,True,127.0.0.9,4,True,127.0.0.10,1,2,3,4,121,5,6,41,7,8,31,9,10,7,11,12,201,試験,男性,90", Ui.ReadFile("Sensor.inf").Trim(ChrW(&HFEFF), ChrW(13), ChrW(10)))
            Dim again As New ClassDB
            again.LoadSensorInfo()
            ' Single also checks that exactly one sensor was read back.
            Assert.Equal(s, again.SensorInfo.Single)
        Finally
            Ui.WriteFile("Sensor.inf", original)
        End Try
    End Sub

    <Fact>
    Public Sub StaffAndScheduleInfReadBackAsWritten()
        Dim staff As String = Ui.ReadFile("Staff.inf"), schedule As String = Ui.ReadFile("Schedule.inf")
        Try
            Dim db As New ClassDB
            db.StaffInfo.Add(New ClassDB.STAFF With {.STFID = 1, .Name = "田中", .MailAddress = "tanaka@example.com", .Confirmed = "済"})
            ' The trailing tab in the staff list must survive the round trip.
            db.ScheduleInfo.Add(New ClassDB.SCHEDULE With {.SDate = New Date(2027, 1, 15), .StaffList = "田中" & vbTab})
            db.SaveStaffInfo()
            db.SaveScheduleInfo()
            Dim again As New ClassDB
            again.LoadStaffInfo()
            again.LoadScheduleInfo()
            ' Compared element by element, so both order and every field must match.
            Assert.Equal(db.StaffInfo, again.StaffInfo)
            Assert.Equal(db.ScheduleInfo, again.ScheduleInfo)
        Finally
            Ui.WriteFile("Staff.inf", staff)
            Ui.WriteFile("Schedule.inf", schedule)
        End Try
    End Sub

    <Theory>
    <InlineData("2027-01-01", True)>
    <InlineData("2027-01-11", True)>
    <InlineData("2027-01-12", False)>
    <InlineData("2026-02-11", True)>
    <InlineData("2026-03-20", True)>
    <InlineData("2026-05-04", True)>
    <InlineData("2026-05-06", True)>
    <InlineData("2026-05-07", False)>
    <InlineData("2026-09-21", True)>
    <InlineData("2026-11-03", True)>
    <InlineData("2026-12-15", False)>
    <InlineData("2026-12-23", False)>
    <InlineData("2029-12-24", False)>
    Public Sub HolidaysFollowTheJapaneseRules(day As String, holiday As Boolean)
        Dim name As String = ""
        ' InvariantCulture makes the date strings parse the same on any machine. HolidayGet
        ' returns whether the day is a holiday and fills in the name.
        Assert.Equal(holiday, New ClassHoliday().HolidayGet(Date.Parse(day, Globalization.CultureInfo.InvariantCulture), name))
        ' The name is set exactly when the day is a holiday.
        Assert.Equal(holiday, name <> "")
    End Sub

    <Fact>
    Public Sub AlertsAreKeptOncePerSensorAndMessageAndClearedByKind()
        ' Five adds with the leave message twice: one sensor-and-message pair is kept once, so 4
        ' rows are expected, provided the shared list starts empty.
        Dim kinds As String() = {clsMessage.MessageLeave, clsMessage.MessageLeave, clsMessage.MessageHeartOver, clsMessage.MessageHeartUnder, clsMessage.MessageBreathOver}
        For Each message As String In kinds
            clsAlert.Add(New ClassAlert.ALERT With {.SNSID = 9, .Message = message})
        Next
        Assert.Equal(4, clsAlert.RowsCount)
        clsAlert.DeleteLeave(9)
        Assert.DoesNotContain(clsAlert.AlertInfo, Function(a) a.Message = clsMessage.MessageLeave)
        ' Removes both the heart-over and heart-under alerts, which leaves only the breath-over
        ' one.
        clsAlert.DeleteHeartAlert(9)
        Assert.Equal({clsMessage.MessageBreathOver}, clsAlert.AlertInfo.Select(Function(a) a.Message))
        clsAlert.DeleteBreathAlert(9)
        Assert.Equal(0, clsAlert.RowsCount)
    End Sub
End Class
