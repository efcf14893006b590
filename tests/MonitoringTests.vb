Imports NORVEVEL

''' <summary>Watching network sensors from the monitoring grid, and learning, against the sensor stand-in.</summary>
Public Class MonitoringTests

    ''' <summary>
    ''' Goes through Ui.ReadFile, which returns an empty string when the file is absent, so a log
    ''' that was never written makes the Contains checks below fail instead of throwing.
    ''' </summary>
    Private Shared Function LogOf(name As String) As String
        Return Ui.ReadFile(IO.Path.Combine("Log", name))
    End Function

    <Fact>
    Public Sub WatchingANetworkSensorShowsAndLogsItsReadings()
        ' The name is built from sensor 1's fields in the Sensor.inf that Ui.Main writes: "S-" and
        ' the id, then room 101, name, sex and age 85, joined by underscores.
        Dim logName As String = "S-1_101_山田花子_女性_85.log"
        ' Removes the log left by an earlier run, so the checks below only see this run's lines;
        ' File.Delete does nothing when the file is absent.
        IO.File.Delete(IO.Path.Combine(Ui.Folder, "Log", logName))
        Using sensor As New SensorStandIn("127.0.0.2", "1,72,18", "1,75,19")
            Ui.Run(Sub()
                       Dim grid As DataGridView = Ui.Main.fcMainGrid
                       Dim row As DataGridViewRow = Ui.RowOf(grid, 1)
                       ' Clicking the operation cell starts watching; only the watched row turns
                       ' Aquamarine, and sensor 3's row is checked to stay another colour.
                       Ui.ClickCell(grid, "fldOperation", row.Index)
                       Assert.Equal(Color.Aquamarine, row.DefaultCellStyle.BackColor)
                       Assert.NotEqual(Color.Aquamarine, Ui.RowOf(grid, 3).DefaultCellStyle.BackColor)
                       ' Pumps messages for up to 10 seconds until the second reading's heart
                       ' value, 75, is shown.
                       Assert.True(Ui.WaitFor(Function() CStr(row.Cells("fldHeart").Value) = "75"))
                       grid.CurrentCell = row.Cells("fldRoomNo")
                       ' A watched row's room number cannot be edited, so BeginEdit must return
                       ' False.
                       Assert.False(grid.BeginEdit(False))
                       Assert.Equal("19", CStr(row.Cells("fldBreath").Value))
                       Assert.Equal("着床", CStr(row.Cells("fldStatus").Value))
                       ' A second click stops watching, which clears the readings and makes the
                       ' row white again.
                       Ui.ClickCell(grid, "fldOperation", row.Index)
                       Assert.Equal("", CStr(row.Cells("fldHeart").Value))
                       Assert.Equal(Color.White, row.DefaultCellStyle.BackColor)
                   End Sub)
        End Using
        ' The log is read only after Using has stopped the sensor process.
        Dim log As String = LogOf(logName)
        Assert.Contains(",通信,開始", log)
        Assert.Contains(",通信,18,72,着床", log)
        Assert.Contains(",通信,19,75,着床", log)
        Assert.Contains(",通信,停止", log)
    End Sub

    <Fact>
    Public Sub ARowWithoutRoomNumberIsNotWatched()
        Ui.Run(Sub()
                   Dim grid As DataGridView = Ui.Main.fcMainGrid
                   Dim row As DataGridViewRow = Ui.RowOf(grid, 3)
                   grid.CurrentCell = row.Cells("fldRoomNo")
                   ' Blanks sensor 3's room number so that starting the watch is refused with a
                   ' single message box, which is answered OK.
                   row.Cells("fldRoomNo").Value = ""
                   Using answer As New Ui.Answer("OK")
                       Ui.ClickCell(grid, "fldOperation", row.Index)
                       Assert.Equal({"部屋番号が未入力です。"}, answer.Messages)
                   End Using
                   ' Restores the fixture value, since FormMain is shared by every test.
                   row.Cells("fldRoomNo").Value = "103"
                   ' No socket was created for the refused sensor.
                   Assert.Null(Ui.Main.CommInfo.Find(Function(c) c.SensorInfo.SNSID = 3).SocketComm)
               End Sub)
    End Sub

    <Theory>
    <InlineData(3, Nothing, "接続先の応答がありません。")>
    <InlineData(1, "--refuse", "初期化に失敗しました。")>
    Public Sub ASensorThatDoesNotAnswerIsReportedAndTheRowGoesBack(id As Integer, standIn As String, message As String)
        Using sensor As SensorStandIn = If(standIn Is Nothing, Nothing, New SensorStandIn("127.0.0.2", standIn))
            Ui.Run(Sub()
                       Dim grid As DataGridView = Ui.Main.fcMainGrid
                       Dim row As DataGridViewRow = Ui.RowOf(grid, id)
                       Using answer As New Ui.Answer("OK")
                           Ui.ClickCell(grid, "fldOperation", row.Index)
                           ' The failure may be reported after the click returns, so this waits
                           ' for both the message and the white row.
                           Assert.True(Ui.WaitFor(Function() answer.Messages.Count > 0 AndAlso row.DefaultCellStyle.BackColor = Color.White))
                           Assert.Equal({message}, answer.Messages)
                       End Using
                       ' After a failure the sensor keeps no socket.
                       Assert.Null(Ui.Main.CommInfo.Find(Function(c) c.SensorInfo.SNSID = id).SocketComm)
                   End Sub)
        End Using
    End Sub

    Private Shared Function Learn() As List(Of String)
        Dim messages As List(Of String) = Nothing
        Ui.Run(Sub()
                   ' The confirmation box is answered Yes and the result box OK. The password form
                   ' gets the password from the settings, and the sensor form picks sensor 1,
                   ' starts learning, then closes.
                   Using answer As New Ui.Answer("Yes", "OK")
                       answer.On(Of FormPassword)(AddressOf Ui.EnterPassword)
                       answer.On(Of FormSensor)(Sub(f)
                                                    f.fcSensorNo.Text = "1"
                                                    f.fcLearnig.PerformClick()
                                                    f.fcClose.PerformClick()
                                                End Sub)
                       Ui.Main.fcSensor.PerformClick()
                       ' Copied while the Answer is still alive, because it is disposed when Using
                       ' ends.
                       messages = answer.Messages
                   End Using
               End Sub)
        Return messages
    End Function

    <Fact>
    Public Sub LearningRunsTheSequenceOnTheSensor()
        Using sensor As New SensorStandIn("127.0.0.2")
            Assert.Equal({"実行します。"}, Learn())
            ' The process prints "command -> answer" for each command it receives, so this shows
            ' that the S command was sent and answered.
            Assert.Contains("S -> 1", sensor.Output)
        End Using
    End Sub

    <Fact>
    Public Sub ARefusedLearningStepIsReported()
        Using sensor As New SensorStandIn("127.0.0.2", "--refuse=G")
            Assert.Equal({"実行します。", "学習に失敗しました。"}, Learn())
            ' The refused step ends the sequence, so the S command is expected never to be
            ' answered.
            Assert.DoesNotContain("S -> 1", sensor.Output)
        End Using
    End Sub
End Class
