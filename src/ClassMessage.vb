''' <summary>
''' Supplies six alert texts (leave, stay, and upper and lower limits for heart and breath), read
''' once from Message.inf when the object is built. The constructor calls LoadMessageInfo. Any
''' exception there shows an error box and ends the whole program with End, so a malformed file
''' stops the application at creation. The read-only properties return the loaded values, and none
''' of the shown members change them after construction.
''' </summary>
Public Class ClassMessage
    Private mmMessageInfoPath As String
    Private mmMessageLeave As String
    Private mmMessageStay As String
    Private mmMessageHeartOver As String
    Private mmMessageHeartUnder As String
    Private mmMessageBreathOver As String
    Private mmMessageBreathUnder As String

    Sub New()
        Try
            'メッセージ情報設定ファイルPath発生
            mmMessageInfoPath = My.Application.Info.DirectoryPath & "\Message.inf"
            'メッセージ情報読込み
            LoadMessageInfo()
        Catch ex As Exception
            MsgBox("クラス作成に失敗しました。", MsgBoxStyle.Critical, "ClassMessage")
            End
        End Try
    End Sub

    Public ReadOnly Property MessageLeave() As String
        Get
            Return mmMessageLeave
        End Get
    End Property
    Public ReadOnly Property MessageStay() As String
        Get
            Return mmMessageStay
        End Get
    End Property
    Public ReadOnly Property MessageHeartOver() As String
        Get
            Return mmMessageHeartOver
        End Get
    End Property
    Public ReadOnly Property MessageHeartUnder() As String
        Get
            Return mmMessageHeartUnder
        End Get
    End Property
    Public ReadOnly Property MessageBreathOver() As String
        Get
            Return mmMessageBreathOver
        End Get
    End Property
    Public ReadOnly Property MessageBreathUnder() As String
        Get
            Return mmMessageBreathUnder
        End Get
    End Property

    Private Sub LoadMessageInfo()
        Dim sr As System.IO.StreamReader
        Dim Tmp1 As String
        Dim Tmp2() As String

        Try
            ' When the file is missing, the built-in defaults are used and no file is written.
            If System.IO.File.Exists(mmMessageInfoPath) = False Then
                mmMessageLeave = "離床"
                mmMessageStay = "着床"
                mmMessageHeartOver = "脈拍しきい値以上"
                mmMessageHeartUnder = "脈拍しきい値以下"
                mmMessageBreathOver = "呼吸しきい値以上"
                mmMessageBreathUnder = "呼吸しきい値以下"
                Exit Sub
            End If

            sr = New System.IO.StreamReader(mmMessageInfoPath)

            While sr.Peek >= 0
                Tmp1 = sr.ReadLine
                ' Lines whose first non-blank character is an apostrophe are treated as comments,
                ' and blank lines are skipped.
                If Left(Trim(Tmp1), 1) <> "'" And Left(Trim(Tmp1), 1) <> "" Then
                    Tmp2 = Tmp1.Split(",")

                    ' Each data line sets all six texts, so a later data line overwrites an
                    ' earlier one and the last one wins. A line with fewer than six fields throws,
                    ' which ends the program through the constructor. A file containing only
                    ' comment lines leaves all six texts as Nothing.
                    mmMessageLeave = Tmp2(0)
                    mmMessageStay = Tmp2(1)
                    mmMessageHeartOver = Tmp2(2)
                    mmMessageHeartUnder = Tmp2(3)
                    mmMessageBreathOver = Tmp2(4)
                    mmMessageBreathUnder = Tmp2(5)
                End If
            End While
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both the normal and the exception path, so the reader is closed either way.
            If sr IsNot Nothing Then sr.Close()
        End Try
    End Sub
    Private Sub SaveMessageInfo()
        Dim T_STR As String
        Try
            T_STR = ""
            ' Writes one line in the column order LoadMessageInfo reads, replacing the whole file.
            T_STR = T_STR & mmMessageLeave & ","
            T_STR = T_STR & mmMessageStay & ","
            T_STR = T_STR & mmMessageHeartOver & ","
            T_STR = T_STR & mmMessageHeartUnder & ","
            T_STR = T_STR & mmMessageBreathOver & ","
            T_STR = T_STR & mmMessageBreathUnder & ControlChars.CrLf
            My.Computer.FileSystem.WriteAllText(mmMessageInfoPath, T_STR, False)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
