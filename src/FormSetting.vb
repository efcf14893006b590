''' <summary>
''' Lets the user view and change the stored password setting. Load copies My.Settings.Password into
''' a masked text box, the checkbox switches masking, and every way of closing the form runs the
''' validation and save prompt in FormClosing. Each handler sends exceptions to clsLog instead of
''' letting them escape.
''' </summary>
Public Class FormSetting

    Private Sub FormSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Starts masked with the view checkbox cleared so the two controls agree when the form
            ' opens.
            fcPassword.Text = My.Settings.Password
            fcPassword.PasswordChar = "*"
            fcView.Checked = False

        Catch ex As Exception
            Dim SysLog As ClassLog.SYSLOG
            With SysLog
                .RDT = Now.ToString
                .Func = "FormSetting.FormSetting.Load"
                .Message = ex.Message
            End With
            clsLog.WriteSysLog(SysLog)
        End Try
    End Sub


    Private Sub FormSetting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            ' Every close path reaches this check, so the form cannot be left at all while the
            ' field is empty.
            If fcPassword.Text.Length = 0 Then
                MsgBox("文字を入力して下さい。", MsgBoxStyle.Exclamation, "パスワード")
                e.Cancel = True
            Else
                ' Only Yes writes and persists the setting; No still closes the form but leaves
                ' My.Settings unchanged and reports Cancel to the caller.
                If MsgBox("更新します。",
                          MsgBoxStyle.Information Or
                          MsgBoxStyle.YesNo,
                          Me.Text) = MsgBoxResult.Yes Then
                    My.Settings.Password = fcPassword.Text
                    My.Settings.Save()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End If

        Catch ex As Exception
            Dim SysLog As ClassLog.SYSLOG
            With SysLog
                .RDT = Now.ToString
                .Func = "FormSetting.FormClosed"
                .Message = ex.Message
            End With
            clsLog.WriteSysLog(SysLog)
        End Try
    End Sub

    Private Sub fcView_Click(sender As Object, e As EventArgs) Handles fcView.Click
        Try

            ' The checkbox has already toggled when Click fires, so a checked box means the text
            ' is shown unmasked.
            If fcView.Checked = False Then
                fcPassword.PasswordChar = "*"
            Else
                fcPassword.PasswordChar = ""
            End If

        Catch ex As Exception
            Dim SysLog As ClassLog.SYSLOG
            With SysLog
                .RDT = Now.ToString
                .Func = "FormSetting.fcView.Click"
                .Message = ex.Message
            End With
            clsLog.WriteSysLog(SysLog)
        End Try
    End Sub

    Private Sub fcClose_Click(sender As Object, e As EventArgs) Handles fcClose.Click
        Try

            ' Validation and the save prompt happen in FormClosing, which this call triggers.
            Me.Close()

        Catch ex As Exception
            Dim SysLog As ClassLog.SYSLOG
            With SysLog
                .RDT = Now.ToString
                .Func = "FormSetting.fcClose.Click"
                .Message = ex.Message
            End With
            clsLog.WriteSysLog(SysLog)
        End Try
    End Sub
End Class
