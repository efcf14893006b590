''' <summary>
''' A modal password prompt: loading clears the entry box and focuses it, OK compares the entry with
''' the password held in application settings, and Cancel simply closes. On a match OK closes with
''' DialogResult OK; otherwise it shows a warning and closes with Cancel, so each OK press ends the
''' dialog. Each handler catches exceptions and writes them to clsLog.WriteSysLog, tagged with its
''' own handler name.
''' </summary>
Public Class FormPassword
    'フォームをロードします
    Private Sub FormPassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'パスワードの初期化
            fcPassword.Text = ""
            'パスワードの入力にフォーカスセット
            Me.ActiveControl = fcPassword
        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so the caller never sees them.
            Dim logEntry As ClassLog.SYSLOG
            logEntry.RDT = Now().ToString
            logEntry.Func = "FormPassword.Load"
            logEntry.Message = ex.Message
            clsLog.WriteSysLog(logEntry)
        End Try
    End Sub
    'OKボタンをクリックします。
    Private Sub fcOK_Click(sender As Object, e As EventArgs) Handles fcOK.Click
        Try
            ' Plain string equality against My.Settings.Password alone decides the result.
            If fcPassword.Text = My.Settings.Password Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                MsgBox("認証に失敗しました。", MsgBoxStyle.Exclamation, Me.Text)
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
            ' DialogResult is set before closing so the caller reads OK or Cancel.
            Me.Close()
        Catch ex As Exception
            Dim logEntry As ClassLog.SYSLOG
            logEntry.RDT = Now().ToString
            logEntry.Func = "FormPassword.fcOK.Click"
            logEntry.Message = ex.Message
            clsLog.WriteSysLog(logEntry)
        End Try
    End Sub
    'キャンセルボタンをクリックします。
    Private Sub fcCancel_Click(sender As Object, e As EventArgs) Handles fcCancel.Click

        Try
            ' No DialogResult is set here, unlike the OK path.
            Me.Close()

        Catch ex As Exception
            Dim logEntry As ClassLog.SYSLOG
            logEntry.RDT = Now().ToString
            logEntry.Func = "FormPassword.fcCancel.Click"
            logEntry.Message = ex.Message
            clsLog.WriteSysLog(logEntry)
        End Try
    End Sub
End Class
