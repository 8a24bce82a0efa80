' Asks for a folder name and creates that folder under parentLocation, refusing a name that
' already exists there. Characters that cannot appear in a folder name are blocked as they are
' typed.
Imports System.IO

Public Class frmCreateFolder
    Public parentLocation As String = ""

    Private Sub openNoteBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles createFolder.Click
        ' An existing name keeps the form open so another name can be entered.
        If Directory.Exists(parentLocation & IO.Path.DirectorySeparatorChar & newFoldername.Text) Then
            MessageBox.Show("A folder with this name already exists. Please enter a different name.")
            Exit Sub
        End If
        Microsoft.VisualBasic.FileIO.FileSystem.CreateDirectory(parentLocation & IO.Path.DirectorySeparatorChar & newFoldername.Text)

        Me.Close()
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub newFoldername_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles newFoldername.KeyPress

        ' Setting Handled drops the keystroke so the character never reaches the box; this covers
        ' path separators, dot, parentheses, quotes and other reserved symbols.
        If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = "#" Or e.KeyChar = ":" Or e.KeyChar = "(" Or e.KeyChar = ")" Or e.KeyChar = "." Or e.KeyChar = "<" Or e.KeyChar = ">" Or e.KeyChar = "?" Or e.KeyChar = "|" Or e.KeyChar = """"c Then
            e.Handled = True
        End If

    End Sub

    Private Sub frmCreateFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The name box gets focus so the user can type straight away.
        newFoldername.Focus()
    End Sub
End Class
