' Handles the main form's startup, shutdown and the saves made when the application loses focus.
' On load it stores the user data and startup paths, reads options, and then either hides the form
' or restores settings, checks activation, shows the form and loads the default page. Whenever
' another application takes activation, the notebook and all notes are written out. On closing,
' the layout is saved, the open note is closed and all notes are saved. The quitNotOK flag then
' decides whether the close is cancelled or the tray icon and Preferences are torn down and the
' process ends.
Option Explicit On

Imports DevComponents.DotNetBar
Partial Public Class notesmanager
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelDockContainer2 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem2 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents Bar3 As DevComponents.DotNetBar.Bar
    Friend WithEvents toolbar As DevComponents.DotNetBar.Bar
    Friend WithEvents notesList As DevComponents.AdvTree.AdvTree
    Friend WithEvents NoteListnewNote As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnNewFolder As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnDeleteFolder As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnNewTaskList As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ExportNoteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsTxtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsRtfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetUserInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchSelectedFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchEntireNoteBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelDockContainer3 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem3 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents ExportCommaSeperatedcsvToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHideTaskListDescriptionPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDeleteNote As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenInNewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowNotesManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResetUserInterfaceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutNotesManagerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitApplicationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeNotebookPasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNewList As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlContainer As System.Windows.Forms.Panel
    Friend WithEvents NewListToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewTaskListToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents iconBrowse As System.Windows.Forms.OpenFileDialog
    Friend WithEvents searchList As DevComponents.AdvTree.AdvTree
    Friend WithEvents ElementStyle3 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle4 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ElementStyle5 As DevComponents.DotNetBar.ElementStyle

    ''' <summary>
    ''' Windows message that is sent when activation moves between applications; a WParam of zero
    ''' means this application is the one losing activation.
    ''' </summary>
    Private Const WM_ACTIVATEAPP As Integer = &H1C

    ''' <summary>
    ''' The base handler runs first so normal message processing is unchanged. Saving happens only
    ''' on deactivation: a WParam of 1, meaning this application is being activated, triggers
    ''' nothing.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If (m.Msg = WM_ACTIVATEAPP) And (m.WParam.ToInt32 = 0) Then
            savenoteBook()
            saveAllnotes()
        End If
    End Sub

    ''' <summary>
    ''' The two paths are stored in shared fields before loadOptions runs, so they are already set
    ''' when options are read.
    ''' </summary>
    Private Sub frmnotesmanager_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        appDataPath = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        apppath = Application.StartupPath

        loadOptions()

        ' When starting minimised, loadDoc is set and the form stays hidden. Settings, the
        ' activation check and the default page are all skipped in this branch.
        If Preferences.chkStartMinimized.Checked = True Then
            loadDoc = True
            Me.Visible = False
        Else
            ' Normal first: bounds loadSettings sets on a minimised form are lost under Mono.
            Me.WindowState = FormWindowState.Normal

            'Loading the products settings
            loadSettings()

            'Setting up the parameters of the evaluation form for this instance and checking the serial number..
            evalForm.lblAppName.Text = "Notes Manager"
            ' The evaluation form's name, purchase link, key and part identifier are set on the
            ' same instance before checkSerialNumber is called on it.
            evalForm.purchaseUrl = "http://www.vendor.example/products/notes-manager"
            evalForm.encryptionKey = "YOUR_ENCRYPTION_KEY"
            evalForm.appPartIdent = "NM"
            'check the activation - if not show the activation box
            Dim validKey As Boolean = False
            ' If the check returns False, the activation dialog is shown modally and blocks until
            ' it is closed. Loading then continues whatever the dialog's outcome, because Show
            ' follows unconditionally.
            validKey = evalForm.checkSerialNumber()
            If validKey = False Then
                evalForm.ShowDialog()
            End If
            '--- Continue Loading
            Me.Show()
            ' Runs after Show, once the form is visible.
            resizeTileList()

            'Loading the href of the default page
            loadDefaultpage()

            ' Forces an immediate repaint after the default page has been loaded.
            Me.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' End stops the process at once, without raising further form events.
    ''' </summary>
    Private Sub NotesManager_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        End
        Application.Exit()

    End Sub

    ''' <summary>
    ''' Notes are saved here as well as on deactivation. The notebook itself is saved only in
    ''' WndProc.
    ''' </summary>
    Private Sub NotesManager_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Saving the layout
        saveLayout()

        ' The current note is closed before saveAllnotes runs, so the save happens after that
        ' close.
        closeExistingNote(False)

        saveAllnotes()

        ' When quitNotOK is False, End ends the process here, so the FormClosed handler never
        ' runs. A cancelled close keeps the tray icon and Preferences.
        If quitNotOK = True Then
            ' Setting Cancel keeps the form open, and none of the teardown below runs.
            e.Cancel = True
        Else
            ' The tray icon is hidden and disposed before the process ends, so it does not stay
            ' behind in the notification area.
            NotifyIcon1.Visible = False
            NotifyIcon1.Dispose()
            Preferences.Close()
            End
        End If


    End Sub

End Class
