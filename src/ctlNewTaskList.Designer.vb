<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlNewTaskList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridColumn1 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim GridColumn2 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim Padding1 As DevComponents.DotNetBar.SuperGrid.Style.Padding = New DevComponents.DotNetBar.SuperGrid.Style.Padding()
        Dim Background1 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim GridColumn3 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim GridColumn4 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim Background2 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Background3 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim GridColumn5 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim Background4 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim GridColumn6 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim Padding2 As DevComponents.DotNetBar.SuperGrid.Style.Padding = New DevComponents.DotNetBar.SuperGrid.Style.Padding()
        Dim Background5 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Background6 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Background7 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Background8 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Background9 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.printHost = New TXTextControl.TextControl()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.btnNewTask = New DevComponents.DotNetBar.ButtonItem()
        Me.deleteTask = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAttachFile = New DevComponents.DotNetBar.ButtonItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.taskList = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        Me.taskDescription = New System.Windows.Forms.TextBox()
        Me.attachedFiles = New System.Windows.Forms.ListView()
        Me.attachFilesPop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.changeWatch = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel2.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.attachFilesPop.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBox1.Location = New System.Drawing.Point(2, 10)
        Me.TextBox1.MaxLength = 200
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(696, 19)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "New Task List"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.printHost)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(2, 10, 10, 10)
        Me.Panel2.Size = New System.Drawing.Size(708, 39)
        Me.Panel2.TabIndex = 3
        '
        'printHost
        '
        Me.printHost.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.printHost.Location = New System.Drawing.Point(-1000, 0)
        Me.printHost.Name = "printHost"
        Me.printHost.Size = New System.Drawing.Size(164, 141)
        Me.printHost.TabIndex = 1
        Me.printHost.ViewMode = CType(512, TXTextControl.ViewMode)
        '
        'Bar1
        '
        Me.Bar1.AccessibleDescription = "DotNetBar Bar (Bar1)"
        Me.Bar1.AccessibleName = "DotNetBar Bar"
        Me.Bar1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.Bar1.CanAutoHide = False
        Me.Bar1.CanDockBottom = False
        Me.Bar1.CanDockLeft = False
        Me.Bar1.CanDockRight = False
        Me.Bar1.CanDockTab = False
        Me.Bar1.CanDockTop = False
        Me.Bar1.CanMove = False
        Me.Bar1.CanReorderTabs = False
        Me.Bar1.CanUndock = False
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar1.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnNewTask, Me.deleteTask, Me.ButtonItem1, Me.btnAttachFile})
        Me.Bar1.Location = New System.Drawing.Point(3, 42)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.RoundCorners = False
        Me.Bar1.Size = New System.Drawing.Size(708, 25)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = CType(5, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.Bar1.TabIndex = 6
        Me.Bar1.TabStop = False
        Me.Bar1.WrapItemsDock = True
        '
        'btnNewTask
        '
        Me.btnNewTask.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnNewTask.Image = My.Resources.Resources._721_task_add
        Me.btnNewTask.Name = "btnNewTask"
        Me.btnNewTask.Text = "New Task"
        Me.btnNewTask.Tooltip = "Add New Task"
        '
        'deleteTask
        '
        Me.deleteTask.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.deleteTask.Image = My.Resources.Resources._721_task_del
        Me.deleteTask.Name = "deleteTask"
        Me.deleteTask.Text = "Delete Selected Task"
        Me.deleteTask.Tooltip = "Delete Selected Task"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.BeginGroup = True
        Me.ButtonItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonItem1.Image = My.Resources.Resources._035_doc_delete
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "Remove Completed"
        Me.ButtonItem1.Tooltip = "Delete tasks that have been marked as completed."
        '
        'btnAttachFile
        '
        Me.btnAttachFile.BeginGroup = True
        Me.btnAttachFile.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnAttachFile.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnAttachFile.Image = My.Resources.Resources.page_white_link
        Me.btnAttachFile.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnAttachFile.Name = "btnAttachFile"
        Me.btnAttachFile.Text = "Attach File"
        Me.btnAttachFile.Tooltip = "Attach File"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 67)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.taskList)
        Me.SplitContainer1.Panel1.Controls.Add(Me.taskDescription)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.attachedFiles)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Panel2MinSize = 100
        Me.SplitContainer1.Size = New System.Drawing.Size(708, 525)
        Me.SplitContainer1.SplitterDistance = 25
        Me.SplitContainer1.TabIndex = 7
        '
        'taskList
        '
        Me.taskList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.taskList.ExpandButtonType = DevComponents.DotNetBar.SuperGrid.ExpandButtonType.None
        Me.taskList.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.taskList.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taskList.ForeColor = System.Drawing.Color.SteelBlue
        Me.taskList.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.taskList.Location = New System.Drawing.Point(0, 0)
        Me.taskList.Name = "taskList"
        '
        '
        '
        Me.taskList.PrimaryGrid.ActiveRowIndicatorStyle = DevComponents.DotNetBar.SuperGrid.ActiveRowIndicatorStyle.Never
        Me.taskList.PrimaryGrid.AllowRowHeaderResize = True
        Me.taskList.PrimaryGrid.AllowRowInsert = True
        Me.taskList.PrimaryGrid.ColumnAutoSizeMode = CType(5, DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode)
        Me.taskList.PrimaryGrid.ColumnHeader.ShowFilterToolTips = False
        Me.taskList.PrimaryGrid.ColumnHeader.ShowHeaderImages = False
        GridColumn1.CellStyles.Default.Alignment = DevComponents.DotNetBar.SuperGrid.Style.Alignment.MiddleCenter
        GridColumn1.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridCheckBoxXEditControl)
        GridColumn1.FillWeight = 20
        GridColumn1.MinimumWidth = 20
        GridColumn1.Name = "State"
        GridColumn1.Width = 20
        GridColumn2.AutoSizeMode = CType(2, DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode)
        GridColumn2.CellStyles.Default.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Padding1.Left = 3
        GridColumn2.CellStyles.Default.Margin = Padding1
        GridColumn2.CellStyles.Default.TextColor = System.Drawing.Color.SteelBlue
        Background1.Color1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        GridColumn2.CellStyles.Empty.Background = Background1
        GridColumn2.Name = "Title"
        GridColumn2.Width = 250
        GridColumn3.CellStyles.Default.Alignment = DevComponents.DotNetBar.SuperGrid.Style.Alignment.MiddleRight
        GridColumn3.CellStyles.Default.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GridColumn3.CellStyles.Default.TextColor = System.Drawing.Color.SteelBlue
        GridColumn3.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridComboBoxExEditControl)
        GridColumn3.FillWeight = 80
        GridColumn3.FilterRowStyles.Default.Alignment = DevComponents.DotNetBar.SuperGrid.Style.Alignment.MiddleLeft
        GridColumn3.MinimumWidth = 80
        GridColumn3.Name = "Priority"
        GridColumn3.Width = 80
        GridColumn4.CellStyles.Default.Alignment = DevComponents.DotNetBar.SuperGrid.Style.Alignment.MiddleCenter
        GridColumn4.CellStyles.Default.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GridColumn4.CellStyles.Default.TextColor = System.Drawing.Color.SteelBlue
        Background2.Color1 = System.Drawing.Color.Transparent
        Background2.Color2 = System.Drawing.Color.Transparent
        GridColumn4.CellStyles.Empty.Background = Background2
        GridColumn4.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridDateTimePickerEditControl)
        Background3.Color1 = System.Drawing.Color.Transparent
        Background3.Color2 = System.Drawing.Color.Transparent
        GridColumn4.FilterRowStyles.Empty.Background = Background3
        GridColumn4.MinimumWidth = 100
        GridColumn4.Name = "Start Date"
        GridColumn4.NullString = " "
        GridColumn4.Width = 150
        GridColumn5.CellStyles.Default.Alignment = DevComponents.DotNetBar.SuperGrid.Style.Alignment.MiddleCenter
        GridColumn5.CellStyles.Default.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GridColumn5.CellStyles.Default.TextColor = System.Drawing.Color.SteelBlue
        Background4.Color1 = System.Drawing.Color.Transparent
        Background4.Color2 = System.Drawing.Color.Transparent
        GridColumn5.CellStyles.Empty.Background = Background4
        GridColumn5.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridDateTimePickerEditControl)
        GridColumn5.MinimumWidth = 100
        GridColumn5.Name = "Due Date"
        GridColumn5.NullString = " "
        GridColumn5.Width = 150
        GridColumn6.CellStyles.Default.Alignment = DevComponents.DotNetBar.SuperGrid.Style.Alignment.MiddleRight
        GridColumn6.CellStyles.Default.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Padding2.Right = 3
        GridColumn6.CellStyles.Default.Margin = Padding2
        GridColumn6.CellStyles.Default.TextColor = System.Drawing.Color.SteelBlue
        GridColumn6.EditorType = GetType(DevComponents.DotNetBar.SuperGrid.GridIntegerInputEditControl)
        GridColumn6.FillWeight = 50
        GridColumn6.MinimumWidth = 50
        GridColumn6.Name = "Progress"
        GridColumn6.Width = 50
        Me.taskList.PrimaryGrid.Columns.Add(GridColumn1)
        Me.taskList.PrimaryGrid.Columns.Add(GridColumn2)
        Me.taskList.PrimaryGrid.Columns.Add(GridColumn3)
        Me.taskList.PrimaryGrid.Columns.Add(GridColumn4)
        Me.taskList.PrimaryGrid.Columns.Add(GridColumn5)
        Me.taskList.PrimaryGrid.Columns.Add(GridColumn6)
        Me.taskList.PrimaryGrid.DefaultRowHeight = 28
        Me.taskList.PrimaryGrid.DefaultVisualStyles.CellStyles.Default.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taskList.PrimaryGrid.DefaultVisualStyles.CellStyles.Default.TextColor = System.Drawing.Color.SteelBlue
        Background5.Color1 = System.Drawing.Color.Transparent
        Background5.Color2 = System.Drawing.Color.Transparent
        Me.taskList.PrimaryGrid.DefaultVisualStyles.CellStyles.Empty.Background = Background5
        Background6.Color1 = System.Drawing.Color.Azure
        Me.taskList.PrimaryGrid.DefaultVisualStyles.CellStyles.Selected.Background = Background6
        Background7.Color1 = System.Drawing.Color.LightCyan
        Me.taskList.PrimaryGrid.DefaultVisualStyles.CellStyles.SelectedMouseOver.Background = Background7
        Me.taskList.PrimaryGrid.DefaultVisualStyles.ColumnHeaderStyles.Default.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Background8.Color1 = System.Drawing.Color.Azure
        Me.taskList.PrimaryGrid.DefaultVisualStyles.RowStyles.Selected.Background = Background8
        Background9.Color1 = System.Drawing.Color.Azure
        Me.taskList.PrimaryGrid.DefaultVisualStyles.RowStyles.SelectedMouseOver.Background = Background9
        Me.taskList.PrimaryGrid.EnterKeySelectsNextRow = False
        Me.taskList.PrimaryGrid.GridLines = DevComponents.DotNetBar.SuperGrid.GridLines.Horizontal
        Me.taskList.PrimaryGrid.GroupRowHeaderVisibility = DevComponents.DotNetBar.SuperGrid.RowHeaderVisibility.Active
        Me.taskList.PrimaryGrid.Header.EnableMarkup = False
        Me.taskList.PrimaryGrid.IndentGroups = False
        Me.taskList.PrimaryGrid.InitialActiveRow = DevComponents.DotNetBar.SuperGrid.RelativeRow.First
        Me.taskList.PrimaryGrid.InitialSelection = DevComponents.DotNetBar.SuperGrid.RelativeSelection.First
        Me.taskList.PrimaryGrid.MultiSelect = False
        Me.taskList.PrimaryGrid.NoRowsText = "Click the 'Add New Task' button to create your first task."
        Me.taskList.PrimaryGrid.ShowCheckBox = False
        Me.taskList.PrimaryGrid.ShowGroupExpand = False
        Me.taskList.PrimaryGrid.ShowRowDirtyMarker = False
        Me.taskList.PrimaryGrid.ShowTreeButton = False
        Me.taskList.PrimaryGrid.SortLevel = CType(3, DevComponents.DotNetBar.SuperGrid.SortLevel)
        Me.taskList.PrimaryGrid.UseAlternateRowStyle = True
        Me.taskList.Size = New System.Drawing.Size(708, 465)
        Me.taskList.TabIndex = 6
        Me.taskList.Text = "Task List"
        '
        'taskDescription
        '
        Me.taskDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taskDescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.taskDescription.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taskDescription.ForeColor = System.Drawing.Color.SteelBlue
        Me.taskDescription.Location = New System.Drawing.Point(0, 465)
        Me.taskDescription.Multiline = True
        Me.taskDescription.Name = "taskDescription"
        Me.taskDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.taskDescription.Size = New System.Drawing.Size(708, 60)
        Me.taskDescription.TabIndex = 7
        Me.taskDescription.Text = "Task Lists:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Once" &
    " you've selected a task in the list you can view and amend the task descriptio" &
    "n here."
        '
        'attachedFiles
        '
        Me.attachedFiles.ContextMenuStrip = Me.attachFilesPop
        Me.attachedFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.attachedFiles.Location = New System.Drawing.Point(0, 0)
        Me.attachedFiles.Name = "attachedFiles"
        Me.attachedFiles.Size = New System.Drawing.Size(150, 46)
        Me.attachedFiles.TabIndex = 0
        Me.attachedFiles.UseCompatibleStateImageBehavior = False
        '
        'attachFilesPop
        '
        Me.attachFilesPop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileToolStripMenuItem, Me.CopyFileToolStripMenuItem, Me.DeleteFileToolStripMenuItem})
        Me.attachFilesPop.Name = "attachFilesPop"
        Me.attachFilesPop.Size = New System.Drawing.Size(138, 70)
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.OpenFileToolStripMenuItem.Text = "Open File..."
        '
        'CopyFileToolStripMenuItem
        '
        Me.CopyFileToolStripMenuItem.Name = "CopyFileToolStripMenuItem"
        Me.CopyFileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.CopyFileToolStripMenuItem.Text = "Copy File..."
        '
        'DeleteFileToolStripMenuItem
        '
        Me.DeleteFileToolStripMenuItem.Name = "DeleteFileToolStripMenuItem"
        Me.DeleteFileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteFileToolStripMenuItem.Text = "Delete File..."
        '
        'changeWatch
        '
        Me.changeWatch.Enabled = True
        Me.changeWatch.Interval = 1000
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Comma Seperated|*.csv"
        Me.SaveFileDialog1.Title = "Export CSV File"
        '
        'ctlNewTaskList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ctlNewTaskList"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(714, 595)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.attachFilesPop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents btnNewTask As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnAttachFile As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents taskDescription As System.Windows.Forms.TextBox
    Friend WithEvents taskList As DevComponents.DotNetBar.SuperGrid.SuperGridControl
    Friend WithEvents attachedFiles As System.Windows.Forms.ListView
    Friend WithEvents attachFilesPop As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deleteTask As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents printHost As TXTextControl.TextControl
    Friend WithEvents changeWatch As Timer
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
End Class
