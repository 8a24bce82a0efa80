''' <summary>
''' Collects a name in the shared tempNoteTitle: OK copies the box's text and closes, Cancel empties
''' it and closes, and Enter acts as OK.
''' </summary>
Public Class newColumn

    Private Sub noteTitle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles noteTitle.KeyPress
        ' Marking these keys handled keeps them from being typed into the title.
        If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = "#" Or e.KeyChar = ":" Or e.KeyChar = "?" Or e.KeyChar = "*" Or e.KeyChar = "<" Or e.KeyChar = ">" Or e.KeyChar = "|" Or e.KeyChar = """"c Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then
            Call btnYes_Click(sender, e)
        End If
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        ' No existing-file check is made here, unlike NameTheNote.
        tempNoteTitle = Me.noteTitle.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        tempNoteTitle = ""
        Me.Close()
    End Sub
End Class
