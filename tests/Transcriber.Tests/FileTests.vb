''' <summary>
''' The File menu's transcript commands, leaving the program, and crash recovery.
''' </summary>
Public Class FileTests
    <Fact>
    Public Sub NewTranscriberFile_OffersToSaveThenClears()
        Session.Run(
            Sub(s)
                ' s.Transcript writes an RTF file with the given text; as LastTranscriberFile it
                ' is loaded at start.
                s.Setting("LastTranscriberFile", s.Transcript("old.rtf", "Old words"))
                Dim l_Main As frmWave = s.Start()
                s.Type(l_Main.rtfTranscribe, "more")
                ' No declines saving the typed text before the new transcript.
                s.Answer("No")
                s.Ui(Sub() l_Main.AI_NEW_TRANSCRIBER.PerformClick())

                Assert.Equal({"Do you want to save this transcriber text?"}, s.Shown)
                Assert.Equal("", s.Ui(Function() l_Main.rtfTranscribe.Text))
                Assert.Equal("", s.Ui(Function() l_Main.lblTranscript.Text))
                ' old.rtf still holds only its first words, because nothing was saved.
                Assert.Equal("Old words", Session.TextOf(Path.Combine(s.Folder, "old.rtf")))
                ' Discarded text is not offered for recovery, and new text not under the old name.
                Assert.Equal("", Session.TextOf(s.Setting("TempRTFFile")))
                ' The cleared text is no longer tied to old.rtf.
                Assert.Equal("", s.Setting("LastTranscriberFile"))
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenTranscriberFile_LoadsAndShowsItsName()
        Session.Run(
            Sub(s)
                Dim l_Rtf As String = s.Transcript("interview.rtf", "Question one")
                Dim l_Main As frmWave = s.Start()
                s.ChooseFile(l_Rtf)
                s.Ui(Sub() l_Main.AI_OPENTRANSCRIBER.PerformClick())

                ' The loaded text comes back with a trailing line feed.
                Assert.Equal("Question one" & vbLf, s.Ui(Function() l_Main.rtfTranscribe.Text))
                Assert.Equal(l_Rtf, s.Ui(Function() l_Main.lblTranscript.Text))
                Assert.Equal(l_Rtf, s.Setting("LastTranscriberFile"))
                Assert.Equal({"Open"}, s.Shown)

                ' A new name starts an empty text, with no file until it is saved.
                Dim l_New As String = Path.Combine(s.Folder, "new.rtf")
                ' A name with no file behind it opens without any error.
                s.ChooseFile(l_New)
                s.Ui(Sub() l_Main.AI_OPENTRANSCRIBER.PerformClick())
                Assert.Equal({"Open", "Open"}, s.Shown)
                Assert.Equal("", s.Ui(Function() l_Main.rtfTranscribe.Text))
                Assert.Equal(l_New, s.Ui(Function() l_Main.lblTranscript.Text))
                ' LastTranscriberFile stays empty while no file exists under the new name.
                Assert.Equal("", s.Setting("LastTranscriberFile"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveTranscriberFile_ByMenuAndCtrlS_WritesToItsFile()
        Session.Run(
            Sub(s)
                Dim l_Rtf As String = s.Transcript("notes.rtf", "Notes")
                s.Setting("LastTranscriberFile", l_Rtf)
                Dim l_Main As frmWave = s.Start()
                s.Type(l_Main.rtfTranscribe, "typed")
                ' Ctrl+S writes to the loaded file without a dialog; the two paragraphs come back
                ' joined by a line feed.
                s.Press(l_Main.rtfTranscribe, "ctrl+s")
                Assert.Equal("Notes" & vbLf & "typed", Session.TextOf(l_Rtf))

                s.Type(l_Main.rtfTranscribe, " more")
                s.Ui(Sub() l_Main.AI_SAVETRANSCRIBER.PerformClick())
                Assert.Equal("Notes" & vbLf & "typed more", Session.TextOf(l_Rtf))
                ' Neither save asks anything, because the text already has a file.
                Assert.Empty(s.Shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveWithoutName_AsksForOne()
        Session.Run(
            Sub(s)
                Dim l_Main As frmWave = s.Start()
                Dim l_Rtf As String = Path.Combine(s.Folder, "first.rtf")
                s.Type(l_Main.rtfTranscribe, "words")
                s.ChooseFile(l_Rtf)
                ' With no file name yet, Ctrl+S opens Save As and saves to the chosen name.
                s.Press(l_Main.rtfTranscribe, "ctrl+s")

                Assert.Equal("words", Session.TextOf(l_Rtf))
                Assert.Equal(l_Rtf, s.Ui(Function() l_Main.lblTranscript.Text))

                ' A name that can't be written is reported, and the text keeps its file and
                ' stays unsaved, so leaving the program offers to save it there.
                s.Type(l_Main.rtfTranscribe, " more")
                ' A path under /sys, where the write fails.
                s.ChooseFile("/sys/first.rtf")
                ' One OK for the "Debug 12" box and one for the error message that follows it.
                s.Answer("OK")
                s.Answer("OK")
                s.Ui(Sub() l_Main.AI_SAVE_AS_TRANSCRIBER.PerformClick())
                Assert.Equal(l_Rtf, s.Ui(Function() l_Main.lblTranscript.Text))
                ' Yes answers the save prompt raised when leaving.
                s.Answer("Yes")
                s.Ui(Sub() l_Main.AI_EXIT.PerformClick())
                ' A short wait so that exit has finished before anything is checked.
                s.Wait(200)
                ' Shown(3) is the error text from the failed write, so only the entries around it
                ' are checked.
                Assert.Equal({"Save As", "Save As", "Debug 12"}, s.Shown.Take(3))
                Assert.Equal("Do you want to save this transcriber text?", s.Shown(4))
                ' The save on exit went to first.rtf, the last name that worked.
                Assert.Equal("words more", Session.TextOf(l_Rtf))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveAs_RefusesNameNotEndingInRtf()
        Session.Run(
            Sub(s)
                Dim l_Main As frmWave = s.Start()
                s.Type(l_Main.rtfTranscribe, "draft")
                ' The .txt name is refused with a box (answered OK), and Save As opens again for
                ' the .rtf name.
                s.ChooseFile(Path.Combine(s.Folder, "draft.txt"))
                s.Answer("OK")
                s.ChooseFile(Path.Combine(s.Folder, "draft.rtf"))
                s.Ui(Sub() l_Main.AI_SAVE_AS_TRANSCRIBER.PerformClick())

                Assert.Equal({"Save As", "File must have RTF extension", "Save As"}, s.Shown)
                ' Nothing was written under the refused name.
                Assert.False(File.Exists(Path.Combine(s.Folder, "draft.txt")))
                Assert.Equal("draft", Session.TextOf(Path.Combine(s.Folder, "draft.rtf")))
                ' The accepted name becomes LastTranscriberFile.
                Assert.Equal(Path.Combine(s.Folder, "draft.rtf"), s.Setting("LastTranscriberFile"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_OffersToSaveStoresSettingsAndDeletesTemporaryCopy()
        Session.Run(
            Sub(s)
                Dim l_Rtf As String = s.Transcript("talk.rtf", "Talk")
                s.Setting("LastTranscriberFile", l_Rtf)
                Dim l_Main As frmWave = s.Start()
                ' The recovery copy's path is read now, so the test can check after exit that the
                ' file is gone.
                Dim l_Temp As String = s.Setting("TempRTFFile")
                ' Set directly rather than through the dialog, to check that exit stores it as
                ' Speaker2.
                l_Main.g_SpeakerName2 = "Ben"
                s.Type(l_Main.rtfTranscribe, "said")
                ' Yes saves the typed text on exit.
                s.Answer("Yes")
                s.Ui(Sub() l_Main.AI_EXIT.PerformClick())
                s.Wait(200)

                Assert.Equal({"Do you want to save this transcriber text?"}, s.Shown)
                Assert.True(l_Main.IsDisposed)
                Assert.Equal("Talk" & vbLf & "said", Session.TextOf(l_Rtf))
                Assert.Equal("Ben", s.Setting("Speaker2"))
                Assert.Equal(l_Rtf, s.Setting("LastTranscriberFile"))
                ' A clean exit clears the recovery setting and deletes the copy.
                Assert.Equal("", s.Setting("TempRTFFile"))
                Assert.False(File.Exists(l_Temp))
            End Sub)
    End Sub

    <Fact>
    Public Sub Recovery_KeyPressesKeepCopyThatNextStartOffers()
        Session.Run(
            Sub(s)
                Dim l_Rtf As String = s.Transcript("saved.rtf", "Saved")
                Dim l_Temp As String = s.Transcript("copy.rtf", "Saved and lost")
                ' What a session that ended abnormally leaves behind.
                s.Setting("LastTranscriberFile", l_Rtf)
                ' With LastTranscriberFile set, start asks whether to use the copy; Yes loads it
                ' in place of the saved text.
                s.Setting("TempRTFFile", l_Temp)
                s.Answer("Yes")
                Dim l_Main As frmWave = s.Start()
                Assert.Equal({"Do you want to use recovered version of " & l_Rtf}, s.Shown)
                Assert.Equal("Saved and lost" & vbLf, s.Ui(Function() l_Main.rtfTranscribe.Text))

                ' After typing xy the copy ends in x alone, because it was last written on the y
                ' press.
                s.Type(l_Main.rtfTranscribe, "xy")
                ' Each key press rewrites the copy, before its own character goes in.
                Assert.Equal("Saved and lost" & vbLf & "x", Session.TextOf(l_Temp))
                ' The same copy file stays in use for recovery.
                Assert.Equal(l_Temp, s.Setting("TempRTFFile"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Recovery_RefusedLoadsSavedFile_UnnamedTextIsRecoveredUnasked()
        Session.Run(
            Sub(s)
                Dim l_Temp As String = s.Transcript("copy.rtf", "Lost")
                s.Setting("LastTranscriberFile", s.Transcript("saved.rtf", "Saved"))
                s.Setting("TempRTFFile", l_Temp)
                ' No keeps the saved file's text and writes it over the copy.
                s.Answer("No")
                Dim l_Main As frmWave = s.Start()
                Assert.Equal("Saved" & vbLf, s.Ui(Function() l_Main.rtfTranscribe.Text))
                Assert.Equal("Saved", Session.TextOf(l_Temp))
            End Sub)
        Session.Run(
            Sub(s)
                ' With no LastTranscriberFile, the copy is loaded without a question, after an OK
                ' notice.
                s.Setting("TempRTFFile", s.Transcript("copy.rtf", "Lost"))
                s.Answer("OK")
                Dim l_Main As frmWave = s.Start()
                Assert.Equal({"Recovering RTF text from temporary file"}, s.Shown)
                Assert.Equal("Lost" & vbLf, s.Ui(Function() l_Main.rtfTranscribe.Text))
                ' Recovered text of this kind has no file name.
                Assert.Equal("", s.Ui(Function() l_Main.lblTranscript.Text))
            End Sub)
    End Sub
End Class
