Public Class Import

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        Dim FD As New OpenFileDialog
        FD.Filter = "text files (*.txt;*.csv)|*.txt;*.csv|All files (*.*)|*.*"
        FD.FilterIndex = 1
        If FD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Read_File(FD.FileName)
        End If
        FD.Dispose()
    End Sub

    ''' <summary>
    ''' Lists each line's room and phone number, split at the first tab or comma. Lines with a blank
    ''' room or number are left out.
    ''' </summary>
    Friend Sub Read_File(ByVal fileName As String)
        TBFile.Text = fileName
        DGVImport.Rows.Clear()
        For Each line In IO.File.ReadAllLines(fileName)
            Dim fields() As String = line.Split({ControlChars.Tab, ","c}, 2)
            If fields.Length = 2 AndAlso Trim(fields(0)) <> "" AndAlso Trim(fields(1)) <> "" Then
                DGVImport.Rows.Add(Trim(fields(0)), Trim(fields(1)))
            End If
        Next
        BtnImport.Enabled = DGVImport.Rows.Count > 0
    End Sub

    Private Sub BtnImport_Click(sender As Object, e As EventArgs) Handles BtnImport.Click
        Dim newIndex As Integer
        For Each row As DataGridViewRow In DGVImport.Rows
            ' As in Settings' Add, an empty list or a blank first slot is filled before the arrays
            ' grow.
            If Main.rooms.Length.Equals(0) Then
                ReDim Main.rooms(0)
                ReDim Main.exts(0)
            End If
            If String.IsNullOrEmpty(Main.rooms(0)) Then
                Main.rooms(0) = row.Cells(0).Value.ToString
                Main.exts(0) = row.Cells(1).Value.ToString
            Else
                newIndex = Main.rooms.Length
                ReDim Preserve Main.rooms(newIndex)
                ReDim Preserve Main.exts(newIndex)
                Main.rooms(newIndex) = row.Cells(0).Value.ToString
                Main.exts(newIndex) = row.Cells(1).Value.ToString
            End If
        Next
        ' Sorting rooms as keys moves exts with them, so pairs stay matched.
        Array.Sort(Main.rooms, Main.exts)
        Main.Save_Settings()
        Main.CmbRoom_Load()
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
