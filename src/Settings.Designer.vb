<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.DGVRoom = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblRoom = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnPrevAudio = New System.Windows.Forms.Button()
        Me.BtnSelAudio = New System.Windows.Forms.Button()
        Me.ChkTime = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBAudio = New System.Windows.Forms.ComboBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ToolTipSettings = New System.Windows.Forms.ToolTip(Me.components)
        Me.TBSelAudio = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBRingCount = New System.Windows.Forms.ComboBox()
        Me.CBRetry = New System.Windows.Forms.ComboBox()
        Me.ChkBusy = New System.Windows.Forms.CheckBox()
        Me.TBExt = New Zenvizo.RestrictedTextBox()
        Me.TBRoom = New Zenvizo.RestrictedTextBox()
        Me.CBBeeps = New System.Windows.Forms.ComboBox()
        Me.LblBeep = New System.Windows.Forms.Label()
        Me.ChkFail = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.WMPSettings = New AxWMPLib.AxWindowsMediaPlayer()
        CType(Me.DGVRoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.WMPSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGVRoom
        '
        Me.DGVRoom.AllowUserToAddRows = False
        Me.DGVRoom.AllowUserToDeleteRows = False
        Me.DGVRoom.AllowUserToResizeRows = False
        Me.DGVRoom.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGVRoom.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGVRoom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVRoom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVRoom.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DGVRoom.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVRoom.Location = New System.Drawing.Point(6, 6)
        Me.DGVRoom.Name = "DGVRoom"
        Me.DGVRoom.ReadOnly = True
        Me.DGVRoom.RowHeadersVisible = False
        Me.DGVRoom.RowTemplate.Height = 19
        Me.DGVRoom.RowTemplate.ReadOnly = True
        Me.DGVRoom.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVRoom.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVRoom.Size = New System.Drawing.Size(251, 94)
        Me.DGVRoom.StandardTab = True
        Me.DGVRoom.TabIndex = 4
        Me.ToolTipSettings.SetToolTip(Me.DGVRoom, "List of assigned rooms and phone numbers")
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.HeaderText = "Room"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.ToolTipText = "Room No."
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Phone"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.ToolTipText = "Phone No."
        '
        'LblRoom
        '
        Me.LblRoom.AutoSize = True
        Me.LblRoom.Location = New System.Drawing.Point(6, 110)
        Me.LblRoom.Name = "LblRoom"
        Me.LblRoom.Size = New System.Drawing.Size(55, 13)
        Me.LblRoom.TabIndex = 100
        Me.LblRoom.Text = "Room No."
        Me.ToolTipSettings.SetToolTip(Me.LblRoom, "Enter room number (A-z 0-9 -_ and space)")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Phone No."
        Me.ToolTipSettings.SetToolTip(Me.Label2, "Enter phone number (0-9 * # and ',' for 2 sec pause)")
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(197, 106)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(60, 20)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "Add"
        Me.ToolTipSettings.SetToolTip(Me.BtnAdd, "Add room and phone to list")
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.Location = New System.Drawing.Point(197, 132)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(60, 20)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "Delete"
        Me.ToolTipSettings.SetToolTip(Me.BtnDel, "Delete selected room and phone from list")
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(77, 203)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 26)
        Me.BtnSave.TabIndex = 10
        Me.BtnSave.Text = "Save Settings"
        Me.ToolTipSettings.SetToolTip(Me.BtnSave, "Save any changes")
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnPrevAudio
        '
        Me.BtnPrevAudio.Enabled = False
        Me.BtnPrevAudio.Location = New System.Drawing.Point(140, 42)
        Me.BtnPrevAudio.Name = "BtnPrevAudio"
        Me.BtnPrevAudio.Size = New System.Drawing.Size(117, 26)
        Me.BtnPrevAudio.TabIndex = 7
        Me.BtnPrevAudio.Text = "Preview File"
        Me.ToolTipSettings.SetToolTip(Me.BtnPrevAudio, "Preview audio file")
        Me.BtnPrevAudio.UseVisualStyleBackColor = True
        '
        'BtnSelAudio
        '
        Me.BtnSelAudio.Location = New System.Drawing.Point(140, 10)
        Me.BtnSelAudio.Name = "BtnSelAudio"
        Me.BtnSelAudio.Size = New System.Drawing.Size(117, 26)
        Me.BtnSelAudio.TabIndex = 6
        Me.BtnSelAudio.Text = "Select File"
        Me.ToolTipSettings.SetToolTip(Me.BtnSelAudio, "Select audio file to play")
        Me.BtnSelAudio.UseVisualStyleBackColor = True
        '
        'ChkTime
        '
        Me.ChkTime.AutoSize = True
        Me.ChkTime.CheckAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ChkTime.Location = New System.Drawing.Point(6, 48)
        Me.ChkTime.Name = "ChkTime"
        Me.ChkTime.Size = New System.Drawing.Size(128, 17)
        Me.ChkTime.TabIndex = 103
        Me.ChkTime.Text = "Say time before audio"
        Me.ToolTipSettings.SetToolTip(Me.ChkTime, "Select to have greeting and time played before audio")
        Me.ChkTime.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Audio Type"
        Me.ToolTipSettings.SetToolTip(Me.Label5, "Select alarm audio type")
        '
        'CBAudio
        '
        Me.CBAudio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBAudio.FormattingEnabled = True
        Me.CBAudio.Items.AddRange(New Object() {"None", "Beep", "File"})
        Me.CBAudio.Location = New System.Drawing.Point(73, 14)
        Me.CBAudio.Name = "CBAudio"
        Me.CBAudio.Size = New System.Drawing.Size(61, 21)
        Me.CBAudio.TabIndex = 5
        Me.ToolTipSettings.SetToolTip(Me.CBAudio, "Select alarm audio type")
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(183, 203)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(100, 26)
        Me.BtnCancel.TabIndex = 11
        Me.BtnCancel.Text = "Close"
        Me.ToolTipSettings.SetToolTip(Me.BtnCancel, "Cancel any changes")
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'TBSelAudio
        '
        Me.TBSelAudio.Location = New System.Drawing.Point(6, 93)
        Me.TBSelAudio.Multiline = True
        Me.TBSelAudio.Name = "TBSelAudio"
        Me.TBSelAudio.ReadOnly = True
        Me.TBSelAudio.Size = New System.Drawing.Size(251, 60)
        Me.TBSelAudio.TabIndex = 104
        Me.ToolTipSettings.SetToolTip(Me.TBSelAudio, "Path and filename of selected file")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Selected Audio File:"
        Me.ToolTipSettings.SetToolTip(Me.Label1, "Path and filename of selected file")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "Maximum ring time (seconds)"
        Me.ToolTipSettings.SetToolTip(Me.Label3, "length of time to wait for an answer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "before marki" & _
        "ng call as 'Ring No Answer'")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 13)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Retry count for RNA or busy"
        Me.ToolTipSettings.SetToolTip(Me.Label4, "How many times an alarm will try" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "again if the call was not ans" & _
        "wered" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(5 minutes between attempts)")
        '
        'CBRingCount
        '
        Me.CBRingCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBRingCount.FormattingEnabled = True
        Me.CBRingCount.Items.AddRange(New Object() {"15", "30", "45", "60"})
        Me.CBRingCount.Location = New System.Drawing.Point(175, 15)
        Me.CBRingCount.Name = "CBRingCount"
        Me.CBRingCount.Size = New System.Drawing.Size(63, 21)
        Me.CBRingCount.TabIndex = 8
        Me.ToolTipSettings.SetToolTip(Me.CBRingCount, "length of time to wait for an answer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "before marking call as 'R" & _
        "ing No Answer'")
        '
        'CBRetry
        '
        Me.CBRetry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBRetry.FormattingEnabled = True
        Me.CBRetry.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.CBRetry.Location = New System.Drawing.Point(175, 42)
        Me.CBRetry.Name = "CBRetry"
        Me.CBRetry.Size = New System.Drawing.Size(63, 21)
        Me.CBRetry.TabIndex = 9
        Me.ToolTipSettings.SetToolTip(Me.CBRetry, "How many times an alarm will try" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "again if the call was not ans" & _
        "wered" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(5 minutes between attempts)")
        '
        'ChkBusy
        '
        Me.ChkBusy.AutoSize = True
        Me.ChkBusy.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkBusy.Location = New System.Drawing.Point(38, 69)
        Me.ChkBusy.Name = "ChkBusy"
        Me.ChkBusy.Size = New System.Drawing.Size(187, 17)
        Me.ChkBusy.TabIndex = 102
        Me.ChkBusy.Text = "Retry alarm if busy signal detected"
        Me.ToolTipSettings.SetToolTip(Me.ChkBusy, "Select to retry after 5 minutes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "if a busy signal was detect" & _
        "ed")
        Me.ChkBusy.UseVisualStyleBackColor = True
        '
        'TBExt
        '
        Me.TBExt.CaseInsensitive = True
        Me.TBExt.CharactersAllowed = "1234567890,*#"
        Me.TBExt.Location = New System.Drawing.Point(67, 132)
        Me.TBExt.MaxLength = 32
        Me.TBExt.Name = "TBExt"
        Me.TBExt.Size = New System.Drawing.Size(124, 20)
        Me.TBExt.TabIndex = 1
        Me.ToolTipSettings.SetToolTip(Me.TBExt, "Enter phone number (0-9 * # and ',' for 2 sec pause)")
        '
        'TBRoom
        '
        Me.TBRoom.CaseInsensitive = True
        Me.TBRoom.CharactersAllowed = "abcdefghijklmnopqrstuvwxyz1234567890 '-_"
        Me.TBRoom.Location = New System.Drawing.Point(67, 106)
        Me.TBRoom.MaxLength = 32
        Me.TBRoom.Name = "TBRoom"
        Me.TBRoom.Size = New System.Drawing.Size(124, 20)
        Me.TBRoom.TabIndex = 0
        Me.ToolTipSettings.SetToolTip(Me.TBRoom, "Enter room number (A-z 0-9 -_ and space)")
        '
        'CBBeeps
        '
        Me.CBBeeps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBBeeps.FormattingEnabled = True
        Me.CBBeeps.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.CBBeeps.Location = New System.Drawing.Point(73, 46)
        Me.CBBeeps.Name = "CBBeeps"
        Me.CBBeeps.Size = New System.Drawing.Size(61, 21)
        Me.CBBeeps.TabIndex = 106
        Me.ToolTipSettings.SetToolTip(Me.CBBeeps, "Select alarm audio type")
        '
        'LblBeep
        '
        Me.LblBeep.AutoSize = True
        Me.LblBeep.Location = New System.Drawing.Point(6, 49)
        Me.LblBeep.Name = "LblBeep"
        Me.LblBeep.Size = New System.Drawing.Size(62, 13)
        Me.LblBeep.TabIndex = 107
        Me.LblBeep.Text = "Beep count"
        Me.ToolTipSettings.SetToolTip(Me.LblBeep, "Select alarm audio type")
        '
        'ChkFail
        '
        Me.ChkFail.AutoSize = True
        Me.ChkFail.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkFail.Location = New System.Drawing.Point(54, 92)
        Me.ChkFail.Name = "ChkFail"
        Me.ChkFail.Size = New System.Drawing.Size(155, 17)
        Me.ChkFail.TabIndex = 103
        Me.ChkFail.Text = "Show failure notice window"
        Me.ToolTipSettings.SetToolTip(Me.ChkFail, "Select to be informed of failed alarm delivery attempts")
        Me.ChkFail.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(271, 185)
        Me.TabControl1.TabIndex = 104
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.BtnAdd)
        Me.TabPage1.Controls.Add(Me.DGVRoom)
        Me.TabPage1.Controls.Add(Me.TBExt)
        Me.TabPage1.Controls.Add(Me.BtnDel)
        Me.TabPage1.Controls.Add(Me.TBRoom)
        Me.TabPage1.Controls.Add(Me.LblRoom)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(263, 159)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Assign Numbers"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LblBeep)
        Me.TabPage2.Controls.Add(Me.CBBeeps)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.TBSelAudio)
        Me.TabPage2.Controls.Add(Me.BtnPrevAudio)
        Me.TabPage2.Controls.Add(Me.BtnSelAudio)
        Me.TabPage2.Controls.Add(Me.ChkTime)
        Me.TabPage2.Controls.Add(Me.CBAudio)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(263, 159)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Audio"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ChkFail)
        Me.TabPage3.Controls.Add(Me.ChkBusy)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.CBRetry)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.CBRingCount)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(263, 159)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Call Settings"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'WMPSettings
        '
        Me.WMPSettings.Enabled = True
        Me.WMPSettings.Location = New System.Drawing.Point(16, 203)
        Me.WMPSettings.Name = "WMPSettings"
        Me.WMPSettings.OcxState = CType(resources.GetObject("WMPSettings.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WMPSettings.Size = New System.Drawing.Size(55, 26)
        Me.WMPSettings.TabIndex = 105
        Me.WMPSettings.TabStop = False
        Me.WMPSettings.Visible = False
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(295, 241)
        Me.Controls.Add(Me.WMPSettings)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Alarm Call Settings"
        CType(Me.DGVRoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.WMPSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGVRoom As System.Windows.Forms.DataGridView
    Friend WithEvents LblRoom As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnPrevAudio As System.Windows.Forms.Button
    Friend WithEvents BtnSelAudio As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents CBAudio As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBExt As Zenvizo.RestrictedTextBox
    Friend WithEvents TBRoom As Zenvizo.RestrictedTextBox
    Friend WithEvents ToolTipSettings As System.Windows.Forms.ToolTip
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChkTime As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBSelAudio As System.Windows.Forms.TextBox
    Friend WithEvents ChkBusy As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBRetry As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBRingCount As System.Windows.Forms.ComboBox
    Friend WithEvents LblBeep As System.Windows.Forms.Label
    Friend WithEvents CBBeeps As System.Windows.Forms.ComboBox
    Friend WithEvents ChkFail As System.Windows.Forms.CheckBox
    Friend WithEvents WMPSettings As AxWMPLib.AxWindowsMediaPlayer
End Class
