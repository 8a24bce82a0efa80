' Searches a folder tree for note files with the extensions .anf, .ant and .anl, and lists every
' file whose text contains the query in a results tree on the notesmanager form. Each file is read
' with the notebook password and decrypted when that password is non-empty. Only .anf content goes
' through the TX Text Control converter before matching; the other two types are matched as read.
' One progress bar spans all three passes, and the dialog opens the results tab and closes itself
' when done.
Imports System.IO
Imports TXTextControl

Public Class SearchNotes

    ''' <summary>
    ''' Root folder that all three passes search, including subfolders. It must name an existing
    ''' directory before the search button is clicked, because Directory.GetFiles uses it directly.
    ''' </summary>
    Public foldertoSearch As String = ""

    Private Sub nnbCreate_Click(sender As Object, e As EventArgs) Handles nnbCreate.Click
        If searchText.Text() = "" Then
            MessageBox.Show("You must enter a search query", "Search Notes", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Results from any earlier search are removed, so the tree shows only this run's matches.
        notesmanager.searchList.Nodes.Clear()
        'Set to Zero before iterating
        ProgressBar1.Value = 0
        Dim contentsOfsearch As String
        Dim PageCount As Integer = 0
        ' The maximum is the combined file count of the three extensions, and each loop adds one
        ' per file. With 4 .anf, 2 .ant and 1 .anl files, the maximum is 7 and the bar is full
        ' after the last .anl file.
        PageCount = Directory.GetFiles(foldertoSearch, "*.anf", SearchOption.AllDirectories).Length
        PageCount = PageCount + Directory.GetFiles(foldertoSearch, "*.ant", SearchOption.AllDirectories).Length
        PageCount = PageCount + Directory.GetFiles(foldertoSearch, "*.anl", SearchOption.AllDirectories).Length
        ProgressBar1.Maximum = PageCount

        For Each fileFullpath As String In Directory.GetFiles(foldertoSearch, "*.anf", SearchOption.AllDirectories)
            contentsOfsearch = readFileContent(fileFullpath, noteBookPassword)
            ' Decryption runs only when a notebook password is set. Otherwise the content is
            ' matched exactly as readFileContent returned it.
            If Not noteBookPassword = "" Then
                contentsOfsearch = Devv.Core.Crypto.Cipher.AESDecrypt(contentsOfsearch, noteBookPassword)
            End If
            ' .anf content is loaded as RTF and saved back as plain text into the same variable,
            ' so the query is matched against visible text rather than RTF control words.
            textControl.Load(contentsOfsearch, StringStreamType.RichTextFormat)
            textControl.Save(contentsOfsearch, StringStreamType.PlainText)

            ' InStr returns a 1-based position, or 0 when there is no match, and any nonzero value
            ' counts as True. CompareMethod.Text makes the match ignore case, so the query "notes"
            ' matches "Meeting Notes" at position 9.
            If InStr(contentsOfsearch, searchText.Text, CompareMethod.Text) Then

                With notesmanager.searchList

                    ' Strips the extension and the folder path, leaving the bare file name. For
                    ' example, C:\Notes\Work\plan.anf becomes C:\Notes\Work\plan and then plan.
                    Dim fileName As String = fileFullpath.Substring(0, fileFullpath.LastIndexOf("."))
                    fileName = fileName.Substring(fileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                    'file date last modified

                    Dim fileDateCreated As String = IO.File.GetLastWriteTime(fileFullpath).Day.ToString() + " " & _
                                getMonthName(IO.File.GetLastWriteTime(fileFullpath).Month.ToString()) & " " & _
                                IO.File.GetLastWriteTime(fileFullpath).Year.ToString() & " " & _
                                IO.File.GetLastWriteTime(fileFullpath).Hour.ToString() + ":" + _
                                IO.File.GetLastWriteTime(fileFullpath).Minute.ToString().PadLeft(2, "0") + ":" + _
                                IO.File.GetLastWriteTime(fileFullpath).Second.ToString().PadLeft(2, "0")
                    ' The node shows the name and the last-write time as day, month name, year and
                    ' time. Minutes and seconds are padded to two digits but the hour is not, so 9
                    ' hours, 7 minutes and 3 seconds shows as 9:07:03. The full path is passed
                    ' along with the node.
                    .Nodes.Add(CreateChildNode(fileName, fileDateCreated, notesmanager.ImageList1.Images("001-doc.png"), notesmanager.subItemStyle, fileFullpath))

                End With
            End If
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Update()
        Next

        ' Task files skip the RTF-to-text conversion, so the query is matched against the
        ' decrypted content as it is.
        For Each fileFullpath As String In Directory.GetFiles(foldertoSearch, "*.ant", SearchOption.AllDirectories)
            contentsOfsearch = readFileContent(fileFullpath, noteBookPassword)
            If Not noteBookPassword = "" Then
                contentsOfsearch = Devv.Core.Crypto.Cipher.AESDecrypt(contentsOfsearch, noteBookPassword)
            End If

            If InStr(contentsOfsearch, searchText.Text, CompareMethod.Text) Then

                With notesmanager.searchList

                    Dim fileName As String = fileFullpath.Substring(0, fileFullpath.LastIndexOf("."))
                    fileName = fileName.Substring(fileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                    'file date last modified

                    Dim fileDateCreated As String = IO.File.GetLastWriteTime(fileFullpath).Day.ToString() + " " & _
                                getMonthName(IO.File.GetLastWriteTime(fileFullpath).Month.ToString()) & " " & _
                                IO.File.GetLastWriteTime(fileFullpath).Year.ToString() & " " & _
                                IO.File.GetLastWriteTime(fileFullpath).Hour.ToString() + ":" + _
                                IO.File.GetLastWriteTime(fileFullpath).Minute.ToString().PadLeft(2, "0") + ":" + _
                                IO.File.GetLastWriteTime(fileFullpath).Second.ToString().PadLeft(2, "0")
                    .Nodes.Add(CreateChildNode(fileName, fileDateCreated, notesmanager.ImageList1.Images("721-task_new.png"), notesmanager.subItemStyle, fileFullpath))

                End With
            End If
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Update()
        Next

        ' List files follow the same path as task files and differ only in the icon they get.
        For Each fileFullpath As String In Directory.GetFiles(foldertoSearch, "*.anl", SearchOption.AllDirectories)
            contentsOfsearch = readFileContent(fileFullpath, noteBookPassword)
            If Not noteBookPassword = "" Then
                contentsOfsearch = Devv.Core.Crypto.Cipher.AESDecrypt(contentsOfsearch, noteBookPassword)
            End If

            If InStr(contentsOfsearch, searchText.Text, CompareMethod.Text) Then

                With notesmanager.searchList

                    Dim fileName As String = fileFullpath.Substring(0, fileFullpath.LastIndexOf("."))
                    fileName = fileName.Substring(fileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                    'file date last modified

                    Dim fileDateCreated As String = IO.File.GetLastWriteTime(fileFullpath).Day.ToString() + " " & _
                                getMonthName(IO.File.GetLastWriteTime(fileFullpath).Month.ToString()) & " " & _
                                IO.File.GetLastWriteTime(fileFullpath).Year.ToString() & " " & _
                                IO.File.GetLastWriteTime(fileFullpath).Hour.ToString() + ":" + _
                                IO.File.GetLastWriteTime(fileFullpath).Minute.ToString().PadLeft(2, "0") + ":" + _
                                IO.File.GetLastWriteTime(fileFullpath).Second.ToString().PadLeft(2, "0")
                    .Nodes.Add(CreateChildNode(fileName, fileDateCreated, notesmanager.ImageList1.Images("730-list.png"), notesmanager.subItemStyle, fileFullpath))

                End With
            End If
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Update()
        Next


        'Show the search results tab
        notesmanager.DockContainerItem3.Visible = True
        ' Brings the results tab to the front on notesmanager, where the matches were added.
        notesmanager.DockContainerItem3.Selected = True
        notesmanager.DockContainerItem3.Focus()
        notesmanager.PanelDockContainer3.Select()
        ' The bar is reset before the dialog closes.
        ProgressBar1.Value = 0
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes the dialog without searching and leaves the existing results unchanged.
    ''' </summary>
    Private Sub nnbCancel_Click(sender As Object, e As EventArgs) Handles nnbCancel.Click
        Me.Close()
    End Sub


End Class
