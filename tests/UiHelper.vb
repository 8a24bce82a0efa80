Imports System.Threading

''' <summary>
''' Shared set-up for the tests: a fresh HOME (Mono keeps the registry and app data under it), the
''' stand-in desktop opener on PATH, and a way to answer modal dialogs through their own buttons.
''' </summary>
Public Module UiHelper

    Public ReadOnly TestHome As String = MakeHome()

    Private uiThread As Thread
    Private uiFailure As Exception
    Private marshal As Control
    ' Exceptions thrown while answering a dialog; OnUi rethrows them at the end of the test's action.
    Private ReadOnly Failures As New List(Of Exception)
    Private ReadOnly answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents answerTimer As System.Windows.Forms.Timer

    Private Function MakeHome() As String
        Dim home As String = Path.Combine(Path.GetTempPath(), "dalrania-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(home)
        Environment.SetEnvironmentVariable("HOME", home)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(home, ".config"))
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", Path.Combine(home, "xdg-open.log"))
        Return home
    End Function

    ''' <summary>
    ''' Runs the action on the one thread that owns every window of the tests, with its message loop.
    ''' </summary>
    Public Sub OnUi(ByVal action As Action)
        SyncLock answers
            If uiThread Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                uiThread = New Thread(Sub()
                                          Try
                                              marshal = New Control()
                                              marshal.CreateControl()
                                              Dim h = marshal.Handle
                                              AddHandler Application.ThreadException, Sub(s, e) Failures.Add(e.Exception)
                                              answerTimer = New System.Windows.Forms.Timer()
                                              answerTimer.Interval = 50
                                              answerTimer.Start()
                                          Catch ex As Exception
                                              uiFailure = ex
                                          End Try
                                          ready.Set()
                                          If uiFailure Is Nothing Then Application.Run()
                                      End Sub)
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.IsBackground = True
                uiThread.Start()
                ready.WaitOne()
            End If
        End SyncLock
        If uiFailure IsNot Nothing Then Throw New InvalidOperationException("The UI thread is not running", uiFailure)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        marshal.BeginInvoke(New MethodInvoker(Sub()
                                                  Try
                                                      action()
                                                  Catch ex As Exception
                                                      failure = ex
                                                  Finally
                                                      done.Set()
                                                  End Try
                                              End Sub))
        If Not done.WaitOne(TimeSpan.FromMinutes(2)) Then
            ' A dialog that nothing answers would block the run: close the open modal forms until
            ' the action returns, and fail the test with their titles.
            Dim titles As New List(Of String)
            Dim tries As Integer = 0
            Do
                tries += 1
                If tries > 30 Then
                    uiFailure = New TimeoutException("The UI thread stopped answering")
                    Throw uiFailure
                End If
                marshal.BeginInvoke(New MethodInvoker(Sub()
                                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                                              titles.Add(f.Text)
                                                              f.Close()
                                                          Next
                                                      End Sub))
            Loop Until done.WaitOne(1000)
            failure = New TimeoutException("Unanswered dialogs: " & String.Join(", ", titles))
        End If
        SyncLock answers
            answers.Clear()
        End SyncLock
        If failure Is Nothing AndAlso Failures.Count > 0 Then failure = Failures(0)
        Failures.Clear()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Queues an answer: the first open form that matches is handled by act, once.</summary>
    Public Sub Answer(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        SyncLock answers
            answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(match, act))
        End SyncLock
    End Sub

    ''' <summary>Answers the next form with this title by clicking its button with this text.</summary>
    Public Sub Click(ByVal formTitle As String, ByVal buttonText As String, Optional ByVal before As Action(Of Form) = Nothing)
        Answer(Function(f) f.Text = formTitle AndAlso f.Visible,
               Sub(f)
                   If before IsNot Nothing Then before(f)
                   FindButton(f, buttonText).PerformClick()
               End Sub)
    End Sub

    Public Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return c
            Dim inner As Button = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Function Pending() As Integer
        SyncLock answers
            Return answers.Count
        End SyncLock
    End Function

    Private Sub answerTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerTimer.Tick
        Dim forms As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim found As Form = Nothing
        Dim act As Action(Of Form) = Nothing
        SyncLock answers
            For Each entry In answers
                found = forms.FirstOrDefault(entry.Key)
                If found IsNot Nothing Then
                    answers.Remove(entry)
                    act = entry.Value
                    Exit For
                End If
            Next
        End SyncLock
        ' Run after the tick returns: a modal dialog opened inside a tick would stop the timer.
        If act IsNot Nothing Then marshal.BeginInvoke(New MethodInvoker(Sub()
                                                                           Try
                                                                               act(found)
                                                                           Catch ex As Exception
                                                                               Failures.Add(ex)
                                                                           End Try
                                                                       End Sub))
    End Sub

    ''' <summary>Runs the message loop for a while so that the window paints and timers fire.</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(ms)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Public ReadOnly Property Main As Global.DalraNia.notesmanager
        Get
            Return Global.DalraNia.My.MyProject.Forms.notesmanager
        End Get
    End Property

    ''' <summary>True when the activation dialog refused the key typed into it at the start.</summary>
    Public ActivationRefused As Boolean

    ''' <summary>The notebook tree's nodes and whether the welcome page showed, right after the start.</summary>
    Public StartTreeNodes As String()
    Public StartedWithWelcomePage As Boolean

    ''' <summary>
    ''' Shows the main window once, as the program's start does. The activation dialog it opens is
    ''' given a key, whose refusal is recorded, and then closed through its Close button.
    ''' </summary>
    Public Sub StartApp()
        If Main.Visible Then Return
        Click("Activation", "Activate", Sub(f) f.Controls("serialNumber").Text = "AAAA-BBBB-CCCC-DDDD")
        Answer(Function(f) f.Visible AndAlso f.Modal AndAlso f.Text <> "Activation" AndAlso FindButton(f, "OK") IsNot Nothing,
               Sub(f)
                   ActivationRefused = True
                   FindButton(f, "OK").PerformClick()
               End Sub)
        Click("Activation", "Close")
        Main.Show()
        Pump(300)
        StartTreeNodes = Main.TreeViewNotes.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
        StartedWithWelcomePage = Main.ControlContainer.Controls("ctlReadOnly") IsNot Nothing
        ' Under the test host Application.StartupPath is the host's folder; the program's own folder,
        ' with resources/ and the shipped layout, is the tests' output folder.
        Main.apppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar)
    End Sub

    Public Function Field(ByVal f As Control, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>The texts of the message boxes answered by Message, oldest first.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Answers the next message box (a modal form of Windows Forms itself) with that button.</summary>
    Public Sub Message(Optional ByVal buttonText As String = "OK")
        Answer(Function(f) f.Visible AndAlso f.Modal AndAlso f.GetType().Assembly Is GetType(Form).Assembly AndAlso FindButton(f, buttonText) IsNot Nothing,
               Sub(f)
                   Dim textField = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   Messages.Add(If(textField Is Nothing, f.Text, CStr(textField.GetValue(f))))
                   FindButton(f, buttonText).PerformClick()
               End Sub)
    End Sub

    ''' <summary>Makes a notebook through File > New Note Book and its dialog; returns its folder.</summary>
    Public Function NewNotebook(ByVal title As String, Optional ByVal password As String = "") As String
        Dim location As String = NewFolder("books")
        Click("Create New Note Book", "Create Note Book", Sub(f)
                                                              Field(f, "nnbTitle").Text = title
                                                              Field(f, "nnbPath").Text = location
                                                              Field(f, "nnbPassword1").Text = password
                                                              Field(f, "nnbPassword2").Text = password
                                                          End Sub)
        Main.NewNoteBookToolStripMenuItem.PerformClick()
        Pump()
        Return Path.Combine(location, title)
    End Function

    ''' <summary>The tree node whose Tag is that folder's path, at any depth.</summary>
    Public Function FindNode(ByVal nodes As TreeNodeCollection, ByVal folder As String) As TreeNode
        For Each n As TreeNode In nodes
            If CStr(n.Tag) = folder Then Return n
            Dim inner As TreeNode = FindNode(n.Nodes, folder)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Writes a note file as the program stores it: encrypted with the password, if there is one.</summary>
    Public Sub WriteNote(ByVal file As String, ByVal content As String, ByVal password As String)
        IO.File.WriteAllText(file, If(password = "", content, Devv.Core.Crypto.Cipher.AESEncrypt(content, password)))
    End Sub

    Public Function NewFolder(ByVal name As String) As String
        Dim p As String = Path.Combine(TestHome, name & "-" & Guid.NewGuid().ToString("N").Substring(0, 6))
        Directory.CreateDirectory(p)
        Return p
    End Function

    ''' <summary>Answers the next file dialog by typing the path into its File name box and pressing its button.</summary>
    Public Sub ChooseFile(ByVal file As String, ByVal button As String)
        Answer(Function(f) f.Visible AndAlso f.Modal AndAlso f.Controls.OfType(Of Label)().Any(Function(l) l.Text = "File name:") AndAlso FindButton(f, button) IsNot Nothing,
               Sub(f)
                   Dim label As Label = f.Controls.OfType(Of Label)().First(Function(l) l.Text = "File name:")
                   Dim box As ComboBox = f.Controls.OfType(Of ComboBox)().OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First()
                   box.Text = file
                   FindButton(f, button).PerformClick()
               End Sub)
    End Sub
End Module
