Imports DevComponents.DotNetBar.SuperGrid

Public Class newTask

    Dim ctl As ctlNewTaskList

    ''' <summary>
    ''' Finds the task list to add to before the dialog opens: the one in the window that was active
    ''' when New Task was clicked (a task list can be open in its own window), otherwise the one open
    ''' in the main window. The fields start empty each time.
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        ctl = Nothing
        Dim caller As Form = Form.ActiveForm
        If IsNothing(caller) = False AndAlso caller IsNot Me Then
            Dim found() As Control = caller.Controls.Find("ctlNewTaskList", True)
            If found.Length > 0 Then
                ctl = found(0)
            End If
        End If
        If IsNothing(ctl) Then
            ctl = notesmanager.ControlContainer.Controls("ctlNewTaskList")
        End If

        ' The priorities are the ones the task list's Priority column offers, e.g. "3 - high".
        taskPriority.Items.Clear()
        If IsNothing(ctl) = False Then
            Dim cbo As ComboBox = ctl.taskList.PrimaryGrid.Columns("Priority").EditControl
            For Each item As Object In cbo.Items
                taskPriority.Items.Add(item)
            Next
        End If
        If taskPriority.Items.Count > 0 Then
            taskPriority.SelectedIndex = 0
        End If

        taskTitle.Text = ""
        taskStartDate.Value = DateTime.Now
        taskStartDate.Checked = True
        taskDueDate.Value = DateTime.Now
        taskDueDate.Checked = False
        taskProgress.Value = 0
        taskDescription.Text = ""
        taskTitle.Select()

        Return MyBase.ShowDialog()
    End Function

    Private Sub nnbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nnbCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one row in the task list's column order (State, Title, Priority, Start Date, Due Date,
    ''' Progress), with the description in the row's Tag as loadNote keeps it. The list is written
    ''' at its next save.
    ''' </summary>
    Private Sub btnCreateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateTask.Click
        If Trim(taskTitle.Text) = "" Then
            MessageBox.Show("You must enter a title for the task", "Notes Manager", MessageBoxButtons.OK)
            Exit Sub
        End If
        If IsNothing(ctl) Then
            Me.Close()
            Exit Sub
        End If

        ' A cleared date check box leaves the cell empty.
        Dim startDate As Object = Nothing
        If taskStartDate.Checked = True Then
            startDate = taskStartDate.Value.Date
        End If
        Dim dueDate As Object = Nothing
        If taskDueDate.Checked = True Then
            dueDate = taskDueDate.Value.Date
        End If

        Dim progress As Integer = CInt(taskProgress.Value)
        ' A task added at 100% is done, as ticking State and progress 100 go together in the grid.
        Dim style As Integer = 0
        If progress >= 100 Then
            style = 1
        End If

        ' The title is one line of the task list file, so line breaks become spaces.
        Dim title As String = Replace(Replace(taskTitle.Text, Chr(13) + Chr(10), " "), Chr(10), " ")
        title = Replace(title, Chr(13), " ")

        Dim p As GridPanel = ctl.taskList.PrimaryGrid
        Dim r As New GridRow(style, title, taskPriority.Text, startDate, dueDate, progress)
        r.Tag = Trim(taskDescription.Text)
        p.Rows.Add(r)
        If style = 1 Then
            r.CellStyles.Default.TextColor = Color.LightGray
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
