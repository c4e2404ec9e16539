<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ports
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ports))
        Me.LSTPorts = New System.Windows.Forms.ListBox()
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.BtnLogFolderSelect = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ToolTipPorts = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LSTPorts
        '
        Me.LSTPorts.FormattingEnabled = True
        Me.LSTPorts.Location = New System.Drawing.Point(6, 19)
        Me.LSTPorts.Name = "LSTPorts"
        Me.LSTPorts.Size = New System.Drawing.Size(73, 56)
        Me.LSTPorts.TabIndex = 0
        Me.ToolTipPorts.SetToolTip(Me.LSTPorts, "Available Com ports")
        '
        'BtnSelect
        '
        Me.BtnSelect.Location = New System.Drawing.Point(85, 19)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(53, 25)
        Me.BtnSelect.TabIndex = 1
        Me.BtnSelect.Text = "Select"
        Me.ToolTipPorts.SetToolTip(Me.BtnSelect, "Choose selected Com port and check for PB-100")
        Me.BtnSelect.UseVisualStyleBackColor = True
        '
        'BtnLogFolderSelect
        '
        Me.BtnLogFolderSelect.Location = New System.Drawing.Point(12, 96)
        Me.BtnLogFolderSelect.Name = "BtnLogFolderSelect"
        Me.BtnLogFolderSelect.Size = New System.Drawing.Size(147, 29)
        Me.BtnLogFolderSelect.TabIndex = 2
        Me.BtnLogFolderSelect.Text = "Select Log File Folder"
        Me.ToolTipPorts.SetToolTip(Me.BtnLogFolderSelect, "Select folder for program to store monthly log files")
        Me.BtnLogFolderSelect.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnCancel)
        Me.GroupBox1.Controls.Add(Me.BtnSelect)
        Me.GroupBox1.Controls.Add(Me.LSTPorts)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(147, 86)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "COM Port"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(85, 50)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(53, 25)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "Cancel"
        Me.ToolTipPorts.SetToolTip(Me.BtnCancel, "Cancel any changes")
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Ports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(171, 137)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnLogFolderSelect)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Ports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Program Settings"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LSTPorts As System.Windows.Forms.ListBox
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents BtnLogFolderSelect As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTipPorts As System.Windows.Forms.ToolTip
End Class
