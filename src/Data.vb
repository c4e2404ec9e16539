''' <summary>
''' Shows the alarm schedule in two grids: an editable copy of all alarm events and a read-only list
''' of today's events, both bound to tables held on Main. Alarms can only be deleted while
''' Main.StopAll is set. Deleting marks rows as deleted in the edit copy and changes the close
''' button's text to "Cancel", which Apply treats as its sign that something changed. Apply logs
''' each removed alarm, rebuilds Main.alarmEvents from the edit copy, saves Main.actions to
''' Main.datfile and reloads today's list. Main stays hidden while alarms are stopped and is shown
''' again on close.
''' </summary>
Public Class Data

    Private Sub Data_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' With alarms running the form is view-only: the delete button, the grid's own row
        ' deletion and Apply are all disabled.
        If Main.StopAll = False Then
            BtnDelete.Text = "Delete Disabled"
            ToolTipData.SetToolTip(BtnDelete, "Delete disabled if alarms enabled")
            DGVEvents.AllowUserToDeleteRows = False
            BtnApply.Enabled = False
        Else
            ' Main is hidden only in this edit mode, but FormClosing shows it again in every case.
            Main.Visible = False
        End If


        'EDIT Events Grid
        With DGVEvents
            .DataSource = Main.Editactions
            .DataMember = "EditAlarmEvents"
            ' Columns are looked up by name, so renaming a column in EditAlarmEvents makes these
            ' lines throw when the lookup returns Nothing.
            .Columns("EventID").Visible = False
            .Columns("Retry").Visible = False
            ' A Time of 14:05 displays as 2:05 PM; only the display format changes, not the stored
            ' value.
            .Columns("Time").DefaultCellStyle.Format = "h:mm tt"
            .Columns("Start Date").DefaultCellStyle.Format = "MMM d, yyyy"
            .Columns("End Date").DefaultCellStyle.Format = "MMM d, yyyy"

            .AutoGenerateColumns = True

            'Shows Greeting and Audio only in File mode
            If Not Main.sys(0) = "File" Then
                DGVEvents.Columns("Greeting").Visible = False
                DGVEvents.Columns("Audio").Visible = False
            End If
            ' Sorting is done only when the edit table has rows.
            If Not Main.EditalarmEvents.Rows.Count.Equals(0) Then
                DGVEvents.Sort(DGVEvents.Columns("Start Date"), System.ComponentModel.ListSortDirection.Ascending)
            End If

            'Autosize to longest text
            .AutoResizeColumn(0, DataGridViewAutoSizeColumnMode.AllCells)
            .AutoResizeColumn(1, DataGridViewAutoSizeColumnMode.AllCells)
            .AutoResizeColumn(2, DataGridViewAutoSizeColumnMode.AllCells)
            .AutoResizeColumn(3, DataGridViewAutoSizeColumnMode.AllCells)
            .AutoResizeColumn(4, DataGridViewAutoSizeColumnMode.AllCells)
            .AutoResizeColumn(5, DataGridViewAutoSizeColumnMode.AllCells)
            ' Columns are resized by index in grid order, hidden ones included, so columns 6 and 7
            ' keep their default width.
            .AutoResizeColumn(8, DataGridViewAutoSizeColumnMode.AllCells)
        End With
        'Today events
        With DGVToday
            ' Today's grid reads from Main.working rather than Main.Editactions, so deletions in
            ' the edit grid do not touch this list.
            .DataSource = Main.working
            .DataMember = "TodayEvents"
            .AutoGenerateColumns = True
            formatEvents()
        End With
    End Sub

    'Formats grid
    Private Sub formatEvents()
        With DGVToday
            .Columns("EventID").Visible = False
            .Columns("Time").DefaultCellStyle.Format = "h:mm tt"

            .Columns("Start Date").Visible = False
            .Columns("Days").Visible = False
            .Columns("End Date").Visible = False
            .Columns("Greeting").Visible = False
            .Columns("Audio").Visible = False

            ' Sorting by Time is done only when the today table has rows.
            If Not Main.todayEvents.Rows.Count.Equals(0) Then
                DGVToday.Sort(DGVToday.Columns("Time"), System.ComponentModel.ListSortDirection.Ascending)
            End If

            'Autosize to longest text
            DGVToday.AutoResizeColumn(0, DataGridViewAutoSizeColumnMode.AllCells)
            DGVToday.AutoResizeColumn(1, DataGridViewAutoSizeColumnMode.AllCells)
            DGVToday.AutoResizeColumn(2, DataGridViewAutoSizeColumnMode.AllCells)
        End With
    End Sub


    ''' <summary>
    ''' Runs on every close path, including after Apply and Cancel, and re-enables alarms only if
    ''' the user answers Yes.
    ''' </summary>
    Private Sub Data_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' If alarms are disabled ask to reenable
        If Main.StopAll = True Then
            Dim msg As MsgBoxResult
            msg = MsgBox("Enable all alarms?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Alarms currently disabled")
            If msg = MsgBoxResult.Yes Then Main.EnableAll()
        End If

        Main.Visible = True
    End Sub

    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click

        ' Saving needs three things: no alarm in progress, at least one deletion (the button reads
        ' "Cancel"), and alarms stopped. With no deletions the Close branch exits instead, and any
        ' other mix falls through to the warning.
        If Main.alarmAct = False And BtnClose.Text = "Cancel" And Main.StopAll Then
            ' Add deleted to log
            For Each resRow As DataRow In Main.alarmEvents.Rows
                ' Rows.Contains searches by primary key, so this lookup needs EventID as the key
                ' of EditalarmEvents.
                If Not Main.EditalarmEvents.Rows.Contains(resRow("EventID")) Then
                    Dim room As String = resRow("Room").ToString
                    Dim phone As String = resRow("Phone").ToString
                    Dim time As String = FormatDateTime(CDate(resRow("Time")), DateFormat.LongTime)
                    Main.WriteLog(room, phone, time, "Alarm Deleted: " & FormatDateTime(CDate(resRow("Start Date")), DateFormat.ShortDate) & " to " & FormatDateTime(CDate(resRow("End Date")), DateFormat.ShortDate) & " on days: " & resRow("Days").ToString)
                End If
            Next
            Main.alarmEvents.Clear()
            For Each row As DataRow In Main.EditalarmEvents.Rows
                Main.alarmEvents.ImportRow(row)
            Next
            ' ImportRow keeps each row's state, so rows marked deleted in the edit copy arrive as
            ' deleted, and AcceptChanges removes them before the XML is written.
            Main.actions.AcceptChanges()
            Main.actions.WriteXml(Main.datfile)
            ' Today's list is refreshed from the rebuilt alarmEvents before the form closes.
            Main.Load_Today()
            Main.Status1.Text = "Changes Accepted"
            Me.Close()
            Exit Sub
        ElseIf BtnClose.Text = "Close" Then
            Main.Status1.Text = "No Changes"
            Me.Close()
            Exit Sub
        End If
        MessageBox.Show("Cannot change Alarms while Alarm in process or enabled")
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        ' Cancelling discards deletions, because nothing has been copied into alarmEvents yet.
        If BtnClose.Text = "Cancel" Then
            Main.Status1.Text = "Deletions Cancelled"
        End If
        Me.Close()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If Main.StopAll Then
            ' With no rows selected the click does nothing and the button text stays unchanged.
            If Not (DGVEvents.SelectedRows.Count > 0) Then
                Exit Sub
            Else
                For Each row As DataGridViewRow In DGVEvents.SelectedRows
                    ' Deleting the row's DataRowView deletes it from EditAlarmEvents and the grid,
                    ' so alarmEvents stays untouched until Apply.
                    CType(row.DataBoundItem, DataRowView).Delete()
                Next
                ' This text change is what lets Apply take its save branch.
                BtnClose.Text = "Cancel"
            End If
        End If
    End Sub

    Private Sub DGVEvents_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DGVEvents.UserDeletedRow
        ' Deleting with the grid's Delete key marks the form as changed, the same way the button
        ' does.
        BtnClose.Text = "Cancel"
    End Sub
End Class
