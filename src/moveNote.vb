''' <summary>
''' Shows the notebook's folders as a tree and moves the notes listed in itemToMove into the folder
''' the user picks. On load, createNoteBookTreeImport adds a root node for notebookPath and LoadDir
''' fills in every subfolder beneath it, storing each folder's full path in the node's Tag. Button1
''' reads the selected node's Tag as the destination and moves each listed note there, skipping any
''' whose name is already taken. After each move the main tree and the source folder's tiles are
''' rebuilt, and at the end the dialog closes and reports how many notes were skipped.
''' </summary>
Public Class moveNote

    ''' <summary>
    ''' Full note paths, one per line; blank lines are skipped.
    ''' </summary>
    Public itemToMove As String = ""

    Private Sub moveNote_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        createNoteBookTreeImport()

    End Sub

    Sub createNoteBookTreeImport()

        treeIcons.Images.Clear()
        ' "folderroot" is the fallback icon for any folder that has no notesfolder.ico of its own.
        Dim myimage As Image = Image.FromFile(notesmanager.apppath + IO.Path.DirectorySeparatorChar & "resources" & IO.Path.DirectorySeparatorChar & "book.ico")
        treeIcons.Images.Add("folderroot", myimage)
        TreeViewNotes.Nodes.Clear()

        If IO.Directory.Exists(notebookPath) = True Then

            Dim DirNode As TreeNode
            ' A path of three characters or fewer, such as C:\, is shown whole instead of as a
            ' folder name.
            If Len(notebookPath) <= 3 Then

                DirNode = TreeViewNotes.Nodes.Add(notebookPath)

            Else

                DirNode = TreeViewNotes.Nodes.Add(My.Computer.FileSystem.GetName(notebookPath))

            End If


            DirNode.Tag = notebookPath
            LoadDir(notebookPath, DirNode) ' note: this is a recursive sub that will call itself
            ' so any subfolder contents will, ultimately, all be loaded

        Else

            Throw (New IO.DirectoryNotFoundException())

        End If

        ' The root keeps the notebook path in Tag, where a note moved to it goes; only its Text shows
        ' the title.
        TreeViewNotes.Nodes(0).Text = noteBookTitle
        TreeViewNotes.ExpandAll()

    End Sub

    Sub LoadDir(ByVal DirPath As String, ByVal Node As TreeNode)

        ' A failing statement, such as an unreadable folder or a bad icon, is skipped so the rest
        ' of the tree still loads.
        On Error Resume Next

        Dim sub_dir As String
        Dim fileCount As Integer = 0

        ' A node is filled only if it has no children yet, so calling this again does not add
        ' duplicates.
        If Node.Nodes.Count = 0 Then

            For Each sub_dir In My.Computer.FileSystem.GetDirectories(DirPath)

                ' Only .anf files directly inside the folder are counted; a folder with three
                ' shows as "Work (3)", one with none shows just its name.
                fileCount = System.IO.Directory.GetFiles(sub_dir, "*.anf").Length
                If fileCount <> 0 Then

                    Node.Nodes.Add(sub_dir.Substring(sub_dir.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1, Len(sub_dir) - sub_dir.LastIndexOf(IO.Path.DirectorySeparatorChar) - 1) + " (" & fileCount & ")")

                Else
                    Node.Nodes.Add(sub_dir.Substring(sub_dir.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1, Len(sub_dir) - sub_dir.LastIndexOf(IO.Path.DirectorySeparatorChar) - 1))

                End If


                Dim imgName As String = sub_dir.Substring(sub_dir.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1, Len(sub_dir) - sub_dir.LastIndexOf(IO.Path.DirectorySeparatorChar) - 1)
                ' Tag and Name hold the full path because Text may carry the count; Button1 reads
                ' Tag as the destination.
                Node.LastNode.Tag = sub_dir
                Node.LastNode.Name = sub_dir
                Node.LastNode.ImageIndex = 0

                If IO.File.Exists(sub_dir & IO.Path.DirectorySeparatorChar & "notesfolder.ico") Then
                    ' Reading the bytes first means the icon file is not held open by the image.
                    Dim myimagefolder As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(sub_dir & IO.Path.DirectorySeparatorChar & "notesfolder.ico")))
                    treeIcons.Images.Add("folder-" & imgName, myimagefolder)
                    Node.LastNode.SelectedImageKey = "folder-" & imgName
                    Node.LastNode.StateImageKey = "folder-" & imgName
                    Node.LastNode.ImageKey = "folder-" & imgName
                Else
                    Node.LastNode.SelectedImageKey = "folderroot"
                    Node.LastNode.StateImageKey = "folderroot"
                    Node.LastNode.ImageKey = "folderroot"
                End If


                LoadDir(sub_dir, Node.LastNode)

            Next sub_dir

        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        Close()

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click


        If IsNothing(TreeViewNotes.SelectedNode) = True Then

            MessageBox.Show("You must select a folder to import into")
            Exit Sub

        End If



        ' The root node's Tag is notebookPath, so notes can be moved to the top level too.
        Dim thisLocation As String = TreeViewNotes.SelectedNode.Tag 'the folder to copy to
        Dim anArray() As String = Split(itemToMove, vbNewLine, , vbBinaryCompare)
        Dim folderExists As Integer = 0


        For Each item As String In anArray

            Dim filename As String = ""
            Dim folder As String = ""

            If item <> "" Then

                filename = item.Substring(item.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                folder = item.Substring(0, item.LastIndexOf(IO.Path.DirectorySeparatorChar))

                ' A note whose name already exists in the destination is counted and left where it
                ' is, never overwritten.
                If System.IO.File.Exists(thisLocation & IO.Path.DirectorySeparatorChar & filename) = True Then
                    folderExists += 1
                Else
                    IO.File.Move(item, thisLocation & IO.Path.DirectorySeparatorChar & filename)
                    ' Both views are rebuilt after every move, not once at the end.
                    createNoteBookTree()
                    createTilesView(folder)

                End If

            End If


        Next

        Close()
        Refresh()

        If folderExists > 0 Then
            MessageBox.Show(folderExists & " note(s) could not be moved because a note of the same name already existed in the destination folder.")

        Else
            MessageBox.Show("Note(s) successfully moved.")

        End If

    End Sub

End Class
