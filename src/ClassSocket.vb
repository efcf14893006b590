' Runs a TCP client on port 10001 that drives a small ASCII command exchange, turns its readings
' into status, heart and breath numbers, and raises timed alert events from them. The class
' handles its own Connected and OnDataRecived events through the Mine field. Connected starts the
' receiving thread and calls Initialize, and each reply is then matched against mmSendCommand,
' which records the step that the next reply belongs to. After DoReadData, a one-second timer
' restarts the read exchange, and each 31-byte reading starts or stops one-shot timers whose
' Elapsed handlers raise Alerted. Failed writes lead to reconnects to the stored address.
Imports System.Net.Sockets ' TcpClient、NetworkStreamを利用するため
Imports System.IO
Imports System.Timers

Public Class ClassSocket
    Private Const mcBuffSize As Integer = 128
    ''' <summary>
    ''' Port used when reconnecting to the stored address after a failed write.
    ''' </summary>
    Private Const mcPort As Integer = 10001
    ''' <summary>
    ''' Milliseconds that Initialize and DoLearning wait for a reply before SendCommandTimeout is
    ''' raised.
    ''' </summary>
    Private Const mcNornalInterval As Integer = 5000
    ''' <summary>
    ''' Milliseconds per minute, used to turn the public minute settings into timer intervals.
    ''' </summary>
    Private Const mcOneMinutes As Integer = 60000

    ''' <summary>
    ''' Replaced by a new TcpClient on each reconnect, so ns has to be fetched again afterwards,
    ''' which Mine_Connected does.
    ''' </summary>
    Public Comm As New TcpClient()

    ''' <summary>
    ''' Alert settings read on every data reply. A minute and second pair that are both zero turns
    ''' that detector off, and the Value fields are the thresholds compared with the received heart
    ''' or breath numbers.
    ''' </summary>
    Public LeaveMinute As Integer
    Public LeaveSecond As Integer
    Public StayMinute As Integer
    Public StaySecond As Integer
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
    ''' Stream taken from Comm in Mine_Connected, and every command byte is written through it.
    ''' </summary>
    Public ns As NetworkStream

    ''' <summary>
    ''' Fires every 1000 ms once DoReadData starts it, and each tick begins a new read exchange.
    ''' </summary>
    Private mmReadDataTimer As Timer
    ''' <summary>
    ''' Step of the exchange the next reply belongs to. Mine_OnDataRecived chooses its branch by
    ''' this value and moves it on.
    ''' </summary>
    Private mmSendCommand As String
    ''' <summary>
    ''' True makes OnReadDataTimer skip its send. CommStop sets it and DoReadData clears it.
    ''' </summary>
    Private mmDoReceive As Boolean
    ''' <summary>
    ''' Switches between the leave phase (False) and the stay phase (True). While it is True, no
    ''' heart or breath timer can start.
    ''' </summary>
    Private mmDoAlert As Boolean

    Private mmLeaveTimer As Timer
    Private mmStayTimer As Timer
    Private mmBreathOverTimer As Timer
    Private mmBreathUnderTimer As Timer
    Private mmHeartOverTimer As Timer
    Private mmHeartUnderTimer As Timer
    Private mmReturnHeartAlertTimer As Timer
    Private mmReturnBreathAlertTimer As Timer
    Private mmSendCommandTimer As Timer
    ''' <summary>
    ''' Receiving thread. A started Thread cannot be started again, so Mine_Connected replaces it on
    ''' each later connect.
    ''' </summary>
    Public DataReceive As New System.Threading.Thread(AddressOf DoReceiving)
    Private mmIPAddress As String
    ''' <summary>
    ''' Counts ObjectDisposedException failures in OnReadDataTimer. Any reply and DoReadData reset
    ''' it to 0.
    ''' </summary>
    Private mmSendCounter As Integer
    ''' <summary>
    ''' Waits 30 s after a reconnect fails. If no reconnect has stopped it by then, it raises
    ''' ReconnectedTimeout.
    ''' </summary>
    Private mmReconnectTimer As Timer
    ''' <summary>
    ''' Set when a heart over or under timer fires, and cleared by the heart return timer or
    ''' CancelAlertHeart. mmDoAlertBreath works the same way for breath.
    ''' </summary>
    Private mmDoAlertHeart As Boolean
    Private mmDoAlertBreath As Boolean

    Friend Event ReceivedData(ByVal sender As Object, ByVal e As ReceivedDataEventArgs)
    Public Event Learned(ByVal sender As Object, ByVal result As Boolean)
    Friend Event Alerted(ByVal sender As Object, ByVal e As AlertedEventArgs)
    Private Event Connected()
    Public Event SendCommandTimeout(ByVal sender As Object, ByVal ipaddress As String)
    ''' <summary>
    ''' Refers to the instance itself (set in New), so the class can use Handles clauses for its own
    ''' private events Connected and OnDataRecived.
    ''' </summary>
    Private WithEvents Mine As ClassSocket
    Public Event Initialized(ByVal sender As Object, ByVal result As Boolean)
    Private Event OnDataRecived(ByVal sender As Object, ByVal data() As Byte)
    Public Event ReconnectedTimeout(ByVal sender As Object, ByVal ipaddress As String)

    ''' <summary>
    ''' Creates all timers and wires their Elapsed handlers. None is started here, and Elapsed runs
    ''' on thread-pool threads.
    ''' </summary>
    Public Sub New()
        mmSendCommandTimer = New Timer(mcNornalInterval)
        AddHandler mmSendCommandTimer.Elapsed, AddressOf OnSendCommandTimer

        mmReadDataTimer = New Timer(1000)
        AddHandler mmReadDataTimer.Elapsed, AddressOf OnReadDataTimer

        Mine = Me

        ' The alert timers start with no interval. Each is given its interval just before Start,
        ' when a data reply needs it.
        mmLeaveTimer = New Timer()
        AddHandler mmLeaveTimer.Elapsed, AddressOf OnLeaveTimer

        mmStayTimer = New Timer()
        AddHandler mmStayTimer.Elapsed, AddressOf OnStayTimer

        mmHeartOverTimer = New Timer()
        AddHandler mmHeartOverTimer.Elapsed, AddressOf OnHeartOverTimer

        mmHeartUnderTimer = New Timer()
        AddHandler mmHeartUnderTimer.Elapsed, AddressOf OnHeartUnderTimer

        mmBreathOverTimer = New Timer()
        AddHandler mmBreathOverTimer.Elapsed, AddressOf OnBreathOverTimer

        mmBreathUnderTimer = New Timer()
        AddHandler mmBreathUnderTimer.Elapsed, AddressOf OnBreathUnderTimer

        mmReturnHeartAlertTimer = New Timer()
        AddHandler mmReturnHeartAlertTimer.Elapsed, AddressOf OnReturnHeartAlertTimer

        mmReturnBreathAlertTimer = New Timer()
        AddHandler mmReturnBreathAlertTimer.Elapsed, AddressOf OnReturnBreathAlertTimer

        mmReconnectTimer = New Timer(30000)
        AddHandler mmReconnectTimer.Elapsed, AddressOf OnReconnectTimer

    End Sub

    ''' <summary>
    ''' Connect does the work: it keeps the address for reconnecting and raises Connected, whose
    ''' handler starts receiving and initializing, or SendCommandTimeout when nothing answers.
    ''' </summary>
    Public Sub CommStart(ByVal IPAddress As String)
        Connect(Net.IPAddress.Parse(IPAddress))
    End Sub

    ''' <summary>
    ''' Runs on each Connected, both the first one and each reconnect from OnReadDataTimer.
    ''' </summary>
    Private Sub Mine_Connected() Handles Mine.Connected
        Try
            ns = Comm.GetStream()

            ' An unstarted thread is started. Any other state means an earlier connect used it, so
            ' it is aborted and a new thread running DoReceiving takes its place.
            If DataReceive.ThreadState = System.Threading.ThreadState.Unstarted Then
                DataReceive.Start()
            Else
                DataReceive.Abort()
                DataReceive = Nothing

                DataReceive = New System.Threading.Thread(AddressOf DoReceiving)
                DataReceive.Start()
            End If

            ' Resets the reply wait to 5000 ms before Initialize starts that timer.
            mmSendCommandTimer.Interval = mcNornalInterval
            ' A reconnect that succeeds ends the reconnect wait, and polling rests until
            ' initializing is done and DoReadData starts it again.
            mmReconnectTimer.Stop()
            mmReadDataTimer.Stop()

            ' Starts the initialize exchange. Its outcome arrives later through the Initialized
            ' event.
            Initialize()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Stops reading and every timer, then closes the client. After this, ns belongs to a closed
    ''' client until the next connect.
    ''' </summary>
    Public Sub CommStop()
        Try
            ' A reply handled on the receiving thread itself may stop the link; that thread is not
            ' aborted then, and its loop ends when the client closes below.
            If DataReceive IsNot System.Threading.Thread.CurrentThread Then DataReceive.Abort()

            ' Puts the flags into a state where no heart or breath timer can start. DoReadData
            ' resets all three.
            mmDoAlert = True
            mmDoAlertHeart = False
            mmDoAlertBreath = False

            mmLeaveTimer.Stop()

            mmStayTimer.Stop()

            mmHeartOverTimer.Stop()

            mmHeartUnderTimer.Stop()

            mmBreathOverTimer.Stop()

            mmBreathUnderTimer.Stop()

            mmReturnHeartAlertTimer.Stop()

            mmReturnBreathAlertTimer.Stop()

            mmReconnectTimer.Stop()

            ' Keeps an already queued read tick from writing.
            mmDoReceive = True

            mmReadDataTimer.Stop()

            Comm.Close()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Start method for every DataReceive thread.
    ''' </summary>
    Private Sub DoReceiving()
        Receiver()
    End Sub

    ''' <summary>
    ''' Resets the alert flags and failure count, sends the first read byte, and starts one-second
    ''' polling. Replies come back through Mine_OnDataRecived under the R0 step, and this exchange
    ''' has no reply timeout.
    ''' </summary>
    Public Sub DoReadData()
        Try
            mmDoReceive = False
            mmDoAlert = False
            mmDoAlertHeart = False
            mmDoAlertBreath = False

            mmSendCounter = 0

            Dim buff As Byte()
            Dim terminateCode As Char
            Dim charEncoder As System.Text.Encoding

            charEncoder = System.Text.Encoding.ASCII
            ' Only the ASCII "0" is written. The two-letter value is kept just to select the reply
            ' branch.
            mmSendCommand = "R0"
            terminateCode = "0"
            buff = charEncoder.GetBytes(terminateCode)
            ns.Write(buff, 0, buff.Length)

            mmReadDataTimer.Start()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Starts the L0, G, S learning exchange, whose result arrives through the Learned event. The 5
    ''' s reply timer runs until any reply stops it.
    ''' </summary>
    Public Sub DoLearning()
        Try
            Dim buff As Byte()
            Dim terminateCode As Char
            Dim charEncoder As System.Text.Encoding

            charEncoder = System.Text.Encoding.ASCII
            mmSendCommand = "L0"
            terminateCode = "0"
            buff = charEncoder.GetBytes(terminateCode)
            ns.Write(buff, 0, buff.Length)

            mmSendCommandTimer.Start()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Starts the I0, W exchange, whose result arrives through the Initialized event. The 5 s reply
    ''' timer runs until any reply stops it.
    ''' </summary>
    Public Sub Initialize()
        Try
            Dim buff As Byte()
            Dim terminateCode As Char
            Dim charEncoder As System.Text.Encoding

            charEncoder = System.Text.Encoding.ASCII
            mmSendCommand = "I0"
            terminateCode = "0"
            buff = charEncoder.GetBytes(terminateCode)
            ns.Write(buff, 0, buff.Length)

            mmSendCommandTimer.Start()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Each tick sets the step back to R0 and writes "0", so the ack-then-"4" cycle repeats about
    ''' once a second. An IOException reconnects at once. An ObjectDisposedException reconnects only
    ''' after repeated failures, and other exceptions are ignored.
    ''' </summary>
    Private Sub OnReadDataTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        If mmDoReceive Then
            Exit Sub
        End If

        Try
            mmSendCommand = "R0"
            Dim terminateCode As Char
            Dim charEncoder As System.Text.Encoding

            charEncoder = System.Text.Encoding.ASCII
            terminateCode = "0"
            Dim buff As Byte()
            buff = charEncoder.GetBytes(terminateCode)
            ns.Write(buff, 0, buff.Length)

        Catch ex As IOException
            'Do reconnect
            Try
                ' A reconnect that succeeds goes through Mine_Connected, which re-initializes
                ' instead of polling. A failed attempt is ignored here, and the next tick tries
                ' again.
                Comm.Close()
                Comm = Nothing
                Comm = New TcpClient()
                Comm.Connect(mmIPAddress, mcPort)
                RaiseEvent Connected()
            Catch ex2 As Exception

            End Try

        Catch ex As ObjectDisposedException
            'Do reconnect

            mmSendCounter = mmSendCounter + 1

            ' Reconnects on the sixth failure in a row, when the count passes 5. If that connect
            ' fails, the 30 s reconnect wait starts once, and the Enabled check keeps later
            ' failures from restarting it.
            If mmSendCounter > 5 Then
                mmSendCounter = 0
                Comm.Close()
                Comm = Nothing
                Comm = New TcpClient()
                Try
                    Comm.Connect(mmIPAddress, mcPort)
                    RaiseEvent Connected()
                Catch ex2 As Exception
                    If Not mmReconnectTimer.Enabled Then
                        mmReconnectTimer.Start()
                    End If
                End Try
            End If

        Catch ex As Exception

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Fires only if 5 s pass with no reply after Initialize or DoLearning, because any reply stops
    ''' this timer. The sender passed on is the TcpClient, not this object.
    ''' </summary>
    Private Sub OnSendCommandTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmSendCommandTimer.Stop()
            RaiseEvent SendCommandTimeout(Comm, mmIPAddress)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Stopping makes the one-shot alert. Setting mmDoAlert moves detection into the stay phase and
    ''' blocks heart and breath timers. An InvalidOperationException is swallowed instead of
    ''' rethrown.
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
    ''' Ends the stay phase by clearing mmDoAlert, so leave detection and heart or breath checks can
    ''' start again.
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
    ''' The over and under handlers for heart and breath follow one pattern: stop the timer, set the
    ''' matching flag so that no more timers of that kind start, and raise the matching Alerted
    ''' value.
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
    ''' Clears the heart flag after readings stayed in range for a full minute, so the heart timers
    ''' can start again. The breath version below does the same for breath.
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
    ''' Stops polling as well, so no more reconnect attempts come from read ticks after this timeout
    ''' is raised.
    ''' </summary>
    Private Sub OnReconnectTimer(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            mmReconnectTimer.Stop()

            mmReadDataTimer.Stop()

            RaiseEvent ReconnectedTimeout(Comm, mmIPAddress)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Clearing mmDoAlert returns detection to the leave phase and lets heart and breath timers
    ''' start again. The two methods below clear the heart and breath flags the same way.
    ''' </summary>
    Public Sub CancelAlert()
        Try
            mmDoAlert = False

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub CancelAlertHeart()
        Try
            mmDoAlertHeart = False

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub CancelAlertBreath()
        Try
            mmDoAlertBreath = False

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Handles every reply. Any reply stops the command reply timer and resets the failure count.
    ''' The value of mmSendCommand then decides what the bytes mean and which byte is sent next.
    ''' </summary>
    Private Sub Mine_OnDataRecived(ByVal sender As Object, ByVal data() As Byte) Handles Mine.OnDataRecived
        Dim charEncoder As System.Text.Encoding
        Dim bufReturnData As Byte()

        charEncoder = System.Text.Encoding.ASCII

        Dim strData As String

        Dim recvHeart As Integer
        Dim recvBreath As Integer
        Dim recvStatus As Integer

        Dim receivedDataEventArgs As ReceivedDataEventArgs

        Try
            mmSendCommandTimer.Stop()
            mmSendCounter = 0
            Select Case mmSendCommand
                Case "I0"
                    ' Only a single ASCII "1" counts as an ack. Any other reply ends the exchange
                    ' with a failed result.
                    If data.Length = 1 And data(0) = &H31 Then
                        mmSendCommand = "W"
                        bufReturnData = charEncoder.GetBytes("W")
                        ns.Write(bufReturnData, 0, bufReturnData.Length)
                        Exit Sub
                    Else
                        RaiseEvent Initialized(sender, False)
                        Exit Sub
                    End If

                Case "W"
                    If data.Length = 1 And data(0) = &H31 Then
                        mmSendCommand = ""

                        ' After the last ack, the step becomes empty, so later replies match no
                        ' branch until a new command is sent.
                        bufReturnData = charEncoder.GetBytes("000")
                        ns.Write(bufReturnData, 0, bufReturnData.Length)

                        RaiseEvent Initialized(sender, True)
                        Exit Sub
                    Else
                        RaiseEvent Initialized(sender, False)
                        Exit Sub
                    End If
                ' An ack leads to "4", which asks for a reading. Without an ack, "0" is sent again
                ' and the step stays R0, so this retry goes on until an ack arrives.
                Case "R0"
                    If data.Length = 1 And data(0) = &H31 Then
                        mmSendCommand = "4"

                        bufReturnData = charEncoder.GetBytes("4")
                        ns.Write(bufReturnData, 0, bufReturnData.Length)
                        Exit Sub
                    Else
                        'no learn data
                        mmSendCommand = "R0"
                        bufReturnData = charEncoder.GetBytes("0")
                        ns.Write(bufReturnData, 0, bufReturnData.Length)
                        Exit Sub
                    End If
                ' The step stays "4" after a reading, so any further reply is also parsed as data
                ' until the next read tick sets R0.
                Case "4"
                    strData = charEncoder.GetString(data)

                    ' Only 31-byte replies are parsed, and other lengths are ignored. Character 0
                    ' is the status, 1 to 3 the heart value and 4 to 6 the breath value, so
                    ' "0072018..." gives status 0, heart 72 and breath 18. A field that is not
                    ' numeric makes the conversion throw, and the catch rethrows it.
                    If data.Length() = 31 Then
                        recvStatus = CType(strData.Substring(0, 1), Integer)
                        recvHeart = CType(strData.Substring(1, 3), Integer)
                        recvBreath = CType(strData.Substring(4, 3), Integer)

                        ' The leave timer runs only while status is 0 and mmDoAlert is False. It
                        ' starts only when it is not already running, so each reading does not
                        ' restart the countdown, and a reading that breaks the condition stops it.
                        ' The condition must therefore hold for the whole interval.
                        If LeaveMinute <> 0 Or LeaveSecond <> 0 Then
                            'Leave detect
                            If recvStatus = 0 Then
                                If Not mmDoAlert Then

                                    If Not mmLeaveTimer.Enabled Then
                                        ' For example, LeaveMinute 2 and LeaveSecond 30 give 2 *
                                        ' 60000 + 30 * 1000 = 150000 ms.
                                        mmLeaveTimer.Interval = LeaveMinute * mcOneMinutes + LeaveSecond * 1000
                                        mmLeaveTimer.Start()
                                    End If
                                Else

                                    If mmLeaveTimer.Enabled Then
                                        mmLeaveTimer.Stop()
                                    End If
                                End If
                            Else
                                If mmLeaveTimer.Enabled Then
                                    mmLeaveTimer.Stop()
                                End If
                            End If
                        End If
                        ' This mirrors the leave check. The stay timer runs only while status is
                        ' not 0 and mmDoAlert is True, which is the phase after a leave alert.
                        If StayMinute <> 0 Or StaySecond <> 0 Then

                            'Stay detect
                            If recvStatus = 0 Then
                                If mmStayTimer.Enabled Then
                                    mmStayTimer.Stop()
                                End If
                            Else
                                If mmDoAlert Then
                                    If Not mmStayTimer.Enabled Then
                                        mmStayTimer.Interval = StayMinute * mcOneMinutes + StaySecond * 1000
                                        mmStayTimer.Start()
                                    End If
                                Else
                                    If mmStayTimer.Enabled Then
                                        mmStayTimer.Stop()
                                    End If
                                End If
                            End If
                        End If

                        ' The heart-over timer needs status not 0, no phase alert, no heart alert,
                        ' and heart at or above HeartOverValue. A status of 0 stops it whatever
                        ' the other values are.
                        If HeartOverMinute <> 0 Or HeartOverSecond <> 0 Then
                            'heart too fast detect
                            If recvStatus = 0 Then
                                If mmHeartOverTimer.Enabled Then
                                    mmHeartOverTimer.Stop()
                                End If
                            Else
                                ' Either alert flag stops a running over timer, so a second heart
                                ' alert cannot start until the flag is cleared.
                                If Not mmDoAlert And Not mmDoAlertHeart Then

                                    If recvHeart >= HeartOverValue Then
                                        If Not mmHeartOverTimer.Enabled Then
                                            mmHeartOverTimer.Interval = HeartOverMinute * mcOneMinutes + HeartOverSecond * 1000
                                            mmHeartOverTimer.Start()
                                        End If

                                    Else
                                        If mmHeartOverTimer.Enabled Then
                                            mmHeartOverTimer.Stop()
                                        End If
                                    End If
                                Else
                                    If mmHeartOverTimer.Enabled Then
                                        mmHeartOverTimer.Stop()
                                    End If
                                End If
                            End If
                        End If

                        ' This mirrors the over check, using heart at or below HeartUnderValue.
                        If HeartUnderMinute <> 0 Or HeartUnderSecond <> 0 Then
                            'heart too slow detect
                            If recvStatus = 0 Then
                                If mmHeartUnderTimer.Enabled Then
                                    mmHeartUnderTimer.Stop()
                                End If
                            Else
                                If Not mmDoAlert And Not mmDoAlertHeart Then
                                    If recvHeart <= HeartUnderValue Then
                                        If Not mmHeartUnderTimer.Enabled Then
                                            mmHeartUnderTimer.Interval = HeartUnderMinute * mcOneMinutes + HeartUnderSecond * 1000
                                            mmHeartUnderTimer.Start()
                                        End If
                                    Else
                                        If mmHeartUnderTimer.Enabled Then
                                            mmHeartUnderTimer.Stop()
                                        End If
                                    End If
                                Else
                                    If mmHeartUnderTimer.Enabled Then
                                        mmHeartUnderTimer.Stop()
                                    End If
                                End If
                            End If
                        End If

                        ' The two breath checks follow the same pattern as the heart checks, using
                        ' recvBreath, the breath thresholds and mmDoAlertBreath.
                        If BreathOverMinute <> 0 Or BreathOverSecond <> 0 Then
                            'breath too deep detect
                            If recvStatus = 0 Then
                                If mmBreathOverTimer.Enabled Then
                                    mmBreathOverTimer.Stop()
                                End If
                            Else
                                If Not mmDoAlert And Not mmDoAlertBreath Then
                                    If recvBreath >= BreathOverValue Then
                                        If Not mmBreathOverTimer.Enabled Then
                                            mmBreathOverTimer.Interval = BreathOverMinute * mcOneMinutes + BreathOverSecond * 1000
                                            mmBreathOverTimer.Start()
                                        End If
                                    Else
                                        If mmBreathOverTimer.Enabled Then
                                            mmBreathOverTimer.Stop()
                                        End If
                                    End If
                                Else
                                    If mmBreathOverTimer.Enabled Then
                                        mmBreathOverTimer.Stop()
                                    End If
                                End If
                            End If
                        End If

                        If BreathUnderMinute <> 0 Or BreathUnderSecond <> 0 Then
                            'breath too shallow detect
                            If recvStatus = 0 Then
                                If mmBreathUnderTimer.Enabled Then
                                    mmBreathUnderTimer.Stop()
                                End If
                            Else
                                If Not mmDoAlert And Not mmDoAlertBreath Then
                                    If recvBreath <= BreathUnderValue Then
                                        If Not mmBreathUnderTimer.Enabled Then
                                            mmBreathUnderTimer.Interval = BreathUnderMinute * mcOneMinutes + BreathUnderSecond * 1000
                                            mmBreathUnderTimer.Start()
                                        End If
                                    Else
                                        If mmBreathUnderTimer.Enabled Then
                                            mmBreathUnderTimer.Stop()
                                        End If
                                    End If
                                Else
                                    If mmBreathUnderTimer.Enabled Then
                                        mmBreathUnderTimer.Stop()
                                    End If
                                End If
                            End If
                        End If

                        ' While a heart alert is active, a reading strictly between the two
                        ' thresholds keeps the 60000 ms return timer running. For example, with
                        ' under 40 and over 120, a reading of 80 keeps it running, and 120 or 40
                        ' stops it. Clearing the flag stops it as well.
                        If mmDoAlertHeart Then
                            If recvHeart < HeartOverValue And recvHeart > HeartUnderValue Then
                                If Not mmReturnHeartAlertTimer.Enabled Then
                                    mmReturnHeartAlertTimer.Interval = mcOneMinutes
                                    mmReturnHeartAlertTimer.Start()
                                End If
                            Else
                                If mmReturnHeartAlertTimer.Enabled Then
                                    mmReturnHeartAlertTimer.Stop()
                                End If
                            End If
                        Else
                            If mmReturnHeartAlertTimer.Enabled Then
                                mmReturnHeartAlertTimer.Stop()
                            End If
                        End If

                        ' Return check for breath, with the same strict range and one-minute wait
                        ' as heart.
                        If mmDoAlertBreath Then
                            If recvBreath < BreathOverValue And recvBreath > BreathUnderValue Then
                                If Not mmReturnBreathAlertTimer.Enabled Then
                                    mmReturnBreathAlertTimer.Interval = mcOneMinutes
                                    mmReturnBreathAlertTimer.Start()
                                End If
                            Else
                                If mmReturnBreathAlertTimer.Enabled Then
                                    mmReturnBreathAlertTimer.Stop()
                                End If
                            End If
                        Else
                            If mmReturnBreathAlertTimer.Enabled Then
                                mmReturnBreathAlertTimer.Stop()
                            End If
                        End If

                        ' Each parsed reading is passed on after all the timer updates, whether or
                        ' not a detector is configured.
                        receivedDataEventArgs = New ReceivedDataEventArgs()

                        receivedDataEventArgs.Status = recvStatus
                        receivedDataEventArgs.Heart = recvHeart
                        receivedDataEventArgs.Breath = recvBreath
                        RaiseEvent ReceivedData(sender, receivedDataEventArgs)
                        Exit Sub
                    Else
                        'no learn data
                        Exit Sub
                    End If
                ' Learning goes L0 to G to S. Each ack sends the next letter, and any other reply
                ' raises Learned(False).
                Case "L0"
                    If data.Length = 1 And data(0) = &H31 Then
                        mmSendCommand = "G"
                        bufReturnData = charEncoder.GetBytes("G")
                        ns.Write(bufReturnData, 0, bufReturnData.Length)
                        Exit Sub
                    Else
                        RaiseEvent Learned(sender, False)
                        Exit Sub
                    End If
                Case "G"
                    If data.Length = 1 And data(0) = &H31 Then
                        mmSendCommand = "S"
                        bufReturnData = charEncoder.GetBytes("S")
                        ns.Write(bufReturnData, 0, bufReturnData.Length)
                        Exit Sub
                    Else
                        RaiseEvent Learned(sender, False)
                        Exit Sub
                    End If
                ' A final ack raises Learned(True) and leaves the step at "S".
                Case "S"
                    If data.Length = 1 And data(0) = &H31 Then
                        RaiseEvent Learned(sender, True)
                    Else
                        RaiseEvent Learned(sender, False)
                        Exit Sub
                    End If

            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
End Class
