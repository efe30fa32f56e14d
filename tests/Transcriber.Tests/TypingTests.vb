''' <summary>
''' Keys in the transcript: the speakers on F1-F5, Mark on CR and the Insert key.
''' </summary>
Public Class TypingTests
    <Fact>
    Public Sub SpeakerKey_InsertsLinesNameSeparatorAndTab_OrSaysNoName()
        Session.Run(
            Sub(s)
                s.Setting("Speaker2", "Anna")
                s.Setting("g_SpeakerSeparator", ":")
                s.Setting("SpeakerExtraCR", "True")
                s.Setting("g_SpeakerTab", "True")
                Dim l_Main As frmWave = s.Start()
                s.Type(l_Main.rtfTranscribe, "Yes")
                s.Press(l_Main.rtfTranscribe, "F2")
                Assert.Equal("Yes" & vbCrLf & vbCrLf & "Anna:" & vbTab, s.Ui(Function() l_Main.rtfTranscribe.Text))

                s.Answer("OK")
                s.Press(l_Main.rtfTranscribe, "F4")
                Assert.Equal({"Speaker 4 is not configured"}, s.Shown)
                Assert.Equal("Yes" & vbCrLf & vbCrLf & "Anna:" & vbTab, s.Ui(Function() l_Main.rtfTranscribe.Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub MarkOnCR_MarksBeforeEnter_OnceForTwoInARow()
        Session.Run(
            Sub(s)
                s.Setting("g_MarkOnCR", "True")
                Dim l_Main As frmWave = s.Start()
                s.Type(l_Main.rtfTranscribe, "One")
                s.Press(l_Main.rtfTranscribe, "Return", "Return")
                s.Type(l_Main.rtfTranscribe, "Two")
                s.Press(l_Main.rtfTranscribe, "Return")
                ' No audio file is open, so each mark holds no time.
                Assert.Equal("One <> " & vbLf & vbLf & "Two <> " & vbLf, s.Ui(Function() l_Main.rtfTranscribe.Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub DisableInsOvr_HandlesInsertKeySoTheBoxIgnoresIt()
        Session.Run(
            Sub(s)
                s.Setting("g_DisableINSKey", "True")
                Dim l_Main As frmWave = s.Start()
                ' Mono's box has no overwrite mode to watch, so the key goes to the program's
                ' handler, and whether it is handled is seen.
                Dim l_OnKeyDown As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim l_Insert As New KeyEventArgs(Keys.Insert)
                s.Ui(Sub() l_OnKeyDown.Invoke(l_Main.rtfTranscribe, {l_Insert}))
                Assert.True(l_Insert.Handled)

                l_Main.g_DisableINSKey = False
                l_Insert = New KeyEventArgs(Keys.Insert)
                s.Ui(Sub() l_OnKeyDown.Invoke(l_Main.rtfTranscribe, {l_Insert}))
                Assert.False(l_Insert.Handled)
            End Sub)
    End Sub
End Class
