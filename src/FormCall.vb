''' <summary>
''' Shows pending calls in a grid, loops a sound while the form is active, and hides itself when
''' clsAlert has rows or clsCall has none. A 200 ms timer polls clsCall.RowsCount and rebuilds the
''' grid only when it differs from mmRowsCount. Clicking a fldConfirm cell raises CallConfirmed with
''' that row's SNSID, deletes the call from clsCall and sets mmRowsCount to -1, so the next tick
''' rebuilds the grid. Each handler logs its exceptions through clsLog instead of letting them
''' escape.
''' </summary>
Public Class FormCall
    ''' <summary>
    ''' Row count at the last grid rebuild; -1 never equals a count, so it forces a rebuild.
    ''' </summary>
    Private mmRowsCount As Integer                      ' 処理しているDB件数
    ''' <summary>
    ''' Re-entry guard, needed because Application.DoEvents in the tick can let another Tick start
    ''' before the current one finishes.
    ''' </summary>
    Private mmDoTick As Boolean                         ' 処理中フラグ
    Private mmMedia As New System.Media.SoundPlayer(mgCallSound)

    Public Event CallConfirmed(ByVal sender As Object, ByVal snsid As Integer)

    ''' <summary>
    ''' フォームactivated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' mmMediaの音の再生を開始する
    ''' </remarks>
    Private Sub FormCall_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            mmMedia.PlayLooping()
        Catch ex As Exception
            Dim sysLog As ClassLog.SYSLOG
            sysLog.RDT = Now.ToString
            sysLog.Func = "FormCall.Activated"
            sysLog.Message = ex.Message
            clsLog.WriteSysLog(sysLog)
        End Try
    End Sub

    ''' <summary>
    ''' フォームDeactivate
    ''' mmMediaの音の再生を停止する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub FormCall_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Try
            mmMedia.Stop()
        Catch ex As Exception
            Dim sysLog As ClassLog.SYSLOG
            sysLog.RDT = Now.ToString
            sysLog.Func = "FormCall.Deactivate"
            sysLog.Message = ex.Message
            clsLog.WriteSysLog(sysLog)
        End Try
    End Sub

    ''' <summary>
    ''' フォームload
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub FormCall_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            TimerMessage.Interval = 200
            TimerMessage.Start()

            ' With alerts pending the call form stays hidden and below other windows; the tick
            ' keeps hiding it while alerts remain.
            If clsAlert.RowsCount = 0 Then
                Me.TopMost = True
            Else
                Me.TopMost = False
                Me.Hide()
            End If
        Catch ex As Exception
            Dim sysLog As ClassLog.SYSLOG
            sysLog.RDT = Now.ToString
            sysLog.Func = "FormCall.Load"
            sysLog.Message = ex.Message
            clsLog.WriteSysLog(sysLog)
        End Try
    End Sub

    ''' <summary>
    ''' fcMessageGrid.CellClick   <-- 確認ボタンが押された。
    ''' SNSIDをイベントで飛ばし、<see cref="clsCall"/>から該当SNSIDの呼び出し消去
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub fcMessageGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles fcMessageGrid.CellClick
        Dim snsid As Integer
        Try
            If fcMessageGrid.Columns(e.ColumnIndex).Name = "fldConfirm" Then
                ' A click on the column header gives RowIndex -1, so Rows(-1) throws and the
                ' exception is only logged.
                snsid = CInt(fcMessageGrid.Rows(e.RowIndex).Cells("fldSNSID").Value)
                ' The event is raised before Delete, so handlers run while the call is still in
                ' clsCall.
                RaiseEvent CallConfirmed(Me, snsid)     ' イベントで確認を通知
                clsCall.Delete(snsid)                   ' 連絡クラスから削除
                mmRowsCount = -1                        ' 次のTickで一覧を作り直す
            End If
        Catch ex As Exception
            Dim sysLog As ClassLog.SYSLOG
            sysLog.RDT = Now.ToString
            sysLog.Func = "FormCall.fcMessageGrid.CellClick"
            sysLog.Message = ex.Message
            clsLog.WriteSysLog(sysLog)
        End Try
    End Sub

    ''' <summary>
    ''' TimerMessage.Tick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 呼び出したSNSIDがある時、<see cref="clsCall"/>から連絡クラスのデータを取得し、表示させる。
    ''' </remarks>
    Private Sub TimerMessage_Tick(sender As Object, e As EventArgs) Handles TimerMessage.Tick
        Dim row As String()
        Dim [call] As ClassCall.STCALL

        Try
            Application.DoEvents()

            ' The flag is checked after DoEvents, so a nested tick exits here and leaves the work
            ' to the outer one.
            If mmDoTick Then Exit Sub       ' 処理中は抜ける
            mmDoTick = True

            ' Dgv更新
            If clsCall.RowsCount <> mmRowsCount Then
                fcMessageGrid.Rows.Clear()
                For Each [call] In clsCall.CallInfo
                    ' ここで呼び出し中情報をgridに表示
                    ReDim row(2)
                    row(0) = CStr([call].SNSID)
                    row(1) = [call].Name
                    row(2) = [call].RoomNo
                    fcMessageGrid.Rows.Add(row)
                Next
                mmRowsCount = clsCall.RowsCount
            End If

            '表示関連
            If (clsAlert.RowsCount > 0) Or (clsCall.RowsCount = 0) Then
                Me.Hide()
            End If

            mmDoTick = False
        Catch ex As Exception
            Dim sysLog As ClassLog.SYSLOG
            sysLog.RDT = Now.ToString
            sysLog.Func = "FormCall.TimerMessage.Tick"
            sysLog.Message = ex.Message
            clsLog.WriteSysLog(sysLog)
            ' Clearing the flag here keeps a failed tick from blocking every later tick.
            mmDoTick = False
        End Try
    End Sub

End Class
