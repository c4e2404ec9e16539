<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Failure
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
        Me.TBFail = New System.Windows.Forms.TextBox()
        Me.ToolTipFailure = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'TBFail
        '
        Me.TBFail.BackColor = System.Drawing.SystemColors.Window
        Me.TBFail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBFail.Location = New System.Drawing.Point(0, 0)
        Me.TBFail.Multiline = True
        Me.TBFail.Name = "TBFail"
        Me.TBFail.ReadOnly = True
        Me.TBFail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBFail.Size = New System.Drawing.Size(420, 160)
        Me.TBFail.TabIndex = 0
        Me.ToolTipFailure.SetToolTip(Me.TBFail, "Alarm calls that were not delivered after all retries")
        Me.TBFail.WordWrap = False
        '
        'Failure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 160)
        Me.Controls.Add(Me.TBFail)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Failure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Failed Alarm Calls"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TBFail As System.Windows.Forms.TextBox
    Friend WithEvents ToolTipFailure As System.Windows.Forms.ToolTip
End Class
