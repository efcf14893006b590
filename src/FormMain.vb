Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Threading
Imports System.ComponentModel

Public Class FormMain
    ''' <summary>
    ''' Link state for one sensor. SensorInfo is a copy of the sensor's clsDB entry. SocketComm is
    ''' used when CommSpec is True and PortComm otherwise. SocketComm is Nothing whenever the socket
    ''' link is not running, but PortComm can stay set after CancelComm has stopped it. CallComm
    ''' holds the last call connection accepted for the sensor. UnauthorizedAccess, once CancelComm
    ''' sets it, makes the next start reuse the existing PortComm.
    ''' </summary>
    Public Structure COMM
        Dim SensorInfo As ClassDB.SENSOR
        Dim SocketComm As ClassSocket
        Dim PortComm As ClassPort
        Dim CallComm As TcpClient
        Dim UnauthorizedAccess As Boolean

    End Structure
    ''' <summary>
    ''' Holds one entry per sensor, kept in step with clsDB.SensorInfo by UpdateCommInfo and looked
    ''' up by SNSID, PortNo, SocketAddress or CallAddress. List.Find hands back a copy of the
    ''' structure. When nothing matches it hands back a default COMM with SNSID 0 and every object
    ''' Nothing.
    ''' </summary>
    Public CommInfo As New List(Of COMM)

    ''' <summary>
    ''' Default FormAlert instance, assigned in FormMain_Load and brought up by ShowFormAlert.
    ''' </summary>
    Dim mmFormAlert As FormAlert

    ''' <summary>
    ''' FormCall instance and the background thread running clsCall.CallStart, both set up in
    ''' FormMain_Load.
    ''' </summary>
    Dim mmFormCall As FormCall
    Dim mmThreadCall As System.Threading.Thread

    ''' <summary>
    ''' Loads sensors, staff and schedules before any startup check. It then ends the process
    ''' through End if another copy is running, or if the alert sound, call sound or SMTP settings
    ''' file is missing. The Load handler is attached last, so FormMain_Load runs only after every
    ''' check has passed.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Windows フォーム デザイナーで InitializeComponent() 呼び出しの後で追加します。
        clsDB.LoadSensorInfo()
        clsDB.LoadStaffInfo()
        clsDB.LoadScheduleInfo()

        '二重起動確認
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            ' The count includes this process itself, so a value above one means another process
            ' with the same name is already running.
            MsgBox("多重起動できません。", MsgBoxStyle.Critical, My.Application.Info.ProductName)
            End
        End If

        If System.IO.File.Exists(mgAlertSound) = False Then
            MsgBox("ファイルが見つかりません。", MsgBoxStyle.Critical, "警告音")
            End
        End If
        If System.IO.File.Exists(mgCallSound) = False Then
            MsgBox("ファイルが見つかりません。", MsgBoxStyle.Critical, "呼出音")
            End
        End If

        If System.IO.File.Exists(clsSMTP.SMTPInfoPath) = False Then
            MsgBox("ファイルが見つかりません。", MsgBoxStyle.Critical, "SMTP")
            End
        End If

        AddHandler Me.Load, AddressOf FormMain_Load
    End Sub

    ''' <summary>
    ''' UpdateCommInfo runs before UpdateGrid, so CommInfo already has an entry for every sensor
    ''' when grid cell events and GetCommStatus look entries up. A failure here is only logged and
    ''' the window still opens, possibly without the call listener thread.
    ''' </summary>
    Private Sub FormMain_Load(sender As Object, e As EventArgs)
        Try
            '通信管理情報を更新
            UpdateCommInfo()
            '見守りシートを更新
            UpdateGrid()

            '警告画面・呼出画面を生成
            mmFormAlert = FormAlert
            ' A confirmation in FormAlert is routed to OnAlertConfirmed, which cancels that kind
            ' of alert on the sensor's link.
            AddHandler mmFormAlert.AlertConfirmed, AddressOf OnAlertConfirmed
            mmFormCall = FormCall
            AddHandler mmFormCall.CallConfirmed, AddressOf OnCallConfirmed

            '呼出の待ち受けを開始（CallStartは戻らないため別スレッド）
            AddHandler clsCall.Connected, AddressOf OnCallConnected
            mmThreadCall = New System.Threading.Thread(AddressOf clsCall.CallStart)
            ' As a background thread it does not keep the process alive after the main window
            ' closes, even though CallStart never returns.
            mmThreadCall.IsBackground = True
            mmThreadCall.Start()
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.Load"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub

    ''' <summary>
    ''' Closing goes ahead only when the operator answers Yes. An exception while asking is logged
    ''' and then ends the process through End.
    ''' </summary>
    Private Sub FormMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If MsgBox("アプリを終了します。", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.FormClosing"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
            End
        End Try

    End Sub

#Region "見守りシート"
    ''' <summary>
    ''' 見守りシート編集開始時処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub fcMainGrid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles fcMainGrid.CellBeginEdit
        ' Editing is refused while the row's sensor link is running. The row is taken from
        ' CurrentRow rather than from e.RowIndex.
        Dim errlog As ClassLog.SYSLOG
        Try
            '見守り実行中の場合編集不可
            If GetCommStatus(CType(fcMainGrid.CurrentRow.Cells("fldSensorNo").Value, Integer)) = True Then
                e.Cancel = True
            End If

        Catch ex As Exception
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.fcMainGrid.CellBeginEdit"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub
    ''' <summary>
    ''' 見守りシート更新時処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub fcMainGrid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles fcMainGrid.CellValueChanged
        ' Copies an edited room number, name, sex or age into the sensor's clsDB entry, saves the
        ' sensor list and refreshes CommInfo, so later log file names and alerts use the new
        ' values. An unknown sensor number, or a change in any other column, returns before
        ' anything is saved. Values written into existing rows by UpdateGrid also pass through
        ' here and trigger a save each time.
        Dim index As Integer
        Dim snsinfo As ClassDB.SENSOR

        Try
            '部屋番号 or 名前 or 性別 or 年齢 が更新されていたら
            index = clsDB.SensorInfo.FindIndex(Function(sns As ClassDB.SENSOR) sns.SNSID = CInt(fcMainGrid.Rows(e.RowIndex).Cells("fldSensorNo").Value))
            If index = -1 Then Exit Sub

            '離床センサー情報を取得
            snsinfo = clsDB.SensorInfo.Item(index)

            ' Only the changed column is copied into snsinfo, which is a copy, so nothing reaches
            ' clsDB until the Item assignment below.
            Select Case fcMainGrid.Columns(e.ColumnIndex).Name
                Case "fldRoomNo"
                    snsinfo.RoomNo = CType(fcMainGrid.Rows(e.RowIndex).Cells("fldRoomNo").Value, String)
                Case "fldClientName"
                    snsinfo.ClientName = CType(fcMainGrid.Rows(e.RowIndex).Cells("fldClientName").Value, String)
                Case "fldClientSex"
                    snsinfo.ClientSex = CType(fcMainGrid.Rows(e.RowIndex).Cells("fldClientSex").Value, String)
                Case "fldClientAge"
                    snsinfo.ClientAge = CType(fcMainGrid.Rows(e.RowIndex).Cells("fldClientAge").Value, String)
                Case Else
                    Exit Sub
            End Select
            '離床センサー情報を更新
            clsDB.SensorInfo.Item(index) = snsinfo

            '離床センサー情報を保存
            clsDB.SaveSensorInfo()

            '通信管理情報を更新
            UpdateCommInfo()

        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.fcMainGrid.CellValueChanged"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub
    ''' <summary>
    ''' 見守りシートエンタ－時処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub fcMainGrid_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles fcMainGrid.CellEnter
        ' Switches the input method per column. Room number and age get IME off for direct digit
        ' entry and the name gets hiragana input; any other column keeps whatever mode was set
        ' last.
        Try
            Select Case fcMainGrid.Columns(e.ColumnIndex).Name
                Case "fldRoomNo"
                    fcMainGrid.ImeMode = ImeMode.Off
                Case "fldClientName"
                    fcMainGrid.ImeMode = ImeMode.Hiragana
                Case "fldClientAge"
                    fcMainGrid.ImeMode = ImeMode.Off

            End Select
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.fcMainGrid.CellEnter"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub

    ''' <summary>
    ''' 見守りシートクリック時処理（見守り開始・停止）
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub fcMainGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles fcMainGrid.CellClick
        ' Toggles monitoring for the clicked row when the operation column is clicked; any other
        ' column returns at once. Room number and name must be filled in first. A socket sensor
        ' (CommSpec True) counts as stopped when SocketComm is Nothing. A serial sensor counts as
        ' running when its row is Aquamarine, because PortComm can outlive a CancelComm. Every
        ' start and stop is appended to a per-sensor log file.
        Dim curcomm As COMM
        Dim comminfoindex As Integer
        Dim cmlog As ClassLog.COMMLOG
        Dim data As String
        Try
            ' A header click gives an index of -1, so Columns(-1) or Rows(-1) throws
            ' ArgumentOutOfRangeException, and the first Catch turns that into a silent exit.
            data = fcMainGrid.Columns(e.ColumnIndex).Name
            Select Case data
                Case "fldOperation"
                    '部屋番号未記入の場合
                    If fcMainGrid.Rows(e.RowIndex).Cells("fldRoomNo").Value = "" Then
                        MsgBox("部屋番号が未入力です。", MsgBoxStyle.Exclamation, fcMainGrid.Columns(e.ColumnIndex).HeaderText)
                        Exit Sub
                    End If
                    '名前未記入の場合
                    If fcMainGrid.Rows(e.RowIndex).Cells("fldClientName").Value = "" Then
                        MsgBox("名前が未入力です。", MsgBoxStyle.Exclamation, fcMainGrid.Columns(e.ColumnIndex).HeaderText)
                        Exit Sub
                    End If

                    '通信管理情報を取得
                    curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.SNSID = CType(fcMainGrid.Rows(e.RowIndex).Cells("fldSensorNo").Value, Integer))
                    '通信管理情報のインデックスを取得
                    comminfoindex = CommInfo.FindIndex(Function(cmm As COMM) cmm.SensorInfo.SNSID = CType(fcMainGrid.Rows(e.RowIndex).Cells("fldSensorNo").Value, Integer))

                    If curcomm.SensorInfo.CommSpec = True Then
                        ' SocketComm being Nothing means the socket link is stopped, so this
                        ' branch starts it.
                        If IsNothing(curcomm.SocketComm) Then

                            '通信オブジェクトを生成
                            curcomm.SocketComm = New ClassSocket

                            '通信オブジェクトのイベントを登録
                            AddHandler curcomm.SocketComm.Alerted, AddressOf OnAlerted
                            AddHandler curcomm.SocketComm.Initialized, AddressOf OnInitialized
                            AddHandler curcomm.SocketComm.ReceivedData, AddressOf OnReceivedData
                            AddHandler curcomm.SocketComm.ReconnectedTimeout, AddressOf OnReconnectTimer
                            AddHandler curcomm.SocketComm.SendCommandTimeout, AddressOf OnSendCommandTimer

                            ' Within this form the link's limits are set only at start. A later
                            ' change to SensorInfo does not reach a running link until it is
                            ' stopped and started again.
                            curcomm.SocketComm.LeaveMinute = curcomm.SensorInfo.LeaveMinute
                            curcomm.SocketComm.LeaveSecond = curcomm.SensorInfo.LeaveSecond

                            curcomm.SocketComm.StayMinute = curcomm.SensorInfo.StayMinute
                            curcomm.SocketComm.StaySecond = curcomm.SensorInfo.StaySecond

                            curcomm.SocketComm.HeartOverValue = curcomm.SensorInfo.HeartOverValue
                            curcomm.SocketComm.HeartOverMinute = curcomm.SensorInfo.HeartOverMinute
                            curcomm.SocketComm.HeartOverSecond = curcomm.SensorInfo.HeartOverSecond

                            curcomm.SocketComm.HeartUnderValue = curcomm.SensorInfo.HeartUnderValue
                            curcomm.SocketComm.HeartUnderMinute = curcomm.SensorInfo.HeartUnderMinute
                            curcomm.SocketComm.HeartUnderSecond = curcomm.SensorInfo.HeartUnderSecond

                            curcomm.SocketComm.BreathOverValue = curcomm.SensorInfo.BreathOverValue
                            curcomm.SocketComm.BreathOverMinute = curcomm.SensorInfo.BreathOverMinute
                            curcomm.SocketComm.BreathOverSecond = curcomm.SensorInfo.BreathOverSecond

                            curcomm.SocketComm.BreathUnderValue = curcomm.SensorInfo.BreathUnderValue
                            curcomm.SocketComm.BreathUnderMinute = curcomm.SensorInfo.BreathUnderMinute
                            curcomm.SocketComm.BreathUnderSecond = curcomm.SensorInfo.BreathUnderSecond

                            '通信を開始
                            curcomm.SocketComm.CommStart(curcomm.SensorInfo.SocketAddress)

                            '通信管理情報を更新
                            CommInfo.Item(comminfoindex) = curcomm

                            '見守りシートの行の色を変更
                            fcMainGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Aquamarine
                            ' Aquamarine marks a running row, and the serial branch reads this
                            ' colour back to choose start or stop. The fldSpace cell is kept
                            ' silver in every state.
                            fcMainGrid.Rows(e.RowIndex).Cells("fldSpace").Style.BackColor = Color.Silver

                            '通信ログを更新
                            cmlog = New ClassLog.COMMLOG
                            cmlog.RDT = Now.ToString
                            cmlog.Operation = "通信"
                            cmlog.Value = "開始"
                            ' The file name is built from the sensor's fields: SNSID 3, room 101,
                            ' name N, sex M and age 80 give S-3_101_N_M_80.log. Changing the room
                            ' or any client field therefore starts a new file.
                            clsLog.WriteCommLog("S-" & curcomm.SensorInfo.SNSID & "_" & curcomm.SensorInfo.RoomNo & "_" & curcomm.SensorInfo.ClientName & "_" & curcomm.SensorInfo.ClientSex & "_" & curcomm.SensorInfo.ClientAge & ".log", cmlog)

                        Else
                            '通信オブジェクトのイベントを削除
                            RemoveHandler curcomm.SocketComm.SendCommandTimeout, AddressOf OnSendCommandTimer
                            ' Handlers are removed before CommStop, so events the link raises
                            ' while stopping are not handled by this form.
                            RemoveHandler curcomm.SocketComm.ReconnectedTimeout, AddressOf OnReconnectTimer
                            RemoveHandler curcomm.SocketComm.ReceivedData, AddressOf OnReceivedData
                            RemoveHandler curcomm.SocketComm.Initialized, AddressOf OnInitialized
                            RemoveHandler curcomm.SocketComm.Alerted, AddressOf OnAlerted

                            '通信を停止
                            curcomm.SocketComm.CommStop()

                            '通信オブジェクトを破棄
                            curcomm.SocketComm = Nothing

                            '通信管理情報を更新
                            CommInfo.Item(comminfoindex) = curcomm

                            '見守りシートの行の色を変更
                            fcMainGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                            fcMainGrid.Rows(e.RowIndex).Cells("fldSpace").Style.BackColor = Color.Silver

                            '見守りシートの行をクリア
                            fcMainGrid.Rows(e.RowIndex).Cells("fldHeart").Value = ""
                            ' Without this the stopped row would keep its last heart, breath and
                            ' status readings.
                            fcMainGrid.Rows(e.RowIndex).Cells("fldBreath").Value = ""
                            fcMainGrid.Rows(e.RowIndex).Cells("fldStatus").Value = ""

                            '通信ログを更新
                            cmlog = New ClassLog.COMMLOG
                            cmlog.RDT = Now.ToString
                            cmlog.Operation = "通信"
                            cmlog.Value = "停止"
                            clsLog.WriteCommLog("S-" & curcomm.SensorInfo.SNSID & "_" & curcomm.SensorInfo.RoomNo & "_" & curcomm.SensorInfo.ClientName & "_" & curcomm.SensorInfo.ClientSex & "_" & curcomm.SensorInfo.ClientAge & ".log", cmlog)

                        End If

                    Else
                        ' The serial state is read from the row colour, not from PortComm. After
                        ' CancelComm, PortComm is still set but stopped, UnauthorizedAccess is
                        ' True and the row is white, so the next click leads here to a restart.
                        If fcMainGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor <> Color.Aquamarine Then

                            ' With UnauthorizedAccess True the PortComm left by CancelComm is
                            ' reused with its five handlers still attached, and only its limits
                            ' are reset before CommStart. Otherwise a new PortComm is created and
                            ' subscribed.
                            If curcomm.UnauthorizedAccess = False Then
                                '通信オブジェクトを生成
                                curcomm.PortComm = New ClassPort

                                '通信オブジェクトのイベントを登録
                                AddHandler curcomm.PortComm.Alerted, AddressOf OnAlerted
                                AddHandler curcomm.PortComm.Initialized, AddressOf OnInitialized
                                AddHandler curcomm.PortComm.ReceivedData, AddressOf OnReceivedData
                                AddHandler curcomm.PortComm.ReconnectedTimeout, AddressOf OnReconnectTimer
                                AddHandler curcomm.PortComm.SendCommandTimeout, AddressOf OnSendCommandTimer
                            End If
                            ' The same limits as the socket branch, copied once at start. The port
                            ' name is built as COM plus PortNo, so PortNo 3 opens COM3.
                            curcomm.PortComm.LeaveMinute = curcomm.SensorInfo.LeaveMinute
                            curcomm.PortComm.LeaveSecond = curcomm.SensorInfo.LeaveSecond

                            curcomm.PortComm.StayMinute = curcomm.SensorInfo.StayMinute
                            curcomm.PortComm.StaySecond = curcomm.SensorInfo.StaySecond

                            curcomm.PortComm.HeartOverValue = curcomm.SensorInfo.HeartOverValue
                            curcomm.PortComm.HeartOverMinute = curcomm.SensorInfo.HeartOverMinute
                            curcomm.PortComm.HeartOverSecond = curcomm.SensorInfo.HeartOverSecond

                            curcomm.PortComm.HeartUnderValue = curcomm.SensorInfo.HeartUnderValue
                            curcomm.PortComm.HeartUnderMinute = curcomm.SensorInfo.HeartUnderMinute
                            curcomm.PortComm.HeartUnderSecond = curcomm.SensorInfo.HeartUnderSecond

                            curcomm.PortComm.BreathOverValue = curcomm.SensorInfo.BreathOverValue
                            curcomm.PortComm.BreathOverMinute = curcomm.SensorInfo.BreathOverMinute
                            curcomm.PortComm.BreathOverSecond = curcomm.SensorInfo.BreathOverSecond

                            curcomm.PortComm.BreathUnderValue = curcomm.SensorInfo.BreathUnderValue
                            curcomm.PortComm.BreathUnderMinute = curcomm.SensorInfo.BreathUnderMinute
                            curcomm.PortComm.BreathUnderSecond = curcomm.SensorInfo.BreathUnderSecond

                            '通信を開始
                            curcomm.PortComm.CommStart("COM" & curcomm.SensorInfo.PortNo)

                            '通信管理情報を更新
                            CommInfo.Item(comminfoindex) = curcomm

                            '見守りシートの行の色を変更
                            fcMainGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Aquamarine
                            fcMainGrid.Rows(e.RowIndex).Cells("fldSpace").Style.BackColor = Color.Silver

                            '通信ログを更新
                            cmlog = New ClassLog.COMMLOG
                            cmlog.RDT = Now.ToString
                            cmlog.Operation = "通信"
                            cmlog.Value = "開始"
                            clsLog.WriteCommLog("S-" & curcomm.SensorInfo.SNSID & "_" & curcomm.SensorInfo.RoomNo & "_" & curcomm.SensorInfo.ClientName & "_" & curcomm.SensorInfo.ClientSex & "_" & curcomm.SensorInfo.ClientAge & ".log", cmlog)

                        Else

                            '通信オブジェクトのイベントを削除
                            RemoveHandler curcomm.PortComm.SendCommandTimeout, AddressOf OnSendCommandTimer
                            RemoveHandler curcomm.PortComm.ReconnectedTimeout, AddressOf OnReconnectTimer
                            RemoveHandler curcomm.PortComm.ReceivedData, AddressOf OnReceivedData
                            RemoveHandler curcomm.PortComm.Initialized, AddressOf OnInitialized
                            RemoveHandler curcomm.PortComm.Alerted, AddressOf OnAlerted

                            '通信を停止
                            curcomm.PortComm.CommStop()

                            '通信オブジェクトを破棄
                            curcomm.PortComm = Nothing
                            ' A new PortComm is made at the next start.
                            curcomm.UnauthorizedAccess = False

                            '通信管理情報を更新
                            CommInfo.Item(comminfoindex) = curcomm

                            '見守りシートの行の色を変更
                            fcMainGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                            fcMainGrid.Rows(e.RowIndex).Cells("fldSpace").Style.BackColor = Color.Silver

                            '見守りシートの行をクリア
                            fcMainGrid.Rows(e.RowIndex).Cells("fldHeart").Value = ""
                            fcMainGrid.Rows(e.RowIndex).Cells("fldBreath").Value = ""
                            fcMainGrid.Rows(e.RowIndex).Cells("fldStatus").Value = ""

                            '通信ログを更新
                            cmlog = New ClassLog.COMMLOG
                            cmlog.RDT = Now.ToString
                            cmlog.Operation = "通信"
                            cmlog.Value = "停止"
                            clsLog.WriteCommLog("S-" & curcomm.SensorInfo.SNSID & "_" & curcomm.SensorInfo.RoomNo & "_" & curcomm.SensorInfo.ClientName & "_" & curcomm.SensorInfo.ClientSex & "_" & curcomm.SensorInfo.ClientAge & ".log", cmlog)
                        End If
                    End If
                Case Else
                    Exit Sub
            End Select
        Catch ex_oor As ArgumentOutOfRangeException
            ' Header clicks end here, as described above, with no log entry or message.
            Exit Sub
        Catch ex_noa As UnauthorizedAccessException
            ' An UnauthorizedAccessException also ends the click silently. Steps after the
            ' throwing call do not run, including the write-back into CommInfo and the row
            ' colouring.
            Exit Sub
        Catch ex As Exception
            ' Any other failure is shown to the operator as well as logged.
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.fcMainGrid.CellClick"
            errlog.Message = ex.Message
            MsgBox(ex.Message, MsgBoxStyle.Information, "")
            clsLog.WriteSysLog(errlog)
        End Try

    End Sub

#End Region

#Region "見守りシート以外"
    ''' <summary>
    ''' スタッフメンテナンスボタンクリック時処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub fcStaff_Click(sender As Object, e As EventArgs) Handles fcStaff.Click
        Try
            ' Opens staff maintenance modally; neither the grid nor CommInfo is refreshed
            ' afterwards.
            FormStaff.ShowDialog()
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.fcStaff.Click"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try


    End Sub
    ''' <summary>
    ''' スケジュールボタンクリック時処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub fcSchedule_Click(sender As Object, e As EventArgs) Handles fcSchedule.Click
        Try
            ' Opens the schedule modally. OnAlerted reads clsDB.ScheduleInfo directly, so nothing
            ' is refreshed here.
            FormSchedule.ShowDialog()
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.fcSchedule.Click"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub
    ''' <summary>
    ''' 離床センサーボタンクリック時処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub fcSensor_Click(sender As Object, e As EventArgs) Handles fcSensor.Click

        Try
            ' Sensor maintenance requires FormPassword to return OK. After FormSensor closes,
            ' CommInfo and then the grid are rebuilt from clsDB.SensorInfo, in the same order as
            ' at load.
            If FormPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            FormSensor.ShowDialog()
            '通信管理情報を更新
            UpdateCommInfo()
            '見守りシートを更新
            UpdateGrid()
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.fcSensor.Click"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub
    ''' <summary>
    ''' メイン画面 更新
    ''' </summary>
    Private Sub UpdateGrid()

        ' Makes the grid match clsDB.SensorInfo. Each sensor gets one row keyed by fldSensorNo,
        ' rows of sensors no longer listed are removed, and the rows are sorted by room number.
        ' The colours and readings of existing rows are left alone, so running links stay marked.
        Try
            ' Rows are added for new sensors and refreshed for existing ones, matched by sensor
            ' number. A copy is walked, because fcMainGrid_CellValueChanged writes SensorInfo back
            ' while the cells are set (Mono raises it in Rows.Add too).
            For Each snsitem As ClassDB.SENSOR In clsDB.SensorInfo.ToArray
                Dim index As Integer
                Dim row As String()

                '見守り表に離床センサー情報が存在するか確認
                index = -1
                ' Linear search by sensor number; the first matching row wins.
                For snsindex As Integer = 0 To fcMainGrid.Rows.Count - 1
                    If fcMainGrid.Rows(snsindex).Cells("fldSensorNo").Value = snsitem.SNSID Then
                        index = snsindex
                        Exit For
                    End If
                Next
                '存在しない場合
                If index = -1 Then
                    ' Values go in by position, so the first five grid columns must be sensor
                    ' number, room, name, sex and age, in that order.
                    row = New String() {snsitem.SNSID, snsitem.RoomNo, snsitem.ClientName, snsitem.ClientSex, snsitem.ClientAge}
                    fcMainGrid.Rows.Add(row)
                    ' Mono hands every added row the template's own style object, .NET a copy each;
                    ' the row colour shows whether that sensor is watched, so each row gets its own.
                    fcMainGrid.Rows(fcMainGrid.Rows.Count - 1).DefaultCellStyle = New DataGridViewCellStyle(fcMainGrid.RowTemplate.DefaultCellStyle)
                    '存在する場合
                Else
                    fcMainGrid.Rows.Item(index).Cells("fldSensorNo").Value = snsitem.SNSID
                    fcMainGrid.Rows.Item(index).Cells("fldRoomNo").Value = snsitem.RoomNo
                    fcMainGrid.Rows.Item(index).Cells("fldClientName").Value = snsitem.ClientName
                    fcMainGrid.Rows.Item(index).Cells("fldClientSex").Value = snsitem.ClientSex
                    fcMainGrid.Rows.Item(index).Cells("fldClientAge").Value = snsitem.ClientAge
                End If
            Next
' Each removal shifts later rows up, and the For bound was fixed on entry, so the scan restarts
' from row 0. With rows for sensors 1, 2 and 3 where 2 was deleted, the second row is removed and
' a second pass finds nothing more.
Retry:
            '見守り表に存在しない離床センサー情報が存在するか確認
            For snsindex As Integer = 0 To fcMainGrid.Rows.Count - 1
                If clsDB.SensorInfo.FindIndex(Function(sns As ClassDB.SENSOR) sns.SNSID = fcMainGrid.Rows(snsindex).Cells("fldSensorNo").Value) = -1 Then
                    fcMainGrid.Rows.RemoveAt(snsindex)
                    GoTo Retry
                End If
            Next

            ' Room numbers are sorted as the text values put in by Rows.Add, so 101 sorts before
            ' 20.
            fcMainGrid.Sort(fcMainGrid.Columns("fldRoomNo"), System.ComponentModel.ListSortDirection.Ascending)
            ' Moves the current cell to the first cell and unselects it. On an empty grid this
            ' throws ArgumentOutOfRangeException, which ends the method silently after the sort.
            fcMainGrid.CurrentCell = fcMainGrid(0, 0)
            fcMainGrid.CurrentCell.Selected = False
        Catch ex_oor As ArgumentOutOfRangeException
            Exit Sub
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.UpdateGrid"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub

    ''' <summary>
    ''' 通信管理情報 更新
    ''' </summary>
    Private Sub UpdateCommInfo()
        ' Brings CommInfo in line with clsDB.SensorInfo. A sensor without an entry gets a new one
        ' with only SensorInfo set. An existing entry gets the fresh SensorInfo, while its link
        ' objects, call client and UnauthorizedAccess flag are kept. Entries whose SNSID is no
        ' longer a sensor are removed.
        Try

            For Each snsitem As ClassDB.SENSOR In clsDB.SensorInfo
                Dim wkcomm As COMM

                '通信管理情報を取得
                wkcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.SNSID = snsitem.SNSID)

                '通信管理情報が存在しない場合
                If wkcomm.SensorInfo.SNSID = 0 Then
                    wkcomm.SensorInfo = snsitem
                    CommInfo.Add(wkcomm)
                    '通信管理情報が存在する場合
                Else
                    wkcomm.SensorInfo = snsitem
                    CommInfo.Item(CommInfo.FindIndex(Function(cmm As COMM) cmm.SensorInfo.SNSID = snsitem.SNSID)) = wkcomm
                End If

            Next

            '削除
            For commindex As Integer = CommInfo.Count - 1 To 0 Step -1
                If clsDB.SensorInfo.FindIndex(Function(snsinfo As ClassDB.SENSOR) snsinfo.SNSID = CommInfo.Item(commindex).SensorInfo.SNSID) = -1 Then
                    CommInfo.RemoveAt(commindex)
                End If
            Next
        Catch ex_oor As ArgumentOutOfRangeException
            Exit Sub
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.UpdateCommInfo"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub


#End Region

#Region "見守りシートU"
    ''' <summary>
    ''' 見守り開始・停止処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="ipaddress">IPアドレス</param>
    Private Sub CancelComm(sender As Object, Optional ipaddress As String = "")
        ' Winds down a link after its own events report a failure. A serial link is stopped but
        ' kept, with UnauthorizedAccess set. A socket link is unsubscribed, stopped and dropped.
        ' In both cases the row turns white but keeps its last readings, unlike a manual stop. An
        ' unmatched sender leaves a default entry, and the resulting exception is only logged.
        Try
            Dim curcomm As COMM
            Dim comminfoindex As Integer
            ' The sender's type is recognised by its ToString text, which for an unsited
            ' SerialPort component is its full type name; any other sender is treated as a
            ' TcpClient.
            If sender.ToString = "System.IO.Ports.SerialPort" Then
                ' The port name is matched without its prefix: COM3 becomes 3 and is compared with
                ' PortNo.
                Dim port As System.IO.Ports.SerialPort = CType(sender, System.IO.Ports.SerialPort)

                '通信管理情報を取得
                curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.PortNo = port.PortName.Replace("COM", ""))
                comminfoindex = CommInfo.FindIndex(Function(cmm As COMM) cmm.SensorInfo.PortNo = curcomm.SensorInfo.PortNo)

                '通信を停止
                curcomm.PortComm.CommStop()

                '不正アクセス
                curcomm.UnauthorizedAccess = True

            Else
                ' Without an address, the entry is found from the client's remote endpoint, which
                ' must read as SocketAddress followed by :10001; SocketAddress A needs endpoint
                ' text A:10001. With an address, only SocketAddress is compared and the sender is
                ' not read.
                If ipaddress = "" Then
                    Dim client As System.Net.Sockets.TcpClient = CType(sender, System.Net.Sockets.TcpClient)

                    '通信管理情報を取得
                    curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.SocketAddress & ":10001" = client.Client.RemoteEndPoint.ToString)
                    comminfoindex = CommInfo.FindIndex(Function(cmm As COMM) cmm.SensorInfo.SocketAddress = curcomm.SensorInfo.SocketAddress)
                Else

                    '通信管理情報を取得
                    curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.SocketAddress = ipaddress)
                    comminfoindex = CommInfo.FindIndex(Function(cmm As COMM) cmm.SensorInfo.SocketAddress = ipaddress)
                End If

                '通信オブジェクトのイベントを削除
                RemoveHandler curcomm.SocketComm.SendCommandTimeout, AddressOf OnSendCommandTimer
                RemoveHandler curcomm.SocketComm.ReconnectedTimeout, AddressOf OnReconnectTimer
                RemoveHandler curcomm.SocketComm.ReceivedData, AddressOf OnReceivedData
                RemoveHandler curcomm.SocketComm.Initialized, AddressOf OnInitialized
                RemoveHandler curcomm.SocketComm.Alerted, AddressOf OnAlerted

                '通信を停止
                curcomm.SocketComm.CommStop()

                '通信オブジェクトを破棄
                curcomm.SocketComm = Nothing

            End If

            '通信管理情報を更新
            CommInfo.Item(comminfoindex) = curcomm

            '見守りシートの行の色を変更
            For Each outrow As DataGridViewRow In fcMainGrid.Rows
                ' Only the colour is reset here; the heart, breath and status cells keep their
                ' last values.
                If outrow.Cells("fldSensorNo").Value = curcomm.SensorInfo.SNSID Then
                    outrow.DefaultCellStyle.BackColor = Color.White
                    outrow.Cells("fldSpace").Style.BackColor = Color.Silver
                    Exit For
                End If
            Next

        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.CancelComm"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try

    End Sub

    ''' <summary>
    ''' 通信オブジェクトイベントの初期化イベントリスナー
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">初期化状態</param>
    Private Sub OnInitialized(sender As Object, e As Boolean)
        ' A successful initialisation starts reading on the link found from the sender. A failed
        ' one tells the operator and passes the sender to CancelComm without an address, so a
        ' socket is matched by its endpoint.
        Try
            If e = True Then
                Dim curcomm As COMM
                If sender.ToString = "System.IO.Ports.SerialPort" Then
                    Dim port As System.IO.Ports.SerialPort = CType(sender, System.IO.Ports.SerialPort)

                    '通信管理情報を取得
                    curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.PortNo = port.PortName.Replace("COM", ""))

                    curcomm.PortComm.DoReadData()
                Else
                    Dim client As TcpClient = CType(sender, TcpClient)

                    '通信管理情報を取得
                    curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.SocketAddress & ":10001" = client.Client.RemoteEndPoint.ToString)

                    curcomm.SocketComm.DoReadData()
                End If
            Else
                MsgBox("初期化に失敗しました。", MsgBoxStyle.Information, "")
                CancelComm(sender)

            End If

        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.OnInitialized"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub


    ''' <summary>
    ''' 通信オブジェクトイベントの再接続タイムアウトイベントリスナー
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="ipaddress">IPアドレス</param>
    Private Sub OnReconnectTimer(sender As Object, Optional ipaddress As String = "")
        ' A reconnect timeout only winds the link down through CancelComm, with no message to the
        ' operator.
        Try
            CancelComm(sender, ipaddress)
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.OnSendCommandTimer"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try

    End Sub

    ''' <summary>
    ''' 通信オブジェクトイベントのコマンド再送信回数上限到達イベントリスナー
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="ipaddress">IPアドレス</param>
    Private Sub OnSendCommandTimer(sender As Object, Optional ipaddress As String = "")
        Try
            ' MsgBox blocks the raising thread until the operator closes it, so CancelComm runs
            ' only after that.
            MsgBox("接続先の応答がありません。", MsgBoxStyle.Information, "")
            CancelComm(sender, ipaddress)
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.OnSendCommandTimer"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub

    ''' <summary>
    ''' 通信オブジェクトイベントのデータを受信する度に発生させるイベントリスナー
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">受信データ</param>
    Private Sub OnReceivedData(sender As Object, e As ReceivedDataEventArgs)
        ' Shows each reading in the sensor's row and appends it to that sensor's log. The entry is
        ' found from the sender as in CancelComm, and the row is then matched by SNSID.
        Try
            Dim curcomm As COMM
            If sender.ToString = "System.IO.Ports.SerialPort" Then
                Dim port As System.IO.Ports.SerialPort = CType(sender, System.IO.Ports.SerialPort)

                '通信管理情報を取得
                curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.PortNo = port.PortName.Replace("COM", ""))
            Else
                Dim client As TcpClient = CType(sender, TcpClient)

                '通信管理情報を取得
                curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.SocketAddress & ":10001" = client.Client.RemoteEndPoint.ToString)
            End If

            '見守りシート更新
            For Each row As DataGridViewRow In fcMainGrid.Rows
                If row.Cells("fldSensorNo").Value = curcomm.SensorInfo.SNSID Then

                    '状態 0=離床,1=着床
                    If e.Status = 0 Then
                        row.Cells("fldStatus").Value = "離床"
                    Else
                        row.Cells("fldStatus").Value = "着床"
                    End If
                    row.Cells("fldHeart").Value = e.Heart
                    row.Cells("fldBreath").Value = e.Breath
                    Exit For
                End If
            Next

            '通信ログを更新
            Dim cmlog As ClassLog.COMMLOG
            cmlog = New ClassLog.COMMLOG
            cmlog.RDT = Now.ToString
            cmlog.Operation = "通信"
            ' Logged as breath, heart, status: breath 18, heart 72 and status 1 give 18,72,着床. Any
            ' status other than 0 is written as 着床.
            cmlog.Value = e.Breath & "," & e.Heart & "," & IIf(e.Status = 0, "離床", "着床")
            clsLog.WriteCommLog("S-" & curcomm.SensorInfo.SNSID & "_" & curcomm.SensorInfo.RoomNo & "_" & curcomm.SensorInfo.ClientName & "_" & curcomm.SensorInfo.ClientSex & "_" & curcomm.SensorInfo.ClientAge & ".log", cmlog)

        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.OnReceivedData"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub


    ''' <summary>
    ''' 通信オブジェクトイベントのアラート発生イベントリスナー
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">アラート種類</param>
    Private Sub OnAlerted(sender As Object, e As AlertedEventArgs)
        ' Turns a link alert into an ALERT for the sensor, mails it when possible, and then
        ' records it or clears earlier alerts depending on its kind. FormAlert is brought up in
        ' every case. A failed mail to one recipient is logged and does not stop mail to the
        ' others.
        Try


            Dim curcomm As COMM

            If sender.ToString = "System.IO.Ports.SerialPort" Then
                Dim port As System.IO.Ports.SerialPort = CType(sender, System.IO.Ports.SerialPort)

                '通信管理情報を取得
                curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.PortNo = port.PortName.Replace("COM", ""))
            Else
                Dim client As TcpClient = CType(sender, TcpClient)

                '通信管理情報を取得
                curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.SocketAddress & ":10001" = client.Client.RemoteEndPoint.ToString)
            End If

            Dim alertinfo As ClassAlert.ALERT

            alertinfo = New ClassAlert.ALERT
            alertinfo.SNSID = curcomm.SensorInfo.SNSID
            alertinfo.Name = curcomm.SensorInfo.ClientName
            ' Kinds without a case here leave Message unset, which also skips the mail below.
            Select Case e
                Case AlertedEventArgs.LeaveTimeOut
                    alertinfo.Message = clsMessage.MessageLeave
                Case AlertedEventArgs.StayTimeOut
                    alertinfo.Message = clsMessage.MessageStay
                Case AlertedEventArgs.HeartOverTimeOut
                    alertinfo.Message = clsMessage.MessageHeartOver
                Case AlertedEventArgs.HeartUnderTimeOut
                    alertinfo.Message = clsMessage.MessageHeartUnder
                Case AlertedEventArgs.BreathOverTimeOut
                    alertinfo.Message = clsMessage.MessageBreathOver
                Case AlertedEventArgs.BreathUnderTimeOut
                    alertinfo.Message = clsMessage.MessageBreathUnder
            End Select
            alertinfo.RoomNo = curcomm.SensorInfo.RoomNo

            ' Mail is sent only when a network is available and the kind has a message, which the
            ' return kinds have not. The alert itself is still added below either way.
            If My.Computer.Network.IsAvailable = True And alertinfo.Message <> "" Then
                Dim DT As String = Now.ToString
                Dim todaysch As ClassDB.SCHEDULE
                ' Today's schedule is matched by SDate text formatted with yyyy/M/d, so month and
                ' day carry no leading zero. A day with no schedule gives a default SCHEDULE whose
                ' StaffList is Nothing, and no mail is sent.
                todaysch = clsDB.ScheduleInfo.Find(Function(sch As ClassDB.SCHEDULE) sch.SDate = Format(Now, "yyyy/M/d"))
                If Not IsNothing(todaysch.StaffList) Then

                    Dim arrStaff As String() = todaysch.StaffList.Split(ControlChars.Tab)

                    ' The loop stops one short of the last field, which suits a list ending in a
                    ' tab: A tab B tab splits into A, B and an empty string, and only A and B are
                    ' used.
                    For staffindex As Integer = 0 To arrStaff.Count - 2
                        '名簿から取得
                        Dim stfinfo As ClassDB.STAFF
                        stfinfo = clsDB.StaffInfo.Find(Function(stf As ClassDB.STAFF) stf.Name = arrStaff(staffindex))
                        ' A name missing from the staff list gives a default STAFF whose Name is
                        ' Nothing, and that person is skipped.
                        If Not IsNothing(stfinfo.Name) Then
                            'メール送信
                            Dim mailmsg = New MailMessage("dummy@xxx.com", stfinfo.MailAddress, alertinfo.Message, "日時：" & DT & vbCrLf & "部屋番号：" & alertinfo.RoomNo & vbCrLf & "名前：" & alertinfo.Name)
                            Try
                                ' A False result and a thrown exception are both logged with the
                                ' recipient address. The message is disposed in either case.
                                If clsSMTP.SendMail(mailmsg) = False Then
                                    Dim errlog As ClassLog.SYSLOG
                                    errlog.RDT = Now.ToString
                                    errlog.Func = "FormMain.OnAlerted"
                                    errlog.Message = "メール送信に失敗しました。(" & stfinfo.MailAddress & ")"
                                    clsLog.WriteSysLog(errlog)
                                End If
                            Catch ex As Exception
                                Dim errlog As ClassLog.SYSLOG
                                errlog.RDT = Now.ToString
                                errlog.Func = "FormMain.OnAlerted"
                                errlog.Message = ex.Message & "(" & stfinfo.MailAddress & ")"
                                clsLog.WriteSysLog(errlog)
                            Finally
                                mailmsg.Dispose()
                            End Try
                        End If
                    Next

                End If

            End If


            ' StayTimeOut and the two return kinds only remove this sensor's existing alerts
            ' through clsAlert. Every other kind is added, written to the alert log and passed to
            ' the external program.
            Select Case e
                Case AlertedEventArgs.StayTimeOut
                    clsAlert.DeleteLeave(alertinfo.SNSID)
                Case AlertedEventArgs.ReturnHeartAlertTimeOut
                    clsAlert.DeleteHeartAlert(alertinfo.SNSID)
                Case AlertedEventArgs.ReturnBreathAlertTimeOut
                    clsAlert.DeleteBreathAlert(alertinfo.SNSID)
                Case Else
                    clsAlert.Add(alertinfo)
                    Dim alrtlog As ClassLog.ALERTLOG
                    alrtlog.RDT = Now.ToString
                    alrtlog.SID = CType(alertinfo.SNSID, String)
                    alrtlog.Message = alertinfo.Message
                    clsLog.WriteAlertLog(alrtlog)


                    Dim p As New System.Diagnostics.Process()
                    p.StartInfo.FileName = My.Application.Info.DirectoryPath & "\MIOAlert.exe"
                    ' Arguments are the sensor number and the alert kind's numeric value plus one,
                    ' separated by a space; sensor 5 with kind value 2 gives 5 3.
                    p.StartInfo.Arguments = CType(alertinfo.SNSID, String) & " " & CType(e + 1, String)


                    ' A failure to start the program is ignored. Close only frees the Process
                    ' object and does not end the program it started.
                    Try
                        p.Start()
                    Catch ex As Exception
                    Finally
                        p.Close()
                    End Try

            End Select

            ' The new thread does no work of its own; ShowFormAlert passes the Show call over to
            ' the UI thread.
            Dim th As New Thread(New ThreadStart(AddressOf ShowFormAlert))
            th.Start()


        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.OnAlerted"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try

    End Sub
    ''' <summary>
    ''' FormAlert スレッド処理
    ''' </summary>
    Private Sub ShowFormAlert()
        ' This always runs first on a worker thread, so InvokeRequired is True and the call is
        ' re-entered on the form's thread through Invoke. The worker waits until that second pass,
        ' which shows the form without blocking, returns.
        Try
            'スレッド処理
            If Me.InvokeRequired Then
                '別のスレッドから呼ばれた場合の処理
                Me.Invoke(New ShowFormAlertCallback(AddressOf ShowFormAlert))
            Else
                'UI スレッドから呼ばれた場合の処理
                mmFormAlert.Show()
            End If
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.ShowFormAlert"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try

    End Sub

    ''' <summary>
    ''' Parameterless delegates that Invoke uses to re-run ShowFormAlert and ShowFormCall on the UI
    ''' thread.
    ''' </summary>
    Private Delegate Sub ShowFormAlertCallback()

    Private Delegate Sub ShowFormCallCallback()

    ''' <summary>
    ''' FormAlert イベントリスナー
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="snsid">離床センサーNo</param>
    ''' <param name="kindofalert">種類</param>
    Private Sub OnAlertConfirmed(sender As Object, snsid As Integer, kindofalert As FormAlert.KindOfAlert)
        ' Clears the confirmed kind of alert on the sensor's link, chosen by CommSpec as
        ' elsewhere. With works on a copy of the entry, but no write-back is needed because only
        ' methods of the referenced link object are called. If that link is Nothing because
        ' monitoring was stopped, the resulting exception is logged.
        Try
            Dim comminfo_index As Integer = CommInfo.FindIndex(Function(cmm As COMM) cmm.SensorInfo.SNSID = snsid)
            With CommInfo.Item(comminfo_index)
                If .SensorInfo.CommSpec = True Then
                    Select Case kindofalert
                        Case FormAlert.KindOfAlert.Leave
                            .SocketComm.CancelAlert()

                        Case FormAlert.KindOfAlert.Heart
                            .SocketComm.CancelAlertHeart()

                        Case FormAlert.KindOfAlert.Breath
                            .SocketComm.CancelAlertBreath()
                    End Select
                Else
                    Select Case kindofalert
                        Case FormAlert.KindOfAlert.Leave
                            .PortComm.CancelAlert()

                        Case FormAlert.KindOfAlert.Heart
                            .PortComm.CancelAlertHeart()

                        Case FormAlert.KindOfAlert.Breath
                            .PortComm.CancelAlertBreath()

                    End Select
                End If
            End With
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.OnAlertConfirmed"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub

    ''' <summary>
    ''' 呼び出し時処理
    ''' </summary>
    ''' <param name="obj">イベントソース</param>
    Private Sub OnCallConnected(obj As TcpClient)
        ' Handles a connection accepted by clsCall. The caller is matched to a sensor by
        ' CallAddress. Only when no call for that sensor is already in clsCall.CallInfo is the
        ' client kept in CallComm, a STCALL added and FormCall shown. A further connection for a
        ' sensor already listed is neither stored nor closed here.
        Try
            Dim curcomm As COMM
            Dim address As String = obj.Client.RemoteEndPoint.ToString
            ' Keeps the text before the first colon: for A:5000, InStr gives 2 and Substring(0, 1)
            ' gives A.
            address = address.Substring(0, InStr(address, ":") - 1)

            '通信管理情報を取得
            curcomm = CommInfo.Find(Function(cmm As COMM) cmm.SensorInfo.CallAddress = address)

            '呼出情報に登録されていない場合は追加
            If clsCall.CallInfo.FindIndex(Function(cll As ClassCall.STCALL) cll.SNSID = curcomm.SensorInfo.SNSID) = -1 Then
                ' CallComm is replaced, so OnCallConfirmed later closes this newest client.
                curcomm.CallComm = obj
                Dim commindex As Integer = CommInfo.FindIndex(Function(cmm As COMM) cmm.SensorInfo.CallAddress = address)
                CommInfo.Item(commindex) = curcomm


                Dim wkcall As ClassCall.STCALL
                wkcall = New ClassCall.STCALL
                With wkcall
                    .SNSID = curcomm.SensorInfo.SNSID
                    .Name = curcomm.SensorInfo.ClientName
                    .RoomNo = curcomm.SensorInfo.RoomNo
                End With

                ' An error from clsCall.Add is ignored, so FormCall is still shown.
                Try
                    clsCall.Add(wkcall)
                Catch ex As Exception
                End Try


                ' As with alerts, the new thread only hands the Show call to the UI thread through
                ' ShowFormCall.
                Dim th As New Thread(New ThreadStart(AddressOf ShowFormCall))
                th.Start()
            End If

        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.OnCallConnected"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try

    End Sub
    ''' <summary>
    ''' FormCall スレッド処理
    ''' </summary>
    Private Sub ShowFormCall()
        Try
            'スレッド処理
            If Me.InvokeRequired Then
                '別のスレッドから呼ばれた場合の処理
                Me.Invoke(New ShowFormCallCallback(AddressOf ShowFormCall))
            Else
                'UI スレッドから呼ばれた場合の処理
                mmFormCall.Show()
            End If
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.ShowFormCall"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub
    ''' <summary>
    ''' FormCall イベントリスナー
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="snsid">離床センサーNo</param>
    Private Sub OnCallConfirmed(sender As Object, snsid As Integer)
        ' Closes the call connection stored for the sensor once FormCall reports it confirmed. The
        ' entry keeps the closed client in CallComm until the next call replaces it.
        Try
            Dim commindex As Integer = CommInfo.FindIndex(Function(cmm As COMM) cmm.SensorInfo.SNSID = snsid)
            CommInfo.Item(commindex).CallComm.Close()


        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.OnCallConfirmed"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
    End Sub
    ''' <summary>
    ''' 通信状況取得
    ''' </summary>
    ''' <param name="snsid">離床センサーNo</param>
    Public Function GetCommStatus(snsid As Integer) As Boolean
        ' Reports whether the sensor's link is live, checking serial links by Comm.IsOpen and
        ' socket links by Comm.Connected. A link object that is Nothing, because it was never
        ' started or has been stopped, raises NullReferenceException and counts as not running,
        ' with no log entry. An unknown SNSID makes Item(-1) throw, which is logged and also
        ' returns False.
        Try
            Dim commindex As Integer = CommInfo.FindIndex(Function(cmm As COMM) cmm.SensorInfo.SNSID = snsid)
            With CommInfo.Item(commindex)
                If .SensorInfo.CommSpec = False Then
                    If CommInfo.Item(commindex).PortComm.Comm.IsOpen = True Then
                        Return True
                    End If
                Else
                    If CommInfo.Item(commindex).SocketComm.Comm.Connected = True Then
                        Return True
                    End If
                End If
            End With
        Catch ex_nr As NullReferenceException
            Return False
        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.GetCommStatus(" & snsid & ")"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' 各種設定クリック処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub fcSetting_Click(sender As Object, e As EventArgs) Handles fcSetting.Click
        Try
            ' Settings sit behind the same password dialog as sensors, but nothing is reloaded
            ' after FormSetting closes.
            If FormPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            FormSetting.ShowDialog()

        Catch ex As Exception
            Dim errlog As ClassLog.SYSLOG
            errlog.RDT = Now.ToString
            errlog.Func = "FormMain.fcSetting.Click"
            errlog.Message = ex.Message
            clsLog.WriteSysLog(errlog)
        End Try

    End Sub
#End Region

End Class
