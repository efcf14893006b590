''' <summary>
''' Appends comma-separated log lines to text files in a Log folder under the application directory,
''' with one structure for each kind of entry. Each write opens its file in append mode. When the
''' folder is missing, the DirectoryNotFoundException is caught, the folder is created, and the
''' write is retried once, so the first log call creates the folder. Any other failure, or a failure
''' on the retry, goes to the caller.
''' </summary>
Public Class ClassLog
    Private mmLogPath As String                         'LOGFILEの保管場所

    Structure SYSLOG
        Dim RDT As String        '発生日付
        Dim Func As String       '機能名
        Dim Message As String    'メッセージ
    End Structure
    Structure COMMLOG
        Dim RDT As String        '発生日付
        Dim Operation As String  '機能名
        Dim Value As String      'メッセージ
    End Structure
    Structure ALERTLOG
        Dim RDT As String        '発生日付
        Dim SID As String       'センサーID
        Dim Message As String    'メッセージ
    End Structure

    Sub New()
        ' The path ends with a backslash, and the file name is appended directly to it.
        mmLogPath = My.Application.Info.DirectoryPath & "\Log\"
    End Sub

    Public Sub WriteCommLog(ByVal FileName As String, ByRef CommLog As COMMLOG)
        Dim T_STR As String
        ' An empty file name writes nothing and raises no error; unlike the other two methods, the
        ' entry's fields are not checked.
        If FileName = "" Then Exit Sub

        T_STR = CommLog.RDT & ","
        T_STR = T_STR & CommLog.Operation & ","
        T_STR = T_STR & CommLog.Value & ControlChars.CrLf

        Try
            My.Computer.FileSystem.WriteAllText(mmLogPath & FileName, T_STR, True)

        Catch ex As System.IO.DirectoryNotFoundException
            MkDir(mmLogPath)
            My.Computer.FileSystem.WriteAllText(mmLogPath & FileName, T_STR, True)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub WriteSysLog(ByRef SysLog As SYSLOG)
        Dim T_STR As String

        ' The entry is dropped silently when RDT doesn't parse as a date or when the function name
        ' or message is empty.
        If IsDate(SysLog.RDT) = False Then Exit Sub
        If SysLog.Func = "" Then Exit Sub
        If SysLog.Message = "" Then Exit Sub

        T_STR = SysLog.RDT & ","
        T_STR = T_STR & SysLog.Func & ","
        ' Two CrLf pairs leave a blank line between system log entries.
        T_STR = T_STR & SysLog.Message & ControlChars.CrLf & ControlChars.CrLf

        Try
            My.Computer.FileSystem.WriteAllText(mmLogPath & "\System.log", T_STR, True)

        Catch ex As System.IO.DirectoryNotFoundException
            MkDir(mmLogPath)
            My.Computer.FileSystem.WriteAllText(mmLogPath & "\System.log", T_STR, True)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub WriteAlertLog(ByRef AlertLog As ALERTLOG)
        Dim T_STR As String
        ' The same silent checks as WriteSysLog, with the sensor ID in place of the function name.
        If IsDate(AlertLog.RDT) = False Then Exit Sub
        If AlertLog.SID = "" Then Exit Sub
        If AlertLog.Message = "" Then Exit Sub

        T_STR = AlertLog.RDT & ","
        T_STR = T_STR & AlertLog.SID & ","
        T_STR = T_STR & AlertLog.Message & ControlChars.CrLf

        Try
            My.Computer.FileSystem.WriteAllText(mmLogPath & "\Alert.log", T_STR, True)

        Catch ex As System.IO.DirectoryNotFoundException
            MkDir(mmLogPath)
            My.Computer.FileSystem.WriteAllText(mmLogPath & "\Alert.log", T_STR, True)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
