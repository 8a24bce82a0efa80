Public Class RenameFolder

    Public thisLocation As String = ""

    Private Sub cancel_Click(sender As System.Object, e As System.EventArgs) Handles cancel.Click

        Close()

    End Sub

    Private Sub createFolder_Click(sender As System.Object, e As System.EventArgs) Handles createFolder.Click

        thisLocation = notesmanager.TreeViewNotes.SelectedNode.Tag
        ' Parent of the selected folder, e.g. "C:\Notes\Work" gives "C:\Notes", so the renamed
        ' folder keeps the same parent.
        Dim currentPath As String = thisLocation.Substring(0, thisLocation.LastIndexOf(IO.Path.DirectorySeparatorChar))
        Dim newPath As String = currentPath & IO.Path.DirectorySeparatorChar & newFoldername.Text

        If System.IO.Directory.Exists(newPath) Then
            MessageBox.Show("A folder already exists with this name.")
            Exit Sub
        End If


        ' The tree is rebuilt only after the move, so it shows the new name. A move that fails,
        ' such as into a folder that is not there, is reported and the dialog stays open.
        Try
            IO.Directory.Move(thisLocation, newPath)
        Catch ex As Exception
            MessageBox.Show("The folder could not be renamed: " & ex.Message)
            Exit Sub
        End Try
        createNoteBookTree()
        closeExistingNote(False)

        notesmanager.notesList.Nodes.Clear()
        Close()

    End Sub

    Private Sub newFoldername_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles newFoldername.KeyPress

        ' These keystrokes are dropped before reaching the box.
        If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = "#" Or e.KeyChar = ":" Or e.KeyChar = "(" Or e.KeyChar = ")" Or e.KeyChar = "." Then
            e.Handled = True
        End If

    End Sub

    Private Sub RenameFolder_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        newFoldername.Focus()

    End Sub

End Class
