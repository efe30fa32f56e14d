' Loads the main form's run-in, marking, progress, font and speaker-label settings into this
' dialog's controls, lets the user edit them, and writes them back to frmWave. Option buttons and
' the font dialog store pending choices in private fields, while check boxes and the separator
' combo are read directly when saving. Save_Configuration copies everything into frmWave's globals
' and restyles the whole transcript. Apply saves and keeps the dialog open, OK saves then closes,
' and Cancel closes without writing anything further. Changing the separator, blank-line or tab
' options rebuilds a preview in txtSample.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmOptions
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Pending run-in choices in whole seconds, equal to the index of the checked option button;
	''' frmWave keeps them in milliseconds.
	''' </summary>
	Private m_ReplayValue As Short
	Private m_PlayValue As Short
	''' <summary>
	''' Pending RTF font, seeded from frmWave in Load and changed only by the font dialog; nothing
	''' uses it until Save_Configuration.
	''' </summary>
	Private m_NewFontName As String
	Private m_NewFontSize As Single
	
	
	Private Sub chkBlankLineSpeaker_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBlankLineSpeaker.CheckStateChanged
		Call FormattxtSample()
	End Sub
	
	Private Sub chkTabSeparator_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTabSeparator.CheckStateChanged
		Call FormattxtSample()
	End Sub
	
	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
		Call Save_Configuration()
	End Sub
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		Me.Close()
	End Sub
	
	Private Sub cmdFonts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFonts.Click
		' The dialog is preset with the pending font, so reopening it shows the last unsaved
		' choice rather than the saved one.
		frmOpenDlg.dlgOpenFileFont.Font = VB6.FontChangeName(frmOpenDlg.dlgOpenFileFont.Font, m_NewFontName)
        frmOpenDlg.dlgOpenFileFont.Font = VB6.FontChangeSize(frmOpenDlg.dlgOpenFileFont.Font, m_NewFontSize)
        With frmOpenDlg.dlgOpenFileFont
            ' Cancelling reverts the pending font to the saved global, which also discards any
            ' earlier unsaved choice made in this dialog.
            If .ShowDialog(Me) = System.Windows.Forms.DialogResult.Cancel Then
                'Restore dialog settings
                m_NewFontName = frmWave.g_RTFFontName
                m_NewFontSize = frmWave.g_RTFFontSize
                txtRTFFont.Text = "Font " & m_NewFontName & vbCrLf
                txtRTFFont.Text = txtRTFFont.Text & "Size " & CStr(m_NewFontSize)
            Else
                ' Bold and italic only produce a warning; only name and size are kept, so the
                ' chosen style is dropped.
                If .Font.Bold Then
                    MsgBox("Selection of Bold is not supported for these RTF files")
                End If
                If .Font.Italic Then
                    MsgBox("Selection of Italic is not supported for these RTF files")
                End If
                m_NewFontName = .Font.Name
                m_NewFontSize = .Font.Size
                txtRTFFont.Text = "Font " & m_NewFontName & vbCrLf
                txtRTFFont.Text = txtRTFFont.Text & "Size " & CStr(m_NewFontSize)
            End If
        End With
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Call Save_Configuration()
		
		Me.Close()
	End Sub
	
	Private Sub Save_Configuration()
		' Seconds back to milliseconds, e.g. option 3 gives 3000.
		frmWave.g_PlayRunIn = m_PlayValue * 1000
		frmWave.g_ReplayRunIn = m_ReplayValue * 1000
		frmWave.g_MarkOnCR = chkMarkOnCR.CheckState
		frmWave.g_DisableINSKey = chkDisableINS.CheckState
		
		frmWave.rtfTranscribe.Font = VB6.FontChangeName(frmWave.rtfTranscribe.Font, m_NewFontName)
		frmWave.rtfTranscribe.Font = VB6.FontChangeSize(frmWave.rtfTranscribe.Font, m_NewFontSize)
		' Also save into Globals
		frmWave.g_RTFFontSize = m_NewFontSize
		frmWave.g_RTFFontName = m_NewFontName
		
		' Need to update all transcript
		Dim OldSelectionStart As Integer
		' The whole text is selected to restyle it, so the caret position is saved first and
		' restored with zero length afterwards.
		OldSelectionStart = frmWave.rtfTranscribe.SelectionStart
		
		With frmWave.rtfTranscribe
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
			' Name and size are changed in two steps on the existing selection font, so its other
			' attributes are carried over.
			.SelectionFont = VB6.FontChangeName(.SelectionFont, m_NewFontName)

			.SelectionFont = VB6.FontChangeSize(.SelectionFont, m_NewFontSize)
			.SelectionStart = OldSelectionStart
			.SelectionLength = 0
		End With
		frmWave.g_SpeakerName1 = txtSpeaker(0).Text
		frmWave.g_SpeakerName2 = txtSpeaker(1).Text
		frmWave.g_SpeakerName3 = txtSpeaker(2).Text
		frmWave.g_SpeakerName4 = txtSpeaker(3).Text
		frmWave.g_SpeakerName5 = txtSpeaker(4).Text
		' This index-to-character mapping must match the reverse mapping in Load and the preview
		' in FormattxtSample; index 3 and anything else store an empty separator.
		Select Case ComboSeparator.SelectedIndex
			Case 0
				frmWave.g_SpeakerSeparator = ":"
			Case 1
				frmWave.g_SpeakerSeparator = "-"
			Case 2
				frmWave.g_SpeakerSeparator = " "
			Case Else
				frmWave.g_SpeakerSeparator = ""
		End Select
		frmWave.g_SpeakerExtraLine = chkBlankLineSpeaker.CheckState
		frmWave.g_SpeakerTab = chkTabSeparator.CheckState
		frmWave.g_ShowWavProgress = chkShowReplayLoop.CheckState
		' Shows or hides the progress form at once rather than waiting for a later event.
		frmWave.ShowFormWavProgress(frmWave.g_ShowWavProgress)
		frmWave.rtfTranscribe.Focus()
	End Sub
	
	Private Sub ComboSeparator_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboSeparator.SelectedIndexChanged
		Call FormattxtSample()
	End Sub
	
	Private Sub frmOptions_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 leaves the modifier flags, where Control alone gives 2, so
        ' the test accepts Ctrl+Tab but not Ctrl+Shift+Tab, which gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If (Shift = 2) And (KeyCode = System.Windows.Forms.Keys.Tab) Then
            ' Tab indexes are 1-based and the last tab wraps to the first, e.g. with 3 tabs: 2
            ' goes to 3, and 3 goes to 1.
            Select Case tbsOptions.SelectedItem.Index
                Case tbsOptions.Tabs.Count
                    tbsOptions.SelectedItem = tbsOptions.Tabs(1)
                Case Else
                    tbsOptions.SelectedItem = tbsOptions.Tabs(tbsOptions.SelectedItem.Index + 1)
            End Select
        End If ' (Shift = 2) And (KeyCode = System.Windows.Forms.Keys.Tab) 
	End Sub
	
	''' <summary>
	''' Builds the preview in output order: previous speaker's line, optional blank line, label with
	''' separator, optional tab, then the new speech.
	''' </summary>
	Private Sub FormattxtSample()
		txtSample.Text = "End of last speaker" & vbCrLf
		If chkBlankLineSpeaker.CheckState = CheckState.Checked Then
			txtSample.Text = txtSample.Text & vbCrLf
		End If
		Select Case ComboSeparator.SelectedIndex
			Case 0
				txtSample.Text = txtSample.Text & "Speaker:"
			Case 1
				txtSample.Text = txtSample.Text & "Speaker-"
			Case 2
				txtSample.Text = txtSample.Text & "Speaker "
			Case 3
				txtSample.Text = txtSample.Text & "Speaker"
			' An index outside 0 to 3, such as -1 when nothing is selected, falls back to 3,
			' meaning no separator.
			Case Else
				MsgBox("Unexpected separator - defaulted to none")
				txtSample.Text = txtSample.Text & "Speaker"
				ComboSeparator.SelectedIndex = 3
		End Select
		If chkTabSeparator.CheckState = CheckState.Checked Then
			txtSample.Text = txtSample.Text & vbTab
		End If
		txtSample.Text = txtSample.Text & "A new person speaking!"
	End Sub
	
	Private Sub frmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Center Form on Screen
		Me.SetBounds(CInt(VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)), CInt(VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2)), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
		
		' Milliseconds to seconds; the result indexes optPlayRunIn, so the stored value must be a
		' whole number of seconds within the buttons' range. Checking the button raises
		' CheckedChanged, which sets the same value again.
		m_PlayValue = frmWave.g_PlayRunIn / 1000
		optPlayRunIn(m_PlayValue).Checked = True
		m_ReplayValue = frmWave.g_ReplayRunIn / 1000
		optReplayRunIn(m_ReplayValue).Checked = True
		If frmWave.g_ShowWavProgress Then
			chkShowReplayLoop.CheckState = CheckState.Checked
		Else
			chkShowReplayLoop.CheckState = CheckState.Unchecked
		End If
		
		If frmWave.g_MarkOnCR Then
			chkMarkOnCR.CheckState = CheckState.Checked
		Else
			chkMarkOnCR.CheckState = CheckState.Unchecked
		End If
		
		If frmWave.g_DisableINSKey Then
			chkDisableINS.CheckState = CheckState.Checked
		Else
			chkDisableINS.CheckState = CheckState.Unchecked
		End If
		
        txtRTFFont.Text = "Font " & frmWave.g_RTFFontName & vbCrLf
        txtRTFFont.Text = txtRTFFont.Text & "Size " & CStr(frmWave.g_RTFFontSize)
		m_NewFontName = frmWave.g_RTFFontName
		m_NewFontSize = frmWave.g_RTFFontSize
		
		txtSpeaker(0).Text = frmWave.g_SpeakerName1
		txtSpeaker(1).Text = frmWave.g_SpeakerName2
		txtSpeaker(2).Text = frmWave.g_SpeakerName3
		txtSpeaker(3).Text = frmWave.g_SpeakerName4
		txtSpeaker(4).Text = frmWave.g_SpeakerName5
		' Unknown separators are shown as none, but the global is only changed if the user then
		' saves.
		Select Case frmWave.g_SpeakerSeparator
			Case ":"
				ComboSeparator.SelectedIndex = 0
			Case "-"
				ComboSeparator.SelectedIndex = 1
			Case " "
				ComboSeparator.SelectedIndex = 2
			Case ""
				ComboSeparator.SelectedIndex = 3
			Case Else
				MsgBox("Unexpected separator - defaulted to none")
				ComboSeparator.SelectedIndex = 3
		End Select
		If frmWave.g_SpeakerExtraLine Then
			chkBlankLineSpeaker.CheckState = CheckState.Checked
		Else
			chkBlankLineSpeaker.CheckState = CheckState.Unchecked
		End If
		If frmWave.g_SpeakerTab Then
			chkTabSeparator.CheckState = CheckState.Checked
		Else
			chkTabSeparator.CheckState = CheckState.Unchecked
		End If
		
		Dim I As Short
		
		' Called once all controls are loaded; the check-state and combo changes above already
		' triggered it with partly loaded values.
		Call FormattxtSample()
		' Only the first panel is placed on the form and enabled; the rest are moved far
		' off-screen and disabled.
		For I = 0 To tbsOptions.Tabs.Count - 1
			If I = 0 Then
				picOptions(I).Left = VB6.TwipsToPixelsX(210)
				picOptions(I).Enabled = True
			Else
				picOptions(I).Left = VB6.TwipsToPixelsX(-20000)
				picOptions(I).Enabled = False
			End If
		Next 
	End Sub
	
	Private Sub optPlayRunIn_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlayRunIn.CheckedChanged
        ' Both the button being unchecked and the one being checked raise this event, so only the
        ' checked one is used. An index above 5 is reported and the previous value is kept.
        If eventSender.Checked Then
            Dim Index As Short = optPlayRunIn.GetIndex(eventSender)
            If Index > 5 Then
                MsgBox("Unexpected Play Run-In value of " & CStr(Index))
            Else
                m_PlayValue = Index
            End If
        End If
    End Sub
	
	Private Sub optReplayRunIn_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optReplayRunIn.CheckedChanged
        If eventSender.Checked Then
            ' Same rule as the play run-in, applied to the replay value.
            Dim Index As Short = optReplayRunIn.GetIndex(eventSender)
            If Index > 5 Then
                MsgBox("Unexpected Replay Run-In value of " & CStr(Index))
            Else
                m_ReplayValue = Index
            End If
        End If
    End Sub
	
	Private Sub tbsOptions_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsOptions.ClickEvent
		Dim I As Short
		
		For I = 0 To tbsOptions.Tabs.Count - 1
			' The selected tab's 1-based index minus one selects the matching 0-based panel, e.g.
			' tab 2 shows picOptions(1).
			If I = tbsOptions.SelectedItem.Index - 1 Then
				picOptions(I).Left = VB6.TwipsToPixelsX(210)
				picOptions(I).Enabled = True
			Else
				picOptions(I).Left = VB6.TwipsToPixelsX(-20000)
				picOptions(I).Enabled = False
			End If
		Next 
	End Sub
End Class
