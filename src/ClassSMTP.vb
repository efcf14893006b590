' Reads SMTP connection settings (host, account, password, sender address) from a comma-separated
' file beside the executable and uses them to send plain mail through SmtpClient. The constructor
' sets the file path first and then loads it. SendMail needs all four fields to be non-empty.
' SaveSMTPInfo writes the same four fields in the same order that the loader reads them.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Net.Mail
Imports System.Net
Imports System.IO


Public Class ClassSMTP

    'ファイル関連
    Private mmSMTPInfoPath As String
    Public ReadOnly Property SMTPInfoPath() As String
        Get
            Return mmSMTPInfoPath
        End Get
    End Property

    '各種設定項目
    Private mmHost As String
    ''' <summary>
    ''' Every client created in SendMail uses this fixed port.
    ''' </summary>
    Private Const mcPortNo As Integer = 587 'ポート番号（SMTP接続情報）
    Private mmAccount As String
    Private mmPassword As String
    Private mmFromAddress As String

    Public Sub New()
        Try
            '実行ファイル格納ディレクトリにSMTP設定ファイルのフルパスを設定
            mmSMTPInfoPath = My.Application.Info.DirectoryPath & "\" & "SMTP.inf"

            'SMTP接続情報のロード
            LoadSMTPInfo()
        Catch ex As Exception
            ' Any failure while loading shows this message, and End then terminates the whole
            ' application.
            MsgBox("クラス作成に失敗しました。", vbCritical, "ClassSMTP")
            End
        End Try
    End Sub

    '======================================================================================================================
    '機能：メール設定ファイルのロード
    '引数：なし
    '戻値：なし
    '備考：なし
    '======================================================================================================================
    Private Sub LoadSMTPInfo()

        Dim ioReader As StreamReader
        Dim ioRet As String
        Dim ioSplitItems() As String

        Try
            'ファイルが存在しない場合、処理終了
            If System.IO.File.Exists(mmSMTPInfoPath) = False Then
                ' When the file is missing, the fields stay Nothing, and SendMail returns False
                ' because Nothing = "" is True in VB.
                Exit Sub
            End If

            'ファイルからの読込開始
            ioReader = New StreamReader(mmSMTPInfoPath)
            ' Each line that is not blank and does not start with an apostrophe overwrites all
            ' four fields, so the last such line wins. For example, "h,a,p,f" gives host h and
            ' sender f. A line with fewer than three commas throws, and the exception reaches the
            ' constructor.
            While (ioReader.Peek() >= 0)

                ioRet = ioReader.ReadLine

                If Left(Trim(ioRet), 1) <> "'" And Left(Trim(ioRet), 1) <> "" Then

                    '読込データをカンマ毎に分割する
                    ioSplitItems = ioRet.Split(","c)

                    'SMTP接続情報を変数にセット
                    mmHost = ioSplitItems(0)
                    mmAccount = ioSplitItems(1)
                    mmPassword = ioSplitItems(2)
                    mmFromAddress = ioSplitItems(3)
                End If

            End While

        Catch ex As Exception
            Throw ex
        Finally
            If ioReader IsNot Nothing Then ioReader.Close()
        End Try
    End Sub


    '======================================================================================================================
    '機能：メール設定ファイルの保存
    '引数：なし
    '戻値：なし
    '備考：なし
    '======================================================================================================================

    Private Sub SaveSMTPInfo()

        Dim ioString As String

        Try
            'ファイル書込内容作成
            ioString = ""

            ' The fields are written as one CRLF-terminated line in the loader's order, replacing
            ' the file's contents.
            ioString = ioString & mmHost & ","
            ioString = ioString & mmAccount & ","
            ioString = ioString & mmPassword & ","
            ioString = ioString & mmFromAddress & vbCrLf

            '現在設定されている内容を一度ファイルに出力
            My.Computer.FileSystem.WriteAllText(mmSMTPInfoPath, ioString, False)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    '<summary>引数で渡されたメールを送信する</summary>
    '<param name="MailMessage">送信するメール</param>

    Public Function SendMail(ByRef MailMessage As MailMessage) As Boolean

        Dim ioRet As Boolean
        Dim ioClient As SmtpClient

        'パラメーターが足りない場合
        If mmHost = "" Or mmAccount = "" Or mmPassword = "" Or mmFromAddress = "" Then
            ' Returns before any client is created, so there is nothing to dispose.
            Return False
        End If

        ioRet = False

        'ホスト毎にSMTPClientクラスのインスタンス生成
        ioClient = New SmtpClient(mmHost, mcPortNo)

        Try
            'Credentialの作成NetworkCredentialコンストラクタを使って送受信アカウントの作成する
            ioClient.Credentials = New NetworkCredential(mmAccount, mmPassword)
            ' 暗号化(STARTTLS)してからアカウントとパスワードを送る
            ioClient.EnableSsl = True

            'メール送信先が設定されている場合
            If MailMessage.To.ToString <> "" Then
                ' Only the recipients, subject and body of the message are used. The sender always
                ' comes from the settings, and other parts of the message, such as CC or
                ' attachments, are not sent.
                ioClient.Send(mmFromAddress, MailMessage.To.ToString, MailMessage.Subject, MailMessage.Body)
                ioRet = True
            End If

        Catch ex As Exception
            Throw ex
        Finally
            'リソース開放
            ioClient.Dispose()
        End Try

        ' True only after Send completes. False when there are no recipients. Exceptions propagate
        ' after the client is disposed.
        Return ioRet

    End Function
End Class
