' Builds a six-week, 42-cell month grid and sends double-clicks on its day labels to a per-cell
' dialog. CalendarView first resets every cell in mmCalendar to blank, hidden and colored by
' weekday column. It then places day 1 through the month's last day in consecutive cells, starting
' at the 1st's weekday, colors holidays red and fills each cell's list from mmScheduleInfo. The
' schedule lookup uses the Find* predicates, which rebuild the day being drawn from the fcDate
' title and the count of filled cells, so they give the right day only while CalendarView places
' days in order. Each event handler and CalendarView catch exceptions and write them to the system
' log instead of letting them escape.
Partial Public Class FormSchedule
    Inherits Form

#Region " ボタン押下処理 "
    '******************************************************************************
    '* lblDay8.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay8_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lblDay8.DoubleClick
        Try
            ' The argument is one less than the number in the label's name, so lblDay8 passes 7.
            ' The same offset holds in each handler below, up to lblDay42 passing 41.
            DialogScheduleDayShow(7)

        Catch ex As Exception
            ' Failures are logged, not rethrown, so a failed double-click shows the user nothing.
            ' The record holds the local time as text, a fixed string naming the handler and the
            ' exception message.
            Dim o As ClassLog.SYSLOG
            ' Now.ToString() formats with the current culture, so the time text in the log follows
            ' the machine's regional settings.
            o.RDT = Now.ToString()
            ' The Func text is typed by hand in each handler. When copying a handler, change it
            ' too, or the log will name the wrong label.
            o.Func = "FormSchedule.lblDay8.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay9.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay9_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay9.DoubleClick
        Try
            ' In CalendarView's 0–41 numbering, 8 is row 1, column 1 (8 = 1 × 7 + 1). Cells 7
            ' through 27 always receive a day there, because with the 1st in cells 0–6 they hold
            ' days 2 to 28.
            DialogScheduleDayShow(8)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay9.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay10.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay10_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay10.DoubleClick
        Try
            ' 9 = 1 × 7 + 2, a Tuesday column, which CalendarView's reset colors black unless the
            ' day is a holiday.
            DialogScheduleDayShow(9)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay10.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay11.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay11_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay11.DoubleClick
        Try
            DialogScheduleDayShow(10)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay11.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay12.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay12_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay12.DoubleClick
        Try
            DialogScheduleDayShow(11)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay12.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay13.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay13_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay13.DoubleClick
        Try
            DialogScheduleDayShow(12)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay13.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay14.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay14_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay14.DoubleClick
        Try
            ' 13 = 1 × 7 + 6, a Saturday column, which CalendarView's reset colors blue unless the
            ' day placed there is a holiday.
            DialogScheduleDayShow(13)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay14.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay15.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay15_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay15.DoubleClick
        Try
            ' 14 = 2 × 7 + 0 starts the third row, a Sunday column that CalendarView colors red.
            DialogScheduleDayShow(14)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay15.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay16.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay16_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay16.DoubleClick
        Try
            DialogScheduleDayShow(15)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay16.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay17.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay17_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay17.DoubleClick
        Try
            DialogScheduleDayShow(16)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay17.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay18.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay18_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay18.DoubleClick
        Try
            DialogScheduleDayShow(17)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay18.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay19.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay19_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay19.DoubleClick
        Try
            DialogScheduleDayShow(18)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay19.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay20.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay20_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay20.DoubleClick
        Try
            DialogScheduleDayShow(19)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay20.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay21.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay21_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay21.DoubleClick
        Try
            DialogScheduleDayShow(20)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay21.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay22.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay22_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay22.DoubleClick
        Try
            DialogScheduleDayShow(21)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay22.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay23.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay23_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay23.DoubleClick
        Try
            DialogScheduleDayShow(22)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay23.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay24.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay24_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay24.DoubleClick
        Try
            DialogScheduleDayShow(23)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay24.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay25.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay25_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay25.DoubleClick
        Try
            DialogScheduleDayShow(24)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay25.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay26.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay26_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay26.DoubleClick
        Try
            DialogScheduleDayShow(25)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay26.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay27.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay27_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay27.DoubleClick
        Try
            DialogScheduleDayShow(26)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay27.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay28.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay28_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay28.DoubleClick
        Try
            ' 27 is the last index that holds a day in every month. It gets day 28 minus the 1st's
            ' cell index, so a day between 22 and 28.
            DialogScheduleDayShow(27)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay28.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay29.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay29_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay29.DoubleClick
        Try
            ' Cell 28 stays empty only when a 28-day month begins on Sunday, because the 1st at
            ' cell 0 puts day 28 at cell 27.
            DialogScheduleDayShow(28)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay29.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay30.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay30_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay30.DoubleClick
        Try
            DialogScheduleDayShow(29)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay30.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay31.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay31_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay31.DoubleClick
        Try
            DialogScheduleDayShow(30)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay31.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay32.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay32_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay32.DoubleClick
        Try
            DialogScheduleDayShow(31)

        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay32.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay33.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay33_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay33.DoubleClick
        Try
            DialogScheduleDayShow(32)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay33.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay34.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay34_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay34.DoubleClick
        Try
            DialogScheduleDayShow(33)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay34.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay35.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay35_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay35.DoubleClick
        Try
            ' 34 = 4 × 7 + 6 holds day 35 minus the 1st's cell index, and only when that day
            ' exists. For example, it holds day 30 when the 1st sits in cell 5 (Friday).
            DialogScheduleDayShow(34)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay35.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay36.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay36_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay36.DoubleClick
        Try
            ' 35 starts the sixth row. It gets a day only when the 1st's cell index plus the
            ' month's length is at least 36, such as a 30-day month starting in cell 6, which puts
            ' day 30 here.
            DialogScheduleDayShow(35)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay36.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay37.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay37_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay37.DoubleClick
        Try
            ' 36 is the highest index CalendarView fills, and only for a 31-day month whose 1st is
            ' in cell 6 (Saturday).
            DialogScheduleDayShow(36)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay37.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay38.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay38_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay38.DoubleClick
        Try
            ' CalendarView never places a day at index 37 or above, so the indexes passed by this
            ' handler and the next four (37–41) always refer to blank cells in its grid.
            DialogScheduleDayShow(37)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay38.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay39.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay39_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay39.DoubleClick
        Try
            DialogScheduleDayShow(38)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay39.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay40.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay40_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay40.DoubleClick
        Try
            DialogScheduleDayShow(39)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay40.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay41.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay41_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay41.DoubleClick
        Try
            DialogScheduleDayShow(40)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay41.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* lblDay42.DoubleClick
    '* 
    '* 機能		：スケジュール日クリック処理
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub lblDay42_DoubleClick(sender As Object, e As System.EventArgs) Handles lblDay42.DoubleClick
        Try
            ' 41 = 5 × 7 + 6 is the final cell of the 42-cell range 0–41, in the Saturday column.
            DialogScheduleDayShow(41)
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.lblDay42.DoubleClick"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
    '******************************************************************************
    '* fcClose.Click
    '* 
    '* 機能		：画面クローズ
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub fcClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcClose.Click
        Try
            ' Close runs the form's closing events. Any exception they raise is caught and logged
            ' here rather than propagated.
            Me.Close()
        Catch ex As Exception
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.fcClose.Click"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
        End Try
    End Sub
#End Region
#Region " カレンダー処理 "
    '******************************************************************************
    '* CalendarView
    '* 
    '* 機能		：カレンダー表示
    '* 戻り値	：なし
    '* 機能説明	：
    '******************************************************************************
    Private Sub CalendarView(ByVal Year As String, ByVal Month As String)
        ' Year and Month are strings joined straight into date text of the form Year/Month/day.
        ' They must make a date CDate accepts under the current culture; a bad pair throws at the
        ' first CDate and ends in the Catch with the grid partly rebuilt.
        Dim i As Integer
        Try
            'カレンダー設定
            Me.fcDate.Text = Year & "年" & Month & "月"
            '描画を停止する
            Me.TableLayoutPanel.Visible = False

            ' A new ClassHoliday is created for each redraw and asked about each placed day.
            ' sHoliday is passed to HolidayGet, but this method never reads it afterwards.
            Dim clsHoliday As New ClassHoliday
            Dim sHoliday As String = ""

            ' All 42 cells are reset before any day is placed. This also clears day text left from
            ' a previously shown month, which FindEveryDay relies on when it counts filled cells.
            For i = 0 To 41
                mmCalendar(i).DayName.Text = ""
                mmCalendar(i).DayName.ContextMenuStrip = Nothing
                ' mmControlColor marks cells outside the month. Placed days switch to white below,
                ' so a cell still in this color after the loop holds no day.
                mmCalendar(i).DayName.BackColor = mmControlColor
                ' The listed cases are i Mod 7 = 0 (Sunday, red) and 6 (Saturday, blue), the same
                ' columns the 1st's cellindex uses below. Holidays are recolored red later, over
                ' these defaults.
                Select Case i
                    Case 0, 7, 14, 21, 28, 35 '日曜日
                        mmCalendar(i).DayName.ForeColor = Color.Red
                    Case 6, 13, 20, 27, 34, 41 '土曜日
                        mmCalendar(i).DayName.ForeColor = Color.Blue
                    Case Else
                        mmCalendar(i).DayName.ForeColor = Color.Black
                End Select
                mmCalendar(i).DayList.Text = ""
                ' Lists start hidden. Only cells that receive a day make theirs visible, so cells
                ' outside the month show no list.
                mmCalendar(i).DayList.Visible = False
            Next i

            ' cellindex runs from 0 to 41. The latest possible start is cell 6, and 6 + 30 = 36, so
            ' a 31-day month always fits in the 42 cells.
            Dim cellindex As Integer
            ' The loop always runs to 31. Days 29–31 are checked for existence, while days 1–28
            ' are assumed valid in any month.
            For i = 1 To 31
                Select Case i
                    Case 1 '1日
                        ' Sunday through Saturday map to 0 through 6, the numeric DayOfWeek order.
                        ' For example, a 1st on Wednesday goes to cell 3, day 2 to cell 4 and day
                        ' 31 to cell 33.
                        Select Case CDate(Year & "/" & Month & "/1").DayOfWeek
                            Case System.DayOfWeek.Sunday : cellindex = 0
                            Case System.DayOfWeek.Monday : cellindex = 1
                            Case System.DayOfWeek.Tuesday : cellindex = 2
                            Case System.DayOfWeek.Wednesday : cellindex = 3
                            Case System.DayOfWeek.Thursday : cellindex = 4
                            Case System.DayOfWeek.Friday : cellindex = 5
                            Case System.DayOfWeek.Saturday : cellindex = 6
                        End Select
                        ' The integer 1 becomes the text "1". A non-empty DayName text is what
                        ' FindEveryDay counts as a placed day.
                        mmCalendar(cellindex).DayName.Text = 1
                        mmCalendar(cellindex).DayName.BackColor = Color.White
                        ' A holiday turns the number red, which overrides the blue a Saturday
                        ' column got during the reset.
                        If clsHoliday.HolidayGet(CDate(Year & "/" & Month & "/1"), sHoliday) Then
                            mmCalendar(cellindex).DayName.ForeColor = Color.Red
                        End If

                        mmCalendar(cellindex).DayList.Visible = True
                        '一覧表示処理
                        Dim target As ClassDB.SCHEDULE
                        ' List.Find returns the first matching entry, so when mmScheduleInfo holds
                        ' several entries for one date, only the first one's StaffList is shown.
                        ' With no match, Find returns the type's default value.
                        target = mmScheduleInfo.Find(New Predicate(Of ClassDB.SCHEDULE)(AddressOf FindFirstDay))
                        If Not IsNothing(target.StaffList) Then
                            ' Tabs separate entries in StaffList. Replacing them with line breaks
                            ' puts each entry on its own line of the list.
                            mmCalendar(cellindex).DayList.Text = target.StaffList.Replace(vbTab, vbNewLine)
                        Else
                            mmCalendar(cellindex).DayList.Text = ""
                        End If

                    Case 29, 30, 31
                        ' Checking this before `cellindex += 1` matters because `Exit For` also
                        ' ends days 30 and 31. Once a day number is not a valid date, no later day
                        ' in the month can be one. For example, day 29 of a non-leap February stops
                        ' the loop and leaves cells after day 28 hidden and in mmControlColor.
                        If Not IsDate(Year & "/" & Month & "/" & i) Then Exit For '存在しない日付は処理しない
                        ' The increment follows the existence check, so a day that does not exist
                        ' never takes a cell. For a 30-day month starting in cell 6, day 30 lands
                        ' in cell 35 and day 31 stops the loop.
                        cellindex += 1
                        mmCalendar(cellindex).DayName.Text = i
                        mmCalendar(cellindex).DayName.BackColor = Color.White
                        If clsHoliday.HolidayGet(CDate(Year & "/" & Month & "/" & i), sHoliday) Then
                            mmCalendar(cellindex).DayName.ForeColor = Color.Red
                        End If
                        mmCalendar(cellindex).DayList.Visible = True
                        '一覧表示処理
                        Dim target As ClassDB.SCHEDULE
                        ' FindLastDay matches the same way as FindEveryDay. This cell's text is
                        ' already set above, so the filled-cell count equals i (29, 30 or 31).
                        target = mmScheduleInfo.Find(New Predicate(Of ClassDB.SCHEDULE)(AddressOf FindLastDay))
                        If Not IsNothing(target.StaffList) Then
                            mmCalendar(cellindex).DayList.Text = target.StaffList.Replace(vbTab, vbNewLine)
                        Else
                            mmCalendar(cellindex).DayList.Text = ""
                        End If
                    Case Else
                        ' Each day goes in the cell after the previous day's, so days must be
                        ' handled in ascending order starting from the 1st. Otherwise cellindex has
                        ' no start point.
                        cellindex += 1
                        ' This must run before the Find below, because FindEveryDay counts this
                        ' cell only once its text is non-empty. Setting the text after the lookup
                        ' would match the previous day, for example day 4 instead of day 5.
                        mmCalendar(cellindex).DayName.Text = i
                        mmCalendar(cellindex).DayName.BackColor = Color.White
                        If clsHoliday.HolidayGet(CDate(Year & "/" & Month & "/" & i), sHoliday) Then
                            mmCalendar(cellindex).DayName.ForeColor = Color.Red
                        End If
                        mmCalendar(cellindex).DayList.Visible = True
                        '一覧表示処理
                        Dim target As ClassDB.SCHEDULE
                        ' For day 12, the cells for days 1–12 hold text at this point, so
                        ' FindEveryDay counts 12 and looks for the entry dated the 12th of the
                        ' titled month.
                        target = mmScheduleInfo.Find(New Predicate(Of ClassDB.SCHEDULE)(AddressOf FindEveryDay))
                        If Not IsNothing(target.StaffList) Then
                            mmCalendar(cellindex).DayList.Text = target.StaffList.Replace(vbTab, vbNewLine)
                        Else
                            mmCalendar(cellindex).DayList.Text = ""
                        End If
                End Select

            Next i

            '描画を再開する
            Me.TableLayoutPanel.Visible = True
        Catch ex As Exception
            ' An exception leaves the cells already filled as they are. The log entry includes
            ' Year and Month so the failing month can be identified, and the panel is shown again
            ' below so the grid does not stay hidden.
            Dim o As ClassLog.SYSLOG
            o.RDT = Now.ToString()
            o.Func = "FormSchedule.CalendarView(" & Year & "," & Month & ")"
            o.Message = ex.Message
            clsLog.WriteSysLog(o)
            '描画を再開する
            Me.TableLayoutPanel.Visible = True
        End Try
    End Sub
    '******************************************************************************
    '* FindFirstDay / FindEveryDay / FindLastDay
    '* 
    '* 機能		：描画中の日のスケジュール検索
    '* 戻り値	：SDateが描画中の日と一致する場合True
    '* 機能説明	：CalendarViewは1日から順に日を置くので、描画中の日は日付の入ったセルの数
    '******************************************************************************
    Private Function FindFirstDay(ByVal sch As ClassDB.SCHEDULE) As Boolean
        ' The date is rebuilt by appending "1日" to the title CalendarView set (year, 年, month, 月).
        ' CDate must accept that text under the current culture, so the title format and this
        ' parse must change together.
        Return sch.SDate = CDate(Me.fcDate.Text & "1日")
    End Function
    Private Function FindEveryDay(ByVal sch As ClassDB.SCHEDULE) As Boolean
        ' Counts each cell whose day text is non-empty. During CalendarView's loop this equals the
        ' day just placed, because days fill consecutive cells from the 1st and the reset cleared
        ' the rest. Called after the loop, it gives the month's last day instead.
        Dim placed As Integer = Me.mmCalendar.FindAll(Function(d As DAYINFO) d.DayName.Text <> "").Count
        ' Find calls this once per entry it tests, so each call rescans all 42 cells and re-parses
        ' the date until an entry matches.
        Return sch.SDate = CDate(Me.fcDate.Text & placed & "日")
    End Function
    Private Function FindLastDay(ByVal sch As ClassDB.SCHEDULE) As Boolean
        ' This delegates entirely, so the 29th to 31st are matched by the same filled-cell count
        ' as the other days.
        Return FindEveryDay(sch)
    End Function
#End Region
End Class
