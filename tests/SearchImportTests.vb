Imports Devv.Core.Crypto

''' <summary>Search menu (selected folder, entire notebook) and File > Import (text/RTF/HTML, Evernote).</summary>
Public Class SearchImportTests

    ''' <summary>
    ''' The visible text of this note is "Hidden Treasure here", while the words "fonttbl" and
    ''' "Arial" appear only in its markup; the searches below and NoteText rely on that split.
    ''' </summary>
    Private Const Rtf As String = "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0 Hidden \b Treasure\b0  here\par}"

    <Fact>
    Public Sub SearchEntireNoteBookListsMatchesOfAllTypesAndDoubleClickOpensOne()
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("SearchAll", "pw")
                 Dim deep As String = Path.Combine(book, "Deep")
                 Directory.CreateDirectory(deep)
                 ' Notes of three extensions are written: .anf holds rich text, .ant and .anl hold
                 ' lines of text. "chest", "hunt" and "loot" each contain "treasure" in a
                 ' different case, and "plain" and "chores" do not, so the expected result shows
                 ' that the search ignores case and reaches into the Deep subfolder.
                 WriteNote(Path.Combine(deep, "chest.anf"), Rtf, "pw")
                 WriteNote(Path.Combine(book, "plain.anf"), "{\rtf1\ansi nothing to see\par}", "pw")
                 WriteNote(Path.Combine(book, "hunt.ant"), "0" & vbCrLf & "Find the TREASURE" & vbCrLf, "pw")
                 WriteNote(Path.Combine(deep, "loot.anl"), "gold" & vbCrLf & "treasure map" & vbCrLf, "pw")
                 WriteNote(Path.Combine(book, "chores.anl"), "dishes" & vbCrLf, "pw")
                 ' Selecting the second dock item first lets the later check on DockContainerItem3
                 ' show that running the search switched the view.
                 Main.DockContainerItem2.Selected = True

                 Search(Main.SearchEntireNoteBookToolStripMenuItem, "treasure")

                 ' ResultNames sorts the results, so this comparison does not depend on the order
                 ' in which files were visited.
                 Assert.Equal({"chest", "hunt", "loot"}, ResultNames())
                 Assert.True(Main.DockContainerItem3.Selected)
                 Dim chest = Main.searchList.Nodes.Cast(Of DevComponents.AdvTree.Node)().First(Function(n) n.Text = "chest")
                 ' Each result node keeps the note's full path in its Tag, and that path is what
                 ' the double-click below opens.
                 Assert.Equal(Path.Combine(deep, "chest.anf"), CStr(chest.Tag))

                 ' Double-clicking a result opens that note in the editor.
                 Main.searchList.SelectedNode = chest
                 ' OnDoubleClick is a protected member of Control, so reflection is used to raise
                 ' the list's DoubleClick as a user would. Pump then lets the queued UI work run
                 ' before the editor is looked up.
                 GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.searchList, {EventArgs.Empty})
                 Pump()
                 ' The editor is found by its control name inside ControlContainer. Its title box
                 ' shows the note name without the extension.
                 Dim editor As ctlNewDocument = Main.ControlContainer.Controls("ctlNewDocument")
                 Assert.NotNull(editor)
                 Assert.Equal("chest", editor.TextBox1.Text)
                 Assert.Contains("Hidden Treasure here", editor.TextControl1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchRulesRefusalsSelectedFolderAndMarkup()
        OnUi(Sub()
                 StartApp()
                 ' No password is given here, and the notes are written with an empty one, so
                 ' NoteText and the search read them as plain RTF.
                 Dim book As String = NewNotebook("SearchRules")
                 Dim work As String = Path.Combine(book, "Work")
                 Directory.CreateDirectory(Path.Combine(work, "Old"))
                 WriteNote(Path.Combine(work, "Old", "memo.anf"), Rtf, "")
                 WriteNote(Path.Combine(book, "outside.anf"), Rtf, "")
                 ' The notebook tree is rebuilt so that the folders just created on disk exist as
                 ' nodes for FindNode to select.
                 Global.DalraNia.createNoteBookTree()

                 ' Selected Folder with no folder chosen says so, and no search dialog opens.
                 Main.TreeViewNotes.SelectedNode = Nothing
                 ' The steps for the expected dialogs are arranged before PerformClick, in the
                 ' order the dialogs should appear.
                 Message()
                 Main.SearchSelectedFolderToolStripMenuItem.PerformClick()
                 Pump()
                 Assert.Equal("You must select a folder to search first", Messages.Last())

                 ' An empty query is refused and the earlier results stay.
                 Main.TreeViewNotes.SelectedNode = FindNode(Main.TreeViewNotes.Nodes, work)
                 ' Searching from Work finds only "memo": the Old subfolder is included, but
                 ' "outside" at the notebook root is not.
                 Search(Main.SearchSelectedFolderToolStripMenuItem, "treasure")
                 Assert.Equal({"memo"}, ResultNames())
                 ' After an empty query is refused the dialog stays open, so a Cancel step is
                 ' arranged after the message to close it.
                 Click("Search Notes", "Search", Sub(f) Field(f, "searchText").Text = "")
                 Message()
                 Click("Search Notes", "Cancel")
                 Main.SearchSelectedFolderToolStripMenuItem.PerformClick()
                 Pump()
                 Assert.Equal("You must enter a search query", Messages.Last())
                 Assert.Equal({"memo"}, ResultNames())

                 ' Only the text of a note is searched, not its RTF markup.
                 Search(Main.SearchEntireNoteBookToolStripMenuItem, "fonttbl")
                 Assert.Empty(ResultNames())
                 ' Searching the entire notebook for "HIDDEN" in capitals finds both notes,
                 ' including the one outside Work.
                 Search(Main.SearchEntireNoteBookToolStripMenuItem, "HIDDEN")
                 Assert.Equal({"memo", "outside"}, ResultNames())
                 ' Pending must be zero here, so every arranged dialog step has been used.
                 Assert.Equal(0, Pending())
             End Sub)
    End Sub

    <Fact>
    Public Sub ImportTextFileMakesEncryptedNoteInChosenFolder()
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("ImportText", "pw")
                 Dim source As String = Path.Combine(NewFolder("in"), "shopping.txt")
                 ' Only LF separates the lines, and NoteText must give back exactly the same text
                 ' after the import.
                 File.WriteAllText(source, "Eggs and Saffron" & vbLf & "Bread")

                 ImportFile(source, book)

                 Dim note As String = Path.Combine(book, "shopping.anf")
                 Assert.True(File.Exists(note))
                 ' The stored file does not contain the plain word, which shows it was encrypted
                 ' with the notebook password.
                 Assert.DoesNotContain("Saffron", File.ReadAllText(note))
                 Assert.Equal("Eggs and Saffron" & vbLf & "Bread", NoteText(note, "pw"))
                 Assert.Equal("File imported.", Messages.Last())
             End Sub)
    End Sub

    <Fact>
    Public Sub ImportRichTextAndHtmlNameClashAndRefusals()
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("ImportKinds")
                 Dim target As String = Path.Combine(book, "Inbox")
                 Directory.CreateDirectory(target)
                 ' The tree is rebuilt so that Inbox appears in the import dialog's tree, where
                 ' ChooseFolder must find it.
                 Global.DalraNia.createNoteBookTree()
                 Dim input As String = NewFolder("in")
                 ' An extension in capitals is matched too.
                 Dim rtfFile As String = Path.Combine(input, "letter.RTF")
                 File.WriteAllText(rtfFile, Rtf)
                 Dim htmlFile As String = Path.Combine(input, "letter.html")
                 File.WriteAllText(htmlFile, "<html><head><title>T</title></head><body><p>Dear <b>Okapi</b></p><p>Bye &amp; thanks</p></body></html>")

                 ' The RTF file is imported first and takes "letter.anf". The HTML file has the
                 ' same base name, so it is the one that gets the prefix.
                 ImportFile(rtfFile, target)
                 ImportFile(htmlFile, target)

                 Dim rtfNote As String = Path.Combine(target, "letter.anf")
                 Assert.Equal("Hidden Treasure here", NoteText(rtfNote, ""))
                 ' Without a password the note is stored as readable RTF.
                 Assert.StartsWith("{\rtf", File.ReadAllText(rtfNote))
                 ' The HTML file's name was taken, so its note gets "Import - " in front.
                 Assert.Equal("Dear Okapi" & vbLf & "Bye & thanks", NoteText(Path.Combine(target, "Import - letter.anf"), ""))
                 ' A third import of the same name keeps both earlier notes.
                 ImportFile(rtfFile, target)
                 Assert.Equal("Dear Okapi" & vbLf & "Bye & thanks", NoteText(Path.Combine(target, "Import - letter.anf"), ""))
                 Assert.Equal("Hidden Treasure here", NoteText(Path.Combine(target, "Import - Import - letter.anf"), ""))

                 ' No file, or no folder chosen: refused, nothing written.
                 Dim before As Integer = Directory.GetFiles(target).Length
                 ' The first attempt has no path and the second has a path but no folder. Each is
                 ' refused with a message, and Cancel then closes the dialog.
                 Click("Import Note", "Import", Sub(f) Field(f, "importPath").Text = "")
                 Message()
                 Click("Import Note", "Import", Sub(f)
                                                    Field(f, "importPath").Text = rtfFile
                                                    CType(Field(f, "TreeViewNotes"), TreeView).SelectedNode = Nothing
                                                End Sub)
                 Message()
                 Click("Import Note", "Cancel")
                 Main.TextFiletxtToolStripMenuItem.PerformClick()
                 Pump()
                 ' Only the last two messages are compared, in order. The missing-file refusal
                 ' uses the same ENEX wording here as in the Evernote dialog.
                 Assert.Equal({"You must specify an ENEX file before continuing", "You must select a folder to import into"}, Messages.Skip(Messages.Count - 2).ToArray())
                 Assert.Equal(before, Directory.GetFiles(target).Length)
                 Assert.Equal(0, Pending())
             End Sub)
    End Sub

    <Fact>
    Public Sub ImportEvernoteMakesOneNotePerTitledNote()
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("ImportEnex", "pw")
                 Dim enex As String = Path.Combine(NewFolder("in"), "export.enex")
                 ' The export holds four notes. The first "Groceries" has ENML with bold and an
                 ' entity, "Untouched" has no content, and two more notes reuse the "Groceries"
                 ' title.
                 File.WriteAllText(enex,
                     "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf &
                     "<!DOCTYPE en-export SYSTEM ""http://xml.evernote.com/pub/evernote-export3.dtd"">" & vbLf &
                     "<en-export><note><title>Groceries</title><content><![CDATA[<?xml version=""1.0""?><!DOCTYPE en-note SYSTEM ""http://xml.evernote.com/pub/enml2.dtd""><en-note><div>Buy <b>Quince</b> &amp; milk</div><div>Soon</div></en-note>]]></content></note>" &
                     "<note><title>Untouched</title></note>" &
                     "<note><title>Groceries</title><content><![CDATA[<en-note>Second list</en-note>]]></content></note>" &
                     "<note><title>Groceries</title><content><![CDATA[<en-note>Third list</en-note>]]></content></note></en-export>")

                 ImportEnex(enex, book)

                 ' Only three files are expected, so the note with no content produces none. Each
                 ' repeated title adds one more "Evernote - " in front. Ordinal sorting puts "E"
                 ' names before "G".
                 Assert.Equal({"Evernote - Evernote - Groceries.anf", "Evernote - Groceries.anf", "Groceries.anf"}, Directory.GetFiles(book, "*.anf").Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray())
                 Assert.DoesNotContain("Quince", File.ReadAllText(Path.Combine(book, "Groceries.anf")))
                 ' The bold tag is dropped, "&amp;" becomes "&", and each div becomes its own
                 ' line.
                 Assert.Equal("Buy Quince & milk" & vbLf & "Soon", NoteText(Path.Combine(book, "Groceries.anf"), "pw"))
                 Assert.Equal("Second list", NoteText(Path.Combine(book, "Evernote - Groceries.anf"), "pw"))
                 Assert.Equal("Third list", NoteText(Path.Combine(book, "Evernote - Evernote - Groceries.anf"), "pw"))
                 Assert.Equal("Evernote notes imported", Messages.Last())
             End Sub)
    End Sub

    <Fact>
    Public Sub ImportEvernoteRefusesMissingFileOrFolder()
        OnUi(Sub()
                 StartApp()
                 Dim book As String = NewNotebook("EnexRefusals")
                 Click("evernote", "Import", Sub(f) Field(f, "evernotePath").Text = "")
                 Message()
                 Click("evernote", "Import", Sub(f)
                                                 ' A path is given but no folder is selected, so the
                                                 ' second message must be the folder refusal.
                                                 Field(f, "evernotePath").Text = Path.Combine(book, "none.enex")
                                                 CType(Field(f, "TreeViewNotes"), TreeView).SelectedNode = Nothing
                                             End Sub)
                 Message()
                 Click("evernote", "Cancel")
                 Main.FromEvernoteenexToolStripMenuItem.PerformClick()
                 Pump()
                 Assert.Equal({"You must specify an ENEX file before continuing", "You must select a folder to import into"}, Messages.Skip(Messages.Count - 2).ToArray())
                 ' No .anf file may exist after both refusals.
                 Assert.Empty(Directory.GetFiles(book, "*.anf"))
                 Assert.Equal(0, Pending())
             End Sub)
    End Sub

    ' Imports one file through File > Import > Text, Rich Text or HTML into the dialog's folder with that path.
    Private Sub ImportFile(ByVal source As String, ByVal folder As String)
        ' The dialog steps are arranged first; performing the Text menu item then opens the dialog
        ' that uses them. The same item imports RTF and HTML files, as the tests above show.
        Click("Import Note", "Import", Sub(f)
                                           Field(f, "importPath").Text = source
                                           ChooseFolder(f, folder)
                                           Message()
                                       End Sub)
        ' Pump lets the import and its closing message run before the caller checks the result.
        Main.TextFiletxtToolStripMenuItem.PerformClick()
        Pump()
    End Sub

    Private Sub ImportEnex(ByVal source As String, ByVal folder As String)
        ' This arranges two Message steps, where ImportFile arranges one.
        Click("evernote", "Import", Sub(f)
                                        Field(f, "evernotePath").Text = source
                                        ChooseFolder(f, folder)
                                        Message()
                                        Message()
                                    End Sub)
        Main.FromEvernoteenexToolStripMenuItem.PerformClick()
        Pump()
    End Sub

    ' Runs a search from that Search menu item with the query typed into the dialog.
    Private Sub Search(ByVal item As ToolStripMenuItem, ByVal query As String)
        ' The query is typed and Search is clicked only when the dialog opened by the menu item
        ' appears.
        Click("Search Notes", "Search", Sub(f) Field(f, "searchText").Text = query)
        item.PerformClick()
        Pump()
    End Sub

    Private Function ResultNames() As String()
        ' When nothing matched, this returns an empty array, which Assert.Empty accepts.
        Return Main.searchList.Nodes.Cast(Of DevComponents.AdvTree.Node)().Select(Function(n) n.Text).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
    End Function

    ' Selects the folder in an import dialog's tree; a folder missing there closes the dialog and fails.
    Private Sub ChooseFolder(ByVal dialog As Form, ByVal folder As String)
        Dim tree As TreeView = Field(dialog, "TreeViewNotes")
        tree.SelectedNode = FindNode(tree.Nodes, folder)
        If tree.SelectedNode Is Nothing Then
            ' The dialog is closed before throwing so that it is not left open when the test
            ' fails.
            dialog.Close()
            Throw New Xunit.Sdk.XunitException("No node for " & folder & " in the import dialog's tree")
        End If
    End Sub

    ' The visible text of a stored .anf note.
    Private Function NoteText(ByVal file As String, ByVal password As String) As String
        Dim content As String = IO.File.ReadAllText(file)
        ' An empty password means the note was stored as plain RTF. Otherwise the file holds the
        ' AES-encrypted RTF, which the same password decrypts.
        If password <> "" Then content = Cipher.AESDecrypt(content, password)
        Using box As New TXTextControl.TextControl()
            box.Load(content, TXTextControl.StringStreamType.RichTextFormat)
            ' The closing \par leaves a trailing LF, which is trimmed. For example, the Rtf
            ' constant comes back as "Hidden Treasure here".
            Return box.Text.TrimEnd(ControlChars.Lf)
        End Using
    End Function
End Class
