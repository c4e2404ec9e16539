<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Errors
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
        Me.TBErrors = New System.Windows.Forms.TextBox()
        Me.ToolTipErrors = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'TBErrors
        '
        Me.TBErrors.BackColor = System.Drawing.SystemColors.Window
        Me.TBErrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBErrors.Location = New System.Drawing.Point(0, 0)
        Me.TBErrors.Multiline = True
        Me.TBErrors.Name = "TBErrors"
        Me.TBErrors.ReadOnly = True
        Me.TBErrors.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TBErrors.Size = New System.Drawing.Size(420, 160)
        Me.TBErrors.TabIndex = 0
        Me.ToolTipErrors.SetToolTip(Me.TBErrors, "Errors recorded since the program started")
        Me.TBErrors.WordWrap = False
        '
        'Errors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 160)
        Me.Controls.Add(Me.TBErrors)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Errors"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Errors"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TBErrors As System.Windows.Forms.TextBox
    Friend WithEvents ToolTipErrors As System.Windows.Forms.ToolTip
End Class
