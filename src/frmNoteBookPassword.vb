Imports Devv.Core.Crypto

Public Class frmNoteBookPassword
    ''' <summary>
    ''' Saves the typed password in the shared noteBookPassword. If "remember" is checked, it also
    ''' stores the password encrypted in the current user's registry, then closes.
    ''' </summary>
    Private Sub openNoteBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openNoteBook.Click
        noteBookPassword = opennbPassword.Text
        If chkRemember.Checked = True Then
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
            ' Creates the key path if it is missing, so reopening it for writing below does not
            ' return Nothing.
            regKey.CreateSubKey("GarbeVo")
            regKey.CreateSubKey("GarbeVo\NotesManager")
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\GarbeVo\NotesManager", True)
            ' Only the AES output of Cipher.AESEncrypt is written to lastAccess, never the plain
            ' text.
            Dim encryptedPW As String = Cipher.AESEncrypt(opennbPassword.Text, "notespassword")
            regKey.SetValue("lastAccess", encryptedPW)
            regKey.Close()
        End If
        Me.Close()
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        ' Clearing the shared value on cancel means no earlier password survives after the form
        ' closes.
        noteBookPassword = ""
        Me.Close()
    End Sub
    Private Sub opennbPassword_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles opennbPassword.KeyUp
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Return Then
            ' Pressing Return accepts the password like the button but skips the registry step.
            ' Suppressing the key press keeps the keystroke from reaching the text box.
            e.SuppressKeyPress = True
            noteBookPassword = opennbPassword.Text
            Me.Close()
        End If
    End Sub
    Private Sub chkRemember_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRemember.CheckedChanged

    End Sub
End Class
