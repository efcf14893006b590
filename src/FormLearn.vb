' Runs one unattended learning session against a sensor device over a serial port or a TCP socket,
' depending on the mode checkbox on FormSensor. Loading the form starts a timer whose tick opens
' the connection and calls Initialize. A successful Initialized event then starts DoLearning. The
' Learned event, and on the port path a command timeout, is routed back to the UI thread, where
' any failure message is shown and the cancel handler releases the connection and closes the form.
' Only one of clsPort or clsSocket is created per session, and the same checkbox picks which one
' the cancel handler releases.
Imports System.Net.Sockets
Imports System.Threading

Public Class FormLearn

    ''' <summary>
    ''' Remote TCP port used only in socket mode; the connection goes to FormSensor.GetIPAddress()
    ''' at this port, for example 10001.
    ''' </summary>
    Private mcPort As Integer = 10001                           ' ポート番号
    Private WithEvents clsPort As ClassPort                     ' 操作クラス(ポート)
    Private WithEvents clsSocket As ClassSocket                 ' 操作クラス(ソケット)
    Private ns As NetworkStream

    '----------------------------------------------------------------------------------
    '　機能：画面のロード処理
    '  引数：sender     … 呼び出し元
    '        e          … イベント
    '  戻値：なし
    '----------------------------------------------------------------------------------
    Private Sub FormLearn_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' 処理開始
        Timer1.Start()

    End Sub

    '----------------------------------------------------------------------------------
    '　機能：キャンセルボタン押下処理
    '  引数：sender     … 呼び出し元
    '        e          … イベント
    '  戻値：なし
    '----------------------------------------------------------------------------------
    Private Sub fcCancel_Click(sender As Object, e As EventArgs) Handles fcCancel.Click

        Try

            ' The checkbox is read again here, so this branch assumes it still selects the mode
            ' used at the timer tick. If the chosen field is Nothing, the exception is logged and
            ' Finally still closes the form.
            If FormSensor.fcModePort.Checked = True Then
                ' ポートの解放
                clsPort.Comm.Close()
                ' Assigning Nothing to a WithEvents field detaches its handlers, so events raised
                ' later by the released object no longer reach this form.
                clsPort = Nothing
            Else
                ' 通信断
                clsSocket.Comm.Client.Disconnect(False)
                ' ソケットの解放
                clsSocket.Comm.Close()
                clsSocket = Nothing
            End If

        Catch ex As Exception
            ' Errors during release are only written to the system log, because the form closes in
            ' Finally either way.
            Dim rslt As ClassLog.SYSLOG
            rslt.RDT = Now.ToString                                             ' 日時
            rslt.Func = "FormLearn.fcCancel.Click"                                      ' 処理
            rslt.Message = ex.Message                                           ' メッセージ
            Call clsLog.WriteSysLog(rslt)
        Finally
            ' 画面を閉じる
            Me.Close()
        End Try

    End Sub

    ' ------------------------------------------------
    ' 無人学習を開始する(ポート)
    ' ------------------------------------------------
    Private Sub clsPort_Initialized(sender As Object, result As Boolean) Handles clsPort.Initialized

        Try

            ' On a False result the message is shown but the connection stays open until the user
            ' presses cancel.
            If result Then
                Call clsPort.DoLearning()
            Else
                MsgBox("通信初期化に失敗しました。", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            Dim rslt As ClassLog.SYSLOG
            rslt.RDT = Now.ToString                                             ' 日時
            rslt.Func = "FormLearn.clsPort.Initialized"                                 ' 処理
            rslt.Message = ex.Message                                           ' メッセージ
            Call clsLog.WriteSysLog(rslt)
        End Try

    End Sub

    ' ------------------------------------------------
    ' 無人学習を開始する(ソケット)
    ' ------------------------------------------------
    Private Sub clsSocket_Initialized(sender As Object, result As Boolean) Handles clsSocket.Initialized

        Try

            If result Then
                Call clsSocket.DoLearning()
            Else
                MsgBox("通信初期化に失敗しました。", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            Dim rslt As ClassLog.SYSLOG
            rslt.RDT = Now.ToString                                             ' 日時
            rslt.Func = "FormLearn.clsSocket.Initialized"                               ' 処理
            rslt.Message = ex.Message                                           ' メッセージ
            Call clsLog.WriteSysLog(rslt)
        End Try

    End Sub

    ' ------------------------------------------------
    ' 無人学習(ポート)が完了したとき、発生します。
    ' ------------------------------------------------
    Private Sub clsPort_Learned(sender As Object, result As Boolean) Handles clsPort.Learned

        ' Both transport modes finish through the same DoLearned path.
        Try
            Call DoLearned(result)
        Catch ex As Exception
            Dim rslt As ClassLog.SYSLOG
            rslt.RDT = Now.ToString                                             ' 日時
            rslt.Func = "FormLearn.clsPort.Learned"                                     ' 処理
            rslt.Message = ex.Message                                           ' メッセージ
            Call clsLog.WriteSysLog(rslt)
        End Try

    End Sub

    ''' <summary>
    ''' Socket counterpart of the port's Learned handler, with its own log label.
    ''' </summary>
    Private Sub clsSocket_Learned(sender As Object, result As Boolean) Handles clsSocket.Learned

        Try
            Call DoLearned(result)
        Catch ex As Exception
            Dim rslt As ClassLog.SYSLOG
            rslt.RDT = Now.ToString                                             ' 日時
            rslt.Func = "FormLearn.clsSocket.Learned"                                   ' 処理
            rslt.Message = ex.Message                                           ' メッセージ
            Call clsLog.WriteSysLog(rslt)
        End Try

    End Sub

    ' ------------------------------------------------
    ' 無人学習完了処理
    ' ------------------------------------------------
    Private Sub DoLearned(result As Boolean)

        ' A separate thread calls Invoke, which waits until the form's UI thread has run the inner
        ' block. The message box and the cancel handler therefore run on the UI thread, and the
        ' thread that raised Learned does not block on that wait.
        Try

            ' スレッド
            Dim th As New Thread(
                Sub()
                    Invoke(Sub()
                               ' With result False the failure message appears first and then the
                               ' form closes; with True it closes silently.
                               If Not result Then MsgBox("学習に失敗しました。", MsgBoxStyle.Information, Me.Text)

                               ' 画面を閉じる
                               fcCancel_Click(Nothing, Nothing)
                           End Sub)
                End Sub)

            th.Start()

        Catch ex As Exception
            Dim rslt As ClassLog.SYSLOG
            rslt.RDT = Now.ToString                                             ' 日時
            rslt.Func = "FormLearn.DoLearned(result=" & result & ")"            ' 処理
            rslt.Message = ex.Message                                           ' メッセージ
            Call clsLog.WriteSysLog(rslt)
        End Try

    End Sub

    ' ------------------------------------------------
    ' [イベント]タイマー  処理
    ' ------------------------------------------------
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Stopping the timer first makes the setup below run only once, after Load has returned
        ' and the form is shown.
        Timer1.Stop()

        Try

            If FormSensor.fcModePort.Checked = True Then
                clsPort = New ClassPort
                ' 通信情報
                clsPort.Comm.PortName = "COM" & FormSensor.fcPortNo.Text
                clsPort.Comm.BaudRate = 57600
                ' ポートをオープン
                clsPort.Comm.Open()
                ' 初期化
                clsPort.Initialize()
            Else
                clsSocket = New ClassSocket
                ' 通信確立
                clsSocket.Comm.Connect(FormSensor.GetIPAddress(), Me.mcPort)
                ' 接続待ち
                While Not clsSocket.Comm.Connected
                    Application.DoEvents()
                End While
                ' ストリームの取得
                clsSocket.ns = clsSocket.Comm.GetStream()
                ' データ受信開始
                clsSocket.DataReceive.Start()
                ' 初期化
                clsSocket.Initialize()
            End If

        Catch ex As Exception
            ' Any setup failure is shown to the user. Whichever communication object was created
            ' is closed before the form exits.
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.Text)
            ' 開いたポート・接続を解放
            If clsPort IsNot Nothing Then clsPort.Comm.Close()
            If clsSocket IsNot Nothing Then clsSocket.Comm.Close()
            ' 画面を閉じる
            Me.Close()
        End Try

    End Sub

    ' ------------------------------------------------
    ' コマンドの応答がなかったとき、発生します。
    ' ------------------------------------------------
    Private Sub clsPort_SendCommandTimeout(sender As Object, dummy As String) Handles clsPort.SendCommandTimeout

        ' Only the port object's timeout is handled here. The same thread-plus-Invoke pattern as
        ' DoLearned runs the message and the cancel handler on the UI thread, which releases the
        ' port and closes the form.
        Try

            ' スレッド
            Dim th As New Thread(Sub()
                                     Invoke(Sub()
                                                MsgBox("接続先の応答がありません。", MsgBoxStyle.Information, Me.Text)
                                                ' 画面を閉じる
                                                fcCancel_Click(Nothing, Nothing)
                                            End Sub)
                                 End Sub)
            th.Start()

        Catch ex As Exception
            ' Failure to start the thread is reported directly and the form is closed without
            ' releasing the port through the cancel handler.
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.Text)
            ' 画面を閉じる
            Me.Close()
        End Try

    End Sub

End Class
