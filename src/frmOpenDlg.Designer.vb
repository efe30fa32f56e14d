<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOpenDlg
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
	' This form is never shown: it only holds the file and font dialogs.
	Public dlgOpenFileOpen As System.Windows.Forms.OpenFileDialog
	Public dlgOpenFileSave As System.Windows.Forms.SaveFileDialog
	Public dlgOpenFileFont As System.Windows.Forms.FontDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.dlgOpenFileOpen = New System.Windows.Forms.OpenFileDialog
		Me.dlgOpenFileSave = New System.Windows.Forms.SaveFileDialog
		Me.dlgOpenFileFont = New System.Windows.Forms.FontDialog
		'
		'frmOpenDlg
		'
		Me.Name = "frmOpenDlg"
		Me.Text = "frmOpenDlg"

	End Sub
#End Region
End Class
