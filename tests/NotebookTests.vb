Imports Devv.Core.Crypto

''' <summary>Notebooks, passwords, folders, tiles, backup and restore.</summary>
Public Class NotebookTests

    ' ---- helpers ----

    Private Shared ReadOnly Property Tree As TreeView
        Get
            Return Main.TreeViewNotes
        End Get
    End Property

    ''' <summary>
    ''' Reaches the Preferences form through the project's My.Forms default instance, so options set
    ''' here are the ones later steps see, such as loadSettings in the reopen test.
    ''' </summary>
    Private Shared ReadOnly Property Prefs As Global.DalraNia.Preferences
        Get
            Return Global.DalraNia.My.MyProject.Forms.Preferences
        End Get
    End Property

    ''' <summary>Selects the folder's node as a click does; the handlers read SelectedNode.</summary>
    Private Shared Function SelectFolder(ByVal folder As String) As TreeNode
        ' FindNode looks the folder up by path across the whole tree. The assert stops the test
        ' here if no node matches, rather than letting a handler act on the previous selection.
        Dim n As TreeNode = FindNode(Tree.Nodes, folder)
        Assert.NotNull(n)
        Tree.SelectedNode = n
        ' The pause lets the selection handlers run before the caller clicks a menu item. The tile
        ' test and the close test rely on this, because they read notesList straight after
        ' selecting.
        Pump(50)
        Return n
    End Function

    Private Shared Sub AnswerPassword(ByVal password As String, Optional ByVal remember As Boolean = False)
        ' Queues an answer for the next visible notebook password form: it types the password,
        ' sets Remember and presses Open. Because it only queues, it must come before the open
        ' that raises the prompt. Two calls in a row answer two prompts in turn, as the
        ' wrong-then-right test does.
        Answer(Function(f) f.Visible AndAlso f.Name = "frmNoteBookPassword",
               Sub(f)
                   Field(f, "opennbPassword").Text = password
                   CType(Field(f, "chkRemember"), CheckBox).Checked = remember
                   FindButton(f, "Open").PerformClick()
               End Sub)
    End Sub

    ''' <summary>File > Open Note Book with the file dialog answered.</summary>
    Private Shared Sub OpenBook(ByVal bookFile As String)
        ' The file choice is queued before the menu click, because the open dialog appears during
        ' that click.
        ChooseFile(bookFile, "Open")
        Main.OpenNoteBookToolStripMenuItem.PerformClick()
        Pump()
    End Sub

    Private Shared Sub CloseBook()
        Main.CloseNoteBookToolStripMenuItem.PerformClick()
        Pump(50)
    End Sub

    Private Shared Sub ForgetPassword()
        ' Removes the remembered-password value from the current user's key. The False argument
        ' means a missing value raises no error, and the Nothing check skips a missing key. Tests
        ' that tick Remember call this in Finally, so later tests are asked for passwords again.
        Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\GarbeVo\NotesManager", True)
            If key IsNot Nothing Then key.DeleteValue("lastAccess", False)
        End Using
    End Sub

    ''' <summary>Right-click > Create new folder... in the folder, through its dialog.</summary>
    Private Shared Sub CreateFolder(ByVal parent As String, ByVal name As String)
        SelectFolder(parent)
        ' The dialog answer (type the name, press Create) is queued before the context-menu item
        ' that shows the dialog is clicked.
        Click("Create Folder", "Create", Sub(f) Field(f, "newFoldername").Text = name)
        Main.CreateNewFolderToolStripMenuItem.PerformClick()
        Pump(50)
    End Sub

    Private Shared Function ChildTexts(ByVal n As TreeNode) As String()
        ' Returns captions of direct children only. A folder caption may carry a note count, as in
        ' "P (3)".
        Return n.Nodes.Cast(Of TreeNode)().Select(Function(c) c.Text).ToArray()
    End Function

    Private Shared Function ZipEntry(ByVal zip As String, ByVal name As String, ByVal password As String) As String
        ' Reads one entry of a password-protected zip into memory and returns it as UTF-8 text. A
        ' wrong password makes ExtractWithPassword throw, which the backup test asserts.
        Using z = Ionic.Zip.ZipFile.Read(zip), ms As New MemoryStream()
            z(name).ExtractWithPassword(ms, password)
            Return Text.Encoding.UTF8.GetString(ms.ToArray())
        End Using
    End Function

    Private Shared Sub MakeBackup(ByVal zip As String)
        ' Queues two answers in order, before the menu click that shows them: the backup dialog
        ' with the target path, then the message reporting the result.
        Click("Backup Note Book", "Backup", Sub(f) Field(f, "nnbPath").Text = zip)
        Message()
        Main.BackupToolStripMenuItem.PerformClick()
        Pump(50)
    End Sub

    ''' <summary>File > Restore; a refused restore leaves its dialog open, which is then cancelled.</summary>
    Private Shared Sub Restore(ByVal zip As String, ByVal password As String, Optional ByVal refused As Boolean = False)
        ' Fills the zip path and password into the restore dialog. After a success the dialog
        ' closes once the message is answered. After a refusal it stays open, so a Cancel answer
        ' is queued third to let the menu click return.
        Click("Restore Backup", "Restore", Sub(f)
                                               Field(f, "nnbPath").Text = zip
                                               Field(f, "thisPassword").Text = password
                                           End Sub)
        Message()
        If refused Then Click("Restore Backup", "Cancel")
        Main.RestoreToolStripMenuItem.PerformClick()
        Pump(50)
    End Sub

    ' ---- new notebook ----

    <Fact>
    Public Sub NewNotebookWritesEncryptedBookAndOpensIt()
        OnUi(Sub()
                 StartApp()
                 ' NewNotebook returns the notebook folder path. The book file is that path with
                 ' ".anb" appended, as the reads below assume.
                 Dim nb As String = NewNotebook("Alpha", "a1")
                 Assert.True(Directory.Exists(nb))
                 Dim content As String = IO.File.ReadAllText(nb & ".anb")
                 ' The book must be ciphertext: it may not start with the plain header. Yet
                 ' decrypting it with the notebook password must give a record that opens with the
                 ' title field and the {!} separator.
                 Assert.False(content.StartsWith("title"))
                 Assert.StartsWith("title{!}Alpha{!}", Cipher.AESDecrypt(content, "a1"))
                 Assert.Equal("Alpha", Tree.Nodes(0).Text)
                 ' The root node's Tag holds the notebook folder path, which FindNode and later
                 ' lookups match against.
                 Assert.Equal(nb, CStr(Tree.Nodes(0).Tag))
                 ' Backup becomes available once a notebook is open; the close test checks that it
                 ' is disabled again afterwards.
                 Assert.True(Main.BackupToolStripMenuItem.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewNotebookRefusesMissingLocationPasswordMismatchAndTakenTitle()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Taken")
                 Dim location As String = Path.GetDirectoryName(nb)
                 ' fill builds one attempt's answer. The first password box always gets "x", and
                 ' p2 goes in the second, so passing "y" produces the mismatch case.
                 Dim fill = Function(title As String, where As String, p2 As String) _
                     New Action(Of Form)(Sub(f)
                                             Field(f, "nnbTitle").Text = title
                                             Field(f, "nnbPath").Text = where
                                             Field(f, "nnbPassword1").Text = "x"
                                             Field(f, "nnbPassword2").Text = p2
                                         End Sub)
                 Messages.Clear()
                 ' Three refused attempts, then Cancel. Each refusal shows a message and keeps the
                 ' same dialog open for the next answer. The attempts are a missing location,
                 ' mismatched passwords and a title already used in that location.
                 Click("Create New Note Book", "Create Note Book", fill("Fresh", Path.Combine(location, "missing"), "x"))
                 Message()
                 Click("Create New Note Book", "Create Note Book", fill("Fresh", location, "y"))
                 Message()
                 Click("Create New Note Book", "Create Note Book", fill("Taken", location, "x"))
                 Message()
                 Click("Create New Note Book", "Cancel")
                 Main.NewNoteBookToolStripMenuItem.PerformClick()
                 Pump(50)
                 ' The three messages arrive in attempt order, and no folder was created for the
                 ' fresh title.
                 Assert.Equal(3, Messages.Count)
                 Assert.Contains("does not exist", Messages(0))
                 Assert.Contains("do not match", Messages(1))
                 Assert.Contains("already exists", Messages(2))
                 Assert.False(Directory.Exists(Path.Combine(location, "Fresh")))
                 ' The open notebook keeps its own title and paths, so it is still saved where it is.
                 Assert.Equal(nb, notebookPath)
                 Assert.Equal(nb & ".anb", noteBookFullPath)
                 Assert.Equal("Taken", noteBookTitle)
                 Assert.Equal("Taken", Tree.Nodes(0).Text)
             End Sub)
    End Sub

    ' ---- open notebook ----

    <Fact>
    Public Sub OpenShowsFoldersWithCountsAndSavedExpansion()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Opened")
                 Dim p As String = Path.Combine(nb, "P")
                 Dim q As String = Path.Combine(nb, "Q")
                 Directory.CreateDirectory(Path.Combine(p, "Sub"))
                 Directory.CreateDirectory(Path.Combine(q, "Sub"))
                 ' P receives one note of each kind (.anf, .ant, .anl) plus a .txt file, and both
                 ' P and Q get an empty subfolder. So P's caption must count 3, leaving the text
                 ' file out, while Q, holding no notes, shows no count.
                 WriteNote(Path.Combine(p, "One.anf"), "{\rtf1 one}", "")
                 WriteNote(Path.Combine(p, "Two.ant"), "x", "")
                 WriteNote(Path.Combine(p, "Three.anl"), "x", "")
                 IO.File.WriteAllText(Path.Combine(p, "other.txt"), "not a note")
                 ' Closing and reopening rebuilds the tree from disk, so the folders and files
                 ' written above are picked up.
                 CloseBook()
                 OpenBook(nb & ".anb")
                 Assert.Equal({"P (3)", "Q"}, ChildTexts(Tree.Nodes(0)))
                 ' Expansion is saved in the book file when the notebook closes and comes back at the next open.
                 FindNode(Tree.Nodes, p).Expand()
                 FindNode(Tree.Nodes, q).Collapse()
                 CloseBook()
                 OpenBook(nb & ".anb")
                 ' The root is expanded on open. P comes back expanded and Q collapsed, as they
                 ' were set before the close.
                 Assert.True(Tree.Nodes(0).IsExpanded)
                 Assert.True(FindNode(Tree.Nodes, p).IsExpanded)
                 Assert.False(FindNode(Tree.Nodes, q).IsExpanded)
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenAsksAgainAfterWrongPasswordAndCancelStops()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Locked", "p1")
                 CloseBook()
                 ' Two prompts are answered in turn: the wrong password brings the prompt back,
                 ' and the right one opens the book. A Pending of 0 shows both answers were used.
                 AnswerPassword("wrong")
                 AnswerPassword("p1")
                 OpenBook(nb & ".anb")
                 Assert.Equal(0, Pending())
                 Assert.Equal("Locked", Tree.Nodes(0).Text)
                 ' The open notebook keeps the password that was typed, which later saves use.
                 Assert.Equal("p1", noteBookPassword)

                 CloseBook()
                 ' Cancel at the first prompt, with nothing open, leaves the tree empty and the
                 ' title blank.
                 Click("NoteBookPassword", "Cancel")
                 OpenBook(nb & ".anb")
                 Assert.Equal(0, Pending())
                 Assert.Equal(0, Tree.Nodes.Count)
                 Assert.Equal("", noteBookTitle)

                 ' With another notebook open, Cancel (first time, or after a wrong password) leaves it open as it was.
                 Dim other As String = NewNotebook("Open", "p2")
                 ' Two cases follow: Cancel at once, then a wrong password followed by Cancel.
                 ' Neither may disturb the notebook that is already open.
                 Click("NoteBookPassword", "Cancel")
                 OpenBook(nb & ".anb")
                 AnswerPassword("wrong")
                 Click("NoteBookPassword", "Cancel")
                 OpenBook(nb & ".anb")
                 Assert.Equal(0, Pending())
                 Assert.Equal("Open", Tree.Nodes(0).Text)
                 ' After the close, each book file must still decrypt with its own password. This
                 ' shows neither file was rewritten under the other notebook's password.
                 CloseBook()
                 Assert.StartsWith("title{!}Locked{!}", Cipher.AESDecrypt(IO.File.ReadAllText(nb & ".anb"), "p1"))
                 Assert.StartsWith("title{!}Open{!}", Cipher.AESDecrypt(IO.File.ReadAllText(other & ".anb"), "p2"))

                 ' The tree's "Open Note Book..." node with a file that is not a notebook asks for a password and opens nothing.
                 Dim plain As String = Path.Combine(NewFolder("plain"), "notes.txt")
                 IO.File.WriteAllText(plain, "not a notebook")
                 Tree.SelectedNode = Tree.Nodes.Add("Open Note Book...") ' the command node of the start's tree
                 ChooseFile(plain, "Open")
                 Click("NoteBookPassword", "Cancel")
                 ' OnDoubleClick is protected on Control, so it is invoked through reflection to
                 ' raise the tree's double-click as a user would. The file choice and the Cancel
                 ' answer were queued just before it.
                 GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Tree, {EventArgs.Empty})
                 Pump()
                 Assert.Equal(0, Pending())
                 Assert.Equal("", noteBookTitle)
                 ' The command node added for this case is removed, so the tree is left empty.
                 Tree.Nodes.Clear()
             End Sub)
    End Sub

    <Fact>
    Public Sub RememberedPasswordOpensWithoutAsking()
        OnUi(Sub()
                 StartApp()
                 Try
                     Dim nb As String = NewNotebook("Remembered", "m1")
                     CloseBook()
                     ' Ticking Remember stores the password. ForgetPassword in Finally removes it
                     ' again.
                     AnswerPassword("m1", remember:=True)
                     OpenBook(nb & ".anb")
                     Assert.Equal("Remembered", Tree.Nodes(0).Text)
                     CloseBook()
                     ' Should the dialog come after all, it is cancelled and counted; a drain form uses up the answer otherwise.
                     Dim asked As Integer = 0
                     ' cancelPrompt queues one answer that matches either form. A password form is
                     ' counted and cancelled; the drain form is simply closed.
                     Dim cancelPrompt = Sub() Answer(Function(f) f.Visible AndAlso (f.Name = "frmNoteBookPassword" OrElse f.Text = "nb-drain"),
                                                     Sub(f)
                                                         If f.Name = "frmNoteBookPassword" Then
                                                             asked += 1
                                                             FindButton(f, "Cancel").PerformClick()
                                                         Else
                                                             f.Close()
                                                         End If
                                                     End Sub)
                     ' drain shows a throwaway form only when an answer is still queued, so that
                     ' answer fires on it and Pending drops to zero. It stops pumping after five
                     ' seconds even if something is still pending.
                     Dim drain = Sub()
                                     If Pending() = 0 Then Return
                                     Using drainForm As New Form With {.Text = "nb-drain", .ShowInTaskbar = False}
                                         drainForm.Show()
                                         Dim until As DateTime = DateTime.Now.AddSeconds(5)
                                         While Pending() > 0 AndAlso DateTime.Now < until
                                             Pump(50)
                                         End While
                                     End Using
                                 End Sub
                     cancelPrompt()
                     ' With the password remembered the open must not prompt, so asked stays 0 and
                     ' drain uses up the queued answer.
                     OpenBook(nb & ".anb")
                     drain()
                     Assert.Equal(0, asked)
                     Assert.Equal("Remembered", Tree.Nodes(0).Text)
                     ' Another notebook opens with the password it was made with, then with the one typed in.
                     cancelPrompt()
                     ' A newly made notebook opens with the password it was created with, and no
                     ' prompt appears.
                     Dim other As String = NewNotebook("Other", "o2")
                     drain()
                     Assert.Equal(0, asked)
                     Assert.Equal("Other", Tree.Nodes(0).Text)
                     CloseBook()
                     ' This open raises a prompt. The AnswerPassword answer, queued before
                     ' cancelPrompt, is expected to take it, so asked stays 0.
                     AnswerPassword("o2")
                     cancelPrompt()
                     OpenBook(other & ".anb")
                     drain()
                     Assert.Equal(0, asked)
                     Assert.Equal("Other", Tree.Nodes(0).Text)
                 Finally
                     ForgetPassword()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenLastNotebookPreferenceReopensItAtStart()
        OnUi(Sub()
                 StartApp()
                 Try
                     ' The option lives on the shared preferences form, and Finally clears it so
                     ' other tests start without it.
                     Prefs.chkOpenLastNotebook.Checked = True
                     Dim nb As String = NewNotebook("LastOne")
                     CloseBook()
                     ' Nothing is open after the close, so a notebook that appears after
                     ' loadSettings can only come from the preference.
                     Assert.Equal(0, Tree.Nodes.Count)
                     ' loadSettings is what the start runs after the preferences are read.
                     Main.loadSettings()
                     Assert.Equal("LastOne", Tree.Nodes(0).Text)
                     Assert.Equal(nb, notebookPath)
                 Finally
                     Prefs.chkOpenLastNotebook.Checked = False
                 End Try
             End Sub)
    End Sub

    ' ---- close notebook, change password ----

    <Fact>
    Public Sub CloseEmptiesTreeAndTilesAndDisablesMenus()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Closing")
                 ' One note makes one tile once its folder is selected, so the close can be seen
                 ' emptying a non-empty list.
                 WriteNote(Path.Combine(nb, "Note.anf"), "{\rtf1 x}", "")
                 SelectFolder(nb)
                 Assert.Equal(1, Main.notesList.Nodes.Count)
                 CloseBook()
                 Assert.Equal(0, Tree.Nodes.Count)
                 Assert.Equal(0, Main.notesList.Nodes.Count)
                 ' Every notebook-dependent menu item is disabled and the path is cleared, so no
                 ' command can act on the closed book.
                 Assert.False(Main.BackupToolStripMenuItem.Enabled)
                 Assert.False(Main.RestoreToolStripMenuItem.Enabled)
                 Assert.False(Main.ImportToolStripMenuItem.Enabled)
                 Assert.False(Main.PrintNoteToolStripMenuItem.Enabled)
                 Assert.Equal("", notebookPath)
             End Sub)
    End Sub

    <Fact>
    Public Sub ChangePasswordRefusesWrongCurrentAndMismatchThenReencryptsEverything()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Rekey", "old")
                 Dim sub1 As String = Path.Combine(nb, "Sub")
                 Directory.CreateDirectory(sub1)
                 ' There is one note of each kind, at the root and in a subfolder, all encrypted
                 ' with "old". The rekey therefore has to reach subfolders and every note kind.
                 Dim notes As New Dictionary(Of String, String) From {
                     {Path.Combine(nb, "Doc.anf"), "{\rtf1 doc}"},
                     {Path.Combine(sub1, "Tasks.ant"), "tasks"},
                     {Path.Combine(sub1, "List.anl"), "list"}}
                 For Each kv In notes
                     WriteNote(kv.Key, kv.Value, "old")
                 Next
                 Dim fill = Function(current As String, n1 As String, n2 As String) _
                     New Action(Of Form)(Sub(f)
                                             Field(f, "currentPassword").Text = current
                                             Field(f, "newPassword1").Text = n1
                                             Field(f, "newPassword2").Text = n2
                                         End Sub)
                 Messages.Clear()
                 ' Three attempts go through one dialog: a wrong current password, mismatched new
                 ' passwords, then a valid change. Each shows a message. The first two keep the
                 ' dialog open, and the valid change closes it.
                 Click("Change Note Book Password", "Change", fill("bad", "new", "new"))
                 Message()
                 Click("Change Note Book Password", "Change", fill("old", "new", "other"))
                 Message()
                 Click("Change Note Book Password", "Change", fill("old", "new", "new"))
                 Message()
                 Main.ChangeNotebookPasswordToolStripMenuItem.PerformClick()
                 Pump(50)
                 Assert.Equal(3, Messages.Count)
                 Assert.Contains("not correct", Messages(0))
                 Assert.Contains("do not match", Messages(1))
                 Assert.Contains("has been changed", Messages(2))

                 Dim book As String = IO.File.ReadAllText(nb & ".anb")
                 Assert.StartsWith("title{!}Rekey", Cipher.AESDecrypt(book, "new"))
                 ' Decrypting with the old password must throw, proving the book was rewritten
                 ' under the new one. The loop below checks the same for each note.
                 Assert.ThrowsAny(Of Exception)(Function() Cipher.AESDecrypt(book, "old"))
                 For Each kv In notes
                     Dim stored As String = IO.File.ReadAllText(kv.Key)
                     Assert.Equal(kv.Value, Cipher.AESDecrypt(stored, "new"))
                     Assert.ThrowsAny(Of Exception)(Function() Cipher.AESDecrypt(stored, "old"))
                 Next

                 CloseBook()
                 AnswerPassword("new")
                 OpenBook(nb & ".anb")
                 ' After reopening with the new password, the root caption counts 1. Only Doc.anf
                 ' lies directly in the notebook folder; the two notes are in Sub.
                 Assert.Equal("Rekey (1)", Tree.Nodes(0).Text)
             End Sub)
    End Sub

    ' ---- folders ----

    <Fact>
    Public Sub FoldersAreCreatedRenamedAndDeletedWithRefusals()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Folders")
                 Dim a As String = Path.Combine(nb, "Alpha")
                 CreateFolder(nb, "Alpha")
                 CreateFolder(nb, "Beta")
                 Assert.True(Directory.Exists(a))
                 ' The captions are sorted before comparing, because the tree's order is not what
                 ' this assert checks.
                 Assert.Equal({"Alpha", "Beta"}, ChildTexts(Tree.Nodes(0)).OrderBy(Function(t) t).ToArray())

                 Messages.Clear()
                 SelectFolder(nb)
                 ' A second Beta is refused with a message and the dialog stays open, so a Cancel
                 ' is queued to end the click.
                 Click("Create Folder", "Create", Sub(f) Field(f, "newFoldername").Text = "Beta")
                 Message()
                 Click("Create Folder", "Cancel")
                 Main.CreateNewFolderToolStripMenuItem.PerformClick()
                 Pump(50)

                 ' The first folder under the root is renamed like any other.
                 Dim first As String = CStr(Tree.Nodes(0).Nodes(0).Tag)
                 ' Both folders are taken from the tree's own order, so the test does not assume
                 ' which of Alpha and Beta comes first.
                 Dim second As String = CStr(Tree.Nodes(0).Nodes(1).Tag)
                 SelectFolder(first)
                 ' Renaming to the sibling's name is refused first, with a message, while the
                 ' dialog stays open for the next answer.
                 Click("Rename Folder", "Rename", Sub(f) Field(f, "newFoldername").Text = Path.GetFileName(second))
                 Message()
                 ' A pasted separator names a folder that is not there: refused with a message, the dialog stays.
                 Click("Rename Folder", "Rename", Sub(f) Field(f, "newFoldername").Text = "Gamma/Sub")
                 Message()
                 ' The third answer, Gamma, succeeds and closes the dialog, so no Cancel is
                 ' queued.
                 Click("Rename Folder", "Rename", Sub(f) Field(f, "newFoldername").Text = "Gamma")
                 Main.RenameFolderToolStripMenuItem.PerformClick()
                 Pump(50)
                 Dim g As String = Path.Combine(nb, "Gamma")
                 ' The old path is gone, the sibling is untouched, and the tree has a node for the
                 ' new path.
                 Assert.False(Directory.Exists(first))
                 Assert.True(Directory.Exists(second))
                 Assert.True(Directory.Exists(g))
                 Assert.NotNull(FindNode(Tree.Nodes, g))

                 ' Deleting the notebook root is refused with a message alone, so a plain
                 ' Message() answer is enough.
                 SelectFolder(nb)
                 Message()
                 Main.DeleteFolderToolStripMenuItem.PerformClick()
                 SelectFolder(g)
                 ' Answering Cancel to the confirmation keeps the folder. The OK round then
                 ' deletes it from disk and from the tree, and the notebook folder remains.
                 Message("Cancel")
                 Main.DeleteFolderToolStripMenuItem.PerformClick()
                 Assert.True(Directory.Exists(g))
                 SelectFolder(g)
                 Message("OK")
                 Main.DeleteFolderToolStripMenuItem.PerformClick()
                 Pump(50)
                 Assert.False(Directory.Exists(g))
                 Assert.Null(FindNode(Tree.Nodes, g))
                 Assert.True(Directory.Exists(nb))

                 ' The six messages are: already exists on create, already exists on rename, the
                 ' separator refusal, the root refusal, then two delete confirmations. Only the
                 ' first confirmation's text is checked.
                 Assert.Equal(6, Messages.Count)
                 Assert.Contains("already exists", Messages(0))
                 Assert.Contains("already exists", Messages(1))
                 Assert.Contains("could not be renamed", Messages(2))
                 Assert.Contains("cannot delete the main", Messages(3))
                 Assert.Contains("Are you sure", Messages(4))
             End Sub)
    End Sub

    <Fact>
    Public Sub EveryFolderIconEntryBrowseAndDefaultSetTheFolderIcon()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Icons")
                 Dim folder As String = Path.Combine(nb, "Pics")
                 CreateFolder(nb, "Pics")
                 Dim ico As String = Path.Combine(folder, "notesfolder.ico")
                 Dim leaves As New List(Of ToolStripMenuItem)
                 ' walk recurses through the icon menu and keeps only leaf items. It is declared
                 ' as Nothing first so the lambda can call itself.
                 Dim walk As Action(Of ToolStripItemCollection) = Nothing
                 walk = Sub(items)
                            For Each item In items.OfType(Of ToolStripMenuItem)()
                                If item.DropDownItems.Count > 0 Then walk(item.DropDownItems) Else leaves.Add(item)
                            Next
                        End Sub
                 walk(Main.FolderPropertiesIconetcToolStripMenuItem.DropDownItems)
                 ' Default and Browse are taken out of the leaves because they do not pick a
                 ' built-in icon. They are checked separately below.
                 leaves.Remove(Main.DefaultFolderToolStripMenuItem)
                 leaves.Remove(Main.BrowseToolStripMenuItem)
                 ' Requiring more than 40 leaves keeps the loop from passing on a walk that found
                 ' too few items.
                 Assert.True(leaves.Count > 40)
                 For Each item In leaves
                     ' The icon file is removed before each pick so every item has to write it
                     ' anew. Attributes are reset first, because a read-only file would make
                     ' Delete fail.
                     If IO.File.Exists(ico) Then
                         IO.File.SetAttributes(ico, FileAttributes.Normal)
                         IO.File.Delete(ico)
                     End If
                     SelectFolder(folder)
                     item.PerformClick()
                     Assert.True(IO.File.Exists(ico), item.Name)
                     ' Every choice gives the node the per-folder key "folder-" plus the folder
                     ' name, and that key is added to the tree's image list.
                     Assert.Equal("folder-Pics", FindNode(Tree.Nodes, folder).ImageKey)
                     Assert.True(Main.treeIcons.Images.ContainsKey("folder-Pics"))
                 Next

                 SelectFolder(folder)
                 Main.DefaultFolderToolStripMenuItem.PerformClick()
                 ' Default removes the icon file and returns the node to the shared "folder"
                 ' image.
                 Assert.False(IO.File.Exists(ico))
                 Assert.Equal("folder", FindNode(Tree.Nodes, folder).ImageKey)

                 Dim custom As String = Path.Combine(NewFolder("ico"), "custom.ico")
                 ' A 16x16 bitmap with one red pixel is saved as an .ico, so Browse can be checked
                 ' byte for byte.
                 Using bmp As New Bitmap(16, 16)
                     bmp.SetPixel(3, 3, Color.Red)
                     Using icon As Icon = Icon.FromHandle(bmp.GetHicon()), fs As New FileStream(custom, FileMode.Create)
                         icon.Save(fs)
                     End Using
                 End Using
                 SelectFolder(folder)
                 ChooseFile(custom, "Open")
                 Main.BrowseToolStripMenuItem.PerformClick()
                 Pump(50)
                 ' Browse copies the chosen file unchanged into the folder's icon file and keeps
                 ' the per-folder key.
                 Assert.Equal(IO.File.ReadAllBytes(custom), IO.File.ReadAllBytes(ico))
                 Assert.Equal("folder-Pics", FindNode(Tree.Nodes, folder).ImageKey)
             End Sub)
    End Sub

    ' ---- tiles ----

    <Fact>
    Public Sub ClickingAFolderListsItsNotesAsTilesByKind()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Tiles")
                 Dim folder As String = Path.Combine(nb, "Work")
                 CreateFolder(nb, "Work")
                 WriteNote(Path.Combine(folder, "Report.anf"), "{\rtf1 r}", "")
                 WriteNote(Path.Combine(folder, "Chores.ant"), "c", "")
                 WriteNote(Path.Combine(folder, "Shopping.anl"), "s", "")
                 IO.File.WriteAllText(Path.Combine(folder, "readme.txt"), "not a note")
                 Dim stamp As New DateTime(2024, 3, 7, 9, 5, 3)
                 ' The file time is fixed, so the tile's last cell can be matched exactly: day,
                 ' full month name and year, then the time with an unpadded hour.
                 IO.File.SetLastWriteTime(Path.Combine(folder, "Report.anf"), stamp)
                 SelectFolder(folder)
                 ' Tiles are sorted by caption before comparing. Captions drop the extension, and
                 ' readme.txt produces no tile.
                 Dim tiles = Main.notesList.Nodes.Cast(Of DevComponents.AdvTree.Node)().OrderBy(Function(n) n.Text).ToList()
                 Assert.Equal({"Chores", "Report", "Shopping"}, tiles.Select(Function(n) n.Text).ToArray())
                 Dim report = tiles(1)
                 Assert.Equal(Path.Combine(folder, "Report.anf"), CStr(report.Tag))
                 Assert.Equal("7 March 2024 9:05:03", report.Cells.Last().Text)
                 ' Each kind maps to its key in ImageList1. Only the sizes are compared, not the
                 ' image objects.
                 Dim kinds As New Dictionary(Of String, String) From {{"Chores", "721-task_new.png"}, {"Report", "001-doc.png"}, {"Shopping", "730-list.png"}}
                 For Each t In tiles
                     Assert.NotNull(t.Image)
                     Dim expected As Bitmap = Main.ImageList1.Images(kinds(t.Text))
                     Assert.Equal(expected.Size, t.Image.Size)
                 Next
                 ' Another folder lists only its own notes.
                 SelectFolder(nb)
                 Assert.Equal(0, Main.notesList.Nodes.Count)
             End Sub)
    End Sub

    ' ---- backup and restore ----

    <Fact>
    Public Sub BackupRefusesEmptyPathAndZipsFolderAndBookWithPassword()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Saved", "s1")
                 WriteNote(Path.Combine(nb, "Keep.anf"), "{\rtf1 keep}", "s1")
                 Dim zip As String = Path.Combine(NewFolder("bk"), "saved.zip")
                 Messages.Clear()
                 ' An empty path is refused with a message and the dialog stays open. MakeBackup's
                 ' queued answer then fills the real path into that same dialog.
                 Click("Backup Note Book", "Backup", Sub(f) Field(f, "nnbPath").Text = "")
                 Message()
                 MakeBackup(zip)
                 Assert.Contains("Please specify", Messages(0))
                 Assert.Contains("successfully", Messages(1))
                 Using z = Ionic.Zip.ZipFile.Read(zip)
                     ' A trailing slash is trimmed from entry names, so folder entries and file
                     ' entries compare the same way.
                     Dim names = z.Entries.Select(Function(e) e.FileName.TrimEnd("/"c)).ToList()
                     Assert.Contains("Saved.anb", names)
                     Assert.Contains("Saved/Keep.anf", names)
                 End Using
                 ' The zip stores the book file exactly as it is on disk, under the notebook
                 ' password. Extracting with a wrong password must throw.
                 Assert.Equal(IO.File.ReadAllText(nb & ".anb"), ZipEntry(zip, "Saved.anb", "s1"))
                 Assert.ThrowsAny(Of Exception)(Function() ZipEntry(zip, "Saved.anb", "wrong"))
             End Sub)
    End Sub

    <Fact>
    Public Sub RestoreBringsTheNotebookBackAsInTheZip()
        OnUi(Sub()
                 StartApp()
                 Dim nb As String = NewNotebook("Restored", "r1")
                 Dim keep As String = Path.Combine(nb, "Keep.anf")
                 WriteNote(keep, "{\rtf1 keep}", "r1")
                 Dim zip As String = Path.Combine(NewFolder("bk"), "restored.zip")
                 MakeBackup(zip)
                 ' After the backup, the note is deleted and a new folder is added, so the restore
                 ' must bring back exactly the zipped state.
                 IO.File.Delete(keep)
                 Directory.CreateDirectory(Path.Combine(nb, "Later"))
                 Messages.Clear()
                 Restore(zip, "r1")
                 Assert.Equal("Notebook restoration successful.", Messages.Single())
                 Assert.Equal("{\rtf1 keep}", Cipher.AESDecrypt(IO.File.ReadAllText(keep), "r1"))
                 ' The restore leaves neither the folder nor the book file behind as an "_old"
                 ' copy.
                 Assert.False(Directory.Exists(Path.Combine(nb, "Later")))
                 Assert.False(Directory.Exists(nb & "_old"))
                 Assert.False(IO.File.Exists(nb & ".anb_old"))
                 ' The tree is rebuilt: the root counts the one restored note, and Later, which is
                 ' not in the zip, has no node.
                 Assert.Equal("Restored (1)", Tree.Nodes(0).Text)
                 Assert.Equal(0, Tree.Nodes(0).Nodes.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub RestoreRefusesAnotherNotebooksBackupAndAWrongPassword()
        OnUi(Sub()
                 StartApp()
                 Dim other As String = NewNotebook("Other", "o1")
                 Dim otherZip As String = Path.Combine(NewFolder("bk"), "other.zip")
                 MakeBackup(otherZip)
                 Dim nb As String = NewNotebook("Mine", "m1")
                 Dim mineZip As String = Path.Combine(NewFolder("bk"), "mine.zip")
                 MakeBackup(mineZip)
                 Messages.Clear()
                 ' refused:=True queues a Cancel, because each refused restore keeps its dialog
                 ' open.
                 Restore(otherZip, "o1", refused:=True)
                 Restore(mineZip, "bad", refused:=True)
                 Assert.Equal(2, Messages.Count)
                 ' The first refusal uses another notebook's backup with its right password. The
                 ' second uses the matching backup with a wrong password.
                 Assert.Contains("not for the currently open notebook", Messages(0))
                 Assert.Contains("Password may be incorrect", Messages(1))
                 Dim parent As String = Path.GetDirectoryName(nb)
                 ' Nothing from the other notebook's zip may be unpacked beside this notebook.
                 Assert.False(Directory.Exists(Path.Combine(parent, "Other")))
                 ' Both refusals put the notebook's folder and book file back.
                 Assert.True(IO.File.Exists(Path.Combine(parent, "Mine.anb")))
                 Assert.True(Directory.Exists(nb))
                 Assert.False(Directory.Exists(nb & "_old"))
                 Assert.False(IO.File.Exists(nb & ".anb_old"))
                 Assert.Equal("Mine", noteBookTitle)
             End Sub)
    End Sub

    <Fact>
    Public Sub BackupOnOpenWritesAZipIntoTheChosenFolder()
        OnUi(Sub()
                 StartApp()
                 Dim target As String = NewFolder("auto")
                 Try
                     ' Both preferences are reset in Finally, so other tests make no automatic
                     ' backups.
                     Prefs.CreateBackOnOpen.Checked = True
                     Prefs.autoBackupPath.Text = target
                     Dim nb As String = NewNotebook("AutoSaved", "b1")
                     ' Creating the notebook also opens it, which must write exactly one zip named
                     ' after the title with a "_backup_" suffix into the chosen folder.
                     Dim zips = Directory.GetFiles(target, "AutoSaved_backup_*.zip")
                     Assert.Single(zips)
                     ' The entry is the encrypted book itself, so it is unzipped with b1 and then
                     ' decrypted with b1 again.
                     Assert.StartsWith("title{!}AutoSaved", Cipher.AESDecrypt(ZipEntry(zips(0), "AutoSaved.anb", "b1"), "b1"))
                 Finally
                     Prefs.CreateBackOnOpen.Checked = False
                     Prefs.autoBackupPath.Text = ""
                 End Try
             End Sub)
    End Sub
End Class
