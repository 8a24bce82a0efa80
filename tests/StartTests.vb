Imports System.Diagnostics
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The start, preferences, window layout, tray, help and exit.</summary>
Public Class StartTests

    ''' <summary>
    ''' Path under HKEY_CURRENT_USER where the program reads and writes its preferences, as the
    ''' assertions through Setting show; KeepingSettings snapshots and rebuilds the values directly
    ''' under it.
    ''' </summary>
    Private Const SettingsKey As String = "Software\GarbeVo\NotesManager\Settings"

    ''' <summary>
    ''' Each access returns the project's default Preferences instance, the same form the program's
    ''' menu opens, so its controls keep their state from one test to the next unless
    ''' KeepingSettings puts them back.
    ''' </summary>
    Private ReadOnly Property Prefs As Global.DalraNia.Preferences
        Get
            Return Global.DalraNia.My.MyProject.Forms.Preferences
        End Get
    End Property

    ''' <summary>
    ''' Runs body, then puts the saved settings and the Preferences controls back as they were, so
    ''' that no other test sees this test's options.
    ''' </summary>
    Private Sub KeepingSettings(ByVal body As Action)
        ' Holds every value name directly under the key with its value; when the key does not
        ' exist yet, it stays empty, and the Finally block then leaves the key absent.
        Dim saved As New Dictionary(Of String, Object)
        Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SettingsKey)
            If key IsNot Nothing Then
                For Each name In key.GetValueNames()
                    saved(name) = key.GetValue(name)
                Next
            End If
        End Using
        Dim p = Prefs
        ' The controls whose state the restore covers; any preference control not in this array or
        ' in texts keeps whatever a test left in it.
        Dim checks = {p.chkOpenLastNotebook, p.chkStartMinimized, p.CreateBackOnOpen, p.advancedNotesEdit, p.advancedTaskEdit}
        Dim checkStates = checks.Select(Function(c) c.Checked).ToArray()
        Dim texts = {p.lastOpened.Text, p.autoBackupPath.Text, p.cbodefaultFont.Text}
        Dim size = p.defaultTextSize.Value
        Dim colour = p.defaultTextColor.SelectedColor
        ' The Finally runs even when an assertion inside body throws, so a failing test still
        ' hands the next test the earlier options.
        Try
            body()
        Finally
            ' With loading set, the control changes below are not written to the registry as new
            ' preferences, which PreferencesAreSavedAndComeBackAtTheNextStart relies on too; the
            ' registry is then rebuilt from saved instead.
            Global.DalraNia.Module1.loading = True
            For i = 0 To checks.Length - 1
                checks(i).Checked = checkStates(i)
            Next
            p.lastOpened.Text = texts(0)
            p.autoBackupPath.Text = texts(1)
            p.cbodefaultFont.Text = texts(2)
            p.defaultTextSize.Value = size
            p.defaultTextColor.SelectedColor = colour
            Global.DalraNia.Module1.loading = False
            ' False means no exception when the key was never created; deleting first also drops
            ' values that body added and that were not there before.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
            ' An empty snapshot means the key did not exist at the start, so it is not created
            ' again.
            If saved.Count > 0 Then
                Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SettingsKey)
                    For Each kv In saved
                        key.SetValue(kv.Key, kv.Value)
                    Next
                End Using
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Gives Nothing when the key or the value is missing, since CStr(Nothing) is Nothing;
    ''' otherwise the stored value as text, so each assertion compares strings.
    ''' </summary>
    Private Function Setting(ByVal name As String) As String
        Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SettingsKey)
            Return If(key Is Nothing, Nothing, CStr(key.GetValue(name)))
        End Using
    End Function

    ''' <summary>
    ''' StartApp returns early once the window is visible, and tests do not run in parallel, so the
    ''' recorded start state comes from whichever test started the program first.
    ''' </summary>
    <Fact>
    Public Sub StartShowsTreeWelcomePageAndRefusesAnyKey()
        OnUi(Sub()
                 StartApp()
                 Assert.True(Main.Visible)
                 ' Set by the answer StartApp queued for the modal OK box that appears after
                 ' Activate is clicked.
                 Assert.True(ActivationRefused)
                 ' What the window showed right after the start, before any test opened a notebook.
                 Assert.Equal({"Open Note Book...", "New Note Book..."}, StartTreeNodes)
                 Assert.True(StartedWithWelcomePage)
                 Assert.True(Main.NotifyIcon1.Visible)
             End Sub)
    End Sub

    ''' <summary>
    ''' Each change in Options > Preferences is saved in the registry; loadOptions (the next start)
    ''' puts it back, and a new note starts in the default note options.
    ''' </summary>
    <Fact>
    Public Sub PreferencesAreSavedAndComeBackAtTheNextStart()
        OnUi(Sub()
                 StartApp()
                 KeepingSettings(
                     Sub()
                         Main.PreferencesToolStripMenuItem.PerformClick()
                         Pump()
                         Dim p = Prefs
                         Assert.True(p.Visible)
                         ' Takes the first installed family whose name differs from the current
                         ' one, so the change is real; with only one family installed First would
                         ' throw and the test fails.
                         Dim font As String = FontFamily.Families.Select(Function(f) f.Name).First(Function(n) n <> p.cbodefaultFont.Text)
                         ' Toggling rather than setting True guarantees a change, and so a
                         ' registry write, whatever state the previous test left.
                         p.chkOpenLastNotebook.Checked = Not p.chkOpenLastNotebook.Checked
                         p.CreateBackOnOpen.Checked = Not p.CreateBackOnOpen.Checked
                         p.advancedNotesEdit.Checked = Not p.advancedNotesEdit.Checked
                         p.defaultTextSize.Value = 17
                         p.defaultTextColor.SelectedColor = Color.FromArgb(255, 200, 10, 20)
                         p.cbodefaultFont.Text = font
                         ' Read after the toggles, so it holds the new values that must reach the
                         ' registry and come back.
                         Dim wanted = {p.chkOpenLastNotebook.Checked, p.CreateBackOnOpen.Checked, p.advancedNotesEdit.Checked}

                         ' CStr of a Boolean gives "True" or "False", the text the registry is
                         ' expected to hold.
                         Assert.Equal(CStr(wanted(0)), Setting("chkOpenLastNotebook"))
                         Assert.Equal(CStr(wanted(1)), Setting("CreateBackOnOpen"))
                         Assert.Equal(CStr(wanted(2)), Setting("advancedNotesEdit"))
                         Assert.Equal("17", Setting("defaultTextSize"))
                         ' The colour is stored as its ARGB integer as text: 255, 200, 10, 20 is
                         ' 0xFFC80A14, which as a signed Integer is -3667436.
                         Assert.Equal(CStr(Color.FromArgb(255, 200, 10, 20).ToArgb()), Setting("defaultTextColor"))
                         Assert.Equal(font, Setting("cbodefaultFont"))

                         ' The window closes by hiding; the next start begins from other values.
                         p.Close()
                         ' Close hides the form rather than disposing it, so the same instance and
                         ' its controls are used below.
                         Assert.False(p.Visible)
                         ' With loading set, these changes stay off the registry, so it still
                         ' holds the values saved above and loadOptions has something different to
                         ' restore.
                         Global.DalraNia.Module1.loading = True
                         p.chkOpenLastNotebook.Checked = Not wanted(0)
                         p.CreateBackOnOpen.Checked = Not wanted(1)
                         p.advancedNotesEdit.Checked = Not wanted(2)
                         p.defaultTextSize.Value = 9
                         p.defaultTextColor.SelectedColor = Color.Black
                         p.cbodefaultFont.Text = ""
                         Global.DalraNia.Module1.loading = False

                         ' Reads the registry back into the Preferences controls, as the next
                         ' start would.
                         Global.DalraNia.Module1.loadOptions()

                         Assert.Equal(wanted, {p.chkOpenLastNotebook.Checked, p.CreateBackOnOpen.Checked, p.advancedNotesEdit.Checked})
                         Assert.Equal(17D, p.defaultTextSize.Value)
                         Assert.Equal(Color.FromArgb(255, 200, 10, 20).ToArgb(), p.defaultTextColor.SelectedColor.ToArgb())
                         Assert.Equal(font, p.cbodefaultFont.Text)
                         ' Nothing was written back while the options were being loaded.
                         Assert.Equal("17", Setting("defaultTextSize"))

                         ' A new note control picks up the default size, font and colour at
                         ' construction, so it must be made after loadOptions; Using disposes it
                         ' again.
                         Using note As New Global.DalraNia.ctlNewDocument()
                             Assert.Equal(17.0F, note.TextControl1.Font.SizeInPoints)
                             Assert.Equal(font, note.TextControl1.Font.Name)
                             Assert.Equal(Color.FromArgb(255, 200, 10, 20).ToArgb(), note.TextControl1.ForeColor.ToArgb())
                         End Using
                     End Sub)
             End Sub)
    End Sub

    ''' <summary>
    ''' With "start minimised" the load only hides the window; the tray's Show then does the start:
    ''' the activation dialog, the last notebook (opened again) and its backup on open.
    ''' </summary>
    <Fact>
    Public Sub StartMinimisedShowFromTrayOpensLastNotebookAndBacksItUp()
        OnUi(Sub()
                 StartApp()
                 KeepingSettings(
                     Sub()
                         ' Six hex characters of a new GUID keep notebook names and their backup
                         ' zips apart across runs in the shared test HOME.
                         Dim title As String = "Last" & Guid.NewGuid().ToString("N").Substring(0, 6)
                         Dim book As String = NewNotebook(title)
                         ' Creating the notebook already records its path, ending in the title
                         ' plus .anb, as the last opened one.
                         Assert.EndsWith(title & ".anb", Setting("lastOpened"))
                         ' Closed so that a notebook in the tree after the start can only come
                         ' from the open-last-notebook option.
                         Main.CloseNoteBookToolStripMenuItem.PerformClick()
                         Pump()
                         Dim backups As String = NewFolder("autobackup")
                         Main.PreferencesToolStripMenuItem.PerformClick()
                         Pump()
                         Dim p = Prefs
                         p.SuperTabControl1.SelectedTabIndex = 0
                         p.chkStartMinimized.Checked = True
                         p.chkOpenLastNotebook.Checked = True
                         p.CreateBackOnOpen.Checked = True
                         ' Preset so that pressing OK in the folder dialog returns this folder.
                         p.FolderBrowserDialog1.SelectedPath = backups
                         ' Queued before the click because the folder dialog is modal and blocks
                         ' until the timer answers it; it matches any visible modal form with both
                         ' OK and Cancel buttons.
                         Answer(Function(f) f.Visible AndAlso f.Modal AndAlso FindButton(f, "OK") IsNot Nothing AndAlso FindButton(f, "Cancel") IsNot Nothing,
                                Sub(f) FindButton(f, "OK").PerformClick())
                         p.btnBrowse.PerformClick()
                         ' The chosen folder is written to the registry at once, before the window
                         ' closes.
                         Assert.Equal(backups, Setting("autoBackupPath"))
                         p.Close()

                         ' The next start: the program's own Load, with the options just saved.
                         Global.DalraNia.Module1.loading = True
                         ' Reset under loading so the registry keeps the saved values and the
                         ' controls get them back only through the Load below.
                         p.chkStartMinimized.Checked = False
                         p.chkOpenLastNotebook.Checked = False
                         p.lastOpened.Text = ""
                         Global.DalraNia.Module1.loading = False
                         Try
                             ' Calls the form's non-public Load handler through reflection with
                             ' the form as sender, running the program's own start code again.
                             Main.GetType().GetMethod("frmnotesmanager_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {Main, EventArgs.Empty})
                             ' Set again after the Load, as StartApp sets it, so later steps look
                             ' in the tests' output folder.
                             Main.apppath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar)
                             ' Start minimised: the Load only hides the window and has not yet
                             ' opened the last notebook.
                             Assert.False(Main.Visible)
                             Assert.DoesNotContain(Main.TreeViewNotes.Nodes.Cast(Of TreeNode)(), Function(n) n.Text.StartsWith(title))

                             Dim activation As Boolean = False
                             ' Queued before Show because the activation dialog is modal; the flag
                             ' proves that Show opened it.
                             Click("Activation", "Close", Sub(f) activation = True)
                             Main.ShowNotesManagerToolStripMenuItem.PerformClick()
                             Pump()
                             Assert.True(activation)
                             Assert.True(Main.Visible)
                             Assert.StartsWith(title, Main.TreeViewNotes.Nodes(0).Text)
                             ' Exactly one zip matching title_backup_*.zip: backup on open ran
                             ' once for this notebook.
                             Assert.Single(Directory.GetFiles(backups, title & "_backup_*.zip"))
                             Assert.NotNull(Main.ControlContainer.Controls("ctlReadOnly"))
                             ' The start is done once: a second Show asks nothing.
                             Main.ShowNotesManagerToolStripMenuItem.PerformClick()
                             Pump()
                             Assert.Equal(0, Pending())
                         Finally
                             ' Left visible so StartApp in later tests returns early instead of
                             ' running the start again.
                             Main.Show()
                             Main.CloseNoteBookToolStripMenuItem.PerformClick()
                         End Try
                     End Sub)
             End Sub)
    End Sub

    ''' <summary>
    ''' saveLayout (the close) writes the bounds and the bar layout to app data; loadSettings (the
    ''' next start) brings them back; Reset User Interface loads the shipped layout again.
    ''' </summary>
    <Fact>
    Public Sub BoundsAndBarLayoutComeBackAndResetLoadsTheShippedLayout()
        OnUi(Sub()
                 StartApp()
                 ' The first document of the dock site, the tree part whose Width the layout must
                 ' save and restore.
                 Dim treePart = CType(Main.DockSite1.DocumentDockContainer.Documents(0), DevComponents.DotNetBar.DocumentBarContainer)
                 Dim cfg As String = Path.Combine(Main.appDataPath, "ui_layout.cfg")
                 Dim dnb As String = Path.Combine(Main.appDataPath, "ui_layout.dnb")
                 Try
                     Main.WindowState = FormWindowState.Normal
                     ' Rectangle takes x, y, width and height, which saveLayout writes to the cfg
                     ' file as four lines in that order.
                     Main.Bounds = New Rectangle(40, 30, 930, 660)
                     treePart.Width = 250
                     Main.DockContainerItem3.Selected = True
                     Global.DalraNia.Module1.saveLayout()
                     Assert.Equal({"40", "30", "930", "660"}, File.ReadAllLines(cfg))
                     Assert.True(File.Exists(dnb))

                     ' Different values, so the asserts below can only pass if loadSettings
                     ' restores the saved ones.
                     Main.Bounds = New Rectangle(80, 70, 850, 620)
                     treePart.Width = 120
                     Main.DockContainerItem2.Selected = True
                     Main.loadSettings()
                     Pump()
                     Assert.Equal(New Rectangle(40, 30, 930, 660), Main.Bounds)
                     Assert.Equal(250, treePart.Width)
                     Assert.True(Main.DockContainerItem3.Selected)

                     ' Answering No keeps the layout, so the dnb file must still exist; Yes then
                     ' deletes it and loads the shipped layout.
                     Message("No")
                     Main.ResetUserInterfaceToolStripMenuItem.PerformClick()
                     Pump()
                     Assert.True(File.Exists(dnb))
                     Message("Yes")
                     Main.ResetUserInterfaceToolStripMenuItem.PerformClick()
                     Pump()
                     Assert.False(File.Exists(dnb))
                     ' 196 and DockContainerItem2 come from the shipped layout, not from anything
                     ' this test set.
                     Assert.Equal(196, treePart.Width)
                     Assert.True(Main.DockContainerItem2.Selected)
                 Finally
                     ' Deleted so that later starts in the same HOME do not load this test's
                     ' layout.
                     File.Delete(cfg)
                     File.Delete(dnb)
                     Main.WindowState = FormWindowState.Normal
                     Main.Show()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Minimising hides the window to the tray, and the tray's Show and a double-click on its icon
    ''' bring it back at its bounds; the About boxes, the user guide handed to the desktop opener,
    ''' and the welcome page.
    ''' </summary>
    <Fact>
    Public Sub TrayAndAboutMenus()
        OnUi(Sub()
                 StartApp()
                 ' icewm, a window manager with a tray, for this test alone, so that minimising really happens.
                 Dim wm As Process = Process.Start(New ProcessStartInfo("icewm") With {.UseShellExecute = False})
                 Try
                     ' Gives the window manager time to start and take over the window before
                     ' bounds are set.
                     Pump(3000)
                     Main.Bounds = New Rectangle(60, 50, 900, 650)
                     Pump(500)
                     Dim bounds As Rectangle = Main.Bounds
                     ' Each way of bringing the window back gets its own minimise, wait and
                     ' checks.
                     For Each bringBack As Action In {Sub() Main.ShowNotesManagerToolStripMenuItem.PerformClick(),
                                                      Sub() GetType(Global.DalraNia.notesmanager).GetMethod("NotifyIcon1_MouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {Main.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})}
                         Main.WindowState = FormWindowState.Minimized
                         ' Polls for up to ten seconds, because the hide follows the minimise only
                         ' after the window manager reacts.
                         Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
                         While Main.Visible AndAlso DateTime.Now < deadline
                             Pump(100)
                         End While
                         Assert.False(Main.Visible)
                         bringBack()
                         Pump(2000)
                         Assert.True(Main.Visible)
                         Assert.Equal(FormWindowState.Normal, Main.WindowState)
                         Assert.Equal(bounds, Main.Bounds)
                     Next
                 Finally
                     ' WaitForExit after Kill makes sure the manager is gone before its properties
                     ' are cleaned up.
                     wm.Kill()
                     wm.WaitForExit()
                     ' Mono takes the frame that icewm recorded off the window's position: the record goes too.
                     For Each window In Xdo("search --name ""^Notes Manager$""")
                         Process.Start("xprop", "-id " & window & " -remove _NET_FRAME_EXTENTS").WaitForExit()
                     Next
                     Pump()
                 End Try

                 Main.AboutNotesManagerToolStripMenuItem1.PerformClick()
                 Pump()
                 Dim about = Global.DalraNia.My.MyProject.Forms.frmAbout
                 Assert.True(about.Visible)
                 Assert.Contains(My.Application.Info.Version.ToString(), about.lblProduct.Text)
                 FindButton(about, "OK").PerformClick()
                 Pump()
                 Dim answered As Boolean = False
                 ' This About item shows the box modally: PerformClick returns only after the
                 ' queued answer clicked OK, so answered is already set.
                 Click(about.Text, "OK", Sub(f) answered = True)
                 Main.AboutNotesManagerToolStripMenuItem.PerformClick()
                 Assert.True(answered)

                 ' Path set in MakeHome; the opener on PATH appends each path it is handed to this
                 ' file.
                 Dim log As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
                 Dim guide As String = Path.Combine(Main.apppath, "help", "Notes Manager User Guide.chm")
                 Main.UserGuideToolStripMenuItem.PerformClick()
                 Dim until As DateTime = DateTime.Now.AddSeconds(10)
                 ' Polls up to ten seconds, since the opener runs as a separate process and writes
                 ' the log later.
                 While DateTime.Now < until AndAlso Not (File.Exists(log) AndAlso File.ReadAllLines(log).Any(Function(l) l.EndsWith("Notes Manager User Guide.chm")))
                     Pump(100)
                 End While
                 ' Full paths on both sides, so differences in separators or relative parts do not
                 ' fail the match.
                 Assert.Contains(File.ReadAllLines(log), Function(l) Path.GetFullPath(l) = Path.GetFullPath(guide))
                 Assert.True(File.Exists(guide))

                 ' ToList copies the pages first, since disposing removes them from the collection
                 ' being enumerated; afterwards only a page the menu item creates can be found.
                 For Each page In Main.ControlContainer.Controls.OfType(Of Global.DalraNia.ctlReadOnly)().ToList()
                     page.Dispose()
                 Next
                 Main.ShowWelcomeNoteToolStripMenuItem.PerformClick()
                 Assert.NotNull(Main.ControlContainer.Controls("ctlReadOnly"))
             End Sub)
    End Sub

    ' Exit ends the process (End), so it runs in the real program as a separate process, driven
    ' with xdotool like a person: close the activation dialog, then File > Exit Application. The
    ' next start puts the window where the saved layout says.
    <Fact>
    Public Sub ExitSavesTheLayoutAndEndsTheProgram()
        ' A fresh HOME of its own, so both runs share one app data folder that no other test
        ' touches.
        Dim home As String = NewFolder("exit-home")
        RunAndExit(home)
        ' Searched at any depth, since the app data folder's place under HOME is the program's
        ' choice.
        Dim cfg As String = Assert.Single(Directory.GetFiles(home, "ui_layout.cfg", SearchOption.AllDirectories))
        Assert.Single(Directory.GetFiles(home, "ui_layout.dnb", SearchOption.AllDirectories))

        ' Saved again at the second exit: where the window was put at the start.
        File.WriteAllLines(cfg, {"60", "50", "900", "650"})
        RunAndExit(home)
        ' Only x and y are checked: the second start put the window at 60, 50 from the edited
        ' file, and the exit saved that position again.
        Assert.Equal({"60", "50"}, File.ReadAllLines(cfg).Take(2).ToArray())
    End Sub

    ''' <summary>Starts the program with that HOME, closes its activation dialog, then ends it through File > Exit Application.</summary>
    Private Sub RunAndExit(ByVal home As String)
        ' Runs DalraNia.exe under mono; the quotes keep a path with spaces as one argument.
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DalraNia.exe") & """")
        info.UseShellExecute = False
        ' The child gets its own HOME and config folder, so its registry and app data stay apart
        ' from the tests' process.
        info.EnvironmentVariables("HOME") = home
        info.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(home, ".config")
        ' The tests' own main window has the same title: the program's is the one that is new.
        Dim before As String() = Xdo("search --name ""^Notes Manager$""")
        Using program As Process = Process.Start(info)
            Try
                ' --sync makes xdotool wait until the dialog exists; the first id found is the one
                ' driven below.
                Dim activation As String = Xdo("search --sync --name ^Activation$")(0)
                Dim main As String = Nothing
                Dim until As DateTime = DateTime.Now.AddSeconds(60)
                ' Gives up after 60 seconds or once the program exits, so a start that fails ends
                ' the loop.
                Do While main Is Nothing AndAlso Not program.HasExited AndAlso DateTime.Now < until
                    ' Escape until the activation dialog has gone: a key sent before it is ready is lost.
                    If Xdo("search --name ^Activation$").Contains(activation) Then Xdo("windowfocus --sync " & activation & " key Escape")
                    Threading.Thread.Sleep(500)
                    ' Except(before) leaves only the program's new window, not the tests' own one
                    ' with the same title.
                    main = Xdo("search --name ""^Notes Manager$""").Except(before).FirstOrDefault()
                Loop
                Assert.NotNull(main)
                Threading.Thread.Sleep(1000)
                ' Clicks the File menu at 28, 14 inside the program's window; the keys Up and
                ' Return then choose Exit Application in the open menu.
                Xdo("windowfocus --sync " & main & " mousemove --window " & main & " 28 14 click 1")
                Threading.Thread.Sleep(500)
                Xdo("key Up Return")
                ' WaitForExit returns False after 20 seconds, failing the test if Exit did not end
                ' the process.
                Assert.True(program.WaitForExit(20000))
            Finally
                ' Kills the program on any failure so no stray instance stays on the display for
                ' later tests.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    Private Function Xdo(ByVal arguments As String) As String()
        ' timeout ends xdotool after 30 seconds, so a --sync search that never matches cannot hang
        ' the test.
        Dim info As New ProcessStartInfo("timeout", "30 xdotool " & arguments)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using tool As Process = Process.Start(info)
            ' Read to the end before waiting, so a full output pipe cannot block the tool while it
            ' waits to exit.
            Dim output As String = tool.StandardOutput.ReadToEnd()
            Assert.True(tool.WaitForExit(30000))
            ' No output gives an empty array, so the (0) index in RunAndExit throws and the test
            ' fails.
            Return output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function
End Class
