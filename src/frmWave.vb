' Plays an audio file through MCI command strings sent to a device opened under the alias
' myaudiofile, while the user types a transcript into the rich text box. Load restores the
' options, any recovery copy of the text and the last audio file and position, and FormClosed
' writes them back and deletes the recovery copy. Play, Stop, Replay, GoTo, the scroll bar and the
' marks all share the millisecond fields m_FromMark, m_ToMark and m_AudioFileFromPos, which set
' where the next Play starts and which range Replay plays. A timer started by Play and Replay
' polls the device and moves the scroll bar and progress text until playback ends.
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Class frmWave
#Region "Declarations"


    'Windows API routines

    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer

    ''' <summary>
    ''' Fills lpstrBuffer with the text for an MCI return code. Each MCI call below passes its code
    ''' here and stores the result in m_errorMCISuccess; a result that converts to False makes the
    ''' caller show the text and stop.
    ''' </summary>
    Private Declare Function mciGetErrorString Lib "winmm.dll" Alias "mciGetErrorStringA" (ByVal dwError As Integer, ByVal lpstrBuffer As String, ByVal uLength As Integer) As Integer


    ''' <summary>
    ''' Return code of the most recent mciSendString call, read straight after by mciGetErrorString.
    ''' </summary>
    Private m_retVal As Integer = 0
    ''' <summary>
    ''' One reply buffer shared by every status call. Its 128 characters match the length passed
    ''' with it. Each later status call overwrites it, so a reply must be read before the next MCI
    ''' call.
    ''' </summary>
    Private m_returnMCIStringData As String = Space(128) 'receives returned string
    ''' <summary>
    ''' Error text buffer, 128 characters to match the length passed to mciGetErrorString.
    ''' </summary>
    Private m_errorMCIString As String = Space(128) 'receives returned error string
    Private m_errorMCISuccess As Boolean 'variable to hold returned error value
    ''' <summary>
    ''' Length in milliseconds, read by OpenWavFile after the time format is set. It is the divisor
    ''' for every scroll bar value and the upper limit for GoTo.
    ''' </summary>
    Private m_AudioFileLengthMS As Integer = 0
    ''' <summary>
    ''' Position the next play command starts from. This can be m_FromMark less a run-in, so it may
    ''' sit before the From time shown.
    ''' </summary>
    Private m_AudioFileFromPos As Integer = 0
    ''' <summary>
    ''' End point used only by Replay, copied from m_ToMark.
    ''' </summary>
    Private m_AudioFileToPos As Integer = 0
    ''' <summary>
    ''' Last position read by GetCurrentMCIPosition. It keeps its old value when that read fails.
    ''' </summary>
    Private m_AudioFileCurrPosMS As Integer = 0
    ''' <summary>
    ''' Position read from the LastWavPos setting at Load and passed to OpenWavFile as the start
    ''' point.
    ''' </summary>
    Private m_LastAudioFilePosition As Integer
    ''' <summary>
    ''' Start of the replay range, shown in txtTimeFrom. This is also the value saved as LastWavPos.
    ''' </summary>
    Private m_FromMark As Integer
    ''' <summary>
    ''' End of the replay range, shown in txtTimeTo and set by Stop. Replay plays only while it is
    ''' at or after m_FromMark.
    ''' </summary>
    Private m_ToMark As Integer
    ''' <summary>
    ''' An empty name means the text has no file yet, so SaveTranscriberFile asks for one.
    ''' </summary>
    Private m_TranscriberFileName As String
    ''' <summary>
    ''' Full path of the audio file in use. Callers of OpenWavFile set it only after the open
    ''' succeeds.
    ''' </summary>
    Private m_AudioFileName As String
    ''' <summary>
    ''' Path of the recovery copy of the text. Its name is kept in the TempRTFFile setting between
    ''' sessions, so Load can find it after an unclean exit.
    ''' </summary>
    Private m_TempRTFFileName As String
    ''' <summary>
    ''' Set when the text has changed since the last save or load. The save prompts on New, Open and
    ''' close depend on it.
    ''' </summary>
    Private m_rtfTextUpdated As Boolean 'Indicates that the contents of this form have changed from last save
    ''' <summary>
    ''' Every audio path opened this session. The double-click handler uses it to find the file a
    ''' mark names. The array has one more slot than m_DynArrayAudioFilesCount.
    ''' </summary>
    Private m_DynArrayAudioFiles() As String
    ''' <summary>
    ''' Number of filled entries in m_DynArrayAudioFiles.
    ''' </summary>
    Private m_DynArrayAudioFilesCount As Short
    ''' <summary>
    ''' Set by GoTo, by following a mark, and by the scroll bar when nothing is playing. It makes
    ''' the next Play start from m_AudioFileFromPos instead of the device's current position, and
    ''' Play clears it.
    ''' </summary>
    Private m_ManualPositionOverride As Boolean
    ''' <summary>
    ''' Toggled by Enter in KeyPress, so that with Mark on CR set only the first of two Enters in a
    ''' row places a mark.
    ''' </summary>
    Private m_DoubleCR As Boolean
    ''' <summary>
    ''' Stays False until the first KeyPress. Until then, TextChanged raised by LoadFile or by
    ''' setting Text does not count as a user change.
    ''' </summary>
    Private m_FirstCharChanged As Boolean


    'Used to correct fault in rtfTranscribe control where 1 CR is recorded as 2 CR
    'An extra CR is generated if the cursor is placed just after the CR and at the start of the next line.

    'Globals
    Const m_conInterval As Short = 50

    ''' <summary>
    ''' While True, Resize leaves the control sizes alone.
    ''' </summary>
    Private IsInitializing As Boolean ' Indicates the form is initializing.

    ''' <summary>
    ''' The public g_ fields hold the options. Load reads each from the Transcriber/Setup settings
    ''' and FormClosed writes each back.
    ''' </summary>
    Public g_ShowWavProgress As Boolean

    ''' <summary>
    ''' Subtracted directly from the millisecond m_FromMark by Replay. For example, 3000 with From
    ''' at 60000 starts replay at 57000.
    ''' </summary>
    Public g_ReplayRunIn As Integer

    ''' <summary>
    ''' Subtracted directly from the millisecond start position by Play. For example, 2000 with the
    ''' device at 65000 plays from 63000.
    ''' </summary>
    Public g_PlayRunIn As Integer

    ''' <summary>
    ''' When True, Enter (in KeyPress) and each speaker key (in KeyDown) insert a time mark through
    ''' cmdMark_Click.
    ''' </summary>
    Public g_MarkOnCR As Boolean

    ''' <summary>
    ''' When True, KeyDown marks the Insert key as handled, so the control never switches to
    ''' overwrite mode.
    ''' </summary>
    Public g_DisableINSKey As Boolean
    'RTF configuration options
    Public g_RTFFontSize As Single
    Public g_RTFFontName As String

    'Speakers configuration options
    Public g_SpeakerName1 As String
    Public g_SpeakerName2 As String
    Public g_SpeakerName3 As String
    Public g_SpeakerName4 As String
    Public g_SpeakerName5 As String
    ''' <summary>
    ''' Appended right after the speaker name, with no space added, when a function key inserts a
    ''' speaker label.
    ''' </summary>
    Public g_SpeakerSeparator As String
    Public g_SpeakerExtraLine As Boolean
    Public g_SpeakerTab As Boolean
    '*************************

    'MCI modes
    Public Const MCI_MODE_NOT_OPEN As Integer = 11
    Public Const MCI_MODE_STOP As Integer = 12
    Public Const MCI_MODE_PLAY As Integer = 13
    Public Const MCI_MODE_RECORD As Integer = 14
    Public Const MCI_MODE_SEEK As Integer = 15
    Public Const MCI_MODE_PAUSE As Integer = 16
    Public Const MCI_MODE_READY As Integer = 17

    'MCI time formats
    Public Const MCI_FORMAT_MILLISECONDS As Integer = 0
    Public Const MCI_FORMAT_HMS As Integer = 1
    Public Const MCI_FORMAT_MSF As Integer = 2
    Public Const MCI_FORMAT_FRAMES As Integer = 3
    Public Const MCI_FORMAT_SMPTE_24 As Integer = 4
    Public Const MCI_FORMAT_SMPTE_25 As Integer = 5
    Public Const MCI_FORMAT_SMPTE_30 As Integer = 6
    Public Const MCI_FORMAT_SMPTE_30DROP As Integer = 7
    Public Const MCI_FORMAT_BYTES As Integer = 8
    Public Const MCI_FORMAT_SAMPLES As Integer = 9
    Public Const MCI_FORMAT_TMSF As Integer = 10

    Public Event ValueChanged As EventHandler


#End Region
#Region "File Menu"

    ''' <summary>
    ''' Shows or hides the From/To labels and text boxes together. Load calls it with
    ''' g_ShowWavProgress. The argument is passed ByRef but is not changed.
    ''' </summary>
    Public Sub ShowFormWavProgress(ByRef a_ShowFields As Boolean)
        If a_ShowFields Then
            lblTo.Visible = True
            lblFrom.Visible = True
            txtTimeFrom.Visible = True
            txtTimeTo.Visible = True
        Else
            lblTo.Visible = False
            lblFrom.Visible = False
            txtTimeFrom.Visible = False
            txtTimeTo.Visible = False
        End If
    End Sub

    Public Sub AI_CONFIG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_CONFIG.Click
        frmOptions.Show()
    End Sub
    ''' <summary>
    ''' Closing the form runs frmWave_FormClosed, which offers to save the text and stores the
    ''' settings.
    ''' </summary>
    Public Sub AI_EXIT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_EXIT.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Fills the About form's labels after showing it. The disclaimer text is appended to whatever
    ''' the label already holds. A failure to focus the OK button is ignored through On Error Resume
    ''' Next.
    ''' </summary>
    Public Sub AI_ABOUT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_ABOUT.Click
        frmAbout.Show()
        frmAbout.lblDescription.Text = "Transcribe from a Wav file into an RTF text file using keyboard control of the play back process."
        frmAbout.lblDisclaimer.Text = frmAbout.lblDisclaimer.Text & "    This is a trial version -  use at your own risk. " & vbNewLine
        frmAbout.lblDisclaimer.Text = frmAbout.lblDisclaimer.Text & vbNewLine & "Please do not distribute. "
        frmAbout.lblDisclaimer.Text = frmAbout.lblDisclaimer.Text & vbNewLine & vbNewLine & "Contact help@support.example with any enquiries, bug reports or suggestions for improvements."
        Call WaitForEventsToFinish(50)
        On Error Resume Next
        frmAbout.cmdOK.Focus()
    End Sub
    ''' <summary>
    ''' Builds the information text by appending one paragraph at a time. The first assignment
    ''' replaces any earlier content, so showing it again does not double the text.
    ''' </summary>
    Public Sub AI_INFO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_INFO.Click
        frmInfo.Show()
        frmInfo.Text = "Information"
        frmInfo.RichTextBoxPrintCtrl1.Text = "Use this Transcriber application to transcribe from a WAV file into an RTF file using keyboard or mouse controls." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "1. Create the WAV file by recording your interview from a tape/minidisc player onto the PC using your soundcard. See Help->WAV file for more information on how to do this." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "2. Open the WAV file from the File menu and the name of the file appears along the top of the window. The user can open a different WAV file at any point and can move to any point in that file by moving the slider bar on the status bar." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "3. A file (*.rtf) is opened from the File menu and if the specified filename does not exist, it is created. When this file is saved for the first time, the user will be prompted for a filename. The filename of the transcriber file is displayed above the text window the user is typing into. " & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "4. Alternatively, start typing into the blank window and the user will be prompted for a filename when the program is exited. " & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "5. When the user closes the program or opens a different rtf file, any changes will be saved. This rtf file can also be saved by using the File->Save Transcriber command. The short cut Ctrl-S can also be used from within the RTF window to save the contents of the RTF file." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "6. When the user exits the program, the current transcriber file, WAV file and position within that WAV file are remembered and used as defaults next time the Transcriber program is started. " & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "7. The buttons on the form carry out the following operations:" & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Play (short cut is Alt-P): Plays the Wav file from the current point. Updates the From time." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Stop (short cut is Alt-S): Stops the Wav file playback. Updates the To time." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Goto (short cut is Alt-G): Allows the user to specify a time in minutes and seconds (m:ss) to start the playback from. You will need to use Play to continue playing from that position. " & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Mark (short cut is Alt-M): Places a timestamp in the rtf file indicating the name of the WAV file and the time in m:ss format surrounded by '<' and '>' to separate it from the text. This can be useful in returning to a place in the WAV file or finding places on a recorded MD which has had all the track marks removed so that only one track is present on the MD." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Replay (short cut is Alt-R): Replays the section of the WAV file from the point when Play was last pressed to when Stop was pressed. This is shown numerically by the values in the From and To boxes if the Replay loop values option is turned on." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "8. Double-clicking on a timestamp in the RTF file will automatically go to that point in the appropriate WAV file. If the WAV file has not been opened during this user session, then the user will be given an Open File dialogue to open it." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "9. The RTF file containing your text can be read into a suitable editor such as Word and then saved in the appropriate format for the data analysis package." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbNewLine & vbNewLine

        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbNewLine & "Configuration " & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "WAV file" & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Play backstep: Specify the number of seconds (0,1-5) of play run-in which is played when the Play key is pressed." & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Replay backstep: Specify the number of seconds (0,1-5) of playback run-in before the actual start of the playback loop defined by pressing the Play/Stop controls." & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Display Replay From/To time values: Indicates if the fields displaying the To/From limits of the current Replay loop should be visible " & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "RTF file" & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Mark on CR: Indicates if a Mark should be placed in the transcript file each time CR is typed. If two CR are typed then only one mark is inserted; use Ctrl-CR to just insert a CR with no mark. " & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Change Font: Allows the user to change the font of the RTF file" & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Disable INS/OVR: Ignores the INSERT key so that typed text is always inserted and never overwrites existing text. Useful if you keep hitting the Insert key instead of Delete." & vbNewLine & vbNewLine

        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Speakers" & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Names: Type in the name of the speaker to be associated with this function key." & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Insert blank line before speaker: Automatically inserts CR before the speaker when the function key is pressed. Note: If the Mark On CR box is ticked, then a Mark will also be inserted just before this additional CR." & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Separator: Select the separator - :, -, space or none to be appended to the speaker's name." & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Tab after Separator: Indicates is a TAB character should be appended after the separator. A preview window shows what the output line will look like." & vbNewLine & vbNewLine

        Call WaitForEventsToFinish(50)
    End Sub
    ''' <summary>
    ''' Offers a save only when there is text and it has changed, then starts an unnamed, empty
    ''' transcript.
    ''' </summary>
    Public Sub AI_NEW_TRANSCRIBER_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_NEW_TRANSCRIBER.Click
        On Error GoTo ErrHand
        If Len(rtfTranscribe.Text) > 0 And m_rtfTextUpdated Then
            If MsgBox("Do you want to save this transcriber text?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveTranscriberFile(False)
            End If
        End If
        m_rtfTextUpdated = False
        rtfTranscribe.Text = ""
        m_TranscriberFileName = ""
        ' Clearing LastTranscriberFile stops the next Load from reopening the transcript just
        ' left.
        SaveSetting("Transcriber", "Setup", "LastTranscriberFile", "")
        Me.lblTranscript.Text = ""
        ' The recovery copy is overwritten with the empty text, so a later recovery cannot bring
        ' the old transcript back.
        rtfTranscribe.SaveFile(m_TempRTFFileName, RichTextBoxStreamType.RichText)
        rtfTranscribe.Focus()
        Exit Sub
ErrHand:
        MsgBox("Debug 1")
        DisplayErrorMessageBox()
    End Sub

    ''' <summary>
    ''' Passing True makes SaveTranscriberFile ask for a new name even when the text already has
    ''' one.
    ''' </summary>
    Public Sub AI_SAVE_AS_TRANSCRIBER_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_SAVE_AS_TRANSCRIBER.Click
        SaveTranscriberFile(True)
        rtfTranscribe.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the information window text with recording instructions, built one paragraph at a
    ''' time.
    ''' </summary>
    Public Sub AI_WAVHELP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_WAVHELP.Click
        frmInfo.Show()
        frmInfo.Text = "Wav File Help"
        frmInfo.RichTextBoxPrintCtrl1.Text = "Instructions on creating WAV files from interview recordings" & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "1. I have found this easy to do using the shareware program called GoldWave which can be downloaded from the internet (<http://www.goldwave.com>). Once you have downloaded the file, double-click on it to install it - it is a simple process. The program needs to be configured with the following options to minimise the size of the WAV file on the PC:" & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Options->Controls, select Record tab; select Unbounded option." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Options->Controls, select Record tab; select Disable Write Cache option." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Options->File, select Hard Disk option." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & vbTab & "Options->File Types, enter WAV in file name extension and hit the ‘+’ button. Set Rate to 8000, Skip bytes to 0, Format to Telephony, attributes to mu-law, mono (happens automatically when select Telephony)." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "2. To record from your cassette or MD player connect the headphone socket on that machine to the microphone socket on the soundcard of the PC using a suitable lead." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "3.In Goldwave open a new sound file - File->New and select Voice. Also set the time of the recording to a value which is larger than the length of your recording. Will open a new Sound window." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "4. Open Device Controls by selecting Tools->Device Controls." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "5. Start recording on the PC by holding down the Ctrl key at the same time as clicking on the record button in the Device Control window." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "6. Start playing the tape recorder or minidisc player and the PC will start recording the interview material." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "7. Stop the recording in the Device Control window once all the interview material has been recorded (setting the length of the recording in the new sound file (step 4) appears to have no control over how long the recording lasts - you need to stop it manually)." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "8. Save the recording on the PC by clicking File->Save (or click on the Save icon) and you will be prompted to save it as a wav file. Select the mu-law, mono option to save to disk. This recording will be the length pre-selected in step 3." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "9. OR, to save disk space, use the right hand mouse button and click just after the end of the actual recording (when the horizontal line is straight). This should leave everything to the LHS of this vertical line highlighted, i.e. the section of the WAV file which contains your recording. Then do File->Save Selection As to save this smaller version of the recording. The file be about 5MB for each 10 minutes of recording." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "10. This wav file can now be used by the Transcriber program (and even saved onto a CD-ROM for permanent storage)." & vbNewLine & vbNewLine
        frmInfo.RichTextBoxPrintCtrl1.Text = frmInfo.RichTextBoxPrintCtrl1.Text & "Note - depending on the processor power of your PC, you may find it best not to use the PC whilst re-recording the interview on the PC. Otherwise you may end up with blank sections in the WAV file where the processor worked on e.g. giving you a web page instead of recording what was coming through the microphone socket. Try it and see."


        Call WaitForEventsToFinish(50)
    End Sub

    ''' <summary>
    ''' Opens the audio file on the MCI alias, reads its length and moves to a_StartPos, then
    ''' updates the scroll bar, times and marks. It returns True only when every step up to the
    ''' length check succeeds. It does not set m_AudioFileName. a_StartPos is ByRef, so resetting it
    ''' to 0 below also changes the caller's variable.
    ''' </summary>
    Private Function OpenWavFile(ByRef a_AudioFileName As String, ByRef a_StartPos As Integer) As Boolean
        Dim l_MyAudioFileName As String
        Dim l_FilesIndex As Short
        Dim l_ScrollBarValue As Short
        Dim l_FileAlreadyOpened As Boolean

        'Open the Wav file again if its already opened with a different scroll bar setting
        ' The file open so far is closed below, so its controls are off until this one is accepted.
        SysTimer.Enabled = False
        cmdPlay.Enabled = False
        cmdStop.Enabled = False
        cmdReplay.Enabled = False
        cmdGoTo.Enabled = False
        cmdMark.Enabled = False

        ' The path is wrapped in quotes so that a path with spaces stays one argument in the MCI
        ' command string.
        l_MyAudioFileName = """" & a_AudioFileName & """"
        ' Closes whatever the alias held so that the open below can reuse it. The result is not
        ' checked, since nothing may be open yet.
        m_retVal = mciSendString("close myaudiofile wait", 0, 0, 0)
        m_retVal = mciSendString("open " & l_MyAudioFileName & " type mpegvideo alias myaudiofile wait", 0, 0, 0)
        m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
        If Not m_errorMCISuccess Then
            MsgBox("Failed to open audio file " & l_MyAudioFileName & " with error message " & m_errorMCIString)
            Return False
        End If
        ' Milliseconds are set first, so that length, position, seek and play values below all use
        ' that unit.
        m_retVal = mciSendString("set myaudiofile time format milliseconds wait", m_returnMCIStringData, 128, 0)
        m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
        If Not m_errorMCISuccess Then
            MsgBox("Failed to set format as ms for audio file " & l_MyAudioFileName & " with error message " & m_errorMCIString)
            Return False
        End If
        ' The length comes back as text in m_returnMCIStringData, and Val reads its leading
        ' number.
        m_retVal = mciSendString("status myaudiofile length wait", m_returnMCIStringData, 128, 0)
        m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
        If Not m_errorMCISuccess Then
            MsgBox("Failed to get length of of audio file " & l_MyAudioFileName & " with error message " & m_errorMCIString)
            Return False
        End If
        ' A zero length is rejected. Val also gives 0 for a reply that does not start with a
        ' number.
        If Val(m_returnMCIStringData) = 0 Then
            MsgBox("Audio file " & l_MyAudioFileName & " has 0 length")
            Return False
        End If
        cmdPlay.Enabled = True
        cmdStop.Enabled = True
        cmdReplay.Enabled = True
        cmdGoTo.Enabled = True
        cmdMark.Enabled = True
        cmdMark.Visible = True
        SysTimer.Enabled = True
        m_AudioFileLengthMS = Val(m_returnMCIStringData)
        Me.Text = DialogCaption & a_AudioFileName
        Me.lblWave.Text = MillisecToMinSecOutput(0)
        Me.lblWaveSec.Text = MillisecToMinSecOutput(m_AudioFileLengthMS)
        ' A start past the end of the file, for example 90000 in a 60000 file, becomes 0, so the
        ' file plays from the beginning.
        If a_StartPos > m_AudioFileLengthMS Then
            a_StartPos = 0
        End If


        ' For a nonzero start the device seeks there, and both marks are set to it. The replay
        ' range stays empty until Stop sets m_ToMark. A failed seek is reported but the open still
        ' counts as a success.
        If a_StartPos <> 0 Then
            m_AudioFileFromPos = a_StartPos
            m_AudioFileCurrPosMS = a_StartPos
            m_retVal = mciSendString("seek myaudiofile to " & m_AudioFileFromPos.ToString & " wait", 0, 0, 0)
            m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
            If Not m_errorMCISuccess Then
                MsgBox("Failed to seek device from position " & m_AudioFileFromPos & " with error message " & m_errorMCIString)
            End If
            ' The scroll bar shows percent of length. For example, 30000 of 120000 gives 0.25 *
            ' 100 = 25, and conversion to Short rounds any fraction.
            l_ScrollBarValue = (m_AudioFileFromPos / m_AudioFileLengthMS) * 100
            ' A value above Maximum - LargeChange + 1, the highest value the user can drag to, is
            ' set to 100.
            If (l_ScrollBarValue > (HWavScrollBar.Maximum - HWavScrollBar.LargeChange + 1)) Then
                l_ScrollBarValue = 100
            End If

            HWavScrollBar.Value = l_ScrollBarValue
            m_FromMark = m_AudioFileFromPos
            m_ToMark = m_AudioFileFromPos
            txtTimeFrom.Text = MillisecToMinSecOutput(m_AudioFileFromPos)
            txtTimeTo.Text = MillisecToMinSecOutput(m_AudioFileFromPos)
            Me.txtProgress.Text = MillisecToMinSecOutput(m_AudioFileFromPos)

        Else
            ' A start of 0 seeks to the start and resets the marks, progress and scroll bar to
            ' zero. m_AudioFileCurrPosMS is not changed here.
            m_retVal = mciSendString("seek myaudiofile to start wait", 0, 0, 0)
            m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
            If Not m_errorMCISuccess Then
                MsgBox("Failed to seek device from start with error message " & m_errorMCIString)
            End If
            HWavScrollBar.Value = 0
            m_AudioFileFromPos = 0
            m_FromMark = 0
            m_ToMark = 0
            txtTimeFrom.Text = MillisecToMinSecOutput(0)
            txtTimeTo.Text = MillisecToMinSecOutput(0)
            Me.txtProgress.Text = MillisecToMinSecOutput(0)
        End If
        ' A case-insensitive compare means a path that differs only in letter case is recorded
        ' once.
        l_FileAlreadyOpened = False
        If m_DynArrayAudioFilesCount > 0 Then
            For l_FilesIndex = 0 To (m_DynArrayAudioFilesCount - 1)
                If UCase(m_DynArrayAudioFiles(l_FilesIndex)) = UCase(a_AudioFileName) Then
                    l_FileAlreadyOpened = True
                    Exit For
                End If
            Next l_FilesIndex
        End If
        If Not l_FileAlreadyOpened Then
            m_DynArrayAudioFilesCount = m_DynArrayAudioFilesCount + 1
            ' ReDim to the new count gives count + 1 slots. For example, the first file makes the
            ' count 1 and the array two slots, and fills slot 0.
            ReDim Preserve m_DynArrayAudioFiles(m_DynArrayAudioFilesCount)
            m_DynArrayAudioFiles(m_DynArrayAudioFilesCount - 1) = a_AudioFileName
        End If
        rtfTranscribe.Focus()
        Return True
        Exit Function
ErrHand:
        MsgBox("Debug 2")
        DisplayErrorMessageBox()
        Resume L1
L1:
        Me.Close()
        Return False
    End Function

    ''' <summary>
    ''' The timer is stopped before the dialog. OpenWavDialogue leaves FileName empty on cancel, and
    ''' that ends the handler here.
    ''' </summary>
    Public Sub AI_OPENWAV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_OPENWAV.Click

        SysTimer.Enabled = False
        Call OpenWavDialogue()
        If frmOpenDlg.dlgOpenFileOpen.FileName = "" Then
            Exit Sub
        End If

        'Open Wav file dialogue
        'Changing this string file name will also change the line in Private Sub frmWave_FormClosed

        If OpenWavFile(frmOpenDlg.dlgOpenFileOpen.FileName, 0) = False Then
            MsgBox("Open WAV file " & frmOpenDlg.dlgOpenFileOpen.FileName & " failed")
            Exit Sub
        End If

        ' Only a successful open updates m_AudioFileName and the LastWavFile setting.
        m_AudioFileName = frmOpenDlg.dlgOpenFileOpen.FileName
        SaveSetting("Transcriber", "Setup", "LastWavFile", m_AudioFileName)

    End Sub

    ''' <summary>
    ''' Shows the open dialog for audio files. FileName is cleared first, so a cancel or an error
    ''' leaves it empty, and callers test for that.
    ''' </summary>
    Private Sub OpenWavDialogue()
        SysTimer.Enabled = False
        frmOpenDlg.dlgOpenFileOpen.Filter = "Supported Music Files (*.mid, *.mp3, *.wav, *wma)|*.mid;*.mp3;*.wav;*.wma"
        frmOpenDlg.dlgOpenFileOpen.FilterIndex = 1
        frmOpenDlg.dlgOpenFileOpen.ReadOnlyChecked = True
        frmOpenDlg.dlgOpenFileOpen.CheckFileExists = True
        frmOpenDlg.dlgOpenFileOpen.FileName = ""
        frmOpenDlg.dlgOpenFileOpen.InitialDirectory = ""
        Dim l_lastSlash As Short
        ' The dialog starts in the folder of the current audio file, trailing separator included.
        ' For example, "C:\rec\a.wav" has its last separator at position 7, giving "C:\rec\".
        If m_AudioFileName <> "" Then
            l_lastSlash = InStrRev(m_AudioFileName, Path.DirectorySeparatorChar)
            If l_lastSlash > 0 Then
                frmOpenDlg.dlgOpenFileOpen.InitialDirectory = Strings.Left(m_AudioFileName, l_lastSlash)
            End If
        End If
        ' Errors from here to the end, the dialog included, are skipped.
        On Error Resume Next
        Dim l_DialogResult As DialogResult = frmOpenDlg.dlgOpenFileOpen.ShowDialog()
        If l_DialogResult = DialogResult.Cancel Then
            Exit Sub
        End If
        frmOpenDlg.dlgOpenFileSave.FileName = frmOpenDlg.dlgOpenFileOpen.FileName
    End Sub

    ''' <summary>
    ''' Offers to save changed text, then loads the chosen RTF file. A name that does not exist yet
    ''' gives empty, unnamed text.
    ''' </summary>
    Public Sub AI_OPENTRANSCRIBER_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_OPENTRANSCRIBER.Click
        On Error GoTo ErrHand

        If Len(rtfTranscribe.Text) > 0 And m_rtfTextUpdated Then
            If MsgBox("Do you want to save this transcriber text?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveTranscriberFile(False)
            End If
        End If

        'Open transcriber file
        frmOpenDlg.dlgOpenFileOpen.Filter = "Transcription File (*.rtf)|*.rtf"
        frmOpenDlg.dlgOpenFileSave.Filter = "Transcription File (*.rtf)|*.rtf"
        ' The dialogs are set up from scratch because they are shared with the audio open and the
        ' save code, which leave their own filters and names.
        frmOpenDlg.dlgOpenFileOpen.FilterIndex = 2
        frmOpenDlg.dlgOpenFileSave.FilterIndex = 2
        frmOpenDlg.dlgOpenFileSave.CreatePrompt = True
        frmOpenDlg.dlgOpenFileOpen.CheckFileExists = False
        frmOpenDlg.dlgOpenFileOpen.CheckPathExists = False
        frmOpenDlg.dlgOpenFileOpen.ShowReadOnly = False
        frmOpenDlg.dlgOpenFileOpen.FileName = ""
        frmOpenDlg.dlgOpenFileSave.FileName = ""
        frmOpenDlg.dlgOpenFileOpen.InitialDirectory = ""
        frmOpenDlg.dlgOpenFileSave.InitialDirectory = ""
        Dim l_LastSlash As Short
        ' The dialogs start in the folder of the current transcript.
        If m_TranscriberFileName <> "" Then
            l_LastSlash = InStrRev(m_TranscriberFileName, Path.DirectorySeparatorChar)
            If l_LastSlash > 0 Then
                frmOpenDlg.dlgOpenFileOpen.InitialDirectory = Strings.Left(m_TranscriberFileName, l_LastSlash)
                frmOpenDlg.dlgOpenFileSave.InitialDirectory = Strings.Left(m_TranscriberFileName, l_LastSlash)
            End If
        End If
        ' Errors in the dialog are skipped and execution continues with the next line. ErrHand
        ' covers the steps before it and the loading after it.
        On Error Resume Next
        Dim l_DialogResult As DialogResult = frmOpenDlg.dlgOpenFileOpen.ShowDialog()
        ' Cancel leaves the current text and file name as they were.
        If l_DialogResult = DialogResult.Cancel Then
            Exit Sub
        End If
        If Err.Number <> 0 Then
            Exit Sub
        End If
        ' A name that does not exist yet starts an empty text, as Help > Information says. A file
        ' that can't be loaded leaves the text and its file name as they were.
        On Error GoTo ErrHand

        frmOpenDlg.dlgOpenFileSave.FileName = frmOpenDlg.dlgOpenFileOpen.FileName
        If Dir(frmOpenDlg.dlgOpenFileOpen.FileName) = "" Then
            rtfTranscribe.Text = ""
        Else
            rtfTranscribe.LoadFile(frmOpenDlg.dlgOpenFileOpen.FileName, RichTextBoxStreamType.RichText)
        End If
        ' Empty text is left unnamed, so the first save asks for a name. Loaded text gets the
        ' configured font name and size.
        If rtfTranscribe.TextLength = 0 Then
            m_TranscriberFileName = ""
            rtfTranscribe.Text = ""
        Else
            m_TranscriberFileName = frmOpenDlg.dlgOpenFileOpen.FileName
            rtfTranscribe.Font = VB6.FontChangeName(rtfTranscribe.Font, g_RTFFontName)
            rtfTranscribe.Font = VB6.FontChangeSize(rtfTranscribe.Font, g_RTFFontSize)
        End If
        ' The recovery copy is made to match the text just loaded.
        rtfTranscribe.SaveFile(m_TempRTFFileName, RichTextBoxStreamType.RichText)
        SaveSetting("Transcriber", "Setup", "LastTranscriberFile", m_TranscriberFileName)
        rtfTranscribe.SelectionStart = Len(rtfTranscribe.Text)
        rtfTranscribe.Focus()
        ' The change flag is cleared only after LoadFile and SaveFile. After the first keypress of
        ' the session, TextChanged raised by loading would have set it.
        m_rtfTextUpdated = False
        Me.lblTranscript.Text = frmOpenDlg.dlgOpenFileOpen.FileName
        Exit Sub
ErrHand:
        ' Error 75 is a path or file access error, reported with the file name. Any other error
        ' gets the general error box.
        If Err.Number = 75 Then
            MsgBox("The specified path/file name " & m_TranscriberFileName & " cannot be accessed (maybe because already open in Word) or is invalid.")
        Else
            MsgBox("Debug 3")
            DisplayErrorMessageBox()
        End If
    End Sub

    ''' <summary>
    ''' GoTo asks for m:ss. An empty answer, which is also what Cancel returns, does nothing.
    ''' </summary>
    Private Sub cmdGoTo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGoTo.Click

        Dim l_MyWavPos As String

        l_MyWavPos = InputBox("Enter time (m:ss)", "GoTo")
        If l_MyWavPos = "" Then
            Exit Sub
        End If
        SetAudioFilePos(l_MyWavPos)

    End Sub

    ''' <summary>
    ''' Parses a m:ss string and makes it the new From, To and progress position. The device is
    ''' paused but not sought. m_ManualPositionOverride makes the next Play start there. For
    ''' example, "1:30" becomes 90000.
    ''' </summary>
    Private Sub SetAudioFilePos(ByRef a_MyTimeString As String)
        Dim l_MyNewTimeMS As Integer
        Dim l_ValidString As Boolean
        Dim l_ScrollBarValue As Short

        l_MyNewTimeMS = MinSecOutputToMillisec(a_MyTimeString, l_ValidString)
        If Not l_ValidString Then
            Exit Sub
        End If
        ' A time past the end is refused before anything changes.
        If l_MyNewTimeMS > m_AudioFileLengthMS Then
            MsgBox("Time entered is longer than this audio recording")
            Exit Sub
        End If


        ' Pausing keeps the device open at its position. The timer is stopped so that it does not
        ' overwrite the progress shown next.
        If playingStatus() Then
            m_retVal = mciSendString("pause myaudiofile wait", 0, 0, 0)
            m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)

            If Not m_errorMCISuccess Then
                MsgBox("Failed to pause device with error message " & m_errorMCIString)
                Exit Sub
            End If
            SysTimer.Enabled = False
        End If

        m_AudioFileFromPos = l_MyNewTimeMS
        m_FromMark = l_MyNewTimeMS
        txtTimeFrom.Text = MillisecToMinSecOutput(m_FromMark)
        m_ToMark = m_FromMark
        txtTimeTo.Text = txtTimeFrom.Text
        txtProgress.Text = txtTimeFrom.Text

        ' Same percent scaling and clamp as in OpenWavFile.
        l_ScrollBarValue = (m_AudioFileFromPos / m_AudioFileLengthMS) * 100
        If (l_ScrollBarValue > (HWavScrollBar.Maximum - HWavScrollBar.LargeChange + 1)) Then
            l_ScrollBarValue = 100
        End If
        HWavScrollBar.Value = l_ScrollBarValue
        m_ManualPositionOverride = True
        rtfTranscribe.Focus()
    End Sub

    ''' <summary>
    ''' Inserts " &lt;name time&gt; " at the caret, replacing any selection. While playing, the time
    ''' is read live from the device. Otherwise it is the To time, which Stop, GoTo, the scroll bar
    ''' or OpenWavFile last set.
    ''' </summary>
    Private Sub cmdMark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMark.Click

        Dim l_TimeStamp As String
        Dim xpos As Short

        rtfTranscribe.Focus()
        ' A mark is the file name without its folder, a space and the time, for example "<a.wav
        ' 2:05>". If the stored name has no folder separator, only the time is written.
        xpos = InStrRev(m_AudioFileName, Path.DirectorySeparatorChar)
        If xpos > 0 Then
            ' Takes the text after the last separator. For example, "C:\rec\a.wav" has length 12
            ' and its last separator at 7, so the last 5 characters give "a.wav".
            l_TimeStamp = Strings.Right(m_AudioFileName, Len(m_AudioFileName) - xpos)
            If playingStatus() Then
                GetCurrentMCIPosition()
                l_TimeStamp = l_TimeStamp & " " & MillisecToMinSecOutput(m_AudioFileCurrPosMS)
            Else
                l_TimeStamp = l_TimeStamp & " " & txtTimeTo.Text
            End If
        Else
            If playingStatus() Then
                GetCurrentMCIPosition()
                l_TimeStamp = MillisecToMinSecOutput(m_AudioFileCurrPosMS)
            Else
                l_TimeStamp = txtTimeTo.Text
            End If
        End If
        rtfTranscribe.SelectedText = " <" & l_TimeStamp & "> "

    End Sub

    ''' <summary>
    ''' Pauses rather than stops, so the device keeps its position for the next Play. The paused
    ''' position becomes the end of the replay range.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        On Error GoTo ErrHand

        SysTimer.Enabled = False
        m_retVal = mciSendString("pause myaudiofile wait", 0, 0, 0)
        m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)

        If Not m_errorMCISuccess Then
            MsgBox("Failed to pause device when Stop pressed with error message " & m_errorMCIString)
            Exit Sub
        End If

        GetCurrentMCIPosition()
        m_ToMark = m_AudioFileCurrPosMS
        txtTimeTo.Text = MillisecToMinSecOutput(m_AudioFileCurrPosMS)
        ' If the user sought backwards before stopping, From is pulled back to To, so Replay still
        ' gets a range with From at or before To.
        If m_ToMark < m_FromMark Then
            m_FromMark = m_ToMark
            txtTimeFrom.Text = txtTimeTo.Text
        End If
        StatusBarUpdate()
        rtfTranscribe.Focus()
        Exit Sub
ErrHand:
        MsgBox("Debug 9")
        DisplayErrorMessageBox()
        Resume Next
    End Sub


    ''' <summary>
    ''' Formats milliseconds as m:ss, truncating any part of a second. For example, 125400 gives 125
    ''' seconds, which is "2:05". The argument is not changed.
    ''' </summary>
    Private Function MillisecToMinSecOutput(ByRef a_InputMillisec As Integer) As String
        Dim l_MinuteString As String
        Dim l_SecString As String
        Dim l_Millisec As Integer

        ' Despite its name, l_Millisec holds whole seconds after this line, and whole minutes
        ' after the later division.
        l_Millisec = a_InputMillisec \ 1000
        l_SecString = VB6.Format(l_Millisec Mod 60, "")
        If Len(l_SecString) = 1 Then
            l_SecString = "0" & l_SecString
        End If
        ' Minutes are not folded into hours. For example, 3725000 gives "62:05".
        l_Millisec = l_Millisec \ 60
        l_MinuteString = VB6.Format(l_Millisec, "")
        MillisecToMinSecOutput = l_MinuteString & ":" & l_SecString

    End Function

    ''' <summary>
    ''' Parses m:ss into milliseconds. On bad input it shows a message, sets a_ValidString to False
    ''' and returns 0, so callers must test the flag rather than the value.
    ''' </summary>
    Private Function MinSecOutputToMillisec(ByRef a_MyTimeString As String, ByRef a_ValidString As Boolean) As Integer
        Dim l_xpos As Integer
        Dim l_MinuteString As String
        Dim l_SecondString As String
        Dim l_MyTime As String

        ' "%" is read as a space and the ends are trimmed, so the leading space left when a mark
        ' is split is harmless.
        l_MyTime = Replace(a_MyTimeString, "%", " ")
        l_MyTime = Trim(l_MyTime)
        l_xpos = InStr(1, l_MyTime, ":", CompareMethod.Text)
        If l_xpos = 0 Then
            MsgBox("Incorrect time format entered")
            MinSecOutputToMillisec = 0
            a_ValidString = False
            Exit Function

        End If
        l_MinuteString = Strings.Left(l_MyTime, l_xpos - 1)
        ' Seconds are the last two characters. For example, "2:5" gives ":5", which IsNumeric
        ' rejects.
        l_SecondString = Strings.Right(l_MyTime, 2)
        If Not IsNumeric(l_MinuteString) Then
            MsgBox("Incorrect min entered")
            MinSecOutputToMillisec = 0
            a_ValidString = False
            Exit Function
        End If
        If Not IsNumeric(l_SecondString) Then
            MsgBox("Incorrect sec entered (should be ss)")
            MinSecOutputToMillisec = 0
            a_ValidString = False
            Exit Function
        End If
        ' For example, "2:05" gives 2 * 60 * 1000 + 5 * 1000 = 125000.
        MinSecOutputToMillisec = CInt(Val(l_MinuteString)) * 60 * 1000 + CInt(Val(l_SecondString)) * 1000
        a_ValidString = True


    End Function

    ''' <summary>
    ''' Picks a start point, then plays to the end of the file. Unless a manual position is pending,
    ''' the device's current position becomes the new From mark and playback starts g_PlayRunIn
    ''' earlier. A pending GoTo or scroll position is used as already set.
    ''' </summary>
    Private Sub cmdPlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPlay.Click
        On Error GoTo ErrHand

        ' The timer is enabled before playing, so the progress display follows playback from the
        ' first tick.
        SysTimer.Enabled = True
        GetCurrentMCIPosition()

        ' With no From mark yet, a pending manual position is used as set. Otherwise the current
        ' position becomes From. For example, at 1500 with a 2000 run-in, playback starts at 1500
        ' because there is too little to step back.
        If m_FromMark = 0 Then
            If m_ManualPositionOverride Then
                m_ManualPositionOverride = False
            Else
                m_FromMark = m_AudioFileCurrPosMS
                txtTimeFrom.Text = MillisecToMinSecOutput(m_FromMark)
                If m_AudioFileCurrPosMS > g_PlayRunIn Then
                    m_AudioFileFromPos = m_AudioFileCurrPosMS - g_PlayRunIn
                Else
                    m_AudioFileFromPos = m_AudioFileCurrPosMS
                End If
            End If
        Else
            ' A device still at position 0 while a From mark exists replays from
            ' m_AudioFileFromPos less the run-in, rather than resetting From to 0.
            If m_AudioFileCurrPosMS = 0 Then
                m_ManualPositionOverride = False
                'take replay backstep
                If m_AudioFileFromPos > g_PlayRunIn Then
                    m_AudioFileFromPos = m_AudioFileFromPos - g_PlayRunIn
                End If
            Else
                ' A pending manual position is stepped back by the run-in. Otherwise this is
                ' resuming after Stop, and the paused position becomes the new From.
                If m_ManualPositionOverride Then
                    m_ManualPositionOverride = False
                    'take replay backstep
                    If m_AudioFileFromPos > g_PlayRunIn Then
                        m_AudioFileFromPos = m_AudioFileFromPos - g_PlayRunIn
                    End If
                Else
                    m_FromMark = m_AudioFileCurrPosMS
                    txtTimeFrom.Text = MillisecToMinSecOutput(m_FromMark)
                    If m_AudioFileCurrPosMS > g_PlayRunIn Then
                        m_AudioFileFromPos = m_AudioFileCurrPosMS - g_PlayRunIn
                    Else
                        m_AudioFileFromPos = m_AudioFileCurrPosMS
                    End If
                End If
            End If
        End If
        ' Without "wait" the command returns as soon as playback begins, so the form stays
        ' responsive and the timer tracks progress.
        m_retVal = mciSendString("play myaudiofile from " & m_AudioFileFromPos.ToString, 0, 0, 0)
        m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
        If Not m_errorMCISuccess Then
            MsgBox("Failed to play device from position " & m_AudioFileFromPos & " with error message " & m_errorMCIString)
            Exit Sub
        End If

        ' The From mark is saved on every Play, so an unclean exit still restores a recent
        ' position.
        SaveSetting("Transcriber", "Setup", "LastWavPos", VB6.Format(m_FromMark))
        StatusBarUpdate()

        rtfTranscribe.Focus()
        Exit Sub
ErrHand:
        MsgBox("Debug 10")
        DisplayErrorMessageBox()
    End Sub
    ''' <summary>
    ''' Plays from m_FromMark less g_ReplayRunIn up to m_ToMark. For example, From 60000, To 75000
    ''' and run-in 3000 play 57000 to 75000. If To is before From nothing plays, but the status bar
    ''' is still refreshed.
    ''' </summary>
    Private Sub cmdReplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReplay.Click
        On Error GoTo ErrHand
        SysTimer.Enabled = True
        If m_ToMark >= m_FromMark Then
            If m_FromMark > g_ReplayRunIn Then
                m_AudioFileFromPos = m_FromMark - g_ReplayRunIn
            Else
                m_AudioFileFromPos = m_FromMark
            End If
            m_AudioFileToPos = m_ToMark
            m_retVal = mciSendString("play myaudiofile from " & m_AudioFileFromPos.ToString & " to " & m_AudioFileToPos.ToString, 0, 0, 0)
            m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
            If Not m_errorMCISuccess Then
                MsgBox("Failed to play device from position " & m_AudioFileFromPos & "to position " & m_AudioFileToPos & " with error message " & m_errorMCIString)
                Exit Sub
            End If
        End If
        StatusBarUpdate()
        rtfTranscribe.Focus()
        Exit Sub
ErrHand:
        MsgBox("Debug 11")
        DisplayErrorMessageBox()
    End Sub

    ''' <summary>
    ''' Saves under the current name, or asks for one if the text has none.
    ''' </summary>
    Public Sub AI_SAVETRANSCRIBER_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AI_SAVETRANSCRIBER.Click
        On Error GoTo ErrHand

        SaveTranscriberFile(False)
        rtfTranscribe.Focus()
        Exit Sub
ErrHand:
        MsgBox("Debug 4")
        DisplayErrorMessageBox()
    End Sub

    ''' <summary>
    ''' Restores the session. It reads every option, drops remembered files that no longer exist or
    ''' have the wrong extension, loads either the recovery copy or the last transcript, makes sure
    ''' a recovery file exists, then reopens the last audio file at its last position.
    ''' </summary>
    Private Sub frmWave_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHand

        m_DynArrayAudioFilesCount = 0
        m_ManualPositionOverride = False
        m_DoubleCR = False
        m_TranscriberFileName = GetSetting("Transcriber", "Setup", "LastTranscriberFile", "")

        m_AudioFileName = GetSetting("Transcriber", "Setup", "LastWavFile", "")
        m_LastAudioFilePosition = Val(GetSetting("Transcriber", "Setup", "LastWavPos", "0"))

        ' GetSetting returns strings. They convert to the Boolean, Integer and Single fields on
        ' assignment, and CStr(False) as a default converts back to False.
        g_ShowWavProgress = GetSetting("Transcriber", "Setup", "WavProgress", CStr(False))
        g_ReplayRunIn = GetSetting("Transcriber", "Setup", "g_ReplayRunIn", CStr(0))
        g_PlayRunIn = GetSetting("Transcriber", "Setup", "g_PlayRunIn", CStr(0))
        g_MarkOnCR = GetSetting("Transcriber", "Setup", "g_MarkOnCR", CStr(False))
        g_DisableINSKey = GetSetting("Transcriber", "Setup", "g_DisableINSKey", CStr(False))

        g_RTFFontName = GetSetting("Transcriber", "Setup", "g_RTFFontName", "Courier")
        g_RTFFontSize = GetSetting("Transcriber", "Setup", "g_RTFFontSize", CStr(10))
        g_SpeakerName1 = GetSetting("Transcriber", "Setup", "Speaker1", "")
        g_SpeakerName2 = GetSetting("Transcriber", "Setup", "Speaker2", "")
        g_SpeakerName3 = GetSetting("Transcriber", "Setup", "Speaker3", "")
        g_SpeakerName4 = GetSetting("Transcriber", "Setup", "Speaker4", "")
        g_SpeakerName5 = GetSetting("Transcriber", "Setup", "Speaker5", "")
        g_SpeakerSeparator = GetSetting("Transcriber", "Setup", "g_SpeakerSeparator", "")
        g_SpeakerExtraLine = GetSetting("Transcriber", "Setup", "SpeakerExtraCR", CStr(False))
        g_SpeakerTab = GetSetting("Transcriber", "Setup", "g_SpeakerTab", CStr(False))


        m_TempRTFFileName = GetSetting("Transcriber", "Setup", "TempRTFFile", "")

        ShowFormWavProgress(g_ShowWavProgress)

        SysTimer.Interval = m_conInterval
        SysTimer.Enabled = False

        m_rtfTextUpdated = False 'This value must be false to create a temp file
        m_FirstCharChanged = False 'This value must be false to create new temp files

        ' A remembered recovery path whose file is gone is forgotten, so a new one is created
        ' further down.
        If m_TempRTFFileName <> "" Then
            If Dir(m_TempRTFFileName) = "" Then
                m_TempRTFFileName = ""
                SaveSetting("Transcriber", "Setup", "TempRTFFile", "")
            End If
        End If
        If m_TranscriberFileName <> "" Then
            If Dir(m_TranscriberFileName) = "" Then
                m_TranscriberFileName = ""
                SaveSetting("Transcriber", "Setup", "LastTranscriberFile", "")
            ElseIf LCase(Strings.Right(m_TranscriberFileName, 3)) <> "rtf" Then
                m_TranscriberFileName = ""
                SaveSetting("Transcriber", "Setup", "LastTranscriberFile", "")
            End If
        End If
        If m_AudioFileName <> "" Then
            If Dir(m_AudioFileName) = "" Then
                m_AudioFileName = ""
                m_LastAudioFilePosition = 0
                SaveSetting("Transcriber", "Setup", "LastWavFile", "")
                SaveSetting("Transcriber", "Setup", "LastWavPos", "0")
            ElseIf Array.IndexOf({"wav", "mp3", "wma", "mid"}, LCase(Strings.Right(m_AudioFileName, 3))) < 0 Then
                m_AudioFileName = ""
                m_LastAudioFilePosition = 0
                SaveSetting("Transcriber", "Setup", "LastWavFile", "")
                SaveSetting("Transcriber", "Setup", "LastWavPos", "0")
            End If
        End If

        ' FormClosed deletes the recovery file and clears its setting, so one that still exists
        ' means the last session ended before that step. Yes loads the recovered text and marks it
        ' changed, so closing offers a save. No reloads the saved file and overwrites the recovery
        ' copy with it.
        If m_TempRTFFileName <> "" Then
            If m_TranscriberFileName <> "" Then
                If MsgBox("Do you want to use recovered version of " & m_TranscriberFileName, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    rtfTranscribe.LoadFile(m_TempRTFFileName, RichTextBoxStreamType.RichText)
                    m_rtfTextUpdated = True
                Else
                    rtfTranscribe.LoadFile(m_TranscriberFileName, RichTextBoxStreamType.RichText)
                    rtfTranscribe.SaveFile(m_TempRTFFileName, RichTextBoxStreamType.RichText)
                End If
            Else
                ' With no transcript name the recovered text is loaded without asking, and it
                ' stays unnamed.
                MsgBox("Recovering RTF text from temporary file")
                rtfTranscribe.LoadFile(m_TempRTFFileName, RichTextBoxStreamType.RichText)
                m_rtfTextUpdated = True
            End If
            rtfTranscribe.SelectionStart = Len(rtfTranscribe.Text)
            lblTranscript.Text = m_TranscriberFileName

            rtfTranscribe.Font = VB6.FontChangeName(rtfTranscribe.Font, g_RTFFontName)
            rtfTranscribe.Font = VB6.FontChangeSize(rtfTranscribe.Font, g_RTFFontSize)
        Else
            If m_TranscriberFileName <> "" Then
                rtfTranscribe.LoadFile(m_TranscriberFileName, RichTextBoxStreamType.RichText)
                lblTranscript.Text = m_TranscriberFileName
                rtfTranscribe.SelectionStart = Len(rtfTranscribe.Text)
                rtfTranscribe.Font = VB6.FontChangeName(rtfTranscribe.Font, g_RTFFontName)
                rtfTranscribe.Font = VB6.FontChangeSize(rtfTranscribe.Font, g_RTFFontSize)

            End If
            ' Path.GetTempFileName creates a new empty file with a unique name in the user's temp
            ' folder. The current text is saved into it straight away.
            CreateTempFile()
            rtfTranscribe.SaveFile(m_TempRTFFileName, RichTextBoxStreamType.RichText)
            SaveSetting("Transcriber", "Setup", "TempRTFFile", m_TempRTFFileName)
        End If

        ' The form is shown first, because focus can only go to a control that is visible.
        Me.Show()
        rtfTranscribe.Focus()
        rtfTranscribe.Font = VB6.FontChangeName(rtfTranscribe.Font, g_RTFFontName)
        rtfTranscribe.Font = VB6.FontChangeSize(rtfTranscribe.Font, g_RTFFontSize)

        ' A file that fails to open is forgotten along with its position, so the next start does
        ' not try it again.
        If m_AudioFileName <> "" Then
            If Not OpenWavFile(m_AudioFileName, m_LastAudioFilePosition) Then
                m_AudioFileName = ""
                m_LastAudioFilePosition = 0
                SaveSetting("Transcriber", "Setup", "LastWavFile", "")
                SaveSetting("Transcriber", "Setup", "LastWavPos", "0")
            End If
            If m_LastAudioFilePosition = 0 Then
                SaveSetting("Transcriber", "Setup", "LastWavPos", "0")
            End If
        End If
        Exit Sub
ErrHand:
        ' Error 52 (bad file name or number) and any general error resume at the next line. Error
        ' 75 (path/file access error) closes the form instead.
        If Err.Number = 52 Then
            MsgBox("Empty CD-drive or floppy drive - file not found")
            Resume Next
        End If
        If Err.Number = 75 Then
            MsgBox("The specified path/file name (RTF file " & m_TranscriberFileName & " Or temporary file " & m_TempRTFFileName & ") cannot be accessed on loading form (maybe because already open in Word) or is invalid. ")
            Me.Close()
        Else
            MsgBox("Debug 6")
            DisplayErrorMessageBox()
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Saves the text under its current name, or asks for a name when there is none or
    ''' a_SaveAsNewFile is True. The change flag is cleared only when a save completes. Cancelling
    ''' the dialog returns with the flag still set.
    ''' </summary>
    Private Sub SaveTranscriberFile(ByRef a_SaveAsNewFile As Boolean)
        Dim l_SaveNewFileComplete As Boolean


        On Error GoTo ErrHand

        If m_TranscriberFileName <> "" And Not a_SaveAsNewFile Then
            rtfTranscribe.SaveFile(m_TranscriberFileName, RichTextBoxStreamType.RichText)
        Else
            l_SaveNewFileComplete = False
            ' The dialog repeats until the name ends in "rtf" or the user cancels. DefaultExt adds
            ' ".rtf" when the user types a name with no extension.
            Do While Not l_SaveNewFileComplete
                'Save transcriber file dialogue
                frmOpenDlg.dlgOpenFileOpen.Filter = "Transcription File (*.rtf)|*.rtf"
                frmOpenDlg.dlgOpenFileSave.Filter = "Transcription File (*.rtf)|*.rtf"
                frmOpenDlg.dlgOpenFileOpen.FileName = ""
                frmOpenDlg.dlgOpenFileSave.FileName = ""
                frmOpenDlg.dlgOpenFileOpen.FilterIndex = 2
                frmOpenDlg.dlgOpenFileSave.FilterIndex = 2
                frmOpenDlg.dlgOpenFileOpen.DefaultExt = "rtf"
                frmOpenDlg.dlgOpenFileSave.DefaultExt = "rtf"
                frmOpenDlg.dlgOpenFileSave.OverwritePrompt = True
                ' On Error Resume Next holds while the name is asked for. ErrHand covers both
                ' saves.
                On Error Resume Next

                frmOpenDlg.dlgOpenFileSave.ShowDialog()
                frmOpenDlg.dlgOpenFileOpen.FileName = frmOpenDlg.dlgOpenFileSave.FileName
                If frmOpenDlg.dlgOpenFileOpen.FileName <> "" Then
                    ' A name with another extension shows a message, and the dialog is shown
                    ' again.
                    If LCase(Strings.Right(frmOpenDlg.dlgOpenFileOpen.FileName, 3)) <> "rtf" Then
                        MsgBox("File must have RTF extension")
                    Else
                        l_SaveNewFileComplete = True
                    End If
                Else
                    ' Cancel leaves FileName empty and returns without saving.
                    Exit Sub
                End If
            Loop
            ' A failed save leaves the text unsaved and under its old file name.
            On Error GoTo ErrHand
            ' The new name is stored only after SaveFile succeeds.
            rtfTranscribe.SaveFile(frmOpenDlg.dlgOpenFileOpen.FileName, RichTextBoxStreamType.RichText)
            m_TranscriberFileName = frmOpenDlg.dlgOpenFileOpen.FileName
            lblTranscript.Text = frmOpenDlg.dlgOpenFileOpen.FileName
            SaveSetting("Transcriber", "Setup", "LastTranscriberFile", m_TranscriberFileName)
        End If
        m_rtfTextUpdated = False
        Exit Sub
ErrHand:
        If Err.Number = 75 Then
            MsgBox("The specified path/file name " & m_TranscriberFileName & " cannot be accessed on saving (maybe because already open in Word) or is invalid. ")
        Else
            MsgBox("Debug 12")
            DisplayErrorMessageBox()
        End If

    End Sub


    Private Sub frmWave_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Keeps the text box 50 units in from the form's right and bottom edges. For example, an
    ''' 800-wide form gives a 750-wide box.
    ''' </summary>
    Private Sub frmWave_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        If IsInitializing Then
            Exit Sub
        End If

        rtfTranscribe.Width = Me.Width - 50
        rtfTranscribe.Height = Me.Height - rtfTranscribe.Top - 50

    End Sub

    ''' <summary>
    ''' Offers to save changed text, writes every setting, deletes the recovery file, closes the
    ''' helper forms and then the MCI device. The recovery file is deleted after the save prompt, so
    ''' declining the save loses the unsaved text.
    ''' </summary>
    Private Sub frmWave_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error GoTo ErrHand
        If Len(rtfTranscribe.Text) > 0 And m_rtfTextUpdated Then
            If MsgBox("Do you want to save this transcriber text?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveTranscriberFile(False)
            End If
        End If
        SaveSetting("Transcriber", "Setup", "LastTranscriberFile", m_TranscriberFileName)
        SaveSetting("Transcriber", "Setup", "LastWavFile", m_AudioFileName)
        ' The From mark is stored as the position to reopen at, rather than the position the
        ' device is at now.
        SaveSetting("Transcriber", "Setup", "LastWavPos", VB6.Format(m_FromMark))

        SaveSetting("Transcriber", "Setup", "WavProgress", CStr(g_ShowWavProgress))
        SaveSetting("Transcriber", "Setup", "g_ReplayRunIn", CStr(g_ReplayRunIn))
        SaveSetting("Transcriber", "Setup", "g_PlayRunIn", CStr(g_PlayRunIn))
        SaveSetting("Transcriber", "Setup", "g_MarkOnCR", CStr(g_MarkOnCR))
        SaveSetting("Transcriber", "Setup", "g_DisableINSKey", CStr(g_DisableINSKey))

        SaveSetting("Transcriber", "Setup", "g_RTFFontName", g_RTFFontName)
        SaveSetting("Transcriber", "Setup", "g_RTFFontSize", CStr(g_RTFFontSize))
        SaveSetting("Transcriber", "Setup", "Speaker1", g_SpeakerName1)
        SaveSetting("Transcriber", "Setup", "Speaker2", g_SpeakerName2)
        SaveSetting("Transcriber", "Setup", "Speaker3", g_SpeakerName3)
        SaveSetting("Transcriber", "Setup", "Speaker4", g_SpeakerName4)
        SaveSetting("Transcriber", "Setup", "Speaker5", g_SpeakerName5)
        SaveSetting("Transcriber", "Setup", "g_SpeakerSeparator", g_SpeakerSeparator)
        SaveSetting("Transcriber", "Setup", "SpeakerExtraCR", CStr(g_SpeakerExtraLine))
        SaveSetting("Transcriber", "Setup", "g_SpeakerTab", CStr(g_SpeakerTab))


        ' With the file and its setting gone, the next Load will not offer a recovery. If the file
        ' is already missing, error 53 (file not found) is skipped by the handler.
        Kill(m_TempRTFFileName)
        m_TempRTFFileName = ""
        SaveSetting("Transcriber", "Setup", "TempRTFFile", "")

        frmOptions.Close()
        frmInfo.Close()
        frmAbout.Close()
        frmOpenDlg.Close()

        'Close down audio file
        m_retVal = mciSendString("close myaudiofile wait", 0, 0, 0)
        m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
        If Not m_errorMCISuccess Then
            MsgBox("Error closing audio file " & m_AudioFileName & " with error message " & m_errorMCIString)
            Exit Sub
        End If
        Exit Sub

ErrHand:
        ' Errors 75 and 53 resume quietly after the message for 75. Any other error is shown with
        ' its number before closing continues.
        If Err.Number = 75 Then
            MsgBox("The specified path/file name cannot be accessed on unloading form (maybe because already open in Word) or is invalid. ")
            Resume Next
        End If
        If Err.Number = 53 Then
            Resume Next
        End If
        MsgBox("Debug 36 " & Err.Number)
        DisplayErrorMessageBox()
        Resume Next

    End Sub
    Private Sub mciWave_StatusUpdate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


    End Sub


    Private Sub rtfTranscribe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rtfTranscribe.Click
        'Control click in rtftranscribe

    End Sub

    ''' <summary>
    ''' Follows a mark such as "&lt;a.wav 2:05&gt;" under the caret. It finds the surrounding "&lt;"
    ''' and "&gt;", splits out the file name and time, then repositions the current file or opens
    ''' the named one at that time.
    ''' </summary>
    Private Sub rtfTranscribe_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rtfTranscribe.DoubleClick
        Dim l_MyWavPos As Integer
        Dim l_MyWavFile As String
        Dim l_MyWavTime As String
        Dim l_xpos As Integer
        Dim l_MyWavStart As Integer
        Dim l_MyWavEnd As Integer
        Dim l_ChosenFileName As String
        Dim l_NewWavFile As String
        Dim l_fileindex As Integer
        Dim l_ValidTimeStamp As Boolean
        l_ChosenFileName = ""
        On Error GoTo ErrHand

        l_xpos = rtfTranscribe.SelectionStart
        ' The closing ">" is searched from the caret to the end of the text, and the opening "<"
        ' backwards from the character at the caret to the start, since a double-click on the mark
        ' may put the caret on its "<".
        l_MyWavEnd = rtfTranscribe.Find(">", l_xpos, rtfTranscribe.TextLength, RichTextBoxFinds.None)
        ' With no ">" after the caret there is no mark to follow, and nothing changes.
        If l_MyWavEnd < 0 Then
            Exit Sub
        End If
        rtfTranscribe.SelectionStart = l_MyWavEnd
        l_MyWavStart = rtfTranscribe.Find("<", 0, l_xpos + 1, RichTextBoxFinds.Reverse)
        If l_MyWavStart < 0 Then
            Exit Sub
        End If

        rtfTranscribe.SelectionStart = l_MyWavStart
        rtfTranscribe.SelectionLength = l_MyWavEnd - l_MyWavStart + 1

        l_MyWavTime = rtfTranscribe.SelectedText

        ' These checks run after the span is selected, so a rejected double-click still leaves
        ' that span selected.
        If l_xpos < l_MyWavStart Then
            Exit Sub
        End If
        If l_xpos > l_MyWavEnd Then
            Exit Sub
        End If
        If InStr(l_MyWavTime, "<") <> 1 Then
            Exit Sub
        End If
        ' The first ">" must be the last character, which rejects a span that holds another ">".
        If InStr(l_MyWavTime, ">") <> Len(l_MyWavTime) Then
            Exit Sub
        End If
        'Next couple of lines probably redundant
        If InStr(l_MyWavTime, vbNewLine) <> 0 Then
            MsgBox("Corruption of mark has occurred - CR found")
            Exit Sub
        End If
        ' Spans longer than 264 characters are refused as not being a mark.
        If Len(l_MyWavTime) > 264 Then
            MsgBox("Corruption of mark has occurred - too long")
            Exit Sub
        End If
        ' The mark is split at its last space, as a file name may hold spaces: the text after "<"
        ' is the file name, and the remainder, less ">", is the time. "<a.wav 2:05>" gives "a.wav"
        ' and " 2:05"; the leading space is trimmed when parsed.
        l_xpos = InStrRev(l_MyWavTime, " ")
        If l_xpos = 0 Then
            MsgBox("Missing space in <> - mark has been corrupted")
            Exit Sub
        End If
        l_MyWavFile = Strings.Left(l_MyWavTime, l_xpos - 1)
        l_MyWavTime = Strings.Right(l_MyWavTime, Len(l_MyWavTime) - l_xpos + 1)

        ' The leading "<" is dropped and the name is lowercased, for the case-insensitive compares
        ' below.
        l_MyWavFile = LCase(Strings.Right(l_MyWavFile, Len(l_MyWavFile) - 1))
        l_MyWavTime = Strings.Left(l_MyWavTime, Len(l_MyWavTime) - 1)

        ' Parsing first means a bad time stops here, before any file is opened.
        l_MyWavPos = MinSecOutputToMillisec(l_MyWavTime, l_ValidTimeStamp)
        If Not l_ValidTimeStamp Then
            MsgBox("Invalid time stamp in selected mark " & l_MyWavTime)
            Exit Sub
        End If
        ' If the current file's path ends with the mark's name, only the position changes; the
        ' file is not reopened.
        If LCase(Strings.Right(m_AudioFileName, Len(l_MyWavFile))) = l_MyWavFile Then
            SetAudioFilePos(l_MyWavTime)
            Exit Sub
        End If

        ' Next, the files opened this session are searched for the first path that ends with the
        ' name, ignoring case.
        For l_fileindex = 0 To (m_DynArrayAudioFilesCount - 1)
            If UCase(Strings.Right(m_DynArrayAudioFiles(l_fileindex), Len(l_MyWavFile))) = UCase(l_MyWavFile) Then
                l_ChosenFileName = m_DynArrayAudioFiles(l_fileindex)
                Exit For
            End If
        Next l_fileindex

        ' A file not seen this session is asked for. A chosen file whose name does not end with
        ' the mark's name is ignored.
        If l_ChosenFileName = "" Then
            'Ask user for file name
            Call OpenWavDialogue()
            If frmOpenDlg.dlgOpenFileOpen.FileName = "" Then
                rtfTranscribe.Focus()
                Exit Sub
            ElseIf LCase(Strings.Right(frmOpenDlg.dlgOpenFileOpen.FileName, Len(l_MyWavFile))) <> l_MyWavFile Then
                'don't do anything if file name chosen does not end with same name as
                rtfTranscribe.Focus()
                Exit Sub
            Else
                l_NewWavFile = frmOpenDlg.dlgOpenFileOpen.FileName
                ' OpenWavFile seeks to the mark's time and sets the From and To marks to it.
                If Not OpenWavFile(l_NewWavFile, l_MyWavPos) Then
                    MsgBox("Failed to open file " & frmOpenDlg.dlgOpenFileOpen.FileName)
                    Exit Sub
                End If

                'this does not get called when the wav file is opened as opening the wav file resets the wavpos value to 0
                If l_MyWavPos = 0 Then
                    l_MyWavPos = MinSecOutputToMillisec(l_MyWavTime, l_ValidTimeStamp)
                    If l_MyWavPos > m_AudioFileLengthMS Then
                        MsgBox("Corrupted time stamp: " & l_MyWavTime & " is greater than audio file length of " & MillisecToMinSecOutput(m_AudioFileLengthMS))
                    End If
                End If
                m_AudioFileName = frmOpenDlg.dlgOpenFileOpen.FileName
            End If

        Else
            If Not OpenWavFile(l_ChosenFileName, l_MyWavPos) Then
                MsgBox("Failed to open file " & l_ChosenFileName)
                Exit Sub
            End If

            'this does not get called when the wav file is opened as opening the wav file resets the wavpos value to 0
            If l_MyWavPos = 0 Then
                l_MyWavPos = MinSecOutputToMillisec(l_MyWavTime, l_ValidTimeStamp)
                If l_MyWavPos > m_AudioFileLengthMS Then
                    MsgBox("Corrupted time stamp: " & l_MyWavTime & " is greater than audio file length of " & MillisecToMinSecOutput(m_AudioFileLengthMS))
                End If
            End If
            m_AudioFileName = l_ChosenFileName
        End If

        ' The file followed and its From mark become the start-up defaults.
        SaveSetting("Transcriber", "Setup", "LastWavFile", m_AudioFileName)
        SaveSetting("Transcriber", "Setup", "LastWavPos", VB6.Format(m_FromMark))
        Exit Sub
ErrHand:
        MsgBox("Debug 14")
        DisplayErrorMessageBox()
    End Sub
    ''' <summary>
    ''' Creates a new empty recovery file and records its name at once, so an unclean exit still
    ''' leaves the name for the next Load.
    ''' </summary>
    Private Sub CreateTempFile()
        'Fully qualified path name created
        m_TempRTFFileName = Path.GetTempFileName()

        SaveSetting("Transcriber", "Setup", "TempRTFFile", m_TempRTFFileName)
    End Sub

    ''' <summary>
    ''' Counts a change only after the first keypress, so text set by loading does not trigger save
    ''' prompts.
    ''' </summary>
    Private Sub rtfTranscribe_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rtfTranscribe.TextChanged
        If m_FirstCharChanged And Not m_rtfTextUpdated Then
            m_rtfTextUpdated = True

        End If

    End Sub

    ''' <summary>
    ''' F1 to F5 insert the matching speaker label at the caret. The Insert key is blocked when the
    ''' option is set. All other keys pass through unchanged.
    ''' </summary>
    Private Sub rtfTranscribe_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles rtfTranscribe.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode


        Dim l_SpeakerName As String
        Dim l_StringToInsert As String


        On Error GoTo ErrHand
        Select Case KeyCode
            Case System.Windows.Forms.Keys.F1
                If g_SpeakerName1 = "" Then
                    MsgBox("Speaker 1 is not configured")
                    rtfTranscribe.Focus()
                    Exit Sub
                Else
                    l_SpeakerName = g_SpeakerName1
                End If

            Case System.Windows.Forms.Keys.F2
                If g_SpeakerName2 = "" Then
                    MsgBox("Speaker 2 is not configured")
                    rtfTranscribe.Focus()
                    Exit Sub
                Else
                    l_SpeakerName = g_SpeakerName2
                End If

            Case System.Windows.Forms.Keys.F3
                If g_SpeakerName3 = "" Then
                    MsgBox("Speaker 3 is not configured")
                    rtfTranscribe.Focus()
                    Exit Sub
                Else
                    l_SpeakerName = g_SpeakerName3
                End If

            Case System.Windows.Forms.Keys.F4
                If g_SpeakerName4 = "" Then
                    MsgBox("Speaker 4 is not configured")
                    rtfTranscribe.Focus()
                    Exit Sub
                Else
                    l_SpeakerName = g_SpeakerName4
                End If

            Case System.Windows.Forms.Keys.F5
                If g_SpeakerName5 = "" Then
                    MsgBox("Speaker 5 is not configured")
                    rtfTranscribe.Focus()
                    Exit Sub
                Else
                    l_SpeakerName = g_SpeakerName5
                End If

            ' Setting Handled keeps the control from toggling overwrite mode.
            Case System.Windows.Forms.Keys.Insert
                If g_DisableINSKey Then
                    eventArgs.Handled = True
                End If
                rtfTranscribe.Focus()
                Exit Sub

            Case Else
                rtfTranscribe.Focus()
                Exit Sub
        End Select
        'Place mark if check box in options dialogue is selected
        If g_MarkOnCR Then
            cmdMark_Click(cmdMark, New System.EventArgs())
        End If
        ' For example, speaker "Q" with separator ":", extra line and tab gives vbNewLine &
        ' vbNewLine & "Q:" & vbTab.
        l_StringToInsert = vbNewLine
        If g_SpeakerExtraLine Then
            l_StringToInsert = l_StringToInsert & vbNewLine
        End If
        l_StringToInsert = l_StringToInsert & l_SpeakerName & g_SpeakerSeparator
        If g_SpeakerTab Then
            l_StringToInsert = l_StringToInsert & vbTab
        End If
        rtfTranscribe.SelectedText = l_StringToInsert

        ' Set directly, because text inserted before the first keypress of the session would not
        ' set the flag through TextChanged.
        If Not m_rtfTextUpdated Then
            m_rtfTextUpdated = True
        End If

        Exit Sub

ErrHand:
        MsgBox("Debug 15")
        DisplayErrorMessageBox()
        Resume Next
    End Sub

    ''' <summary>
    ''' Runs before each typed character is applied. It saves the recovery copy, places a mark on
    ''' the first of two Enters in a row, and saves the transcript on Ctrl-S.
    ''' </summary>
    Private Sub rtfTranscribe_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles rtfTranscribe.KeyPress

        Dim keyascii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo ErrHand

        'Tell the program this event handler has been called
        'Once the RTF file has been loaded, if a key is pressed this is the first occurance
        If Not m_FirstCharChanged Then
            m_FirstCharChanged = True
        End If

        ' The recovery copy is saved before this key's character enters the text, so it holds the
        ' text as it was before this keypress.
        If m_TempRTFFileName <> "" Then
            rtfTranscribe.SaveFile(m_TempRTFFileName, RichTextBoxStreamType.RichText)
        End If

        ' Every code other than Enter resets m_DoubleCR when marking is on. For example, Enter,
        ' Enter, Enter marks on the first and third Enter, while Enter, letter, Enter marks on
        ' both.
        Select Case keyascii
            Case 11
                If g_MarkOnCR Then
                    m_DoubleCR = False
                End If
            Case 12
                If g_MarkOnCR Then
                    m_DoubleCR = False
                End If
            Case 14
                If g_MarkOnCR Then
                    m_DoubleCR = False
                End If
            Case 16
                If g_MarkOnCR Then
                    m_DoubleCR = False
                End If
            Case 17
                If g_MarkOnCR Then
                    m_DoubleCR = False
                End If
            Case 10
                If g_MarkOnCR Then
                    m_DoubleCR = False
                End If
                'Ctrl-CR pressed - don't mark ** has no effect **
            Case 13
                If m_DoubleCR Then
                    m_DoubleCR = False
                Else
                    m_DoubleCR = True
                    If g_MarkOnCR Then
                        cmdMark_Click(cmdMark, New System.EventArgs())
                    End If
                End If

            Case 18
                If g_MarkOnCR Then
                    m_DoubleCR = False
                End If
            ' Code 19 is Ctrl-S. The flag is reset as for other keys, then the transcript is
            ' saved.
            Case 19
                If g_MarkOnCR Then
                    m_DoubleCR = False
                End If
                SaveTranscriberFile(False)
            Case Else
                If g_MarkOnCR Then
                    m_DoubleCR = False
                End If
        End Select
        ' Jumps past the error handler to the code that writes the key back.
        GoTo L1

ErrHand:
        If Err.Number = 75 Then
            MsgBox("The specified path/file name cannot be accessed (maybe because already open in Word) or is invalid. ")
            Resume Next
        End If
        MsgBox("Debug 16")
        DisplayErrorMessageBox()
        Resume Next
' The key code is written back to the event. A code of 0 is marked handled, so the control does
' not insert it.
L1:
        eventArgs.KeyChar = Chr(keyascii)

        If keyascii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub rtfTranscribe_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles rtfTranscribe.MouseDown

    End Sub

#End Region

#Region "Play status"
    ''' <summary>
    ''' Asks the device for its mode and returns True only when the reply starts with "playing". The
    ''' reply buffer is 128 characters, so Substring(0, 7) always has text to read.
    ''' </summary>
    Private Function playingStatus() As Boolean
        'Function returns true if sound card is playing, false if not.
        m_retVal = mciSendString("status myaudiofile mode wait", m_returnMCIStringData, 128, 0)

        If m_returnMCIStringData.Substring(0, 7) = "playing" Then
            playingStatus = True
        Else
            playingStatus = False
        End If

    End Function
    ''' <summary>
    ''' Reads the device position into m_AudioFileCurrPosMS. After a failure the message is shown
    ''' and the old value is left in place.
    ''' </summary>
    Private Sub GetCurrentMCIPosition()
        m_retVal = mciSendString("status myaudiofile position wait", m_returnMCIStringData, 128, 0)
        m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
        If Not m_errorMCISuccess Then
            MsgBox("Failed to get MCI position with error message " & m_errorMCIString)
            Exit Sub
        End If
        m_AudioFileCurrPosMS = Val(m_returnMCIStringData)
    End Sub

#End Region
#Region "Scroll bar handling"
    Private Sub AddMyScrollEventHandlers()
        AddHandler HWavScrollBar.ValueChanged, AddressOf HWavScrollBar_ValueChanged

    End Sub

    Private Sub HWavScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        'Not used - here for reference only
    End Sub
#End Region

    ''' <summary>
    ''' Reads the device position and shows it as the scroll bar percent and the m:ss progress text.
    ''' The scaling and clamp are the same as in OpenWavFile.
    ''' </summary>
    Private Sub StatusBarUpdate()
        Dim l_ScrollBarValue As Short
        GetCurrentMCIPosition()
        l_ScrollBarValue = (m_AudioFileCurrPosMS / m_AudioFileLengthMS) * 100
        If (l_ScrollBarValue > (HWavScrollBar.Maximum - HWavScrollBar.LargeChange + 1)) Then
            l_ScrollBarValue = 100
        End If
        HWavScrollBar.Value = l_ScrollBarValue
        Me.txtProgress.Text = MillisecToMinSecOutput(m_AudioFileCurrPosMS)

    End Sub

    ''' <summary>
    ''' Fires every m_conInterval milliseconds while enabled. It disables itself once the device is
    ''' no longer playing, so Play and Replay must enable it again.
    ''' </summary>
    Private Sub SysTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SysTimer.Tick

        If Not playingStatus() Then
            'Turn off timer if not playing
            SysTimer.Enabled = False
            Exit Sub
        End If
        StatusBarUpdate()
    End Sub

    ''' <summary>
    ''' Turns a scroll position into milliseconds and makes it the new From, To and progress. For
    ''' example, 25 with a 240000 length gives 60000, which shows as "1:00".
    ''' </summary>
    Private Sub HWavScrollBar_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HWavScrollBar.Scroll
        'Get the values to search in the scroll bar positions
        m_AudioFileFromPos = (e.NewValue * m_AudioFileLengthMS) \ 100
        m_FromMark = m_AudioFileFromPos
        m_ToMark = m_FromMark
        txtTimeFrom.Text = MillisecToMinSecOutput(m_AudioFileFromPos)
        txtTimeTo.Text = txtTimeFrom.Text
        txtProgress.Text = txtTimeFrom.Text
        ' While playing, playback restarts at once from the new point. Otherwise the point is left
        ' pending for the next Play through m_ManualPositionOverride.
        If playingStatus() Then
            m_retVal = mciSendString("play myaudiofile from " & m_AudioFileFromPos.ToString, 0, 0, 0)
            m_errorMCISuccess = mciGetErrorString(m_retVal, m_errorMCIString, 128)
            If Not m_errorMCISuccess Then
                MsgBox("User dragged scroll bar - failed to play device from position " & m_AudioFileFromPos & " with error message " & m_errorMCIString)
                Exit Sub
            End If
        Else
            m_ManualPositionOverride = True
        End If
        rtfTranscribe.Focus()

    End Sub
End Class
