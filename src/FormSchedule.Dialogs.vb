' Lets the user assign staff to calendar days, either one day at a time or to every day of one
' weekday column, through the modal staff dialog. The dialog's title is set before it opens,
' because its load handler reads the title to decide whether to preselect staff. On OK, the
' tab-separated names in the dialog's Tag are shown one per line in each affected day cell's text
' box. They are also stored raw in mmScheduleInfo, keyed by the date string.
Partial Public Class FormSchedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    '''     シフトスケジュール変更画面 
    ''' </summary>
    Private Sub DialogScheduleDayShow(ByVal DayIndex As Integer)
        Try
            ' An empty day label marks a grid cell outside the month, so clicking it does nothing.
            If (mmCalendar(DayIndex).DayName.Text <> "") Then
                Dim sch As ClassDB.SCHEDULE
                ' The title is a single date, so the dialog preselects the staff already stored
                ' for it.
                FormSelectStaff.Text = fcDate.Text & mmCalendar(DayIndex).DayName.Text & "日"
                If FormSelectStaff.ShowDialog = DialogResult.OK Then
                    If FormSelectStaff.Tag <> "" Then
                        mmCalendar(DayIndex).DayList.Text = FormSelectStaff.Tag.Replace(vbTab, vbCrLf)
                    Else
                        mmCalendar(DayIndex).DayList.Text = FormSelectStaff.Tag
                    End If
                    ' The dialog's title serves as the date key, in the same format as the key
                    ' built in the weekday path.
                    sch.SDate = FormSelectStaff.Text
                    sch.StaffList = FormSelectStaff.Tag
                    UpdateScheduleInfo(sch)
                End If
            End If
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormSchedule.DialogScheduleDayShow(" & DayIndex & ")"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub

    ''' <summary>
    '''     曜日単位に選択　画面
    ''' </summary>
    Private Sub DialogScheduleDayOfWeekShow(ByVal DayOfWeekName As String)
        Try
            Dim DayOfWeek As Integer
            ' The codes follow (i + 1) Mod 7 for a grid whose index 0 is Sunday. For example, i =
            ' 13 gives 0, which is Saturday. An unmatched name leaves 0, so the Saturday column is
            ' used.
            Select Case DayOfWeekName
                Case "日曜日"
                    DayOfWeek = 1
                Case "月曜日"
                    DayOfWeek = 2
                Case "火曜日"
                    DayOfWeek = 3
                Case "水曜日"
                    DayOfWeek = 4
                Case "木曜日"
                    DayOfWeek = 5
                Case "金曜日"
                    DayOfWeek = 6
                Case "土曜日"
                    DayOfWeek = 0
            End Select
            ' This title contains 曜日, so the dialog opens with nothing selected.
            FormSelectStaff.Text = DayOfWeekName
            If FormSelectStaff.ShowDialog = DialogResult.OK Then
                For i As Integer = 0 To mmCalendar.Count - 1
                    ' Every in-month day of the column gets the same staff list, which replaces
                    ' its previous one.
                    If (i + 1) Mod 7 = DayOfWeek Then
                        If mmCalendar(i).DayName.Text <> "" Then
                            Dim sch As ClassDB.SCHEDULE
                            If FormSelectStaff.Tag <> "" Then
                                mmCalendar(i).DayList.Text = FormSelectStaff.Tag.Replace(vbTab, vbCrLf)
                            Else
                                mmCalendar(i).DayList.Text = FormSelectStaff.Tag
                            End If
                            sch.SDate = fcDate.Text & mmCalendar(i).DayName.Text & "日"
                            sch.StaffList = FormSelectStaff.Tag
                            UpdateScheduleInfo(sch)
                        End If
                    End If
                Next i
            End If
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormSchedule.DialogScheduleDayOfWeekShow(" & DayOfWeekName & ")"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub

    ''' <summary>
    '''     クラス変数のスケジュール情報を更新する
    ''' </summary>
    ''' <param name="schedule">更新スケジュール情報</param>
    Private Sub UpdateScheduleInfo(ByVal schedule As ClassDB.SCHEDULE)
        Try
            ' Dates are compared as strings, so each date keeps at most one entry. A repeated save
            ' replaces the whole structure rather than merging lists.
            Dim Index As Integer = mmScheduleInfo.FindIndex( _
                       Function(ByVal sch As ClassDB.SCHEDULE) (sch.SDate = schedule.SDate))

            If Index = (-1) Then
                mmScheduleInfo.Add(schedule)
            Else
                mmScheduleInfo(Index) = schedule
            End If
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormSchedule.UpdateScheduleInfo"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub

    ''' <summary>
    ''' Pairs one calendar cell's day-number label with its staff text box.
    ''' </summary>
    Private Structure DAYINFO
        Dim DayName As Label
        Dim DayList As TextBox
    End Structure

End Class
