Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>
''' One user's session of the program for a test: a UI thread of its own, so the program's default
''' forms are new, with the program's settings cleared first. Modal boxes the program shows are
''' answered in the order queued, and keys are pressed for real with xdotool.
''' </summary>
Friend NotInheritable Class Session
    Private ReadOnly m_Replies As New Queue(Of Action(Of Form))
    Private ReadOnly m_Answering As New List(Of Form)
    Private WithEvents m_Timer As New Timer With {.Interval = 50}
    ''' <summary>
    ''' The message (or, for other dialogs, the title) of each modal box shown, in order.
    ''' </summary>
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>
    ''' A new folder for the test's files; its path is in lower case, as the program stores paths.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "transcriber-" & Guid.NewGuid().ToString("n"))

    Public Shared Sub Run(ByVal a_Test As Action(Of Session))
        Dim l_Error As ExceptionDispatchInfo = Nothing
        Dim l_Thread As New Threading.Thread(
            Sub()
                Try
                    Dim l_Session As New Session()
                    Try
                        a_Test(l_Session)
                    Finally
                        l_Session.Quit()
                    End Try
                Catch l_Exception As Exception
                    l_Error = ExceptionDispatchInfo.Capture(l_Exception)
                End Try
            End Sub)
        l_Thread.SetApartmentState(Threading.ApartmentState.STA)
        l_Thread.Start()
        If Not l_Thread.Join(TimeSpan.FromMinutes(1)) Then
            Throw New TimeoutException("The session did not end; a box may be left unanswered.")
        End If
        If l_Error IsNot Nothing Then
            l_Error.Throw()
        End If
    End Sub

    Private Sub New()
        Try
            DeleteSetting("Transcriber")
        Catch
            ' Nothing stored yet.
        End Try
        Directory.CreateDirectory(Folder)
        m_Timer.Start()
    End Sub

    ''' <summary>
    ''' The program's default forms; frmWave is the main window that Sub Main runs.
    ''' </summary>
    Public ReadOnly Property Forms As Global.Transcriber.My.MyProject.MyForms
        Get
            Return Global.Transcriber.My.MyProject.Forms
        End Get
    End Property

    Public Function Start() As frmWave
        Forms.frmWave.Show()
        Pump(200)
        Return Forms.frmWave
    End Function

    Public Sub Setting(ByVal a_Key As String, ByVal a_Value As String)
        SaveSetting("Transcriber", "Setup", a_Key, a_Value)
    End Sub

    Public Function Setting(ByVal a_Key As String) As String
        Return GetSetting("Transcriber", "Setup", a_Key, "")
    End Function

    ''' <summary>
    ''' Writes an RTF file holding a_Text into the test's folder and gives its path.
    ''' </summary>
    Public Function Transcript(ByVal a_Name As String, ByVal a_Text As String) As String
        Dim l_Path As String = Path.Combine(Folder, a_Name)
        Using l_Box As New RichTextBox With {.Text = a_Text}
            l_Box.SaveFile(l_Path, RichTextBoxStreamType.RichText)
        End Using
        Return l_Path
    End Function

    ''' <summary>
    ''' The text of an RTF file, less the line break that Mono adds on loading.
    ''' </summary>
    Public Shared Function TextOf(ByVal a_RtfFile As String) As String
        Using l_Box As New RichTextBox
            l_Box.LoadFile(a_RtfFile, RichTextBoxStreamType.RichText)
            Return l_Box.Text.TrimEnd(ChrW(10))
        End Using
    End Function

    ''' <summary>
    ''' Handles window events for a_Milliseconds.
    ''' </summary>
    Public Sub Pump(ByVal a_Milliseconds As Integer)
        Dim l_Elapsed As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While l_Elapsed.ElapsedMilliseconds < a_Milliseconds
    End Sub

    ''' <summary>
    ''' Presses keys in a_Control as a user does, with xdotool's names ("F1", "ctrl+s", "Return").
    ''' </summary>
    Public Sub Press(ByVal a_Control As Control, ByVal ParamArray a_Keys() As String)
        Xdotool("windowfocus " & a_Control.FindForm().Handle.ToInt64())
        a_Control.Focus()
        Xdotool("key --clearmodifiers " & String.Join(" ", a_Keys))
        Pump(150)
    End Sub

    Public Sub Type(ByVal a_Control As Control, ByVal a_Text As String)
        Xdotool("windowfocus " & a_Control.FindForm().Handle.ToInt64())
        a_Control.Focus()
        Xdotool("type --clearmodifiers """ & a_Text & """")
        Pump(150)
    End Sub

    Private Sub Xdotool(ByVal a_Arguments As String)
        Using l_Process As Process = Process.Start(New ProcessStartInfo("xdotool", a_Arguments) With {.UseShellExecute = False})
            Do Until l_Process.HasExited
                Pump(10)
            Loop
        End Using
        Pump(50)
    End Sub

#Region "Answers to modal boxes, in the order they will be shown"
    ''' <summary>
    ''' Clicks the button with this text in the next box (a message box or an input box).
    ''' </summary>
    Public Sub Answer(ByVal a_Button As String)
        m_Replies.Enqueue(Sub(l_Box) Click(l_Box, a_Button))
    End Sub

    ''' <summary>
    ''' Types a_Text into the next input box and clicks OK.
    ''' </summary>
    Public Sub Enter(ByVal a_Text As String)
        m_Replies.Enqueue(
            Sub(l_Box)
                Controls(l_Box).OfType(Of TextBox)().First().Text = a_Text
                Click(l_Box, "OK")
            End Sub)
    End Sub

    ''' <summary>
    ''' Gives a_Path as the file name in the next file dialog and clicks Open or Save.
    ''' </summary>
    Public Sub ChooseFile(ByVal a_Path As String)
        m_Replies.Enqueue(
            Sub(l_Box)
                Controls(l_Box).OfType(Of ComboBox)().First(Function(l_Combo) l_Combo.DropDownStyle = ComboBoxStyle.DropDown).Text = a_Path
                Click(l_Box, "Open", "Save")
            End Sub)
    End Sub

    ''' <summary>
    ''' Picks these entries (a family, a style, a size) in the next font dialog and clicks OK.
    ''' </summary>
    Public Sub ChooseFont(ByVal ParamArray a_Entries() As String)
        m_Replies.Enqueue(
            Sub(l_Box)
                For Each l_List As ListBox In Controls(l_Box).OfType(Of ListBox)()
                    For Each l_Entry As String In a_Entries
                        Dim l_Index As Integer = l_List.FindStringExact(l_Entry)
                        If l_Index >= 0 Then
                            l_List.SelectedIndex = l_Index
                        End If
                    Next
                Next
                Click(l_Box, "OK")
            End Sub)
    End Sub

    Private Shared Function Controls(ByVal a_Parent As Control) As IEnumerable(Of Control)
        Return a_Parent.Controls.Cast(Of Control)().SelectMany(Function(l_Child) {l_Child}.Concat(Controls(l_Child)))
    End Function

    Private Shared Sub Click(ByVal a_Box As Form, ByVal ParamArray a_Texts() As String)
        Controls(a_Box).OfType(Of Button)().First(Function(l_Button) a_Texts.Contains(l_Button.Text.Replace("&", ""))).PerformClick()
    End Sub

    Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        Dim l_Open As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        ' A file dialog's box is shown again for its next question.
        m_Answering.RemoveAll(Function(l_Box) Not l_Box.Visible Or Not l_Open.Contains(l_Box))
        For Each l_Box As Form In l_Open
            If l_Box.Visible And l_Box.Modal And Not m_Answering.Contains(l_Box) Then
                m_Answering.Add(l_Box)
                ' Mono's message box draws its text itself and keeps it in this field.
                Dim l_Message As FieldInfo = l_Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(If(l_Message Is Nothing, l_Box.Text, CStr(l_Message.GetValue(l_Box))))
                Try
                    m_Replies.Dequeue()(l_Box)
                Catch l_Failure As Exception
                    ' Not expected, or not answerable: recorded, and closed the way that
                    ' changes least.
                    Shown(Shown.Count - 1) = "Unexpected: " & Shown(Shown.Count - 1)
                    Click(l_Box, "No", "Cancel", "OK")
                End Try
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Ends the session: whatever the program asks on closing is answered No or Cancel.
    ''' </summary>
    Private Sub Quit()
        m_Replies.Clear()
        For Each l_Form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            l_Form.Close()
        Next
        Pump(100)
        m_Timer.Dispose()
        Directory.Delete(Folder, True)
    End Sub
End Class
