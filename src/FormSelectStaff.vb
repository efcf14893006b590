''' <summary>
''' Shows every staff name in a multi-select list and returns the chosen names in Tag as one string,
''' each followed by a tab. A title naming a single date preselects the staff already saved in
''' clsDB.ScheduleInfo for that date. A weekday title, or any title without 日, starts with nothing
''' selected. OK and Cancel set the DialogResult that the caller checks.
''' </summary>
Public Class FormSelectStaff
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub FormSelectStaff_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim staff As ClassDB.STAFF
            fcStaffList.Items.Clear()
            For Each staff In clsDB.StaffInfo
                fcStaffList.Items.Add(staff.Name)
            Next

            If InStr(Me.Text, "曜日") = 0 And InStr(Me.Text, "日") > 0 Then
                For i As Integer = 0 To fcStaffList.Items.Count - 1
                    ' When no entry has this date, Find returns an empty structure, so no name
                    ' matches.
                    Dim ScheduleInfo As ClassDB.SCHEDULE = clsDB.ScheduleInfo.Find(Function(sch) (sch.SDate = Me.Text))
                    ' Each name in the list ends with a tab, so a whole name is matched.
                    If InStr(vbTab & ScheduleInfo.StaffList, vbTab & fcStaffList.Items(i) & vbTab) > 0 Then
                        ' In a multi-select list, setting SelectedIndex adds to the selection
                        ' instead of replacing it.
                        fcStaffList.SelectedIndex = i
                    End If
                Next i
            Else
                fcStaffList.ClearSelected()
            End If

        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormSelectStaff.Load"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub

    Private Sub fcOK_Click(sender As Object, e As EventArgs) Handles fcOK.Click
        Try
            Me.Tag = ""
            ' Selecting A and B gives "A\tB\t", and selecting nothing gives an empty Tag.
            For Each SelItem In fcStaffList.SelectedItems
                Me.Tag &= fcStaffList.GetItemText(SelItem) & vbTab
            Next
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormSelectStaff.fcOK.Click"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub

    Private Sub fcCancel_Click(sender As Object, e As EventArgs) Handles fcCancel.Click
        Try
            ' Clearing Tag keeps a previous selection from being read after a cancel.
            Me.Tag = ""
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            Dim log As ClassLog.SYSLOG
            log.RDT = Now.ToString
            log.Func = "FormSelectStaff.fcCancel.Click"
            log.Message = ex.Message
            clsLog.WriteSysLog(log)
        End Try
    End Sub
End Class
