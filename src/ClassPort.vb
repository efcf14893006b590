' Drives a serial device at 57600 baud through single-character command and reply exchanges, and
' turns its periodic status frames into timed alerts. mmSendCommand holds the last command sent,
' and OnDataReceived uses it to read each reply and send the next step of the initialize, read or
' learning sequence. A one-second poll timer restarts each read cycle, counts ticks that get no
' reply and reopens the port after six of them. Each status frame starts or stops one-shot timers,
' and these raise Alerted when a condition lasts for its configured time. The alert flags that
' these timers set or clear decide which timers each later frame may start. CommStart must run
' first, because it opens the port and sets the reply timeout.
Imports System.IO.Ports

''' <summary>
''' The public threshold fields are read again on every status frame, so a change takes effect with
''' the next frame. Timers that are already running keep the interval they had when they were
''' started.
''' </summary>
Public Class ClassPort
    ''' <summary>
    ''' Reply timeout in milliseconds. CommStart applies it. Before that, the send-command timer
    ''' keeps the System.Timers.Timer default of 100 ms.
    ''' </summary>
    Const mcNornalInterval = 5000
    ''' <summary>
    ''' Milliseconds in one minute, used to turn the minute settings into timer intervals. For
    ''' example, 2 minutes and 15 seconds gives 2 * 60000 + 15 * 1000 = 135000 ms.
    ''' </summary>
    Const mcOneMinutes = 60 * 1000

    Public Comm As New SerialPort
    ''' <summary>
    ''' Each Minute/Second pair sets how long a condition must last before its alert. If both values
    ''' are 0, that check is skipped. The total must be positive, because a negative Interval makes
    ''' the assignment throw.
    ''' </summary>
    Public LeaveMinute As Integer
    Public LeaveSecond As Integer
    Public StayMinute As Integer
    Public StaySecond As Integer
    ''' <summary>
    ''' The Over values are inclusive upper limits (reading &gt;= value) and the Under values are
    ''' inclusive lower limits (reading &lt;= value). Only readings strictly between the two count
    ''' as normal for the one-minute return check.
    ''' </summary>
    Public BreathOverValue As Integer
    Public BreathOverMinute As Integer
    Public BreathOverSecond As Integer
    Public BreathUnderValue As Integer
    Public BreathUnderMinute As Integer
    Public BreathUnderSecond As Integer
    Public HeartOverValue As Integer
    Public HeartOverMinute As Integer
    Public HeartOverSecond As Integer
    Public HeartUnderValue As Integer
    Public HeartUnderMinute As Integer
    Public HeartUnderSecond As Integer

    ''' <summary>
    ''' Poll timer, 1000 ms. Each tick sends "0" to start a new read cycle, unless a reply is being
    ''' handled.
    ''' </summary>
    Private mmReadDataTimer As System.Timers.Timer
    ''' <summary>
    ''' The last command sent. It decides how the next reply is read. An empty value means no
    ''' exchange is pending, so any reply matches no case and is ignored.
    ''' </summary>
    Private mmSendCommand As String
    ''' <summary>
    ''' True while OnDataReceived runs, and after CommStop. OnReadDataTimer skips its tick while it
    ''' is set.
    ''' </summary>
    Private mmDoReceive As Boolean
    ''' <summary>
    ''' Set when the leave alert fires and cleared by the stay alert or CancelAlert. While it is
    ''' set, the heart and breath timers cannot start and the stay timer may.
    ''' </summary>
    Private mmDoAlert As Boolean
    ''' <summary>
    ''' One-shot condition timers. Each is started only while its condition holds on every frame. A
    ''' single frame outside the condition stops it, so the next start counts the full interval
    ''' again.
    ''' </summary>
    Private mmLeaveTimer As System.Timers.Timer
    Private mmStayTimer As System.Timers.Timer
    Private mmHeartOverTimer As System.Timers.Timer
    Private mmHeartUnderTimer As System.Timers.Timer
    Private mmBreathOverTimer As System.Timers.Timer
    Private mmBreathUnderTimer As System.Timers.Timer
    ''' <summary>
    ''' One-minute timers that clear a raised heart or breath alert once readings have stayed in the
    ''' normal band for that long.
    ''' </summary>
    Private mmReturnHeartAlertTimer As System.Timers.Timer
    Private mmReturnBreathAlertTimer As System.Timers.Timer
    ''' <summary>
    ''' Reply timeout. It is started by Initialize, DoLearning and DoReadData and stopped by any
    ''' received data. Poll ticks do not restart it, so after the first reply, lost contact during
    ''' polling is caught by mmSendCounter instead.
    ''' </summary>
    Private mmSendCommandTimer As System.Timers.Timer
    ''' <summary>
    ''' Consecutive poll ticks with no received data. Every DataReceived resets it to 0.
    ''' </summary>
    Private mmSendCounter As Integer
    ''' <summary>
    ''' Window of 50000 ms (50 s) for reopening the port after it was refused. If the window ends
    ''' first, polling stops and ReconnectedTimeout is raised.
    ''' </summary>
    Private mmReconnectTimer As System.Timers.Timer
    ''' <summary>
    ''' Set by an over/under alert for that vital sign and cleared by its return timer or Cancel
    ''' method. While one is set, neither timer for that sign can start, so it alerts only once
    ''' until cleared.
    ''' </summary>
    Private mmDoAlertHeart As Boolean
    Private mmDoAlertBreath As Boolean

    ''' <summary>
    ''' DataReceived and Timers.Elapsed both run on background threads, so handlers of these events
    ''' must marshal to the UI thread before touching controls.
    ''' </summary>
    Public Delegate Sub SendCommandTimeoutEventHandler(ByVal sender As Object, ByVal dummy As String)
    Public Event SendCommandTimeout As SendCommandTimeoutEventHandler
    Friend Delegate Sub ReceivedDataEventHandler(ByVal sender As Object, ByVal e As ReceivedDataEventArgs)
    Friend Event ReceivedData As ReceivedDataEventHandler
    Public Delegate Sub LearnedEventHandler(ByVal sender As Object, ByVal result As Boolean)
    Public Event Learned As LearnedEventHandler
    Friend Delegate Sub AlertedEventHandler(ByVal sender As Object, ByVal e As AlertedEventArgs)
    Friend Event Alerted As AlertedEventHandler
    Public Delegate Sub InitializedEventHandler(ByVal sender As Object, ByVal result As Boolean)
    Public Event Initialized As InitializedEventHandler
    Public Delegate Sub ReconnectedTimeoutEventHandler(ByVal sender As Object, ByVal dummy As String)
    Public Event ReconnectedTimeout As ReconnectedTimeoutEventHandler

    ''' <summary>
    ''' Wires every handler once. The timers are created stopped, and each gets its interval just
    ''' before it is started.
    ''' </summary>
    Public Sub New()
        AddHandler Comm.DataReceived, AddressOf OnDataReceived

        mmSendCommandTimer = New System.Timers.Timer()
        AddHandler mmSendCommandTimer.Elapsed, AddressOf OnSendCommandTimer

        mmReadDataTimer = New System.Timers.Timer(1000)
        AddHandler mmReadDataTimer.Elapsed, AddressOf OnReadDataTimer

        mmLeaveTimer = New System.Timers.Timer()
        AddHandler mmLeaveTimer.Elapsed, AddressOf OnLeaveTimer

        mmStayTimer = New System.Timers.Timer()
        AddHandler mmStayTimer.Elapsed, AddressOf OnStayTimer

        mmHeartOverTimer = New System.Timers.Timer()
        AddHandler mmHeartOverTimer.Elapsed, AddressOf OnHeartOverTimer

        mmHeartUnderTimer = New System.Timers.Timer()
        AddHandler mmHeartUnderTimer.Elapsed, AddressOf OnHeartUnderTimer

        mmBreathOverTimer = New System.Timers.Timer()
        AddHandler mmBreathOverTimer.Elapsed, AddressOf OnBreathOverTimer

        mmBreathUnderTimer = New System.Timers.Timer()
        AddHandler mmBreathUnderTimer.Elapsed, AddressOf OnBreathUnderTimer

        mmReturnHeartAlertTimer = New System.Timers.Timer()
        AddHandler mmReturnHeartAlertTimer.Elapsed, AddressOf OnReturnHeartAlertTimer

        mmReturnBreathAlertTimer = New System.Timers.Timer()
        AddHandler mmReturnBreathAlertTimer.Elapsed, AddressOf OnReturnBreathAlertTimer

        mmReconnectTimer = New System.Timers.Timer(50000)
        AddHandler mmReconnectTimer.Elapsed, AddressOf OnReconnectTimer
    End Sub

    ''' <summary>
    ''' The port name and baud rate are set only when the port is closed, because an open port keeps
    ''' its settings. The flags and counter are reset before Initialize, so alerts left over from a
    ''' previous session cannot block new timers.
    ''' </summary>
    Public Sub CommStart(ByVal PortName As String)
        Try
            If Comm.IsOpen = False Then
                Comm.PortName = PortName
                Comm.BaudRate = 57600
                Comm.Open()
            End If
            mmDoReceive = False
            mmDoAlert = False
            mmDoAlertHeart = False
            mmDoAlertBreath = False
            mmSendCounter = 0
            mmSendCommandTimer.Interval = mcNornalInterval
            ' Starts the I0 → W handshake. Its result arrives later through the Initialized event.
            Initialize()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Setting mmDoReceive before the poll timer stops makes any tick that is already in flight
    ''' exit without writing to a port that is about to close.
    ''' </summary>
    Public Sub CommStop()
        Try
            mmDoAlert = True
            mmDoAlertHeart = False
            mmDoAlertBreath = False
            mmSendCommandTimer.Stop()
            mmLeaveTimer.Stop()
            mmStayTimer.Stop()
            mmHeartOverTimer.Stop()
            mmHeartUnderTimer.Stop()
            mmBreathOverTimer.Stop()
            mmBreathUnderTimer.Stop()
            mmReturnHeartAlertTimer.Stop()
            mmReturnBreathAlertTimer.Stop()
            mmReconnectTimer.Stop()
            mmDoReceive = True
            mmReadDataTimer.Stop()
            If Comm.IsOpen = True Then
                Comm.Close()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' One exchange cycle: "0" is sent, the reply "1" leads to "4", and the device answers with a
    ''' 31-character status frame. The poll timer repeats this about once a second.
    ''' </summary>
    Public Sub DoReadData()
        Try
            mmSendCommand = "R0"
            Comm.Write("0")
            mmSendCounter = 0
            mmReadDataTimer.Start()
            mmSendCommandTimer.Start()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Learning runs as three steps, L0 → G → S. Each step needs the reply "1" to go on, and the
    ''' outcome is reported only through the Learned event.
    ''' </summary>
    Public Sub DoLearning()
        Try
            mmSendCommand = "L0"
            Comm.Write("0")
            mmSendCommandTimer.Start()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Handshake: "0" is sent, and the reply "1" leads to "W". A second "1" finishes the handshake,
    ''' and Initialized(True) is raised. Any other reply at either step gives Initialized(False).
    ''' </summary>
    Public Sub Initialize()
        Try
            mmSendCommand = "I0"
            Comm.Write("0")
            mmSendCommandTimer.Start()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub OnDataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        ' Any incoming data counts as a sign of life. It cancels the reply timeout and resets the
        ' missed-poll count, even if the content is rejected below.
        mmSendCommandTimer.Stop()
        mmSendCounter = 0
        mmDoReceive = True
        Try
            ' If no bytes are waiting, recvData stays Nothing. The Length check below then throws
            ' NullReferenceException, which is caught and ignored, so the event only resets the
            ' timeout and counter.
            Dim recvData As String = Nothing
            ' Reads until the input buffer is empty, so a reply that arrives in several pieces is
            ' joined. If a frame arrives in two bursts with a gap, for example 20 characters and
            ' then 11, each event sees a partial string, and both are dropped by the length check.
            While (Not Comm.BytesToRead = 0)
                recvData = recvData & Comm.ReadExisting()
                Application.DoEvents()
            End While
            Select Case mmSendCommand
                Case "I0"
                    If recvData.Length = 1 And recvData = "1" Then
                        mmSendCommand = "W"
                        Comm.Write("W")
                    Else
                        RaiseEvent Initialized(sender, False)
                    End If
                Case "W"
                    If recvData.Length = 1 And recvData = "1" Then
                        mmSendCommand = ""
                        ' The handshake is finished. mmSendCommand is emptied first, so a reply to
                        ' "000" matches no case.
                        Comm.Write("000")
                        RaiseEvent Initialized(sender, True)
                    Else
                        RaiseEvent Initialized(sender, False)
                    End If
                Case "R0"
                    ' A rejected reply repeats the "0" request directly, so the device is asked
                    ' again without waiting for the next poll tick.
                    If recvData.Length = 1 And recvData = "1" Then
                        mmSendCommand = "4"
                        Comm.Write("4")
                    Else
                        mmSendCommand = "R0"
                        Comm.Write("0")
                    End If
                Case "4"
                    ' The frame layout is status digit, then three heart digits, then three breath
                    ' digits. For example, "1072018…" gives status 1, heart 72 and breath 18, and
                    ' the remaining 24 characters are unused. Frames of any other length leave
                    ' every timer untouched. A non-numeric field makes CInt throw
                    ' InvalidCastException, which is caught silently.
                    If recvData.Length = 31 Then
                        Dim recvStatus As Integer
                        Dim recvHeart As Integer
                        Dim recvBreath As Integer
                        recvStatus = CInt(recvData.Substring(0, 1))
                        recvHeart = CInt(recvData.Substring(1, 3))
                        recvBreath = CInt(recvData.Substring(4, 3))
                        ' Leave check: status 0 starts the countdown only when no leave alert is
                        ' active. For example, 1 minute 30 seconds gives a 90000 ms interval. Any
                        ' nonzero status stops the countdown.
                        If LeaveMinute <> 0 Or LeaveSecond <> 0 Then
                            If recvStatus = 0 Then
                                If mmDoAlert = False Then
                                    If mmLeaveTimer.Enabled = False Then
                                        mmLeaveTimer.Interval = LeaveMinute * mcOneMinutes + LeaveSecond * 1000
                                        mmLeaveTimer.Start()
                                    End If
                                Else
                                    If mmLeaveTimer.Enabled = True Then
                                        mmLeaveTimer.Stop()
                                    End If
                                End If
                            Else
                                If mmLeaveTimer.Enabled = True Then
                                    mmLeaveTimer.Stop()
                                End If
                            End If
                        End If
                        ' Stay check, the reverse of leave: after a leave alert, status must stay
                        ' nonzero for the stay time before the alert is cleared. Status 0 resets
                        ' the countdown.
                        If StayMinute <> 0 Or StaySecond <> 0 Then
                            If recvStatus = 0 Then
                                If mmStayTimer.Enabled = True Then
                                    mmStayTimer.Stop()
                                End If
                            Else
                                If mmDoAlert = True Then
                                    If mmStayTimer.Enabled = False Then
                                        mmStayTimer.Interval = StayMinute * mcOneMinutes + StaySecond * 1000
                                        mmStayTimer.Start()
                                    End If
                                Else
                                    If mmStayTimer.Enabled = True Then
                                        mmStayTimer.Stop()
                                    End If
                                End If
                            End If
                        End If
                        ' Heart over: the countdown runs only while status is nonzero, no leave or
                        ' heart alert is active, and heart >= HeartOverValue. For example, with a
                        ' value of 120, readings of 120 and 130 keep it running, and 119 stops it.
                        If HeartOverMinute <> 0 Or HeartOverSecond <> 0 Then
                            If recvStatus = 0 Then
                                If mmHeartOverTimer.Enabled = True Then
                                    mmHeartOverTimer.Stop()
                                End If
                            Else
                                If mmDoAlert = False And mmDoAlertHeart = False And recvHeart >= HeartOverValue Then
                                    If mmHeartOverTimer.Enabled = False Then
                                        mmHeartOverTimer.Interval = HeartOverMinute * mcOneMinutes + HeartOverSecond * 1000
                                        mmHeartOverTimer.Start()
                                    End If
                                Else
                                    If mmHeartOverTimer.Enabled = True Then
                                        mmHeartOverTimer.Stop()
                                    End If
                                End If
                            End If
                        End If
                        ' Heart under mirrors heart over, using heart <= HeartUnderValue.
                        If HeartUnderMinute <> 0 Or HeartUnderSecond <> 0 Then
                            If recvStatus = 0 Then
                                If mmHeartUnderTimer.Enabled = True Then
                                    mmHeartUnderTimer.Stop()
                                End If
                            Else
                                If mmDoAlert = False And mmDoAlertHeart = False And recvHeart <= HeartUnderValue Then
                                    If mmHeartUnderTimer.Enabled = False Then
                                        mmHeartUnderTimer.Interval = HeartUnderMinute * mcOneMinutes + HeartUnderSecond * 1000
                                        mmHeartUnderTimer.Start()
                                    End If
                                Else
                                    If mmHeartUnderTimer.Enabled = True Then
                                        mmHeartUnderTimer.Stop()
                                    End If
                                End If
                            End If
                        End If
                        ' Breath over and under follow the same rules as heart, gated by
                        ' mmDoAlertBreath instead.
                        If BreathOverMinute <> 0 Or BreathOverSecond <> 0 Then
                            If recvStatus = 0 Then
                                If mmBreathOverTimer.Enabled = True Then
                                    mmBreathOverTimer.Stop()
                                End If
                            Else
                                If mmDoAlert = False And mmDoAlertBreath = False And recvBreath >= BreathOverValue Then
                                    If mmBreathOverTimer.Enabled = False Then
                                        mmBreathOverTimer.Interval = BreathOverMinute * mcOneMinutes + BreathOverSecond * 1000
                                        mmBreathOverTimer.Start()
                                    End If
                                Else
                                    If mmBreathOverTimer.Enabled = True Then
                                        mmBreathOverTimer.Stop()
                                    End If
                                End If
                            End If
                        End If
                        If BreathUnderMinute <> 0 Or BreathUnderSecond <> 0 Then
                            If recvStatus = 0 Then
                                If mmBreathUnderTimer.Enabled = True Then
                                    mmBreathUnderTimer.Stop()
                                End If
                            Else
                                If mmDoAlert = False And mmDoAlertBreath = False And recvBreath <= BreathUnderValue Then
                                    If mmBreathUnderTimer.Enabled = False Then
                                        mmBreathUnderTimer.Interval = BreathUnderMinute * mcOneMinutes + BreathUnderSecond * 1000
                                        mmBreathUnderTimer.Start()
                                    End If
                                Else
                                    If mmBreathUnderTimer.Enabled = True Then
                                        mmBreathUnderTimer.Stop()
                                    End If
                                End If
                            End If
                        End If
                        ' The return check is not gated on status. With over 120 and under 40, a
                        ' full minute of frames with heart from 41 to 119 clears the alert. A
                        ' single reading of 120 or 40 stops the countdown, and it starts again
                        ' from one minute.
                        If mmDoAlertHeart = True Then
                            If recvHeart < HeartOverValue And recvHeart > HeartUnderValue Then
                                If mmReturnHeartAlertTimer.Enabled = False Then
                                    mmReturnHeartAlertTimer.Interval = 1 * mcOneMinutes
                                    mmReturnHeartAlertTimer.Start()
                                End If
                            Else
                                If mmReturnHeartAlertTimer.Enabled = True Then
                                    mmReturnHeartAlertTimer.Stop()
                                End If
                            End If
                        Else
                            If mmReturnHeartAlertTimer.Enabled = True Then
                                mmReturnHeartAlertTimer.Stop()
                            End If
                        End If
                        If mmDoAlertBreath = True Then
                            If recvBreath < BreathOverValue And recvBreath > BreathUnderValue Then
                                If mmReturnBreathAlertTimer.Enabled = False Then
                                    mmReturnBreathAlertTimer.Interval = 1 * mcOneMinutes
                                    mmReturnBreathAlertTimer.Start()
                                End If
                            Else
                                If mmReturnBreathAlertTimer.Enabled = True Then
                                    mmReturnBreathAlertTimer.Stop()
                                End If
                            End If
                        Else
                            If mmReturnBreathAlertTimer.Enabled = True Then
                                mmReturnBreathAlertTimer.Stop()
                            End If
                        End If
                        ' The reading is reported after the timers are updated, on every valid
                        ' 31-character frame, whatever the alert state.
                        Dim args As New ReceivedDataEventArgs
                        args.Status = recvStatus
                        args.Heart = recvHeart
                        args.Breath = recvBreath
                        RaiseEvent ReceivedData(sender, args)
                    End If
                ' The learning steps move forward only on an exact "1". Learned(False) ends the
                ' sequence without clearing mmSendCommand, so a late reply is still read as the
                ' same step.
                Case "L0"
                    If recvData.Length = 1 And recvData = "1" Then
                        mmSendCommand = "G"
                        Comm.Write("G")
                    Else
                        RaiseEvent Learned(sender, False)
                    End If
                Case "G"
                    If recvData.Length = 1 And recvData = "1" Then
                        mmSendCommand = "S"
                        Comm.Write("S")
                    Else
                        RaiseEvent Learned(sender, False)
                    End If
                Case "S"
                    If recvData.Length = 1 And recvData = "1" Then
                        RaiseEvent Learned(sender, True)
                    Else
                        RaiseEvent Learned(sender, False)
                    End If
            End Select
        Catch ex As InvalidCastException
        Catch ex As NullReferenceException
        Catch ex As Exception
            ' Other failures, such as a write error on a closed port, are rethrown from the serial
            ' event thread. Either way, the Finally below runs first.
            Throw ex
        Finally
            ' Cleared on every way out, so a poll tick arriving during handling is skipped, not
            ' queued.
            mmDoReceive = False
        End Try
    End Sub

    ''' <summary>
    ''' Each tick re-arms the read cycle. Six ticks in a row with no DataReceived (about 6 s)
    ''' trigger a close and reopen.
    ''' </summary>
    Private Sub OnReadDataTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        If mmDoReceive = True Then
            Exit Sub
        End If
        Try
            ' While the port is closed after a failed reopen, no write is made, but the count
            ' still rises, so a reopen is tried again every sixth tick.
            If Comm.IsOpen Then
                mmSendCommand = "R0"   '起動
                Comm.Write("0")
            End If
            mmSendCounter += 1
            If mmSendCounter > 5 Then
                mmSendCounter = 0
                If Comm.IsOpen Then
                    Comm.Close()
                End If
                ' The counter was already reset, so if Open throws, the next attempt comes six
                ' ticks later. At 1 s per tick, that is about eight attempts within the 50 s
                ' reconnect window.
                Comm.Open()
                ' 再オープンできたら再接続待ちを終える
                mmReconnectTimer.Stop()
            End If
        Catch ex As System.UnauthorizedAccessException
            ' The first refused reopen starts the 50 s window. Later refusals leave it running, so
            ' the window is not extended.
            If Not mmReconnectTimer.Enabled Then
                mmReconnectTimer.Start()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fires only if no data arrived within the interval after a command started it. It stops
    ''' itself, because the timer would otherwise repeat.
    ''' </summary>
    Private Sub OnSendCommandTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmSendCommandTimer.Stop()
            RaiseEvent SendCommandTimeout(Comm, "")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each alert handler calls Stop, because System.Timers.Timer repeats by default. Leave sets
    ''' mmDoAlert, which stops the heart and breath timers on the next frame and lets the stay timer
    ''' run.
    ''' </summary>
    Private Sub OnLeaveTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmDoAlert = True
            mmLeaveTimer.Stop()
            RaiseEvent Alerted(Comm, AlertedEventArgs.LeaveTimeOut)
        Catch ex As InvalidOperationException
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Clears the leave alert, so leave and the heart and breath checks can start again from the
    ''' next frame.
    ''' </summary>
    Private Sub OnStayTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmDoAlert = False
            mmStayTimer.Stop()
            RaiseEvent Alerted(Comm, AlertedEventArgs.StayTimeOut)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Raising the heart flag makes the next frame stop both heart timers and start the one-minute
    ''' return check once readings are normal.
    ''' </summary>
    Private Sub OnHeartOverTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmDoAlertHeart = True
            mmHeartOverTimer.Stop()
            RaiseEvent Alerted(Comm, AlertedEventArgs.HeartOverTimeOut)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub OnHeartUnderTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmDoAlertHeart = True
            mmHeartUnderTimer.Stop()
            RaiseEvent Alerted(Comm, AlertedEventArgs.HeartUnderTimeOut)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same as heart, for breathing.
    ''' </summary>
    Private Sub OnBreathOverTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmDoAlertBreath = True
            mmBreathOverTimer.Stop()
            RaiseEvent Alerted(Comm, AlertedEventArgs.BreathOverTimeOut)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub OnBreathUnderTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmDoAlertBreath = True
            mmBreathUnderTimer.Stop()
            RaiseEvent Alerted(Comm, AlertedEventArgs.BreathUnderTimeOut)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Clears the heart flag, so over and under checks can start again from the next frame.
    ''' </summary>
    Private Sub OnReturnHeartAlertTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmDoAlertHeart = False
            mmReturnHeartAlertTimer.Stop()
            RaiseEvent Alerted(Comm, AlertedEventArgs.ReturnHeartAlertTimeOut)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub OnReturnBreathAlertTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmDoAlertBreath = False
            mmReturnBreathAlertTimer.Stop()
            RaiseEvent Alerted(Comm, AlertedEventArgs.ReturnBreathAlertTimeOut)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The reconnect window ran out before a reopen succeeded. Polling stops here, and resuming
    ''' needs a new DoReadData or CommStart.
    ''' </summary>
    Private Sub OnReconnectTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmReconnectTimer.Stop()
            mmReadDataTimer.Stop()
            RaiseEvent ReconnectedTimeout(Comm, "")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Clears the leave state by hand, the same effect as the stay alert but without raising an
    ''' event.
    ''' </summary>
    Public Sub CancelAlert()
        Try
            mmDoAlert = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lets heart checks start again on the next frame. A running return timer is stopped then,
    ''' because the flag is no longer set.
    ''' </summary>
    Public Sub CancelAlertHeart()
        Try
            mmDoAlertHeart = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same as CancelAlertHeart, for the breath checks and the breath return timer.
    ''' </summary>
    Public Sub CancelAlertBreath()
        Try
            mmDoAlertBreath = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
