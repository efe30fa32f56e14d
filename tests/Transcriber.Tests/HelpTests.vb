''' <summary>
''' The Help menu.
''' </summary>
Public Class HelpTests
    ''' <summary>
    ''' Help &gt; Information opens frmInfo with the program's help text in its print control.
    ''' </summary>
    <Fact>
    Public Sub Information_ShowsHelpText()
        Session.Run(
            Sub(s)
                Dim l_Main As frmWave = s.Start()
                s.Ui(Sub() l_Main.AI_INFO.PerformClick())
                ' s.Forms gives the form instance that the menu click opened.
                Dim l_Info As frmInfo = s.Forms.frmInfo
                Assert.True(s.Ui(Function() l_Info.Visible))
                Assert.Equal("Information", s.Ui(Function() l_Info.Text))
                Dim l_Text As String = s.Ui(Function() l_Info.RichTextBoxPrintCtrl1.Text)
                Assert.StartsWith("Use this Transcriber application", l_Text)
                ' Checks a line from inside the text as well as its start.
                Assert.Contains("Disable INS/OVR: Ignores the INSERT key", l_Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' The WAV help reuses frmInfo with another caption and text.
    ''' </summary>
    <Fact>
    Public Sub WavFileCreation_ShowsRecordingHelp()
        Session.Run(
            Sub(s)
                Dim l_Main As frmWave = s.Start()
                s.Ui(Sub() l_Main.AI_WAVHELP.PerformClick())
                Dim l_Info As frmInfo = s.Forms.frmInfo
                Assert.True(s.Ui(Function() l_Info.Visible))
                Assert.Equal("Wav File Help", s.Ui(Function() l_Info.Text))
                Assert.StartsWith("Instructions on creating WAV files", s.Ui(Function() l_Info.RichTextBoxPrintCtrl1.Text))
            End Sub)
    End Sub

    ''' <summary>
    ''' The About box shows its description and disclaimer, and OK closes it.
    ''' </summary>
    <Fact>
    Public Sub About_ShowsDescriptionAndDisclaimer_OkCloses()
        Session.Run(
            Sub(s)
                Dim l_Main As frmWave = s.Start()
                s.Ui(Sub() l_Main.AI_ABOUT.PerformClick())
                Dim l_About As frmAbout = s.Forms.frmAbout
                Assert.True(s.Ui(Function() l_About.Visible))
                Assert.StartsWith("Transcribe from a Wav file", s.Ui(Function() l_About.lblDescription.Text))
                Assert.Contains("This is a trial version", s.Ui(Function() l_About.lblDisclaimer.Text))
                s.Ui(Sub() l_About.cmdOK.PerformClick())
                Assert.True(l_About.IsDisposed)
            End Sub)
    End Sub
End Class
