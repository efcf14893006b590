''' <summary>
''' Keeps an in-memory list of alert entries, each pairing an SNSID with a name, room number and
''' message text. Add inserts an entry only when no entry has the same SNSID and message, so each
''' such pair is held once. The delete methods find the first matching entry and remove it, either
''' by SNSID alone or by SNSID together with one of the leave, heart or breath messages from
''' clsMessage. Lookups go through clsAlert.AlertInfo, while inserts and removals act on this
''' instance's list.
''' </summary>
Public Class ClassAlert

    ''' <summary>
    ''' Backing list handed out by reference through AlertInfo, so callers can change its contents
    ''' directly.
    ''' </summary>
    Private mmAlertInfo As System.Collections.Generic.List(Of ALERT)

    Public ReadOnly Property AlertInfo As System.Collections.Generic.List(Of ALERT)
        Get
            AlertInfo = mmAlertInfo
        End Get
    End Property

    Public ReadOnly Property RowsCount As Integer
        Get
            RowsCount = mmAlertInfo.Count
        End Get
    End Property

    Public Structure ALERT
        Public SNSID As Integer
        Public Name As String
        Public Message As String
        Public RoomNo As String
    End Structure

    Public Sub New()
        mmAlertInfo = New System.Collections.Generic.List(Of ALERT)
        Try
            mmAlertInfo.Clear()
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub
    Public Sub Add(Row As ALERT)
        Try
            ' Example: with an entry (SNSID 3, leave message) held, adding SNSID 3 with the same
            ' message is skipped, but SNSID 3 with a heart message is added.
            Dim index As Integer = clsAlert.AlertInfo.FindIndex(Function(wk As ALERT) wk.SNSID = Row.SNSID And wk.Message = Row.Message)
            If index = -1 Then
                mmAlertInfo.Add(Row)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub Delete(SNSID As Integer)
        Try
            ' Matches on SNSID only, so just the first entry for that SNSID is removed, whatever
            ' its message; any others for the same SNSID stay.
            Dim index As Integer = clsAlert.AlertInfo.FindIndex(Function(wk As ALERT) wk.SNSID = SNSID)
            If index > -1 Then
                mmAlertInfo.RemoveAt(index)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub DeleteLeave(SNSID As Integer)
        '外出解除
        Try
            Dim index As Integer = clsAlert.AlertInfo.FindIndex(Function(wk As ALERT) wk.SNSID = SNSID And wk.Message = clsMessage.MessageLeave)
            If index > -1 Then
                mmAlertInfo.RemoveAt(index)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub DeleteHeartAlert(SNSID As Integer)
        '心拍アラート解除
        Try
            Dim index As Integer = clsAlert.AlertInfo.FindIndex(Function(wk As ALERT) wk.SNSID = SNSID And wk.Message = clsMessage.MessageHeartOver)
            If index > -1 Then
                mmAlertInfo.RemoveAt(index)
            End If
            ' The over and under messages are searched separately, each removing at most one
            ' entry, so one call clears both a high and a low heart alert for the SNSID.
            index = clsAlert.AlertInfo.FindIndex(Function(wk As ALERT) wk.SNSID = SNSID And wk.Message = clsMessage.MessageHeartUnder)
            If index > -1 Then
                mmAlertInfo.RemoveAt(index)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub DeleteBreathAlert(SNSID As Integer)
        '呼吸数アラート解除
        Try
            Dim index As Integer = clsAlert.AlertInfo.FindIndex(Function(wk As ALERT) wk.SNSID = SNSID And wk.Message = clsMessage.MessageBreathOver)
            If index > -1 Then
                mmAlertInfo.RemoveAt(index)
            End If
            index = clsAlert.AlertInfo.FindIndex(Function(wk As ALERT) wk.SNSID = SNSID And wk.Message = clsMessage.MessageBreathUnder)
            If index > -1 Then
                mmAlertInfo.RemoveAt(index)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
