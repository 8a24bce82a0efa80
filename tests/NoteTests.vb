Imports System.Drawing.Printing
Imports System.Reflection
Imports DevComponents.AdvTree
Imports DalraNia

''' <summary>Rich-text notes, editing, note operations, attachments, export, print, email, spell check.</summary>
Public Class NoteTests

    <Fact>
    Public Sub NewNoteSavesTypedTextAndFormattingAndReopensThem()
        ' Typed text and bold formatting are saved when another folder is selected, and they read
        ' back the same, trailing line feed included, when the tile is reopened.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Rich")
                 Dim other As String = SubFolder(book, "Other")
                 Dim ed As ctlNewDocument = NewNote(book, "Plan")
                 Assert.True(File.Exists(Path.Combine(book, "Plan.anf")))
                 Assert.Equal("Plan", ed.TextBox1.Text)
                 ' It ends in an empty line, as a typed or imported text often does.
                 ed.TextControl1.SelectedText = "Milk and eggs" & vbLf
                 ' Select(0, 4) covers "Milk", which Bold formats. Select(5, 3) later covers
                 ' "and", which must stay plain.
                 ed.TextControl1.Select(0, 4)
                 Main.BoldToolStripMenuItem.PerformClick()

                 ' Selecting another folder leaves the note, and that saves it. The file check
                 ' below proves the save happened.
                 SelectFolder(other)
                 Assert.Contains("Milk", File.ReadAllText(Path.Combine(book, "Plan.anf")))
                 SelectFolder(book)
                 ed = OpenTile("Plan")
                 Assert.Equal("Milk and eggs" & vbLf, ed.TextControl1.Text)
                 ed.TextControl1.Select(0, 4)
                 Assert.True(ed.TextControl1.SelectionFont.Bold)
                 ed.TextControl1.Select(5, 3)
                 Assert.False(ed.TextControl1.SelectionFont.Bold)
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    <Fact>
    Public Sub NameDialogMakesTakenNameNewAndCancelMakesNone()
        ' A taken title is changed to " (new)" after a message. Cancel makes no note, and closing
        ' the dialog after the clash message makes none either.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Names")
                 NewNote(book, "Plan")
                 ' The first answer types the taken title "Plan". After the clash message the
                 ' re-shown dialog is answered with OK and no change, and the note is named "Plan
                 ' (new)".
                 Click("New Item", "OK", Sub(f) Field(f, "noteTitle").Text = "Plan")
                 Message()
                 Click("New Item", "OK")
                 Main.NewNoteToolStripMenuItem.PerformClick()
                 Pump()
                 Assert.Equal("A note with this title already exists in the selected folder.", Messages.Last())
                 Assert.Equal("Plan (new)", Editor().TextBox1.Text)
                 Assert.True(File.Exists(Path.Combine(book, "Plan (new).anf")))

                 Click("New Item", "Cancel", Sub(f) Field(f, "noteTitle").Text = "Never")
                 Main.NewNoteToolStripMenuItem.PerformClick()
                 Pump()
                 ' Closing the box after the clash message makes no note either.
                 Click("New Item", "OK", Sub(f) Field(f, "noteTitle").Text = "Plan")
                 Message()
                 Answer(Function(f) f.Text = "New Item" AndAlso f.Visible, Sub(f) f.Close())
                 Main.NewNoteToolStripMenuItem.PerformClick()
                 Pump()
                 ' Ordinal order puts "Plan (new).anf" first, because space (0x20) sorts before
                 ' "." (0x2E). Only these two files exist, so neither "Never" nor the closed
                 ' dialog made a note.
                 Assert.Equal({"Plan (new).anf", "Plan.anf"}, Directory.GetFiles(book, "*.anf").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray())
                 Assert.Equal("Plan (new)", Editor().TextBox1.Text)
                 Assert.Equal(0, Pending())
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    <Fact>
    Public Sub TitleBoxRenamesTheNoteAndRefusesATakenTitle()
        ' Changing the title box renames the note file when the note is left. A title already
        ' taken is refused with a message, and the note keeps its title and folder.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Titles")
                 Dim other As String = SubFolder(book, "Other")
                 NewNote(book, "Taken")
                 Dim ed As ctlNewDocument = NewNote(book, "Plan")
                 ed.TextControl1.SelectedText = "kept"
                 ed.TextBox1.Text = "Shopping"
                 SelectFolder(other)
                 Assert.False(File.Exists(Path.Combine(book, "Plan.anf")))
                 Assert.True(File.Exists(Path.Combine(book, "Shopping.anf")))

                 SelectFolder(book)
                 ed = OpenTile("Shopping")
                 Assert.Equal("kept", ed.TextControl1.Text)
                 ed.TextBox1.Text = "Taken"
                 Message()
                 SelectFolder(other)
                 Assert.Equal("Rename failed. A note with that name already exists", Messages.Last())
                 ' The refused rename also stops the folder change: the tree still has the
                 ' notebook selected.
                 Assert.Equal(book, Main.TreeViewNotes.SelectedNode.Tag)
                 Assert.Equal("Shopping", ed.TextBox1.Text)
                 Assert.True(File.Exists(Path.Combine(book, "Shopping.anf")))
                 ' Taken.anf still lacks the note's text, so the refused rename did not overwrite
                 ' it.
                 Assert.DoesNotContain("kept", File.ReadAllText(Path.Combine(book, "Taken.anf")))
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    <Fact>
    Public Sub EditAndFormatMenusActOnTheOpenNote()
        ' Cut, paste, undo, redo, copy, select all, find, font styles, indent, simplify formatting
        ' and the advanced toolbar are each run from the main menus against the open note's box.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Editing")
                 Dim ed As ctlNewDocument = NewNote(book, "Words")
                 Dim box = ed.TextControl1
                 box.SelectedText = "alpha beta gamma"
                 ' In "alpha beta gamma", Select(6, 5) covers "beta " with its space, so the cut
                 ' leaves "alpha gamma".
                 box.Select(6, 5)
                 Main.CutToolStripMenuItem.PerformClick()
                 Assert.Equal("alpha gamma", box.Text)
                 box.Select(0, 0)
                 Main.PasteToolStripMenuItem.PerformClick()
                 Assert.Equal("beta alpha gamma", box.Text)
                 Main.UndoToolStripMenuItem.PerformClick()
                 Assert.Equal("alpha gamma", box.Text)
                 Main.RedoToolStripMenuItem.PerformClick()
                 Assert.Equal("beta alpha gamma", box.Text)
                 ' In "beta alpha gamma", Select(5, 5) covers "alpha".
                 box.Select(5, 5)
                 Main.CopyToolStripMenuItem.PerformClick()
                 Assert.Equal("alpha", Clipboard.GetText())
                 Main.SelectAllToolStripMenuItem.PerformClick()
                 Assert.Equal("beta alpha gamma", box.SelectedText)

                 box.Select(0, 0)
                 ' Find answers are registered first: find "gamma", then close. The match starts
                 ' at index 11 of "beta alpha gamma".
                 Click("Find", "Find Next", Sub(f) Field(f, "findWhat").Text = "gamma")
                 Click("Find", "Close")
                 Main.FindAndReplaceToolStripMenuItem.PerformClick()
                 Assert.Equal(11, box.SelectionStart)
                 Assert.Equal("gamma", box.SelectedText)

                 Main.BoldToolStripMenuItem.PerformClick()
                 Main.ItalicToolStripMenuItem.PerformClick()
                 Main.UnderlineToolStripMenuItem.PerformClick()
                 Assert.Equal(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, box.SelectionFont.Style)
                 box.Select(0, 4)
                 Assert.Equal(FontStyle.Regular, box.SelectionFont.Style)
                 Main.IndentToolStripMenuItem.PerformClick()
                 ' Indent is accepted either as a paragraph indent or as a leading tab. After
                 ' Outdent the indent is 0 and the text is unchanged, so any tab was removed
                 ' again.
                 Assert.True(box.SelectionIndent > 0 OrElse box.Text.StartsWith(vbTab))
                 Main.OutdentToolStripMenuItem.PerformClick()
                 Assert.Equal(0, box.SelectionIndent)
                 Assert.Equal("beta alpha gamma", box.Text)

                 box.Select(11, 5)
                 ' "gamma" is set to 20 pt bold, so Simplify Formatting has something to undo.
                 box.SelectionFont = New Font(box.SelectionFont.FontFamily, 20, FontStyle.Bold)
                 box.Select(2, 1)
                 ' The selection is inside "beta", yet "gamma" loses its bold and size. Simplify
                 ' therefore resets the whole note to the box's base font.
                 Main.SimplifyFormattingToolStripMenuItem.PerformClick()
                 box.Select(11, 5)
                 Assert.Equal(FontStyle.Regular, box.SelectionFont.Style)
                 Assert.Equal(box.Font.SizeInPoints, box.SelectionFont.SizeInPoints)

                 Dim shown As Boolean = ed.docBar2.Visible
                 Main.ShowHideAdvancedEditingToolStripMenuItem.PerformClick()
                 Assert.Equal(Not shown, ed.docBar2.Visible)
                 ' The toggle also updates the advancedNotesEdit box on the Preferences form. A
                 ' second click restores the starting state.
                 Assert.Equal(Not shown, Global.DalraNia.My.MyProject.Forms.Preferences.advancedNotesEdit.Checked)
                 Main.ShowHideAdvancedEditingToolStripMenuItem.PerformClick()
                 Assert.Equal(shown, ed.docBar2.Visible)
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    <Fact>
    Public Sub TileMenuOpensInWindowMovesCopiesDuplicatesAndDeletes()
        ' A tile opened in a new window saves when the window closes. Copy, duplicate, move (out
        ' and back to the root) and delete each change the files as asserted.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Ops")
                 Dim other As String = SubFolder(book, "Other")
                 NewNote(book, "Away")
                 NewNote(book, "Plan")
                 Module1.closeExistingNote()

                 SelectTile("Plan")
                 Main.OpenInNewWindowToolStripMenuItem.PerformClick()
                 ' Single throws unless exactly one newWindow is open, so a window left by another
                 ' test would fail here.
                 Dim window As newWindow = Application.OpenForms.OfType(Of newWindow)().Single()
                 Dim ed As ctlNewDocument = CType(window.Controls("ctlNewDocument"), ctlNewDocument)
                 Assert.Equal("Plan", ed.TextBox1.Text)
                 ed.TextControl1.SelectedText = "written in a window"
                 window.Close()
                 Pump()
                 Assert.Contains("written in a window", File.ReadAllText(Path.Combine(book, "Plan.anf")))
                 ' Dispose follows Close so the window is gone before the next Single lookup in
                 ' later tests.
                 window.Dispose()

                 SelectTile("Plan")
                 Click("Copy Note", "Copy", Sub(f) ChooseTreeFolder(f, other))
                 Message()
                 Main.CopyNoteToolStripMenuItem.PerformClick()
                 Pump()
                 Assert.Equal("Note(s) successfully copied.", Messages.Last())
                 Assert.Equal(File.ReadAllText(Path.Combine(book, "Plan.anf")), File.ReadAllText(Path.Combine(other, "Plan.anf")))

                 SelectFolder(book)
                 SelectTile("Plan")
                 Message()
                 Main.DuplicateNoteToolStripMenuItem.PerformClick()
                 Pump()
                 ' Duplicate names its copy "Copy Of " plus the title, in the same folder.
                 Assert.True(File.Exists(Path.Combine(book, "Copy Of Plan.anf")))

                 SelectFolder(book)
                 SelectTile("Away")
                 Click("Move Note", "Move", Sub(f) ChooseTreeFolder(f, other))
                 Message()
                 Main.MoveNoteToolStripMenuItem.PerformClick()
                 Pump()
                 Assert.Equal("Note(s) successfully moved.", Messages.Last())
                 Assert.False(File.Exists(Path.Combine(book, "Away.anf")))
                 Assert.True(File.Exists(Path.Combine(other, "Away.anf")))
                 ' And back into the notebook's top folder, the root of the dialog's tree.
                 SelectFolder(other)
                 SelectTile("Away")
                 ' The notebook's top folder is picked in the dialog's tree, so a move to the root
                 ' is tested as well as a move to a subfolder.
                 Click("Move Note", "Move", Sub(f) ChooseTreeFolder(f, book))
                 Message()
                 Main.MoveNoteToolStripMenuItem.PerformClick()
                 Pump()
                 Assert.True(File.Exists(Path.Combine(book, "Away.anf")))

                 SelectFolder(book)
                 SelectTile("Copy Of Plan")
                 Message("Yes")
                 Main.DeleteNoteToolStripMenuItem.PerformClick()
                 Pump()
                 Assert.False(File.Exists(Path.Combine(book, "Copy Of Plan.anf")))
                 Assert.True(File.Exists(Path.Combine(book, "Plan.anf")))
                 Assert.Equal(0, Pending())
             End Sub)
    End Sub

    <Fact>
    Public Sub DraggingATileOntoAFolderMovesTheNoteUnlessTheNameIsTaken()
        ' A tile dropped on a tree folder moves its file. If that folder already has a note of the
        ' same name, a message is shown and the file stays put.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Drag")
                 Dim other As String = SubFolder(book, "Other")
                 NewNote(book, "Plan")
                 NewNote(book, "Twin")
                 ' An empty Twin.anf in the target folder makes the second drop clash.
                 File.WriteAllText(Path.Combine(other, "Twin.anf"), "")
                 Module1.closeExistingNote()

                 DropTile("Plan", other)
                 Assert.False(File.Exists(Path.Combine(book, "Plan.anf")))
                 Assert.True(File.Exists(Path.Combine(other, "Plan.anf")))

                 Message()
                 DropTile("Twin", other)
                 Assert.Equal("A note with the same name as the one you dropped here already exists.", Messages.Last())
                 Assert.True(File.Exists(Path.Combine(book, "Twin.anf")))
             End Sub)
    End Sub

    <Fact>
    Public Sub AttachedFileIsCopiedBesideTheNoteListedOpenedCopiedOutAndDeleted()
        ' Attaching copies the chosen file beside the note under the name "note title-file name",
        ' shows the attachment panel and lists it. Open, Copy and Delete then act on the selected
        ' item.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Attach")
                 Dim ed As ctlNewDocument = NewNote(book, "Plan")
                 Dim source As String = Path.Combine(NewFolder("files"), "report.txt")
                 File.WriteAllText(source, "the report")
                 ChooseFile(source, "Open")
                 Main.AttachFileToNoteToolStripMenuItem.PerformClick()
                 Pump()
                 ' For the note "Plan" and the file report.txt the copy is named
                 ' "Plan-report.txt", in the notebook folder.
                 Dim attached As String = Path.Combine(book, "Plan-report.txt")
                 Assert.Equal("the report", File.ReadAllText(attached))
                 Assert.False(ed.SplitContainer1.Panel2Collapsed)
                 Assert.Equal({"report.txt"}, ed.attachedFiles.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())

                 ed.attachedFiles.Items(0).Selected = True
                 ed.OpenFileToolStripMenuItem.PerformClick()
                 Assert.True(WaitForOpened(attached))

                 Dim copy As String = Path.Combine(NewFolder("out"), "copy.txt")
                 ChooseFile(copy, "Save")
                 ed.CopyFileToolStripMenuItem.PerformClick()
                 Assert.Equal("the report", File.ReadAllText(copy))

                 Message("Yes")
                 ed.DeleteFileToolStripMenuItem.PerformClick()
                 Assert.False(File.Exists(attached))
                 ' Deleting the only attachment collapses the panel again.
                 Assert.True(ed.SplitContainer1.Panel2Collapsed)
                 Assert.Equal(0, Pending())
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesTextAndRtfFiles()
        ' TXT export writes plain text with CRLF line breaks. RTF export keeps formatting, checked
        ' by loading the file into a RichTextBox.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Export")
                 Dim ed As ctlNewDocument = NewNote(book, "Plan")
                 ed.TextControl1.SelectedText = "first" & vbLf & "second"
                 ed.TextControl1.Select(0, 5)
                 Main.BoldToolStripMenuItem.PerformClick()
                 Dim out As String = NewFolder("export")
                 ChooseFile(Path.Combine(out, "plan.txt"), "Save")
                 Main.AsTxtToolStripMenuItem.PerformClick()
                 ' The line feed typed into the note is written as CRLF in the text file.
                 Assert.Equal("first" & vbCrLf & "second", File.ReadAllText(Path.Combine(out, "plan.txt")))
                 ChooseFile(Path.Combine(out, "plan.rtf"), "Save")
                 Main.AsRtfToolStripMenuItem.PerformClick()
                 Dim rtf As String = File.ReadAllText(Path.Combine(out, "plan.rtf"))
                 Using check As New RichTextBox()
                     check.Rtf = rtf
                     ' StartsWith is used because the RichTextBox may add text after the loaded
                     ' content. Select(0, 5) covers "first", which must still be bold.
                     Assert.StartsWith("first" & vbLf & "second", check.Text)
                     check.Select(0, 5)
                     Assert.True(check.SelectionFont.Bold)
                 End Using
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintRendersEveryPageOfTheNote()
        ' 150 lines need at least two pages. Every page is checked for ink, so no page is printed
        ' blank.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Print")
                 Dim ed As ctlNewDocument = NewNote(book, "Long")
                 ed.TextControl1.SelectedText = String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "Line number " & i))
                 Dim preview As New PreviewPrintController()
                 ' The preview controller keeps the rendered page images so they can be checked.
                 ' It is reset in Finally so later prints are unaffected.
                 TXTextControl.TextControl.PrintController = preview
                 Try
                     Main.PrintNoteToolStripMenuItem.PerformClick()
                 Finally
                     TXTextControl.TextControl.PrintController = Nothing
                 End Try
                 Dim pages = preview.GetPreviewPageInfo()
                 Assert.True(pages.Length >= 2)
                 ' PrintedPages must match the number of previewed pages.
                 Assert.Equal(pages.Length, ed.TextControl1.PrintedPages)
                 For Each page As PreviewPageInfo In pages
                     Assert.True(InkedPixels(page.Image) > 100)
                 Next
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    <Fact>
    Public Sub EmailHandsAMailtoWithTitleAndPlainTextToTheDesktop()
        ' Email opens a mailto link with the note title as subject and its plain text, formatting
        ' dropped, as body.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Mail")
                 Dim ed As ctlNewDocument = NewNote(book, "Greeting")
                 ed.TextControl1.SelectedText = "Hello & more" & vbLf & "there"
                 ed.TextControl1.Select(0, 5)
                 Main.BoldToolStripMenuItem.PerformClick()
                 Main.EmailNoteToolStripMenuItem.PerformClick()
                 ' In the body, space becomes %20 and "&" becomes %26, and the line feed is sent
                 ' as CRLF (%0D%0A).
                 Assert.True(WaitForOpened("mailto:?subject=Greeting&body=Hello%20%26%20more%0D%0Athere"))
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    <Fact>
    Public Sub SpellCheckOffersCorrectionsForMisspeltWords()
        ' The spell check dialog offers suggestions for "tomatos". The chosen suggestion replaces
        ' the word and keeps its italic, "potatos" is ignored, and a completion message ends the
        ' check.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Spell")
                 Dim ed As ctlNewDocument = NewNote(book, "Garden")
                 ed.TextControl1.SelectedText = "We grow tomatos and potatos"
                 ' Select(8, 7) covers "tomatos". After the change, Select(8, 8) covers
                 ' "tomatoes", one letter longer, and it must still be italic.
                 ed.TextControl1.Select(8, 7)
                 Main.ItalicToolStripMenuItem.PerformClick()
                 Dim offered As New List(Of String)
                 Dim suggestions As New List(Of String)
                 ' The handler records the word shown and the suggestions offered, then picks
                 ' "tomatoes" and clicks Change. The Ignore answer registered next covers the
                 ' following word.
                 Answer(Function(f) f.Visible AndAlso f.Text = "Spell Check" AndAlso FindButton(f, "Change") IsNot Nothing,
                        Sub(f)
                            offered.Add(Field(f, "notInDictionary").Text)
                            Dim list As ListBox = CType(Field(f, "suggestionList"), ListBox)
                            suggestions.AddRange(list.Items.Cast(Of String)())
                            list.SelectedItem = "tomatoes"
                            FindButton(f, "Change").PerformClick()
                        End Sub)
                 Click("Spell Check", "Ignore")
                 Message()
                 Main.SpellCheckToolStripMenuItem.PerformClick()
                 Pump()
                 ' Only "tomatos" was seen by the Change handler, so the second misspelling
                 ' reached the Ignore answer.
                 Assert.Equal({"tomatos"}, offered.ToArray())
                 Assert.Contains("tomatoes", suggestions)
                 Assert.Equal("The spell check is complete.", Messages.Last())
                 Assert.Equal("We grow tomatoes and potatos", ed.TextControl1.Text)
                 ed.TextControl1.Select(8, 8)
                 Assert.True(ed.TextControl1.SelectionFont.Italic)
                 Assert.Equal(0, Pending())
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    <Fact>
    Public Sub PasswordNotebookNotesStayEncryptedOnDisk()
        ' In a password notebook the note file holds neither the text nor RTF markup. AES
        ' decryption with the notebook password gives the text back, and the tile reopens with it.
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("Secret", "opensesame")
                 Dim other As String = SubFolder(book, "Other")
                 Dim ed As ctlNewDocument = NewNote(book, "Diary")
                 ed.TextControl1.SelectedText = "Dear diary"
                 ' Selecting another folder saves the note before the raw file is read.
                 SelectFolder(other)
                 Dim raw As String = File.ReadAllText(Path.Combine(book, "Diary.anf"))
                 Assert.DoesNotContain("Dear diary", raw)
                 Assert.DoesNotContain("rtf", raw)
                 Assert.Contains("Dear diary", Devv.Core.Crypto.Cipher.AESDecrypt(raw, "opensesame"))
                 SelectFolder(book)
                 Assert.Equal("Dear diary", OpenTile("Diary").TextControl1.Text)
                 Module1.closeExistingNote()
             End Sub)
    End Sub

    ' ---- helpers ----

    Private Function Editor() As ctlNewDocument
        ' Returns Nothing when no note editor is in ControlContainer.
        Return CType(Main.ControlContainer.Controls("ctlNewDocument"), ctlNewDocument)
    End Function

    ' Makes a folder in the notebook on disk and rebuilds the tree, as the program does after Create Folder.
    Private Function SubFolder(ByVal book As String, ByVal name As String) As String
        Dim p As String = Path.Combine(book, name)
        Directory.CreateDirectory(p)
        ' The tree is rebuilt and expanded so FindNode can reach the new folder's node.
        Module1.createNoteBookTree()
        Main.TreeViewNotes.ExpandAll()
        Return p
    End Function

    Private Sub SelectFolder(ByVal folder As String)
        Main.TreeViewNotes.SelectedNode = FindNode(Main.TreeViewNotes.Nodes, folder)
        ' Selecting a node loads that folder's tiles and saves the open note; the 50 passed to
        ' Pump gives that time to run.
        Pump(50)
    End Sub

    ' New Note through the File menu and the name dialog, in the folder selected in the tree.
    Private Function NewNote(ByVal folder As String, ByVal title As String) As ctlNewDocument
        ' The folder is selected first, because New Note creates the file in the folder selected
        ' in the tree.
        SelectFolder(folder)
        Click("New Item", "OK", Sub(f) Field(f, "noteTitle").Text = title)
        Main.NewNoteToolStripMenuItem.PerformClick()
        Pump(50)
        Return Editor()
    End Function

    Private Function Tile(ByVal title As String) As Node
        ' Single throws if no tile, or more than one tile, has the title.
        Return Main.notesList.Nodes.Cast(Of Node)().Single(Function(n) n.Text = title)
    End Function

    Private Sub SelectTile(ByVal title As String)
        Main.notesList.SelectedNode = Tile(title)
    End Sub

    Private Function OpenTile(ByVal title As String) As ctlNewDocument
        SelectTile(title)
        ' OnDoubleClick runs the tile list's double click handlers, which open the selected tile's
        ' note.
        Raise(Main.notesList, "OnDoubleClick", EventArgs.Empty)
        Return Editor()
    End Function

    Private Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' The method is looked up on Control with the exact runtime type of e as its one
        ' parameter. For example, DragEventArgs selects OnDragEnter(DragEventArgs).
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ' Drags the tile over the folder's node in the tree and drops it there, with the data the tile list hands to a drag.
    Private Sub DropTile(ByVal title As String, ByVal folder As String)
        Dim tree As TreeView = Main.TreeViewNotes
        Dim data As New DataObject()
        ' The tile node is stored under the full name of the Node type, the format key the tree's
        ' drag handlers read.
        data.SetData(GetType(Node).FullName, Tile(title))
        Dim target As TreeNode = FindNode(tree.Nodes, folder)
        Dim bounds As Rectangle = target.Bounds
        ' DragEventArgs carries screen coordinates, so the centre of the target node's bounds is
        ' converted with PointToScreen.
        Dim p As Point = tree.PointToScreen(New Point(bounds.Left + bounds.Width \ 2, bounds.Top + bounds.Height \ 2))
        Dim e As New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.Move Or DragDropEffects.Copy, DragDropEffects.None)
        Raise(tree, "OnDragEnter", e)
        Raise(tree, "OnDragOver", e)
        ' The effect starts as None and the handlers must choose Move. For a Copy or for no effect
        ' the test stops before the drop.
        Assert.Equal(DragDropEffects.Move, e.Effect)
        Raise(tree, "OnDragDrop", e)
        Pump(50)
    End Sub

    ' Picks the folder in the tree of the Move Note / Copy Note dialog.
    Private Sub ChooseTreeFolder(ByVal dialog As Form, ByVal folder As String)
        ' The dialog's own tree is read through Field and the folder's node selected there, so the
        ' dialog's Move or Copy uses it.
        Dim tree As TreeView = CType(Field(dialog, "TreeViewNotes"), TreeView)
        tree.SelectedNode = FindNode(tree.Nodes, folder)
    End Sub

    ' True once the desktop opener stand-in has logged that argument.
    Private Function WaitForOpened(ByVal argument As String) As Boolean
        Dim log As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        ' Up to 50 checks with Pump(100) between them, about five seconds. A match must equal a
        ' whole line of the log.
        For i As Integer = 1 To 50
            If File.Exists(log) AndAlso File.ReadAllLines(log).Contains(argument) Then Return True
            Pump(100)
        Next
        Return False
    End Function

    Private Function InkedPixels(ByVal page As Image) As Integer
        Dim count As Integer = 0
        ' Copying into a new Bitmap allows GetPixel whatever kind of Image the preview page is.
        Using bmp As New Bitmap(page)
            ' Every second pixel in both directions is sampled, a quarter of the page. A sample
            ' counts when it is darker than 0.5 brightness and not fully transparent.
            For y As Integer = 0 To bmp.Height - 1 Step 2
                For x As Integer = 0 To bmp.Width - 1 Step 2
                    If bmp.GetPixel(x, y).GetBrightness() < 0.5F AndAlso bmp.GetPixel(x, y).A > 0 Then count += 1
                Next
            Next
        End Using
        Return count
    End Function
End Class
