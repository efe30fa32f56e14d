''' <summary>
''' The start of the program, and the members that frmWave shares.
''' </summary>
Module modMain
    ''' <summary>
    ''' Put before the audio file's path in the main window's title.
    ''' </summary>
    Public Const DialogCaption As String = "Transcriber - "

    Public Sub Main()
        ' The default instance, which frmOptions reaches through frmWave.
        Application.Run(frmWave)
    End Sub

    ''' <summary>
    ''' Handles pending window events for a_Milliseconds, so that a form just shown is drawn.
    ''' </summary>
    Public Sub WaitForEventsToFinish(ByVal a_Milliseconds As Integer)
        Dim l_Elapsed As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While l_Elapsed.ElapsedMilliseconds < a_Milliseconds
    End Sub

    ''' <summary>
    ''' Shows the error that sent the caller to its error handler, after its "Debug N" box.
    ''' </summary>
    Public Sub DisplayErrorMessageBox()
        MsgBox("Error " & Err.Number & ": " & Err.Description)
    End Sub
End Module
