''' <summary>
''' Shows a topmost window that lists the alerts held by clsAlert and loops an alert sound while the
''' window is active. A 200 ms timer rebuilds the grid whenever the alert count differs from the
''' last count it drew. Clicking the confirm column raises AlertConfirmed, deletes that alert and
''' sets mmRowsCount to -1 so the next tick redraws. When no alerts remain, the form hides and, if
''' clsCall has rows, shows FormCall on top instead. mmDoTick stops a tick from running again inside
''' itself.
''' </summary>
Public Class FormAlert
    ''' <summary>
    ''' メッセージ区分
    ''' </summary>
    Friend Enum KindOfAlert
        ''' <summary>
        ''' These values are sent as the integer kindofalert argument of AlertConfirmed.
        ''' </summary>
        Leave = 0
        Breath = 1
        Heart = 2
    End Enum

    ''' <summary>
    ''' 通報処理が行われたことを通知するためのイベント
    ''' </summary>
    Public Event AlertConfirmed(sender As Object, snsid As Integer, kindofalert As Integer)
    ''' <summary>
    ''' メンバー変数
    ''' </summary>
    Private mmRowsCount As Integer
    ''' <summary>
    ''' True while a tick is running, so a nested tick exits at once.
    ''' </summary>
    Private mmDoTick As Boolean
    ''' <summary>
    ''' Built once with mgAlertSound and reused for each Activated and Deactivate.
    ''' </summary>
    Private mmMedia As New Media.SoundPlayer(mgAlertSound)

    ''' <summary>
    ''' Activated(フォームのアクティベート)
    ''' </summary>
    Private Sub FormAlert_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            ' The sound keeps looping until Deactivate stops it.
            mmMedia.PlayLooping()
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormAlert.Activated"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub
    ''' <summary>
    ''' Deactivate(フォームのデアクティベート)
    ''' </summary>
    Private Sub FormAlert_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        Try
            mmMedia.Stop()
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormAlert.Deactivate"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub
    ''' <summary>
    ''' Load(フォームのロード)
    ''' </summary>
    Private Sub FormAlert_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            TimerMessage.Interval = 200
            TimerMessage.Start()
            TopMost = True
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormAlert.Load"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub
    ''' <summary>
    ''' 確認ボタンの押下
    ''' </summary>
    Private Sub fcMessageGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles fcMessageGrid.CellClick
        Try
            ' Clicks on any other column do nothing.
            If fcMessageGrid.Columns(e.ColumnIndex).Name = "fldConfirm" Then
                Dim snsid As Integer
                Dim message As Object
                snsid = fcMessageGrid.Rows(e.RowIndex).Cells("fldSNSID").Value
                message = fcMessageGrid.Rows(e.RowIndex).Cells("fldMessage").Value
                ' The kind is chosen from the row's message text; any message other than the four
                ' heart or breath texts counts as Leave.
                If message = clsMessage.MessageHeartOver OrElse
                    message = clsMessage.MessageHeartUnder Then
                    RaiseEvent AlertConfirmed(Me, snsid, KindOfAlert.Heart)
                ElseIf message = clsMessage.MessageBreathOver OrElse
                    message = clsMessage.MessageBreathUnder Then
                    RaiseEvent AlertConfirmed(Me, snsid, KindOfAlert.Breath)
                Else
                    RaiseEvent AlertConfirmed(Me, snsid, KindOfAlert.Leave)
                End If
                ' The grid is not changed here; the next tick rebuilds it, even if a new alert
                ' keeps the count unchanged.
                clsAlert.Delete(snsid)
                mmRowsCount = -1
            End If
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormAlert.fcMessageGrid.CellClick"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub
    ''' <summary>
    ''' 警告画面表示タイマー
    ''' </summary>
    Private Sub TimerMessage_Tick(sender As Object, e As EventArgs) Handles TimerMessage.Tick
        Try
            Application.DoEvents()
            ' DoEvents can dispatch another Tick before this one ends; the flag makes that inner
            ' call return without touching the grid.
            If mmDoTick = True Then Exit Sub
            mmDoTick = True
            ' Example: after a confirm sets mmRowsCount to -1, a store with 2 alerts gives 2 <>
            ' -1, so the grid is rebuilt and the stored count becomes 2.
            If clsAlert.RowsCount <> mmRowsCount Then
                fcMessageGrid.Rows.Clear()
                For Each Item As ClassAlert.ALERT In clsAlert.AlertInfo
                    Dim v As String() = {Item.SNSID, Item.Name, Item.Message, Item.RoomNo}
                    fcMessageGrid.Rows.Add(v)
                Next
                mmRowsCount = clsAlert.RowsCount()
            End If
            ' Hiding only when the store is empty keeps the window in front while any alert is
            ' unconfirmed.
            If clsAlert.RowsCount = 0 Then
                If clsCall.RowsCount > 0 Then
                    FormCall.TopMost = True
                    FormCall.Show()
                End If
                Me.Hide()
            Else
                ' Brings the form back to the front on every tick while alerts remain.
                Activate()
            End If
            mmDoTick = False
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormAlert.TimerMessage.Tick"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
            ' The flag is cleared here too, so an error does not block every later tick.
            mmDoTick = False
        End Try
    End Sub

End Class
