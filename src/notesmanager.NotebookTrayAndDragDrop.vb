' Event handlers for the main notes window: menu and toolbar items that set folder icons, create
' notes and lists, print, email, export, search and back up, plus the notebook tree's
' drag-and-drop and the hide-to-tray cycle. Moving a note is split across two tree events:
' DragOver selects the folder under the pointer and sets dragDrp, and DragDrop reads that
' selection as the destination, moves the file on disk and rebuilds the views. Minimizing saves
' everything and hides the window; the tray menu and the tray icon's double-click bring it back,
' detaching the SizeChanged handler while they do so. The first time the window is brought back,
' loadDoc gates a one-time start-up of settings, tile layout, default page and serial check.
' Several handlers act on whichever editor control currently sits in ControlContainer, looked up
' by its control name.
Imports System.IO
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.AdvTree
Imports DevComponents.Tree
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Partial Public Class notesmanager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Untyped field holding the window state to restore from the tray; it is compared with
    ''' FormWindowState values and assigned to WindowState by the tray menu's show handler.
    ''' </summary>
    Public currentState

    Friend WithEvents PrintNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Each icon menu item below passes one icon file name to setFolderIcon; adding an icon means
    ''' adding an item and a handler of this same shape.
    ''' </summary>
    Private Sub FootballRugbyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FootballRugbyToolStripMenuItem.Click
        setFolderIcon("sport_football.ico")
    End Sub

    Private Sub GolfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GolfToolStripMenuItem.Click
        setFolderIcon("sport_golf.ico")
    End Sub

    Private Sub BlueClockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlueClockToolStripMenuItem.Click
        setFolderIcon("clock_blue.ico")
    End Sub

    Private Sub RedClockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedClockToolStripMenuItem.Click
        setFolderIcon("clock_red.ico")
    End Sub

    Private Sub HourglassToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HourglassToolStripMenuItem.Click
        setFolderIcon("hourglass.ico")
    End Sub

    Private Sub MoneyNotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoneyNotesToolStripMenuItem.Click
        setFolderIcon("money.ico")
    End Sub

    Private Sub PoundSterlingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PoundSterlingToolStripMenuItem.Click
        setFolderIcon("money_pound.ico")
    End Sub

    Private Sub DollarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DollarToolStripMenuItem.Click
        setFolderIcon("money_dollar.ico")
    End Sub

    Private Sub EuroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EuroToolStripMenuItem.Click
        setFolderIcon("money_euro.ico")
    End Sub

    Private Sub YenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YenToolStripMenuItem.Click
        setFolderIcon("money_yen.ico")
    End Sub

    Private Sub DVDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DVDToolStripMenuItem.Click
        setFolderIcon("dvd.ico")
    End Sub

    Private Sub FilmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilmToolStripMenuItem.Click
        setFolderIcon("film.ico")
    End Sub

    Private Sub TelevisionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TelevisionToolStripMenuItem1.Click
        setFolderIcon("television.ico")
    End Sub

    Private Sub MP3PlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MP3PlayerToolStripMenuItem.Click
        setFolderIcon("ipod.ico")
    End Sub

    Private Sub RainbowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RainbowToolStripMenuItem.Click
        setFolderIcon("rainbow.ico")
    End Sub

    Private Sub MusicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MusicToolStripMenuItem.Click

    End Sub

    Private Sub EmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailToolStripMenuItem.Click
        setFolderIcon("email.ico")
    End Sub

    Private Sub HeartToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeartToolStripMenuItem1.Click
        setFolderIcon("heart.ico")
    End Sub

    Private Sub StarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StarToolStripMenuItem1.Click
        setFolderIcon("star.ico")
    End Sub

    Private Sub RubyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RubyToolStripMenuItem.Click
        setFolderIcon("ruby.ico")
    End Sub

    Private Sub LorryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LorryToolStripMenuItem.Click
        setFolderIcon("lorry.ico")
    End Sub

    Private Sub HouseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HouseToolStripMenuItem.Click
        setFolderIcon("house.ico")
    End Sub

    Private Sub LockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LockToolStripMenuItem.Click
        setFolderIcon("lock.ico")
    End Sub

    Private Sub ShieldToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShieldToolStripMenuItem1.Click
        setFolderIcon("shield.ico")
    End Sub

    Private Sub SmileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmileToolStripMenuItem.Click
        setFolderIcon("emoticon_smile.ico")
    End Sub

    Private Sub SadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SadToolStripMenuItem.Click
        setFolderIcon("emoticon_unhappy.ico")
    End Sub

    Private Sub btnNewTaskList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewTaskList.Click
        newTaskList()
    End Sub

    Private Sub NewTaskListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTaskListToolStripMenuItem.Click
        newTaskList()
    End Sub

    Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        Backup.ShowDialog()
    End Sub


    Private Sub RestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreToolStripMenuItem.Click
        restoreBackup.ShowDialog()
    End Sub

    Private Sub CloseNoteBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseNoteBookToolStripMenuItem.Click
        ' The order matters: notes, tree state and the notebook are all saved while
        ' noteBookFullPath and the related fields still describe the open notebook, and only then
        ' are those fields blanked.
        saveAllnotes()
        saveTreeState()
        closeExistingNote(False)
        savenoteBook()
        ' After these fields are cleared, a notebook-wide search started from the menu gets an
        ' empty notebookPath.
        noteBookFullPath = ""
        noteBookPassword = ""
        noteBookTitle = ""
        notebookSettings.Clear()
        notebookPath = ""

        ' Print, import, backup and restore are disabled because they need an open notebook.
        PrintNoteToolStripMenuItem.Enabled = False
        ImportToolStripMenuItem.Enabled = False
        BackupToolStripMenuItem.Enabled = False
        RestoreToolStripMenuItem.Enabled = False
        If getNoteControl() Then
            getNoteControl.dispose()
        End If
        ' Both the note tile list and the folder tree are emptied, so no node still carries a path
        ' from the closed notebook in its Tag.
        notesList.Nodes.Clear()
        TreeViewNotes.Nodes.Clear()

    End Sub

    Private Sub AttachFileToNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttachFileToNoteToolStripMenuItem.Click
        attachFileToNote()
    End Sub

    Private Sub EmailNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailNoteToolStripMenuItem.Click
        Dim noteControl As ctlNewDocument
        Dim noteTitle As String = ""
        Dim fileName As String = ""
        Dim noteText As String = ""

        ' Email only works for a text note, recognised by a control named "ctlNewDocument" inside
        ' ControlContainer; lists and task lists fall through to the message.
        If Not IsNothing(ControlContainer.Controls("ctlNewDocument")) Then


            noteControl = ControlContainer.Controls("ctlNewDocument")
            noteTitle = noteControl.TextBox1.Text
            ' The text control writes its content as plain text into noteText, so formatting is
            ' dropped; OpenEmail then gets an empty first argument, the note title and that text.
            noteControl.TextControl1.Save(noteText, TXTextControl.StringStreamType.PlainText)
            OpenEmail("", noteTitle, noteText)

        Else

            MessageBox.Show("Only text notes can be emailed", "Notes Manager", MessageBoxButtons.OK)

        End If

    End Sub


    Private Sub PrintNoteToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintNoteToolStripMenuItem2.Click
        Try
            ' Any exception from printing, for example when getNoteControl finds no open note, is
            ' swallowed, so the menu item silently does nothing.
            getNoteControl.printNote()

        Catch ex As Exception

        End Try


    End Sub

    Private Sub PrintNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintNoteToolStripMenuItem.Click
        Try
            getNoteControl.printNote()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub RenameFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameFolderToolStripMenuItem.Click
        If Not IsNothing(TreeViewNotes.SelectedNode) Then
            ' Level 0 is the notebook's root folder, which gets no rename dialog.
            If TreeViewNotes.SelectedNode.Level = 0 Then

            Else
                RenameFolder.ShowDialog()
            End If
        End If
    End Sub

    Private Sub TreeViewNotes_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewNotes.DragEnter
        ' Only drags that carry an AdvTree node (a note dragged from the note list) are accepted
        ' as a move; anything else shows the no-drop cursor.
        If (e.Data.GetDataPresent("DevComponents.AdvTree.Node", True)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TreeViewNotes_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewNotes.DragDrop
        If (e.Data.GetDataPresent("DevComponents.AdvTree.Node", True)) Then
            ' The sender is the folder tree itself; its Tag values are folder paths.
            Dim target As TreeView = CType(sender, System.Windows.Forms.TreeView)
            Dim moveNode As DevComponents.AdvTree.Node = CType(e.Data.GetData("DevComponents.AdvTree.Node"), DevComponents.AdvTree.Node)

            ' The destination is the node DragOver last selected under the pointer, not a hit test
            ' here, so DragOver must have run for the drop point. If nothing is selected, no file
            ' is moved but the views below are still refreshed.
            Dim dragNode As TreeNode = target.SelectedNode
            If dragNode Is Nothing Then

            Else
                Dim dest As Object = dragNode.Tag
                If (File.Exists(dest & IO.Path.DirectorySeparatorChar & My.Computer.FileSystem.GetName(moveNode.Tag)) = True) Then
                    MessageBox.Show("A note with the same name as the one you dropped here already exists.")
                    dragDrp = False
                    Exit Sub
                End If

                Dim selectedNote As String = moveNode.Tag
                If Not IsNothing(getNoteControl) Then
                    ' If the dragged file path contains the path of the note open in the editor,
                    ' that note is closed first so the editor is not left pointing at a file that
                    ' is about to move.
                    If InStr(moveNode.Tag, getNoteControl.noteFilePath & IO.Path.DirectorySeparatorChar & getNoteControl.noteFile) > 0 Then
                        closeExistingNote(False)
                    End If
                End If

                File.Move(moveNode.Tag, dest & IO.Path.DirectorySeparatorChar & selectedNote.Substring((selectedNote.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)))
            End If

            ' After the move, the tiles for the drop folder are shown, the folder tree is rebuilt
            ' from disk, and if a current folder node is remembered its Tag is passed to
            ' CallRecursive and its tiles are shown again.
            If Not IsNothing(TreeViewNotes.SelectedNode) Then
                createTilesView(TreeViewNotes.SelectedNode.Tag)
                createNoteBookTree()
                If Not IsNothing(currentTreeNode) Then
                    CallRecursive(TreeViewNotes, currentTreeNode.Tag)
                    createTilesView(currentTreeNode.Tag)
                End If

            Else
                notesList.Nodes.Clear()
            End If

            ' dragDrp is cleared on every way out of the drop, because DragOver sets it to True
            ' for as long as a node is dragged over the tree.
            dragDrp = False
        Else
            dragDrp = False
            Return
        End If
    End Sub

    Private Sub TreeViewNotes_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewNotes.DragOver
        If (e.Data.GetDataPresent("DevComponents.AdvTree.Node", True)) Then

            ' Marks that a note drag is in progress; it is reset on refusal and when the drop
            ' ends.
            dragDrp = True
            Dim target As TreeView = CType(sender, System.Windows.Forms.TreeView)
            Dim list As TreeView = CType(sender, System.Windows.Forms.TreeView)
            ' Retrieve the client coordinates of the drop location.
            Dim targetPoint As System.Drawing.Point = _
                list.PointToClient(New System.Drawing.Point(e.X, e.Y))

            ' Select the node at the mouse position.
            Dim targetNode As TreeNode = target.GetNodeAt(targetPoint)

            ' Find the node that is currently selected in the drop target.
            If target.SelectedNode IsNot targetNode Then
                ' Selecting the hovered node is what tells DragDrop where to drop, so the
                ' selection follows the pointer during the drag.
                target.SelectedNode = targetNode
                Dim draggedNode As TreeNode = _
                    CType(e.Data.GetData( _
                    "System.Windows.Forms.TreeNode"), _
                    System.Windows.Forms.TreeNode)
                ' Walks from the hovered node up through its parents; if any of them is the
                ' TreeNode carried in the drag data, the drop is refused, so a node cannot be
                ' dropped onto itself or its own descendants.
                While (Not (targetNode) Is Nothing)
                    If targetNode Is draggedNode Then
                        e.Effect = DragDropEffects.None
                        dragDrp = False
                        Exit Sub
                    End If
                    targetNode = targetNode.Parent
                End While
            End If

            ' Reached when the hovered node is unchanged or the ancestor walk found no conflict.
            e.Effect = DragDropEffects.Move

        Else
            dragDrp = False
            Exit Sub
        End If

    End Sub

    Private Sub TextFiletxtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextFiletxtToolStripMenuItem.Click
        importFiles.ShowDialog()
    End Sub

    Private Sub AboutNotesManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutNotesManagerToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub ShowHideAdvancedEditingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHideAdvancedEditingToolStripMenuItem.Click

        ' The preference checkbox is the stored setting; it is flipped first and then copied onto
        ' the open document's second toolbar, if a text note is open.
        If Preferences.advancedNotesEdit.Checked = False Then
            Preferences.advancedNotesEdit.Checked = True
        Else
            Preferences.advancedNotesEdit.Checked = False
        End If

        Dim noteControl As ctlNewDocument
        Dim noteTitle As String = ""
        Dim fileName As String = ""
        Dim noteText As String = ""

        If Not IsNothing(ControlContainer.Controls("ctlNewDocument")) Then


            noteControl = ControlContainer.Controls("ctlNewDocument")
            noteControl.docBar2.Visible = Preferences.advancedNotesEdit.Checked
        End If
    End Sub

    Private Sub ShowWelcomeNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowWelcomeNoteToolStripMenuItem.Click
        closeExistingNote(False)
        loadDefaultpage()
    End Sub

    Private Sub AsTxtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsTxtToolStripMenuItem.Click
        If Not IsNothing(ControlContainer.Controls("ctlNewDocument")) Then


            Dim noteControl As ctlNewDocument = ControlContainer.Controls("ctlNewDocument")

            ' Saves the open text note through the text control in plain text; the rich text
            ' variant below differs only in the stream type.
            noteControl.TextControl1.Save(TXTextControl.StreamType.PlainText)
        End If
    End Sub

    Private Sub AsRtfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsRtfToolStripMenuItem.Click
        If Not IsNothing(ControlContainer.Controls("ctlNewDocument")) Then


            Dim noteControl As ctlNewDocument = ControlContainer.Controls("ctlNewDocument")

            noteControl.TextControl1.Save(TXTextControl.StreamType.RichTextFormat)
        End If
    End Sub

    Private Sub ResetUserInterfaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetUserInterfaceToolStripMenuItem.Click
        Dim result As DialogResult = MessageBox.Show("Are you sure you want to reset the user interface?", "Reset Interface", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then

            ' The per-user layout file is deleted, so the existence check then normally fails and
            ' the layout shipped under apppath is loaded; the per-user branch is taken only if the
            ' file is still there after the delete.
            File.Delete(appDataPath + IO.Path.DirectorySeparatorChar & "ui_layout.dnb")

            If FileIO.FileSystem.FileExists(appDataPath + IO.Path.DirectorySeparatorChar & "ui_layout.dnb") Then
                DotNetBarManager1.LoadDefinition(appDataPath + IO.Path.DirectorySeparatorChar & "ui_layout.dnb")
            Else
                DotNetBarManager1.LoadDefinition(apppath + IO.Path.DirectorySeparatorChar & "ui_layout.dnb")
            End If
        End If
    End Sub

    Private Sub SearchSelectedFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchSelectedFolderToolStripMenuItem.Click
        If IsNothing(TreeViewNotes.SelectedNode) Then
            MessageBox.Show("You must select a folder to search first", "Search Folder", MessageBoxButtons.OK)
        Else
            ' The folder path comes from the selected node's Tag and must be set on the search
            ' dialog before it is shown modally.
            SearchNotes.foldertoSearch = TreeViewNotes.SelectedNode.Tag
            SearchNotes.ShowDialog()
        End If

    End Sub

    Private Sub SearchEntireNoteBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchEntireNoteBookToolStripMenuItem.Click
        ' Searching the whole notebook uses the notebook root path as the folder to search.
        SearchNotes.foldertoSearch = notebookPath
        SearchNotes.ShowDialog()
    End Sub

    Private Sub ExportCommaSeperatedcsvToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCommaSeperatedcsvToolStripMenuItem.Click
        ' Both checks run independently, so whichever of a task list or a plain list is currently
        ' open exports its CSV.
        If Not IsNothing(ControlContainer.Controls("ctlNewTaskList")) Then
            Dim tasks As ctlNewTaskList = ControlContainer.Controls("ctlNewTaskList")
            tasks.exportCSV()
        End If

        If Not IsNothing(ControlContainer.Controls("ctlNewList")) Then
            Dim tasks As ctlNewList = ControlContainer.Controls("ctlNewList")
            tasks.exportCSV()
        End If
    End Sub

    Private Sub ShowHideTaskListDescriptionPanelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHideTaskListDescriptionPanelToolStripMenuItem.Click
        If Preferences.advancedTaskEdit.Checked = False Then
            Preferences.advancedTaskEdit.Checked = True
        Else
            Preferences.advancedTaskEdit.Checked = False
        End If

        If Not IsNothing(ControlContainer.Controls("ctlNewTaskList")) Then
            Dim taskls As ctlNewTaskList = ControlContainer.Controls("ctlNewTaskList")
            ' The panel height is flipped from its own current value, 0 to 60 or 60 to 0, rather
            ' than read from the preference just toggled.
            If taskls.taskDescription.Height = 0 Then
                taskls.taskDescription.Height = 60
            Else
                taskls.taskDescription.Height = 0
            End If

        End If

    End Sub

    Private Sub btnDeleteNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteNote.Click
        deleteNote()
    End Sub

    Private Sub OpenInNewWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInNewWindowToolStripMenuItem.Click
        If Not IsNothing(notesList.SelectedNode) Then
            ' Opens the selected tile's note in a separate window, passing the node's text and its
            ' Tag.
            openNoteWindow(notesList.SelectedNode.Text, notesList.SelectedNode.Tag)
        End If
    End Sub

    Private Sub UserGuideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserGuideToolStripMenuItem.Click
        ' The help file is started through the shell, so it opens in whatever program is
        ' associated with that file type.
        Process.Start(apppath + IO.Path.DirectorySeparatorChar & "help" & IO.Path.DirectorySeparatorChar & "Notes Manager User Guide.chm")
    End Sub


    ''' <summary>
    ''' A stored Minimized state is turned into Normal first. Restoring to Minimized would raise
    ''' SizeChanged, which saves and hides the window again straight away. Under Mono a window also
    ''' reads as Minimized until the window manager has mapped it, so SizeChanged is left out until
    ''' the window is back, and the bounds are set only once it is mapped.
    ''' </summary>
    Private Sub ShowNotesManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowNotesManagerToolStripMenuItem.Click
        If currentState = FormWindowState.Minimized Then
            currentState = FormWindowState.Normal
        End If
        RemoveHandler SizeChanged, AddressOf notesmanager_SizeChanged
        WindowState = currentState
        Show()
        ' Show is followed by waitForMapped so that Focus and the start-up work below run after
        ' the window has left the Minimized state, or after the wait times out.
        waitForMapped()
        Focus()
        Update()
        ' The first show runs the deferred start-up work: settings, tile layout, default page and
        ' licence check. Clearing loadDoc afterwards makes this happen only once.
        If loadDoc = True Then
            loadSettings()
            resizeTileList()
            loadDefaultpage()
            evalForm.lblAppName.Text = "Notes Manager"
            evalForm.purchaseUrl = "http://www.notes-vendor.example/products/notes-manager"
            evalForm.encryptionKey = "YOUR_ENCRYPTION_KEY"
            evalForm.appPartIdent = "NM"
            ' If the serial check fails, the evaluation form is shown modally, so start-up pauses
            ' here until the user closes it.
            Dim checkS As Boolean = evalForm.checkSerialNumber()
            If checkS = False Then

                evalForm.ShowDialog()
            End If
            ' Clearing loadDoc makes the start-up block run only once, whichever of the two
            ' restore paths triggers it first.
            loadDoc = False
        End If
        ' SizeChanged is attached again only after the window is shown and start-up is done, so
        ' minimizing afterwards hides to the tray again.
        AddHandler SizeChanged, AddressOf notesmanager_SizeChanged

    End Sub

    Private Sub waitForMapped()
        ' Pumps window messages until the form is no longer Minimized or five seconds have passed,
        ' whichever comes first; e.g. if the state never changes, it returns after about five
        ' seconds and the caller carries on anyway.
        Dim until As DateTime = Now.AddSeconds(5)
        Do While WindowState = FormWindowState.Minimized And Now < until
            Application.DoEvents()
        Loop
    End Sub

    Private Sub ResetUserInterfaceToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetUserInterfaceToolStripMenuItem1.Click
        Dim result As DialogResult = MessageBox.Show("Are you sure you want to reset the user interface?", "Reset Interface", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then

            File.Delete(appDataPath + IO.Path.DirectorySeparatorChar & "ui_layout.dnb")

            If FileIO.FileSystem.FileExists(appDataPath + IO.Path.DirectorySeparatorChar & "ui_layout.dnb") Then
                DotNetBarManager1.LoadDefinition(appDataPath + IO.Path.DirectorySeparatorChar & "ui_layout.dnb")
            Else
                DotNetBarManager1.LoadDefinition(apppath + IO.Path.DirectorySeparatorChar & "ui_layout.dnb")
            End If
        End If
    End Sub

    Private Sub AboutNotesManagerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutNotesManagerToolStripMenuItem1.Click
        frmAbout.Show()
    End Sub

    Private Sub ExitApplicationToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitApplicationToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub notesmanager_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Only minimizing matters here: the notes and the notebook are saved and the window is
        ' hidden, leaving the tray icon as the way back.
        If WindowState = FormWindowState.Minimized Then
            Try
                ' Save errors are swallowed so a failing save cannot stop the window from hiding.
                saveAllnotes()
                savenoteBook()
            Catch

            End Try
            WindowState = FormWindowState.Minimized
            Visible = False

        End If
    End Sub


    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

        ' As the tray menu's show handler: SizeChanged is left out until the window is back.
        RemoveHandler SizeChanged, AddressOf notesmanager_SizeChanged
        ' Unlike the tray menu, a double-click always restores to Normal and does not use
        ' currentState.
        Visible = True
        WindowState = FormWindowState.Normal
        waitForMapped()


        ' Same one-time start-up as the tray menu's show handler, gated by the same loadDoc.
        If loadDoc = True Then
            loadSettings()
            resizeTileList()
            loadDefaultpage()

            evalForm.lblAppName.Text = "Notes Manager"
            evalForm.purchaseUrl = "http://www.notes-vendor.example/products/notes-manager"
            evalForm.encryptionKey = "YOUR_ENCRYPTION_KEY"
            evalForm.appPartIdent = "NM"
            Dim checkS As Boolean = evalForm.checkSerialNumber()
            If checkS = False Then

                evalForm.ShowDialog()
            End If
            loadDoc = False
        End If
        AddHandler SizeChanged, AddressOf notesmanager_SizeChanged
    End Sub

    Private Sub notesmanager_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Every loss of focus saves all notes and the notebook, so switching away from the window
        ' persists edits.
        saveAllnotes()
        savenoteBook()
    End Sub

    Private Sub ChangeNotebookPasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeNotebookPasswordToolStripMenuItem.Click
        changeNotebookPassword.ShowDialog()
    End Sub


    Private Sub btnNewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewList.Click
        newList()
    End Sub

    Private Sub ListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListToolStripMenuItem.Click
        newList()
    End Sub

    Private Sub NewListToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewListToolStripMenuItem1.Click
        newList()
    End Sub

    Private Sub NewTaskListToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTaskListToolStripMenuItem1.Click
        newTaskList()
    End Sub

    Private Sub NewListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewListToolStripMenuItem.Click
        newList()
    End Sub

    Private Sub BrowseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseToolStripMenuItem.Click
        ' Cancelling the file dialog leaves the folder icon unchanged; any other result applies
        ' the chosen file as a custom icon.
        Dim dlgResult As Windows.Forms.DialogResult = iconBrowse.ShowDialog()
        If (dlgResult = Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If
        setCustomFolderIcon(iconBrowse.FileName)

    End Sub

    Private Sub searchList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles searchList.DoubleClick
        If Not IsNothing(searchList.SelectedNode) Then

            ' Opens the double-clicked search result, passing the node's text and its Tag.
            openNote(searchList.SelectedNode.Text, searchList.SelectedNode.Tag)

        End If
    End Sub

    Private Sub PasteAsPlainTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim noteTitle As String
        noteTitle = pageTitle()
        If pageTitle() <> Nothing Then
            Try
                Dim noteControl As ctlNewDocument
                noteControl = getNoteControl()

                ' Pastes clipboard content into the open text note as plain text; an exception,
                ' such as no document control being open, is swallowed.
                noteControl.TextControl1.Paste(TXTextControl.ClipboardFormat.PlainText)
            Catch
            End Try
        End If
    End Sub
End Class
