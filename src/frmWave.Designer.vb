<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmWave
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents AI_OPENWAV As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AI_NEW_TRANSCRIBER As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AI_OPENTRANSCRIBER As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AI_SAVETRANSCRIBER As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AI_SAVE_AS_TRANSCRIBER As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AI_SEPARATOR As System.Windows.Forms.ToolStripSeparator
	Public WithEvents AI_EXIT As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AL_FILE As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AI_CONFIG As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AI_INFO As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AI_WAVHELP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AI_ABOUT As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AL_HELP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents txtProgress As System.Windows.Forms.TextBox
	Public WithEvents cmdMark As System.Windows.Forms.Button
	Public WithEvents txtTimeTo As System.Windows.Forms.TextBox
	Public WithEvents txtTimeFrom As System.Windows.Forms.TextBox
	Public WithEvents rtfTranscribe As System.Windows.Forms.RichTextBox
	Public WithEvents cmdGoTo As System.Windows.Forms.Button
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents cmdPlay As System.Windows.Forms.Button
	Public WithEvents cmdReplay As System.Windows.Forms.Button
	Public WithEvents lblTo As System.Windows.Forms.Label
	Public WithEvents lblFrom As System.Windows.Forms.Label
	Public WithEvents lblTranscript As System.Windows.Forms.Label
	Public WithEvents lblWaveSec As System.Windows.Forms.Label
	Public WithEvents lblWave As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWave))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.AL_FILE = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_OPENWAV = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_NEW_TRANSCRIBER = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_OPENTRANSCRIBER = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_SAVETRANSCRIBER = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_SAVE_AS_TRANSCRIBER = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_SEPARATOR = New System.Windows.Forms.ToolStripSeparator
        Me.AI_EXIT = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_CONFIG = New System.Windows.Forms.ToolStripMenuItem
        Me.AL_HELP = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_INFO = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_WAVHELP = New System.Windows.Forms.ToolStripMenuItem
        Me.AI_ABOUT = New System.Windows.Forms.ToolStripMenuItem
        Me.txtProgress = New System.Windows.Forms.TextBox
        Me.cmdMark = New System.Windows.Forms.Button
        Me.txtTimeTo = New System.Windows.Forms.TextBox
        Me.txtTimeFrom = New System.Windows.Forms.TextBox
        Me.rtfTranscribe = New System.Windows.Forms.RichTextBox
        Me.cmdGoTo = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdPlay = New System.Windows.Forms.Button
        Me.cmdReplay = New System.Windows.Forms.Button
        Me.lblTo = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblTranscript = New System.Windows.Forms.Label
        Me.lblWaveSec = New System.Windows.Forms.Label
        Me.lblWave = New System.Windows.Forms.Label
        Me.SysTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HWavScrollBar = New System.Windows.Forms.HScrollBar
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AL_FILE, Me.AI_CONFIG, Me.AL_HELP})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(679, 24)
        Me.MainMenu1.TabIndex = 16
        '
        'AL_FILE
        '
        Me.AL_FILE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AI_OPENWAV, Me.AI_NEW_TRANSCRIBER, Me.AI_OPENTRANSCRIBER, Me.AI_SAVETRANSCRIBER, Me.AI_SAVE_AS_TRANSCRIBER, Me.AI_SEPARATOR, Me.AI_EXIT})
        Me.AL_FILE.Name = "AL_FILE"
        Me.AL_FILE.Size = New System.Drawing.Size(35, 20)
        Me.AL_FILE.Text = "&File"
        '
        'AI_OPENWAV
        '
        Me.AI_OPENWAV.Name = "AI_OPENWAV"
        Me.AI_OPENWAV.Size = New System.Drawing.Size(200, 22)
        Me.AI_OPENWAV.Text = "Open &Wav File"
        '
        'AI_NEW_TRANSCRIBER
        '
        Me.AI_NEW_TRANSCRIBER.Name = "AI_NEW_TRANSCRIBER"
        Me.AI_NEW_TRANSCRIBER.Size = New System.Drawing.Size(200, 22)
        Me.AI_NEW_TRANSCRIBER.Text = "&New Transcriber File"
        '
        'AI_OPENTRANSCRIBER
        '
        Me.AI_OPENTRANSCRIBER.Name = "AI_OPENTRANSCRIBER"
        Me.AI_OPENTRANSCRIBER.Size = New System.Drawing.Size(200, 22)
        Me.AI_OPENTRANSCRIBER.Text = "&Open Transcriber File"
        '
        'AI_SAVETRANSCRIBER
        '
        Me.AI_SAVETRANSCRIBER.Name = "AI_SAVETRANSCRIBER"
        Me.AI_SAVETRANSCRIBER.Size = New System.Drawing.Size(200, 22)
        Me.AI_SAVETRANSCRIBER.Text = "&Save Transcriber File"
        '
        'AI_SAVE_AS_TRANSCRIBER
        '
        Me.AI_SAVE_AS_TRANSCRIBER.Name = "AI_SAVE_AS_TRANSCRIBER"
        Me.AI_SAVE_AS_TRANSCRIBER.Size = New System.Drawing.Size(200, 22)
        Me.AI_SAVE_AS_TRANSCRIBER.Text = "Save &As Transcriber File"
        '
        'AI_SEPARATOR
        '
        Me.AI_SEPARATOR.Name = "AI_SEPARATOR"
        Me.AI_SEPARATOR.Size = New System.Drawing.Size(197, 6)
        '
        'AI_EXIT
        '
        Me.AI_EXIT.Name = "AI_EXIT"
        Me.AI_EXIT.Size = New System.Drawing.Size(200, 22)
        Me.AI_EXIT.Text = "E&xit"
        '
        'AI_CONFIG
        '
        Me.AI_CONFIG.Name = "AI_CONFIG"
        Me.AI_CONFIG.Size = New System.Drawing.Size(84, 20)
        Me.AI_CONFIG.Text = "&Configuration"
        '
        'AL_HELP
        '
        Me.AL_HELP.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AI_INFO, Me.AI_WAVHELP, Me.AI_ABOUT})
        Me.AL_HELP.Name = "AL_HELP"
        Me.AL_HELP.Size = New System.Drawing.Size(40, 20)
        Me.AL_HELP.Text = "&Help"
        '
        'AI_INFO
        '
        Me.AI_INFO.Name = "AI_INFO"
        Me.AI_INFO.Size = New System.Drawing.Size(170, 22)
        Me.AI_INFO.Text = "&Information"
        '
        'AI_WAVHELP
        '
        Me.AI_WAVHELP.Name = "AI_WAVHELP"
        Me.AI_WAVHELP.Size = New System.Drawing.Size(170, 22)
        Me.AI_WAVHELP.Text = "&Wav File Creation"
        '
        'AI_ABOUT
        '
        Me.AI_ABOUT.Name = "AI_ABOUT"
        Me.AI_ABOUT.Size = New System.Drawing.Size(170, 22)
        Me.AI_ABOUT.Text = "&About"
        '
        'txtProgress
        '
        Me.txtProgress.AcceptsReturn = True
        Me.txtProgress.BackColor = System.Drawing.SystemColors.Window
        Me.txtProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProgress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProgress.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProgress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProgress.Location = New System.Drawing.Point(224, 24)
        Me.txtProgress.MaxLength = 0
        Me.txtProgress.Name = "txtProgress"
        Me.txtProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProgress.Size = New System.Drawing.Size(41, 20)
        Me.txtProgress.TabIndex = 3
        Me.txtProgress.TabStop = False
        '
        'cmdMark
        '
        Me.cmdMark.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMark.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMark.Enabled = False
        Me.cmdMark.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMark.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMark.Location = New System.Drawing.Point(200, 80)
        Me.cmdMark.Name = "cmdMark"
        Me.cmdMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMark.Size = New System.Drawing.Size(81, 33)
        Me.cmdMark.TabIndex = 14
        Me.cmdMark.TabStop = False
        Me.cmdMark.Text = "&Mark"
        Me.cmdMark.UseVisualStyleBackColor = False
        '
        'txtTimeTo
        '
        Me.txtTimeTo.AcceptsReturn = True
        Me.txtTimeTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeTo.Location = New System.Drawing.Point(623, 80)
        Me.txtTimeTo.MaxLength = 0
        Me.txtTimeTo.Name = "txtTimeTo"
        Me.txtTimeTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimeTo.Size = New System.Drawing.Size(49, 20)
        Me.txtTimeTo.TabIndex = 13
        Me.txtTimeTo.TabStop = False
        '
        'txtTimeFrom
        '
        Me.txtTimeFrom.AcceptsReturn = True
        Me.txtTimeFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeFrom.Location = New System.Drawing.Point(546, 80)
        Me.txtTimeFrom.MaxLength = 0
        Me.txtTimeFrom.Name = "txtTimeFrom"
        Me.txtTimeFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimeFrom.Size = New System.Drawing.Size(49, 20)
        Me.txtTimeFrom.TabIndex = 12
        Me.txtTimeFrom.TabStop = False
        '
        'rtfTranscribe
        '
        Me.rtfTranscribe.AcceptsTab = True
        Me.rtfTranscribe.Location = New System.Drawing.Point(16, 165)
        Me.rtfTranscribe.Margin = New System.Windows.Forms.Padding(20)
        Me.rtfTranscribe.Name = "rtfTranscribe"
        Me.rtfTranscribe.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtfTranscribe.Size = New System.Drawing.Size(649, 412)
        Me.rtfTranscribe.TabIndex = 9
        Me.rtfTranscribe.TabStop = False
        Me.rtfTranscribe.Text = ""
        '
        'cmdGoTo
        '
        Me.cmdGoTo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGoTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGoTo.Enabled = False
        Me.cmdGoTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGoTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGoTo.Location = New System.Drawing.Point(304, 80)
        Me.cmdGoTo.Name = "cmdGoTo"
        Me.cmdGoTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGoTo.Size = New System.Drawing.Size(81, 33)
        Me.cmdGoTo.TabIndex = 7
        Me.cmdGoTo.TabStop = False
        Me.cmdGoTo.Text = "&Goto"
        Me.cmdGoTo.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.Enabled = False
        Me.cmdStop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(112, 80)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(65, 33)
        Me.cmdStop.TabIndex = 6
        Me.cmdStop.TabStop = False
        Me.cmdStop.Text = "&Stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'cmdPlay
        '
        Me.cmdPlay.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlay.Enabled = False
        Me.cmdPlay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlay.Location = New System.Drawing.Point(16, 80)
        Me.cmdPlay.Name = "cmdPlay"
        Me.cmdPlay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlay.Size = New System.Drawing.Size(65, 33)
        Me.cmdPlay.TabIndex = 5
        Me.cmdPlay.TabStop = False
        Me.cmdPlay.Text = "&Play"
        Me.cmdPlay.UseVisualStyleBackColor = False
        '
        'cmdReplay
        '
        Me.cmdReplay.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReplay.Enabled = False
        Me.cmdReplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReplay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReplay.Location = New System.Drawing.Point(408, 80)
        Me.cmdReplay.Name = "cmdReplay"
        Me.cmdReplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReplay.Size = New System.Drawing.Size(89, 33)
        Me.cmdReplay.TabIndex = 4
        Me.cmdReplay.TabStop = False
        Me.cmdReplay.Text = "&Replay"
        Me.cmdReplay.UseVisualStyleBackColor = False
        '
        'lblTo
        '
        Me.lblTo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo.Location = New System.Drawing.Point(601, 80)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo.Size = New System.Drawing.Size(25, 25)
        Me.lblTo.TabIndex = 11
        Me.lblTo.Text = "To"
        '
        'lblFrom
        '
        Me.lblFrom.BackColor = System.Drawing.SystemColors.Control
        Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFrom.Location = New System.Drawing.Point(504, 80)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrom.Size = New System.Drawing.Size(36, 25)
        Me.lblFrom.TabIndex = 10
        Me.lblFrom.Text = "From"
        '
        'lblTranscript
        '
        Me.lblTranscript.BackColor = System.Drawing.SystemColors.Control
        Me.lblTranscript.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTranscript.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTranscript.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTranscript.Location = New System.Drawing.Point(16, 120)
        Me.lblTranscript.Name = "lblTranscript"
        Me.lblTranscript.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTranscript.Size = New System.Drawing.Size(545, 25)
        Me.lblTranscript.TabIndex = 8
        '
        'lblWaveSec
        '
        Me.lblWaveSec.BackColor = System.Drawing.SystemColors.Control
        Me.lblWaveSec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaveSec.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaveSec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaveSec.Location = New System.Drawing.Point(408, 24)
        Me.lblWaveSec.Name = "lblWaveSec"
        Me.lblWaveSec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWaveSec.Size = New System.Drawing.Size(73, 17)
        Me.lblWaveSec.TabIndex = 2
        Me.lblWaveSec.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWave
        '
        Me.lblWave.BackColor = System.Drawing.SystemColors.Control
        Me.lblWave.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWave.Location = New System.Drawing.Point(24, 24)
        Me.lblWave.Name = "lblWave"
        Me.lblWave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWave.Size = New System.Drawing.Size(57, 25)
        Me.lblWave.TabIndex = 1
        '
        'HWavScrollBar
        '
        Me.HWavScrollBar.LargeChange = 1
        Me.HWavScrollBar.Location = New System.Drawing.Point(16, 49)
        Me.HWavScrollBar.Name = "HWavScrollBar"
        Me.HWavScrollBar.Size = New System.Drawing.Size(465, 16)
        Me.HWavScrollBar.TabIndex = 17
        '
        'frmWave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(679, 591)
        Me.Controls.Add(Me.HWavScrollBar)
        Me.Controls.Add(Me.txtProgress)
        Me.Controls.Add(Me.cmdMark)
        Me.Controls.Add(Me.txtTimeTo)
        Me.Controls.Add(Me.txtTimeFrom)
        Me.Controls.Add(Me.rtfTranscribe)
        Me.Controls.Add(Me.cmdGoTo)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdPlay)
        Me.Controls.Add(Me.cmdReplay)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.lblTranscript)
        Me.Controls.Add(Me.lblWaveSec)
        Me.Controls.Add(Me.lblWave)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(91, 109)
        Me.Name = "frmWave"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Transcriber"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
	Friend WithEvents SysTimer As System.Windows.Forms.Timer
    Friend WithEvents HWavScrollBar As System.Windows.Forms.HScrollBar
#End Region
End Class
