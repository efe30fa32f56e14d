''' <summary>
''' The Help menu.
''' </summary>
Public Class HelpTests
    <Fact>
    Public Sub Information_ShowsHelpText()
        Session.Run(
            Sub(s)
                s.Start().AI_INFO.PerformClick()
                Dim l_Info As frmInfo = s.Forms.frmInfo
                Assert.True(l_Info.Visible)
                Assert.Equal("Information", l_Info.Text)
                Assert.StartsWith("Use this Transcriber application", l_Info.RichTextBoxPrintCtrl1.Text)
                Assert.Contains("Disable INS/OVR: Ignores the INSERT key", l_Info.RichTextBoxPrintCtrl1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub WavFileCreation_ShowsRecordingHelp()
        Session.Run(
            Sub(s)
                s.Start().AI_WAVHELP.PerformClick()
                Dim l_Info As frmInfo = s.Forms.frmInfo
                Assert.True(l_Info.Visible)
                Assert.Equal("Wav File Help", l_Info.Text)
                Assert.StartsWith("Instructions on creating WAV files", l_Info.RichTextBoxPrintCtrl1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsDescriptionAndDisclaimer_OkCloses()
        Session.Run(
            Sub(s)
                s.Start().AI_ABOUT.PerformClick()
                Dim l_About As frmAbout = s.Forms.frmAbout
                Assert.True(l_About.Visible)
                Assert.StartsWith("Transcribe from a Wav file", l_About.lblDescription.Text)
                Assert.Contains("This is a trial version", l_About.lblDisclaimer.Text)
                l_About.cmdOK.PerformClick()
                Assert.True(l_About.IsDisposed)
            End Sub)
    End Sub
End Class
