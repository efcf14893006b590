''' <summary>
''' Edits the sensor table on a working list. Load copies clsDB.SensorInfo into mmSensorInfo, and
''' the Add, Update and Delete buttons change only that list. FormClosed writes the list back into
''' clsDB.SensorInfo and calls SaveSensorInfo, so changes are committed on close and none before.
''' Typing a number in fcSensorNo loads the matching sensor through SetSensorInfo, or blanks the
''' fields through ClearSensorInfo. CheckItem guards Add and Update against invalid or duplicated
''' numbers, addresses and ports, and Update, Delete and the learning button are refused while
''' FormMain.GetCommStatus reports the sensor as communicating. Every handler except fcLearnig_Click
''' catches its own exceptions and writes them to the system log.
''' </summary>
Public Class FormSensor

    ''' <summary>
    ''' Working copy of the sensor records that every edit goes to. It is copied back to
    ''' clsDB.SensorInfo only when the form closes, so clsDB keeps the old values while the form is
    ''' open.
    ''' </summary>
    Dim mmSensorInfo As New List(Of ClassDB.SENSOR)

#Region "UIイベントコントロール"
    Private Sub FormSensor_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            'メモリーテーブルに現在のセンサー情報をコピーする↓　
            mmSensorInfo.Clear()
            ' The list is cleared first so that after AddRange it holds exactly the entries clsDB
            ' has now.
            mmSensorInfo.AddRange(clsDB.SensorInfo)
            ' ClearSensorInfo also fills the twelve minute and second lists with 0 to 59, so it
            ' has to run before any record is shown through SetSensorInfo.
            ClearSensorInfo()
        Catch ex As Exception
            ' On failure the exception is only logged, with a timestamp, the handler name and the
            ' message, and the form stays open. The same pattern repeats in the other handlers.
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.Load" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub
    ''' <summary>
    ''' Closing is the only commit point: any way of closing, including fcClose, replaces the shared
    ''' list with the working list and saves it. A deletion made on this form reaches the database
    ''' only at this moment.
    ''' </summary>
    Private Sub FormSensor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            'テーブルの変更をセンサー情報のテーブルに反映する↓
            clsDB.SensorInfo.Clear()
            ' Clear followed by AddRange makes the shared list an exact copy of the working list,
            ' so removed sensors disappear from it as well.
            clsDB.SensorInfo.AddRange(mmSensorInfo)
            'DBの変更をセーブする↓
            clsDB.SaveSensorInfo()
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.FormClosed" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub
    ''' <summary>
    ''' Socket mode shows the four address boxes and the labels of the first three, and hides the
    ''' port label and box; port mode does the reverse. This also fires when SetSensorInfo or
    ''' ClearSensorInfo set Checked, so loading a record switches the visible fields.
    ''' </summary>
    Private Sub fcModeSocket_CheckedChanged(sender As Object, e As EventArgs) Handles fcModeSocket.CheckedChanged
        Try
            fcSocketIPA1.Visible = fcModeSocket.Checked : lblSocketIPA1.Visible = fcModeSocket.Checked
            fcSocketIPA2.Visible = fcModeSocket.Checked : lblSocketIPA2.Visible = fcModeSocket.Checked
            fcSocketIPA3.Visible = fcModeSocket.Checked : lblSocketIPA3.Visible = fcModeSocket.Checked
            fcSocketIPA4.Visible = fcModeSocket.Checked : lblPort.Visible = Not fcModeSocket.Checked : fcPortNo.Visible = Not fcModeSocket.Checked
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.fcModeSocket.CheckedChanged" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub
    ''' <summary>
    ''' The four call-address boxes and the first three labels are visible only while fcCallFunc is
    ''' checked.
    ''' </summary>
    Private Sub fcCallFunc_CheckedChanged(sender As Object, e As EventArgs) Handles fcCallFunc.CheckedChanged
        Try
            fcCallIPA1.Visible = fcCallFunc.Checked : lblCallIPA1.Visible = fcCallFunc.Checked
            fcCallIPA2.Visible = fcCallFunc.Checked : lblCallIPA2.Visible = fcCallFunc.Checked
            fcCallIPA3.Visible = fcCallFunc.Checked : lblCallIPA3.Visible = fcCallFunc.Checked
            fcCallIPA4.Visible = fcCallFunc.Checked
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.fcCallFunc.CheckedChanged" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub

    ''' <summary>
    ''' The lookup runs on every text change. Example with sensors 1 and 5 stored: typing "1" loads
    ''' sensor 1 into the fields, and typing "12" then matches nothing, so the fields are blanked
    ''' but "12" stays, ready for Add.
    ''' </summary>
    Private Sub fcSensorNo_TextChanged(sender As Object, e As EventArgs) Handles fcSensorNo.TextChanged
        Try
            ' Text that is not numeric, including an empty box, leaves the fields as they are.
            If IsNumeric(fcSensorNo.Text) = False Then Exit Sub
            ' CInt rounds decimal text such as "1.5", and a number too large for Integer throws,
            ' which is logged.
            Dim lSns As ClassDB.SENSOR = mmSensorInfo.Find(Function(sns) sns.SNSID = CInt(fcSensorNo.Text))
            ' Find returns the default record when nothing matches, so an SNSID of zero or less is
            ' read as not found.
            If lSns.SNSID > 0 Then
                SetSensorInfo(lSns)
            Else
                ClearSensorInfo(True)
            End If
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.fcSensorNo.TextChanged" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a new record to the working list only after CheckItem passes and the user confirms. The
    ''' fields are left as entered.
    ''' </summary>
    Private Sub fcAdd_Click(sender As Object, e As EventArgs) Handles fcAdd.Click
        Try
            If CheckItem() = False Then Exit Sub
            Select Case MsgBox("追加します。", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                Case MsgBoxResult.Yes
                    Dim lSns As New ClassDB.SENSOR
                    lSns.SNSID = CInt(fcSensorNo.Text)
                    lSns.CommSpec = fcModeSocket.Checked
                    ' Both address strings are joined from their boxes even when the matching
                    ' option is off. A port-mode sensor is therefore stored with whatever the
                    ' socket boxes hold, which is "..." when they are empty.
                    lSns.SocketAddress = fcSocketIPA1.Text & "." & fcSocketIPA2.Text & "." & fcSocketIPA3.Text & "." & fcSocketIPA4.Text
                    ' PortNo is stored as text, so later duplicate checks compare ports as
                    ' strings.
                    lSns.PortNo = fcPortNo.Text
                    If fcCallFunc.Checked = True Then
                        lSns.CallFunc = True
                    Else
                        lSns.CallFunc = False
                    End If
                    lSns.CallAddress = fcCallIPA1.Text & "." & fcCallIPA2.Text & "." & fcCallIPA3.Text & "." & fcCallIPA4.Text
                    ' Minutes and seconds come from the 0 to 59 lists. The threshold values were
                    ' only tested as numeric, so CInt can still throw on values outside Integer
                    ' range, which skips the Add and logs the error.
                    lSns.LeaveMinute = CInt(fcLeaveMinute.Text)
                    lSns.LeaveSecond = CInt(fcLeaveSecond.Text)
                    lSns.StayMinute = CInt(fcStayMinute.Text)
                    lSns.StaySecond = CInt(fcStaySecond.Text)
                    lSns.HeartOverValue = CInt(fcHeartOverValue.Text)
                    lSns.HeartOverMinute = CInt(fcHeartOverMinute.Text)
                    lSns.HeartOverSecond = CInt(fcHeartOverSecond.Text)
                    lSns.HeartUnderValue = CInt(fcHeartUnderValue.Text)
                    lSns.HeartUnderMinute = CInt(fcHeartUnderMinute.Text)
                    lSns.HeartUnderSecond = CInt(fcHeartUnderSecond.Text)
                    lSns.BreathOverValue = CInt(fcBreathOverValue.Text)
                    lSns.BreathOverMinute = CInt(fcBreathOverMinute.Text)
                    lSns.BreathOverSecond = CInt(fcBreathOverSecond.Text)
                    lSns.BreathUnderValue = CInt(fcBreathUnderValue.Text)
                    lSns.BreathUnderMinute = CInt(fcBreathUnderMinute.Text)
                    lSns.BreathUnderSecond = CInt(fcBreathUnderSecond.Text)
                    mmSensorInfo.Add(lSns)
            End Select
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.fcAdd.Click" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub
    ''' <summary>
    ''' The steps run in this order: field checks, then the record must exist, then the sensor must
    ''' not be communicating, then the user confirms.
    ''' </summary>
    Private Sub fcUpdate_Click(sender As Object, e As EventArgs) Handles fcUpdate.Click
        Try
            If CheckItem(True) = False Then Exit Sub
            Dim lIdx As Integer = mmSensorInfo.FindIndex(Function(sns) sns.SNSID = CInt(fcSensorNo.Text))
            If lIdx = -1 Then Exit Sub
            ' A sensor that FormMain reports as communicating cannot be changed; the user is told
            ' and nothing is written.
            If FormMain.GetCommStatus(CInt(fcSensorNo.Text)) = True Then
                MsgBox("通信中は変更できません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If

            Select Case MsgBox("更新します。", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                Case MsgBoxResult.Yes
                    Dim lSns As New ClassDB.SENSOR
                    ' The record at lIdx is loaded into lSns, overwritten field by field and
                    ' written back to the same index, so its position in the list is kept.
                    lSns = mmSensorInfo.Item(lIdx)
                    lSns.SNSID = CInt(fcSensorNo.Text)
                    lSns.CommSpec = fcModeSocket.Checked
                    lSns.SocketAddress = fcSocketIPA1.Text & "." & fcSocketIPA2.Text & "." & fcSocketIPA3.Text & "." & fcSocketIPA4.Text
                    lSns.PortNo = fcPortNo.Text
                    If fcCallFunc.Checked = True Then
                        lSns.CallFunc = True
                    Else
                        lSns.CallFunc = False
                    End If
                    lSns.CallAddress = fcCallIPA1.Text & "." & fcCallIPA2.Text & "." & fcCallIPA3.Text & "." & fcCallIPA4.Text
                    lSns.LeaveMinute = CInt(fcLeaveMinute.Text)
                    lSns.LeaveSecond = CInt(fcLeaveSecond.Text)
                    lSns.StayMinute = CInt(fcStayMinute.Text)
                    lSns.StaySecond = CInt(fcStaySecond.Text)
                    lSns.HeartOverValue = CInt(fcHeartOverValue.Text)
                    lSns.HeartOverMinute = CInt(fcHeartOverMinute.Text)
                    lSns.HeartOverSecond = CInt(fcHeartOverSecond.Text)
                    lSns.HeartUnderValue = CInt(fcHeartUnderValue.Text)
                    lSns.HeartUnderMinute = CInt(fcHeartUnderMinute.Text)
                    lSns.HeartUnderSecond = CInt(fcHeartUnderSecond.Text)
                    lSns.BreathOverValue = CInt(fcBreathOverValue.Text)
                    lSns.BreathOverMinute = CInt(fcBreathOverMinute.Text)
                    lSns.BreathOverSecond = CInt(fcBreathOverSecond.Text)
                    lSns.BreathUnderValue = CInt(fcBreathUnderValue.Text)
                    lSns.BreathUnderMinute = CInt(fcBreathUnderMinute.Text)
                    lSns.BreathUnderSecond = CInt(fcBreathUnderSecond.Text)
                    mmSensorInfo.Item(lIdx) = lSns
            End Select
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.fcUpdate.Click" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub

    ''' <summary>
    ''' Delete needs only a numeric number that exists in the list; CheckItem is not used.
    ''' </summary>
    Private Sub fcDelete_Click(sender As Object, e As EventArgs) Handles fcDelete.Click
        Try
            If IsNumeric(fcSensorNo.Text) = False Then Exit Sub
            Dim lIdx As Integer = mmSensorInfo.FindIndex(Function(sns) sns.SNSID = CInt(fcSensorNo.Text))
            If lIdx = -1 Then Exit Sub
            If FormMain.GetCommStatus(CInt(fcSensorNo.Text)) = True Then
                MsgBox("通信中は削除できません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If

            Select Case MsgBox("削除します。", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                Case MsgBoxResult.Yes
                    mmSensorInfo.RemoveAt(lIdx)
                    ' The fields, including the number, are blanked after removal, so the
                    ' TextChanged lookup has nothing to reload.
                    ClearSensorInfo()
            End Select
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.fcDelete.Click" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub

    ''' <summary>
    ''' Closing through this button runs FormSensor_FormClosed, which saves the working list.
    ''' </summary>
    Private Sub fcClose_Click(sender As Object, e As EventArgs) Handles fcClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.fcClose.Click" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub

    '************************************************************
    '　機能：画面の内容を桁等のエラーチェックをする
    '　引数：なし
    '　戻値：エラー時にメッセージとFalseをもどし、OKならTrueをもどす
    '************************************************************
    Private Function CheckItem(Optional Update As Boolean = False) As Object
        ' Returns a boxed Boolean that callers compare with False. With Update False (Add), the
        ' number must be new. With Update True, the number must already exist, and address, port
        ' and call-address clashes are allowed only with that same sensor. It stops at the first
        ' problem and shows one message titled with the Add or Update button text.
        Try
            If IsNumeric(fcSensorNo.Text) = False Then
                MsgBox("センサー番号が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                Return False
            End If
            'センサー番号重複チェック
            Dim lSns As ClassDB.SENSOR = mmSensorInfo.Find(Function(sns) sns.SNSID = CInt(fcSensorNo.Text))
            If Update = False Then
                If lSns.SNSID > 0 Then
                    MsgBox("センサー番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                    Return False
                End If
            Else
                ' In update mode a miss yields the default record, whose SNSID differs from the
                ' entered number, so updating a number that is not in the list fails here.
                If lSns.SNSID <> CInt(fcSensorNo.Text) Then
                    MsgBox("センサー番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                    Return False
                End If
            End If
            'アソシエーションチェック
            If fcModeSocket.Checked = True Then
                Dim lSckAdd As String
                ' IsNumeric is the only test on each of the four parts.
                If IsNumeric(fcSocketIPA1.Text) = False Or IsNumeric(fcSocketIPA2.Text) = False Or IsNumeric(fcSocketIPA3.Text) = False Or IsNumeric(fcSocketIPA4.Text) = False Then
                    MsgBox("アドレス番号が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                    Return False
                End If
                lSckAdd = fcSocketIPA1.Text & "." & fcSocketIPA2.Text & "." & fcSocketIPA3.Text & "." & fcSocketIPA4.Text
                ' Find returns the first record whose stored address text equals the joined
                ' string. IsNothing on its SocketAddress is the not-found test, because the
                ' default record holds Nothing there.
                lSns = mmSensorInfo.Find(Function(sns) sns.SocketAddress = lSckAdd)
                If IsNothing(lSns.SocketAddress) = False Then
                    If Update = False Then
                        If lSns.SNSID > 0 Then
                            MsgBox("アドレス番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                            Return False
                        End If
                    Else
                        If lSns.SNSID <> CInt(fcSensorNo.Text) Then
                            MsgBox("アドレス番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                            Return False
                        End If
                    End If
                End If
            Else
                If IsNumeric(fcPortNo.Text) = False Then
                    MsgBox("ポート番号が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                    Return False
                End If
                ' Ports are compared as text, so "80" and "080" count as different ports.
                lSns = mmSensorInfo.Find(Function(sns) sns.PortNo = fcPortNo.Text)
                If IsNothing(lSns.PortNo) = False Then
                    If Update = False Then
                        If lSns.SNSID > 0 Then
                            MsgBox("ポート番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                            Return False
                        End If
                    Else
                        If lSns.SNSID <> CInt(fcSensorNo.Text) Then
                            MsgBox("ポート番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                            Return False
                        End If
                    End If
                End If
            End If
            ' The call address must differ both from other sensors' call addresses and from any
            ' sensor's socket address.
            If fcCallFunc.Checked = True Then
                Dim lOptAdd As String
                If IsNumeric(fcCallIPA1.Text) = False Or IsNumeric(fcCallIPA2.Text) = False Or IsNumeric(fcCallIPA3.Text) = False Or IsNumeric(fcCallIPA4.Text) = False Then
                    MsgBox("オプションのアドレス番号が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                    Return False
                End If
                lOptAdd = fcCallIPA1.Text & "." & fcCallIPA2.Text & "." & fcCallIPA3.Text & "." & fcCallIPA4.Text
                lSns = mmSensorInfo.Find(Function(sns) sns.CallAddress = lOptAdd)
                If Update = False Then
                    If lSns.SNSID > 0 Then
                        MsgBox("オプションのアドレス番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                        Return False
                    End If
                Else
                    ' The extra CallAddress comparison excludes the not-found case, since the
                    ' default record's SNSID of 0 would otherwise always differ from the entered
                    ' number. The Integer SNSID is compared with the text through VB's implicit
                    ' conversion.
                    If lSns.SNSID <> fcSensorNo.Text And lSns.CallAddress = lOptAdd Then
                        MsgBox("オプションのアドレス番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                        Return False
                    End If
                End If
                ' The same call address is now checked against socket addresses, with the same add
                ' and update rules.
                lSns = mmSensorInfo.Find(Function(sns) sns.SocketAddress = lOptAdd)
                If Update = False Then
                    If lSns.SNSID > 0 Then
                        MsgBox("オプションのアドレス番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                        Return False
                    End If
                Else
                    If lSns.SNSID <> fcSensorNo.Text And lSns.SocketAddress = lOptAdd Then
                        MsgBox("オプションのアドレス番号が重複してます。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                        Return False
                    End If
                End If
            End If

            ' Only the four threshold values are tested here; minutes and seconds are picked from
            ' the 0 to 59 lists.
            If IsNumeric(fcHeartOverValue.Text) = False Then
                MsgBox("脈拍以上値が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                Return False
            End If
            If IsNumeric(fcHeartUnderValue.Text) = False Then
                MsgBox("脈拍以下値が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                Return False
            End If
            If IsNumeric(fcBreathOverValue.Text) = False Then
                MsgBox("呼吸以上値が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                Return False
            End If
            If IsNumeric(fcBreathUnderValue.Text) = False Then
                MsgBox("呼吸以下値が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, IIf(Update = False, fcAdd.Text, fcUpdate.Text))
                Return False
            End If
            Return True
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.CheckItem(" & Update & ")" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
            ' Any exception, such as an overflowing number in CInt, counts as a failed check, so
            ' nothing is added or updated.
            Return False
        End Try
    End Function
#End Region

#Region "DB操作"
    ''' <summary>
    ''' Copies a record into the fields. Each address string is split on "." and must give at least
    ''' four parts, which records built by Add and Update always do. A shorter string throws at the
    ''' index, which is logged and leaves the fields half filled.
    ''' </summary>
    Private Sub SetSensorInfo(ByVal Sensor As ClassDB.SENSOR)
        Try
            fcSensorNo.Text = Sensor.SNSID
            ' Setting both radio buttons raises fcModeSocket_CheckedChanged, so the visible
            ' address or port fields follow the loaded mode.
            fcModeSocket.Checked = Sensor.CommSpec : fcModePort.Checked = Not Sensor.CommSpec
            Dim lip() As String = Sensor.SocketAddress.Split(".")
            fcSocketIPA1.Text = lip(0) : fcSocketIPA2.Text = lip(1) : fcSocketIPA3.Text = lip(2) : fcSocketIPA4.Text = lip(3)
            fcPortNo.Text = Sensor.PortNo
            fcCallFunc.Checked = Sensor.CallFunc
            lip = Sensor.CallAddress.Split(".")
            fcCallIPA1.Text = lip(0) : fcCallIPA2.Text = lip(1) : fcCallIPA3.Text = lip(2) : fcCallIPA4.Text = lip(3)
            ' Text and SelectedItem are both set. SelectedItem matches the Integer items added by
            ' ClearSensorInfo, so a stored value of 0 to 59 becomes the selected list entry.
            fcLeaveMinute.Text = Sensor.LeaveMinute : fcLeaveMinute.SelectedItem = Sensor.LeaveMinute
            fcLeaveSecond.Text = Sensor.LeaveSecond : fcLeaveSecond.SelectedItem = Sensor.LeaveSecond
            fcStayMinute.Text = Sensor.StayMinute : fcStayMinute.SelectedItem = Sensor.StayMinute
            fcStaySecond.Text = Sensor.StaySecond : fcStaySecond.SelectedItem = Sensor.StaySecond
            fcHeartOverValue.Text = Sensor.HeartOverValue
            fcHeartOverMinute.Text = Sensor.HeartOverMinute : fcHeartOverMinute.SelectedItem = Sensor.HeartOverMinute
            fcHeartOverSecond.Text = Sensor.HeartOverSecond : fcHeartOverSecond.SelectedItem = Sensor.HeartOverSecond
            fcHeartUnderValue.Text = Sensor.HeartUnderValue
            fcHeartUnderMinute.Text = Sensor.HeartUnderMinute : fcHeartUnderMinute.SelectedItem = Sensor.HeartUnderMinute
            fcHeartUnderSecond.Text = Sensor.HeartUnderSecond : fcHeartUnderSecond.SelectedItem = Sensor.HeartUnderSecond
            fcBreathOverValue.Text = Sensor.BreathOverValue
            fcBreathOverMinute.Text = Sensor.BreathOverMinute : fcBreathOverMinute.SelectedItem = Sensor.BreathOverMinute
            fcBreathOverSecond.Text = Sensor.BreathOverSecond : fcBreathOverSecond.SelectedItem = Sensor.BreathOverSecond
            fcBreathUnderValue.Text = Sensor.BreathUnderValue
            fcBreathUnderMinute.Text = Sensor.BreathUnderMinute : fcBreathUnderMinute.SelectedItem = Sensor.BreathUnderMinute
            fcBreathUnderSecond.Text = Sensor.BreathUnderSecond : fcBreathUnderSecond.SelectedItem = Sensor.BreathUnderSecond

        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.SetSensorInfo(" & Sensor.SNSID & ")" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub
    ''' <summary>
    ''' Resets every field to empty or zero. Passing leaveSensorNo as True keeps the typed number,
    ''' which the lookup uses when nothing matches so the user can go on to Add.
    ''' </summary>
    Private Sub ClearSensorInfo(Optional ByVal leaveSensorNo As Boolean = False)
        Try
            If leaveSensorNo = False Then fcSensorNo.Text = ""
            ' Socket mode is the default, so the address boxes are shown and the port box is
            ' hidden after a reset.
            fcModeSocket.Checked = True
            fcSocketIPA1.Text = ""
            fcSocketIPA2.Text = ""
            fcSocketIPA3.Text = ""
            fcSocketIPA4.Text = ""
            fcModePort.Checked = False
            fcPortNo.Text = ""
            fcCallFunc.Checked = False
            fcCallIPA1.Text = ""
            fcCallIPA2.Text = ""
            fcCallIPA3.Text = ""
            fcCallIPA4.Text = ""
            ' Lists are cleared before refilling; otherwise every clear would add another 60
            ' items. Mono's DomainUpDown keeps its selected index through Items.Clear, so the
            ' selection is dropped first, as .NET's Clear does.
            For Each lList As DomainUpDown In {fcLeaveMinute, fcLeaveSecond, fcStayMinute, fcStaySecond, fcBreathOverMinute, fcBreathOverSecond, fcBreathUnderMinute, fcBreathUnderSecond, fcHeartOverMinute, fcHeartOverSecond, fcHeartUnderMinute, fcHeartUnderSecond}
                lList.SelectedIndex = -1
            Next
            fcLeaveMinute.Items.Clear()
            fcLeaveSecond.Items.Clear()
            fcStayMinute.Items.Clear()
            fcStaySecond.Items.Clear()
            fcBreathOverValue.Text = 0
            fcBreathOverMinute.Items.Clear()
            fcBreathOverSecond.Items.Clear()
            fcBreathUnderValue.Text = 0
            fcBreathUnderMinute.Items.Clear()
            fcBreathUnderSecond.Items.Clear()
            fcHeartOverValue.Text = 0
            fcHeartOverMinute.Items.Clear()
            fcHeartOverSecond.Items.Clear()
            fcHeartUnderValue.Text = 0
            fcHeartUnderMinute.Items.Clear()
            fcHeartUnderSecond.Items.Clear()
            ' Items are added from 59 down to 0, so 0 sits at the last index. DomainUpDown's up
            ' button moves to the previous item, so pressing up from 0 gives 1.
            For i As Integer = 59 To 0 Step -1
                fcLeaveMinute.Items.Add(i)
                fcLeaveSecond.Items.Add(i)
                fcStayMinute.Items.Add(i)
                fcStaySecond.Items.Add(i)
                fcBreathOverMinute.Items.Add(i)
                fcBreathOverSecond.Items.Add(i)
                fcBreathUnderMinute.Items.Add(i)
                fcBreathUnderSecond.Items.Add(i)
                fcHeartOverMinute.Items.Add(i)
                fcHeartOverSecond.Items.Add(i)
                fcHeartUnderMinute.Items.Add(i)
                fcHeartUnderSecond.Items.Add(i)
            Next
            ' Selecting item 0 starts each list at its lowest value.
            fcLeaveMinute.Text = 0 : fcLeaveMinute.SelectedItem = 0
            fcLeaveSecond.Text = 0 : fcLeaveSecond.SelectedItem = 0
            fcStayMinute.Text = 0 : fcStayMinute.SelectedItem = 0
            fcStaySecond.Text = 0 : fcStaySecond.SelectedItem = 0
            fcBreathOverMinute.Text = 0 : fcBreathOverMinute.SelectedItem = 0
            fcBreathOverSecond.Text = 0 : fcBreathOverSecond.SelectedItem = 0
            fcBreathUnderMinute.Text = 0 : fcBreathUnderMinute.SelectedItem = 0
            fcBreathUnderSecond.Text = 0 : fcBreathUnderSecond.SelectedItem = 0
            fcHeartOverMinute.Text = 0 : fcHeartOverMinute.SelectedItem = 0
            fcHeartOverSecond.Text = 0 : fcHeartOverSecond.SelectedItem = 0
            fcHeartUnderMinute.Text = 0 : fcHeartUnderMinute.SelectedItem = 0
            fcHeartUnderSecond.Text = 0 : fcHeartUnderSecond.SelectedItem = 0
        Catch ex As Exception
            Dim lSyslog As ClassLog.SYSLOG
            lSyslog.RDT = Now.ToString : lSyslog.Func = "FormSensor.ClearSensorInfo" : lSyslog.Message = ex.Message : clsLog.WriteSysLog(lSyslog)
        End Try
    End Sub
#End Region

#Region "画面表示"
    ''' <summary>
    ''' Checks only what the learning run needs: a numeric sensor number and a numeric address or
    ''' port for the current mode, with no duplicate checks. It then refuses while the sensor is
    ''' communicating and opens FormLearn after confirmation. It has no Try, so an exception such as
    ''' a CInt overflow is not logged here.
    ''' </summary>
    Private Sub fcLearnig_Click(sender As Object, e As EventArgs) Handles fcLearnig.Click
        If IsNumeric(fcSensorNo.Text) = False Then
            MsgBox("センサー番号が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.fcLearnig.Text)
            Exit Sub
        End If
        If fcModeSocket.Checked = True Then
            If IsNumeric(fcSocketIPA1.Text) = False Or IsNumeric(fcSocketIPA2.Text) = False Or IsNumeric(fcSocketIPA3.Text) = False Or IsNumeric(fcSocketIPA4.Text) = False Then
                MsgBox("アドレス番号が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.fcLearnig.Text)
                Exit Sub
            End If
        Else
            If IsNumeric(fcPortNo.Text) = False Then
                MsgBox("ポート番号が不正です。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.fcLearnig.Text)
                Exit Sub
            End If
        End If
        If FormMain.GetCommStatus(CInt(fcSensorNo.Text)) = True Then
            MsgBox("通信中は実行できません。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.fcLearnig.Text)
            Exit Sub
        End If
        Select Case MsgBox("実行します。", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.fcLearnig.Text)
            Case MsgBoxResult.Yes
                ' ShowDialog blocks this form until FormLearn closes.
                FormLearn.ShowDialog()
        End Select
    End Sub

    Public Function GetIPAddress() As String
        'IPデータを編集してピリオド区切りのIPアドレスを返す
        Dim lAddressList As String() = {fcSocketIPA1.Text, ".", fcSocketIPA2.Text, ".", fcSocketIPA3.Text, ".", fcSocketIPA4.Text}
        Return String.Concat(lAddressList)
    End Function
#End Region

End Class
