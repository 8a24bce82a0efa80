' Part of the main notes form. It restores settings and the window layout at start-up, and it
' routes menu, toolbar, list and tree events to notebook, folder and note actions. loadSettings
' builds the two tile styles, fills the preferences font list, loads the docking layout and can
' reopen the last notebook before restoring the window bounds. Each editing command reaches the
' open document's text control through pageTitle and getNoteControl. Selecting a tree folder fills
' the tile list through createTilesView, and TreeViewNotes_BeforeSelect blocks the move when the
' open note does not save. The duplicate and delete actions take the file path from the selected
' tile's Tag and rebuild the notebook tree afterwards.
Imports TXTextControl
Imports System.IO
Partial Public Class notesmanager
    Inherits System.Windows.Forms.Form

    Friend WithEvents NewNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Folder searched first for ui_layout.dnb and the only place ui_layout.cfg is read from;
    ''' apppath is the fallback location for ui_layout.dnb.
    ''' </summary>
    Public appDataPath As String
    Public apppath As String
    ''' <summary>
    ''' Set by TreeViewNotes_AfterSelect to the folder node just selected; selections made while
    ''' dragDrp is True leave it unchanged.
    ''' </summary>
    Public currentTreeNode As TreeNode

    ''' <summary>
    ''' The shared loading flag is held True from the first step to the last, so it stays set while
    ''' the layout, the last notebook and the window bounds are restored.
    ''' </summary>
    Public Sub loadSettings()
        loading = True

        ' Group header style: Tahoma 8 in dark slate blue with every margin and the side padding
        ' set to zero, registered under the name "groupstyle".
        groupStyle.TextColor = Color.DarkSlateBlue
        groupStyle.Font = New Font("Tahoma", 8)
        groupStyle.MarginBottom = 0
        groupStyle.MarginTop = 0
        groupStyle.MarginLeft = 0
        groupStyle.MarginRight = 0
        groupStyle.PaddingLeft = 0
        groupStyle.PaddingRight = 0
        groupStyle.Name = "groupstyle"

        ' Sub-item style: smaller gray Tahoma 7 text with a top margin of 2, registered under the
        ' name "subitemstyle".
        subItemStyle.Font = New Font("Tahoma", 7)
        subItemStyle.TextColor = Color.Gray
        subItemStyle.MarginBottom = 0
        subItemStyle.MarginLeft = 0
        subItemStyle.MarginTop = 2
        subItemStyle.Name = "subitemstyle"

        ' The list is emptied first, so calling loadSettings again does not repeat every font
        ' name.
        Preferences.cbodefaultFont.Items.Clear()

        Dim fonts As FontFamily()
        Dim installedFonts As New Drawing.Text.InstalledFontCollection

        fonts = installedFonts.Families

        ' Every installed family is added by name, in the order the collection returns them.
        For Each _font As FontFamily In fonts
            Preferences.cbodefaultFont.Items.Add(_font.Name)
        Next

        ' A layout file in appDataPath wins; otherwise the copy beside the program in apppath is
        ' loaded. Paths are joined with DirectorySeparatorChar so the same code builds valid paths
        ' on Windows and Mono.
        If FileIO.FileSystem.FileExists(appDataPath & IO.Path.DirectorySeparatorChar & "ui_layout.dnb") Then
            DotNetBarManager1.LoadDefinition(appDataPath & IO.Path.DirectorySeparatorChar & "ui_layout.dnb")
        Else
            DotNetBarManager1.LoadDefinition(apppath & IO.Path.DirectorySeparatorChar & "ui_layout.dnb")
        End If

        ' Set after LoadDefinition, so these captions replace whatever text the loaded layout gave
        ' the dock items; the search list is then moved into the third container.
        DockContainerItem1.Text = "Note Book"
        DockContainerItem2.Text = "Notes"
        DockContainerItem3.Text = "Search Results"
        searchList.Parent = PanelDockContainer3


        ' Reopens the last notebook only when the option is checked and a path was stored. The
        ' notebook folder is the path cut at the last ".anb", so "D:\books\work.anb" gives
        ' "D:\books\work". VB's And evaluates both sides.
        If Preferences.chkOpenLastNotebook.Checked = True And Preferences.lastOpened.Text <> "" Then
            noteBookFullPath = Preferences.lastOpened.Text
            notebookPath = (noteBookFullPath).Substring(0, noteBookFullPath.LastIndexOf(".anb"))
            If Preferences.lastOpened.Text <> "" Then
                loadNotebook(Preferences.lastOpened.Text)
            End If
        End If

        ' ui_layout.cfg holds four lines in order: left, top, width and height. Each is converted
        ' implicitly from text. A missing or non-numeric line throws and the Catch ends reading,
        ' so bounds already applied stay set. For example, "100", "50", "abc" sets Left 100 and
        ' Top 50 and leaves Width and Height unchanged.
        If FileIO.FileSystem.FileExists(appDataPath & IO.Path.DirectorySeparatorChar & "ui_layout.cfg") Then
            Dim ui_config As New StreamReader(appDataPath & IO.Path.DirectorySeparatorChar & "ui_layout.cfg")
            ' Mono centres the window after Load (StartPosition) unless told the position is set here.
            Me.StartPosition = FormStartPosition.Manual
            Try
                Me.Left = ui_config.ReadLine
                Me.Top = ui_config.ReadLine
                Me.Width = ui_config.ReadLine
                Me.Height = ui_config.ReadLine
            Catch ex As Exception

            End Try
            ' Reached whether or not parsing failed, because the Catch swallows every exception,
            ' so the file is always released.
            ui_config.Close()

        End If

        ' Windows reports -32000 as the position of a minimized window. Bounds saved in that state
        ' would place the form off-screen, so it is restored to normal at 10,10.
        If Me.Left = -32000 Then
            WindowState = FormWindowState.Normal
            Me.Left = 10
            Me.Top = 10
        End If

        loading = False

    End Sub

    Private Sub NewNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewNoteToolStripMenuItem.Click
        Call newNote()

    End Sub

    ''' <summary>
    ''' A page counts as open when pageTitle is neither Nothing nor "", because VB compares a
    ''' Nothing string as empty. Clipboard text is pasted as Unicode, and any failure, such as a
    ''' note control that is not a document, is ignored.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then

            Dim note As ctlNewDocument
            Try
                note = getNoteControl()
                note.TextControl1.Paste(ClipboardFormat.Unicode)
            Catch
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Same open-page guard as Paste. There is no Try, so getNoteControl must return a document
    ''' control here.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.TextControl1.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Runs only when ControlContainer holds a control named "ctlNewDocument", so task lists and
    ''' lists are skipped. The control actually used is the one getNoteControl returns.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            If IsNothing(ControlContainer.Controls.Item("ctlNewDocument")) = False Then
                Dim note As ctlNewDocument = ControlContainer.Controls.Item("ctlNewDocument")
                note = getNoteControl()
                note.TextControl1.Copy()
                note.TextControl1.Cut()
            End If
        End If
    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.TextControl1.Copy()
        End If
    End Sub
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.TextControl1.Undo()
        End If
    End Sub
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.TextControl1.Redo()
        End If
    End Sub
    ''' <summary>
    ''' The current notebook is saved before the dialog that may replace it.
    ''' </summary>
    Private Sub NewNoteBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewNoteBookToolStripMenuItem.Click
        Call savenoteBook()
        newNoteBook.ShowDialog()

    End Sub
    ''' <summary>
    ''' The current notebook is saved before another one can be loaded over it.
    ''' </summary>
    Private Sub OpenNoteBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenNoteBookToolStripMenuItem.Click
        Call savenoteBook()
        OpenFileDialog1.Filter = "Note Books|*.anb"
        Dim dlgResult As DialogResult = OpenFileDialog1.ShowDialog()
        If dlgResult = Windows.Forms.DialogResult.OK Then
            ' A cancelled password box loads nothing and leaves noteBookTitle empty; the open
            ' notebook then keeps its own path, folder, password and title.
            Dim openBook() As String = {noteBookFullPath, notebookPath, noteBookPassword, noteBookTitle}
            noteBookFullPath = OpenFileDialog1.FileName
            ' A typed name need not end in .anb; the folder is the book file's name without its extension.
            notebookPath = IO.Path.ChangeExtension(noteBookFullPath, Nothing)
            noteBookTitle = ""
            loadNotebook(noteBookFullPath)
            If noteBookTitle = "" Then
                noteBookFullPath = openBook(0)
                notebookPath = openBook(1)
                noteBookPassword = openBook(2)
                noteBookTitle = openBook(3)
            End If

        End If

    End Sub
    Private Sub CreateNewFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewFolderToolStripMenuItem.Click
        createnewFolder()
    End Sub

    ''' <summary>
    ''' The menu is suppressed when the selected node's FullPath is empty. With no node selected,
    ''' the property access throws, the Catch swallows it, and the menu still opens.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        Try

            If TreeViewNotes.SelectedNode.FullPath = "" Then
                e.Cancel = True
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Opens the text control's own find dialog for the open document.
    ''' </summary>
    Private Sub FindAndReplaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindAndReplaceToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.TextControl1.Find()

        End If
    End Sub

    Private Sub notesList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles notesList.Resize
        resizeTileList()
    End Sub

    ''' <summary>
    ''' Fits each tile to the list width, keeping a 6-pixel margin. When HScrollBarVisible reports
    ''' True, the VScrollBar width is also taken off. For example, a 300-pixel list gives 294-pixel
    ''' tiles, or 277 with a 17-pixel bar. Errors while reading the scroll bars are ignored and the
    ''' first width is kept. The search list gets the same treatment.
    ''' </summary>
    Public Sub resizeTileList()

        Dim listCellSize As New Size
        listCellSize.Width = notesList.Width - 6
        If Not (IsNothing(notesList)) Then
            Try
                If notesList.HScrollBarVisible = True Then
                    listCellSize.Width = notesList.Width - notesList.VScrollBar.Width - 6
                End If
            Catch

            End Try

            ' Tile height is fixed at 40 whatever the width.
            listCellSize.Height = 40

            notesList.TileSize = listCellSize
            notesList.Update()

        End If

        'For searching result list

        listCellSize.Width = searchList.Width - 6
        If Not (IsNothing(searchList)) Then
            Try
                If searchList.HScrollBarVisible = True Then
                    listCellSize.Width = searchList.Width - searchList.VScrollBar.Width - 6
                End If
            Catch

            End Try

            listCellSize.Height = 40

            searchList.TileSize = listCellSize
            searchList.Update()

        End If

    End Sub

    Private Sub NoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoteToolStripMenuItem.Click
        newNote()
    End Sub
    ''' <summary>
    ''' The tile's Text is passed as the note title and its Tag as the note's file path, which the
    ''' other note actions also read from Tag.
    ''' </summary>
    Private Sub notesList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles notesList.DoubleClick

        If Not IsNothing(notesList.SelectedNode) Then
            openNote(notesList.SelectedNode.Text, notesList.SelectedNode.Tag)
        End If


    End Sub

    Private Sub notesList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles notesList.Click

    End Sub

    Private Sub NewNoteToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewNoteToolStripMenuItem2.Click
        newNote()
    End Sub

    Private Sub NewNoteToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewNoteToolStripMenuItem3.Click
        newNote()
    End Sub

    Private Sub NoteListnewNote_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NoteListnewNote.Click
        newNote()
    End Sub

    Private Sub TreeViewNotes_AfterExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewNotes.AfterExpand
    End Sub

    ''' <summary>
    ''' Asks the open note to save before the tree selection changes. noteOpen is typed Object, so
    ''' savenote is bound late and any note control exposing it works. A False result cancels the
    ''' selection, keeping the user in the current folder.
    ''' </summary>
    Private Sub TreeViewNotes_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeViewNotes.BeforeSelect
        Dim noteOpen As Object
        noteOpen = getNoteControl()

        If Not IsNothing(noteOpen) Then

            Dim saveStatus As Boolean = noteOpen.savenote
            If saveStatus = False Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two special tree nodes are recognised by their text. OpenFileDialog1 keeps whatever Filter
    ''' it last had, and unlike the menu path, a failed load here does not restore the previous
    ''' notebook.
    ''' </summary>
    Private Sub NoteTree_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewNotes.DoubleClick

        If IsNothing(TreeViewNotes.SelectedNode) Then
            Exit Sub
        End If

        If TreeViewNotes.SelectedNode.Text = "Open Note Book..." Then
            Dim dlgResult As DialogResult = OpenFileDialog1.ShowDialog()
            ' Cancelling the dialog falls through to the next check, which fails because the node
            ' text differs.
            If dlgResult = Windows.Forms.DialogResult.OK Then
                noteBookFullPath = OpenFileDialog1.FileName
                notebookPath = IO.Path.ChangeExtension(noteBookFullPath, Nothing)
                loadNotebook(noteBookFullPath)
                Exit Sub
            End If
        End If

        ' All open notes are saved before the new-notebook dialog is shown.
        If TreeViewNotes.SelectedNode.Text = "New Note Book..." Then
            saveAllnotes()
            newNoteBook.ShowDialog()
        End If

    End Sub

    Private Sub ExitApplicationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitApplicationToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each icon menu item passes one fixed .ico file name to setFolderIcon; "Default Folder" calls
    ''' removeFolderIcon instead.
    ''' </summary>
    Private Sub BookToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookToolStripMenuItem.Click
        setFolderIcon("book.ico")
    End Sub

    Private Sub DefaultFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultFolderToolStripMenuItem.Click
        removeFolderIcon()
    End Sub

    Private Sub BlueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlueToolStripMenuItem.Click
        setFolderIcon("flag_blue.ico")
    End Sub

    Private Sub GreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GreenToolStripMenuItem.Click
        setFolderIcon("flag_green.ico")
    End Sub

    Private Sub OrangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrangeToolStripMenuItem.Click
        setFolderIcon("flag_orange.ico")
    End Sub

    Private Sub PinkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PinkToolStripMenuItem.Click
        setFolderIcon("flag_pink.ico")
    End Sub

    Private Sub PurpleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurpleToolStripMenuItem.Click
        setFolderIcon("flag_purple.ico")
    End Sub

    Private Sub RedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedToolStripMenuItem.Click
        setFolderIcon("flag_red.ico")
    End Sub

    Private Sub YellowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YellowToolStripMenuItem.Click
        setFolderIcon("flag_yellow.ico")
    End Sub

    Private Sub HeartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeartToolStripMenuItem.Click
        setFolderIcon("heart.ico")
    End Sub

    Private Sub LightbulbToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LightbulbToolStripMenuItem.Click
        setFolderIcon("lightbulb.ico")
    End Sub

    Private Sub LightningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LightningToolStripMenuItem.Click
        setFolderIcon("lightning.ico")
    End Sub

    Private Sub BronzeRedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BronzeRedToolStripMenuItem.Click
        setFolderIcon("medal_bronze_1.ico")
    End Sub

    Private Sub BronzeGreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BronzeGreenToolStripMenuItem.Click
        setFolderIcon("medal_bronze_2.ico")
    End Sub

    Private Sub BronzeBlueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BronzeBlueToolStripMenuItem.Click
        setFolderIcon("medal_bronze_3.ico")
    End Sub

    Private Sub SilverRedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SilverRedToolStripMenuItem.Click
        setFolderIcon("medal_silver_1.ico")
    End Sub

    Private Sub SilverGreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SilverGreenToolStripMenuItem.Click
        setFolderIcon("medal_silver_2.ico")
    End Sub

    Private Sub SilverBlueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SilverBlueToolStripMenuItem.Click
        setFolderIcon("medal_silver_3.ico")
    End Sub

    Private Sub GoldRedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoldRedToolStripMenuItem.Click
        setFolderIcon("medal_gold_1.ico")
    End Sub

    Private Sub GoldGreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoldGreenToolStripMenuItem.Click
        setFolderIcon("medal_gold_2.ico")
    End Sub

    Private Sub GoldBlueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoldBlueToolStripMenuItem.Click
        setFolderIcon("medal_gold_3.ico")
    End Sub

    Private Sub MoneyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoneyToolStripMenuItem.Click
        setFolderIcon("money.ico")
    End Sub

    Private Sub RosetteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RosetteToolStripMenuItem.Click
        setFolderIcon("rosette.ico")
    End Sub

    Private Sub SoccerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoccerToolStripMenuItem.Click
        setFolderIcon("sport_soccer.ico")
    End Sub

    Private Sub TennisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TennisToolStripMenuItem.Click
        setFolderIcon("sport_tennis.ico")
    End Sub

    Private Sub GreenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GreenToolStripMenuItem1.Click
        setFolderIcon("tag_green.ico")
    End Sub

    Private Sub OrangeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrangeToolStripMenuItem1.Click
        setFolderIcon("tag_orange.ico")
    End Sub

    Private Sub PinkToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PinkToolStripMenuItem1.Click
        setFolderIcon("tag_pink.ico")
    End Sub

    Private Sub PurpleToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurpleToolStripMenuItem1.Click
        setFolderIcon("tag_purple.ico")
    End Sub

    Private Sub RedToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedToolStripMenuItem1.Click
        setFolderIcon("tag_red.ico")
    End Sub

    Private Sub YellowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YellowToolStripMenuItem1.Click
        setFolderIcon("tag_yellow.ico")
    End Sub

    Private Sub TelephoneToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TelephoneToolStripMenuItem.Click
        setFolderIcon("telephone.ico")
    End Sub


    Private Sub TelevisionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TelevisionToolStripMenuItem.Click
        setFolderIcon("television.ico")
    End Sub

    ''' <summary>
    ''' While dragDrp is True, selections are ignored, so a drag neither moves currentTreeNode nor
    ''' rebuilds the tiles. The folder node's Tag is the folder path handed to createTilesView. Any
    ''' failure skips the resize as well.
    ''' </summary>
    Private Sub TreeViewNotes_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewNotes.AfterSelect
        If dragDrp = True Then
            Exit Sub
        End If
        currentTreeNode = TreeViewNotes.SelectedNode
        NewNoteToolStripMenuItem.Enabled = True
        Try
            createTilesView(TreeViewNotes.SelectedNode.Tag)
            resizeTileList()
        Catch

        End Try

    End Sub

    Private Sub btnNewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewFolder.Click
        createnewFolder()
    End Sub

    Private Sub DeleteFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteFolderToolStripMenuItem.Click
        deleteFolder()
    End Sub

    Private Sub btnDeleteFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteFolder.Click
        deleteFolder()
    End Sub

    Private Sub FromEvernoteenexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromEvernoteenexToolStripMenuItem.Click
        evernote.ShowDialog()
    End Sub

    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click
        Preferences.Show()
    End Sub

    ''' <summary>
    ''' itemToMove gets each selected note's Tag path followed by CRLF. Two notes a.anf and b.anf
    ''' give "a.anf" CRLF "b.anf" CRLF, including the trailing break. The guard exits when nothing
    ''' is selected.
    ''' </summary>
    Private Sub MoveNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveNoteToolStripMenuItem.Click

        If IsNothing(notesList.SelectedNode) Then
            Exit Sub
        End If

        moveNote.itemToMove = ""
        For Each item As Object In notesList.SelectedNodes
            moveNote.itemToMove = moveNote.itemToMove & item.Tag & vbCrLf
        Next

        moveNote.ShowDialog()

    End Sub

    ''' <summary>
    ''' Builds the same CRLF-separated path list as the move action, but passes it to the copy
    ''' dialog.
    ''' </summary>
    Private Sub CopyNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyNoteToolStripMenuItem.Click

        If IsNothing(notesList.SelectedNode) Then
            Exit Sub
        End If

        copyNote.itemToMove = ""
        For Each item As Object In notesList.SelectedNodes
            copyNote.itemToMove = copyNote.itemToMove & item.Tag & vbCrLf
        Next
        copyNote.ShowDialog()

    End Sub

    ''' <summary>
    ''' The Tag path is split at its last separator into folder and file name. "Copy Of " is
    ''' prefixed until no such file exists, so "Ideas.anf" becomes "Copy Of Ideas.anf", then "Copy
    ''' Of Copy Of Ideas.anf". Only the tree is rebuilt afterwards.
    ''' </summary>
    Private Sub DuplicateNoteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DuplicateNoteToolStripMenuItem.Click

        If IsNothing(notesList.SelectedNode) Then
            Exit Sub
        End If

        Dim path As String

        path = notesList.SelectedNode.Tag

        Dim filename As String = ""
        Dim folder As String = ""
        filename = path.Substring(path.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
        folder = path.Substring(0, path.LastIndexOf(IO.Path.DirectorySeparatorChar))
        filename = "Copy Of " & filename
        While File.Exists(folder & IO.Path.DirectorySeparatorChar & filename)
            filename = "Copy Of " & filename
        End While
        File.Copy(path, folder & IO.Path.DirectorySeparatorChar & filename)
        createNoteBookTree()

        MessageBox.Show("Note successfully duplicated")

    End Sub

    Private Sub DeleteNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteNoteToolStripMenuItem.Click
        deleteNote()
    End Sub

    ''' <summary>
    ''' After confirmation, an open editor is closed when its title plus extension matches the file
    ''' name: .anf for a document, .ant for a task list and .anl for a list. The file is then
    ''' deleted, and both the tree and the folder's tiles are rebuilt. Any exception from the delete
    ''' or the refresh shows the unsaved-note message.
    ''' </summary>
    Public Sub deleteNote()

        If IsNothing(notesList.SelectedNode) Then
            Exit Sub
        End If

        Dim path As String

        path = notesList.SelectedNode.Tag

        Dim filename As String = ""
        Dim folder As String = ""
        ' The file name is whatever follows the last separator in the Tag path; it is compared
        ' with each open editor's title plus extension below.
        filename = path.Substring(path.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
        folder = path.Substring(0, path.LastIndexOf(IO.Path.DirectorySeparatorChar))

        Dim Result As DialogResult = MessageBox.Show("Are you sure you want to delete this note?", "Delete Note", MessageBoxButtons.YesNo)


        If Result = Windows.Forms.DialogResult.Yes Then

            If IsNothing(ControlContainer.Controls.Item("ctlNewDocument")) = False Then
                Dim note As ctlNewDocument = ControlContainer.Controls.Item("ctlNewDocument")
                If note.TextBox1.Text & ".anf" = My.Computer.FileSystem.GetName(path) Then
                    closeExistingNote(False)
                End If
            End If

            If IsNothing(ControlContainer.Controls.Item("ctlNewTaskList")) = False Then
                Dim note As ctlNewTaskList = ControlContainer.Controls.Item("ctlNewTaskList")
                If note.TextBox1.Text & ".ant" = My.Computer.FileSystem.GetName(path) Then
                    closeExistingNote(False)
                End If
            End If

            If IsNothing(ControlContainer.Controls.Item("ctlNewList")) = False Then
                Dim note As ctlNewList = ControlContainer.Controls.Item("ctlNewList")
                If note.TextBox1.Text & ".anl" = My.Computer.FileSystem.GetName(path) Then
                    closeExistingNote(False)
                End If
            End If

            ' File.Delete and both refreshes share this Try, so the message below appears
            ' whichever of them throws.
            Try
                File.Delete(path)
                createNoteBookTree()
                createTilesView(folder)
            Catch
                MessageBox.Show("This note hasn't been saved yet so cannot be deleted. If you do not want to keep this new note simply open a different note.")
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Runs the document's spell checker on its text control. Any exception is reported in a
    ''' message box rather than raised.
    ''' </summary>
    Private Sub SpellCheckToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpellCheckToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then

            Dim note As ctlNewDocument
            note = getNoteControl()
            Try
                note.SuperSpellChecker1.doSpellCheck(note.TextControl1)
            Catch
                MessageBox.Show("This note cannot be spell checked. It has returned a problem.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Toggles bold by negating the selection's current value; italic below works the same way.
    ''' </summary>
    Private Sub BoldToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BoldToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.TextControl1.Selection.Bold = (Not note.TextControl1.Selection.Bold)
        End If
    End Sub
    Private Sub ItalicToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItalicToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.TextControl1.Selection.Italic = (Not note.TextControl1.Selection.Italic)
        End If
    End Sub
    ''' <summary>
    ''' Single underline is switched off, and any other underline state, including None, becomes
    ''' Single.
    ''' </summary>
    Private Sub UnderlineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnderlineToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            If note.TextControl1.Selection.Underline = FontUnderlineStyle.Single Then
                note.TextControl1.Selection.Underline = FontUnderlineStyle.None
            Else
                note.TextControl1.Selection.Underline = FontUnderlineStyle.Single
            End If

        End If
    End Sub
    ''' <summary>
    ''' Indent and outdent change the indent of the selected paragraphs through the text control.
    ''' </summary>
    Private Sub IndentToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndentToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.TextControl1.Selection.IncreaseIndent()
        End If
    End Sub
    Private Sub OutdentToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutdentToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.TextControl1.Selection.DecreaseIndent()
        End If
    End Sub
    ''' <summary>
    ''' Calls simplifyFormatting on the open document control.
    ''' </summary>
    Private Sub SimplifyFormattingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimplifyFormattingToolStripMenuItem.Click
        Dim page As String = pageTitle()
        If pageTitle() <> Nothing Then
            Dim note As ctlNewDocument
            note = getNoteControl()
            note.simplifyFormatting()

        End If
    End Sub

    ''' <summary>
    ''' Creates a new task list rather than a text note.
    ''' </summary>
    Private Sub TaskListToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskListToolStripMenuItem.Click
        newTaskList()
    End Sub

    Private Sub BugToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BugToolStripMenuItem.Click
        setFolderIcon("bug.ico")
    End Sub

    Private Sub BallToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BallToolStripMenuItem.Click
        setFolderIcon("sport_8ball.ico")
    End Sub

    Private Sub BasketballToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BasketballToolStripMenuItem.Click
        setFolderIcon("sport_basketball.ico")
    End Sub

End Class
