''' <summary>
''' Playback, through the stand-in for winmm.dll. Its clock makes times inexact, so times are
''' checked by order and bounds.
''' </summary>
Public Class AudioTests
    ''' <summary>
    ''' Starts the program and opens a_Wav through the File menu, so every test that uses it sees
    ''' one "Open" entry first in s.Shown.
    ''' </summary>
    Private Shared Function StartWithWav(ByVal s As Session, ByVal a_Wav As String) As frmWave
        Dim l_Main As frmWave = s.Start()
        OpenWav(s, l_Main, a_Wav)
        Return l_Main
    End Function

    ''' <summary>
    ''' File > Open Wav File, choosing a_Wav in the dialog.
    ''' </summary>
    Private Shared Sub OpenWav(ByVal s As Session, ByVal a_Main As frmWave, ByVal a_Wav As String)
        ' The file is chosen before the menu click, because the click brings up the dialog that
        ' takes it.
        s.ChooseFile(a_Wav)
        s.Ui(Sub() a_Main.AI_OPENWAV.PerformClick())
    End Sub

    ''' <summary>
    ''' Reads a time box on the UI thread and turns its m:ss text into whole seconds, so bounds can
    ''' be compared as numbers; "0:12" gives 12.
    ''' </summary>
    Private Shared Function Time(ByVal s As Session, ByVal a_Box As TextBox) As Integer
        Return Session.Seconds(s.Ui(Function() a_Box.Text))
    End Function

    <Fact>
    Public Sub OpenWavFile_ShowsLengthAndTitle_EnablesButtons_IsRemembered()
        Session.Run(
            Sub(s)
                ' A 30-second recording, which lblWaveSec should show as 0:30.
                Dim l_Wav As String = s.Wav("talk.wav", 30)
                Dim l_Bad As String = Path.Combine(s.Folder, "bad.wav")
                ' Plain text in a .wav file gives audio of 0 length, so the first open fails.
                File.WriteAllText(l_Bad, "not audio")
                Dim l_Main As frmWave = s.Start()
                s.ChooseFile(l_Bad)
                ' One OK for each of the bad file's two error boxes: the 0-length message, then
                ' the failed-open message.
                s.Answer("OK")
                s.Answer("OK")
                s.Ui(Sub() l_Main.AI_OPENWAV.PerformClick())
                Dim l_Buttons As Button() = {l_Main.cmdPlay, l_Main.cmdStop, l_Main.cmdGoTo, l_Main.cmdMark, l_Main.cmdReplay}
                ' After a failed open, none of the playback buttons is enabled.
                Assert.False(s.Ui(Function() l_Buttons.Any(Function(l_Button) l_Button.Enabled)))

                OpenWav(s, l_Main, l_Wav)
                ' Shown in order: the first Open dialog, its two error boxes, then the second Open
                ' dialog for the good file.
                Assert.Equal({"Open", "Audio file """ & l_Bad & """ has 0 length", "Open WAV file " & l_Bad & " failed", "Open"}, s.Shown)
                Assert.Equal("0:30", s.Ui(Function() l_Main.lblWaveSec.Text))
                Assert.Equal(DialogCaption & l_Wav, s.Ui(Function() l_Main.Text))
                Assert.True(s.Ui(Function() l_Buttons.All(Function(l_Button) l_Button.Enabled)))
                ' The opened path is stored as LastWavFile, which the next start reopens.
                Assert.Equal(l_Wav, s.Setting("LastWavFile"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Start_ReopensLastAudioFileAtItsPosition_OrAtStartWhenPastTheEnd()
        Session.Run(
            Sub(s)
                Dim l_Wav As String = s.Wav("Talk.WAV", 30)
                ' A file and a position in milliseconds, as a previous session leaves them; 12000
                ' is 0:12.
                s.Setting("LastWavFile", l_Wav)
                s.Setting("LastWavPos", "12000")
                Dim l_Main As frmWave = s.Start()
                Assert.Equal(DialogCaption & l_Wav, s.Ui(Function() l_Main.Text))
                Assert.Equal("0:12", s.Ui(Function() l_Main.txtTimeFrom.Text))
                Assert.Equal("0:12", s.Ui(Function() l_Main.txtProgress.Text))
                ' The scroll bar holds the position as a percentage of the length: 12 of 30
                ' seconds gives 40.
                Assert.Equal(40, s.Ui(Function() l_Main.HWavScrollBar.Value))
            End Sub)
        Session.Run(
            Sub(s)
                s.Setting("LastWavFile", s.Wav("talk.wav", 30))
                ' 45000 ms lies past the 30-second end, so the position falls back to the start.
                s.Setting("LastWavPos", "45000")
                Dim l_Main As frmWave = s.Start()
                Assert.Equal("0:00", s.Ui(Function() l_Main.txtTimeFrom.Text))
                Assert.Equal(0, s.Ui(Function() l_Main.HWavScrollBar.Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub Play_StartsBackstepBeforeCurrentPoint_UpdatesFromAndProgress()
        Session.Run(
            Sub(s)
                ' A 2-second backstep for Play.
                s.Setting("g_PlayRunIn", "2000")
                Dim l_Main As frmWave = StartWithWav(s, s.Wav("talk.wav", 30))
                ' The time the GoTo prompt will receive; alt+g then moves there.
                s.Enter("0:10")
                s.Press(l_Main.rtfTranscribe, "alt+g")
                s.Press(l_Main.rtfTranscribe, "alt+p")
                Assert.Equal("0:10", s.Ui(Function() l_Main.txtTimeFrom.Text))
                ' Play starts 2 s before From: 10 - 2 = 8, with a second of slack for the clock.
                Assert.InRange(Time(s, l_Main.txtProgress), 8, 9)
                s.Wait(1500)
                Assert.InRange(Time(s, l_Main.txtProgress), 9, 10)
                ' 9 to 10 seconds of 30 is 30 to 34 percent, allowing for rounding.
                Assert.InRange(s.Ui(Function() l_Main.HWavScrollBar.Value), 30, 34)

                ' Play again after Stop: from the point reached, less the backstep.
                s.Press(l_Main.rtfTranscribe, "alt+s")
                ' Stop writes the point reached into To.
                Dim l_Stopped As Integer = Time(s, l_Main.txtTimeTo)
                s.Press(l_Main.rtfTranscribe, "alt+p")
                ' A second Play takes From from the stopped point and starts progress 1 to 2 s
                ' before it.
                Assert.Equal(l_Stopped, Time(s, l_Main.txtTimeFrom))
                Assert.InRange(Time(s, l_Main.txtProgress), l_Stopped - 2, l_Stopped - 1)

                ' A new file plays from its start, even after a Goto in the last one.
                s.Enter("0:20")
                ' This Goto belongs to the old file; the new file opened next still starts at 0.
                s.Press(l_Main.rtfTranscribe, "alt+g")
                OpenWav(s, l_Main, s.Wav("other.wav", 30))
                s.Press(l_Main.rtfTranscribe, "alt+p")
                Assert.InRange(Time(s, l_Main.txtProgress), 0, 1)
                ' The two GoTo entries are the prompts for 0:10 and 0:20.
                Assert.Equal({"Open", "GoTo", "GoTo", "Open"}, s.Shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub Stop_PausesAndSetsTo_KeepingFromNotAfterTo()
        Session.Run(
            Sub(s)
                Dim l_Main As frmWave = StartWithWav(s, s.Wav("talk.wav", 30))
                s.Press(l_Main.rtfTranscribe, "alt+p")
                ' About 1.2 s of play, so To lands on 1 or 2 seconds.
                s.Wait(1200)
                s.Press(l_Main.rtfTranscribe, "alt+s")
                Dim l_To As String = s.Ui(Function() l_Main.txtTimeTo.Text)
                Assert.InRange(Session.Seconds(l_To), 1, 2)
                s.Wait(1200)
                ' Once stopped, progress stays put: 1.2 s later it still equals To.
                Assert.Equal(l_To, s.Ui(Function() l_Main.txtProgress.Text))

                ' Stopping before From, after a Goto past the point reached, brings From back.
                s.Enter("0:20")
                ' Goto 0:20 puts From past To; the next Stop keeps To at the paused point and
                ' pulls From back to it, so From is never after To.
                s.Press(l_Main.rtfTranscribe, "alt+g")
                s.Press(l_Main.rtfTranscribe, "alt+s")
                Assert.Equal(l_To, s.Ui(Function() l_Main.txtTimeTo.Text))
                Assert.Equal(l_To, s.Ui(Function() l_Main.txtTimeFrom.Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub Goto_MovesThere_RefusesBadTimes()
        Session.Run(
            Sub(s)
                ' 200 seconds, so the end is 3:20 and 3:21 is refused.
                Dim l_Main As frmWave = StartWithWav(s, s.Wav("talk.wav", 200))
                ' Seconds are not range-checked: 1:75 is 2:15.
                s.Enter("1:75")
                s.Press(l_Main.rtfTranscribe, "alt+g")
                Assert.Equal("2:15", s.Ui(Function() l_Main.txtTimeFrom.Text))
                ' Each bad time raises one box, answered OK: not a time, a non-numeric minute, a
                ' one-digit second, and a time past the end.
                For Each l_Time As String In {"abc", "x:10", "1:5", "3:21"}
                    s.Enter(l_Time)
                    s.Answer("OK")
                    s.Press(l_Main.rtfTranscribe, "alt+g")
                Next
                s.Enter("0:50")
                s.Press(l_Main.rtfTranscribe, "alt+g")

                ' Every GoTo prompt but the first and last is followed by its error box.
                Assert.Equal({"Open", "GoTo", "GoTo", "Incorrect time format entered", "GoTo", "Incorrect min entered",
                              "GoTo", "Incorrect sec entered (should be ss)", "GoTo", "Time entered is longer than this audio recording", "GoTo"}, s.Shown)
                ' A successful Goto sets From, To and progress alike.
                Assert.Equal({"0:50", "0:50", "0:50"}, s.Ui(Function() {l_Main.txtTimeFrom.Text, l_Main.txtTimeTo.Text, l_Main.txtProgress.Text}))
                ' 50 of 200 seconds is 25 percent.
                Assert.Equal(25, s.Ui(Function() l_Main.HWavScrollBar.Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub Replay_PlaysFromToLessBackstep_NeverBeforeStart()
        Session.Run(
            Sub(s)
                ' A 1-second backstep for Replay.
                s.Setting("g_ReplayRunIn", "1000")
                Dim l_Main As frmWave = StartWithWav(s, s.Wav("talk.wav", 30))
                s.Enter("0:05")
                s.Press(l_Main.rtfTranscribe, "alt+g")
                s.Press(l_Main.rtfTranscribe, "alt+p")
                s.Wait(1500)
                s.Press(l_Main.rtfTranscribe, "alt+s")
                Dim l_To As Integer = Time(s, l_Main.txtTimeTo)
                ' To is where Stop left playback, 6 to 8 seconds in.
                Assert.InRange(l_To, 6, 8)

                s.Press(l_Main.rtfTranscribe, "alt+r")
                ' Replay starts at From less the backstep: 5 - 1 = 4.
                Assert.Equal(4, Time(s, l_Main.txtProgress))
                ' The replay runs from 4 s to To; waiting To*1000 - 3000 ms is that span plus one
                ' second, so by then the timer has stopped at To.
                s.Wait(l_To * 1000 - 3000)
                Assert.False(s.Ui(Function() l_Main.SysTimer.Enabled))
                Assert.InRange(Time(s, l_Main.txtProgress), l_To - 1, l_To)

                ' From 0:00 a backstep has nothing before it: the device is not asked for less.
                s.Enter("0:00")
                s.Press(l_Main.rtfTranscribe, "alt+g")
                s.Press(l_Main.rtfTranscribe, "alt+r")
                ' 0 - 1 would be negative, so progress starts at 0.
                Assert.Equal(0, Time(s, l_Main.txtProgress))
                ' Replay shows no dialog of its own.
                Assert.Equal({"Open", "GoTo", "GoTo"}, s.Shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub Slider_MovesPosition_AndPlaysFromThereWhilePlaying()
        Session.Run(
            Sub(s)
                Dim l_Main As frmWave = StartWithWav(s, s.Wav("talk.wav", 40))
                ' What a drag of the slider's thumb raises.
                Dim l_OnScroll As Reflection.MethodInfo = GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                ' OnScroll is protected, so it is called by reflection with a ThumbTrack event; 25
                ' percent of a 40-second file is 0:10.
                s.Ui(Sub() l_OnScroll.Invoke(l_Main.HWavScrollBar, {New ScrollEventArgs(ScrollEventType.ThumbTrack, 25)}))
                Assert.Equal("0:10", s.Ui(Function() l_Main.txtTimeFrom.Text))
                Assert.Equal("0:10", s.Ui(Function() l_Main.txtProgress.Text))

                s.Press(l_Main.rtfTranscribe, "alt+p")
                ' While playing, a drag to 50 percent (0:20) moves From there.
                s.Ui(Sub() l_OnScroll.Invoke(l_Main.HWavScrollBar, {New ScrollEventArgs(ScrollEventType.ThumbTrack, 50)}))
                s.Wait(1200)
                Assert.Equal("0:20", s.Ui(Function() l_Main.txtTimeFrom.Text))
                ' 1.2 s after the drag, progress at 21 to 22 shows playback carried on from 0:20.
                Assert.InRange(Time(s, l_Main.txtProgress), 21, 22)
            End Sub)
    End Sub

    <Fact>
    Public Sub Mark_InsertsFileAndTime_BeforeSpeakerWithMarkOnCR()
        Session.Run(
            Sub(s)
                ' Speaker1 is the name that F1 inserts.
                s.Setting("Speaker1", "Anna")
                ' With g_MarkOnCR set, F1 puts a mark holding the To time before the line break
                ' and the speaker name.
                s.Setting("g_MarkOnCR", "True")
                Dim l_Main As frmWave = StartWithWav(s, s.Wav("talk.wav", 30))
                s.Press(l_Main.rtfTranscribe, "alt+p")
                s.Wait(1200)
                s.Press(l_Main.rtfTranscribe, "alt+m")
                s.Press(l_Main.rtfTranscribe, "alt+s")
                s.Press(l_Main.rtfTranscribe, "F1")
                ' While playing the mark holds the position; when stopped, the To time.
                Dim l_To As String = s.Ui(Function() l_Main.txtTimeTo.Text)
                ' The first mark, made about 1.2 s into play, reads 0:01 or 0:02; each mark is the
                ' file name and time inside angle brackets, with spaces around it.
                Assert.Matches("^ <talk\.wav 0:0[12]>  <talk\.wav " & l_To & "> \r\nAnna$", s.Ui(Function() l_Main.rtfTranscribe.Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickOnMark_GoesToItsTimeInItsFile()
        Session.Run(
            Sub(s)
                ' A space in a file name stays in its marks.
                Dim l_First As String = s.Wav("first take.wav", 30)
                ' Offsets into the text below: 5 falls in the first take 0:12 mark, 39 in the
                ' second.wav mark, 50 in the first take 0:25 mark, and 75 in <broken>.
                Dim l_Second As String = s.Wav("second.wav", 30)
                Dim l_Main As frmWave = StartWithWav(s, l_First)
                s.Ui(Sub() l_Main.rtfTranscribe.Text = "A <first take.wav 0:12> B <second.wav 0:07> C <first take.wav 0:25> D <broken>")
                s.DoubleClick(l_Main.rtfTranscribe, 5)
                Assert.Equal("0:12", s.Ui(Function() l_Main.txtTimeFrom.Text))

                ' Not opened this session: chosen in the dialog.
                s.ChooseFile(l_Second)
                ' second.wav has not been opened yet, so its mark brings up the Open dialog,
                ' answered with l_Second.
                s.DoubleClick(l_Main.rtfTranscribe, 39)
                Assert.Equal(DialogCaption & l_Second, s.Ui(Function() l_Main.Text))
                Assert.Equal("0:07", s.Ui(Function() l_Main.txtTimeFrom.Text))

                ' Opened earlier this session: found again by its name.
                s.DoubleClick(l_Main.rtfTranscribe, 50)
                ' No dialog this time, so Shown keeps only two Open entries.
                Assert.Equal(DialogCaption & l_First, s.Ui(Function() l_Main.Text))
                Assert.Equal("0:25", s.Ui(Function() l_Main.txtTimeFrom.Text))
                ' Returning to a file by its mark also makes it LastWavFile again.
                Assert.Equal(l_First, s.Setting("LastWavFile"))

                s.Answer("OK")
                s.DoubleClick(l_Main.rtfTranscribe, 75)
                ' <broken> has no space between a name and a time, so it raises the corrupted-mark
                ' box, answered OK.
                Assert.Equal({"Open", "Open", "Missing space in <> - mark has been corrupted"}, s.Shown)
            End Sub)
    End Sub
End Class
