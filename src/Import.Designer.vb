<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Import
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TBFile = New System.Windows.Forms.TextBox()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.DGVImport = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnImport = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ToolTipImport = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DGVImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TBFile
        '
        Me.TBFile.Location = New System.Drawing.Point(12, 14)
        Me.TBFile.Name = "TBFile"
        Me.TBFile.ReadOnly = True
        Me.TBFile.Size = New System.Drawing.Size(180, 20)
        Me.TBFile.TabIndex = 100
        Me.ToolTipImport.SetToolTip(Me.TBFile, "File the rooms are read from")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Location = New System.Drawing.Point(198, 12)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.BtnBrowse.TabIndex = 0
        Me.BtnBrowse.Text = "Select File"
        Me.ToolTipImport.SetToolTip(Me.BtnBrowse, "Choose a text file with a room and its phone number on each line")
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'DGVImport
        '
        Me.DGVImport.AllowUserToAddRows = False
        Me.DGVImport.AllowUserToResizeRows = False
        Me.DGVImport.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVImport.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGVImport.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DGVImport.Location = New System.Drawing.Point(12, 41)
        Me.DGVImport.Name = "DGVImport"
        Me.DGVImport.ReadOnly = True
        Me.DGVImport.RowHeadersVisible = False
        Me.DGVImport.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVImport.Size = New System.Drawing.Size(261, 150)
        Me.DGVImport.TabIndex = 1
        Me.ToolTipImport.SetToolTip(Me.DGVImport, "Rooms and phone numbers read from the file")
        '
        'Column1
        '
        Me.Column1.HeaderText = "Room"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Phone"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'BtnImport
        '
        Me.BtnImport.Enabled = False
        Me.BtnImport.Location = New System.Drawing.Point(117, 197)
        Me.BtnImport.Name = "BtnImport"
        Me.BtnImport.Size = New System.Drawing.Size(75, 23)
        Me.BtnImport.TabIndex = 2
        Me.BtnImport.Text = "Import"
        Me.ToolTipImport.SetToolTip(Me.BtnImport, "Add these rooms and phone numbers to the room list")
        Me.BtnImport.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(198, 197)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 3
        Me.BtnCancel.Text = "Cancel"
        Me.ToolTipImport.SetToolTip(Me.BtnCancel, "Close without importing")
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Import
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 230)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnImport)
        Me.Controls.Add(Me.DGVImport)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.TBFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Import"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Import Rooms"
        CType(Me.DGVImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TBFile As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents DGVImport As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnImport As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTipImport As System.Windows.Forms.ToolTip
End Class
