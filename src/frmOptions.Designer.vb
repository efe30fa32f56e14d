<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOptions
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
	Public WithEvents txtSample As System.Windows.Forms.TextBox
	Public WithEvents FraSample As System.Windows.Forms.GroupBox
	Public WithEvents ComboSeparator As System.Windows.Forms.ComboBox
	Public WithEvents _txtSpeaker_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtSpeaker_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtSpeaker_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtSpeaker_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtSpeaker_0 As System.Windows.Forms.TextBox
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents fraSample3 As System.Windows.Forms.GroupBox
	Public WithEvents chkTabSeparator As System.Windows.Forms.CheckBox
	Public WithEvents chkBlankLineSpeaker As System.Windows.Forms.CheckBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _picOptions_2 As System.Windows.Forms.Panel
	Public WithEvents chkDisableINS As System.Windows.Forms.CheckBox
	Public WithEvents txtRTFFont As System.Windows.Forms.TextBox
	Public WithEvents chkMarkOnCR As System.Windows.Forms.CheckBox
	Public WithEvents cmdFonts As System.Windows.Forms.Button
	Public WithEvents _picOptions_1 As System.Windows.Forms.Panel
	Public WithEvents _optReplayRunIn_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optReplayRunIn_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optReplayRunIn_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optReplayRunIn_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optReplayRunIn_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optReplayRunIn_1 As System.Windows.Forms.RadioButton
	Public WithEvents fraReplayRunIn As System.Windows.Forms.GroupBox
	Public WithEvents TextRunIn As System.Windows.Forms.TextBox
	Public WithEvents chkShowReplayLoop As System.Windows.Forms.CheckBox
	Public WithEvents _optPlayRunIn_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optPlayRunIn_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optPlayRunIn_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optPlayRunIn_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optPlayRunIn_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optPlayRunIn_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraPlayRunIn As System.Windows.Forms.GroupBox
	Public WithEvents _picOptions_0 As System.Windows.Forms.Panel
	Public WithEvents fraSample4 As System.Windows.Forms.GroupBox
	Public WithEvents _picOptions_3 As System.Windows.Forms.Panel
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents tbsOptions As AxMSComctlLib.AxTabStrip
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optPlayRunIn As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optReplayRunIn As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents picOptions As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents txtSpeaker As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._picOptions_2 = New System.Windows.Forms.Panel
		Me.FraSample = New System.Windows.Forms.GroupBox
		Me.txtSample = New System.Windows.Forms.TextBox
		Me.ComboSeparator = New System.Windows.Forms.ComboBox
		Me.fraSample3 = New System.Windows.Forms.GroupBox
		Me._txtSpeaker_4 = New System.Windows.Forms.TextBox
		Me._txtSpeaker_3 = New System.Windows.Forms.TextBox
		Me._txtSpeaker_2 = New System.Windows.Forms.TextBox
		Me._txtSpeaker_1 = New System.Windows.Forms.TextBox
		Me._txtSpeaker_0 = New System.Windows.Forms.TextBox
		Me._Label1_4 = New System.Windows.Forms.Label
		Me._Label1_3 = New System.Windows.Forms.Label
		Me._Label1_2 = New System.Windows.Forms.Label
		Me._Label1_1 = New System.Windows.Forms.Label
		Me._Label1_0 = New System.Windows.Forms.Label
		Me.chkTabSeparator = New System.Windows.Forms.CheckBox
		Me.chkBlankLineSpeaker = New System.Windows.Forms.CheckBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me._picOptions_1 = New System.Windows.Forms.Panel
		Me.chkDisableINS = New System.Windows.Forms.CheckBox
		Me.txtRTFFont = New System.Windows.Forms.TextBox
		Me.chkMarkOnCR = New System.Windows.Forms.CheckBox
		Me.cmdFonts = New System.Windows.Forms.Button
		Me._picOptions_0 = New System.Windows.Forms.Panel
		Me.fraReplayRunIn = New System.Windows.Forms.GroupBox
		Me._optReplayRunIn_3 = New System.Windows.Forms.RadioButton
		Me._optReplayRunIn_5 = New System.Windows.Forms.RadioButton
		Me._optReplayRunIn_2 = New System.Windows.Forms.RadioButton
		Me._optReplayRunIn_4 = New System.Windows.Forms.RadioButton
		Me._optReplayRunIn_0 = New System.Windows.Forms.RadioButton
		Me._optReplayRunIn_1 = New System.Windows.Forms.RadioButton
		Me.TextRunIn = New System.Windows.Forms.TextBox
		Me.chkShowReplayLoop = New System.Windows.Forms.CheckBox
		Me.fraPlayRunIn = New System.Windows.Forms.GroupBox
		Me._optPlayRunIn_5 = New System.Windows.Forms.RadioButton
		Me._optPlayRunIn_4 = New System.Windows.Forms.RadioButton
		Me._optPlayRunIn_3 = New System.Windows.Forms.RadioButton
		Me._optPlayRunIn_2 = New System.Windows.Forms.RadioButton
		Me._optPlayRunIn_1 = New System.Windows.Forms.RadioButton
		Me._optPlayRunIn_0 = New System.Windows.Forms.RadioButton
		Me._picOptions_3 = New System.Windows.Forms.Panel
		Me.fraSample4 = New System.Windows.Forms.GroupBox
		Me.cmdApply = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.tbsOptions = New AxMSComctlLib.AxTabStrip
		Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.optPlayRunIn = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optReplayRunIn = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(components)
		Me.txtSpeaker = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me._picOptions_2.SuspendLayout()
		Me.FraSample.SuspendLayout()
		Me.fraSample3.SuspendLayout()
		Me._picOptions_1.SuspendLayout()
		Me._picOptions_0.SuspendLayout()
		Me.fraReplayRunIn.SuspendLayout()
		Me.fraPlayRunIn.SuspendLayout()
		Me._picOptions_3.SuspendLayout()
		CType(Me.tbsOptions, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optPlayRunIn, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optReplayRunIn, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picOptions, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSpeaker, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_picOptions_2
		'
		Me._picOptions_2.BackColor = System.Drawing.SystemColors.Control
		Me._picOptions_2.Controls.Add(Me.FraSample)
		Me._picOptions_2.Controls.Add(Me.ComboSeparator)
		Me._picOptions_2.Controls.Add(Me.fraSample3)
		Me._picOptions_2.Controls.Add(Me.chkTabSeparator)
		Me._picOptions_2.Controls.Add(Me.chkBlankLineSpeaker)
		Me._picOptions_2.Controls.Add(Me.Label3)
		Me._picOptions_2.Controls.Add(Me.Label6)
		Me._picOptions_2.Controls.Add(Me.Label2)
		Me._picOptions_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._picOptions_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picOptions_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picOptions.SetIndex(Me._picOptions_2, CType(2, Short))
		Me._picOptions_2.Location = New System.Drawing.Point(24, 32)
		Me._picOptions_2.Name = "_picOptions_2"
		Me._picOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picOptions_2.Size = New System.Drawing.Size(421, 236)
		Me._picOptions_2.TabIndex = 6
		Me._picOptions_2.TabStop = True
		'
		'FraSample
		'
		Me.FraSample.BackColor = System.Drawing.SystemColors.Control
		Me.FraSample.Controls.Add(Me.txtSample)
		Me.FraSample.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FraSample.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FraSample.Location = New System.Drawing.Point(280, 120)
		Me.FraSample.Name = "FraSample"
		Me.FraSample.Padding = New System.Windows.Forms.Padding(0)
		Me.FraSample.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FraSample.Size = New System.Drawing.Size(121, 81)
		Me.FraSample.TabIndex = 45
		Me.FraSample.TabStop = False
		Me.FraSample.Text = "Sample"
		'
		'txtSample
		'
		Me.txtSample.AcceptsReturn = True
		Me.txtSample.BackColor = System.Drawing.SystemColors.Control
		Me.txtSample.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtSample.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSample.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSample.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSample.Location = New System.Drawing.Point(8, 16)
		Me.txtSample.MaxLength = 0
		Me.txtSample.Multiline = True
		Me.txtSample.Name = "txtSample"
		Me.txtSample.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSample.Size = New System.Drawing.Size(105, 59)
		Me.txtSample.TabIndex = 46
		Me.txtSample.TabStop = False
		Me.txtSample.Text = "Text1"
		'
		'ComboSeparator
		'
		Me.ComboSeparator.BackColor = System.Drawing.SystemColors.Window
		Me.ComboSeparator.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboSeparator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboSeparator.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboSeparator.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboSeparator.Items.AddRange(New Object() {""":""", """-""", """ """, "None"})
		Me.ComboSeparator.Location = New System.Drawing.Point(280, 56)
		Me.ComboSeparator.Name = "ComboSeparator"
		Me.ComboSeparator.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboSeparator.Size = New System.Drawing.Size(57, 22)
		Me.ComboSeparator.TabIndex = 43
		'
		'fraSample3
		'
		Me.fraSample3.BackColor = System.Drawing.SystemColors.Control
		Me.fraSample3.Controls.Add(Me._txtSpeaker_4)
		Me.fraSample3.Controls.Add(Me._txtSpeaker_3)
		Me.fraSample3.Controls.Add(Me._txtSpeaker_2)
		Me.fraSample3.Controls.Add(Me._txtSpeaker_1)
		Me.fraSample3.Controls.Add(Me._txtSpeaker_0)
		Me.fraSample3.Controls.Add(Me._Label1_4)
		Me.fraSample3.Controls.Add(Me._Label1_3)
		Me.fraSample3.Controls.Add(Me._Label1_2)
		Me.fraSample3.Controls.Add(Me._Label1_1)
		Me.fraSample3.Controls.Add(Me._Label1_0)
		Me.fraSample3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSample3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSample3.Location = New System.Drawing.Point(8, 8)
		Me.fraSample3.Name = "fraSample3"
		Me.fraSample3.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSample3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSample3.Size = New System.Drawing.Size(233, 175)
		Me.fraSample3.TabIndex = 8
		Me.fraSample3.TabStop = False
		Me.fraSample3.Text = "Speaker Names"
		'
		'_txtSpeaker_4
		'
		Me._txtSpeaker_4.AcceptsReturn = True
		Me._txtSpeaker_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtSpeaker_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSpeaker_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSpeaker_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSpeaker.SetIndex(Me._txtSpeaker_4, CType(4, Short))
		Me._txtSpeaker_4.Location = New System.Drawing.Point(80, 144)
		Me._txtSpeaker_4.MaxLength = 0
		Me._txtSpeaker_4.Name = "_txtSpeaker_4"
		Me._txtSpeaker_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSpeaker_4.Size = New System.Drawing.Size(137, 20)
		Me._txtSpeaker_4.TabIndex = 33
		'
		'_txtSpeaker_3
		'
		Me._txtSpeaker_3.AcceptsReturn = True
		Me._txtSpeaker_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtSpeaker_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSpeaker_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSpeaker_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSpeaker.SetIndex(Me._txtSpeaker_3, CType(3, Short))
		Me._txtSpeaker_3.Location = New System.Drawing.Point(80, 112)
		Me._txtSpeaker_3.MaxLength = 0
		Me._txtSpeaker_3.Name = "_txtSpeaker_3"
		Me._txtSpeaker_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSpeaker_3.Size = New System.Drawing.Size(137, 20)
		Me._txtSpeaker_3.TabIndex = 32
		'
		'_txtSpeaker_2
		'
		Me._txtSpeaker_2.AcceptsReturn = True
		Me._txtSpeaker_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtSpeaker_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSpeaker_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSpeaker_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSpeaker.SetIndex(Me._txtSpeaker_2, CType(2, Short))
		Me._txtSpeaker_2.Location = New System.Drawing.Point(80, 80)
		Me._txtSpeaker_2.MaxLength = 0
		Me._txtSpeaker_2.Name = "_txtSpeaker_2"
		Me._txtSpeaker_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSpeaker_2.Size = New System.Drawing.Size(137, 20)
		Me._txtSpeaker_2.TabIndex = 31
		'
		'_txtSpeaker_1
		'
		Me._txtSpeaker_1.AcceptsReturn = True
		Me._txtSpeaker_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtSpeaker_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSpeaker_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSpeaker_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSpeaker.SetIndex(Me._txtSpeaker_1, CType(1, Short))
		Me._txtSpeaker_1.Location = New System.Drawing.Point(80, 48)
		Me._txtSpeaker_1.MaxLength = 0
		Me._txtSpeaker_1.Name = "_txtSpeaker_1"
		Me._txtSpeaker_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSpeaker_1.Size = New System.Drawing.Size(137, 20)
		Me._txtSpeaker_1.TabIndex = 30
		'
		'_txtSpeaker_0
		'
		Me._txtSpeaker_0.AcceptsReturn = True
		Me._txtSpeaker_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtSpeaker_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSpeaker_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSpeaker_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSpeaker.SetIndex(Me._txtSpeaker_0, CType(0, Short))
		Me._txtSpeaker_0.Location = New System.Drawing.Point(80, 16)
		Me._txtSpeaker_0.MaxLength = 0
		Me._txtSpeaker_0.Name = "_txtSpeaker_0"
		Me._txtSpeaker_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSpeaker_0.Size = New System.Drawing.Size(137, 20)
		Me._txtSpeaker_0.TabIndex = 29
		'
		'_Label1_4
		'
		Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
		Me._Label1_4.Location = New System.Drawing.Point(8, 144)
		Me._Label1_4.Name = "_Label1_4"
		Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_4.Size = New System.Drawing.Size(81, 17)
		Me._Label1_4.TabIndex = 38
		Me._Label1_4.Text = "Person 5 (F5)"
		'
		'_Label1_3
		'
		Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
		Me._Label1_3.Location = New System.Drawing.Point(8, 112)
		Me._Label1_3.Name = "_Label1_3"
		Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_3.Size = New System.Drawing.Size(81, 17)
		Me._Label1_3.TabIndex = 37
		Me._Label1_3.Text = "Person 4 (F4)"
		'
		'_Label1_2
		'
		Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
		Me._Label1_2.Location = New System.Drawing.Point(8, 80)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_2.Size = New System.Drawing.Size(81, 17)
		Me._Label1_2.TabIndex = 36
		Me._Label1_2.Text = "Person 3 (F3)"
		'
		'_Label1_1
		'
		Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
		Me._Label1_1.Location = New System.Drawing.Point(8, 48)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_1.Size = New System.Drawing.Size(81, 17)
		Me._Label1_1.TabIndex = 35
		Me._Label1_1.Text = "Person 2 (F2)"
		'
		'_Label1_0
		'
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
		Me._Label1_0.Location = New System.Drawing.Point(8, 16)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(73, 17)
		Me._Label1_0.TabIndex = 34
		Me._Label1_0.Text = "Person 1 (F1)"
		'
		'chkTabSeparator
		'
		Me.chkTabSeparator.BackColor = System.Drawing.SystemColors.Control
		Me.chkTabSeparator.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTabSeparator.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkTabSeparator.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTabSeparator.Location = New System.Drawing.Point(280, 96)
		Me.chkTabSeparator.Name = "chkTabSeparator"
		Me.chkTabSeparator.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTabSeparator.Size = New System.Drawing.Size(17, 17)
		Me.chkTabSeparator.TabIndex = 42
		Me.chkTabSeparator.Text = "Check1"
		Me.chkTabSeparator.UseVisualStyleBackColor = False
		'
		'chkBlankLineSpeaker
		'
		Me.chkBlankLineSpeaker.BackColor = System.Drawing.SystemColors.Control
		Me.chkBlankLineSpeaker.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkBlankLineSpeaker.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkBlankLineSpeaker.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkBlankLineSpeaker.Location = New System.Drawing.Point(280, 16)
		Me.chkBlankLineSpeaker.Name = "chkBlankLineSpeaker"
		Me.chkBlankLineSpeaker.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkBlankLineSpeaker.Size = New System.Drawing.Size(17, 17)
		Me.chkBlankLineSpeaker.TabIndex = 40
		Me.chkBlankLineSpeaker.UseVisualStyleBackColor = False
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(344, 56)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(57, 17)
		Me.Label3.TabIndex = 44
		Me.Label3.Text = "Separator"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(304, 96)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(97, 17)
		Me.Label6.TabIndex = 41
		Me.Label6.Text = "Tab after separator"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(304, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(89, 33)
		Me.Label2.TabIndex = 39
		Me.Label2.Text = "Insert blank line before speaker"
		'
		'_picOptions_1
		'
		Me._picOptions_1.BackColor = System.Drawing.SystemColors.Control
		Me._picOptions_1.Controls.Add(Me.chkDisableINS)
		Me._picOptions_1.Controls.Add(Me.txtRTFFont)
		Me._picOptions_1.Controls.Add(Me.chkMarkOnCR)
		Me._picOptions_1.Controls.Add(Me.cmdFonts)
		Me._picOptions_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picOptions_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picOptions_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picOptions.SetIndex(Me._picOptions_1, CType(1, Short))
		Me._picOptions_1.Location = New System.Drawing.Point(24, 32)
		Me._picOptions_1.Name = "_picOptions_1"
		Me._picOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picOptions_1.Size = New System.Drawing.Size(259, 252)
		Me._picOptions_1.TabIndex = 5
		'
		'chkDisableINS
		'
		Me.chkDisableINS.BackColor = System.Drawing.SystemColors.Control
		Me.chkDisableINS.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDisableINS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDisableINS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDisableINS.Location = New System.Drawing.Point(24, 152)
		Me.chkDisableINS.Name = "chkDisableINS"
		Me.chkDisableINS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDisableINS.Size = New System.Drawing.Size(113, 17)
		Me.chkDisableINS.TabIndex = 47
		Me.chkDisableINS.Text = "Disable INS/OVR"
		Me.chkDisableINS.UseVisualStyleBackColor = False
		'
		'txtRTFFont
		'
		Me.txtRTFFont.AcceptsReturn = True
		Me.txtRTFFont.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtRTFFont.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtRTFFont.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRTFFont.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRTFFont.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRTFFont.Location = New System.Drawing.Point(112, 96)
		Me.txtRTFFont.MaxLength = 0
		Me.txtRTFFont.Multiline = True
		Me.txtRTFFont.Name = "txtRTFFont"
		Me.txtRTFFont.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRTFFont.Size = New System.Drawing.Size(201, 35)
		Me.txtRTFFont.TabIndex = 28
		'
		'chkMarkOnCR
		'
		Me.chkMarkOnCR.BackColor = System.Drawing.SystemColors.Control
		Me.chkMarkOnCR.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMarkOnCR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkMarkOnCR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMarkOnCR.Location = New System.Drawing.Point(24, 56)
		Me.chkMarkOnCR.Name = "chkMarkOnCR"
		Me.chkMarkOnCR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMarkOnCR.Size = New System.Drawing.Size(89, 25)
		Me.chkMarkOnCR.TabIndex = 26
		Me.chkMarkOnCR.Text = "Mark on CR"
		Me.chkMarkOnCR.UseVisualStyleBackColor = False
		'
		'cmdFonts
		'
		Me.cmdFonts.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFonts.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFonts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFonts.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFonts.Location = New System.Drawing.Point(24, 96)
		Me.cmdFonts.Name = "cmdFonts"
		Me.cmdFonts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFonts.Size = New System.Drawing.Size(73, 33)
		Me.cmdFonts.TabIndex = 27
		Me.cmdFonts.Text = "Change Font"
		Me.cmdFonts.UseVisualStyleBackColor = False
		'
		'_picOptions_0
		'
		Me._picOptions_0.BackColor = System.Drawing.SystemColors.Control
		Me._picOptions_0.Controls.Add(Me.fraReplayRunIn)
		Me._picOptions_0.Controls.Add(Me.TextRunIn)
		Me._picOptions_0.Controls.Add(Me.chkShowReplayLoop)
		Me._picOptions_0.Controls.Add(Me.fraPlayRunIn)
		Me._picOptions_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._picOptions_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picOptions_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picOptions.SetIndex(Me._picOptions_0, CType(0, Short))
		Me._picOptions_0.Location = New System.Drawing.Point(24, 48)
		Me._picOptions_0.Name = "_picOptions_0"
		Me._picOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picOptions_0.Size = New System.Drawing.Size(405, 172)
		Me._picOptions_0.TabIndex = 4
		'
		'fraReplayRunIn
		'
		Me.fraReplayRunIn.BackColor = System.Drawing.SystemColors.Control
		Me.fraReplayRunIn.Controls.Add(Me._optReplayRunIn_3)
		Me.fraReplayRunIn.Controls.Add(Me._optReplayRunIn_5)
		Me.fraReplayRunIn.Controls.Add(Me._optReplayRunIn_2)
		Me.fraReplayRunIn.Controls.Add(Me._optReplayRunIn_4)
		Me.fraReplayRunIn.Controls.Add(Me._optReplayRunIn_0)
		Me.fraReplayRunIn.Controls.Add(Me._optReplayRunIn_1)
		Me.fraReplayRunIn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraReplayRunIn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraReplayRunIn.Location = New System.Drawing.Point(136, 0)
		Me.fraReplayRunIn.Name = "fraReplayRunIn"
		Me.fraReplayRunIn.Padding = New System.Windows.Forms.Padding(0)
		Me.fraReplayRunIn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraReplayRunIn.Size = New System.Drawing.Size(110, 121)
		Me.fraReplayRunIn.TabIndex = 15
		Me.fraReplayRunIn.TabStop = False
		Me.fraReplayRunIn.Text = "Replay BackStep"
		'
		'_optReplayRunIn_3
		'
		Me._optReplayRunIn_3.BackColor = System.Drawing.SystemColors.Control
		Me._optReplayRunIn_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optReplayRunIn_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optReplayRunIn_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optReplayRunIn.SetIndex(Me._optReplayRunIn_3, CType(3, Short))
		Me._optReplayRunIn_3.Location = New System.Drawing.Point(8, 64)
		Me._optReplayRunIn_3.Name = "_optReplayRunIn_3"
		Me._optReplayRunIn_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optReplayRunIn_3.Size = New System.Drawing.Size(57, 17)
		Me._optReplayRunIn_3.TabIndex = 16
		Me._optReplayRunIn_3.TabStop = True
		Me._optReplayRunIn_3.Text = "3 sec"
		Me._optReplayRunIn_3.UseVisualStyleBackColor = False
		'
		'_optReplayRunIn_5
		'
		Me._optReplayRunIn_5.BackColor = System.Drawing.SystemColors.Control
		Me._optReplayRunIn_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optReplayRunIn_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optReplayRunIn_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optReplayRunIn.SetIndex(Me._optReplayRunIn_5, CType(5, Short))
		Me._optReplayRunIn_5.Location = New System.Drawing.Point(8, 96)
		Me._optReplayRunIn_5.Name = "_optReplayRunIn_5"
		Me._optReplayRunIn_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optReplayRunIn_5.Size = New System.Drawing.Size(57, 17)
		Me._optReplayRunIn_5.TabIndex = 25
		Me._optReplayRunIn_5.TabStop = True
		Me._optReplayRunIn_5.Text = "5 sec"
		Me._optReplayRunIn_5.UseVisualStyleBackColor = False
		'
		'_optReplayRunIn_2
		'
		Me._optReplayRunIn_2.BackColor = System.Drawing.SystemColors.Control
		Me._optReplayRunIn_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optReplayRunIn_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optReplayRunIn_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optReplayRunIn.SetIndex(Me._optReplayRunIn_2, CType(2, Short))
		Me._optReplayRunIn_2.Location = New System.Drawing.Point(8, 48)
		Me._optReplayRunIn_2.Name = "_optReplayRunIn_2"
		Me._optReplayRunIn_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optReplayRunIn_2.Size = New System.Drawing.Size(57, 17)
		Me._optReplayRunIn_2.TabIndex = 17
		Me._optReplayRunIn_2.TabStop = True
		Me._optReplayRunIn_2.Text = "2 sec"
		Me._optReplayRunIn_2.UseVisualStyleBackColor = False
		'
		'_optReplayRunIn_4
		'
		Me._optReplayRunIn_4.BackColor = System.Drawing.SystemColors.Control
		Me._optReplayRunIn_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optReplayRunIn_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optReplayRunIn_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optReplayRunIn.SetIndex(Me._optReplayRunIn_4, CType(4, Short))
		Me._optReplayRunIn_4.Location = New System.Drawing.Point(8, 80)
		Me._optReplayRunIn_4.Name = "_optReplayRunIn_4"
		Me._optReplayRunIn_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optReplayRunIn_4.Size = New System.Drawing.Size(57, 17)
		Me._optReplayRunIn_4.TabIndex = 20
		Me._optReplayRunIn_4.TabStop = True
		Me._optReplayRunIn_4.Text = "4 sec"
		Me._optReplayRunIn_4.UseVisualStyleBackColor = False
		'
		'_optReplayRunIn_0
		'
		Me._optReplayRunIn_0.BackColor = System.Drawing.SystemColors.Control
		Me._optReplayRunIn_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optReplayRunIn_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optReplayRunIn_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optReplayRunIn.SetIndex(Me._optReplayRunIn_0, CType(0, Short))
		Me._optReplayRunIn_0.Location = New System.Drawing.Point(8, 16)
		Me._optReplayRunIn_0.Name = "_optReplayRunIn_0"
		Me._optReplayRunIn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optReplayRunIn_0.Size = New System.Drawing.Size(57, 17)
		Me._optReplayRunIn_0.TabIndex = 19
		Me._optReplayRunIn_0.TabStop = True
		Me._optReplayRunIn_0.Text = "Off"
		Me._optReplayRunIn_0.UseVisualStyleBackColor = False
		'
		'_optReplayRunIn_1
		'
		Me._optReplayRunIn_1.BackColor = System.Drawing.SystemColors.Control
		Me._optReplayRunIn_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optReplayRunIn_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optReplayRunIn_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optReplayRunIn.SetIndex(Me._optReplayRunIn_1, CType(1, Short))
		Me._optReplayRunIn_1.Location = New System.Drawing.Point(8, 32)
		Me._optReplayRunIn_1.Name = "_optReplayRunIn_1"
		Me._optReplayRunIn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optReplayRunIn_1.Size = New System.Drawing.Size(49, 17)
		Me._optReplayRunIn_1.TabIndex = 18
		Me._optReplayRunIn_1.TabStop = True
		Me._optReplayRunIn_1.Text = "1 sec"
		Me._optReplayRunIn_1.UseVisualStyleBackColor = False
		'
		'TextRunIn
		'
		Me.TextRunIn.AcceptsReturn = True
		Me.TextRunIn.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.TextRunIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextRunIn.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextRunIn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextRunIn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextRunIn.Location = New System.Drawing.Point(16, 128)
		Me.TextRunIn.MaxLength = 0
		Me.TextRunIn.Multiline = True
		Me.TextRunIn.Name = "TextRunIn"
		Me.TextRunIn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextRunIn.Size = New System.Drawing.Size(217, 33)
		Me.TextRunIn.TabIndex = 22
		Me.TextRunIn.Text = "Number of seconds of recording to play " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "before start of current posit" & _
			"ion or replay loop." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		'
		'chkShowReplayLoop
		'
		Me.chkShowReplayLoop.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowReplayLoop.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowReplayLoop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowReplayLoop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowReplayLoop.Location = New System.Drawing.Point(264, 8)
		Me.chkShowReplayLoop.Name = "chkShowReplayLoop"
		Me.chkShowReplayLoop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkShowReplayLoop.Size = New System.Drawing.Size(129, 33)
		Me.chkShowReplayLoop.TabIndex = 21
		Me.chkShowReplayLoop.Text = "Display Replay loop From/To values"
		Me.chkShowReplayLoop.UseVisualStyleBackColor = False
		'
		'fraPlayRunIn
		'
		Me.fraPlayRunIn.BackColor = System.Drawing.SystemColors.Control
		Me.fraPlayRunIn.Controls.Add(Me._optPlayRunIn_5)
		Me.fraPlayRunIn.Controls.Add(Me._optPlayRunIn_4)
		Me.fraPlayRunIn.Controls.Add(Me._optPlayRunIn_3)
		Me.fraPlayRunIn.Controls.Add(Me._optPlayRunIn_2)
		Me.fraPlayRunIn.Controls.Add(Me._optPlayRunIn_1)
		Me.fraPlayRunIn.Controls.Add(Me._optPlayRunIn_0)
		Me.fraPlayRunIn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPlayRunIn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPlayRunIn.Location = New System.Drawing.Point(16, 0)
		Me.fraPlayRunIn.Name = "fraPlayRunIn"
		Me.fraPlayRunIn.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPlayRunIn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPlayRunIn.Size = New System.Drawing.Size(97, 121)
		Me.fraPlayRunIn.TabIndex = 10
		Me.fraPlayRunIn.TabStop = False
		Me.fraPlayRunIn.Text = "Play BackStep"
		'
		'_optPlayRunIn_5
		'
		Me._optPlayRunIn_5.BackColor = System.Drawing.SystemColors.Control
		Me._optPlayRunIn_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPlayRunIn_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPlayRunIn_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPlayRunIn.SetIndex(Me._optPlayRunIn_5, CType(5, Short))
		Me._optPlayRunIn_5.Location = New System.Drawing.Point(8, 96)
		Me._optPlayRunIn_5.Name = "_optPlayRunIn_5"
		Me._optPlayRunIn_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPlayRunIn_5.Size = New System.Drawing.Size(57, 17)
		Me._optPlayRunIn_5.TabIndex = 24
		Me._optPlayRunIn_5.TabStop = True
		Me._optPlayRunIn_5.Text = "5 sec"
		Me._optPlayRunIn_5.UseVisualStyleBackColor = False
		'
		'_optPlayRunIn_4
		'
		Me._optPlayRunIn_4.BackColor = System.Drawing.SystemColors.Control
		Me._optPlayRunIn_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPlayRunIn_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPlayRunIn_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPlayRunIn.SetIndex(Me._optPlayRunIn_4, CType(4, Short))
		Me._optPlayRunIn_4.Location = New System.Drawing.Point(8, 80)
		Me._optPlayRunIn_4.Name = "_optPlayRunIn_4"
		Me._optPlayRunIn_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPlayRunIn_4.Size = New System.Drawing.Size(57, 17)
		Me._optPlayRunIn_4.TabIndex = 23
		Me._optPlayRunIn_4.TabStop = True
		Me._optPlayRunIn_4.Text = "4 sec"
		Me._optPlayRunIn_4.UseVisualStyleBackColor = False
		'
		'_optPlayRunIn_3
		'
		Me._optPlayRunIn_3.BackColor = System.Drawing.SystemColors.Control
		Me._optPlayRunIn_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPlayRunIn_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPlayRunIn_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPlayRunIn.SetIndex(Me._optPlayRunIn_3, CType(3, Short))
		Me._optPlayRunIn_3.Location = New System.Drawing.Point(8, 64)
		Me._optPlayRunIn_3.Name = "_optPlayRunIn_3"
		Me._optPlayRunIn_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPlayRunIn_3.Size = New System.Drawing.Size(57, 17)
		Me._optPlayRunIn_3.TabIndex = 14
		Me._optPlayRunIn_3.TabStop = True
		Me._optPlayRunIn_3.Text = "3 sec"
		Me._optPlayRunIn_3.UseVisualStyleBackColor = False
		'
		'_optPlayRunIn_2
		'
		Me._optPlayRunIn_2.BackColor = System.Drawing.SystemColors.Control
		Me._optPlayRunIn_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPlayRunIn_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPlayRunIn_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPlayRunIn.SetIndex(Me._optPlayRunIn_2, CType(2, Short))
		Me._optPlayRunIn_2.Location = New System.Drawing.Point(8, 48)
		Me._optPlayRunIn_2.Name = "_optPlayRunIn_2"
		Me._optPlayRunIn_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPlayRunIn_2.Size = New System.Drawing.Size(57, 17)
		Me._optPlayRunIn_2.TabIndex = 13
		Me._optPlayRunIn_2.TabStop = True
		Me._optPlayRunIn_2.Text = "2 sec"
		Me._optPlayRunIn_2.UseVisualStyleBackColor = False
		'
		'_optPlayRunIn_1
		'
		Me._optPlayRunIn_1.BackColor = System.Drawing.SystemColors.Control
		Me._optPlayRunIn_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPlayRunIn_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPlayRunIn_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPlayRunIn.SetIndex(Me._optPlayRunIn_1, CType(1, Short))
		Me._optPlayRunIn_1.Location = New System.Drawing.Point(8, 32)
		Me._optPlayRunIn_1.Name = "_optPlayRunIn_1"
		Me._optPlayRunIn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPlayRunIn_1.Size = New System.Drawing.Size(49, 17)
		Me._optPlayRunIn_1.TabIndex = 12
		Me._optPlayRunIn_1.TabStop = True
		Me._optPlayRunIn_1.Text = "1 sec"
		Me._optPlayRunIn_1.UseVisualStyleBackColor = False
		'
		'_optPlayRunIn_0
		'
		Me._optPlayRunIn_0.BackColor = System.Drawing.SystemColors.Control
		Me._optPlayRunIn_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPlayRunIn_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optPlayRunIn_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPlayRunIn.SetIndex(Me._optPlayRunIn_0, CType(0, Short))
		Me._optPlayRunIn_0.Location = New System.Drawing.Point(8, 16)
		Me._optPlayRunIn_0.Name = "_optPlayRunIn_0"
		Me._optPlayRunIn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPlayRunIn_0.Size = New System.Drawing.Size(57, 17)
		Me._optPlayRunIn_0.TabIndex = 11
		Me._optPlayRunIn_0.TabStop = True
		Me._optPlayRunIn_0.Text = "Off"
		Me._optPlayRunIn_0.UseVisualStyleBackColor = False
		'
		'_picOptions_3
		'
		Me._picOptions_3.BackColor = System.Drawing.SystemColors.Control
		Me._picOptions_3.Controls.Add(Me.fraSample4)
		Me._picOptions_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._picOptions_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picOptions_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picOptions.SetIndex(Me._picOptions_3, CType(3, Short))
		Me._picOptions_3.Location = New System.Drawing.Point(-1333, 32)
		Me._picOptions_3.Name = "_picOptions_3"
		Me._picOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picOptions_3.Size = New System.Drawing.Size(379, 252)
		Me._picOptions_3.TabIndex = 7
		'
		'fraSample4
		'
		Me.fraSample4.BackColor = System.Drawing.SystemColors.Control
		Me.fraSample4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSample4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSample4.Location = New System.Drawing.Point(140, 56)
		Me.fraSample4.Name = "fraSample4"
		Me.fraSample4.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSample4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSample4.Size = New System.Drawing.Size(137, 119)
		Me.fraSample4.TabIndex = 9
		Me.fraSample4.TabStop = False
		Me.fraSample4.Text = "Sample 4"
		'
		'cmdApply
		'
		Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
		Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdApply.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdApply.Location = New System.Drawing.Point(328, 297)
		Me.cmdApply.Name = "cmdApply"
		Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdApply.Size = New System.Drawing.Size(73, 25)
		Me.cmdApply.TabIndex = 3
		Me.cmdApply.Text = "Apply"
		Me.cmdApply.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(248, 297)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(166, 297)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(73, 25)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'tbsOptions
		'
		Me.tbsOptions.Location = New System.Drawing.Point(8, 8)
		Me.tbsOptions.Name = "tbsOptions"
		Me.tbsOptions.OcxState = CType(resources.GetObject("tbsOptions.OcxState"), System.Windows.Forms.AxHost.State)
		Me.tbsOptions.Size = New System.Drawing.Size(441, 285)
		Me.tbsOptions.TabIndex = 0
		'
		'frmOptions
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(474, 324)
		Me.Controls.Add(Me._picOptions_2)
		Me.Controls.Add(Me._picOptions_1)
		Me.Controls.Add(Me._picOptions_0)
		Me.Controls.Add(Me._picOptions_3)
		Me.Controls.Add(Me.cmdApply)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.tbsOptions)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(171, 100)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOptions"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Options"
		Me._picOptions_2.ResumeLayout(False)
		Me.FraSample.ResumeLayout(False)
		Me.FraSample.PerformLayout()
		Me.fraSample3.ResumeLayout(False)
		Me.fraSample3.PerformLayout()
		Me._picOptions_1.ResumeLayout(False)
		Me._picOptions_1.PerformLayout()
		Me._picOptions_0.ResumeLayout(False)
		Me._picOptions_0.PerformLayout()
		Me.fraReplayRunIn.ResumeLayout(False)
		Me.fraPlayRunIn.ResumeLayout(False)
		Me._picOptions_3.ResumeLayout(False)
		CType(Me.tbsOptions, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optPlayRunIn, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optReplayRunIn, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picOptions, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSpeaker, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
