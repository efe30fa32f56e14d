''' <summary>
''' Checks that starting with stored settings brings back the last transcript and its path, the
''' speaker name, separator, run-in, Mark on CR and font size, and makes a fresh temporary copy of
''' the transcript. It then resizes the window to check that the transcript box keeps its margins,
''' and that no modal box appeared.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_BringsBackSettingsAndLastTranscript()
        Session.Run(
            Sub(s)
                ' Both the folder and the file name have capitals, so the exact path comparison
                ' below also checks that the case is kept.
                Dim l_Rtf As String = s.Transcript("Last.RTF", "Earlier words")
                s.Setting("LastTranscriberFile", l_Rtf)
                s.Setting("Speaker1", "Anna")
                s.Setting("g_SpeakerSeparator", "-")
                s.Setting("g_PlayRunIn", "3000")
                s.Setting("g_MarkOnCR", "True")
                s.Setting("g_RTFFontSize", "14")
                Dim l_Main As frmWave = s.Start()

                ' The trailing line feed is the one Mono adds when loading RTF, which TextOf
                ' trims.
                Assert.Equal("Earlier words" & vbLf, s.Ui(Function() l_Main.rtfTranscribe.Text))
                Assert.Equal(l_Rtf, s.Ui(Function() l_Main.lblTranscript.Text))
                ' Plain fields are read straight from the test thread; only control properties go
                ' through Ui.
                Assert.Equal("Anna", l_Main.g_SpeakerName1)
                Assert.Equal("-", l_Main.g_SpeakerSeparator)
                Assert.Equal(3000, l_Main.g_PlayRunIn)
                Assert.True(l_Main.g_MarkOnCR)
                Assert.Equal(14.0F, s.Ui(Function() l_Main.rtfTranscribe.Font.Size))
                ' A normal start makes a new temporary copy of the transcript.
                Assert.Equal("Earlier words", Session.TextOf(s.Setting("TempRTFFile")))

                s.Ui(
                    Sub()
                        l_Main.WindowState = FormWindowState.Normal
                        l_Main.Size = New Drawing.Size(800, 600)
                    End Sub)
                s.Wait(300)
                ' A 50-pixel margin right and below.
                Assert.Equal(New Drawing.Size(50, 50), s.Ui(Function() l_Main.Size - New Drawing.Size(l_Main.rtfTranscribe.Width, l_Main.rtfTranscribe.Bottom)))
                ' An empty Shown list means no message or dialog appeared at any point in the
                ' start.
                Assert.Empty(s.Shown)
            End Sub)
    End Sub
End Class
