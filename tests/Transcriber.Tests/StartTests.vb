Public Class StartTests
    <Fact>
    Public Sub Start_BringsBackSettingsAndLastTranscript()
        Session.Run(
            Sub(s)
                Dim l_Rtf As String = s.Transcript("last.rtf", "Earlier words")
                s.Setting("LastTranscriberFile", l_Rtf)
                s.Setting("Speaker1", "Anna")
                s.Setting("g_SpeakerSeparator", "-")
                s.Setting("g_PlayRunIn", "3000")
                s.Setting("g_MarkOnCR", "True")
                s.Setting("g_RTFFontSize", "14")
                Dim l_Main As frmWave = s.Start()

                Assert.Equal("Earlier words" & vbLf, l_Main.rtfTranscribe.Text)
                Assert.Equal(l_Rtf, l_Main.lblTranscript.Text)
                Assert.Equal("Anna", l_Main.g_SpeakerName1)
                Assert.Equal("-", l_Main.g_SpeakerSeparator)
                Assert.Equal(3000, l_Main.g_PlayRunIn)
                Assert.True(l_Main.g_MarkOnCR)
                Assert.Equal(14.0F, l_Main.rtfTranscribe.Font.Size)
                ' A normal start makes a new temporary copy of the transcript.
                Assert.Equal("Earlier words", Session.TextOf(s.Setting("TempRTFFile")))

                l_Main.WindowState = FormWindowState.Normal
                l_Main.Size = New Drawing.Size(800, 600)
                s.Pump(100)
                Assert.Equal(750, l_Main.rtfTranscribe.Width)
                Assert.Equal(550 - l_Main.rtfTranscribe.Top, l_Main.rtfTranscribe.Height)
                Assert.Empty(s.Shown)
            End Sub)
    End Sub
End Class
