Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' The Configuration dialog.
''' </summary>
Public Class OptionsTests
    ''' <summary>
    ''' Starts the program, opens Configuration from its menu and waits briefly for the dialog
    ''' before taking it from s.Forms.
    ''' </summary>
    Private Shared Function OpenOptions(ByVal s As Session) As frmOptions
        Dim l_Main As frmWave = s.Start()
        s.Ui(Sub() l_Main.AI_CONFIG.PerformClick())
        s.Wait(100)
        Return s.Forms.frmOptions
    End Function

    <Fact>
    Public Sub Ok_PutsEveryChoiceIntoEffect()
        Session.Run(
            Sub(s)
                Dim l_Options As frmOptions = OpenOptions(s)
                Dim l_Main As frmWave = s.Forms.frmWave
                s.Ui(
                    Sub()
                        ' Option index n is a backstep of n seconds, stored as n*1000 ms: 2 gives
                        ' 2000 and 5 gives 5000.
                        l_Options.optPlayRunIn(2).PerformClick()
                        l_Options.optReplayRunIn(5).PerformClick()
                        l_Options.chkShowReplayLoop.Checked = True
                        l_Options.tbsOptions.SelectedIndex = 1
                        l_Options.chkMarkOnCR.Checked = True
                        l_Options.chkDisableINS.Checked = True
                        l_Options.tbsOptions.SelectedIndex = 2
                        l_Options.txtSpeaker(0).Text = "Anna"
                        l_Options.txtSpeaker(4).Text = "Eve"
                        ' Separator index 1 is "-"; 0 is ":", 2 a space and 3 none.
                        l_Options.ComboSeparator.SelectedIndex = 1
                        l_Options.chkBlankLineSpeaker.Checked = True
                        l_Options.chkTabSeparator.Checked = True
                        ' OK puts every choice into effect and closes the dialog.
                        l_Options.cmdOK.PerformClick()
                    End Sub)

                Assert.True(l_Options.IsDisposed)
                Assert.Equal(2000, l_Main.g_PlayRunIn)
                Assert.Equal(5000, l_Main.g_ReplayRunIn)
                Assert.True(l_Main.g_ShowWavProgress)
                ' chkShowReplayLoop sets g_ShowWavProgress, which shows the From box.
                Assert.True(s.Ui(Function() l_Main.txtTimeFrom.Visible))
                Assert.True(l_Main.g_MarkOnCR)
                Assert.True(l_Main.g_DisableINSKey)
                ' txtSpeaker(0) sets speaker 1 and txtSpeaker(4) speaker 5.
                Assert.Equal("Anna", l_Main.g_SpeakerName1)
                Assert.Equal("Eve", l_Main.g_SpeakerName5)
                Assert.Equal("-", l_Main.g_SpeakerSeparator)
                Assert.True(l_Main.g_SpeakerExtraLine)
                Assert.True(l_Main.g_SpeakerTab)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChangeFont_DropsBoldWithWarning_ApplyKeepsDialogOpen()
        Session.Run(
            Sub(s)
                Dim l_Options As frmOptions = OpenOptions(s)
                Dim l_Main As frmWave = s.Forms.frmWave
                ' The font dialog will return a bold 14-point font, and OK answers the warning
                ' about bold.
                s.ChooseFont("Bold", "14")
                s.Answer("OK")
                s.Ui(
                    Sub()
                        l_Options.tbsOptions.SelectedIndex = 1
                        l_Options.cmdFonts.PerformClick()
                    End Sub)
                Assert.Equal("Selection of Bold is not supported for these RTF files", s.Shown.Last())
                Assert.EndsWith("Size 14", s.Ui(Function() l_Options.txtRTFFont.Text))

                ' Apply uses the 14-point size with bold dropped and leaves the dialog open.
                s.Ui(Sub() l_Options.cmdApply.PerformClick())
                Dim l_Font As Drawing.Font = s.Ui(Function() l_Main.rtfTranscribe.Font)
                Assert.Equal(14.0F, l_Font.Size)
                Assert.False(l_Font.Bold)
                Assert.Equal(14.0F, l_Main.g_RTFFontSize)
                Assert.True(s.Ui(Function() l_Options.Visible))

                ' Cancel closes the dialog.
                s.Ui(Sub() l_Options.cmdCancel.PerformClick())
                Assert.True(l_Options.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub CtrlTab_MovesOneTabOn_WrappingToFirst()
        Session.Run(
            Sub(s)
                Dim l_Options As frmOptions = OpenOptions(s)
                ' The page shown is the one picOptions panel that is enabled; Single fails if none
                ' or more than one is.
                Dim l_Shown As Func(Of Integer) = Function() s.Ui(Function() Enumerable.Range(0, 3).Single(Function(l_Page) l_Options.picOptions(l_Page).Enabled))
                ' Tabs are counted from 1 and carry the three page captions.
                Assert.Equal({"WAV file", "RTF file", "Speakers"}, s.Ui(Function() Enumerable.Range(1, 3).Select(Function(l_Tab) l_Options.tbsOptions.Tabs(l_Tab).Text).ToArray()))
                Assert.Equal(0, l_Shown())

                ' Ctrl+Tab moves from tab 1 to tab 2 and enables panel 1.
                s.Press(l_Options.tbsOptions, "ctrl+Tab")
                Assert.Equal(2, s.Ui(Function() l_Options.tbsOptions.SelectedItem.Index))
                Assert.Equal(1, l_Shown())
                ' The panel shown is placed 210 twips from the left, converted to pixels.
                Assert.Equal(CInt(VB6.TwipsToPixelsX(210)), s.Ui(Function() l_Options.picOptions(1).Left))

                ' Two more presses go to tab 3 and wrap to tab 1; the second is sent to a text
                ' box, so the form handles the key whichever control has focus.
                s.Press(l_Options.tbsOptions, "ctrl+Tab")
                s.Press(l_Options.txtSpeaker(0), "ctrl+Tab")
                Assert.Equal(1, s.Ui(Function() l_Options.tbsOptions.SelectedItem.Index))
                Assert.Equal(0, l_Shown())

                ' A click on a tab.
                s.Ui(Sub() l_Options.tbsOptions.SelectedIndex = 2)
                ' Choosing tab 3 directly enables panel 2.
                Assert.Equal(2, l_Shown())
            End Sub)
    End Sub

    <Fact>
    Public Sub Backsteps_ShowInWholeSeconds()
        Session.Run(
            Sub(s)
                ' 2600 ms shows as 3 whole seconds, so option 3 is checked, and OK then stores
                ' 3000 rather than 2600.
                s.Setting("g_PlayRunIn", "2600")
                s.Setting("g_ReplayRunIn", "1000")
                Dim l_Options As frmOptions = OpenOptions(s)
                Dim l_Main As frmWave = s.Forms.frmWave
                Assert.True(s.Ui(Function() l_Options.optPlayRunIn(3).Checked))
                Assert.True(s.Ui(Function() l_Options.optReplayRunIn(1).Checked))
                s.Ui(
                    Sub()
                        ' Option 0 means no replay backstep.
                        l_Options.optReplayRunIn(0).PerformClick()
                        l_Options.cmdOK.PerformClick()
                    End Sub)
                Assert.Equal(3000, l_Main.g_PlayRunIn)
                Assert.Equal(0, l_Main.g_ReplayRunIn)
            End Sub)
    End Sub

    <Fact>
    Public Sub Separator_ShapesSampleAndSetting_UnknownOneFallsBackToNone()
        Session.Run(
            Sub(s)
                ' ";" is none of the combo's separators.
                s.Setting("g_SpeakerSeparator", ";")
                ' OK answers the warning shown when the dialog reads that unknown separator.
                s.Answer("OK")
                Dim l_Options As frmOptions = OpenOptions(s)
                Dim l_Main As frmWave = s.Forms.frmWave
                Dim l_Sample As Func(Of String) = Function() s.Ui(Function() l_Options.txtSample.Text)
                Assert.Equal({"Unexpected separator - defaulted to none"}, s.Shown)
                ' With no separator, the speaker name runs straight into the words.
                Assert.Equal("End of last speaker" & vbCrLf & "SpeakerA new person speaking!", l_Sample())

                s.Ui(Sub() l_Options.ComboSeparator.SelectedIndex = 0)
                Assert.Equal("End of last speaker" & vbCrLf & "Speaker:A new person speaking!", l_Sample())
                s.Ui(
                    Sub()
                        l_Options.chkBlankLineSpeaker.Checked = True
                        l_Options.chkTabSeparator.Checked = True
                        l_Options.ComboSeparator.SelectedIndex = 2
                    End Sub)
                ' The blank-line option adds a second CRLF, and the tab comes after the space
                ' separator.
                Assert.Equal("End of last speaker" & vbCrLf & vbCrLf & "Speaker " & vbTab & "A new person speaking!", l_Sample())
                s.Ui(Sub() l_Options.cmdApply.PerformClick())
                Assert.Equal(" ", l_Main.g_SpeakerSeparator)

                s.Ui(
                    Sub()
                        ' Index 3 stores an empty separator.
                        l_Options.ComboSeparator.SelectedIndex = 3
                        l_Options.cmdApply.PerformClick()
                    End Sub)
                Assert.Equal("", l_Main.g_SpeakerSeparator)
            End Sub)
    End Sub
End Class
