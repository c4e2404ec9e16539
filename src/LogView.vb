Public Class LogView

    Private Sub LogView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' WriteLog keeps one file a month in the log folder sys(5). The names hold the month's
        ' abbreviation, so they are ordered by when they were last written, newest first.
        For Each logFile In New IO.DirectoryInfo(Main.sys(5)).GetFiles("* VWC.log").OrderByDescending(Function(f) f.LastWriteTime)
            LSTLogs.Items.Add(logFile.Name)
        Next
        If LSTLogs.Items.Count > 0 Then LSTLogs.SelectedIndex = 0
    End Sub

    'Show the chosen log, one column for each field of its header line
    Private Sub LSTLogs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LSTLogs.SelectedIndexChanged
        DGVLog.Rows.Clear()
        DGVLog.Columns.Clear()
        If LSTLogs.SelectedIndex = -1 Then Exit Sub
        Using reader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Main.sys(5) & "\" & LSTLogs.SelectedItem.ToString)
            reader.SetDelimiters(vbTab)
            If Not reader.EndOfData Then
                For Each heading In reader.ReadFields()
                    DGVLog.Columns.Add(heading, heading)
                Next
            End If
            While Not reader.EndOfData
                DGVLog.Rows.Add(reader.ReadFields())
            End While
        End Using
    End Sub
End Class
