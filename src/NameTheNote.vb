Public Class NameTheNote

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        tempNoteTitle = Me.noteTitle.Text
        ' On a clash the dialog stays open and appends " (new)", so "Plan" becomes "Plan (new)",
        ' which the next OK checks again; the shared title is cleared, so closing the box there
        ' makes no note.
        If FileIO.FileSystem.FileExists(tempNotePath & IO.Path.DirectorySeparatorChar & tempNoteTitle & tempNoteType) Then
            tempNoteTitle = ""
            MsgBox("A note with this title already exists in the selected folder.")
            Me.noteTitle.Text = Me.noteTitle.Text & " (new)"
        Else
            Me.Close()
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel clears the shared title rather than leaving the last entry.
        tempNoteTitle = ""
        Me.Close()
    End Sub

    Private Sub noteTitle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles noteTitle.KeyPress
        If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = "#" Or e.KeyChar = ":" Or e.KeyChar = "?" Or e.KeyChar = "*" Or e.KeyChar = "<" Or e.KeyChar = ">" Or e.KeyChar = "|" Or e.KeyChar = """"c Then
            e.Handled = True
        End If
        ' Enter takes the same path as OK, including the existence check.
        If e.KeyChar = Chr(13) Then
            Call btnYes_Click(sender, e)
        End If
    End Sub

    Private Sub NameTheNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.noteTitle.Text = "New Note"
    End Sub

    Private Sub noteTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles noteTitle.TextChanged

    End Sub
End Class
