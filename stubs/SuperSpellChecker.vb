' Stand-in for SuperSpellChecker (outside code that no registry serves): the note editor's spell
' checker. doSpellCheck walks the words of a TextControl and, for each unknown one, offers
' suggestions to replace it or ignore it. The checking is handed to WeCantSpell.Hunspell with a
' Hunspell dictionary (Debian's hunspell-en-us: /usr/share/hunspell/en_US.dic and .aff).
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports WeCantSpell.Hunspell

Namespace SuperSpellChecker

    Public Class SpellChecker
        Inherits Component

        ' The dictionary is read once and shared by every checker.
        Private Shared dictionary As WordList
        Private Shared dictionaryLoadedFrom As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' The dictionary's path without extension; .dic and .aff are added.
        ''' </summary>
        Public Property DictionaryPath As String = "/usr/share/hunspell/en_US"

        Private Function Words() As WordList
            If dictionary Is Nothing OrElse dictionaryLoadedFrom <> DictionaryPath Then
                dictionary = WordList.CreateFromFiles(DictionaryPath & ".dic", DictionaryPath & ".aff")
                dictionaryLoadedFrom = DictionaryPath
            End If
            Return dictionary
        End Function

        Public Function IsKnown(ByVal word As String) As Boolean
            Return Words().Check(word)
        End Function

        Public Function Suggestions(ByVal word As String) As List(Of String)
            Return New List(Of String)(Words().Suggest(word))
        End Function

        ''' <summary>
        ''' Checks the words of box from the start. Each unknown word is selected and a dialog
        ''' offers its suggestions: Change replaces it (keeping its formatting), Ignore skips it,
        ''' Ignore All skips it everywhere, Cancel ends the check.
        ''' </summary>
        Public Sub doSpellCheck(ByVal box As TXTextControl.TextControl)
            Dim list As WordList = Words()
            Dim ignored As New HashSet(Of String)(StringComparer.Ordinal)
            Dim wordPattern As New Regex("[\p{L}][\p{L}']*")
            Dim position As Integer = 0
            Dim cancelled As Boolean = False
            Dim keepStart As Integer = box.SelectionStart

            Do
                Dim m As Match = wordPattern.Match(box.Text, position)
                If Not m.Success Then
                    Exit Do
                End If
                Dim word As String = m.Value.TrimEnd("'"c)
                position = m.Index + m.Length
                If word = "" OrElse ignored.Contains(word) OrElse list.Check(word) Then
                    Continue Do
                End If

                box.Select(m.Index, word.Length)
                box.ScrollToCaret()
                Using dialog As New SpellCheckDialog(word, New List(Of String)(list.Suggest(word)))
                    dialog.ShowDialog(box.FindForm())
                    Select Case dialog.Action
                        Case SpellCheckAction.Change
                            box.Select(m.Index, word.Length)
                            Dim wordFont As Font = box.SelectionFont
                            box.SelectedText = dialog.Replacement
                            If wordFont IsNot Nothing Then
                                box.Select(m.Index, dialog.Replacement.Length)
                                box.SelectionFont = wordFont
                            End If
                            position = m.Index + dialog.Replacement.Length
                        Case SpellCheckAction.IgnoreAll
                            ignored.Add(word)
                        Case SpellCheckAction.Ignore
                        Case Else
                            cancelled = True
                    End Select
                End Using
            Loop Until cancelled

            If Not cancelled Then
                box.Select(Math.Min(keepStart, box.TextLength), 0)
                MessageBox.Show("The spell check is complete.", "Spell Check")
            End If
        End Sub

    End Class

    Public Enum SpellCheckAction
        Cancel
        Change
        Ignore
        IgnoreAll
    End Enum

    ''' <summary>
    ''' The word not in the dictionary, its suggestions, a Change To box and the Change, Ignore,
    ''' Ignore All and Cancel buttons.
    ''' </summary>
    Public Class SpellCheckDialog
        Inherits Form

        Public Property Action As SpellCheckAction = SpellCheckAction.Cancel
        Public Property Replacement As String = ""

        Friend WithEvents notInDictionary As New TextBox()
        Friend WithEvents changeTo As New TextBox()
        Friend WithEvents suggestionList As New ListBox()
        Friend WithEvents btnChange As New Button()
        Friend WithEvents btnIgnore As New Button()
        Friend WithEvents btnIgnoreAll As New Button()
        Friend WithEvents btnCancel As New Button()

        Public Sub New(ByVal word As String, ByVal suggestions As List(Of String))
            Text = "Spell Check"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(360, 230)

            Dim label1 As New Label()
            label1.Text = "Not in dictionary:"
            label1.Location = New Point(8, 8)
            label1.AutoSize = True
            notInDictionary.Name = "notInDictionary"
            notInDictionary.ReadOnly = True
            notInDictionary.Text = word
            notInDictionary.Location = New Point(8, 26)
            notInDictionary.Width = 240

            Dim label2 As New Label()
            label2.Text = "Change to:"
            label2.Location = New Point(8, 54)
            label2.AutoSize = True
            changeTo.Name = "changeTo"
            changeTo.Location = New Point(8, 72)
            changeTo.Width = 240

            suggestionList.Name = "suggestionList"
            suggestionList.Location = New Point(8, 100)
            suggestionList.Size = New Size(240, 120)
            For Each suggestion As String In suggestions
                suggestionList.Items.Add(suggestion)
            Next
            If suggestionList.Items.Count > 0 Then
                suggestionList.SelectedIndex = 0
                changeTo.Text = suggestions(0)
            Else
                suggestionList.Items.Add("(no suggestions)")
                suggestionList.Enabled = False
                changeTo.Text = word
            End If

            btnChange.Name = "btnChange"
            btnChange.Text = "Change"
            btnChange.Location = New Point(262, 24)
            btnIgnore.Name = "btnIgnore"
            btnIgnore.Text = "Ignore"
            btnIgnore.Location = New Point(262, 70)
            btnIgnoreAll.Name = "btnIgnoreAll"
            btnIgnoreAll.Text = "Ignore All"
            btnIgnoreAll.Location = New Point(262, 100)
            btnCancel.Name = "btnCancel"
            btnCancel.Text = "Cancel"
            btnCancel.Location = New Point(262, 196)
            For Each b As Button In New Button() {btnChange, btnIgnore, btnIgnoreAll, btnCancel}
                b.Width = 88
            Next

            Controls.AddRange(New Control() {label1, notInDictionary, label2, changeTo, suggestionList, btnChange, btnIgnore, btnIgnoreAll, btnCancel})
            AcceptButton = btnChange
            CancelButton = btnCancel
        End Sub

        Private Sub suggestionList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles suggestionList.SelectedIndexChanged
            If suggestionList.Enabled AndAlso suggestionList.SelectedItem IsNot Nothing Then
                changeTo.Text = CStr(suggestionList.SelectedItem)
            End If
        End Sub

        Private Sub suggestionList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles suggestionList.DoubleClick
            btnChange.PerformClick()
        End Sub

        Private Sub btnChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChange.Click
            If changeTo.Text = "" Then
                Exit Sub
            End If
            Replacement = changeTo.Text
            Action = SpellCheckAction.Change
            Close()
        End Sub

        Private Sub btnIgnore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnIgnore.Click
            Action = SpellCheckAction.Ignore
            Close()
        End Sub

        Private Sub btnIgnoreAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnIgnoreAll.Click
            Action = SpellCheckAction.IgnoreAll
            Close()
        End Sub

        Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
            Action = SpellCheckAction.Cancel
            Close()
        End Sub
    End Class

End Namespace
