Imports NORVEVEL

''' <summary>ClassSocket against the sensor stand-in, driven as FormMain and FormLearn drive it.</summary>
Public Class ClassSocketTests

    ''' <summary>A watched link as FormMain starts it: reading begins once initializing succeeds.</summary>
    Private Class Link
        Implements IDisposable
        ''' <summary>
        ''' Public so that tests can attach extra handlers, such as ReconnectedTimeout, after
        ''' construction.
        ''' </summary>
        Public ReadOnly Socket As New ClassSocket
        ''' <summary>
        ''' Concurrent queues let the socket's handlers enqueue while the test thread reads counts
        ''' and contents in arrival order.
        ''' </summary>
        Public ReadOnly Initialized As New Concurrent.ConcurrentQueue(Of Boolean)
        Public ReadOnly Readings As New Concurrent.ConcurrentQueue(Of ReceivedDataEventArgs)
        Public ReadOnly Alerts As New Concurrent.ConcurrentQueue(Of AlertedEventArgs)

        Public Sub New(address As String, Optional limits As Action(Of ClassSocket) = Nothing)
            ' Limits are applied before handlers are attached and before CommStart, so they are in
            ' force from the first reading.
            If limits IsNot Nothing Then limits(Socket)
            AddHandler Socket.Initialized, Sub(s, ok)
                                               Initialized.Enqueue(ok)
                                               ' Reading starts only after a successful initialize.
                                               ' A failed one records False and reads nothing.
                                               If ok Then Socket.DoReadData()
                                           End Sub
            AddHandler Socket.ReceivedData, Sub(s, e) Readings.Enqueue(e)
            AddHandler Socket.Alerted, Sub(s, e) Alerts.Enqueue(e)
            ' Started last, after every handler is attached, so no early event goes unrecorded.
            Socket.CommStart(address)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Socket.CommStop()
        End Sub
    End Class

    ''' <summary>
    ''' Learning as FormLearn runs it: connect, receive, initialize, then learn. Nothing, had a
    ''' command timed out although the sensor answered.
    ''' </summary>
    Private Shared Function Learned(address As String, initializeFirst As Boolean) As Boolean?
        ' Stays Nothing until the Learned event fires.
        Dim result As Boolean? = Nothing
        Dim timedOut As Boolean = False
        Dim socket As New ClassSocket
        ' Learning follows only a successful initialize. After a failed one, result is set only if
        ' Learned is raised some other way.
        AddHandler socket.Initialized, Sub(s, ok) If ok Then socket.DoLearning()
        AddHandler socket.Learned, Sub(s, ok) result = ok
        AddHandler socket.SendCommandTimeout, Sub(s, a) timedOut = True
        ' Connects Comm directly, sets ns to its stream and starts DataReceive in place of
        ' CommStart, so no reading loop runs during learning.
        socket.Comm.Connect(address, 10001)
        socket.ns = socket.Comm.GetStream()
        socket.DataReceive.Start()
        ' Without initializeFirst, learning is sent on a connection that was never initialized.
        If initializeFirst Then socket.Initialize() Else socket.DoLearning()
        ' The return value is ignored. If nothing arrives within 10 s, result stays Nothing.
        Ui.WaitUntil(Function() result.HasValue, 10)
        socket.CommStop()
        ' A command timeout overrides any reported result with Nothing.
        Return If(timedOut, Nothing, result)
    End Function

    <Fact>
    Public Sub InitializingThenReadingDeliversTheSensorsValues()
        Using sensor As New SensorStandIn("127.0.0.7", "1,72,18", "1,75,19"), link As New Link("127.0.0.7")
            ' The second reading is awaited, which proves reading continues past the first poll.
            Assert.True(Ui.WaitUntil(Function() link.Readings.Any(Function(r) r.Heart = 75), 10))
            Dim last As ReceivedDataEventArgs = link.Readings.First(Function(r) r.Heart = 75)
            ' Field order follows the reading "1,75,19": status, heart, breath.
            Assert.Equal({1, 75, 19}, {last.Status, last.Heart, last.Breath})
            ' Exactly one Initialized event, and it reported success.
            Assert.Equal({True}, link.Initialized)
            ' Readings are queued in arrival order, so the first holds the first scripted heart
            ' rate.
            Assert.Equal(72, link.Readings.First.Heart)
        End Using
    End Sub

    <Fact>
    Public Sub LearningEndsLearnedTrue()
        Using sensor As New SensorStandIn("127.0.0.8")
            Assert.True(Learned("127.0.0.8", True))
        End Using
    End Sub

    <Fact>
    Public Sub ARefusingSensorFailsInitializingAndLearning()
        Using sensor As New SensorStandIn("127.0.0.9", "--refuse")
            Using link As New Link("127.0.0.9")
                ' Waits for the first Initialized event, then requires it to be the only one and
                ' False.
                Assert.True(Ui.WaitUntil(Function() link.Initialized.Count > 0, 10))
                Assert.Equal({False}, link.Initialized)
            End Using
            ' Assert.False also fails on Nothing, so a timed-out command fails the test as well.
            Assert.False(Learned("127.0.0.9", False))
        End Using
    End Sub

    <Fact>
    Public Sub ReadingGoesOnWhenTheSensorIsBackAfterAFailedReconnect()
        Dim timedOut As Boolean = False
        ' Kept out of a Using because it is replaced halfway. The Finally block disposes whichever
        ' sensor is current.
        Dim sensor As New SensorStandIn("127.0.0.13")
        Using link As New Link("127.0.0.13")
            AddHandler link.Socket.ReconnectedTimeout, Sub(s, a) timedOut = True
            Try
                Assert.True(Ui.WaitUntil(Function() link.Readings.Count > 0, 10))
                sensor.Dispose()
                ' Polls fail and reconnecting is refused twice, the second time starting the 30 s wait.
                Threading.Thread.Sleep(10000)
                ' A new sensor on the same address lets reconnecting succeed.
                sensor = New SensorStandIn("127.0.0.13")
                Dim count As Integer = link.Readings.Count
                ' Readings must resume within 15 s of the sensor coming back.
                Assert.True(Ui.WaitUntil(Function() link.Readings.Count > count, 15))
                ' Sleeps past the remainder of the 30 s wait. Readings must still grow afterwards,
                ' so that wait must not stop a link that has already recovered.
                Threading.Thread.Sleep(26000)
                count = link.Readings.Count
                Assert.True(Ui.WaitUntil(Function() link.Readings.Count > count, 5))
            Finally
                sensor.Dispose()
            End Try
        End Using
        ' ReconnectedTimeout must never have been raised during the whole test.
        Assert.False(timedOut)
    End Sub

    <Fact>
    Public Sub LeaveIsAlertedWhenTheBedStaysEmptyAndStayWhenTheResidentIsBack()
        ' Three empty readings keep the bed empty past LeaveSecond. The occupied reading that
        ' follows starts the stay timer.
        Using sensor As New SensorStandIn("127.0.0.10", "0,0,0", "0,0,0", "0,0,0", "1,70,16"),
              link As New Link("127.0.0.10", Sub(s)
                                                 s.LeaveSecond = 1
                                                 s.StaySecond = 1
                                             End Sub)
            Assert.True(Ui.WaitUntil(Function() link.Alerts.Count >= 2, 10))
            ' Alerts render through ToString. The order is checked, so leave must come before
            ' stay.
            Assert.Equal("LeaveTimeOut StayTimeOut", String.Join(" ", link.Alerts.Take(2)))
        End Using
    End Sub

    <Fact>
    Public Sub NoLeaveAlertWhenTheResidentReturnsInTime()
        ' Each empty reading is followed by an occupied one. With LeaveSecond at 2, the test
        ' expects each return to reset the leave timer before it runs out.
        Using sensor As New SensorStandIn("127.0.0.11", "0,70,16", "1,70,16", "0,70,16", "1,70,16", "0,70,16", "1,70,16"),
              link As New Link("127.0.0.11", Sub(s) s.LeaveSecond = 2)
            ' Waits until all six scripted readings are seen, allowing 12 s.
            Assert.True(Ui.WaitUntil(Function() link.Readings.Count >= 6, 12))
            Assert.Empty(link.Alerts)
        End Using
    End Sub

    <Fact>
    Public Sub RatesBeyondTheirLimitsAreAlerted()
        ' Heart 120 is above 100 and breath 5 is below 8. Heart stays above 40 and breath below
        ' 30, so exactly two alerts are expected.
        Using sensor As New SensorStandIn("127.0.0.12", "1,120,5"),
              link As New Link("127.0.0.12", Sub(s)
                                                 s.HeartOverValue = 100 : s.HeartOverSecond = 1
                                                 s.HeartUnderValue = 40 : s.HeartUnderSecond = 1
                                                 s.BreathOverValue = 30 : s.BreathOverSecond = 1
                                                 s.BreathUnderValue = 8 : s.BreathUnderSecond = 1
                                             End Sub)
            Assert.True(Ui.WaitUntil(Function() link.Alerts.Count >= 2, 10))
            ' The extra 1.5 s lets any wrongly raised third alert arrive before the check.
            Threading.Thread.Sleep(1500)
            ' Sorting by name makes the check independent of arrival order, and the two-name
            ' string rules out extras.
            Assert.Equal("BreathUnderTimeOut HeartOverTimeOut", String.Join(" ", link.Alerts.OrderBy(Function(a) a.ToString)))
        End Using
    End Sub
End Class
