' Edits the staff list held in clsDB.StaffInfo through a grid and can send a test mail to check an
' address. Load copies each record into a row, and the grid is edited in place. On close, the
' whole list is rebuilt from the rows and saved if the user agrees. A successful test mail sets
' the row's confirmed cell, which reaches clsDB only through that rebuild. Handlers send
' exceptions to clsLog rather than raising them.
Imports System.Net.Mail
Imports System.Text.RegularExpressions

Public Class FormStaff
    Private Sub FormStaff_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            fcStaffGrid.Rows.Clear()
            For Each rec As ClassDB.STAFF In clsDB.StaffInfo
                ' The order name, address, confirmed must match the grid's column order, because
                ' Rows.Add fills cells by position.
                Dim strFldString(2) As String
                strFldString(0) = rec.Name
                strFldString(1) = rec.MailAddress
                strFldString(2) = rec.Confirmed
                fcStaffGrid.Rows.Add(strFldString)
            Next

        Catch ex As Exception
            Dim SysLog As ClassLog.SYSLOG
            With SysLog
                .RDT = Now.ToString
                .Func = "FormStaff.Load"
                .Message = ex.Message
            End With
            clsLog.WriteSysLog(SysLog)
        End Try
    End Sub

    Private Sub FormStaff_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            ' Commits any cell still being edited so its value is part of the rebuild.
            fcStaffGrid.EndEdit()
            If MsgBox("更新します。",
                          MsgBoxStyle.Information Or
                          MsgBoxStyle.YesNo,
                          Me.Text) = MsgBoxResult.Yes Then

                Dim rec As ClassDB.STAFF
                Dim Indexer As Integer
                ' The list is cleared and refilled from the grid, so deleted rows disappear and
                ' IDs are renumbered by position: three remaining rows get STFID 1, 2 and 3
                ' whatever their earlier IDs were.
                clsDB.StaffInfo.Clear()
                For Indexer = 0 To fcStaffGrid.Rows.Count - 1
                    ' Skips the blank placeholder row the grid keeps at the bottom for new
                    ' entries.
                    If fcStaffGrid.Rows(Indexer).IsNewRow = False Then
                        rec.STFID = Indexer + 1
                        rec.Name = CType(fcStaffGrid.Rows(Indexer).Cells("fldName").Value, String)
                        rec.MailAddress = CType(fcStaffGrid.Rows(Indexer).Cells("fldMailAddress").Value, String)
                        rec.Confirmed = CType(fcStaffGrid.Rows(Indexer).Cells("fldConfirmed").Value, String)
                        clsDB.StaffInfo.Add(rec)
                    End If
                Next
                clsDB.SaveStaffInfo()
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                ' On No the grid edits are discarded; the form is already closed, and
                ' clsDB.StaffInfo keeps what was loaded.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If

        Catch ex As Exception
            Dim SysLog As ClassLog.SYSLOG
            With SysLog
                .RDT = Now.ToString
                .Func = "FormStaff.FormClosed"
                .Message = ex.Message
            End With
            clsLog.WriteSysLog(SysLog)
        End Try
    End Sub


    Private Sub fcStaffGrid_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles fcStaffGrid.UserAddedRow
        Try

            If IsNothing(fcStaffGrid.CurrentRow) = False Then
                ' New rows start with the unconfirmed marker until a test mail to them succeeds.
                fcStaffGrid.CurrentRow.Cells("fldConfirmed").Value = "未"
            End If

        Catch ex As Exception
            Dim SysLog As ClassLog.SYSLOG
            With SysLog
                .RDT = Now.ToString
                .Func = "FormStaff.fcStaffGrid.UserAddedRow"
                .Message = ex.Message
            End With
            clsLog.WriteSysLog(SysLog)
        End Try
    End Sub

    Private Sub fcSendMail_Click(sender As Object, e As EventArgs) Handles fcSendMail.Click
        Try

            ' The checks run in order: placeholder row, empty address, pattern, network, then user
            ' confirmation. Any failure returns before a message is built.
            fcStaffGrid.EndEdit()
            If fcStaffGrid.CurrentRow.IsNewRow = True Then Exit Sub
            If fcStaffGrid.CurrentRow.Cells("fldMailAddress").Value = "" Then
                MsgBox("メールアドレスが不正です。", MsgBoxStyle.Critical, fcSendMail.Text)
                Exit Sub
            End If
            ' The address needs allowed characters, an at sign, a dotted domain and a final part
            ' of two to four letters. IgnoreCase lets the uppercase classes accept lowercase.
            Dim mailPtn As New Regex("\b[A-Z0-9._%+-]+@[A-Z0-9.-]+\.[A-Z]{2,4}\b", RegexOptions.IgnoreCase)
            If mailPtn.Match(fcStaffGrid.CurrentRow.Cells("fldMailAddress").Value).Success = False Then
                MsgBox("メールアドレスが不正です。", MsgBoxStyle.Critical, fcSendMail.Text)
                Exit Sub
            End If
            If My.Computer.Network.IsAvailable = False Then
                MsgBox("ネットワークに接続していません。", MsgBoxStyle.Critical, fcSendMail.Text)
                Exit Sub
            End If
            If MsgBox("テストメールを送信します。",
                      MsgBoxStyle.Information Or
                      MsgBoxStyle.YesNo,
                      fcStaffGrid.CurrentRow.Cells("fldName").Value) = MsgBoxResult.Yes Then

                ' Errors while building or sending the message appear as an SMTP settings problem
                ' and are not written to the log.
                Try

                    Dim msgTest As New MailMessage("dummy@xxx.com", fcStaffGrid.CurrentRow.Cells("fldMailAddress").Value,
                                        "NORVEVEL テスト",
                                        "メール送信")
                    If clsSMTP.SendMail(msgTest) = True Then
                        ' Only the grid cell changes here; it is saved when the form closes with
                        ' Yes.
                        fcStaffGrid.CurrentRow.Cells("fldConfirmed").Value = "済"
                        MsgBox("成功しました。", MsgBoxStyle.Information, "メール送信結果")
                    Else
                        MsgBox("失敗しました。", MsgBoxStyle.Information, "メール送信結果")
                    End If
                    msgTest.Dispose()

                Catch ex As Exception
                    MsgBox("SMTP関連の設定が不正です。", MsgBoxStyle.Critical, "メール送信結果")
                End Try

            End If

        Catch ex As Exception
            Dim SysLog As ClassLog.SYSLOG
            With SysLog
                .RDT = Now.ToString
                .Func = "FormStaff.fcSendMail.Click"
                .Message = ex.Message
            End With
            clsLog.WriteSysLog(SysLog)
        End Try
    End Sub

    Private Sub fcClose_Click(sender As Object, e As EventArgs) Handles fcClose.Click
        Try

            Me.Close()

        Catch ex As Exception
            Dim SysLog As ClassLog.SYSLOG
            With SysLog
                .RDT = Now.ToString
                .Func = "FormStaff.fcClose.Click"
                .Message = ex.Message
            End With
            clsLog.WriteSysLog(SysLog)
        End Try
    End Sub
End Class
