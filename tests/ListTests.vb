Imports System.Drawing.Printing
Imports System.Reflection
Imports DevComponents.DotNetBar.SuperGrid

''' <summary>Task lists (.ant) and lists (.anl), their dialogs, files, export and print.</summary>
Public Class ListTests
    Implements IDisposable

    ''' <summary>Closes the notebook a test made, so the next test (of any class) starts without one.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Pump after the click lets the work started by closing finish before this test's object
        ' is gone.
        OnUi(Sub()
                 Main.CloseNoteBookToolStripMenuItem.PerformClick()
                 Pump()
             End Sub)
    End Sub

    '---- helpers ----

    ''' <summary>Clicks a toolbar button as its Bar does.</summary>
    Private Shared Sub ClickItem(ByVal item As DevComponents.DotNetBar.BaseItem)
        ' RaiseClick is not public, so it is found by reflection with NonPublic and Instance and
        ' invoked with no arguments. This runs the item's Click handlers without any mouse input
        ' reaching the bar.
        GetType(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, Nothing)
        ' The 100 passed to Pump gives the click's handlers and any dialog answers queued
        ' beforehand time to run before the caller checks the result.
        Pump(100)
    End Sub

    Private Shared Function View(ByVal grid As SuperGridControl) As DataGridView
        ' The SuperGridControl hosts a DataGridView among its child controls, and the helpers
        ' below drive that view directly. First throws InvalidOperationException if the grid holds
        ' no DataGridView.
        Return grid.Controls.OfType(Of DataGridView)().First()
    End Function

    Private Shared Sub Raise(ByVal v As DataGridView, ByVal name As String, ByVal args As EventArgs)
        ' The protected On* method is looked up by name and by the exact runtime type of args. For
        ' example, a DataGridViewCellMouseEventArgs selects
        ' OnCellMouseClick(DataGridViewCellMouseEventArgs). If no method matches, GetMethod
        ' returns Nothing and Invoke fails with a NullReferenceException.
        GetType(DataGridView).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(v, {args})
        Pump(100)
    End Sub

    ''' <summary>Clicks a cell as a user does: it becomes current and the grid's click events run.</summary>
    Private Shared Sub ClickCell(ByVal grid As SuperGridControl, ByVal row As Integer, ByVal column As String)
        Dim v = View(grid)
        ' Setting CurrentCell first makes the clicked cell current, as a real click would, before
        ' the click event runs.
        v.CurrentCell = v.Rows(row).Cells(column)
        ' The arguments are column index, row index, local point (3, 3), and a single left click
        ' at the same point.
        Raise(v, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(v.Columns(column).Index, row, 3, 3, New MouseEventArgs(MouseButtons.Left, 1, 3, 3, 0)))
        ' If the click put the cell into edit mode, CancelEdit then EndEdit leaves it without a
        ' pending change, so later reads see the stored value. In this one-line If both calls run
        ' only when the cell is editing.
        If v.IsCurrentCellInEditMode Then v.CancelEdit() : v.EndEdit()
    End Sub

    ''' <summary>Edits a cell in place: its editor gets the text and the edit ends.</summary>
    Private Shared Sub EditCell(ByVal grid As SuperGridControl, ByVal row As Integer, ByVal column As String, ByVal text As String)
        Dim v = View(grid)
        v.CurrentCell = v.Rows(row).Cells(column)
        ' BeginEdit(True) selects all the text in the editor, so the assigned text replaces the
        ' old value rather than adding to it.
        v.BeginEdit(True)
        ' Date cells edit through a DateTimePicker. Checked is set to True so the date counts as
        ' set, and the text is parsed with CDate using the current culture. That is why the test
        ' passes ToShortDateString output.
        Dim picker = TryCast(v.EditingControl, DateTimePicker)
        If picker Is Nothing Then
            v.EditingControl.Text = text
        Else
            picker.Checked = True
            picker.Value = CDate(text)
        End If
        ' NotifyCurrentCellDirty(True) marks the cell changed, so EndEdit commits the editor value
        ' to the grid. Without it the edit could end with the old value kept. For example, "150"
        ' typed into Progress is committed and then reads back as 100.
        v.NotifyCurrentCellDirty(True)
        v.EndEdit()
        Pump(100)
    End Sub

    ''' <summary>
    ''' Check box cells have no editing control. Their value is set through
    ''' IDataGridViewEditingCell.EditingCellFormattedValue, then marked dirty and committed as in
    ''' EditCell. CType throws InvalidCastException if the cell is not an editing cell.
    ''' </summary>
    Private Shared Sub Tick(ByVal grid As SuperGridControl, ByVal row As Integer, ByVal column As String, ByVal value As Boolean)
        Dim v = View(grid)
        v.CurrentCell = v.Rows(row).Cells(column)
        v.BeginEdit(True)
        CType(v.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = value
        v.NotifyCurrentCellDirty(True)
        v.EndEdit()
        Pump(100)
    End Sub

    Private Shared Sub ClickHeader(ByVal grid As SuperGridControl, ByVal column As String, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Dim v = View(grid)
        ' A row index of -1 marks the header row. Left clicks change the sort, and the tests pass
        ' MouseButtons.Right to open the column menu.
        Raise(v, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(v.Columns(column).Index, -1, 5, 5, New MouseEventArgs(button, 1, 5, 5, 0)))
    End Sub

    Private Shared Function Cells(ByVal grid As SuperGridControl, ByVal column As String) As String()
        ' Values are read from the SuperGrid's PrimaryGrid rows, not from the DataGridView. CStr
        ' turns Nothing into Nothing and a Boolean into "True" or "False". Cast throws if a row is
        ' not a GridRow.
        Return grid.PrimaryGrid.Rows.Cast(Of GridRow)().Select(Function(r) CStr(r.Cells(column).Value)).ToArray()
    End Function

    ''' <summary>Makes a notebook and selects its root folder in the tree.</summary>
    Private Shared Function Book(Optional ByVal password As String = "") As String
        ' Guid "N" format gives 32 hex digits, and the first four are appended. Each call
        ' therefore makes a notebook named like "Lists" plus four hex characters, so names from
        ' earlier tests rarely clash.
        Dim folder As String = NewNotebook("Lists" & Guid.NewGuid().ToString("N").Substring(0, 4), password)
        ' Nodes(0) is the notebook's root folder. Selecting it makes New Item create its file
        ' there, which is the folder returned and checked with File.Exists.
        Main.TreeViewNotes.SelectedNode = Main.TreeViewNotes.Nodes(0)
        Pump()
        Return folder
    End Function

    Private Shared Function NewTaskList(ByVal title As String) As ctlNewTaskList
        ' The answer for the New Item dialog is registered before the menu click, because the
        ' dialog appears during that click.
        Click("New Item", "OK", Sub(f) Field(f, "noteTitle").Text = title)
        Main.NewTaskListToolStripMenuItem.PerformClick()
        Pump()
        ' The editor is found by control name in ControlContainer. CType of Nothing gives Nothing
        ' when no task list control is shown.
        Return CType(Main.ControlContainer.Controls("ctlNewTaskList"), ctlNewTaskList)
    End Function

    Private Shared Sub AddTask(ByVal ctl As ctlNewTaskList, ByVal title As String, ByVal priority As String, ByVal progress As Integer, ByVal description As String)
        Click("New Task", "Add Task", Sub(f)
                                          Field(f, "taskTitle").Text = title
                                          ' Priority is chosen by item, so the text must equal one
                                          ' of the combo's items, for example "3 - high".
                                          CType(Field(f, "taskPriority"), ComboBox).SelectedItem = priority
                                          ' NumericUpDown.Value throws ArgumentOutOfRangeException
                                          ' for values outside its Minimum to Maximum range.
                                          CType(Field(f, "taskProgress"), NumericUpDown).Value = progress
                                          Field(f, "taskDescription").Text = description
                                      End Sub)
        ' btnNewTask shows the New Task dialog, whose answer was registered just above.
        ClickItem(ctl.btnNewTask)
        Pump()
    End Sub

    ''' <summary>Opens a note of the selected folder as a double click on its tile does.</summary>
    Private Shared Sub OpenTile(ByVal title As String)
        ' First throws if no tile in the selected folder has that title.
        Main.notesList.SelectedNode = Main.notesList.Nodes.Cast(Of DevComponents.AdvTree.Node)().First(Function(n) n.Text = title)
        ' notesList_DoubleClick is private on notesmanager, so it is invoked by reflection on Main
        ' with notesList as sender, as a double click would call it.
        GetType(notesmanager).GetMethod("notesList_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {Main.notesList, EventArgs.Empty})
        Pump()
    End Sub

    '---- task lists ----

    <Fact>
    Public Sub TaskListAddsTasksAndKeepsThemAcrossLeaving()
        ' Besides adding tasks, this checks that state, progress, description (kept in each row's
        ' Tag), row colour and sort survive saving and reopening.
        OnUi(Sub()
                 StartApp()
                 Dim folder As String = Book()
                 Dim ctl = NewTaskList("Chores")
                 Assert.True(File.Exists(Path.Combine(folder, "Chores.ant")))
                 AddTask(ctl, "Buy milk", "3 - high", 20, "two litres")
                 AddTask(ctl, "Clean car", "1 - low", 0, "")
                 Assert.Equal({"Buy milk", "Clean car"}, Cells(ctl.taskList, "Title"))
                 Assert.Equal({"3 - high", "1 - low"}, Cells(ctl.taskList, "Priority"))
                 Assert.Equal("two litres", ctl.taskList.PrimaryGrid.Rows(0).Tag)
                 ' Ticking State on "Clean car" sets its progress to 100 and greys the row; both
                 ' effects are checked after reopening.
                 Tick(ctl.taskList, 1, "State", True)
                 ' The first header click sorts ascending and the second descending, giving "Clean
                 ' car" before "Buy milk".
                 ClickHeader(ctl.taskList, "Title")
                 ClickHeader(ctl.taskList, "Title")
                 Assert.Equal({"Clean car", "Buy milk"}, Cells(ctl.taskList, "Title"))

                 ' Making another task list leaves Chores, which saves it. Reopening its tile then
                 ' reads everything back from Chores.ant.
                 NewTaskList("Other")
                 OpenTile("Chores")
                 ctl = CType(Main.ControlContainer.Controls("ctlNewTaskList"), ctlNewTaskList)
                 Assert.Equal("Chores", ctl.TextBox1.Text)
                 Assert.Equal({"Clean car", "Buy milk"}, Cells(ctl.taskList, "Title"))
                 ' Sorted rows after reopening: row 0 is the ticked "Clean car" with progress 100,
                 ' row 1 is "Buy milk" with 20.
                 Assert.Equal({"1", "0"}, Cells(ctl.taskList, "State"))
                 Assert.Equal({"100", "20"}, Cells(ctl.taskList, "Progress"))
                 Assert.Equal({"", "two litres"}, ctl.taskList.PrimaryGrid.Rows.Cast(Of GridRow)().Select(Function(r) CStr(r.Tag)).ToArray())
                 Assert.Equal(Color.LightGray, ctl.taskList.PrimaryGrid.Rows(0).CellStyles.Default.TextColor)
                 Assert.Equal("Title", ctl.taskList.PrimaryGrid.SortColumns(0).Name)
                 Assert.Equal(SortDirection.Descending, ctl.taskList.PrimaryGrid.SortColumns(0).SortDirection)

                 ' An attachment copied out over a file that is there replaces it once the save dialog's question is answered.
                 Dim source As String = Path.Combine(NewFolder("files"), "plan.txt")
                 File.WriteAllText(source, "the plan")
                 ' The file to attach is chosen in advance for the Open dialog that the Attach
                 ' File menu shows.
                 ChooseFile(source, "Open")
                 Main.AttachFileToNoteToolStripMenuItem.PerformClick()
                 Pump()
                 Dim copy As String = Path.Combine(NewFolder("out"), "copy.txt")
                 ' copy.txt already exists with "old", so the copy must replace it; the asserted
                 ' "the plan" proves it did.
                 File.WriteAllText(copy, "old")
                 ctl.attachedFiles.Items(0).Selected = True
                 ChooseFile(copy, "Save")
                 Message("OK")
                 ctl.CopyFileToolStripMenuItem.PerformClick()
                 Assert.Equal("the plan", File.ReadAllText(copy))
                 Assert.Equal(0, Pending())
             End Sub)
    End Sub

    <Fact>
    Public Sub TaskStateAndProgressGoTogetherAndProgressIsCapped()
        ' Ticking State sets progress to 100 and greys the row, and unticking clears the colour
        ' again. A progress above 100 is capped at 100 and ticks State. Priority and Due Date edit
        ' in place.
        OnUi(Sub()
                 StartApp()
                 Book()
                 Dim ctl = NewTaskList("Rules")
                 AddTask(ctl, "One", "0 - none", 10, "")
                 AddTask(ctl, "Two", "0 - none", 10, "")
                 Dim rows = ctl.taskList.PrimaryGrid.Rows
                 Tick(ctl.taskList, 0, "State", True)
                 Assert.Equal(100, CInt(rows(0).Cells("Progress").Value))
                 Assert.Equal(Color.LightGray, rows(0).CellStyles.Default.TextColor)
                 Tick(ctl.taskList, 0, "State", False)
                 ' An empty TextColor means no row colour is set, so the grid's default applies.
                 Assert.True(rows(0).CellStyles.Default.TextColor.IsEmpty)
                 EditCell(ctl.taskList, 1, "Progress", "150")
                 Assert.Equal(100, CInt(rows(1).Cells("Progress").Value))
                 ' Capping 150 to 100 also ticks State, the reverse of the tick-to-100 rule above.
                 Assert.True(CBool(rows(1).Cells("State").Value))
                 EditCell(ctl.taskList, 1, "Progress", "40")
                 Assert.Equal(40, CInt(rows(1).Cells("Progress").Value))
                 EditCell(ctl.taskList, 1, "Priority", "5 - urgent")
                 Assert.Equal("5 - urgent", rows(1).Cells("Priority").Value)
                 EditCell(ctl.taskList, 1, "Due Date", New Date(2030, 1, 2).ToShortDateString())
                 Assert.Equal(New Date(2030, 1, 2), CDate(rows(1).Cells("Due Date").Value))
             End Sub)
    End Sub

    <Fact>
    Public Sub DescriptionPanelEditsTheSelectedTask()
        ' The description panel shows the selected task's text. Text typed into it is stored in
        ' that row's Tag when another row is clicked.
        OnUi(Sub()
                 StartApp()
                 Book()
                 Dim ctl = NewTaskList("Described")
                 AddTask(ctl, "One", "0 - none", 0, "first")
                 AddTask(ctl, "Two", "0 - none", 0, "second")
                 Main.ShowHideTaskListDescriptionPanelToolStripMenuItem.PerformClick()
                 ' The first toggle hides the panel (height 0) and the second shows it at height
                 ' 60.
                 Assert.Equal(0, ctl.taskDescription.Height)
                 Main.ShowHideTaskListDescriptionPanelToolStripMenuItem.PerformClick()
                 Assert.Equal(60, ctl.taskDescription.Height)
                 ClickCell(ctl.taskList, 1, "Title")
                 Assert.Equal("second", ctl.taskDescription.Text)
                 ctl.taskDescription.Text = "changed"
                 ClickCell(ctl.taskList, 0, "Title")
                 Assert.Equal("first", ctl.taskDescription.Text)
                 ' The text typed while row 1 was selected was saved into row 1's Tag when row 0
                 ' was clicked.
                 Assert.Equal("changed", ctl.taskList.PrimaryGrid.Rows(1).Tag)
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteTaskAndDeleteCompletedAskFirst()
        ' Both delete buttons ask first. The queued "No" keeps all three rows, and each "Yes" lets
        ' the delete go ahead.
        OnUi(Sub()
                 StartApp()
                 Book()
                 Dim ctl = NewTaskList("Deleting")
                 AddTask(ctl, "One", "0 - none", 0, "")
                 AddTask(ctl, "Two", "0 - none", 100, "")
                 AddTask(ctl, "Three", "0 - none", 0, "")
                 ClickCell(ctl.taskList, 0, "Title")
                 Message("No")
                 ClickItem(ctl.deleteTask)
                 Pump()
                 Assert.Equal(3, ctl.taskList.PrimaryGrid.Rows.Count)
                 Message("Yes")
                 ' With row 0 current, the confirmed delete removes "One".
                 ClickItem(ctl.deleteTask)
                 Pump()
                 Assert.Equal({"Two", "Three"}, Cells(ctl.taskList, "Title"))
                 Message("Yes")
                 ' ButtonItem1 removes only the completed task, "Two", the one added with progress
                 ' 100.
                 ClickItem(ctl.ButtonItem1)
                 Pump()
                 Assert.Equal({"Three"}, Cells(ctl.taskList, "Title"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TaskListExportsCsvAndPrints()
        ' Export writes a header line and one quoted row per task. Print renders through a preview
        ' controller and must contain the task's title and priority.
        OnUi(Sub()
                 StartApp()
                 Book()
                 Dim ctl = NewTaskList("Exported")
                 AddTask(ctl, "Say ""hi""", "2 - medium", 30, "a note")
                 Dim csv As String = ExportCsv(Sub() Main.ExportCommaSeperatedcsvToolStripMenuItem.PerformClick())
                 ' Splitting on CRLF and dropping empty entries ignores a trailing line break.
                 ' That leaves exactly the header and one task, hence the length 2 checked below.
                 Dim lines = csv.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                 Assert.Equal("""State"",""Title"",""Description"",""Priority"",""Start Date"",""Due Date"",""Progress""", lines(0))
                 ' Every field is quoted and inner quotes are doubled, so Say "hi" is written as
                 ' "Say ""hi""". State "0" comes first, and the dates between priority and
                 ' progress are not checked.
                 Assert.StartsWith("""0"",""Say """"hi"""""",""a note"",""2 - medium"",", lines(1))
                 Assert.EndsWith(""",""30""", lines(1))
                 Assert.Equal(2, lines.Length)
                 Dim printed = Print(ctl.printHost)
                 Assert.Contains("Say ""hi""", printed)
                 Assert.Contains("2 - medium", printed)
             End Sub)
    End Sub

    ''' <summary>Runs the export and answers its save dialog with a new file; returns the file's text.</summary>
    Private Shared Function ExportCsv(ByVal export As Action) As String
        Dim target As String = Path.Combine(NewFolder("csv"), "out.csv")
        ' The save dialog is recognised by being visible, modal and titled "Export CSV File". Its
        ' file name box is the only editable combo (DropDown style), and the full target path is
        ' typed there.
        Answer(Function(f) f.Visible AndAlso f.Modal AndAlso f.Text = "Export CSV File",
               Sub(f)
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = target
                   FindButton(f, "Save").PerformClick()
               End Sub)
        ' "OK" is queued for the message shown after export; its text is checked against
        ' Messages.Last().
        Message("OK")
        export()
        ' The 300 passed to Pump gives the export time to write the file before it is read.
        Pump(300)
        Assert.Equal("CSV File Exported.", Messages.Last())
        Return File.ReadAllText(target)
    End Function

    ''' <summary>Prints the open note through File > Print without a printer; returns the printed text.</summary>
    Private Shared Function Print(ByVal host As TXTextControl.TextControl) As String
        ' PrintController is shared by all TextControls. A PreviewPrintController renders pages to
        ' images, so printing needs no printer. The Finally block resets it even if the click
        ' throws, so later prints are unaffected.
        TXTextControl.TextControl.PrintController = New PreviewPrintController()
        Try
            Main.PrintNoteToolStripMenuItem.PerformClick()
        Finally
            TXTextControl.TextControl.PrintController = Nothing
        End Try
        ' PrintedPages greater than 0 shows at least one page was rendered. The host's Text is
        ' returned because that is the content that was printed.
        Assert.True(host.PrintedPages > 0)
        Return host.Text
    End Function
    '---- lists ----

    ''' <summary>File > New Item > New List; setup runs in the layout dialog, whose Create List or Cancel it clicks.</summary>
    Private Shared Function NewList(ByVal title As String, ByVal setup As Action(Of Form)) As ctlNewList
        Click("New Item", "OK", Sub(f) Field(f, "noteTitle").Text = title)
        ' The dialog still lists the columns of the last list made in this run: delete them first.
        Answer(Function(f) f.Visible AndAlso f.Text = "Setup new list",
               Sub(f)
                   Dim list = CType(Field(f, "lstColumns"), ListBox)
                   ' Each pass deletes the first entry, so the loop ends with an empty column list
                   ' whatever the previous run left there.
                   While list.Items.Count > 0
                       list.SelectedIndex = 0
                       FindButton(f, "Delete Column").PerformClick()
                   End While
                   ' Finally closes the dialog if setup left it open, for example after a failed
                   ' assertion or a refused Create List. Otherwise the open dialog would stop the
                   ' test.
                   Try
                       setup(f)
                   Finally
                       If f.Visible Then f.Close()
                   End Try
               End Sub)
        Main.NewListToolStripMenuItem.PerformClick()
        Pump()
        ' After Cancel no list control is shown, so this returns Nothing; the layout test relies
        ' on that.
        Return CType(Main.ControlContainer.Controls("ctlNewList"), ctlNewList)
    End Function

    Private Shared Sub AddColumn(ByVal f As Form, ByVal name As String, ByVal type As String)
        Field(f, "txtColName").Text = name
        Dim types = CType(Field(f, "cboColType"), ComboBox)
        ' The type is chosen by display text, for example "Decimal". First throws if the combo has
        ' no such type.
        types.SelectedItem = types.Items.Cast(Of Object)().First(Function(i) i.ToString() = type)
        FindButton(f, "Add Column").PerformClick()
    End Sub

    Private Shared Function Entries(ByVal f As Form) As String()
        ' Entries read as "name [type]", for example "cText [Text]".
        Return CType(Field(f, "lstColumns"), ListBox).Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
    End Function

    Private Shared Sub UsePreset(ByVal f As Form, ByVal preset As String)
        Dim presets = CType(Field(f, "cboPreset"), ComboBox)
        presets.SelectedItem = presets.Items.Cast(Of Object)().First(Function(i) i.ToString() = preset)
        FindButton(f, "Use Preset").PerformClick()
    End Sub

    Private Shared Function Headers(ByVal ctl As ctlNewList) As String()
        ' Each entry is header text and editor type name, for example
        ' "cNumber:GridIntegerInputEditControl".
        Return ctl.taskList.PrimaryGrid.Columns.Cast(Of GridColumn)().Select(Function(c) c.HeaderText & ":" & c.EditorType.Name).ToArray()
    End Function

    ''' <summary>New Item: fills the dialog's inputs (one per column, in column order) and adds the entry.</summary>
    Private Shared Sub AddItem(ByVal ctl As ctlNewList, ByVal ParamArray values() As Object)
        Click("New List Entry", "Add Entry", Sub(f)
                                                 ' The dialog's inputs are the Panel1 controls with a
                                                 ' Tag set, taken in Controls order. values(i) fills
                                                 ' inputs(i). Fewer values leave the remaining inputs
                                                 ' as they are; more values throw
                                                 ' IndexOutOfRangeException.
                                                 Dim inputs = Field(f, "Panel1").Controls.Cast(Of Control)().Where(Function(c) c.Tag IsNot Nothing).ToArray()
                                                 For i As Integer = 0 To values.Length - 1
                                                     If TypeOf inputs(i) Is CheckBox Then
                                                         CType(inputs(i), CheckBox).Checked = CBool(values(i))
                                                     ElseIf TypeOf inputs(i) Is DateTimePicker Then
                                                         ' A Nothing date unticks the picker, so the entry
                                                         ' gets no date. Any other value ticks it and sets
                                                         ' the parsed date.
                                                         CType(inputs(i), DateTimePicker).Checked = values(i) IsNot Nothing
                                                         If values(i) IsNot Nothing Then CType(inputs(i), DateTimePicker).Value = CDate(values(i))
                                                     ElseIf TypeOf inputs(i) Is NumericUpDown Then
                                                         CType(inputs(i), NumericUpDown).Value = CDec(values(i))
                                                     Else
                                                         inputs(i).Text = CStr(values(i))
                                                     End If
                                                 Next
                                             End Sub)
        ClickItem(ctl.btnNewTask)
        Pump()
    End Sub

    <Fact>
    Public Sub ListLayoutDialogBuildsTheColumns()
        ' The layout dialog adds, moves, deletes and replaces columns (presets included) before
        ' the list is made. The test then checks editor types, check box storage, saving on New
        ' List, and the " (new)" rename on a title clash.
        OnUi(Sub()
                 StartApp()
                 Dim folder = Book()
                 ' Cancel makes no list.
                 Dim none = NewList("Nothing", Sub(f) FindButton(f, "Cancel").PerformClick())
                 Assert.Null(none)
                 Assert.False(File.Exists(Path.Combine(folder, "Nothing.anl")))
                 ' Four answers are queued for the Layout run. The refusal of a Create List with
                 ' no columns is checked later as the fourth message from the end, so three more
                 ' messages follow it.
                 Message("OK")
                 Message("No")
                 Message("Yes")
                 Message("Yes")
                 Dim ctl = NewList("Layout", Sub(f)
                                                 FindButton(f, "Create List").PerformClick()
                                                 ' With no columns, Create List is refused and the
                                                 ' dialog stays open.
                                                 Assert.True(f.Visible)
                                                 Assert.Equal(Nothing, CType(Field(f, "lstColumns"), ListBox).Items.Cast(Of Object).FirstOrDefault())
                                                 For Each t In {"Text", "Number", "Decimal", "Checkbox", "Date"}
                                                     AddColumn(f, "c" & t, t)
                                                 Next
                                                 Dim list = CType(Field(f, "lstColumns"), ListBox)
                                                 list.SelectedIndex = 2
                                                 ' Move Up on index 2 swaps cNumber and cDecimal, so
                                                 ' cDecimal moves to index 1.
                                                 FindButton(f, "Move Up").PerformClick()
                                                 Assert.Equal({"cText [Text]", "cDecimal [Decimal]", "cNumber [Number]", "cCheckbox [Checkbox]", "cDate [Date]"}, Entries(f))
                                                 ' Two Move Downs carry cDecimal from index 1 to
                                                 ' index 3, past cNumber and cCheckbox, as the next
                                                 ' assertion shows.
                                                 FindButton(f, "Move Down").PerformClick()
                                                 FindButton(f, "Move Down").PerformClick()
                                                 Assert.Equal({"cText [Text]", "cNumber [Number]", "cCheckbox [Checkbox]", "cDecimal [Decimal]", "cDate [Date]"}, Entries(f))
                                                 list.SelectedIndex = 2
                                                 ' Index 2 is now cCheckbox; deleting it leaves four
                                                 ' columns.
                                                 FindButton(f, "Delete Column").PerformClick()
                                                 Assert.Equal(4, list.Items.Count)
                                                 UsePreset(f, "Contact List")
                                                 ' The first Use Preset leaves the four columns
                                                 ' unchanged. The second replaces them with the
                                                 ' contact columns, from Surname to Date of Birth.
                                                 Assert.Equal(4, list.Items.Count)
                                                 UsePreset(f, "Contact List")
                                                 Assert.Equal("Surname [Text]", Entries(f)(0))
                                                 Assert.Equal("Date of Birth [Date]", Entries(f).Last())
                                                 UsePreset(f, "Software Registrations")
                                                 Assert.Equal(7, list.Items.Count)
                                                 ' Items are cleared on the ListBox directly, and the
                                                 ' five typed columns are added again for the list
                                                 ' that gets created.
                                                 list.Items.Clear()
                                                 For Each t In {"Text", "Number", "Decimal", "Checkbox", "Date"}
                                                     AddColumn(f, "c" & t, t)
                                                 Next
                                                 FindButton(f, "Create List").PerformClick()
                                             End Sub)
                 Assert.Equal({"cText:GridTextBoxXEditControl", "cNumber:GridIntegerInputEditControl", "cDecimal:GridDoubleInputEditControl", "cCheckbox:GridCheckBoxXEditControl", "cDate:GridDateTimePickerEditControl"}, Headers(ctl))
                 Assert.True(File.Exists(Path.Combine(folder, "Layout.anl")))
                 Assert.Equal("You must create at least 1 column for the list", Messages(Messages.Count - 4))
                 ' A ticked check box of New List Entry is stored ticked.
                 AddItem(ctl, "a", 1, 1.5, True, Nothing)
                 Assert.Equal({"True"}, Cells(ctl.taskList, "cCheckbox"))
                 ' The DataGridView cell holds a real Boolean True, not only the text shown in the
                 ' SuperGrid row.
                 Assert.Equal(True, View(ctl.taskList).Rows(0).Cells("cCheckbox").Value)
                 ' New List closes and saves the open list, as New Note does.
                 NewList("Next", Sub(f)
                                     AddColumn(f, "Item", "Text")
                                     FindButton(f, "Create List").PerformClick()
                                 End Sub)
                 ' Only one list control remains, so New List closed Layout; reopening its tile
                 ' checks that it was saved.
                 Assert.Single(Main.ControlContainer.Controls.OfType(Of ctlNewList)())
                 OpenTile("Layout")
                 ctl = CType(Main.ControlContainer.Controls("ctlNewList"), ctlNewList)
                 Assert.Equal({"True"}, Cells(ctl.taskList, "cCheckbox"))
                 ' The decimal column is exported with two places, so 1.5 becomes "1.50".
                 Assert.Contains("""a"",""1"",""1.50"",""True""", ExportCsv(Sub() Main.ExportCommaSeperatedcsvToolStripMenuItem.PerformClick()))
                 ' Leaving the title box with another list's title gives " (new)", and the other list stays.
                 ctl.TextBox1.Text = "Next"
                 Message()
                 ' OnLostFocus is protected on Control, so reflection runs the title box's leave
                 ' handling directly without moving focus.
                 GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl.TextBox1, {EventArgs.Empty})
                 Pump()
                 Assert.Equal("Next (new)", ctl.TextBox1.Text)
                 Assert.True(File.Exists(Path.Combine(folder, "Next.anl")))
                 ' Both files exist, so the clash renamed this list to "Next (new)" and left the
                 ' other list's file in place.
                 Assert.True(File.Exists(Path.Combine(folder, "Next (new).anl")))
             End Sub)
    End Sub

    <Fact>
    Public Sub ListItemsColumnsSortAndFileRoundTrip()
        ' Entries and columns are added through the dialogs, the toolbar and the header menu, then
        ' one column and one entry are deleted. The test sorts, edits a cell, reopens the list to
        ' check what was saved, and finally exports and prints.
        OnUi(Sub()
                 StartApp()
                 Dim folder = Book()
                 Dim ctl = NewList("Shopping", Sub(f)
                                                   AddColumn(f, "Item", "Text")
                                                   AddColumn(f, "Count", "Number")
                                                   FindButton(f, "Create List").PerformClick()
                                               End Sub)
                 AddItem(ctl, "Milk", 2)
                 AddItem(ctl, "Bread", 10)
                 AddItem(ctl, "Eggs", 6)
                 Assert.Equal({"Milk", "Bread", "Eggs"}, Cells(ctl.taskList, "Item"))
                 Assert.Equal({"2", "10", "6"}, Cells(ctl.taskList, "Count"))
                 ' A column of each type from the toolbar, and one from the header menu.
                 Dim buttons = {ctl.btnInsertTextColumn, ctl.btnAddNumericColumn, ctl.btnAddDecimalColumn, ctl.btnAddCheckboxColumn, ctl.btnAddDateColumn}
                 For i As Integer = 0 To buttons.Length - 1
                     Dim name As String = "t" & i
                     Click("Create New Column", "OK", Sub(f) Field(f, "noteTitle").Text = name)
                     ClickItem(buttons(i))
                     ' The list control is read again from the container after each insert, so
                     ' later steps act on whichever control is shown then.
                     ctl = CType(Main.ControlContainer.Controls("ctlNewList"), ctlNewList)
                 Next
                 ' Cancel in the column dialog adds nothing: the header list below has one column
                 ' per toolbar button plus "Note", eight in all.
                 Click("Create New Column", "Cancel")
                 ClickItem(ctl.btnInsertTextColumn)
                 ' A right click on a header opens ColumnRightClick. Its Text item adds a text
                 ' column named in the dialog, and the menu is closed afterwards.
                 ClickHeader(ctl.taskList, "Item", MouseButtons.Right)
                 Click("Create New Column", "OK", Sub(f) Field(f, "noteTitle").Text = "Note")
                 ctl.TextToolStripMenuItem.PerformClick()
                 ctl.ColumnRightClick.Close()
                 Assert.Equal({"Item:GridTextBoxXEditControl", "Count:GridIntegerInputEditControl", "t0:GridTextBoxXEditControl", "t1:GridIntegerInputEditControl",
                               "t2:GridDoubleInputEditControl", "t3:GridCheckBoxXEditControl", "t4:GridDateTimePickerEditControl", "Note:GridTextBoxXEditControl"}, Headers(ctl))
                 ' Delete Column asks through DialogBox.
                 ClickHeader(ctl.taskList, "t0", MouseButtons.Right)
                 ' Deleting a column asks through a DialogBox. Answering "No" keeps all eight
                 ' columns, and answering "Yes" removes t0; the question text names the column.
                 Answer(Function(f) TypeOf f Is DialogBox AndAlso f.Visible, Sub(f) FindButton(f, "No").PerformClick())
                 ctl.DeleteColumnToolStripMenuItem.PerformClick()
                 Assert.Equal(8, ctl.taskList.PrimaryGrid.Columns.Count)
                 Answer(Function(f) TypeOf f Is DialogBox AndAlso f.Visible, Sub(f)
                                                                                   Assert.Contains("t0", CType(f, DialogBox).dialogText.Text)
                                                                                   FindButton(f, "Yes").PerformClick()
                                                                               End Sub)
                 ctl.DeleteColumnToolStripMenuItem.PerformClick()
                 ctl.ColumnRightClick.Close()
                 Assert.Null(ctl.taskList.PrimaryGrid.Columns("t0"))
                 ' Delete Item, then sort by Count descending.
                 ClickCell(ctl.taskList, 0, "Item")
                 Message("Yes")
                 ClickItem(ctl.deleteTask)
                 Pump()
                 Assert.Equal({"Bread", "Eggs"}, Cells(ctl.taskList, "Item"))
                 EditCell(ctl.taskList, 0, "Note", "wholemeal")
                 ' Two clicks on Count sort descending, which puts Bread (10) before Eggs (6), the
                 ' same order as before.
                 ClickHeader(ctl.taskList, "Count")
                 ClickHeader(ctl.taskList, "Count")
                 Assert.Equal({"Bread", "Eggs"}, Cells(ctl.taskList, "Item"))
                 ' One click on Item sorts ascending and keeps Bread first; a second click sorts
                 ' descending and puts Eggs first.
                 ClickHeader(ctl.taskList, "Item")
                 Assert.Equal({"Bread", "Eggs"}, Cells(ctl.taskList, "Item"))
                 ClickHeader(ctl.taskList, "Item")
                 Assert.Equal({"Eggs", "Bread"}, Cells(ctl.taskList, "Item"))

                 ' OpenTile reloads Shopping, which was saved when the control was left. It has 7
                 ' columns (t0 is gone), and order, values, the Note edit and the descending Item
                 ' sort are kept.
                 OpenTile("Shopping")
                 ctl = CType(Main.ControlContainer.Controls("ctlNewList"), ctlNewList)
                 Assert.Equal(7, ctl.taskList.PrimaryGrid.Columns.Count)
                 Assert.Equal({"Eggs", "Bread"}, Cells(ctl.taskList, "Item"))
                 Assert.Equal({"6", "10"}, Cells(ctl.taskList, "Count"))
                 Assert.Equal({Nothing, "wholemeal"}, Cells(ctl.taskList, "Note"))
                 Assert.Equal("Item", ctl.taskList.PrimaryGrid.SortColumns(0).Name)
                 Assert.Equal(SortDirection.Descending, ctl.taskList.PrimaryGrid.SortColumns(0).SortDirection)

                 Dim csv = ExportCsv(Sub() Main.ExportCommaSeperatedcsvToolStripMenuItem.PerformClick())
                 ' The header starts Item, Count, t1, which shows the deleted t0 is left out of
                 ' the export too.
                 Assert.StartsWith("""Item"",""Count"",""t1""", csv)
                 Assert.Contains("""Bread"",""10"",", csv)
                 Dim printed = Print(ctl.printHost)
                 Assert.Contains("wholemeal", printed)
                 Assert.Contains("Eggs", printed)
             End Sub)
    End Sub

    '---- both: encryption and outside changes ----

    <Fact>
    Public Sub PasswordKeepsBothFilesEncryptedOnDisk()
        ' With a password notebook, neither the task list nor the list file contains the typed
        ' text on disk, yet both reopen with it.
        OnUi(Sub()
                 StartApp()
                 Dim folder = Book("secret")
                 Dim tasks = NewTaskList("Hidden tasks")
                 AddTask(tasks, "Plainword", "0 - none", 0, "")
                 Dim list = NewList("Hidden list", Sub(f)
                                                      AddColumn(f, "Name", "Text")
                                                      FindButton(f, "Create List").PerformClick()
                                                  End Sub)
                 AddItem(list, "Listword")
                 ' Opening another tile leaves the list, which saves it before the raw files are
                 ' read.
                 OpenTile("Hidden tasks")
                 Assert.DoesNotContain("Plainword", File.ReadAllText(Path.Combine(folder, "Hidden tasks.ant")))
                 Assert.DoesNotContain("Listword", File.ReadAllText(Path.Combine(folder, "Hidden list.anl")))
                 Assert.Equal({"Plainword"}, Cells(CType(Main.ControlContainer.Controls("ctlNewTaskList"), ctlNewTaskList).taskList, "Title"))
                 OpenTile("Hidden list")
                 Assert.Equal({"Listword"}, Cells(CType(Main.ControlContainer.Controls("ctlNewList"), ctlNewList).taskList, "Name"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ChangeOnDiskOffersToReload()
        ' A file written from outside, with a later write time, makes the program show a message.
        ' "Yes" reloads the task list from the new text, and "No" leaves the list rows as they
        ' were.
        OnUi(Sub()
                 StartApp()
                 Dim folder = Book()
                 Dim tasks = NewTaskList("Watched")
                 Dim file1 = Path.Combine(folder, "Watched.ant")
                 File.WriteAllText(file1, "0" & vbCrLf & "From outside" & vbCrLf & "1 - low" & vbCrLf & vbCrLf & vbCrLf & "5" & vbCrLf & "###########DESCRIPTION###########" & vbCrLf & "###########ROW###########" & vbCrLf)
                 ' The write time is set one minute ahead, so the file reads as changed after the
                 ' program last wrote it. The 1500 passed to Pump below gives it time to notice.
                 File.SetLastWriteTime(file1, DateTime.Now.AddMinutes(1))
                 Message("Yes")
                 Pump(1500)
                 Assert.Equal({"From outside"}, Cells(tasks.taskList, "Title"))
                 Dim list = NewList("Watched list", Sub(f)
                                                        AddColumn(f, "Name", "Text")
                                                        FindButton(f, "Create List").PerformClick()
                                                    End Sub)
                 Dim file2 = Path.Combine(folder, "Watched list.anl")
                 File.WriteAllText(file2, "Name" & vbCrLf & "GridTextBoxXEditControl" & vbCrLf & "100-0" & vbCrLf & "###########ROW###########" & vbCrLf & "Outside" & vbCrLf & "###########ROW###########" & vbCrLf)
                 File.SetLastWriteTime(file2, DateTime.Now.AddMinutes(1))
                 Message("No")
                 Pump(1500)
                 ' After "No" the list shows none of the outside row, and the message text begins
                 ' as asserted.
                 Assert.Empty(list.taskList.PrimaryGrid.Rows)
                 Assert.StartsWith("This task list has been updated", Messages.Last())
             End Sub)
    End Sub

End Class
