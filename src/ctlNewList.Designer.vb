<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlNewList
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
        Dim Background1 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Background2 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Background3 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Background4 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Background5 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Dim Padding1 As DevComponents.DotNetBar.SuperGrid.Style.Padding = New DevComponents.DotNetBar.SuperGrid.Style.Padding()
        Me.DeleteFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.changeWatch = New System.Windows.Forms.Timer(Me.components)
        Me.CopyFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.attachFilesPop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.printHost = New TXTextControl.TextControl()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.btnModifyColumns = New DevComponents.DotNetBar.ButtonItem()
        Me.btnInsertTextColumn = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddNumericColumn = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddDecimalColumn = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddDateColumn = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddCheckboxColumn = New DevComponents.DotNetBar.ButtonItem()
        Me.btnNewTask = New DevComponents.DotNetBar.ButtonItem()
        Me.deleteTask = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAttachFile = New DevComponents.DotNetBar.ButtonItem()
        Me.attachedFiles = New System.Windows.Forms.ListView()
        Me.taskList = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ColumnRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumericToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecimalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.attachFilesPop.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ColumnRightClick.SuspendLayout()
        Me.SuspendLayout()
        '
        'DeleteFileToolStripMenuItem
        '
        Me.DeleteFileToolStripMenuItem.Name = "DeleteFileToolStripMenuItem"
        Me.DeleteFileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteFileToolStripMenuItem.Text = "Delete File..."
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
        Me.TextBox1.Size = New System.Drawing.Size(588, 19)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "New List"
        '
        'changeWatch
        '
        Me.changeWatch.Enabled = True
        Me.changeWatch.Interval = 1000
        '
        'CopyFileToolStripMenuItem
        '
        Me.CopyFileToolStripMenuItem.Name = "CopyFileToolStripMenuItem"
        Me.CopyFileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.CopyFileToolStripMenuItem.Text = "Copy File..."
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Comma Seperated|*.csv"
        Me.SaveFileDialog1.Title = "Export CSV File"
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.OpenFileToolStripMenuItem.Text = "Open File..."
        '
        'attachFilesPop
        '
        Me.attachFilesPop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileToolStripMenuItem, Me.CopyFileToolStripMenuItem, Me.DeleteFileToolStripMenuItem})
        Me.attachFilesPop.Name = "attachFilesPop"
        Me.attachFilesPop.Size = New System.Drawing.Size(138, 70)
        '
        'printHost
        '
        Me.printHost.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.printHost.Location = New System.Drawing.Point(-1000, 0)
        Me.printHost.Name = "printHost"
        Me.printHost.Size = New System.Drawing.Size(164, 141)
        Me.printHost.TabIndex = 1
        Me.printHost.ViewMode = TXTextControl.ViewMode.PageView
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.printHost)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(2, 10, 10, 10)
        Me.Panel2.Size = New System.Drawing.Size(600, 39)
        Me.Panel2.TabIndex = 8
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
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnModifyColumns, Me.btnNewTask, Me.deleteTask, Me.btnAttachFile})
        Me.Bar1.Location = New System.Drawing.Point(3, 42)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.RoundCorners = False
        Me.Bar1.Size = New System.Drawing.Size(600, 25)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 9
        Me.Bar1.TabStop = False
        Me.Bar1.WrapItemsDock = True
        '
        'btnModifyColumns
        '
        Me.btnModifyColumns.Image = My.Resources.Resources._758_insert_table
        Me.btnModifyColumns.Name = "btnModifyColumns"
        Me.btnModifyColumns.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnInsertTextColumn, Me.btnAddNumericColumn, Me.btnAddDecimalColumn, Me.btnAddDateColumn, Me.btnAddCheckboxColumn})
        Me.btnModifyColumns.Text = "Add New Column"
        '
        'btnInsertTextColumn
        '
        Me.btnInsertTextColumn.Name = "btnInsertTextColumn"
        Me.btnInsertTextColumn.Text = "Add Text Column"
        '
        'btnAddNumericColumn
        '
        Me.btnAddNumericColumn.Name = "btnAddNumericColumn"
        Me.btnAddNumericColumn.Text = "Add Numeric Column"
        '
        'btnAddDecimalColumn
        '
        Me.btnAddDecimalColumn.Name = "btnAddDecimalColumn"
        Me.btnAddDecimalColumn.Text = "Add Decimal Column"
        '
        'btnAddDateColumn
        '
        Me.btnAddDateColumn.Name = "btnAddDateColumn"
        Me.btnAddDateColumn.Text = "Add Date Column"
        '
        'btnAddCheckboxColumn
        '
        Me.btnAddCheckboxColumn.Name = "btnAddCheckboxColumn"
        Me.btnAddCheckboxColumn.Text = "Add Checkbox Column"
        '
        'btnNewTask
        '
        Me.btnNewTask.BeginGroup = True
        Me.btnNewTask.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnNewTask.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnNewTask.Image = My.Resources.Resources._034_doc_add
        Me.btnNewTask.Name = "btnNewTask"
        Me.btnNewTask.Text = "New Entry"
        Me.btnNewTask.Tooltip = "Add Entry"
        '
        'deleteTask
        '
        Me.deleteTask.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.deleteTask.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.deleteTask.Image = My.Resources.Resources._035_doc_delete
        Me.deleteTask.Name = "deleteTask"
        Me.deleteTask.Text = "Delete Entry"
        Me.deleteTask.Tooltip = "Delete Selected Entry"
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
        'taskList
        '
        Me.taskList.DefaultVisualStyles.CellStyles.Default.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Padding1.Left = 5
        Padding1.Right = 5
        Me.taskList.DefaultVisualStyles.CellStyles.Default.Padding = Padding1
        Me.taskList.DefaultVisualStyles.CellStyles.Default.TextColor = System.Drawing.Color.SteelBlue
        Me.taskList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.taskList.ExpandButtonType = DevComponents.DotNetBar.SuperGrid.ExpandButtonType.None
        Me.taskList.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.taskList.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taskList.ForeColor = System.Drawing.Color.SteelBlue
        Me.taskList.LicenseKey = "YOUR-SUPERGRID-LICENSE-KEY"
        Me.taskList.Location = New System.Drawing.Point(0, 0)
        Me.taskList.Name = "taskList"
        Me.taskList.PrimaryGrid.ActiveRowIndicatorStyle = DevComponents.DotNetBar.SuperGrid.ActiveRowIndicatorStyle.Pointer
        Me.taskList.PrimaryGrid.AllowEmptyCellSelection = True
        Me.taskList.PrimaryGrid.AutoGenerateColumns = False
        Me.taskList.PrimaryGrid.CellDragBehavior = DevComponents.DotNetBar.SuperGrid.CellDragBehavior.None
        Me.taskList.PrimaryGrid.ColumnAutoSizeMode = DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode.Fill
        Me.taskList.PrimaryGrid.ColumnHeader.ShowFilterToolTips = False
        Me.taskList.PrimaryGrid.ColumnHeader.ShowHeaderImages = False
        Me.taskList.PrimaryGrid.DefaultRowHeight = 28
        Background1.Color1 = System.Drawing.Color.Transparent
        Background1.Color2 = System.Drawing.Color.Transparent
        Me.taskList.PrimaryGrid.DefaultVisualStyles.CellStyles.Empty.Background = Background1
        Background2.Color1 = System.Drawing.Color.Azure
        Me.taskList.PrimaryGrid.DefaultVisualStyles.CellStyles.Selected.Background = Background2
        Background3.Color1 = System.Drawing.Color.LightCyan
        Me.taskList.PrimaryGrid.DefaultVisualStyles.CellStyles.SelectedMouseOver.Background = Background3
        Me.taskList.PrimaryGrid.DefaultVisualStyles.ColumnHeaderStyles.Default.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Background4.Color1 = System.Drawing.Color.Azure
        Me.taskList.PrimaryGrid.DefaultVisualStyles.RowStyles.Selected.Background = Background4
        Background5.Color1 = System.Drawing.Color.Azure
        Me.taskList.PrimaryGrid.DefaultVisualStyles.RowStyles.SelectedMouseOver.Background = Background5
        Me.taskList.PrimaryGrid.EnsureVisibleAfterSort = True
        Me.taskList.PrimaryGrid.EnterKeySelectsNextRow = False
        Me.taskList.PrimaryGrid.GridLines = DevComponents.DotNetBar.SuperGrid.GridLines.Horizontal
        Me.taskList.PrimaryGrid.GroupRowHeaderVisibility = DevComponents.DotNetBar.SuperGrid.RowHeaderVisibility.None
        Me.taskList.PrimaryGrid.Header.EnableMarkup = False
        Me.taskList.PrimaryGrid.IndentGroups = False
        Me.taskList.PrimaryGrid.InitialActiveRow = DevComponents.DotNetBar.SuperGrid.RelativeRow.None
        Me.taskList.PrimaryGrid.InitialSelection = DevComponents.DotNetBar.SuperGrid.RelativeSelection.None
        Me.taskList.PrimaryGrid.MultiSelect = False
        Me.taskList.PrimaryGrid.NoRowsText = "Click the 'Add New Item' button to create your first list item."
        Me.taskList.PrimaryGrid.RowHeaderWidth = 50
        Me.taskList.PrimaryGrid.ShowGroupExpand = False
        Me.taskList.PrimaryGrid.ShowTreeButton = False
        Me.taskList.PrimaryGrid.SortLevel = DevComponents.DotNetBar.SuperGrid.SortLevel.Column
        Me.taskList.PrimaryGrid.UseAlternateRowStyle = True
        Me.taskList.Size = New System.Drawing.Size(600, 386)
        Me.taskList.TabIndex = 6
        Me.taskList.Text = "Task List"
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
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.attachedFiles)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Panel2MinSize = 100
        Me.SplitContainer1.Size = New System.Drawing.Size(600, 386)
        Me.SplitContainer1.SplitterDistance = 25
        Me.SplitContainer1.TabIndex = 10
        '
        'ColumnRightClick
        '
        Me.ColumnRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddColumnToolStripMenuItem, Me.DeleteColumnToolStripMenuItem})
        Me.ColumnRightClick.Name = "ColumnRightClick"
        Me.ColumnRightClick.Size = New System.Drawing.Size(154, 48)
        '
        'AddColumnToolStripMenuItem
        '
        Me.AddColumnToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextToolStripMenuItem, Me.NumericToolStripMenuItem, Me.DecimalToolStripMenuItem, Me.CheckboxToolStripMenuItem, Me.DateToolStripMenuItem})
        Me.AddColumnToolStripMenuItem.Name = "AddColumnToolStripMenuItem"
        Me.AddColumnToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.AddColumnToolStripMenuItem.Text = "Add Column"
        '
        'TextToolStripMenuItem
        '
        Me.TextToolStripMenuItem.Name = "TextToolStripMenuItem"
        Me.TextToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.TextToolStripMenuItem.Text = "Text"
        '
        'NumericToolStripMenuItem
        '
        Me.NumericToolStripMenuItem.Name = "NumericToolStripMenuItem"
        Me.NumericToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.NumericToolStripMenuItem.Text = "Numeric"
        '
        'DecimalToolStripMenuItem
        '
        Me.DecimalToolStripMenuItem.Name = "DecimalToolStripMenuItem"
        Me.DecimalToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.DecimalToolStripMenuItem.Text = "Decimal"
        '
        'CheckboxToolStripMenuItem
        '
        Me.CheckboxToolStripMenuItem.Name = "CheckboxToolStripMenuItem"
        Me.CheckboxToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.CheckboxToolStripMenuItem.Text = "Checkbox"
        '
        'DateToolStripMenuItem
        '
        Me.DateToolStripMenuItem.Name = "DateToolStripMenuItem"
        Me.DateToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.DateToolStripMenuItem.Text = "Date"
        '
        'DeleteColumnToolStripMenuItem
        '
        Me.DeleteColumnToolStripMenuItem.Name = "DeleteColumnToolStripMenuItem"
        Me.DeleteColumnToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.DeleteColumnToolStripMenuItem.Text = "Delete Column"
        '
        'ctlNewList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ctlNewList"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(606, 456)
        Me.attachFilesPop.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ColumnRightClick.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DeleteFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents changeWatch As System.Windows.Forms.Timer
    Friend WithEvents CopyFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnAttachFile As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnNewTask As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OpenFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deleteTask As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents attachFilesPop As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents printHost As TXTextControl.TextControl
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents attachedFiles As System.Windows.Forms.ListView
    Friend WithEvents taskList As DevComponents.DotNetBar.SuperGrid.SuperGridControl
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ColumnRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumericToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecimalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckboxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnModifyColumns As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnInsertTextColumn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnAddNumericColumn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnAddDecimalColumn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnAddDateColumn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnAddCheckboxColumn As DevComponents.DotNetBar.ButtonItem
End Class
