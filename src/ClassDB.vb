''' <summary>
''' Keeps the sensor, staff and schedule settings in memory as three public lists, and moves each
''' list to and from its own comma-separated text file in the application folder. Each Load method
''' reads every line of its file into a new structure and adds it to the list. Each Save method
''' rebuilds the whole file from the list in list order. Callers therefore edit the lists between a
''' Load and a Save. Each Save writes columns in the same index order its Load reads them, and field
''' values must not contain commas, because every line is split on commas.
''' </summary>
Public Class ClassDB
    Private mmSensorInfoPath As String      'Sensor情報の設定ファイルパス
    Private mmStaffInfoPath As String       'Staff情報の設定ファイルパス
    Private mmScheduleInfoPath As String    'シフトデータベースの設定ファイルパス
    ''' <summary>
    ''' Callers read and change these lists directly; a Load replaces their contents, and a Save
    ''' writes them out exactly as they stand.
    ''' </summary>
    Public SensorInfo As New List(Of SENSOR)
    Public StaffInfo As New List(Of STAFF)
    Public ScheduleInfo As New List(Of SCHEDULE)

    ''' <summary>
    ''' Each sensor is one line of Sensor.inf with 26 columns. Adding or moving a field means
    ''' changing LoadSensorInfo and SaveSensorInfo together, because the column positions are
    ''' hard-coded in both.
    ''' </summary>
    Structure SENSOR
        Dim SNSID As Integer            'センサーＩＤ
        ''' <summary>
        ''' Booleans are written as the text True or False by the string concatenation in
        ''' SaveSensorInfo, and are converted back implicitly on load.
        ''' </summary>
        Dim CommSpec As Boolean         'False:サーバー, True:クライアント
        Dim SocketAddress As String     'SocketAddress
        Dim PortNo As String            'PortNo
        Dim CallFunc As Boolean         'False:呼び出し禁止, True:呼び出し可能
        Dim CallAddress As String       '呼び出しアドレス
        Dim LeaveMinute As Integer      '離床（分）
        Dim LeaveSecond As Integer      '離床（秒）
        Dim StayMinute As Integer       '滞在（分）
        Dim StaySecond As Integer       '滞在（秒）
        '--------------------------------------------------------------------------------------------
        Dim BreathOverValue As Integer      '呼吸しきい値（上限）
        Dim BreathOverMinute As Integer     '呼吸上警報設定時間（分）
        Dim BreathOverSecond As Integer     '呼吸上警報設定時間（秒）
        Dim BreathUnderValue As Integer      '呼吸（下限）
        Dim BreathUnderMinute As Integer    '呼吸下警報設定時間（分）
        Dim BreathUnderSecond As Integer    '呼吸下警報設定時間（秒）
        '--------------------------------------------------------------------------------------------
        Dim HeartOverValue As Integer      '脈拍（上限）
        Dim HeartOverMinute As Integer     '脈拍上警報設定時間（分）
        Dim HeartOverSecond As Integer     '脈拍上警報設定時間（秒）
        Dim HeartUnderValue As Integer      '脈拍（下限）
        Dim HeartUnderMinute As Integer    '脈拍下警報設定時間（分）
        Dim HeartUnderSecond As Integer    '脈拍下警報設定時間（秒）
        '--------------------------------------------------------------------------------------------
        Dim RoomNo As String
        Dim ClientName As String
        Dim ClientSex As String
        Dim ClientAge As String

    End Structure
    Structure STAFF
        Dim STFID As Integer        'IDの保管場所
        Dim Name As String
        Dim MailAddress As String
        Dim Confirmed As String
    End Structure
    Structure SCHEDULE
        ''' <summary>
        ''' Written with the current culture's date format and parsed back the same way, so reading
        ''' the file depends on the regional settings matching those used when it was written.
        ''' </summary>
        Dim SDate As Date
        Dim StaffList As String
    End Structure
    Sub New()
        SensorInfo.Clear()
        StaffInfo.Clear()

        ' The folder of the running application; the files need not exist yet, because each Load
        ' exits quietly when its file is missing.
        mmSensorInfoPath = My.Application.Info.DirectoryPath & "\Sensor.inf"
        mmStaffInfoPath = My.Application.Info.DirectoryPath & "\Staff.inf"
        mmScheduleInfoPath = My.Application.Info.DirectoryPath & "\Schedule.inf"

    End Sub
    Public Sub LoadSensorInfo()
        Dim sr As System.IO.StreamReader
        Dim Tmp1 As String
        Dim Tmp2() As String
        Dim SENSORINFO As SENSOR

        Try
            ' A missing file leaves the list as it was, so on a first run the list stays empty and
            ' the first SaveSensorInfo creates the file.
            If System.IO.File.Exists(mmSensorInfoPath) = False Then Exit Sub

            sr = New System.IO.StreamReader(mmSensorInfoPath)

            ' The list is cleared only after the file opened successfully, so a failed open keeps
            ' the previous contents.
            Me.SensorInfo.Clear()

            While sr.Peek <> -1
                Tmp1 = sr.ReadLine
                ' A line with fewer than 26 fields makes an index below throw; the catch closes
                ' the reader and rethrows, leaving the list holding only the lines read so far.
                Tmp2 = Tmp1.Split(",")

                SENSORINFO = New SENSOR
                ' Text is converted implicitly to each field's type, so a column that doesn't
                ' convert, such as letters in a numeric column, throws and is handled like a short
                ' line.
                SENSORINFO.SNSID = Tmp2(0)
                SENSORINFO.CommSpec = Tmp2(1)
                SENSORINFO.SocketAddress = Tmp2(2)
                SENSORINFO.PortNo = Tmp2(3)
                SENSORINFO.CallFunc = Tmp2(4)
                SENSORINFO.CallAddress = Tmp2(5)
                SENSORINFO.LeaveMinute = Tmp2(6)
                SENSORINFO.LeaveSecond = Tmp2(7)
                SENSORINFO.StayMinute = Tmp2(8)
                SENSORINFO.StaySecond = Tmp2(9)
                ' In the file, columns 10 to 15 hold the heart fields and 16 to 21 the breath
                ' fields, the reverse of the declaration order; SaveSensorInfo writes them in this
                ' same order.
                SENSORINFO.HeartOverValue = Tmp2(10)
                SENSORINFO.HeartOverMinute = Tmp2(11)
                SENSORINFO.HeartOverSecond = Tmp2(12)
                SENSORINFO.HeartUnderValue = Tmp2(13)
                SENSORINFO.HeartUnderMinute = Tmp2(14)
                SENSORINFO.HeartUnderSecond = Tmp2(15)
                SENSORINFO.BreathOverValue = Tmp2(16)
                SENSORINFO.BreathOverMinute = Tmp2(17)
                SENSORINFO.BreathOverSecond = Tmp2(18)
                SENSORINFO.BreathUnderValue = Tmp2(19)
                SENSORINFO.BreathUnderMinute = Tmp2(20)
                SENSORINFO.BreathUnderSecond = Tmp2(21)
                SENSORINFO.RoomNo = Tmp2(22)
                SENSORINFO.ClientName = Tmp2(23)
                SENSORINFO.ClientSex = Tmp2(24)
                SENSORINFO.ClientAge = Tmp2(25)

                Me.SensorInfo.Add(SENSORINFO)
            End While
            sr.Close()
        Catch ex As Exception
            ' Closes the reader before rethrowing so the file is not left open after a failed
            ' load.
            If sr IsNot Nothing Then sr.Close()
            Throw ex
        End Try
    End Sub
    Public Sub SaveSensorInfo()
        Dim T_STR As String
        Dim T_SENSOR As SENSOR


        Try
            ' The whole file is built in memory with one CrLf-terminated line per sensor; an empty
            ' list yields an empty string, so the file ends up empty.
            T_STR = ""
            For Each T_SENSOR In SensorInfo
                T_STR = T_STR & T_SENSOR.SNSID & ","
                T_STR = T_STR & T_SENSOR.CommSpec & ","
                T_STR = T_STR & T_SENSOR.SocketAddress & ","
                T_STR = T_STR & T_SENSOR.PortNo & ","
                T_STR = T_STR & T_SENSOR.CallFunc & ","
                T_STR = T_STR & T_SENSOR.CallAddress & ","
                T_STR = T_STR & T_SENSOR.LeaveMinute & ","
                T_STR = T_STR & T_SENSOR.LeaveSecond & ","
                T_STR = T_STR & T_SENSOR.StayMinute & ","
                T_STR = T_STR & T_SENSOR.StaySecond & ","
                T_STR = T_STR & T_SENSOR.HeartOverValue & ","
                T_STR = T_STR & T_SENSOR.HeartOverMinute & ","
                T_STR = T_STR & T_SENSOR.HeartOverSecond & ","
                T_STR = T_STR & T_SENSOR.HeartUnderValue & ","
                T_STR = T_STR & T_SENSOR.HeartUnderMinute & ","
                T_STR = T_STR & T_SENSOR.HeartUnderSecond & ","
                T_STR = T_STR & T_SENSOR.BreathOverValue & ","
                T_STR = T_STR & T_SENSOR.BreathOverMinute & ","
                T_STR = T_STR & T_SENSOR.BreathOverSecond & ","
                T_STR = T_STR & T_SENSOR.BreathUnderValue & ","
                T_STR = T_STR & T_SENSOR.BreathUnderMinute & ","
                T_STR = T_STR & T_SENSOR.BreathUnderSecond & ","
                T_STR = T_STR & T_SENSOR.RoomNo & ","
                T_STR = T_STR & T_SENSOR.ClientName & ","
                T_STR = T_STR & T_SENSOR.ClientSex & ","
                T_STR = T_STR & T_SENSOR.ClientAge & ControlChars.CrLf
            Next
            ' Append is False, so the file is replaced rather than extended.
            My.Computer.FileSystem.WriteAllText(mmSensorInfoPath, T_STR, False)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub LoadStaffInfo()
        Dim sr As System.IO.StreamReader
        Dim Tmp1 As String
        Dim Tmp2() As String
        Dim STAFFINFO As STAFF

        Try
            If System.IO.File.Exists(mmStaffInfoPath) = False Then Exit Sub

            sr = New System.IO.StreamReader(mmStaffInfoPath)

            Me.StaffInfo.Clear()

            While sr.Peek <> -1
                Tmp1 = sr.ReadLine
                Tmp2 = Tmp1.Split(",")

                STAFFINFO = New STAFF
                ' Columns are ID, name, mail address and confirmed flag; a line with fewer than
                ' four fields throws and is rethrown after the reader is closed.
                STAFFINFO.STFID = Tmp2(0)
                STAFFINFO.Name = Tmp2(1)
                STAFFINFO.MailAddress = Tmp2(2)
                STAFFINFO.Confirmed = Tmp2(3)
                Me.StaffInfo.Add(STAFFINFO)
            End While
            sr.Close()
        Catch ex As Exception
            If sr IsNot Nothing Then sr.Close()
            Throw ex
        End Try
    End Sub
    Public Sub SaveStaffInfo()
        Dim T_STR As String
        Dim T_STAFF As STAFF


        Try
            T_STR = ""

            For Each T_STAFF In StaffInfo
                T_STR = T_STR & T_STAFF.STFID & ","
                T_STR = T_STR & T_STAFF.Name & ","
                T_STR = T_STR & T_STAFF.MailAddress & ","
                T_STR = T_STR & T_STAFF.Confirmed & ControlChars.CrLf
            Next
            My.Computer.FileSystem.WriteAllText(mmStaffInfoPath, T_STR, False)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub LoadScheduleInfo()
        Dim sr As System.IO.StreamReader
        Dim Tmp1 As String
        Dim Tmp2() As String
        Dim SCHEDULEINFO As SCHEDULE

        Try
            If System.IO.File.Exists(mmScheduleInfoPath) = False Then Exit Sub

            sr = New System.IO.StreamReader(mmScheduleInfoPath)

            Me.ScheduleInfo.Clear()

            While sr.Peek <> -1
                Tmp1 = sr.ReadLine
                Tmp2 = Tmp1.Split(",")

                SCHEDULEINFO = New SCHEDULE
                ' Only the first two comma-separated fields are read, so any text after a second
                ' comma on the line is dropped from StaffList.
                SCHEDULEINFO.SDate = Tmp2(0)
                SCHEDULEINFO.StaffList = Tmp2(1)
                Me.ScheduleInfo.Add(SCHEDULEINFO)
            End While
            sr.Close()
        Catch ex As Exception
            If sr IsNot Nothing Then sr.Close()
            Throw ex
        End Try
    End Sub
    Public Sub SaveScheduleInfo()
        Dim T_STR As String
        Dim T_SCHEDULE As SCHEDULE


        Try
            T_STR = ""

            For Each T_SCHEDULE In ScheduleInfo
                ' The date is turned into text in the current culture's format, which is the form
                ' LoadScheduleInfo parses back.
                T_STR = T_STR & T_SCHEDULE.SDate & ","
                T_STR = T_STR & T_SCHEDULE.StaffList & ControlChars.CrLf
            Next
            My.Computer.FileSystem.WriteAllText(mmScheduleInfoPath, T_STR, False)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
