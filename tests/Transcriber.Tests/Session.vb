Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' One user's session of the program for a test, with the program's settings cleared first.
''' Start runs Sub Main on a UI thread of its own, so the program's default forms are new; the test
''' works it from its own thread through Ui. Modal boxes the program shows are answered in the order
''' queued, and keys and the mouse are used for real through xdotool.
''' </summary>
Friend NotInheritable Class Session
    Private ReadOnly m_Replies As New Queue(Of Action(Of Form))
    Private ReadOnly m_Answering As New List(Of Form)
    Private m_Program As Thread
    Private m_Main As frmWave
    Private m_Failure As ExceptionDispatchInfo
    ''' <summary>
    ''' The message (or, for other dialogs, the title) of each modal box shown, in order.
    ''' </summary>
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>
    ''' A new folder for the test's files; its name has capitals, which the program must keep.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "Transcriber-" & Guid.NewGuid().ToString("N"))

    Public Shared Sub Run(ByVal a_Test As Action(Of Session))
        Dim l_Session As New Session()
        Try
            a_Test(l_Session)
        Finally
            l_Session.Quit()
        End Try
    End Sub

    Private Sub New()
        Try
            DeleteSetting("Transcriber")
        Catch
            ' Nothing stored yet.
        End Try
        Directory.CreateDirectory(Folder)
        ' Mono's file dialog opens on the desktop when the folder it remembers is gone, as test
        ' folders are, and fails there unless the desktop folder exists.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
    End Sub

    ''' <summary>
    ''' Starts the program through Sub Main and gives its main window once it is shown.
    ''' </summary>
    Public Function Start() As frmWave
        Dim l_Shown As New ManualResetEventSlim()
        m_Program = New Thread(
            Sub()
                Using l_Timer As New Windows.Forms.Timer With {.Interval = 50}
                    AddHandler l_Timer.Tick, AddressOf AnswerBoxes
                    l_Timer.Start()
                    ' The default instance, which Sub Main runs.
                    m_Main = Global.Transcriber.My.MyProject.Forms.frmWave
                    AddHandler m_Main.Shown, Sub() l_Shown.Set()
                    Try
                        Global.Transcriber.modMain.Main()
                    Catch l_Exception As Exception
                        m_Failure = ExceptionDispatchInfo.Capture(l_Exception)
                        l_Shown.Set()
                    End Try
                End Using
            End Sub)
        m_Program.SetApartmentState(ApartmentState.STA)
        m_Program.Start()
        If Not l_Shown.Wait(TimeSpan.FromSeconds(30)) Then
            Throw New TimeoutException("The main window was not shown.")
        End If
        m_Failure?.Throw()
        Wait(200)
        Return m_Main
    End Function

    ''' <summary>
    ''' Does a_Action on the program's UI thread, as the program's own events do.
    ''' </summary>
    Public Sub Ui(ByVal a_Action As Action)
        m_Main.Invoke(a_Action)
    End Sub

    Public Function Ui(Of T)(ByVal a_Function As Func(Of T)) As T
        Return CType(m_Main.Invoke(a_Function), T)
    End Function

    ''' <summary>
    ''' The program's default forms; frmWave is the main window that Sub Main runs.
    ''' </summary>
    Public ReadOnly Property Forms As Global.Transcriber.My.MyProject.MyForms
        Get
            Return Ui(Function() Global.Transcriber.My.MyProject.Forms)
        End Get
    End Property

    Public Sub Wait(ByVal a_Milliseconds As Integer)
        Thread.Sleep(a_Milliseconds)
    End Sub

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
    ''' Writes a silent WAV file of a_Seconds into the test's folder and gives its path; 1000
    ''' one-byte samples a second keep it small.
    ''' </summary>
    Public Function Wav(ByVal a_Name As String, ByVal a_Seconds As Integer) As String
        Dim l_Path As String = Path.Combine(Folder, a_Name)
        Using l_Writer As New BinaryWriter(File.Create(l_Path))
            l_Writer.Write("RIFF".ToCharArray())
            l_Writer.Write(36 + a_Seconds * 1000)
            l_Writer.Write("WAVEfmt ".ToCharArray())
            ' PCM, mono, 1000 samples and bytes a second, 1 byte a sample of 8 bits.
            For Each l_Field As Integer In {16, &H10001, 1000, 1000, &H80001}
                l_Writer.Write(l_Field)
            Next
            l_Writer.Write("data".ToCharArray())
            l_Writer.Write(a_Seconds * 1000)
            l_Writer.Write(Enumerable.Repeat(CByte(128), a_Seconds * 1000).ToArray())
        End Using
        Return l_Path
    End Function

    ''' <summary>
    ''' Seconds in an "m:ss" time as the program shows it.
    ''' </summary>
    Public Shared Function Seconds(ByVal a_Time As String) As Integer
        Return CInt(TimeSpan.ParseExact(a_Time, "m\:ss", Nothing).TotalSeconds)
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

#Region "Keys and the mouse"
    ''' <summary>
    ''' Presses keys in a_Control as a user does, with xdotool's names ("F1", "ctrl+s", "Return").
    ''' </summary>
    Public Sub Press(ByVal a_Control As Control, ByVal ParamArray a_Keys() As String)
        Focus(a_Control)
        Xdotool("key --clearmodifiers " & String.Join(" ", a_Keys))
    End Sub

    Public Sub Type(ByVal a_Control As Control, ByVal a_Text As String)
        Focus(a_Control)
        Xdotool("type --clearmodifiers """ & a_Text & """")
    End Sub

    ''' <summary>
    ''' Double-clicks with the mouse on the character at a_Index of a_Box.
    ''' </summary>
    Public Sub DoubleClick(ByVal a_Box As RichTextBox, ByVal a_Index As Integer)
        Dim l_Point As Drawing.Point = Ui(Function() a_Box.PointToScreen(a_Box.GetPositionFromCharIndex(a_Index)))
        Xdotool("mousemove " & l_Point.X + 3 & " " & l_Point.Y + 5)
        Xdotool("click --repeat 2 --delay 80 1")
    End Sub

    Private Sub Focus(ByVal a_Control As Control)
        Xdotool("windowfocus " & Ui(Function() a_Control.FindForm().Handle.ToInt64()))
        Ui(Sub() a_Control.Focus())
    End Sub

    Private Sub Xdotool(ByVal a_Arguments As String)
        Using l_Process As Process = Process.Start(New ProcessStartInfo("xdotool", a_Arguments) With {.UseShellExecute = False})
            l_Process.WaitForExit()
        End Using
        Wait(200)
    End Sub
#End Region

#Region "Answers to modal boxes, in the order they will be shown"
    ''' <summary>
    ''' Clicks the button with this text in the next box (a message box or an input box).
    ''' </summary>
    Public Sub Answer(ByVal a_Button As String)
        Reply(Sub(l_Box) Click(l_Box, a_Button))
    End Sub

    ''' <summary>
    ''' Types a_Text into the next input box and clicks OK.
    ''' </summary>
    Public Sub Enter(ByVal a_Text As String)
        Reply(
            Sub(l_Box)
                Controls(l_Box).OfType(Of TextBox)().First().Text = a_Text
                Click(l_Box, "OK")
            End Sub)
    End Sub

    ''' <summary>
    ''' Gives a_Path as the file name in the next file dialog and clicks Open or Save.
    ''' </summary>
    Public Sub ChooseFile(ByVal a_Path As String)
        Reply(
            Sub(l_Box)
                Controls(l_Box).OfType(Of ComboBox)().First(Function(l_Combo) l_Combo.DropDownStyle = ComboBoxStyle.DropDown).Text = a_Path
                Click(l_Box, "Open", "Save")
            End Sub)
    End Sub

    ''' <summary>
    ''' Picks these entries (a family, a style, a size) in the next font dialog and clicks OK.
    ''' </summary>
    Public Sub ChooseFont(ByVal ParamArray a_Entries() As String)
        Reply(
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

    Private Sub Reply(ByVal a_Reply As Action(Of Form))
        SyncLock m_Replies
            m_Replies.Enqueue(a_Reply)
        End SyncLock
    End Sub

    Private Shared Function Controls(ByVal a_Parent As Control) As IEnumerable(Of Control)
        Return a_Parent.Controls.Cast(Of Control)().SelectMany(Function(l_Child) {l_Child}.Concat(Controls(l_Child)))
    End Function

    Private Shared Sub Click(ByVal a_Box As Form, ByVal ParamArray a_Texts() As String)
        Controls(a_Box).OfType(Of Button)().First(Function(l_Button) a_Texts.Contains(l_Button.Text.Replace("&", ""))).PerformClick()
    End Sub

    ''' <summary>
    ''' Runs on the program's UI thread, in its modal loops too.
    ''' </summary>
    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        Dim l_Open As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        For Each l_Box As Form In l_Open
            If l_Box.Visible And l_Box.Modal And Not m_Answering.Contains(l_Box) Then
                m_Answering.Add(l_Box)
                ' A file dialog's box is shown again for its next question, at times within one
                ' tick, so a box is forgotten as soon as it is hidden.
                AddHandler l_Box.VisibleChanged, Sub() m_Answering.Remove(l_Box)
                ' Mono's message box draws its text itself and keeps it in this field.
                Dim l_Message As FieldInfo = l_Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(If(l_Message Is Nothing, l_Box.Text, CStr(l_Message.GetValue(l_Box))))
                Dim l_Shown As Integer = Shown.Count - 1
                Dim l_Reply As Action(Of Form) = Nothing
                SyncLock m_Replies
                    If m_Replies.Count > 0 Then
                        l_Reply = m_Replies.Dequeue()
                    End If
                End SyncLock
                ' Answered after this tick, so that a box the answer brings up is answered too.
                l_Box.BeginInvoke(
                    Sub()
                        Try
                            l_Reply(l_Box)
                        Catch
                            ' Not expected, or not answerable: recorded, and closed the way that
                            ' changes least.
                            Shown(l_Shown) = "Unexpected: " & Shown(l_Shown)
                            l_Box.DialogResult = If(Controls(l_Box).OfType(Of Button)().Any(Function(l_Button) l_Button.Text = "No"), DialogResult.No, DialogResult.Cancel)
                        End Try
                    End Sub)
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Ends the session: whatever the program asks on closing is answered No or Cancel.
    ''' </summary>
    Private Sub Quit()
        SyncLock m_Replies
            m_Replies.Clear()
        End SyncLock
        If m_Program IsNot Nothing AndAlso m_Program.IsAlive Then
            Ui(
                Sub()
                    For Each l_Form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        l_Form.Close()
                    Next
                End Sub)
            If Not m_Program.Join(TimeSpan.FromSeconds(30)) Then
                Throw New TimeoutException("The program did not end.")
            End If
        End If
        Directory.Delete(Folder, True)
    End Sub
End Class
