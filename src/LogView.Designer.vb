<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogView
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
        Me.LSTLogs = New System.Windows.Forms.ListBox()
        Me.DGVLog = New System.Windows.Forms.DataGridView()
        Me.ToolTipLogView = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DGVLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LSTLogs
        '
        Me.LSTLogs.Dock = System.Windows.Forms.DockStyle.Left
        Me.LSTLogs.FormattingEnabled = True
        Me.LSTLogs.Location = New System.Drawing.Point(0, 0)
        Me.LSTLogs.Name = "LSTLogs"
        Me.LSTLogs.Size = New System.Drawing.Size(130, 400)
        Me.LSTLogs.TabIndex = 0
        Me.ToolTipLogView.SetToolTip(Me.LSTLogs, "Monthly log files, newest first")
        '
        'DGVLog
        '
        Me.DGVLog.AllowUserToAddRows = False
        Me.DGVLog.AllowUserToDeleteRows = False
        Me.DGVLog.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGVLog.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGVLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVLog.Location = New System.Drawing.Point(130, 0)
        Me.DGVLog.Name = "DGVLog"
        Me.DGVLog.ReadOnly = True
        Me.DGVLog.RowHeadersVisible = False
        Me.DGVLog.Size = New System.Drawing.Size(620, 400)
        Me.DGVLog.TabIndex = 1
        Me.ToolTipLogView.SetToolTip(Me.DGVLog, "Events in the selected log file")
        '
        'LogView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 400)
        Me.Controls.Add(Me.DGVLog)
        Me.Controls.Add(Me.LSTLogs)
        Me.Name = "LogView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activity Logs"
        CType(Me.DGVLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LSTLogs As System.Windows.Forms.ListBox
    Friend WithEvents DGVLog As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTipLogView As System.Windows.Forms.ToolTip
End Class
