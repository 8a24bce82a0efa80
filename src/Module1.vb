' Keeps the notes application's shared state and the operations on an open notebook: reading and
' writing the book file, building the folder tree and note tiles from disk, opening and closing
' note editors, folder icons, attachments, options, window layout and zip backups. A notebook is a
' folder of note files (.anf documents, .ant task lists, .anl lists) plus a separate book file.
' That file holds "title" and "folderState" pairs, AES-encrypted with the book password when one
' is set. The module-level fields carry state between calls: notebookPath and noteBookFullPath
' must be set before loadNotebook, createNoteBookTree or a backup runs. treestate holds the
' expanded folders that saveTreeState captures and restoreTreeState reapplies around each tree
' rebuild. Editors are found in notesmanager.ControlContainer by control name, and
' closeExistingNote must succeed before a folder is deleted or a new note is created in their
' place.
Imports TXTextControl
Imports System.IO

Module Module1
    ''' <summary>
    ''' Key/value pairs read from the open book file, keyed by the names savenoteBook writes, such
    ''' as "title" and "folderState"; loadNotebook clears and refills it on each successful load.
    ''' </summary>
    Public notebookSettings As New Collection
    ''' <summary>
    ''' loadDefaultpage resets this to False once the read-only page is showing.
    ''' </summary>
    Public quitNotOK As Boolean = False
    ''' <summary>
    ''' newList clears this before showing the layout dialog and only goes on to create the list if
    ''' it is True afterwards.
    ''' </summary>
    Public oktocreate As Boolean = False
    Public dialogBoxResult As String = ""
    ''' <summary>
    ''' True only while loadOptions copies registry values into the preference controls; saveoptions
    ''' writes nothing while it is set.
    ''' </summary>
    Public loading As Boolean = False

    ''' <summary>
    ''' tempNoteTitle, tempNoteType and tempNotePath are filled by newNote, newList and newTaskList
    ''' just before NameTheNote is shown; an empty tempNoteTitle afterwards is taken as a cancel.
    ''' </summary>
    Public tempNoteTitle As String = ""
    Public tempNoteType As String = ""
    Public tempNotePath As String = ""
    ''' <summary>
    ''' Expanded folders as paths relative to notebookPath, each followed by "{lf}": for a book
    ''' folder D:\B with the root and D:\B\Work expanded it holds "{lf}\Work{lf}", the root giving
    ''' an empty path.
    ''' </summary>
    Public treestate As String = ""
    Public noteBookTitle As String
    ''' <summary>
    ''' Nothing and an empty string differ in loadNotebook: Nothing makes it ask for a password,
    ''' while an empty string reads the file as plain text; savenoteBook encrypts only when this is
    ''' non-empty.
    ''' </summary>
    Public noteBookPassword As String
    ''' <summary>
    ''' Root folder of the notes; every tree node carries a full path under it in its Tag.
    ''' </summary>
    Public notebookPath As String
    ''' <summary>
    ''' The book file; loadNotebook reports this path as last opened and savenoteBook writes to it,
    ''' rather than to loadNotebook's own argument.
    ''' </summary>
    Public noteBookFullPath As String
    Public subitemstyle As DevComponents.DotNetBar.ElementStyle

    ''' <summary>
    ''' Reads the book file, settles on a working password, parses the settings and rebuilds the
    ''' tree and menus. When the password is missing or decryption fails, it shows the password
    ''' dialog and calls itself again with useRemembered False, so the password just typed is not
    ''' replaced by the stored one. A blank entry in the dialog ends the load with notebookSettings
    ''' unchanged.
    ''' </summary>
    Public Sub loadNotebook(ByVal notebookFile As String, Optional ByVal useRemembered As Boolean = True)
        Dim content As String
        Dim settings() As String
        Dim encKeyOld As String = ""
        Dim lastAccess As Microsoft.Win32.RegistryKey
        lastAccess = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\GarbeVo\NotesManager")
        ' A missing or empty remembered value leaves noteBookPassword as it is.
        encKeyOld = lastAccess.GetValue("lastAccess")
        ' A stored password, decrypted here, replaces any password already in noteBookPassword when
        ' a notebook is opened; a retry after the password box, or a caller that has just set the
        ' password, keeps the current one.
        If encKeyOld <> "" And useRemembered Then
            noteBookPassword = Devv.Core.Crypto.Cipher.AESDecrypt(encKeyOld, "notespassword")
        End If

        content = ""
        Dim crypt As Devv.Core.Crypto.Cipher
        crypt = New Devv.Core.Crypto.Cipher
        ' A missing book file ends the load silently, before any password prompt.
        If File.Exists(notebookFile) = False Then
            Exit Sub
        End If

        ' The file is read as plain text; it is decrypted below only when a non-empty password is
        ' known.
        content = readFileContent(notebookFile, noteBookPassword)
        ' No password at all, as opposed to an empty one, means the content cannot be read yet, so
        ' the user is asked before anything is parsed.
        If IsNothing(noteBookPassword) = True Then
            frmNoteBookPassword.GroupBox1.Text = "Note Book Password"
            frmNoteBookPassword.ShowDialog()

            'verify password and try decrypting the content
            If noteBookPassword = "" Then
                'password required for notebook please enter
                Exit Sub
            Else
                loadNotebook(notebookFile, False)
                Exit Sub
            End If

        Else
            ' A failed decryption clears the password, which leaves content still encrypted, so
            ' the "title" check below sends the user to the password dialog.
            If noteBookPassword <> "" Then
                Try
                    content = Devv.Core.Crypto.Cipher.AESDecrypt(content, noteBookPassword)
                Catch
                    noteBookPassword = ""
                End Try
            End If
        End If
        ' Every readable book starts with the "title" key written by savenoteBook, so anything
        ' else is treated as a wrong password or undecrypted content.
        If content.StartsWith("title") = False Then
            frmNoteBookPassword.GroupBox1.Text = "Note Book Password"
            frmNoteBookPassword.ShowDialog()

            'verify password and try decrypting the content
            If noteBookPassword = "" Then
                'password required for notebook please enter
                Exit Sub
            Else
                loadNotebook(notebookFile, False)
                Exit Sub
            End If
        Else

            ' Cleared before refilling so keys from a previously opened book do not linger;
            ' Collection.Add raises an error on a duplicated key.
            notebookSettings.Clear()
            ' Keys and values alternate on "{!}": "title{!}My Book{!}folderState{!}{lf}\Work{lf}"
            ' splits into four parts, giving title = "My Book" and folderState = "{lf}\Work{lf}";
            ' the loop steps two at a time, adding each value under the key just before it.
            settings = Split(content, "{!}")

            For i As Integer = 0 To UBound(settings) Step 2
                notebookSettings.Add(settings(i + 1), settings(i))
            Next
            noteBookTitle = notebookSettings.Item("title").ToString
            'now enable controls
            notesmanager.NewNoteBookToolStripMenuItem.Enabled = True
            notesmanager.PrintNoteToolStripMenuItem.Enabled = True
            notesmanager.ImportToolStripMenuItem.Enabled = True
            notesmanager.BackupToolStripMenuItem.Enabled = True
            notesmanager.RestoreToolStripMenuItem.Enabled = True

            ' Records the book file path as the last opened one in the preferences.
            Preferences.lastOpened.Text = noteBookFullPath
            ' The tree is rebuilt before the backup and before folder state is applied, so
            ' restoreTreeState expands nodes of the new tree.
            createNoteBookTree()
            ' The automatic backup runs only when it is enabled and a backup folder is set.
            If Preferences.CreateBackOnOpen.Checked = True And Preferences.autoBackupPath.Text <> "" Then
                Dim backupTime As DateTime
                backupTime = Now()
                ' Date parts are joined without padding: year Y, month 3, day 5 at 9:07 gives
                ' "<title>_backup_Y35_97.zip" in the backup folder, and notify False keeps it
                ' silent.
                createBackup(Preferences.autoBackupPath.Text & IO.Path.DirectorySeparatorChar & noteBookTitle & "_backup_" & backupTime.Year & backupTime.Month & backupTime.Day & "_" & backupTime.Hour & backupTime.Minute & ".zip", False)
            End If
            If IsNothing(notebookSettings) = False Then
                notesmanager.TreeViewNotes.CollapseAll()
                ' The tree is collapsed first so only folders listed in folderState end up open; a
                ' book without that key makes Item throw, the error is swallowed and the tree
                ' stays fully collapsed.
                Try
                    restoreTreeState(notebookSettings.Item("folderState").ToString)
                Catch

                End Try

            Else
                notesmanager.TreeViewNotes.ExpandAll()
            End If
            notesmanager.TreeViewNotes.Nodes(0).EnsureVisible()

        End If

    End Sub
    ''' <summary>
    ''' Replaces the file's contents with the given text; a StreamWriter opened on a path overwrites
    ''' an existing file and writes UTF-8.
    ''' </summary>
    Public Sub writeFileContent(ByVal filePath As String, ByVal content As String)
        Dim sWriter As StreamWriter
        sWriter = New StreamWriter(filePath)
        'save entire file
        sWriter.Write(content)

        sWriter.Close()
    End Sub

    ''' <summary>
    ''' Returns the whole file as one string, still encrypted if it was; loadNotebook does the
    ''' decryption.
    ''' </summary>
    Function readFileContent(ByVal filePath As String, ByVal password As String)
        Dim sReader As StreamReader
        Dim content As String
        sReader = New StreamReader(filePath)
        content = sReader.ReadToEnd
        sReader.Close()
        Return content
    End Function
    ''' <summary>
    ''' Writes the book file from noteBookTitle and the current folder expansion. saveTreeState runs
    ''' first so folderState matches the tree as it is now; with no title loaded nothing is written.
    ''' </summary>
    Public Sub savenoteBook()
        'save the treestate too
        saveTreeState()
        If noteBookTitle = "" Then
            Exit Sub
        End If
        Dim content As String = ""
        Dim encContent As String
        'create the structure of opts by adding to variable
        content = "title{!}" & noteBookTitle & "{!}"
        ' Line breaks become "{lf}" so the record has none: title "My Book" with treestate
        ' "{lf}\Work{lf}" is written as "title{!}My Book{!}folderState{!}{lf}\Work{lf}"; a "{!}"
        ' inside the title would split into extra parts when read back.
        content = content & "folderState{!}" & treestate.Replace(vbCrLf, "{lf}")
        encContent = ""
        Dim crypt As Devv.Core.Crypto.Cipher
        crypt = New Devv.Core.Crypto.Cipher
        ' With no password the settings are stored as plain text, which loadNotebook reads
        ' directly when its password is empty.
        If noteBookPassword <> "" Then
            encContent = Devv.Core.Crypto.Cipher.AESEncrypt(content, noteBookPassword)
        Else
            encContent = content
        End If


        writeFileContent(noteBookFullPath, encContent)
    End Sub

    ''' <summary>
    ''' Replaces treestate with the given list, always opens the root node, then expands every node
    ''' whose relative path appears in the list.
    ''' </summary>
    Public Sub restoreTreeState(ByVal data As String)
        treestate = data
        notesmanager.TreeViewNotes.Nodes(0).Expand()
        restoreTree(notesmanager.TreeViewNotes)
    End Sub

    ''' <summary>
    ''' Takes a month number, as a number or numeric string, and returns its English name: "3"
    ''' becomes 2 after the subtraction and yields "March". A value outside 1 to 12 matches no case
    ''' and comes back as the number less one, so 13 returns 12.
    ''' </summary>
    Public Function getMonthName(mn)
        mn = mn - 1
        Select Case mn
            Case 0
                mn = "January"
            Case 1
                mn = "February"
            Case 2
                mn = "March"
            Case 3
                mn = "April"
            Case 4
                mn = "May"
            Case 5
                mn = "June"
            Case 6
                mn = "July"
            Case 7
                mn = "August"
            Case 8
                mn = "September"
            Case 9
                mn = "October"
            Case 10
                mn = "November"
            Case 11
                mn = "December"
        End Select
        Return mn
    End Function

    ''' <summary>
    ''' Walks the whole subtree under n and relabels every node whose Tag equals branch as its
    ''' folder name plus a count of .anf, .ant and .anl files: folder Work holding two .anf and one
    ''' .ant becomes "Work (3)", and a folder with none shows just its name. Every node is visited,
    ''' even after a match.
    ''' </summary>
    Public Sub updateNoteTreeRecurs(ByVal branch As String, ByVal n As TreeNode)
        Dim m As TreeNode
        If n.Tag = branch Then
            'update  no notes to this branch

            'get count of notes for this branch
            Dim nb As Integer
            nb = 0

            ' Only the three note extensions are counted; files with other extensions, such as the
            ' folder icon, are not.
            nb = Directory.GetFiles(branch, "*.anf").Length
            nb = nb + Directory.GetFiles(branch, "*.ant").Length
            nb = nb + Directory.GetFiles(branch, "*.anl").Length
            Dim cnt As String = ""
            If nb <> 0 Then
                cnt = " (" & nb & ")"
            End If
            'get path from last part of tag
            n.Text = My.Computer.FileSystem.GetName(n.Tag) & cnt
        End If
        For Each m In n.Nodes
            updateNoteTreeRecurs(branch, m)
        Next
    End Sub

    ''' <summary>
    ''' Starts from each top-level node; branch must be a full path exactly as stored in Tag, or no
    ''' label changes.
    ''' </summary>
    Public Sub updateNoteTree(ByVal branch As String)
        'recursive find foldername in treeview and update the count after the name
        'this is achieved by giving each treenode a unique tag, which if found gets updated, otherwise ignored
        Dim n As TreeNode
        For Each n In notesmanager.TreeViewNotes.Nodes
            updateNoteTreeRecurs(branch, n)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the folder tree from disk. The expansion state is captured before the nodes are
    ''' cleared and re-applied at the end, so a rebuild keeps the same folders open. The image list
    ''' is emptied and refilled with the root icon, and LoadDir adds the per-folder icons. A missing
    ''' notebookPath raises DirectoryNotFoundException after the tree has already been cleared.
    ''' </summary>
    Public Sub createNoteBookTree()
        'save state of trees expanded nodes
        saveTreeState()
        Dim selnode As TreeNode = notesmanager.TreeViewNotes.SelectedNode 'save the node that was selected
        Dim thisnode As TreeNode
        Dim rootImage As Image
        notesmanager.treeIcons.Images.Clear()
        ' Loaded from the resources folder under notesmanager.apppath.
        rootImage = Image.FromFile(notesmanager.apppath & IO.Path.DirectorySeparatorChar & "resources" & IO.Path.DirectorySeparatorChar & "book.ico")
        notesmanager.treeIcons.Images.Add("folderroot", rootImage)
        notesmanager.TreeViewNotes.Nodes.Clear()
        ' Mono keeps a removed descendant as SelectedNode; the old tree's node must not be read later.
        notesmanager.TreeViewNotes.SelectedNode = Nothing
        If Directory.Exists(notebookPath) Then
            Dim noteCount As Integer
            Dim noteCountTxt As String
            ' A path of three characters or fewer, such as a drive root like "C:\", is shown as
            ' the path itself; a longer path shows its last folder name and the count of notes
            ' directly in it.
            If notebookPath.Length <= 3 Then 'root or notes folder?
                thisnode = notesmanager.TreeViewNotes.Nodes.Add(notebookPath)           'add root node
            Else
                noteCount = 0

                noteCount = Directory.GetFiles(notebookPath, "*.anf").Length
                noteCount = noteCount + Directory.GetFiles(notebookPath, "*.ant").Length
                noteCount = noteCount + Directory.GetFiles(notebookPath, "*.anl").Length
                noteCountTxt = ""
                If noteCount <> 0 Then
                    noteCountTxt = " (" & noteCount & ")"
                End If
                thisnode = notesmanager.TreeViewNotes.Nodes.Add(My.Computer.FileSystem.GetName(notebookPath) & noteCountTxt)           'add root node
            End If
            ' The root's Tag is the full notebookPath, which deleteFolder compares against; its
            ' Name stays empty, unlike the subfolder nodes set up in LoadDir.
            thisnode.Tag = notebookPath
            LoadDir(notebookPath, thisnode)                        'now call dir loader to populate items and subitems recursively
        Else
            Throw New DirectoryNotFoundException
        End If
        ' With nothing selected before the rebuild, the tile list is emptied so it shows no
        ' folder's notes.
        If IsNothing(selnode) = True Then
            notesmanager.notesList.Nodes.Clear()
        End If
        restoreTreeState(treestate)
    End Sub

    ''' <summary>
    ''' Recursively adds one child node per subdirectory, depth first, labelled with the folder name
    ''' and, when non-zero, its count of .anf, .ant and .anl files. It only fills a node that has no
    ''' children yet, so calling it again on a filled node does nothing. With On Error Resume Next
    ''' any failing statement, such as reading an inaccessible folder, is skipped and the walk
    ''' carries on.
    ''' </summary>
    Public Sub LoadDir(ByVal DirPath As String, ByVal Node As TreeNode)
        On Error Resume Next
        Dim mydir As String
        Dim noteCount As Integer = 0
        Dim nimg As Image
        Dim slashPos As Integer
        Dim NodeName As String = ""
        If Node.Nodes.Count = 0 Then
            For Each mydir In My.Computer.FileSystem.GetDirectories(DirPath)
                ' The leaf name is everything after the last separator: "D:\B\Work" has its last
                ' separator at index 4, so Substring(5, 4) gives "Work".
                slashPos = mydir.LastIndexOf(IO.Path.DirectorySeparatorChar)
                noteCount = 0

                noteCount = Directory.GetFiles(mydir, "*.anf").Length
                noteCount = noteCount + Directory.GetFiles(mydir, "*.ant").Length
                noteCount = noteCount + Directory.GetFiles(mydir, "*.anl").Length
                If noteCount <> 0 Then
                    Node.Nodes.Add(mydir.Substring(slashPos + 1, mydir.Length - slashPos - 1) & " (" & noteCount & ")")
                Else
                    Node.Nodes.Add(mydir.Substring(slashPos + 1, mydir.Length - slashPos - 1))
                End If

                NodeName = mydir.Substring(slashPos + 1, mydir.Length - slashPos - 1)
                ' Tag and Name both hold the full path; Tag is what the rest of the module matches
                ' on, and Name is what closeExistingNote passes to createTilesView.
                Node.LastNode.Tag = mydir
                Node.LastNode.Name = mydir
                Node.LastNode.ImageIndex = 0
                'if there is an icon in the folder should we use that as the icon for the node?

                If File.Exists(mydir & IO.Path.DirectorySeparatorChar & "notesfolder.ico") Then
                    'add the icon to the treeview as an imageindex on the imagelist object
                    ' Read through memory, so the icon file stays free to be replaced or deleted.
                    nimg = Image.FromStream(New MemoryStream(File.ReadAllBytes(mydir & IO.Path.DirectorySeparatorChar & "notesfolder.ico")))
                    ' A custom icon is stored in the image list under "folder-" plus the folder's
                    ' leaf name, and the node uses that key for its normal, selected and state
                    ' images.
                    notesmanager.treeIcons.Images.Add("folder-" & NodeName, nimg)
                    Node.LastNode.SelectedImageKey = "folder-" & NodeName
                    Node.LastNode.StateImageKey = "folder-" & NodeName
                    Node.LastNode.ImageKey = "folder-" & NodeName
                Else
                    'use default windows folder icon
                    Node.LastNode.SelectedImageKey = "folder"
                    Node.LastNode.StateImageKey = "folder"
                    Node.LastNode.ImageKey = "folder"
                End If
                LoadDir(mydir, Node.LastNode)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets the folder dialog's parent location from the selected node, shows the dialog, then
    ''' rebuilds the tree so the new folder appears. The whole body is inside a Try, so with no node
    ''' selected the exception from SelectedNode is swallowed and nothing happens.
    ''' </summary>
    Public Sub createnewFolder()
        Try


            Dim tpath As String
            ' When the selected node's FullPath equals the book title, the folder goes under
            ' notebookPath; any other node uses its own Tag path.
            If notesmanager.TreeViewNotes.SelectedNode.FullPath <> noteBookTitle Then
                tpath = notesmanager.TreeViewNotes.SelectedNode.Tag
                frmCreateFolder.parentLocation = tpath
            Else
                frmCreateFolder.parentLocation = notebookPath
            End If

            frmCreateFolder.newFoldername.Text = ""
            frmCreateFolder.GroupBox1.Text = "Create New Folder in " & notesmanager.TreeViewNotes.SelectedNode.Text
            frmCreateFolder.ShowDialog()
            'update the tree
            createNoteBookTree()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected folder and everything in it after confirmation, refusing the book's
    ''' root folder. The open note is closed and saved first, and if that save returns False the
    ''' delete is abandoned.
    ''' </summary>
    Public Sub deleteFolder()
        ' Only the root node carries notebookPath as its Tag, so this comparison is what blocks
        ' deleting the book folder.
        If notesmanager.TreeViewNotes.SelectedNode.Tag = notebookPath Then
            MessageBox.Show("You cannot delete the main notes folder.", "Notes Manager", MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim pValue As DialogResult
        pValue = MessageBox.Show("Are you sure you want to delete this folder? All notes will be permanently deleted.", "Notes Manager", MessageBoxButtons.OKCancel)

        If pValue = Windows.Forms.DialogResult.OK Then
            Dim tpath As String
            tpath = notesmanager.TreeViewNotes.SelectedNode.Tag

            'close existing note if any open
            If closeExistingNote = False Then
                Exit Sub
            End If

            'delete dir
            Directory.Delete(tpath, True)
            'refresh the tree
            createNoteBookTree()
            'clear any content from thelist element
            notesmanager.notesList.Nodes.Clear()

            ' After the tree rebuild and tile clear, the read-only start page takes the editor
            ' area.
            loadDefaultpage()
        Else
            'cancel do nothing
        End If

    End Sub

    ''' <summary>
    ''' Fills the tile list with one tile per .anf, .ant and .anl file in path, each showing the
    ''' note name and last write time, with the file's full path in Tag. It does nothing when no
    ''' book path is set, and also when path is not the selected folder. With no folder selected
    ''' that check throws, is caught, and the listing goes ahead; an empty path lists the book's
    ''' root folder.
    ''' </summary>
    Public Sub createTilesView(ByVal path As String)
        'check notebookPath was assigned 
        If notebookPath = "" Then
            Exit Sub
        End If
        Try
            If path <> notesmanager.TreeViewNotes.SelectedNode.Tag Then
                Exit Sub
            End If
        Catch
        End Try


        If path = "" Then
            path = notebookPath
        End If
        Dim dirInfo As New DirectoryInfo(path)
        Dim files() As FileInfo

        ' Only the folder's own files are listed, not those of its subfolders.
        files = dirInfo.GetFiles()

        notesmanager.notesList.Nodes.Clear()
        Dim nodeText As String = ""
        Dim subText As String = ""

        For Each f In files
            If f.Extension = ".anf" Then

                With notesmanager.notesList
                    nodeText = f.Name.Substring(0, f.Name.LastIndexOf(f.Extension))
                    ' Shown as day, month name, year and time, with minutes and seconds padded to
                    ' two digits but the hour not: day 5 of month 3 at 9:07:03 reads "5 March",
                    ' the year, then "9:07:03".
                    subText = f.LastWriteTime.Day.ToString & " " & getMonthName(f.LastWriteTime.Month.ToString) & " " _
                        & f.LastWriteTime.Year.ToString & " " _
                        & f.LastWriteTime.Hour.ToString & ":" & f.LastWriteTime.Minute.ToString.PadLeft(2, "0") & ":" & f.LastWriteTime.Second.ToString.PadLeft(2, "0")
                    'check filetype determines bitmap

                    .Nodes.Add(CreateChildNode(nodeText, subText, notesmanager.ImageList1.Images("001-doc.png"), notesmanager.subItemStyle, f.FullName))

                End With
            End If
            ' Task lists get the task icon and lists the list icon; files with any other extension
            ' get no tile.
            If f.Extension = ".ant" Then
                With notesmanager.notesList
                    nodeText = f.Name.Substring(0, f.Name.LastIndexOf(f.Extension))
                    subText = f.LastWriteTime.Day.ToString & " " & getMonthName(f.LastWriteTime.Month.ToString) & " " _
                        & f.LastWriteTime.Year.ToString & " " _
                        & f.LastWriteTime.Hour.ToString & ":" & f.LastWriteTime.Minute.ToString.PadLeft(2, "0") & ":" & f.LastWriteTime.Second.ToString.PadLeft(2, "0")
                    'check filetype determines bitmap
                    .Nodes.Add(CreateChildNode(nodeText, subText, notesmanager.ImageList1.Images("721-task_new.png"), notesmanager.subItemStyle, f.FullName))

                End With
            End If
            If f.Extension = ".anl" Then
                With notesmanager.notesList
                    nodeText = f.Name.Substring(0, f.Name.LastIndexOf(f.Extension))
                    subText = f.LastWriteTime.Day.ToString & " " & getMonthName(f.LastWriteTime.Month.ToString) & " " _
                        & f.LastWriteTime.Year.ToString & " " _
                        & f.LastWriteTime.Hour.ToString & ":" & f.LastWriteTime.Minute.ToString.PadLeft(2, "0") & ":" & f.LastWriteTime.Second.ToString.PadLeft(2, "0")
                    'check filetype determines bitmap
                    .Nodes.Add(CreateChildNode(nodeText, subText, notesmanager.ImageList1.Images("730-list.png"), notesmanager.subItemStyle, f.FullName))

                End With
            End If

        Next
        ' Layout is recalculated first so the scroll bar state read below reflects the new tiles.
        notesmanager.notesList.RecalcLayout()
        Dim tileWidth As Size
        tileWidth = New Size()
        ' Tiles span the list's width less 6 pixels, less the scroll bar width too when the scroll
        ' bar check passes, and are 40 pixels high; if reading the scroll bar throws, the plain
        ' width is kept.
        tileWidth.Width = notesmanager.notesList.Width - 6
        Try
            If notesmanager.notesList.HScrollBarVisible = True Then
                tileWidth.Width = notesmanager.notesList.Width - notesmanager.notesList.VScrollBar.Width - 6
            End If
        Catch
        End Try
        tileWidth.Height = 40


        notesmanager.notesList.TileSize = tileWidth



    End Sub

    ''' <summary>
    ''' Builds a two-line tile: the main text in notesmanager.groupStyle, a second cell holding
    ''' subText in subItemStyle, the given image, and path in Tag.
    ''' </summary>
    Public Function CreateChildNode(ByVal nodeText As String, ByVal subText As String, ByVal image As Image, ByVal subItemStyle As DevComponents.DotNetBar.ElementStyle, ByVal path As String) As DevComponents.AdvTree.Node
        'Create new node
        Dim node As DevComponents.AdvTree.Node
        node = New DevComponents.AdvTree.Node(nodeText, notesmanager.groupStyle)
        node.Tag = path
        node.Image = image
        node.Cells.Add(New DevComponents.AdvTree.Cell(subText, subItemStyle))

        Return node
    End Function

    ''' <summary>
    ''' Returns the title box text of the open editor. The three control checks run in order and a
    ''' later match overwrites an earlier one; with no editor open it returns Nothing, and a title
    ''' equal to "Notes Manager" is returned as an empty string.
    ''' </summary>
    Public Function pageTitle()
        Dim ReturnValue As String = Nothing
        'get the title for the selected note/tasklist/list

        'get the selected user control and use title from there
        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewDocument")) = False Then
            Dim ctl As ctlNewDocument = notesmanager.ControlContainer.Controls("ctlNewDocument")
            ReturnValue = ctl.TextBox1.Text
        End If


        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewTaskList")) = False Then
            Dim ctl As ctlNewTaskList = notesmanager.ControlContainer.Controls("ctlNewTaskList")
            ReturnValue = ctl.TextBox1.Text
        End If

        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewList")) = False Then
            Dim ctl As ctlNewList = notesmanager.ControlContainer.Controls("ctlNewList")
            ReturnValue = ctl.TextBox1.Text
        End If
        If ReturnValue = "Notes Manager" Then
            ReturnValue = ""
        End If

        Return ReturnValue
    End Function


    ''' <summary>
    ''' Saves and disposes whichever editor controls are open, disposes the read-only page without
    ''' saving, then relists the tiles of the selected folder and returns True. If an editor's
    ''' saveNote returns False it returns False at once and that editor stays open, so callers can
    ''' abandon their action. With nosave True the first editor found is disposed unsaved and False
    ''' is returned immediately, skipping the remaining checks and the tile refresh.
    ''' </summary>
    Function closeExistingNote(Optional ByVal nosave As Boolean = False)
        Dim retValue As UserControl = Nothing

        'get the selected user control and use title from there
        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewDocument")) = False Then
            Dim ctl As ctlNewDocument = notesmanager.ControlContainer.Controls("ctlNewDocument")
            If nosave = True Then
                notesmanager.ControlContainer.Controls("ctlNewDocument").Dispose()
                Return False
            End If
            If (ctl.saveNote() = False) Then
                Return False
            Else
                notesmanager.ControlContainer.Controls("ctlNewDocument").Dispose()
            End If
        End If


        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewTaskList")) = False Then
            Dim ctl As ctlNewTaskList = notesmanager.ControlContainer.Controls("ctlNewTaskList")
            If nosave = True Then
                notesmanager.ControlContainer.Controls("ctlNewTaskList").Dispose()
                Return False
            End If
            If (ctl.saveNote() = False) Then
                Return False
            Else
                notesmanager.ControlContainer.Controls("ctlNewTaskList").Dispose()
            End If
        End If
        If IsNothing(notesmanager.ControlContainer.Controls("ctlReadOnly")) = False Then
            Dim ctl As ctlReadOnly = notesmanager.ControlContainer.Controls("ctlReadOnly")
            notesmanager.ControlContainer.Controls("ctlReadOnly").Dispose()
        End If

        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewList")) = False Then
            Dim ctl As ctlNewList = notesmanager.ControlContainer.Controls("ctlNewList")
            If nosave = True Then
                notesmanager.ControlContainer.Controls("ctlNewList").Dispose()
                Return False
            End If
            If (ctl.saveNote() = False) Then
                Return False
            Else
                notesmanager.ControlContainer.Controls("ctlNewList").Dispose()
            End If
        End If
        'if there is a tree node selected then update the folder tile listing
        If IsNothing(notesmanager.TreeViewNotes.SelectedNode) = False Then
            ' Name is the full path for subfolder nodes; the root's Name is empty, so
            ' createTilesView returns without relisting when the root is selected.
            createTilesView(notesmanager.TreeViewNotes.SelectedNode.Name)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the open editor control, checking document, task list and list in that order with
    ''' the last match winning, or Nothing when only the read-only page or nothing is shown.
    ''' </summary>
    Function getNoteControl()
        Dim ReturnValue As UserControl = Nothing

        'get the selected user control and use title from there
        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewDocument")) = False Then
            Dim ctl As UserControl = notesmanager.ControlContainer.Controls("ctlNewDocument")
            ReturnValue = ctl
        End If
        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewTaskList")) = False Then
            Dim ctl As UserControl = notesmanager.ControlContainer.Controls("ctlNewTaskList")
            ReturnValue = ctl
        End If
        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewList")) = False Then
            Dim ctl As UserControl = notesmanager.ControlContainer.Controls("ctlNewList")
            ReturnValue = ctl
        End If
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Closes any open note, hides and disables the editing menu items, and docks a new read-only
    ''' control into the editor area. The result of closeExistingNote is not checked, so if a save
    ''' is refused the editor stays and the read-only page is placed in front of it.
    ''' </summary>
    Public Sub loadDefaultpage()
        closeExistingNote()
        'load some instructions users control containing text instead
        Dim ctl As ctlReadOnly = New ctlReadOnly
        notesmanager.CutToolStripMenuItem.Enabled = False
        notesmanager.CutToolStripMenuItem.Visible = False
        notesmanager.CopyToolStripMenuItem.Enabled = False
        notesmanager.CopyToolStripMenuItem.Visible = False
        notesmanager.PasteToolStripMenuItem.Enabled = False
        notesmanager.PasteToolStripMenuItem.Visible = False
        notesmanager.UndoToolStripMenuItem.Enabled = False
        notesmanager.UndoToolStripMenuItem.Visible = False
        notesmanager.RedoToolStripMenuItem.Enabled = False
        notesmanager.RedoToolStripMenuItem.Visible = False
        notesmanager.SelectAllToolStripMenuItem.Enabled = False
        notesmanager.ToolStripMenuItem3.Enabled = False
        notesmanager.ToolStripMenuItem3.Visible = False
        notesmanager.ToolStripMenuItem2.Enabled = False
        notesmanager.ToolStripMenuItem2.Visible = False
        notesmanager.ViewToolStripMenuItem.Enabled = False
        ' The control is parented before it is brought to front and docked, so both act within the
        ' container.
        ctl.Parent = notesmanager.ControlContainer
        ctl.Update()
        ctl.BringToFront()
        ctl.Dock = DockStyle.Fill
        quitNotOK = False
    End Sub

    ''' <summary>
    ''' Opens a note file in the main editor area: notepath is the full file path and noteName the
    ''' file name without extension. The extension picks the control, and only documents (.anf)
    ''' enable the cut, copy, paste, undo, redo and related menu items. An unknown extension loads
    ''' nothing, but the attachment panel is still refreshed.
    ''' </summary>
    Public Sub openNote(ByVal noteName As String, ByVal notepath As String)
        '1. which note to open is in selected listitems tag as a fullpath to note bee selected
        'close any open notes 

        closeExistingNote()


        'get control to open from filextension
        'create and open and load note
        If notepath.EndsWith(".anf") = True Then
            Dim newNote As ctlNewDocument = New ctlNewDocument

            Dim slashLoc As Integer
            Dim newNotePath As String
            slashLoc = notepath.LastIndexOf(noteName) - 1
            newNotePath = notepath.Substring(0, slashLoc)
            newNote.noteFilePath = newNotePath
            newNote.TextBox1.Text = noteName
            newNote.noteFile = noteName

            'update the toolbar based on document type
            notesmanager.CutToolStripMenuItem.Enabled = True
            notesmanager.CutToolStripMenuItem.Visible = True
            notesmanager.CopyToolStripMenuItem.Enabled = True
            notesmanager.CopyToolStripMenuItem.Visible = True
            notesmanager.PasteToolStripMenuItem.Enabled = True
            notesmanager.PasteToolStripMenuItem.Visible = True
            notesmanager.UndoToolStripMenuItem.Enabled = True
            notesmanager.UndoToolStripMenuItem.Visible = True
            notesmanager.RedoToolStripMenuItem.Enabled = True
            notesmanager.RedoToolStripMenuItem.Visible = True
            notesmanager.SelectAllToolStripMenuItem.Enabled = True
            notesmanager.ToolStripMenuItem3.Enabled = True
            notesmanager.ToolStripMenuItem3.Visible = True
            notesmanager.ToolStripMenuItem2.Enabled = True
            notesmanager.ToolStripMenuItem2.Visible = True
            notesmanager.ViewToolStripMenuItem.Enabled = True

            newNote.Parent = notesmanager.ControlContainer
            newNote.BringToFront()
            newNote.Dock = DockStyle.Fill

            'load the notes content into user control
            Dim loadOK As Object
            loadOK = newNote.loadNote
            newNote.TextControl1.Focus()
            newNote.TextBox1.SelectionStart = 0
            newNote.editorFonts.SelectionStart = 0

            If loadOK = False Then
                'do not save the note so leave it unloaded
                'show a message to say the note could not be loaded or loadfailed and created an empty one
            End If
        ElseIf notepath.EndsWith(".ant") = True Then
            Dim newTaskList As ctlNewTaskList = New ctlNewTaskList()
            Dim slashLoc As Integer
            Dim newNotePath As String

            slashLoc = notepath.LastIndexOf(noteName) - 1
            newNotePath = notepath.Substring(0, slashLoc)
            newTaskList.noteFilePath = newNotePath
            newTaskList.TextBox1.Text = noteName
            newTaskList.noteFile = noteName
            notesmanager.CutToolStripMenuItem.Enabled = False
            notesmanager.CutToolStripMenuItem.Visible = False
            notesmanager.CopyToolStripMenuItem.Enabled = False
            notesmanager.CopyToolStripMenuItem.Visible = False
            notesmanager.PasteToolStripMenuItem.Enabled = False
            notesmanager.PasteToolStripMenuItem.Visible = False
            notesmanager.UndoToolStripMenuItem.Enabled = False
            notesmanager.UndoToolStripMenuItem.Visible = False
            notesmanager.RedoToolStripMenuItem.Enabled = False
            notesmanager.RedoToolStripMenuItem.Visible = False
            notesmanager.SelectAllToolStripMenuItem.Enabled = False
            notesmanager.ToolStripMenuItem3.Enabled = False
            notesmanager.ToolStripMenuItem3.Visible = False
            notesmanager.ToolStripMenuItem2.Enabled = False
            notesmanager.ToolStripMenuItem2.Visible = False
            notesmanager.ViewToolStripMenuItem.Enabled = False
            newTaskList.Parent = notesmanager.ControlContainer
            newTaskList.BringToFront()
            newTaskList.Dock = DockStyle.Fill
            Dim loadOK As Object
            loadOK = newTaskList.loadNote
            If loadOK = False Then
                'handle load fail
            End If
        ElseIf notepath.EndsWith(".anl") = True Then
            Dim newList As ctlNewList = New ctlNewList
            Dim slashLoc As Integer
            Dim newNotePath As String
            slashLoc = notepath.LastIndexOf(noteName) - 1
            newNotePath = notepath.Substring(0, slashLoc)
            newList.noteFilePath = newNotePath
            newList.TextBox1.Text = noteName
            newList.noteFile = noteName
            notesmanager.CutToolStripMenuItem.Enabled = False
            notesmanager.CutToolStripMenuItem.Visible = False
            notesmanager.CopyToolStripMenuItem.Enabled = False
            notesmanager.CopyToolStripMenuItem.Visible = False
            notesmanager.PasteToolStripMenuItem.Enabled = False
            notesmanager.PasteToolStripMenuItem.Visible = False
            notesmanager.UndoToolStripMenuItem.Enabled = False
            notesmanager.UndoToolStripMenuItem.Visible = False
            notesmanager.RedoToolStripMenuItem.Enabled = False
            notesmanager.RedoToolStripMenuItem.Visible = False
            notesmanager.SelectAllToolStripMenuItem.Enabled = False
            notesmanager.ToolStripMenuItem3.Enabled = False
            notesmanager.ToolStripMenuItem3.Visible = False
            notesmanager.ToolStripMenuItem2.Enabled = False
            notesmanager.ToolStripMenuItem2.Visible = False
            notesmanager.ViewToolStripMenuItem.Enabled = False
            newList.Parent = notesmanager.ControlContainer
            newList.BringToFront()
            newList.Dock = DockStyle.Fill
            Dim loadOK As Object
            loadOK = newList.loadNote
            If loadOK = False Then
                'handle load fail
            End If
        Else
            'unknown note type not loaded
        End If
        'look if any attachments exist for this note and update the view
        updateAttachedFiles()

    End Sub

    ''' <summary>
    ''' Opens a note in its own newWindow form instead of the main editor area, using the same
    ''' folder and name split as openNote. The window is shown before loadNote runs, and neither the
    ''' main menu items nor the attachment panel are touched. closeExistingNote is not called, so
    ''' whatever is open in the main area stays open.
    ''' </summary>
    Public Sub openNoteWindow(ByVal noteName As String, ByVal notepath As String)
        'create a mdi window
        Dim view As newWindow = New newWindow()

        If notepath.EndsWith(".anf") = True Then
            Dim newNote As ctlNewDocument = New ctlNewDocument

            view.Controls.Add(newNote)
            newNote.Parent = view
            newNote.Dock = DockStyle.Fill

            Dim slashLoc As Integer
            Dim newNotePath As String
            slashLoc = notepath.LastIndexOf(noteName) - 1
            newNotePath = notepath.Substring(0, slashLoc)

            newNote.noteFilePath = newNotePath
            newNote.TextBox1.Text = noteName
            newNote.noteFile = noteName
            view.Show()

            'load the notes content into user control
            Dim loadOK As Object
            loadOK = newNote.loadNote
            newNote.TextControl1.Focus()
            newNote.TextBox1.SelectionStart = 0
            newNote.editorFonts.SelectionStart = 0

            If loadOK = False Then
                'do not save the note so leave it unloaded
                'show a message to say the note could not be loaded or loadfailed and created an empty one
            End If
        ElseIf notepath.EndsWith(".ant") = True Then
            Dim newTaskList As ctlNewTaskList = New ctlNewTaskList()
            view.Controls.Add(newTaskList)
            newTaskList.Parent = view
            newTaskList.Dock = DockStyle.Fill
            Dim slashLoc As Integer
            Dim newNotePath As String
            slashLoc = notepath.LastIndexOf(noteName) - 1
            newNotePath = notepath.Substring(0, slashLoc)
            newTaskList.noteFilePath = newNotePath
            newTaskList.TextBox1.Text = noteName
            newTaskList.noteFile = noteName
            view.Show()
            Dim loadOK As Object
            loadOK = newTaskList.loadNote
            If loadOK = False Then
                'handle load fail
            End If
        ElseIf notepath.EndsWith(".anl") = True Then
            Dim newList As ctlNewList = New ctlNewList
            view.Controls.Add(newList)
            newList.Parent = view
            newList.Dock = DockStyle.Fill
            Dim slashLoc As Integer
            Dim newNotePath As String
            slashLoc = notepath.LastIndexOf(noteName) - 1
            newNotePath = notepath.Substring(0, slashLoc)
            newList.noteFilePath = newNotePath
            newList.TextBox1.Text = noteName
            newList.noteFile = noteName

            view.Show()
            Dim loadOK As Object
            loadOK = newList.loadNote
            If loadOK = False Then
                'handle load fail
            End If
        Else
            'unknown note type not loaded
        End If
    End Sub


    ''' <summary>
    ''' Creates a document in the selected folder. The temp fields are set before NameTheNote is
    ''' shown and tempNoteTitle is read back afterwards. After a non-empty title and a successful
    ''' close of the current note, an editor is docked, a placeholder "New Note" tile marked
    ''' "Unsaved" is added, and saveNote writes the first version.
    ''' </summary>
    Public Sub newNote()
        'create a new note in  selected treenode, default name is New Note added at bottom of current list

        Dim tpath As String = ""
        If IsNothing(notesmanager.TreeViewNotes.SelectedNode) = True Then
            MessageBox.Show("Select a folder first")
            Exit Sub
        End If
        tpath = notesmanager.TreeViewNotes.SelectedNode.Tag
        tempNoteType = ".anf"
        tempNotePath = tpath
        tempNoteTitle = ""
        NameTheNote.ShowDialog()

        If tempNoteTitle = "" Then
            'cancel
            Exit Sub
        End If
        ' The name is asked for before the current note is closed, so cancelling leaves the open
        ' note untouched.
        If closeExistingNote() = False Then
            Exit Sub
        End If
        Dim newNote As ctlNewDocument = New ctlNewDocument
        newNote.Dock = DockStyle.Fill
        newNote.noteFilePath = tpath
        newNote.TextBox1.Text = tempNoteTitle
        newNote.TextControl1.Focus()

        newNote.Dock = DockStyle.Fill
        newNote.Parent = notesmanager.ControlContainer
        newNote.BringToFront()

        'add to the tile list
        With notesmanager.notesList
            ' The tile's Tag is the folder path, not a file path, since the note is named but not
            ' yet saved at this point.
            .Nodes.Add(CreateChildNode("New Note", "Unsaved", notesmanager.ImageList1.Images("001-doc.png"), notesmanager.subItemStyle, tpath))

        End With


        ' save the note will add the content on first save
        newNote.saveNote()

    End Sub

    ''' <summary>
    ''' Same sequence as newNote for a list, with a second dialog, newListLayout, between docking
    ''' the editor and adding the tile.
    ''' </summary>
    Public Sub newList()
        'Create a new list, add list after current selected listitem, then open this for editing
        Dim tpath As String = ""
        If IsNothing(notesmanager.TreeViewNotes.SelectedNode) = True Then
            MessageBox.Show("Select a folder first")
            Exit Sub
        End If
        tpath = notesmanager.TreeViewNotes.SelectedNode.Tag
        tempNoteType = ".anl"
        tempNotePath = tpath
        tempNoteTitle = ""
        NameTheNote.ShowDialog()

        If tempNoteTitle = "" Then
            'cancel
            Exit Sub
        End If
        If closeExistingNote() = False Then
            Exit Sub
        End If

        Dim newList As ctlNewList = New ctlNewList
        newList.Dock = DockStyle.Fill
        newList.noteFilePath = tpath
        newList.TextBox1.Text = tempNoteTitle

        newList.Dock = DockStyle.Fill
        newList.Parent = notesmanager.ControlContainer
        newList.BringToFront()


        ' Cleared first so a dialog closed without setting it counts as a refusal.
        oktocreate = False
        newListLayout.ShowDialog()
        ' When the layout dialog leaves oktocreate False, the unsaved list is dropped: no file and
        ' no tile are made.
        If oktocreate = False Then
            newList.Dispose()
            Exit Sub
        End If
        With notesmanager.notesList
            .Nodes.Add(CreateChildNode("New List", "Unsaved", notesmanager.ImageList1.Images("730-list.png"), notesmanager.subItemStyle, tpath))

        End With

        newList.saveNote()

    End Sub

    ''' <summary>
    ''' Removes the icon of the selected folder, which then shows the default folder icon.
    ''' </summary>
    Public Sub removeFolderIcon()
        Dim noteFolder As String = ""
        Dim noteIcon As String
        'set note folderIcon

        If IsNothing(notesmanager.TreeViewNotes.SelectedNode) = True Then
            'no folder selected do nothing
            Exit Sub
        End If
        noteFolder = notesmanager.TreeViewNotes.SelectedNode.Tag
        noteIcon = noteFolder & IO.Path.DirectorySeparatorChar & "notesfolder.ico"
        ' Attributes are reset first, which clears any read-only flag that would make File.Delete
        ' fail; the rebuild then shows the folder without its custom icon.
        If File.Exists(noteIcon) = True Then
            Dim att As FileAttributes = FileAttributes.Normal Or FileAttributes.Hidden
            File.SetAttributes(noteIcon, att)
            File.Delete(noteIcon)
        End If
        createNoteBookTree()
    End Sub

    ''' <summary>
    ''' Copies the icon named fname from the application's resources folder into the selected folder
    ''' as the hidden file notesfolder.ico, which LoadDir picks up as that folder's icon on the
    ''' rebuild at the end.
    ''' </summary>
    Public Sub setFolderIcon(ByVal fname As String)
        Dim fSource As String
        Dim noteFolder As String = ""
        Dim fTarget As String
        'set note folderIcon

        If IsNothing(notesmanager.TreeViewNotes.SelectedNode) = True Then
            'no folder selected do nothing
            Exit Sub
        End If
        noteFolder = notesmanager.TreeViewNotes.SelectedNode.Tag 'full path to note folder

        fTarget = "notesfolder.ico"
        'need a target file in folder to call it
        If File.Exists(noteFolder + IO.Path.DirectorySeparatorChar & "notesfolder.ico") = True Then
            ' The existing icon is deleted before the copy, so the copy writes a new file instead
            ' of overwriting the old hidden one.
            File.Delete(noteFolder + IO.Path.DirectorySeparatorChar & "notesfolder.ico")
            fTarget = "notesfolder.ico"
        End If

        fSource = notesmanager.apppath & IO.Path.DirectorySeparatorChar & "resources" & IO.Path.DirectorySeparatorChar & fname 'path of icon in this app dir
        FileIO.FileSystem.CopyFile(fSource, noteFolder & IO.Path.DirectorySeparatorChar & fTarget, True)
        Dim att As FileAttributes = FileAttributes.Hidden

        Dim iconFile As String = noteFolder & IO.Path.DirectorySeparatorChar & fTarget ' name of file which should be hidden

        ' Marked hidden; removeFolderIcon resets the attributes before deleting it.
        File.SetAttributes(iconFile, att)

        'now rebuild the icon directory listing
        createNoteBookTree()


    End Sub
    ''' <summary>
    ''' Same as setFolderIcon, but fname is the full path of any icon file rather than a name under
    ''' resources.
    ''' </summary>
    Public Sub setCustomFolderIcon(ByVal fname As String)
        Dim fSource As String
        Dim noteFolder As String = ""
        Dim fTarget As String
        'set note folderIcon

        If IsNothing(notesmanager.TreeViewNotes.SelectedNode) = True Then
            'no folder selected do nothing
            Exit Sub
        End If
        noteFolder = notesmanager.TreeViewNotes.SelectedNode.Tag 'full path to note folder

        fTarget = "notesfolder.ico"
        'need a target file in folder to call it
        If File.Exists(noteFolder + IO.Path.DirectorySeparatorChar & "notesfolder.ico") = True Then
            File.Delete(noteFolder + IO.Path.DirectorySeparatorChar & "notesfolder.ico")
            fTarget = "notesfolder.ico"
        End If

        fSource = fname
        FileIO.FileSystem.CopyFile(fSource, noteFolder & IO.Path.DirectorySeparatorChar & fTarget, True)
        Dim att As FileAttributes = FileAttributes.Hidden

        Dim iconFile As String = noteFolder & IO.Path.DirectorySeparatorChar & fTarget ' name of file which should be hidden

        File.SetAttributes(iconFile, att)

        'now rebuild the icon directory listing
        createNoteBookTree()


    End Sub

    ''' <summary>
    ''' Stores optValue under optName in the user's Settings registry key, creating the key chain
    ''' first; CreateSubKey on a key that already exists just opens it. Nothing is written while
    ''' loadOptions is running.
    ''' </summary>
    Public Sub saveoptions(ByVal optName, ByVal optValue)

        If loading = True Then
            Exit Sub
        End If
        Dim setting As Microsoft.Win32.RegistryKey


        ' Opened writable so the subkeys can be created beneath it.
        setting = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        setting.CreateSubKey("GarbeVo")
        setting.CreateSubKey("GarbeVo\NotesManager")
        setting.CreateSubKey("GarbeVo\NotesManager\Settings")

        setting = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\GarbeVo\NotesManager\Settings", True)
        ' Every value is stored as a string through CStr; loadOptions converts it back according
        ' to the control type.
        setting.SetValue(optName, CStr(optValue))

        setting.Close()
    End Sub

    ''' <summary>
    ''' Copies every value under the Settings key into the Preferences control of the same name.
    ''' Check boxes take the string as a Boolean, colour pickers as an ARGB integer ("-16777216" is
    ''' opaque black), and other controls as text. With no Settings key it returns at once, leaving
    ''' the controls as they are and skipping the default font fallback below.
    ''' </summary>
    Public Sub loadOptions()
        Dim value As String = ""
        ' Set for the whole load so saveoptions ignores any calls made while the controls change.
        loading = True
        Dim options As Microsoft.Win32.RegistryKey
        options = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\GarbeVo\NotesManager\Settings")
        If IsNothing(options) = True Then
            loading = False
            Exit Sub
        End If

        For Each setting In options.GetValueNames
            value = options.GetValue(setting)

            ' Only direct children of each tab are searched, so a control inside a nested panel is
            ' not filled.
            For Each sTab In Preferences.SuperTabControl1.Controls
                For Each item In sTab.Controls 'basetabcontrolpanel
                    If item.name = setting Then
                        If TypeOf item Is CheckBox Then
                            ' Late binding turns the stored "True" or "False" back into the
                            ' Boolean.
                            item.checked = value
                        ElseIf TypeOf item Is DevComponents.DotNetBar.ColorPickerButton Then
                            item.selectedColor = Color.FromArgb(value)
                        ElseIf TypeOf item Is ComboBox Then
                            item.text = value
                        Else
                            item.text = value
                        End If


                    End If
                Next

            Next

        Next

        options.Close()
        'assign some settings that werent loaded
        If Preferences.cbodefaultFont.Text = "" Then
            ' With no default font stored, Calibri is tried; the Font constructor substitutes
            ' another family when Calibri is not installed, which shows as a different Name, and
            ' Arial is used instead.
            Dim fontsp As System.Drawing.Font = New Font("Calibri", 14, FontStyle.Regular, GraphicsUnit.Point)
            If fontsp.Name <> "Calibri" Then
                Preferences.cbodefaultFont.Text = "Arial"
            Else
                Preferences.cbodefaultFont.Text = "Calibri"
            End If
        End If

        loading = False
    End Sub
    ''' <summary>
    ''' Saves each open editor without closing it; the save results are ignored and the read-only
    ''' page is left alone.
    ''' </summary>
    Public Sub saveAllnotes()
        Dim i As Integer = 0

        Dim ctl As ctlNewDocument = Nothing

        'get the selected user control and use title from there
        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewDocument")) = False Then
            Dim ct As ctlNewDocument = notesmanager.ControlContainer.Controls("ctlNewDocument")
            ct.saveNote()
        End If


        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewTaskList")) = False Then
            Dim ct As ctlNewTaskList = notesmanager.ControlContainer.Controls("ctlNewTaskList")
            ct.saveNote()
        End If

        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewList")) = False Then
            Dim ct As ctlNewList = notesmanager.ControlContainer.Controls("ctlNewList")
            ct.saveNote()
        End If

    End Sub


    ''' <summary>
    ''' Same as newNote for a task list; here the editor is docked before noteFilePath and the title
    ''' are set, then a "New Tasklist" tile is added and saveNote writes the first version.
    ''' </summary>
    Public Sub newTaskList()
        'add new tasklist into treeview selected item
        'create a list
        'connect to treeview
        'add edit control to tree under selected node
        Dim tpath As String = ""
        If IsNothing(notesmanager.TreeViewNotes.SelectedNode) = True Then
            MessageBox.Show("Select a folder first")
            Exit Sub
        End If
        tpath = notesmanager.TreeViewNotes.SelectedNode.Tag
        tempNoteType = ".ant"
        tempNotePath = tpath
        tempNoteTitle = ""
        NameTheNote.ShowDialog()

        If tempNoteTitle = "" Then
            'cancel
            Exit Sub
        End If

        If closeExistingNote() = False Then
            Exit Sub
        End If



        Dim newtaskList As ctlNewTaskList = New ctlNewTaskList

        newtaskList.Dock = DockStyle.Fill
        newtaskList.Parent = notesmanager.ControlContainer
        newtaskList.BringToFront()
        newtaskList.noteFilePath = tpath
        newtaskList.TextBox1.Text = tempNoteTitle


        With notesmanager.notesList
            .Nodes.Add(CreateChildNode("New Tasklist", "Unsaved", notesmanager.ImageList1.Images("721-task_new.png"), notesmanager.subItemStyle, tpath))

        End With
        'create the first element for new tasklist
        newtaskList.saveNote()
    End Sub

    ''' <summary>
    ''' Saves the docking layout to ui_layout.dnb and the window's left, top, width and height, one
    ''' per line in that order, to ui_layout.cfg in the application data folder. A minimized window
    ''' is skipped so its placeholder position does not overwrite the last real layout.
    ''' </summary>
    Public Sub saveLayout()
        Dim file2 As System.IO.StreamWriter
        'if app is minimised then do not record these values as leftx, left, width and height should remain the same after restore
        'if app is maximised then save this value as true and resize on open based on this transition
        'if app is in default state again save its left, top, width and height
        If notesmanager.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If
        notesmanager.DotNetBarManager1.SaveDefinition(notesmanager.appDataPath & IO.Path.DirectorySeparatorChar & "ui_layout.dnb")
        file2 = New System.IO.StreamWriter(notesmanager.appDataPath & IO.Path.DirectorySeparatorChar & "ui_layout.cfg")
        file2.WriteLine(notesmanager.Left)
        file2.WriteLine(notesmanager.Top)
        file2.WriteLine(notesmanager.Width)
        file2.WriteLine(notesmanager.Height)
        file2.Close()
    End Sub


    ''' <summary>
    ''' Zips the notes folder and the book file to path, using the book password for the entries.
    ''' The folder goes in under its own name and the book file at the top level, which is the
    ''' layout restoreBackupFile checks for and extracts into the folder's parent. Any failure shows
    ''' one message; on success a confirmation appears when notify is True and the Backup form is
    ''' closed.
    ''' </summary>
    Public Sub createBackup(ByVal path As String, Optional ByVal notify As Boolean = True)
        'create zip file with all contents in backups folder

        Try
            Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile()
                'assign encryption password
                zip.Password = noteBookPassword
                ' The folder's entry path is its last segment with the leading separator, "\Book"
                ' for D:\Notes\Book. The password is set before the Add calls because DotNetZip
                ' applies the password in effect when each entry is added.
                zip.AddDirectory(notebookPath, notebookPath.Substring(notebookPath.LastIndexOf(IO.Path.DirectorySeparatorChar)))
                zip.Password = noteBookPassword
                zip.AddFile(noteBookFullPath, "")
                ' save the Zip file
                zip.Save(path)

            End Using
            If notify = True Then
                MessageBox.Show("Backup created successfully.")
            End If
            Backup.Close()
        Catch
            MessageBox.Show("Backup failed, please verify backup location.")
        End Try

    End Sub


    ''' <summary>
    ''' Replaces the open notebook with a backup made by createBackup. The current folder and book
    ''' file are set aside with an _old suffix, and the zip is checked for an entry named like the
    ''' book file. Everything is then extracted into the folder's parent, the book is reloaded with
    ''' thisPassword, and the _old copies are deleted. A zip without that entry, or any error while
    ''' reading or extracting such as a wrong password, puts the old state back when it was set
    ''' aside.
    ''' </summary>
    Public Sub restoreBackupFile(ByVal path As String, ByVal thisPassword As String)
        'create backup of the current book incase something goes wrong during restore 
        Dim movedToOld As Boolean = False
        Try
            ' The current folder and book file are renamed with an _old suffix before extracting;
            ' a failure of either move is ignored and the restore still goes ahead. A refused
            ' restore moves them back only when both moves were made here.
            Directory.Move(notebookPath, notebookPath & "_old")
            File.Move(noteBookFullPath, noteBookFullPath & "_old")
            movedToOld = True
        Catch

        End Try


        Try
            ' The password is set before the entries are read, so extraction can decrypt them; a
            ' wrong one surfaces as an exception caught by the outer Catch.
            Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(path)
                zip.Password = thisPassword
                Dim bookFileIsCorrect As Boolean = False
                ' The book file sits at the top level of the zip, so its entry name is just the
                ' file name: a book at D:\Notes\MyBook must have an entry named "MyBook".
                For Each e In zip
                    'check current book file exists in this backup for restoration, if it does not, adnd return
                    If e.FileName = noteBookFullPath.Substring(noteBookFullPath.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) Then
                        bookFileIsCorrect = True
                    End If
                Next
                If bookFileIsCorrect = False Then
                    zip.Dispose()

                    putBackOldState(movedToOld)
                    MessageBox.Show("The selected backup file is not for the currently open notebook and cannot be restored here. Please consult userguide for manual recovery steps.")
                    Exit Sub

                End If
                ' Extracting into the parent of notebookPath puts the "\Book" folder entry back at
                ' notebookPath and writes the book file into that parent, overwriting anything
                ' already there.
                zip.ExtractAll(notebookPath.Substring(0, notebookPath.LastIndexOf(IO.Path.DirectorySeparatorChar)), Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)

            End Using
            ' The password is set before reloading, and useRemembered False keeps the stored
            ' password from replacing it.
            noteBookPassword = thisPassword
            loadNotebook(noteBookFullPath, False)
            createNoteBookTree()
            'clear tile area
            notesmanager.notesList.Nodes.Clear()
            'remove the old directory and book file
            Try
                ' The _old copies are removed only after the restored book has loaded; if deleting
                ' them fails they are left for manual cleanup and the form still closes.
                Directory.Delete(notebookPath & "_old", True)
                File.Delete(noteBookFullPath & "_old")
            Catch
                MessageBox.Show("Restoration successful, but couldn't delete previous state. You can delete these manually by looking in your notebook save path for the file and folders ending in _old")
                restoreBackup.Close()
                Exit Sub
            End Try
            MessageBox.Show("Notebook restoration successful.")
            restoreBackup.Close()

        Catch
            putBackOldState(movedToOld)
            MessageBox.Show("Notebook restoration failed. Password may be incorrect.")
        End Try
    End Sub

    ''' <summary>
    ''' After a refused restore, moves the folder and book file renamed with _old back in place of
    ''' whatever the extraction had written.
    ''' </summary>
    Private Sub putBackOldState(ByVal movedToOld As Boolean)
        If movedToOld = False Then
            Exit Sub
        End If
        ' The extracted folder may be partial or absent, hence the existence check; File.Delete
        ' does not fail when the book file is missing.
        If Directory.Exists(notebookPath) Then
            Directory.Delete(notebookPath, True)
        End If
        File.Delete(noteBookFullPath)
        Directory.Move(notebookPath & "_old", notebookPath)
        File.Move(noteBookFullPath & "_old", noteBookFullPath)
    End Sub

    ''' <summary>
    ''' Returns the text exactly as given.
    ''' </summary>
    Public Function SimpleCrypt(ByVal Text As String) As String
        Return Text
    End Function

    ''' <summary>
    ''' Copies a file chosen in the open dialog into the open note's folder, prefixing its name with
    ''' the note title and a hyphen: "map.pdf" on note "Trip" becomes "Trip-map.pdf", replacing any
    ''' file of that name. It returns early when no editor is open or the title or folder is empty,
    ''' and refreshes the attachment panel after copying.
    ''' </summary>
    Public Sub attachFileToNote()
        'open file dialog and allow single selection
        'the attachment is copied into the note folder named after the note: Note Name-attachmentname.extension
        If IsNothing(getNoteControl) = True Then
            'if note doesnt exist
            Exit Sub
        End If
        Dim noteName As String = ""
        Dim notePath As String = ""
        Dim ctl As ctlNewDocument
        Dim ctl2 As ctlNewList
        Dim ctl3 As ctlNewTaskList
        'get the selected user control and use title from there
        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewDocument")) = False Then
            ' As in pageTitle, a later control match overwrites an earlier one.
            ctl = notesmanager.ControlContainer.Controls("ctlNewDocument")
            noteName = ctl.TextBox1.Text
            notePath = ctl.noteFilePath
        End If


        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewTaskList")) = False Then
            ctl3 = notesmanager.ControlContainer.Controls("ctlNewTaskList")
            noteName = ctl3.TextBox1.Text
            notePath = ctl3.noteFilePath
        End If

        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewList")) = False Then
            ctl2 = notesmanager.ControlContainer.Controls("ctlNewList")
            noteName = ctl2.TextBox1.Text
            notePath = ctl2.noteFilePath
        End If


        If noteName = "" Or notePath = "" Then
            'something went wrong;
            Exit Sub
        End If
        Dim res As DialogResult
        res = notesmanager.OpenFileDialog2.ShowDialog
        If res = Windows.Forms.DialogResult.OK Then
            Dim fPath As String = notesmanager.OpenFileDialog2.FileName
            Dim fname As String = fPath.Substring(fPath.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
            'also SET the filename to include note name notename - attachmentname.extension
            fname = noteName & "-" & fname

            File.Copy(fPath, notePath & IO.Path.DirectorySeparatorChar & fname, True)

            'if file saved into folder path then add entry to coombo box on note control
            updateAttachedFiles()
        End If

    End Sub

    ''' <summary>
    ''' Lists the open note's attachments, the files in its folder named with its title and a
    ''' hyphen, in the editor's attachment panel, collapsing the panel when there are none. Unlike
    ''' the other methods here the checks form an ElseIf chain, so only the first editor found, in
    ''' the order document, task list, list, is updated.
    ''' </summary>
    Public Sub updateAttachedFiles()
        If IsNothing(getNoteControl) = True Then
            'if note doesnt exist
            Exit Sub
        End If
        Dim noteName As String = ""
        Dim notePath As String = ""
        'count all attached files, if > 0 then show panel else hide it

        Dim ctl As ctlNewDocument
        Dim ctl2 As ctlNewList
        Dim ctl3 As ctlNewTaskList
        If IsNothing(notesmanager.ControlContainer.Controls("ctlNewDocument")) = False Then
            ctl = notesmanager.ControlContainer.Controls("ctlNewDocument")
            noteName = ctl.TextBox1.Text
            notePath = ctl.noteFilePath

            Dim filecount As Integer
            ' The pattern "Trip-*" matches every file whose name starts with the note title and a
            ' hyphen, whatever its extension.
            filecount = Directory.GetFiles(notePath, noteName & "-*").Length
            If filecount <> 0 Then
                ctl.SplitContainer1.Panel2Collapsed = False
                ctl.SplitContainer1.Panel2MinSize = 100
                ' When shown, the panel keeps at least 100 pixels and the splitter sits 150 pixels
                ' less than the main window's height.
                ctl.SplitContainer1.SplitterDistance = notesmanager.Height - 150
            Else
                ctl.SplitContainer1.Panel2Collapsed = True
                Exit Sub
            End If

            ctl.attachedFiles.Items.Clear()
            ctl.attachedFiles.LargeImageList = notesmanager.fileTypes

            Dim ftype As String = ""
            For Each fName As String In Directory.GetFiles(notePath, noteName & "-*")
                ' The text after the last dot picks the icon: "Trip-map.pdf" is listed as
                ' "map.pdf" with key "pdf.png" and its full path in Tag; if setting the key
                ' throws, "_blank.png" is used.
                ftype = fName.Substring(fName.LastIndexOf(".") + 1)

                Dim lvw As ListViewItem = ctl.attachedFiles.Items.Add(fName.Substring(fName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1).Replace(noteName & "-", ""))
                lvw.Tag = fName
                Try
                    lvw.ImageKey = ftype & ".png"
                Catch ex As Exception
                    lvw.ImageKey = "_blank.png"
                End Try
            Next


        ElseIf IsNothing(notesmanager.ControlContainer.Controls("ctlNewTaskList")) = False Then
            ' Same steps for an open task list.
            ctl3 = notesmanager.ControlContainer.Controls("ctlNewTaskList")
            noteName = ctl3.TextBox1.Text
            notePath = ctl3.noteFilePath

            Dim filecount As Integer
            filecount = Directory.GetFiles(notePath, noteName & "-*").Length
            If filecount <> 0 Then
                ctl3.SplitContainer1.Panel2Collapsed = False
                ctl3.SplitContainer1.Panel2MinSize = 100
                ctl3.SplitContainer1.SplitterDistance = notesmanager.Height - 150
            Else
                ctl3.SplitContainer1.Panel2Collapsed = True
                Exit Sub
            End If

            ctl3.attachedFiles.Items.Clear()
            ctl3.attachedFiles.LargeImageList = notesmanager.fileTypes

            Dim ftype As String = ""
            For Each fName As String In Directory.GetFiles(notePath, noteName & "-*")
                ftype = fName.Substring(fName.LastIndexOf(".") + 1)

                Dim lvw As ListViewItem = ctl3.attachedFiles.Items.Add(fName.Substring(fName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1).Replace(noteName & "-", ""))
                lvw.Tag = fName
                'check the imagekey exists 
                Try

                    lvw.ImageKey = ftype & ".png"
                Catch ex As Exception
                    lvw.ImageKey = "_blank.png"
                End Try
            Next


        ElseIf IsNothing(notesmanager.ControlContainer.Controls("ctlNewList")) = False Then

            ' Same steps for an open list.
            ctl2 = notesmanager.ControlContainer.Controls("ctlNewList")
            noteName = ctl2.TextBox1.Text
            notePath = ctl2.noteFilePath


            Dim filecount As Integer
            filecount = Directory.GetFiles(notePath, noteName & "-*").Length
            If filecount <> 0 Then
                ctl2.SplitContainer1.Panel2Collapsed = False
                ctl2.SplitContainer1.Panel2MinSize = 100
                ctl2.SplitContainer1.SplitterDistance = notesmanager.Height - 150
            Else
                ctl2.SplitContainer1.Panel2Collapsed = True
                Exit Sub
            End If

            ctl2.attachedFiles.Items.Clear()
            ctl2.attachedFiles.LargeImageList = notesmanager.fileTypes

            Dim ftype As String = ""
            For Each fName As String In Directory.GetFiles(notePath, noteName & "-*")
                ftype = fName.Substring(fName.LastIndexOf(".") + 1)

                Dim lvw As ListViewItem = ctl2.attachedFiles.Items.Add(fName.Substring(fName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1).Replace(noteName & "-", ""))
                lvw.Tag = fName
                Try
                    lvw.ImageKey = ftype & ".png"
                Catch ex As Exception
                    lvw.ImageKey = "_blank.png"
                End Try
            Next

        End If
    End Sub

    ''' <summary>
    ''' Builds a mailto URI and hands it to the system's default handler through Process.Start,
    ''' returning False only if that call throws.
    ''' </summary>
    Function OpenEmail(ByVal EmailAddress As String, Optional ByVal Subject As String = "", Optional ByVal Body As String = "") As Boolean

        Dim sMail As String

        OpenEmail = True    'assume success

        ' The prefix check ignores case, so an address already starting with "MailTo:" is not
        ' prefixed again.
        sMail = EmailAddress
        'check for mailto:. If not found, then add it to beginning of email address.
        If LCase(Left(sMail, 7)) <> "mailto:" Then sMail = "mailto:" & sMail

        If Subject <> "" Then sMail = sMail & "?subject=" & Uri.EscapeDataString(Subject)

        'add body text
        If Body <> "" Then
            ' The body follows "?" when there is no subject and "&" when there is one.
            sMail = sMail & IIf(Subject = "", "?", "&")
            ' Subject and body are percent-encoded, so "&", "#" or "%" in them stays text and a
            ' line break becomes %0D%0A.
            sMail = sMail & "body=" & Uri.EscapeDataString(Body)

        End If

        'execute the command
        Try
            Process.Start(sMail)
        Catch
            OpenEmail = False   'function failed
        End Try

    End Function

    ''' <summary>
    ''' Depth-first walk that selects the node whose Tag equals findTag and appends each expanded
    ''' node's path, with notebookPath removed, plus "{lf}" to treestate. Collapsed nodes are still
    ''' descended into, so an expanded folder under a collapsed one is recorded too.
    ''' </summary>
    Public Sub treeRecursive(ByVal n As TreeNode, ByVal findTag As String)
        Dim indNode As TreeNode

        If n.Tag = findTag Then
            notesmanager.TreeViewNotes.SelectedNode = n
        End If
        If n.IsExpanded = True Then
            treestate = treestate & Replace(n.Tag, notebookPath, "") & "{lf}"
        End If
        For Each indNode In n.Nodes
            treeRecursive(indNode, findTag)

        Next
    End Sub
    ''' <summary>
    ''' Resets treestate, then walks every top-level node of aTreeView through treeRecursive.
    ''' </summary>
    Public Sub CallRecursive(ByVal aTreeView As TreeView, ByVal findTag As String)
        Dim n As TreeNode
        treestate = ""
        For Each n In aTreeView.Nodes
            treeRecursive(n, findTag)
        Next n

    End Sub

    ''' <summary>
    ''' Captures the current expansion into treestate and re-selects the selected node by its Tag;
    ''' passing "" when nothing is selected matches no folder node, since each carries a path.
    ''' </summary>
    Public Sub saveTreeState()
        treestate = ""
        If IsNothing(notesmanager.TreeViewNotes.SelectedNode) = False Then
            CallRecursive(notesmanager.TreeViewNotes, notesmanager.TreeViewNotes.SelectedNode.Tag)
        Else
            CallRecursive(notesmanager.TreeViewNotes, "")
        End If
    End Sub

    ''' <summary>
    ''' Expands n when its relative path followed by "{lf}" occurs anywhere in treestate, then
    ''' recurses into every child whether or not n was expanded.
    ''' </summary>
    Public Sub treeRecursiveRestore(ByVal n As TreeNode)
        Dim indNode As TreeNode

        If InStr(treestate, Replace(n.Tag, notebookPath, "") & "{lf}") <> 0 Then
            n.Expand()
        End If
        For Each indNode In n.Nodes

            treeRecursiveRestore(indNode)


        Next
    End Sub


    ''' <summary>
    ''' Applies treestate to every top-level node of aTreeView and all their descendants.
    ''' </summary>
    Public Sub restoreTree(ByVal aTreeView As TreeView)
        Dim n As TreeNode

        For Each n In aTreeView.Nodes
            treeRecursiveRestore(n)

        Next n

    End Sub

End Module
