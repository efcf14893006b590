' Drives a month-view staff schedule form: a 6-by-7 grid of day labels and staff-list boxes is
' bound once in the constructor, then CalendarView draws a month into it on load and after each
' month step. mmScheduleInfo is a working copy of clsDB.ScheduleInfo taken at construction, and
' the close handler writes it back. Double-clicking the month field fills every day of the month
' from one staff dialog, while weekday headers and day labels open per-weekday and per-day
' dialogs. Only when the form closes, and only if the user answers Yes, is clsDB.ScheduleInfo
' replaced by the working copy and saved. Every event handler catches its own exceptions and
' writes them to the system log instead of letting them escape.
Option Explicit On

Partial Public Class FormSchedule
    Inherits System.Windows.Forms.Form

    '-------------------------------------
    ' ログ
    '
    ' V0.0.0.0  2020/01/24
    '-------------------------------------
    ''' <summary>
    ''' Each entry pairs a day-number label with the text box that lists that day's staff.
    ''' </summary>
    Dim mmCalendar As New List(Of DAYINFO)                      ' 画面定義
    ''' <summary>
    ''' Holds the back colour lblDay1 has straight after InitializeComponent, which is the
    ''' designer's cell colour. It stays Color.Empty until the constructor runs.
    ''' </summary>
    Dim mmControlColor As Color = Color.Empty
    ''' <summary>
    ''' Working copy of the schedule rows. The constructor fills it from clsDB.ScheduleInfo, and it
    ''' is copied back over that list only when the user confirms on close.
    ''' </summary>
    Dim mmScheduleInfo As New List(Of ClassDB.SCHEDULE)

    ''' <summary>
    ''' Order matters here: the controls exist only after InitializeComponent, so capturing the
    ''' colour and binding the grid must both follow it.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.mmControlColor = lblDay1.BackColor

        ' スケジュール
        Me.mmScheduleInfo.Clear()
        ' The list is cleared before AddRange, so the working copy holds exactly the entries
        ' clsDB.ScheduleInfo had when the form was built, with no duplicates from an earlier fill.
        Me.mmScheduleInfo.AddRange(clsDB.ScheduleInfo)

        ' カレンダー定義
        Me.mmCalendar.Clear()
        ' One DAYINFO variable is filled and added for each of the 42 cells, row by row and left
        ' to right. The cell at row r, column c (both counted from 0) is therefore index r*7 + c;
        ' for example, lblDay9/lblList9 is index 8, in row 1, column 1.
        Dim D_INFO As New DAYINFO
        ' 1行目
        D_INFO.DayName = lblDay1 : D_INFO.DayList = lblList1 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay2 : D_INFO.DayList = lblList2 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay3 : D_INFO.DayList = lblList3 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay4 : D_INFO.DayList = lblList4 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay5 : D_INFO.DayList = lblList5 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay6 : D_INFO.DayList = lblList6 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay7 : D_INFO.DayList = lblList7 : Me.mmCalendar.Add(D_INFO)
        ' 2行目
        D_INFO.DayName = lblDay8 : D_INFO.DayList = lblList8 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay9 : D_INFO.DayList = lblList9 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay10 : D_INFO.DayList = lblList10 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay11 : D_INFO.DayList = lblList11 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay12 : D_INFO.DayList = lblList12 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay13 : D_INFO.DayList = lblList13 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay14 : D_INFO.DayList = lblList14 : Me.mmCalendar.Add(D_INFO)
        ' 3行目
        D_INFO.DayName = lblDay15 : D_INFO.DayList = lblList15 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay16 : D_INFO.DayList = lblList16 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay17 : D_INFO.DayList = lblList17 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay18 : D_INFO.DayList = lblList18 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay19 : D_INFO.DayList = lblList19 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay20 : D_INFO.DayList = lblList20 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay21 : D_INFO.DayList = lblList21 : Me.mmCalendar.Add(D_INFO)
        ' 4行目
        D_INFO.DayName = lblDay22 : D_INFO.DayList = lblList22 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay23 : D_INFO.DayList = lblList23 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay24 : D_INFO.DayList = lblList24 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay25 : D_INFO.DayList = lblList25 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay26 : D_INFO.DayList = lblList26 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay27 : D_INFO.DayList = lblList27 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay28 : D_INFO.DayList = lblList28 : Me.mmCalendar.Add(D_INFO)
        ' 5行目
        D_INFO.DayName = lblDay29 : D_INFO.DayList = lblList29 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay30 : D_INFO.DayList = lblList30 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay31 : D_INFO.DayList = lblList31 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay32 : D_INFO.DayList = lblList32 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay33 : D_INFO.DayList = lblList33 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay34 : D_INFO.DayList = lblList34 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay35 : D_INFO.DayList = lblList35 : Me.mmCalendar.Add(D_INFO)
        ' 6行目
        D_INFO.DayName = lblDay36 : D_INFO.DayList = lblList36 : Me.mmCalendar.Add(D_INFO)
        ' The sixth row holds indices 35 to 41. The bulk fill reaches at most index 37 (a Saturday
        ' start at 6 plus 31), so it stays inside this list.
        D_INFO.DayName = lblDay37 : D_INFO.DayList = lblList37 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay38 : D_INFO.DayList = lblList38 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay39 : D_INFO.DayList = lblList39 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay40 : D_INFO.DayList = lblList40 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay41 : D_INFO.DayList = lblList41 : Me.mmCalendar.Add(D_INFO)
        D_INFO.DayName = lblDay42 : D_INFO.DayList = lblList42 : Me.mmCalendar.Add(D_INFO)
    End Sub
    ''' <summary>
    ''' Opens on the month containing today. mmCurrentDate keeps the day and time of Now, but only
    ''' its year and month, converted to strings, reach CalendarView.
    ''' </summary>
    Private Sub FormSchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.mmCurrentDate = Now
            Me.CalendarView(CStr(Me.mmCurrentDate.Year), _
                            CStr(Me.mmCurrentDate.Month))

        Catch ex As Exception
            ' Exceptions are logged rather than rethrown. A SYSLOG gets the current time as text,
            ' a tag of the form FormSchedule.control.event and the exception message, and the form
            ' stays usable.
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.Load"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub

    ''' <summary>
    ''' FormClosed fires after the form has closed, so the question cannot stop the closing; it only
    ''' decides whether the edits are kept.
    ''' </summary>
    Private Sub FormSchedule_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            If MsgBox("更新します。", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                ' DB更新
                clsDB.ScheduleInfo.Clear()
                clsDB.ScheduleInfo.AddRange(Me.mmScheduleInfo)
                clsDB.SaveScheduleInfo()

                ' The caller can read OK as the edits having been pushed to clsDB, and Cancel as
                ' the edits having been dropped.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If

        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.FormClosed"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub

    Private Sub fcPreviousMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcPreviousMonth.Click

        Try

            ' AddMonths clamps to the last day of the target month; for example, 31 March 2020
            ' back one month gives 29 February 2020. Because only the year and month are passed
            ' on, the shifted day never changes which month is shown.
            Me.mmCurrentDate = Me.mmCurrentDate.AddMonths(-1)
            Me.CalendarView(CStr(Me.mmCurrentDate.Year), _
                            CStr(Me.mmCurrentDate.Month))

        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.fcPreviousMonth.Click"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub

    Private Sub fcNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcNextMonth.Click

        Try

            ' This mirrors the previous-month handler. Stepping forward from 31 January gives 28
            ' or 29 February, and later steps keep that smaller day, which makes no difference
            ' because only the year and month are used.
            Me.mmCurrentDate = Me.mmCurrentDate.AddMonths(1)
            Me.CalendarView(CStr(Me.mmCurrentDate.Year), _
                            CStr(Me.mmCurrentDate.Month))

        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.fcNextMonth.Click"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub

    '-------------------------------------
    ' 一括設定
    '-------------------------------------
    Private Sub fcDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcDate.DoubleClick

        Try

            ' 一括設定
            Dim StartDayOfWeek As Integer
            ' Maps the weekday of the date parsed from fcDate.Text to 0 for Sunday through 6 for
            ' Saturday. That number is used as the grid index of the month's first day, so the
            ' grid's first column is Sunday, and the code relies on the text parsing to the 1st of
            ' the shown month.
            Select Case CDate(Me.fcDate.Text).DayOfWeek
                Case System.DayOfWeek.Sunday
                    StartDayOfWeek = 0
                Case System.DayOfWeek.Monday
                    StartDayOfWeek = 1
                Case System.DayOfWeek.Tuesday
                    StartDayOfWeek = 2
                Case System.DayOfWeek.Wednesday
                    StartDayOfWeek = 3
                Case System.DayOfWeek.Thursday
                    StartDayOfWeek = 4
                Case System.DayOfWeek.Friday
                    StartDayOfWeek = 5
                Case System.DayOfWeek.Saturday
                    StartDayOfWeek = 6
            End Select

            ' Moving to the same day next month and then back one day gives the month's length
            ' when the parsed date is the 1st. For example, 1 February 2020 becomes 1 March 2020,
            ' then 29 February 2020, so iLastDay is 29.
            Dim iLastDay As Integer = CDate(Me.fcDate.Text).AddMonths(1).AddDays(-1).Day


            ' The month text becomes the dialog's caption. On OK, the dialog's Tag carries the
            ' chosen staff as one string with tab separators.
            FormSelectStaff.Text = Me.fcDate.Text
            If FormSelectStaff.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Walks iLastDay + 1 cells from the first-day index; a month starting on Saturday
                ' (6) with 29 days gives indices 6 to 35. Cells whose day label is blank are
                ' skipped, so only cells showing a day number get a list and a schedule entry.
                For i As Integer = StartDayOfWeek To StartDayOfWeek + iLastDay
                    With Me.mmCalendar.Item(i)
                        If Me.mmCalendar.Item(i).DayName.Text <> "" Then
                            ' Tabs become line breaks for the on-screen list. A Tag of Nothing
                            ' compares equal to an empty string under late binding and falls to
                            ' the Else branch, where CStr yields an empty string, so an empty
                            ' selection clears the cell.
                            If FormSelectStaff.Tag <> "" Then
                                .DayList.Text = CStr(FormSelectStaff.Tag.Replace(vbTab, vbCrLf))
                            Else
                                .DayList.Text = CStr(FormSelectStaff.Tag)
                            End If

                            Dim S_Info As ClassDB.SCHEDULE

                            ' The date is built by appending the cell's day number and 日 to the
                            ' month text. If the month text were 2020年2月, day 15 would give
                            ' 2020年2月15日, which parses as 15 February 2020, so fcDate.Text must be
                            ' text that a day number can directly follow.
                            S_Info.SDate = CDate(((Me.fcDate.Text) & Me.mmCalendar.Item(i).DayName.Text & "日"))
                            ' The stored list keeps the raw tab-separated form, unlike the display
                            ' text, which uses line breaks.
                            S_Info.StaffList = CStr(FormSelectStaff.Tag)
                            ' Each filled cell is passed to UpdateScheduleInfo separately, as one
                            ' SCHEDULE per day.
                            Me.UpdateScheduleInfo(S_Info)
                        End If
                    End With
                Next
            End If
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.fcDate.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub

    '------------------------------
    ' *** 曜日ごとに設定
    '------------------------------
    '------------------------------
    ' 日曜
    '------------------------------
    Private Sub lblSun_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSun.DoubleClick
        Try
            ' Passes the Japanese name for Sunday. The six weekday header handlers differ only in
            ' this name and in their log tag.
            Me.DialogScheduleDayOfWeekShow("日曜日")
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblSun.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    '------------------------------
    ' 月曜
    '------------------------------
    Private Sub lblMon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMon.DoubleClick
        Try
            Me.DialogScheduleDayOfWeekShow("月曜日")
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblMon.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    '------------------------------
    ' 火曜
    '------------------------------
    Private Sub lblTue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTue.DoubleClick
        Try
            Me.DialogScheduleDayOfWeekShow("火曜日")
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblTue.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    '------------------------------
    ' 水曜
    '------------------------------
    Private Sub lblWed_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWed.DoubleClick
        Try
            Me.DialogScheduleDayOfWeekShow("水曜日")
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblWed.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    '------------------------------
    ' 木曜
    '------------------------------
    Private Sub lblThu_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblThu.DoubleClick
        Try
            Me.DialogScheduleDayOfWeekShow("木曜日")
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblThu.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    '------------------------------
    ' 金曜
    '------------------------------
    Private Sub lblFri_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFri.DoubleClick
        Try
            Me.DialogScheduleDayOfWeekShow("金曜日")
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblFri.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    '------------------------------
    ' 土曜
    '------------------------------
    Private Sub lblSat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSat.DoubleClick
        Try
            ' Saturday's header sits over the last grid column, indices 6, 13, 20 and so on.
            Me.DialogScheduleDayOfWeekShow("土曜日")
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblSat.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub

    '------------------------------
    ' *** 日ごとに設定
    '------------------------------
    Private Sub lblDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay1.DoubleClick
        Try
            ' Day labels map to 0-based grid indices: lblDay1 is index 0 and lblDayN is N-1,
            ' matching the order in which the constructor added them to mmCalendar.
            Me.DialogScheduleDayShow(0)
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblDay1.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    Private Sub lblDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay2.DoubleClick
        Try
            Me.DialogScheduleDayShow(1)
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblDay2.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    Private Sub lblDay3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay3.DoubleClick
        Try
            Me.DialogScheduleDayShow(2)
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblDay3.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    Private Sub lblDay4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay4.DoubleClick
        Try
            Me.DialogScheduleDayShow(3)
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblDay4.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    Private Sub lblDay5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay5.DoubleClick
        Try
            Me.DialogScheduleDayShow(4)
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblDay5.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    Private Sub lblDay6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay6.DoubleClick
        Try
            Me.DialogScheduleDayShow(5)
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblDay6.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
    Private Sub lblDay7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay7.DoubleClick
        Try
            ' lblDay7 is index 6, the Saturday cell ending the first row.
            Me.DialogScheduleDayShow(6)
        Catch ex As Exception
            Dim SL As ClassLog.SYSLOG
            SL.RDT = Now.ToString
            SL.Func = "FormSchedule.lblDay7.DoubleClick"
            SL.Message = ex.Message
            clsLog.WriteSysLog(SL)
        End Try
    End Sub
End Class
