Imports System.IO
Imports Devv.Core.Crypto

''' <summary>
''' Tools > Change Notebook Password: checks the current password, takes the new one twice and
''' encrypts the book file and every note (.anf, .ant, .anl) under notebookPath again from the old
''' password to the new one. An empty new password stores them as plain text.
''' </summary>
Public Class changeNotebookPassword

    Private Sub changeNotebookPassword_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The default instance is reused, so no password stays in the boxes from the last time.
        If Me.Visible = True Then
            currentPassword.Text = ""
            newPassword1.Text = ""
            newPassword2.Text = ""
            currentPassword.Focus()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        If noteBookFullPath = "" Or notebookPath = "" Or File.Exists(noteBookFullPath) = False Then
            MsgBox("Open a Note Book first")
            Exit Sub
        End If

        ' Nothing and "" both mean the book has no password.
        Dim oldPassword As String = noteBookPassword
        If IsNothing(oldPassword) Then
            oldPassword = ""
        End If
        Dim newPassword As String = newPassword1.Text

        If currentPassword.Text <> oldPassword Then
            MsgBox("The current password is not correct")
            Exit Sub
        End If

        If newPassword1.Text <> newPassword2.Text Then
            MsgBox("The new passwords do not match")
            Exit Sub
        End If

        ' Open notes are written first so that the files hold their latest content.
        saveAllnotes()

        ' The book file is read as loadNotebook reads it and written as savenoteBook writes it.
        Dim bookContent As String = readFileContent(noteBookFullPath, oldPassword)
        Try
            If oldPassword <> "" Then
                bookContent = Cipher.AESDecrypt(bookContent, oldPassword)
            End If
        Catch
            MsgBox("The Note Book file could not be read with the current password. Nothing has been changed.")
            Exit Sub
        End Try
        If bookContent.StartsWith("title") = False Then
            MsgBox("The Note Book file could not be read with the current password. Nothing has been changed.")
            Exit Sub
        End If

        ' Every note is decrypted before anything is written, so a note that cannot be read does
        ' not leave the book half changed; such notes are reported and left as they are.
        Dim notePaths As New List(Of String)
        Dim noteContents As New List(Of String)
        Dim unreadable As Integer = 0
        For Each pattern As String In New String() {"*.anf", "*.ant", "*.anl"}
            For Each fileFullpath As String In Directory.GetFiles(notebookPath, pattern, SearchOption.AllDirectories)
                Dim content As String = readFileContent(fileFullpath, oldPassword)
                Try
                    If oldPassword <> "" Then
                        content = Cipher.AESDecrypt(content, oldPassword)
                    End If
                    notePaths.Add(fileFullpath)
                    noteContents.Add(content)
                Catch
                    unreadable = unreadable + 1
                End Try
            Next
        Next

        For i As Integer = 0 To notePaths.Count - 1
            Dim content As String = noteContents(i)
            If newPassword <> "" Then
                content = Cipher.AESEncrypt(content, newPassword)
            End If
            writeFileContent(notePaths(i), content)
        Next

        If newPassword <> "" Then
            bookContent = Cipher.AESEncrypt(bookContent, newPassword)
        End If
        writeFileContent(noteBookFullPath, bookContent)

        noteBookPassword = newPassword

        ' A remembered password is the old one now, so it is forgotten; the next open asks for the
        ' new password.
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\GarbeVo\NotesManager", True)
        If IsNothing(regKey) = False Then
            regKey.DeleteValue("lastAccess", False)
            regKey.Close()
        End If

        ' The open note is saved again so its editor records the new write time.
        saveAllnotes()

        If unreadable > 0 Then
            MsgBox("The Note Book password has been changed. " & unreadable & " note(s) could not be read with the current password and were left unchanged.")
        Else
            MsgBox("The Note Book password has been changed.")
        End If
        Me.Close()
    End Sub

End Class
