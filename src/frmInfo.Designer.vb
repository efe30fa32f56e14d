<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmInfo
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
	Public WithEvents RichTextBoxPrintCtrl1 As System.Windows.Forms.RichTextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.RichTextBoxPrintCtrl1 = New System.Windows.Forms.RichTextBox
		Me.SuspendLayout()
		'
		'RichTextBoxPrintCtrl1
		'
		Me.RichTextBoxPrintCtrl1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.RichTextBoxPrintCtrl1.Name = "RichTextBoxPrintCtrl1"
		Me.RichTextBoxPrintCtrl1.ReadOnly = True
		Me.RichTextBoxPrintCtrl1.TabIndex = 0
		Me.RichTextBoxPrintCtrl1.Text = ""
		'
		'frmInfo
		'
		Me.ClientSize = New System.Drawing.Size(600, 450)
		Me.Controls.Add(Me.RichTextBoxPrintCtrl1)
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "frmInfo"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Information"
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
