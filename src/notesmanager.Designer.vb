Partial Class notesmanager
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Node1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open Note Book...")
        Dim Node2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("New Note Book...")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(notesmanager))
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.DockSite4 = New DevComponents.DotNetBar.DockSite
        Me.DockSite1 = New DevComponents.DotNetBar.DockSite
        Me.barNotesFiles = New DevComponents.DotNetBar.Bar
        Me.PanelDockContainer2 = New DevComponents.DotNetBar.PanelDockContainer
        Me.notesList = New DevComponents.AdvTree.AdvTree
        Me.elementStyle7 = New DevComponents.DotNetBar.ElementStyle
        Me.notesListContext = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewNoteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NewNoteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.NewListToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NewTaskListToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DuplicateNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenInNewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.nodeConnector2 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle
        Me.toolbar = New DevComponents.DotNetBar.Bar
        Me.NoteListnewNote = New DevComponents.DotNetBar.ButtonItem
        Me.btnNewList = New DevComponents.DotNetBar.ButtonItem
        Me.btnNewTaskList = New DevComponents.DotNetBar.ButtonItem
        Me.btnDeleteNote = New DevComponents.DotNetBar.ButtonItem
        Me.PanelDockContainer3 = New DevComponents.DotNetBar.PanelDockContainer
        Me.searchList = New DevComponents.AdvTree.AdvTree
        Me.ElementStyle3 = New DevComponents.DotNetBar.ElementStyle
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle4 = New DevComponents.DotNetBar.ElementStyle
        Me.ElementStyle5 = New DevComponents.DotNetBar.ElementStyle
        Me.DockContainerItem2 = New DevComponents.DotNetBar.DockContainerItem
        Me.DockContainerItem3 = New DevComponents.DotNetBar.DockContainerItem
        Me.barNotesTree = New DevComponents.DotNetBar.Bar
        Me.PanelDockContainer1 = New DevComponents.DotNetBar.PanelDockContainer
        Me.TreeViewNotes = New System.Windows.Forms.TreeView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CreateNewFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TaskListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RenameFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.FolderPropertiesIconetcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BrowseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FacesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SmileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FlagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BlueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PurpleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YellowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LightbulbToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LightningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MedalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BronzeRedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BronzeGreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BronzeBlueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SilverRedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SilverGreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SilverBlueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoldRedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoldGreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoldBlueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoneyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoneyNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PoundSterlingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DollarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EuroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RainbowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RosetteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HeartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HeartToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.StarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RubyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShieldToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BasketballToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FootballRugbyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GolfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SoccerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TennisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GreenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OrangeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PinkToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PurpleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.YellowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MusicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MP3PlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TelephoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TelevisionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DVDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TelevisionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BlueClockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedClockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HourglassToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OtherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LorryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.treeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.Bar3 = New DevComponents.DotNetBar.Bar
        Me.btnNewFolder = New DevComponents.DotNetBar.ButtonItem
        Me.btnDeleteFolder = New DevComponents.DotNetBar.ButtonItem
        Me.DockContainerItem1 = New DevComponents.DotNetBar.DockContainerItem
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite
        Me.DockSite8 = New DevComponents.DotNetBar.DockSite
        Me.DockSite5 = New DevComponents.DotNetBar.DockSite
        Me.DockSite6 = New DevComponents.DotNetBar.DockSite
        Me.DockSite7 = New DevComponents.DotNetBar.DockSite
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewNoteBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenNoteBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseNoteBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.NewNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewNoteToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.NewListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewTaskListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FromEvernoteenexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextFiletxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportNoteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AsTxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AsRtfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportCommaSeperatedcsvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.FindAndReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpellCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BoldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ItalicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnderlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.IndentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OutdentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.SimplifyFormattingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowHideAdvancedEditingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowHideTaskListDescriptionPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchSelectedFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchEntireNoteBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintNoteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.EmailNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AttachFileToNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.ResetUserInterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeNotebookPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowWelcomeNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutNotesManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowNotesManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.ResetUserInterfaceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutNotesManagerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitApplicationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.fileTypes = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ControlContainer = New System.Windows.Forms.Panel
        Me.iconBrowse = New System.Windows.Forms.OpenFileDialog
        Me.DockSite1.SuspendLayout()
        CType(Me.barNotesFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.barNotesFiles.SuspendLayout()
        Me.PanelDockContainer2.SuspendLayout()
        CType(Me.notesList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.notesListContext.SuspendLayout()
        CType(Me.toolbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDockContainer3.SuspendLayout()
        CType(Me.searchList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barNotesTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.barNotesTree.SuspendLayout()
        Me.PanelDockContainer1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Bar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DotNetBarManager1
        '
        Me.DotNetBarManager1.BottomDockSite = Me.DockSite4
        Me.DotNetBarManager1.ColorScheme.BarBackground = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DotNetBarManager1.ColorScheme.BarBackground2 = System.Drawing.Color.PowderBlue
        Me.DotNetBarManager1.EnableFullSizeDock = False
        Me.DotNetBarManager1.LeftDockSite = Me.DockSite1
        Me.DotNetBarManager1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.DotNetBarManager1.ParentForm = Me
        Me.DotNetBarManager1.RightDockSite = Me.DockSite2
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.DotNetBarManager1.ToolbarBottomDockSite = Me.DockSite8
        Me.DotNetBarManager1.ToolbarLeftDockSite = Me.DockSite5
        Me.DotNetBarManager1.ToolbarRightDockSite = Me.DockSite6
        Me.DotNetBarManager1.ToolbarTopDockSite = Me.DockSite7
        Me.DotNetBarManager1.TopDockSite = Me.DockSite3
        '
        'DockSite4
        '
        Me.DockSite4.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite4.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.DockSite4.Location = New System.Drawing.Point(0, 566)
        Me.DockSite4.Name = "DockSite4"
        Me.DockSite4.Size = New System.Drawing.Size(988, 0)
        Me.DockSite4.TabIndex = 3
        Me.DockSite4.TabStop = False
        '
        'DockSite1
        '
        Me.DockSite1.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite1.Controls.Add(Me.barNotesFiles)
        Me.DockSite1.Controls.Add(Me.barNotesTree)
        Me.DockSite1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite1.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.barNotesTree, 196, 541), New DevComponents.DotNetBar.DocumentBarContainer(Me.barNotesFiles, 188, 541)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.DockSite1.Location = New System.Drawing.Point(0, 25)
        Me.DockSite1.MinimumSize = New System.Drawing.Size(150, 0)
        Me.DockSite1.Name = "DockSite1"
        Me.DockSite1.Size = New System.Drawing.Size(390, 541)
        Me.DockSite1.TabIndex = 0
        Me.DockSite1.TabStop = False
        '
        'barNotesFiles
        '
        Me.barNotesFiles.AccessibleDescription = "DotNetBar Bar (barNotesFiles)"
        Me.barNotesFiles.AccessibleName = "DotNetBar Bar"
        Me.barNotesFiles.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.barNotesFiles.AutoSyncBarCaption = True
        Me.barNotesFiles.CanCustomize = False
        Me.barNotesFiles.CloseSingleTab = True
        Me.barNotesFiles.Controls.Add(Me.PanelDockContainer2)
        Me.barNotesFiles.Controls.Add(Me.PanelDockContainer3)
        Me.barNotesFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barNotesFiles.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.barNotesFiles.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem2, Me.DockContainerItem3})
        Me.barNotesFiles.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.barNotesFiles.Location = New System.Drawing.Point(199, 0)
        Me.barNotesFiles.Name = "barNotesFiles"
        Me.barNotesFiles.PaddingBottom = 3
        Me.barNotesFiles.PaddingLeft = 3
        Me.barNotesFiles.PaddingRight = 3
        Me.barNotesFiles.PaddingTop = 3
        Me.barNotesFiles.SelectedDockTab = 0
        Me.barNotesFiles.Size = New System.Drawing.Size(188, 541)
        Me.barNotesFiles.Stretch = True
        Me.barNotesFiles.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.barNotesFiles.TabIndex = 1
        Me.barNotesFiles.TabStop = False
        Me.barNotesFiles.Text = "Notes List"
        '
        'PanelDockContainer2
        '
        Me.PanelDockContainer2.Controls.Add(Me.notesList)
        Me.PanelDockContainer2.Controls.Add(Me.toolbar)
        Me.PanelDockContainer2.Location = New System.Drawing.Point(5, 25)
        Me.PanelDockContainer2.Name = "PanelDockContainer2"
        Me.PanelDockContainer2.Size = New System.Drawing.Size(178, 486)
        Me.PanelDockContainer2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer2.Style.GradientAngle = 90
        Me.PanelDockContainer2.TabIndex = 0
        '
        'notesList
        '
        Me.notesList.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.notesList.AllowDrop = True
        Me.notesList.BackColor = System.Drawing.SystemColors.Window
        Me.notesList.BackgroundStyle.Class = "TreeBorderKey"
        Me.notesList.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.notesList.CellStyleDefault = Me.elementStyle7
        Me.notesList.ColumnsVisible = False
        Me.notesList.ContextMenuStrip = Me.notesListContext
        Me.notesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.notesList.DoubleClickTogglesNode = False
        Me.notesList.DragDropNodeCopyEnabled = False
        Me.notesList.DropAsChildOffset = 0
        Me.notesList.ExpandButtonSize = New System.Drawing.Size(0, 0)
        Me.notesList.ExpandLineColor = System.Drawing.Color.LightSteelBlue
        Me.notesList.ExpandWidth = 0
        Me.notesList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.notesList.ForeColor = System.Drawing.Color.SteelBlue
        Me.notesList.FullRowSelect = False
        Me.notesList.GridColumnLines = False
        Me.notesList.GridLinesColor = System.Drawing.Color.LightBlue
        Me.notesList.GridRowLines = True
        Me.notesList.GroupNodeStyle = Me.elementStyle7
        Me.notesList.HotTracking = True
        Me.notesList.Indent = -1
        Me.notesList.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.notesList.Location = New System.Drawing.Point(0, 23)
        Me.notesList.Margin = New System.Windows.Forms.Padding(0)
        Me.notesList.MultiSelect = True
        Me.notesList.MultiSelectRule = DevComponents.AdvTree.eMultiSelectRule.AnyNode
        Me.notesList.Name = "notesList"
        Me.notesList.NodeHorizontalSpacing = 0
        Me.notesList.NodesConnector = Me.nodeConnector2
        Me.notesList.NodeSpacing = 5
        Me.notesList.NodeStyle = Me.elementStyle7
        Me.notesList.NodeStyleSelected = Me.ElementStyle2
        Me.notesList.PathSeparator = ";"
        Me.notesList.ShowToolTips = False
        Me.notesList.Size = New System.Drawing.Size(178, 463)
        Me.notesList.Styles.Add(Me.elementStyle7)
        Me.notesList.Styles.Add(Me.ElementStyle1)
        Me.notesList.Styles.Add(Me.ElementStyle2)
        Me.notesList.TabIndex = 8
        Me.notesList.TileSize = New System.Drawing.Size(175, 40)
        Me.notesList.View = DevComponents.AdvTree.eView.Tile
        '
        'elementStyle7
        '
        Me.elementStyle7.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.elementStyle7.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.elementStyle7.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.elementStyle7.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.elementStyle7.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.elementStyle7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elementStyle7.Name = "elementStyle7"
        Me.elementStyle7.PaddingLeft = 5
        Me.elementStyle7.PaddingTop = 4
        Me.elementStyle7.TextColor = System.Drawing.Color.SteelBlue
        '
        'notesListContext
        '
        Me.notesListContext.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewNoteToolStripMenuItem1, Me.ToolStripMenuItem7, Me.CopyNoteToolStripMenuItem, Me.MoveNoteToolStripMenuItem, Me.DuplicateNoteToolStripMenuItem, Me.DeleteNoteToolStripMenuItem, Me.ToolStripMenuItem8, Me.OpenInNewWindowToolStripMenuItem})
        Me.notesListContext.Name = "notesListContext"
        Me.notesListContext.Size = New System.Drawing.Size(189, 148)
        '
        'NewNoteToolStripMenuItem1
        '
        Me.NewNoteToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewNoteToolStripMenuItem2, Me.NewListToolStripMenuItem1, Me.NewTaskListToolStripMenuItem1})
        Me.NewNoteToolStripMenuItem1.Image = My.Resources.Resources.note
        Me.NewNoteToolStripMenuItem1.Name = "NewNoteToolStripMenuItem1"
        Me.NewNoteToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.NewNoteToolStripMenuItem1.Text = "Add New"
        '
        'NewNoteToolStripMenuItem2
        '
        Me.NewNoteToolStripMenuItem2.Image = My.Resources.Resources._001_doc1
        Me.NewNoteToolStripMenuItem2.Name = "NewNoteToolStripMenuItem2"
        Me.NewNoteToolStripMenuItem2.Size = New System.Drawing.Size(146, 22)
        Me.NewNoteToolStripMenuItem2.Text = "New Note"
        '
        'NewListToolStripMenuItem1
        '
        Me.NewListToolStripMenuItem1.Image = My.Resources.Resources._730_list1
        Me.NewListToolStripMenuItem1.Name = "NewListToolStripMenuItem1"
        Me.NewListToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.NewListToolStripMenuItem1.Text = "New List"
        '
        'NewTaskListToolStripMenuItem1
        '
        Me.NewTaskListToolStripMenuItem1.Image = My.Resources.Resources._721_task_new
        Me.NewTaskListToolStripMenuItem1.Name = "NewTaskListToolStripMenuItem1"
        Me.NewTaskListToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.NewTaskListToolStripMenuItem1.Text = "New Task List"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(185, 6)
        '
        'CopyNoteToolStripMenuItem
        '
        Me.CopyNoteToolStripMenuItem.Name = "CopyNoteToolStripMenuItem"
        Me.CopyNoteToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CopyNoteToolStripMenuItem.Text = "Copy Note..."
        '
        'MoveNoteToolStripMenuItem
        '
        Me.MoveNoteToolStripMenuItem.Name = "MoveNoteToolStripMenuItem"
        Me.MoveNoteToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.MoveNoteToolStripMenuItem.Text = "Move Note..."
        '
        'DuplicateNoteToolStripMenuItem
        '
        Me.DuplicateNoteToolStripMenuItem.Name = "DuplicateNoteToolStripMenuItem"
        Me.DuplicateNoteToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.DuplicateNoteToolStripMenuItem.Text = "Duplicate Note..."
        '
        'DeleteNoteToolStripMenuItem
        '
        Me.DeleteNoteToolStripMenuItem.Name = "DeleteNoteToolStripMenuItem"
        Me.DeleteNoteToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.DeleteNoteToolStripMenuItem.Text = "Delete Note..."
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(185, 6)
        '
        'OpenInNewWindowToolStripMenuItem
        '
        Me.OpenInNewWindowToolStripMenuItem.Name = "OpenInNewWindowToolStripMenuItem"
        Me.OpenInNewWindowToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.OpenInNewWindowToolStripMenuItem.Text = "Open in new window"
        '
        'nodeConnector2
        '
        Me.nodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.BackColorGradientAngle = 90
        Me.ElementStyle2.BorderBottomWidth = 1
        Me.ElementStyle2.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle2.BorderLeftWidth = 1
        Me.ElementStyle2.BorderRightWidth = 1
        Me.ElementStyle2.BorderTopWidth = 1
        Me.ElementStyle2.CornerDiameter = 4
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Description = "BlueLight"
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.PaddingBottom = 1
        Me.ElementStyle2.PaddingLeft = 1
        Me.ElementStyle2.PaddingRight = 1
        Me.ElementStyle2.PaddingTop = 1
        Me.ElementStyle2.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'ElementStyle1
        '
        Me.ElementStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ElementStyle1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ElementStyle1.BackColorGradientAngle = 90
        Me.ElementStyle1.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderBottomWidth = 1
        Me.ElementStyle1.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle1.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderLeftWidth = 1
        Me.ElementStyle1.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderRightWidth = 1
        Me.ElementStyle1.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderTopWidth = 1
        Me.ElementStyle1.CornerDiameter = 4
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Description = "BlueLight"
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.PaddingBottom = 1
        Me.ElementStyle1.PaddingLeft = 1
        Me.ElementStyle1.PaddingRight = 1
        Me.ElementStyle1.PaddingTop = 1
        Me.ElementStyle1.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'toolbar
        '
        Me.toolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.toolbar.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.toolbar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.NoteListnewNote, Me.btnNewList, Me.btnNewTaskList, Me.btnDeleteNote})
        Me.toolbar.Location = New System.Drawing.Point(0, 0)
        Me.toolbar.Name = "toolbar"
        Me.toolbar.PaddingBottom = 0
        Me.toolbar.PaddingTop = 0
        Me.toolbar.RoundCorners = False
        Me.toolbar.Size = New System.Drawing.Size(178, 23)
        Me.toolbar.Stretch = True
        Me.toolbar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.toolbar.TabIndex = 4
        Me.toolbar.TabStop = False
        Me.toolbar.Text = "Bar1"
        '
        'NoteListnewNote
        '
        Me.NoteListnewNote.Image = My.Resources.Resources._001_doc1
        Me.NoteListnewNote.Name = "NoteListnewNote"
        Me.NoteListnewNote.Text = "New Note"
        Me.NoteListnewNote.Tooltip = "New Note"
        '
        'btnNewList
        '
        Me.btnNewList.Image = My.Resources.Resources._730_list
        Me.btnNewList.Name = "btnNewList"
        Me.btnNewList.Text = "New List"
        '
        'btnNewTaskList
        '
        Me.btnNewTaskList.Image = My.Resources.Resources._721_task_new
        Me.btnNewTaskList.Name = "btnNewTaskList"
        Me.btnNewTaskList.Text = "New Task List"
        Me.btnNewTaskList.Tooltip = "New Task List"
        '
        'btnDeleteNote
        '
        Me.btnDeleteNote.BeginGroup = True
        Me.btnDeleteNote.Image = My.Resources.Resources.note_delete
        Me.btnDeleteNote.Name = "btnDeleteNote"
        Me.btnDeleteNote.Text = "Delete Selected Note"
        Me.btnDeleteNote.Tooltip = "Delete Selected Note"
        '
        'PanelDockContainer3
        '
        Me.PanelDockContainer3.Controls.Add(Me.searchList)
        Me.PanelDockContainer3.Location = New System.Drawing.Point(5, 25)
        Me.PanelDockContainer3.Name = "PanelDockContainer3"
        Me.PanelDockContainer3.Size = New System.Drawing.Size(178, 486)
        Me.PanelDockContainer3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer3.Style.GradientAngle = 90
        Me.PanelDockContainer3.TabIndex = 0
        '
        'searchList
        '
        Me.searchList.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.searchList.AllowDrop = True
        Me.searchList.BackColor = System.Drawing.SystemColors.Window
        Me.searchList.BackgroundStyle.Class = "TreeBorderKey"
        Me.searchList.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.searchList.CellStyleDefault = Me.ElementStyle3
        Me.searchList.ColumnsVisible = False
        Me.searchList.ContextMenuStrip = Me.notesListContext
        Me.searchList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.searchList.DoubleClickTogglesNode = False
        Me.searchList.DragDropNodeCopyEnabled = False
        Me.searchList.DropAsChildOffset = 0
        Me.searchList.ExpandButtonSize = New System.Drawing.Size(0, 0)
        Me.searchList.ExpandLineColor = System.Drawing.Color.LightSteelBlue
        Me.searchList.ExpandWidth = 0
        Me.searchList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.searchList.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.searchList.FullRowSelect = False
        Me.searchList.GridColumnLines = False
        Me.searchList.GridLinesColor = System.Drawing.Color.LightBlue
        Me.searchList.GridRowLines = True
        Me.searchList.GroupNodeStyle = Me.ElementStyle3
        Me.searchList.HotTracking = True
        Me.searchList.Indent = -1
        Me.searchList.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.searchList.Location = New System.Drawing.Point(0, 0)
        Me.searchList.Margin = New System.Windows.Forms.Padding(0)
        Me.searchList.MultiSelect = True
        Me.searchList.MultiSelectRule = DevComponents.AdvTree.eMultiSelectRule.AnyNode
        Me.searchList.Name = "searchList"
        Me.searchList.NodeHorizontalSpacing = 0
        Me.searchList.NodesConnector = Me.NodeConnector1
        Me.searchList.NodeSpacing = 5
        Me.searchList.NodeStyle = Me.ElementStyle3
        Me.searchList.NodeStyleSelected = Me.ElementStyle4
        Me.searchList.PathSeparator = ";"
        Me.searchList.ShowToolTips = False
        Me.searchList.Size = New System.Drawing.Size(178, 486)
        Me.searchList.Styles.Add(Me.ElementStyle3)
        Me.searchList.Styles.Add(Me.ElementStyle5)
        Me.searchList.Styles.Add(Me.ElementStyle4)
        Me.searchList.TabIndex = 9
        Me.searchList.TileSize = New System.Drawing.Size(175, 40)
        Me.searchList.View = DevComponents.AdvTree.eView.Tile
        '
        'ElementStyle3
        '
        Me.ElementStyle3.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle3.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle3.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle3.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle3.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElementStyle3.Name = "ElementStyle3"
        Me.ElementStyle3.PaddingLeft = 5
        Me.ElementStyle3.PaddingTop = 4
        Me.ElementStyle3.TextColor = System.Drawing.Color.SteelBlue
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle4
        '
        Me.ElementStyle4.BackColorGradientAngle = 90
        Me.ElementStyle4.BorderBottomWidth = 1
        Me.ElementStyle4.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle4.BorderLeftWidth = 1
        Me.ElementStyle4.BorderRightWidth = 1
        Me.ElementStyle4.BorderTopWidth = 1
        Me.ElementStyle4.CornerDiameter = 4
        Me.ElementStyle4.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle4.Description = "BlueLight"
        Me.ElementStyle4.Name = "ElementStyle4"
        Me.ElementStyle4.PaddingBottom = 1
        Me.ElementStyle4.PaddingLeft = 1
        Me.ElementStyle4.PaddingRight = 1
        Me.ElementStyle4.PaddingTop = 1
        Me.ElementStyle4.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'ElementStyle5
        '
        Me.ElementStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ElementStyle5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ElementStyle5.BackColorGradientAngle = 90
        Me.ElementStyle5.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle5.BorderBottomWidth = 1
        Me.ElementStyle5.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle5.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle5.BorderLeftWidth = 1
        Me.ElementStyle5.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle5.BorderRightWidth = 1
        Me.ElementStyle5.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle5.BorderTopWidth = 1
        Me.ElementStyle5.CornerDiameter = 4
        Me.ElementStyle5.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle5.Description = "BlueLight"
        Me.ElementStyle5.Name = "ElementStyle5"
        Me.ElementStyle5.PaddingBottom = 1
        Me.ElementStyle5.PaddingLeft = 1
        Me.ElementStyle5.PaddingRight = 1
        Me.ElementStyle5.PaddingTop = 1
        Me.ElementStyle5.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'DockContainerItem2
        '
        Me.DockContainerItem2.Control = Me.PanelDockContainer2
        Me.DockContainerItem2.Name = "DockContainerItem2"
        Me.DockContainerItem2.Text = "Notes List"
        '
        'DockContainerItem3
        '
        Me.DockContainerItem3.Control = Me.PanelDockContainer3
        Me.DockContainerItem3.Name = "DockContainerItem3"
        Me.DockContainerItem3.Text = "Search Results"
        '
        'barNotesTree
        '
        Me.barNotesTree.AccessibleDescription = "DotNetBar Bar (barNotesTree)"
        Me.barNotesTree.AccessibleName = "DotNetBar Bar"
        Me.barNotesTree.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.barNotesTree.AutoSyncBarCaption = True
        Me.barNotesTree.CanCustomize = False
        Me.barNotesTree.CloseSingleTab = True
        Me.barNotesTree.Controls.Add(Me.PanelDockContainer1)
        Me.barNotesTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barNotesTree.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.barNotesTree.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem1})
        Me.barNotesTree.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.barNotesTree.Location = New System.Drawing.Point(0, 0)
        Me.barNotesTree.Name = "barNotesTree"
        Me.barNotesTree.PaddingBottom = 3
        Me.barNotesTree.PaddingLeft = 3
        Me.barNotesTree.PaddingRight = 3
        Me.barNotesTree.PaddingTop = 3
        Me.barNotesTree.Size = New System.Drawing.Size(196, 541)
        Me.barNotesTree.Stretch = True
        Me.barNotesTree.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.barNotesTree.TabIndex = 0
        Me.barNotesTree.TabStop = False
        Me.barNotesTree.Text = "Notebook"
        '
        'PanelDockContainer1
        '
        Me.PanelDockContainer1.Controls.Add(Me.TreeViewNotes)
        Me.PanelDockContainer1.Controls.Add(Me.Bar3)
        Me.PanelDockContainer1.Location = New System.Drawing.Point(5, 25)
        Me.PanelDockContainer1.Name = "PanelDockContainer1"
        Me.PanelDockContainer1.Size = New System.Drawing.Size(186, 511)
        Me.PanelDockContainer1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer1.Style.GradientAngle = 90
        Me.PanelDockContainer1.TabIndex = 0
        '
        'TreeViewNotes
        '
        Me.TreeViewNotes.AllowDrop = True
        Me.TreeViewNotes.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeViewNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewNotes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeViewNotes.ForeColor = System.Drawing.Color.SteelBlue
        Me.TreeViewNotes.HideSelection = False
        Me.TreeViewNotes.ImageIndex = 0
        Me.TreeViewNotes.ImageList = Me.treeIcons
        Me.TreeViewNotes.ItemHeight = 20
        Me.TreeViewNotes.LineColor = System.Drawing.Color.SteelBlue
        Me.TreeViewNotes.Location = New System.Drawing.Point(0, 25)
        Me.TreeViewNotes.Name = "TreeViewNotes"
        Node1.Name = "root"
        Node1.Text = "Open Note Book..."
        Node2.Name = "Node0"
        Node2.Text = "New Note Book..."
        Me.TreeViewNotes.Nodes.AddRange(New System.Windows.Forms.TreeNode() {Node1, Node2})
        Me.TreeViewNotes.SelectedImageIndex = 0
        Me.TreeViewNotes.Size = New System.Drawing.Size(186, 486)
        Me.TreeViewNotes.TabIndex = 7
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateNewFolderToolStripMenuItem, Me.AddNewToolStripMenuItem, Me.ToolStripSeparator1, Me.DeleteFolderToolStripMenuItem, Me.RenameFolderToolStripMenuItem, Me.ToolStripMenuItem13, Me.FolderPropertiesIconetcToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(179, 126)
        '
        'CreateNewFolderToolStripMenuItem
        '
        Me.CreateNewFolderToolStripMenuItem.Image = My.Resources.Resources.folder_add
        Me.CreateNewFolderToolStripMenuItem.Name = "CreateNewFolderToolStripMenuItem"
        Me.CreateNewFolderToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CreateNewFolderToolStripMenuItem.Text = "Create new folder..."
        '
        'AddNewToolStripMenuItem
        '
        Me.AddNewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoteToolStripMenuItem, Me.ListToolStripMenuItem, Me.TaskListToolStripMenuItem})
        Me.AddNewToolStripMenuItem.Image = My.Resources.Resources.note
        Me.AddNewToolStripMenuItem.Name = "AddNewToolStripMenuItem"
        Me.AddNewToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AddNewToolStripMenuItem.Text = "Add New"
        '
        'NoteToolStripMenuItem
        '
        Me.NoteToolStripMenuItem.Image = My.Resources.Resources._001_doc
        Me.NoteToolStripMenuItem.Name = "NoteToolStripMenuItem"
        Me.NoteToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.NoteToolStripMenuItem.Text = "Note"
        '
        'ListToolStripMenuItem
        '
        Me.ListToolStripMenuItem.Image = My.Resources.Resources._730_list
        Me.ListToolStripMenuItem.Name = "ListToolStripMenuItem"
        Me.ListToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ListToolStripMenuItem.Text = "List"
        '
        'TaskListToolStripMenuItem
        '
        Me.TaskListToolStripMenuItem.Image = My.Resources.Resources._721_task_new
        Me.TaskListToolStripMenuItem.Name = "TaskListToolStripMenuItem"
        Me.TaskListToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.TaskListToolStripMenuItem.Text = "Task List"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(175, 6)
        '
        'DeleteFolderToolStripMenuItem
        '
        Me.DeleteFolderToolStripMenuItem.Image = My.Resources.Resources.folder_delete
        Me.DeleteFolderToolStripMenuItem.Name = "DeleteFolderToolStripMenuItem"
        Me.DeleteFolderToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.DeleteFolderToolStripMenuItem.Text = "Delete Folder..."
        '
        'RenameFolderToolStripMenuItem
        '
        Me.RenameFolderToolStripMenuItem.Image = My.Resources.Resources.folder_edit
        Me.RenameFolderToolStripMenuItem.Name = "RenameFolderToolStripMenuItem"
        Me.RenameFolderToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.RenameFolderToolStripMenuItem.Text = "Rename Folder..."
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(175, 6)
        '
        'FolderPropertiesIconetcToolStripMenuItem
        '
        Me.FolderPropertiesIconetcToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultFolderToolStripMenuItem, Me.BrowseToolStripMenuItem, Me.BookToolStripMenuItem, Me.BugToolStripMenuItem, Me.FacesToolStripMenuItem, Me.FlagToolStripMenuItem, Me.LightbulbToolStripMenuItem, Me.LightningToolStripMenuItem, Me.MedalToolStripMenuItem, Me.MoneyToolStripMenuItem, Me.RainbowToolStripMenuItem, Me.RosetteToolStripMenuItem, Me.HeartToolStripMenuItem, Me.SportsToolStripMenuItem, Me.TagToolStripMenuItem, Me.MusicToolStripMenuItem, Me.TelephoneToolStripMenuItem, Me.TelevisionToolStripMenuItem, Me.TimeToolStripMenuItem, Me.OtherToolStripMenuItem})
        Me.FolderPropertiesIconetcToolStripMenuItem.Image = My.Resources.Resources.folder
        Me.FolderPropertiesIconetcToolStripMenuItem.Name = "FolderPropertiesIconetcToolStripMenuItem"
        Me.FolderPropertiesIconetcToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.FolderPropertiesIconetcToolStripMenuItem.Text = "Folder Appearance"
        '
        'DefaultFolderToolStripMenuItem
        '
        Me.DefaultFolderToolStripMenuItem.Image = My.Resources.Resources.folder
        Me.DefaultFolderToolStripMenuItem.Name = "DefaultFolderToolStripMenuItem"
        Me.DefaultFolderToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.DefaultFolderToolStripMenuItem.Text = "Default Folder"
        '
        'BrowseToolStripMenuItem
        '
        Me.BrowseToolStripMenuItem.Name = "BrowseToolStripMenuItem"
        Me.BrowseToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BrowseToolStripMenuItem.Text = "Browse..."
        '
        'BookToolStripMenuItem
        '
        Me.BookToolStripMenuItem.Image = My.Resources.Resources.book
        Me.BookToolStripMenuItem.Name = "BookToolStripMenuItem"
        Me.BookToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BookToolStripMenuItem.Text = "Book"
        '
        'BugToolStripMenuItem
        '
        Me.BugToolStripMenuItem.Image = My.Resources.Resources.bug
        Me.BugToolStripMenuItem.Name = "BugToolStripMenuItem"
        Me.BugToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BugToolStripMenuItem.Text = "Bug"
        '
        'FacesToolStripMenuItem
        '
        Me.FacesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SmileToolStripMenuItem, Me.SadToolStripMenuItem})
        Me.FacesToolStripMenuItem.Image = My.Resources.Resources.emoticon_smile
        Me.FacesToolStripMenuItem.Name = "FacesToolStripMenuItem"
        Me.FacesToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.FacesToolStripMenuItem.Text = "Faces"
        '
        'SmileToolStripMenuItem
        '
        Me.SmileToolStripMenuItem.Image = My.Resources.Resources.emoticon_smile
        Me.SmileToolStripMenuItem.Name = "SmileToolStripMenuItem"
        Me.SmileToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.SmileToolStripMenuItem.Text = "Smile"
        '
        'SadToolStripMenuItem
        '
        Me.SadToolStripMenuItem.Image = My.Resources.Resources.emoticon_unhappy
        Me.SadToolStripMenuItem.Name = "SadToolStripMenuItem"
        Me.SadToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.SadToolStripMenuItem.Text = "Sad"
        '
        'FlagToolStripMenuItem
        '
        Me.FlagToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BlueToolStripMenuItem, Me.GreenToolStripMenuItem, Me.OrangeToolStripMenuItem, Me.PinkToolStripMenuItem, Me.PurpleToolStripMenuItem, Me.RedToolStripMenuItem, Me.YellowToolStripMenuItem})
        Me.FlagToolStripMenuItem.Image = My.Resources.Resources.flag_blue
        Me.FlagToolStripMenuItem.Name = "FlagToolStripMenuItem"
        Me.FlagToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.FlagToolStripMenuItem.Text = "Flag"
        '
        'BlueToolStripMenuItem
        '
        Me.BlueToolStripMenuItem.Image = My.Resources.Resources.flag_blue
        Me.BlueToolStripMenuItem.Name = "BlueToolStripMenuItem"
        Me.BlueToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.BlueToolStripMenuItem.Text = "Blue"
        '
        'GreenToolStripMenuItem
        '
        Me.GreenToolStripMenuItem.Image = My.Resources.Resources.flag_green
        Me.GreenToolStripMenuItem.Name = "GreenToolStripMenuItem"
        Me.GreenToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.GreenToolStripMenuItem.Text = "Green"
        '
        'OrangeToolStripMenuItem
        '
        Me.OrangeToolStripMenuItem.Image = My.Resources.Resources.flag_orange
        Me.OrangeToolStripMenuItem.Name = "OrangeToolStripMenuItem"
        Me.OrangeToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.OrangeToolStripMenuItem.Text = "Orange"
        '
        'PinkToolStripMenuItem
        '
        Me.PinkToolStripMenuItem.Image = My.Resources.Resources.flag_pink
        Me.PinkToolStripMenuItem.Name = "PinkToolStripMenuItem"
        Me.PinkToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.PinkToolStripMenuItem.Text = "Pink"
        '
        'PurpleToolStripMenuItem
        '
        Me.PurpleToolStripMenuItem.Image = My.Resources.Resources.flag_purple
        Me.PurpleToolStripMenuItem.Name = "PurpleToolStripMenuItem"
        Me.PurpleToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.PurpleToolStripMenuItem.Text = "Purple"
        '
        'RedToolStripMenuItem
        '
        Me.RedToolStripMenuItem.Image = My.Resources.Resources.flag_red
        Me.RedToolStripMenuItem.Name = "RedToolStripMenuItem"
        Me.RedToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.RedToolStripMenuItem.Text = "Red"
        '
        'YellowToolStripMenuItem
        '
        Me.YellowToolStripMenuItem.Image = My.Resources.Resources.flag_yellow
        Me.YellowToolStripMenuItem.Name = "YellowToolStripMenuItem"
        Me.YellowToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.YellowToolStripMenuItem.Text = "Yellow"
        '
        'LightbulbToolStripMenuItem
        '
        Me.LightbulbToolStripMenuItem.Image = My.Resources.Resources.lightbulb
        Me.LightbulbToolStripMenuItem.Name = "LightbulbToolStripMenuItem"
        Me.LightbulbToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.LightbulbToolStripMenuItem.Text = "Lightbulb"
        '
        'LightningToolStripMenuItem
        '
        Me.LightningToolStripMenuItem.Image = My.Resources.Resources.lightning
        Me.LightningToolStripMenuItem.Name = "LightningToolStripMenuItem"
        Me.LightningToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.LightningToolStripMenuItem.Text = "Lightning"
        '
        'MedalToolStripMenuItem
        '
        Me.MedalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BronzeRedToolStripMenuItem, Me.BronzeGreenToolStripMenuItem, Me.BronzeBlueToolStripMenuItem, Me.SilverRedToolStripMenuItem, Me.SilverGreenToolStripMenuItem, Me.SilverBlueToolStripMenuItem, Me.GoldRedToolStripMenuItem, Me.GoldGreenToolStripMenuItem, Me.GoldBlueToolStripMenuItem})
        Me.MedalToolStripMenuItem.Image = My.Resources.Resources.medal_bronze_1
        Me.MedalToolStripMenuItem.Name = "MedalToolStripMenuItem"
        Me.MedalToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.MedalToolStripMenuItem.Text = "Medal"
        '
        'BronzeRedToolStripMenuItem
        '
        Me.BronzeRedToolStripMenuItem.Image = My.Resources.Resources.medal_bronze_1
        Me.BronzeRedToolStripMenuItem.Name = "BronzeRedToolStripMenuItem"
        Me.BronzeRedToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.BronzeRedToolStripMenuItem.Text = "Bronze Red"
        '
        'BronzeGreenToolStripMenuItem
        '
        Me.BronzeGreenToolStripMenuItem.Image = My.Resources.Resources.medal_bronze_2
        Me.BronzeGreenToolStripMenuItem.Name = "BronzeGreenToolStripMenuItem"
        Me.BronzeGreenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.BronzeGreenToolStripMenuItem.Text = "Bronze Green"
        '
        'BronzeBlueToolStripMenuItem
        '
        Me.BronzeBlueToolStripMenuItem.Image = My.Resources.Resources.medal_bronze_3
        Me.BronzeBlueToolStripMenuItem.Name = "BronzeBlueToolStripMenuItem"
        Me.BronzeBlueToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.BronzeBlueToolStripMenuItem.Text = "Bronze Blue"
        '
        'SilverRedToolStripMenuItem
        '
        Me.SilverRedToolStripMenuItem.Image = My.Resources.Resources.medal_silver_1
        Me.SilverRedToolStripMenuItem.Name = "SilverRedToolStripMenuItem"
        Me.SilverRedToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SilverRedToolStripMenuItem.Text = "Silver Red"
        '
        'SilverGreenToolStripMenuItem
        '
        Me.SilverGreenToolStripMenuItem.Image = My.Resources.Resources.medal_silver_2
        Me.SilverGreenToolStripMenuItem.Name = "SilverGreenToolStripMenuItem"
        Me.SilverGreenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SilverGreenToolStripMenuItem.Text = "Silver Green"
        '
        'SilverBlueToolStripMenuItem
        '
        Me.SilverBlueToolStripMenuItem.Image = My.Resources.Resources.medal_silver_3
        Me.SilverBlueToolStripMenuItem.Name = "SilverBlueToolStripMenuItem"
        Me.SilverBlueToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SilverBlueToolStripMenuItem.Text = "Silver Blue"
        '
        'GoldRedToolStripMenuItem
        '
        Me.GoldRedToolStripMenuItem.Image = My.Resources.Resources.medal_gold_1
        Me.GoldRedToolStripMenuItem.Name = "GoldRedToolStripMenuItem"
        Me.GoldRedToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.GoldRedToolStripMenuItem.Text = "Gold Red"
        '
        'GoldGreenToolStripMenuItem
        '
        Me.GoldGreenToolStripMenuItem.Image = My.Resources.Resources.medal_gold_2
        Me.GoldGreenToolStripMenuItem.Name = "GoldGreenToolStripMenuItem"
        Me.GoldGreenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.GoldGreenToolStripMenuItem.Text = "Gold Green"
        '
        'GoldBlueToolStripMenuItem
        '
        Me.GoldBlueToolStripMenuItem.Image = My.Resources.Resources.medal_gold_3
        Me.GoldBlueToolStripMenuItem.Name = "GoldBlueToolStripMenuItem"
        Me.GoldBlueToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.GoldBlueToolStripMenuItem.Text = "Gold Blue"
        '
        'MoneyToolStripMenuItem
        '
        Me.MoneyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoneyNotesToolStripMenuItem, Me.PoundSterlingToolStripMenuItem, Me.DollarToolStripMenuItem, Me.EuroToolStripMenuItem, Me.YenToolStripMenuItem})
        Me.MoneyToolStripMenuItem.Image = My.Resources.Resources.money
        Me.MoneyToolStripMenuItem.Name = "MoneyToolStripMenuItem"
        Me.MoneyToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.MoneyToolStripMenuItem.Text = "Money"
        '
        'MoneyNotesToolStripMenuItem
        '
        Me.MoneyNotesToolStripMenuItem.Image = My.Resources.Resources.money
        Me.MoneyNotesToolStripMenuItem.Name = "MoneyNotesToolStripMenuItem"
        Me.MoneyNotesToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.MoneyNotesToolStripMenuItem.Text = "Money/Notes"
        '
        'PoundSterlingToolStripMenuItem
        '
        Me.PoundSterlingToolStripMenuItem.Image = My.Resources.Resources.money_pound
        Me.PoundSterlingToolStripMenuItem.Name = "PoundSterlingToolStripMenuItem"
        Me.PoundSterlingToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.PoundSterlingToolStripMenuItem.Text = "Pound Sterling"
        '
        'DollarToolStripMenuItem
        '
        Me.DollarToolStripMenuItem.Image = My.Resources.Resources.money_dollar
        Me.DollarToolStripMenuItem.Name = "DollarToolStripMenuItem"
        Me.DollarToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.DollarToolStripMenuItem.Text = "Dollar"
        '
        'EuroToolStripMenuItem
        '
        Me.EuroToolStripMenuItem.Image = My.Resources.Resources.money_euro
        Me.EuroToolStripMenuItem.Name = "EuroToolStripMenuItem"
        Me.EuroToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.EuroToolStripMenuItem.Text = "Euro"
        '
        'YenToolStripMenuItem
        '
        Me.YenToolStripMenuItem.Image = My.Resources.Resources.money_yen
        Me.YenToolStripMenuItem.Name = "YenToolStripMenuItem"
        Me.YenToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.YenToolStripMenuItem.Text = "Yen"
        '
        'RainbowToolStripMenuItem
        '
        Me.RainbowToolStripMenuItem.Image = My.Resources.Resources.rainbow
        Me.RainbowToolStripMenuItem.Name = "RainbowToolStripMenuItem"
        Me.RainbowToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.RainbowToolStripMenuItem.Text = "Rainbow"
        '
        'RosetteToolStripMenuItem
        '
        Me.RosetteToolStripMenuItem.Image = My.Resources.Resources.rosette
        Me.RosetteToolStripMenuItem.Name = "RosetteToolStripMenuItem"
        Me.RosetteToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.RosetteToolStripMenuItem.Text = "Rosette"
        '
        'HeartToolStripMenuItem
        '
        Me.HeartToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeartToolStripMenuItem1, Me.StarToolStripMenuItem1, Me.RubyToolStripMenuItem, Me.ShieldToolStripMenuItem1})
        Me.HeartToolStripMenuItem.Image = My.Resources.Resources.heart
        Me.HeartToolStripMenuItem.Name = "HeartToolStripMenuItem"
        Me.HeartToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.HeartToolStripMenuItem.Text = "Shapes"
        '
        'HeartToolStripMenuItem1
        '
        Me.HeartToolStripMenuItem1.Image = My.Resources.Resources.heart
        Me.HeartToolStripMenuItem1.Name = "HeartToolStripMenuItem1"
        Me.HeartToolStripMenuItem1.Size = New System.Drawing.Size(108, 22)
        Me.HeartToolStripMenuItem1.Text = "Heart"
        '
        'StarToolStripMenuItem1
        '
        Me.StarToolStripMenuItem1.Image = My.Resources.Resources.star
        Me.StarToolStripMenuItem1.Name = "StarToolStripMenuItem1"
        Me.StarToolStripMenuItem1.Size = New System.Drawing.Size(108, 22)
        Me.StarToolStripMenuItem1.Text = "Star"
        '
        'RubyToolStripMenuItem
        '
        Me.RubyToolStripMenuItem.Image = My.Resources.Resources.ruby
        Me.RubyToolStripMenuItem.Name = "RubyToolStripMenuItem"
        Me.RubyToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.RubyToolStripMenuItem.Text = "Ruby"
        '
        'ShieldToolStripMenuItem1
        '
        Me.ShieldToolStripMenuItem1.Image = My.Resources.Resources.shield
        Me.ShieldToolStripMenuItem1.Name = "ShieldToolStripMenuItem1"
        Me.ShieldToolStripMenuItem1.Size = New System.Drawing.Size(108, 22)
        Me.ShieldToolStripMenuItem1.Text = "Shield"
        '
        'SportsToolStripMenuItem
        '
        Me.SportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BallToolStripMenuItem, Me.BasketballToolStripMenuItem, Me.FootballRugbyToolStripMenuItem, Me.GolfToolStripMenuItem, Me.SoccerToolStripMenuItem, Me.TennisToolStripMenuItem})
        Me.SportsToolStripMenuItem.Image = My.Resources.Resources.sport_soccer
        Me.SportsToolStripMenuItem.Name = "SportsToolStripMenuItem"
        Me.SportsToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SportsToolStripMenuItem.Text = "Sports"
        '
        'BallToolStripMenuItem
        '
        Me.BallToolStripMenuItem.Image = My.Resources.Resources.sport_8ball
        Me.BallToolStripMenuItem.Name = "BallToolStripMenuItem"
        Me.BallToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BallToolStripMenuItem.Text = "8 Ball"
        '
        'BasketballToolStripMenuItem
        '
        Me.BasketballToolStripMenuItem.Image = My.Resources.Resources.sport_basketball
        Me.BasketballToolStripMenuItem.Name = "BasketballToolStripMenuItem"
        Me.BasketballToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BasketballToolStripMenuItem.Text = "Basketball"
        '
        'FootballRugbyToolStripMenuItem
        '
        Me.FootballRugbyToolStripMenuItem.Image = My.Resources.Resources.sport_football
        Me.FootballRugbyToolStripMenuItem.Name = "FootballRugbyToolStripMenuItem"
        Me.FootballRugbyToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.FootballRugbyToolStripMenuItem.Text = "Football/Rugby"
        '
        'GolfToolStripMenuItem
        '
        Me.GolfToolStripMenuItem.Image = My.Resources.Resources.sport_golf
        Me.GolfToolStripMenuItem.Name = "GolfToolStripMenuItem"
        Me.GolfToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.GolfToolStripMenuItem.Text = "Golf"
        '
        'SoccerToolStripMenuItem
        '
        Me.SoccerToolStripMenuItem.Image = My.Resources.Resources.sport_soccer
        Me.SoccerToolStripMenuItem.Name = "SoccerToolStripMenuItem"
        Me.SoccerToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SoccerToolStripMenuItem.Text = "Soccer"
        '
        'TennisToolStripMenuItem
        '
        Me.TennisToolStripMenuItem.Image = My.Resources.Resources.sport_tennis
        Me.TennisToolStripMenuItem.Name = "TennisToolStripMenuItem"
        Me.TennisToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.TennisToolStripMenuItem.Text = "Tennis"
        '
        'TagToolStripMenuItem
        '
        Me.TagToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GreenToolStripMenuItem1, Me.OrangeToolStripMenuItem1, Me.PinkToolStripMenuItem1, Me.PurpleToolStripMenuItem1, Me.RedToolStripMenuItem1, Me.YellowToolStripMenuItem1})
        Me.TagToolStripMenuItem.Image = My.Resources.Resources.tag_green
        Me.TagToolStripMenuItem.Name = "TagToolStripMenuItem"
        Me.TagToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.TagToolStripMenuItem.Text = "Tag"
        '
        'GreenToolStripMenuItem1
        '
        Me.GreenToolStripMenuItem1.Image = My.Resources.Resources.tag_green
        Me.GreenToolStripMenuItem1.Name = "GreenToolStripMenuItem1"
        Me.GreenToolStripMenuItem1.Size = New System.Drawing.Size(114, 22)
        Me.GreenToolStripMenuItem1.Text = "Green"
        '
        'OrangeToolStripMenuItem1
        '
        Me.OrangeToolStripMenuItem1.Image = My.Resources.Resources.tag_orange
        Me.OrangeToolStripMenuItem1.Name = "OrangeToolStripMenuItem1"
        Me.OrangeToolStripMenuItem1.Size = New System.Drawing.Size(114, 22)
        Me.OrangeToolStripMenuItem1.Text = "Orange"
        '
        'PinkToolStripMenuItem1
        '
        Me.PinkToolStripMenuItem1.Image = My.Resources.Resources.tag_pink
        Me.PinkToolStripMenuItem1.Name = "PinkToolStripMenuItem1"
        Me.PinkToolStripMenuItem1.Size = New System.Drawing.Size(114, 22)
        Me.PinkToolStripMenuItem1.Text = "Pink"
        '
        'PurpleToolStripMenuItem1
        '
        Me.PurpleToolStripMenuItem1.Image = My.Resources.Resources.tag_purple
        Me.PurpleToolStripMenuItem1.Name = "PurpleToolStripMenuItem1"
        Me.PurpleToolStripMenuItem1.Size = New System.Drawing.Size(114, 22)
        Me.PurpleToolStripMenuItem1.Text = "Purple"
        '
        'RedToolStripMenuItem1
        '
        Me.RedToolStripMenuItem1.Image = My.Resources.Resources.tag_red
        Me.RedToolStripMenuItem1.Name = "RedToolStripMenuItem1"
        Me.RedToolStripMenuItem1.Size = New System.Drawing.Size(114, 22)
        Me.RedToolStripMenuItem1.Text = "Red"
        '
        'YellowToolStripMenuItem1
        '
        Me.YellowToolStripMenuItem1.Image = My.Resources.Resources.tag_yellow
        Me.YellowToolStripMenuItem1.Name = "YellowToolStripMenuItem1"
        Me.YellowToolStripMenuItem1.Size = New System.Drawing.Size(114, 22)
        Me.YellowToolStripMenuItem1.Text = "Yellow"
        '
        'MusicToolStripMenuItem
        '
        Me.MusicToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MP3PlayerToolStripMenuItem, Me.EmailToolStripMenuItem})
        Me.MusicToolStripMenuItem.Image = My.Resources.Resources.ipod
        Me.MusicToolStripMenuItem.Name = "MusicToolStripMenuItem"
        Me.MusicToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.MusicToolStripMenuItem.Text = "Technology"
        '
        'MP3PlayerToolStripMenuItem
        '
        Me.MP3PlayerToolStripMenuItem.Image = My.Resources.Resources.ipod
        Me.MP3PlayerToolStripMenuItem.Name = "MP3PlayerToolStripMenuItem"
        Me.MP3PlayerToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.MP3PlayerToolStripMenuItem.Text = "MP3 Player"
        '
        'EmailToolStripMenuItem
        '
        Me.EmailToolStripMenuItem.Image = My.Resources.Resources.email
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.EmailToolStripMenuItem.Text = "Email"
        '
        'TelephoneToolStripMenuItem
        '
        Me.TelephoneToolStripMenuItem.Image = My.Resources.Resources.telephone
        Me.TelephoneToolStripMenuItem.Name = "TelephoneToolStripMenuItem"
        Me.TelephoneToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.TelephoneToolStripMenuItem.Text = "Telephone"
        '
        'TelevisionToolStripMenuItem
        '
        Me.TelevisionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DVDToolStripMenuItem, Me.FilmToolStripMenuItem, Me.TelevisionToolStripMenuItem1})
        Me.TelevisionToolStripMenuItem.Image = My.Resources.Resources.television
        Me.TelevisionToolStripMenuItem.Name = "TelevisionToolStripMenuItem"
        Me.TelevisionToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.TelevisionToolStripMenuItem.Text = "Television/Film"
        '
        'DVDToolStripMenuItem
        '
        Me.DVDToolStripMenuItem.Image = My.Resources.Resources.dvd
        Me.DVDToolStripMenuItem.Name = "DVDToolStripMenuItem"
        Me.DVDToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.DVDToolStripMenuItem.Text = "DVD"
        '
        'FilmToolStripMenuItem
        '
        Me.FilmToolStripMenuItem.Image = My.Resources.Resources.film
        Me.FilmToolStripMenuItem.Name = "FilmToolStripMenuItem"
        Me.FilmToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.FilmToolStripMenuItem.Text = "Film"
        '
        'TelevisionToolStripMenuItem1
        '
        Me.TelevisionToolStripMenuItem1.Image = My.Resources.Resources.television
        Me.TelevisionToolStripMenuItem1.Name = "TelevisionToolStripMenuItem1"
        Me.TelevisionToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.TelevisionToolStripMenuItem1.Text = "Television"
        '
        'TimeToolStripMenuItem
        '
        Me.TimeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BlueClockToolStripMenuItem, Me.RedClockToolStripMenuItem, Me.HourglassToolStripMenuItem})
        Me.TimeToolStripMenuItem.Image = My.Resources.Resources.clock
        Me.TimeToolStripMenuItem.Name = "TimeToolStripMenuItem"
        Me.TimeToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.TimeToolStripMenuItem.Text = "Time"
        '
        'BlueClockToolStripMenuItem
        '
        Me.BlueClockToolStripMenuItem.Image = My.Resources.Resources.clock
        Me.BlueClockToolStripMenuItem.Name = "BlueClockToolStripMenuItem"
        Me.BlueClockToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.BlueClockToolStripMenuItem.Text = "Blue Clock"
        '
        'RedClockToolStripMenuItem
        '
        Me.RedClockToolStripMenuItem.Image = My.Resources.Resources.clock_red
        Me.RedClockToolStripMenuItem.Name = "RedClockToolStripMenuItem"
        Me.RedClockToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.RedClockToolStripMenuItem.Text = "Red Clock"
        '
        'HourglassToolStripMenuItem
        '
        Me.HourglassToolStripMenuItem.Image = My.Resources.Resources.hourglass
        Me.HourglassToolStripMenuItem.Name = "HourglassToolStripMenuItem"
        Me.HourglassToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.HourglassToolStripMenuItem.Text = "Hourglass"
        '
        'OtherToolStripMenuItem
        '
        Me.OtherToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LorryToolStripMenuItem, Me.HouseToolStripMenuItem, Me.LockToolStripMenuItem})
        Me.OtherToolStripMenuItem.Image = My.Resources.Resources.lorry
        Me.OtherToolStripMenuItem.Name = "OtherToolStripMenuItem"
        Me.OtherToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.OtherToolStripMenuItem.Text = "Other"
        '
        'LorryToolStripMenuItem
        '
        Me.LorryToolStripMenuItem.Image = My.Resources.Resources.lorry
        Me.LorryToolStripMenuItem.Name = "LorryToolStripMenuItem"
        Me.LorryToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.LorryToolStripMenuItem.Text = "Lorry"
        '
        'HouseToolStripMenuItem
        '
        Me.HouseToolStripMenuItem.Image = My.Resources.Resources.house
        Me.HouseToolStripMenuItem.Name = "HouseToolStripMenuItem"
        Me.HouseToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.HouseToolStripMenuItem.Text = "House"
        '
        'LockToolStripMenuItem
        '
        Me.LockToolStripMenuItem.Image = My.Resources.Resources.lock
        Me.LockToolStripMenuItem.Name = "LockToolStripMenuItem"
        Me.LockToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.LockToolStripMenuItem.Text = "Lock"
        '
        'treeIcons
        '
        Me.treeIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.treeIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.treeIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'Bar3
        '
        Me.Bar3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar3.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.Bar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnNewFolder, Me.btnDeleteFolder})
        Me.Bar3.Location = New System.Drawing.Point(0, 0)
        Me.Bar3.Margin = New System.Windows.Forms.Padding(0)
        Me.Bar3.Name = "Bar3"
        Me.Bar3.RoundCorners = False
        Me.Bar3.Size = New System.Drawing.Size(186, 25)
        Me.Bar3.Stretch = True
        Me.Bar3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Bar3.TabIndex = 6
        Me.Bar3.TabStop = False
        '
        'btnNewFolder
        '
        Me.btnNewFolder.Image = My.Resources.Resources.folder_add
        Me.btnNewFolder.Name = "btnNewFolder"
        Me.btnNewFolder.Text = "New Folder"
        Me.btnNewFolder.Tooltip = "New Folder"
        '
        'btnDeleteFolder
        '
        Me.btnDeleteFolder.Image = My.Resources.Resources.folder_delete
        Me.btnDeleteFolder.Name = "btnDeleteFolder"
        Me.btnDeleteFolder.Text = "Delete Folder"
        Me.btnDeleteFolder.Tooltip = "Delete Selected Folder"
        '
        'DockContainerItem1
        '
        Me.DockContainerItem1.Control = Me.PanelDockContainer1
        Me.DockContainerItem1.Name = "DockContainerItem1"
        Me.DockContainerItem1.Text = "Notebook"
        '
        'DockSite2
        '
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.DockSite2.Location = New System.Drawing.Point(988, 25)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(0, 541)
        Me.DockSite2.TabIndex = 1
        Me.DockSite2.TabStop = False
        '
        'DockSite8
        '
        Me.DockSite8.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite8.Location = New System.Drawing.Point(0, 566)
        Me.DockSite8.Name = "DockSite8"
        Me.DockSite8.Size = New System.Drawing.Size(988, 0)
        Me.DockSite8.TabIndex = 7
        Me.DockSite8.TabStop = False
        '
        'DockSite5
        '
        Me.DockSite5.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite5.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite5.Location = New System.Drawing.Point(0, 25)
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.Size = New System.Drawing.Size(0, 541)
        Me.DockSite5.TabIndex = 4
        Me.DockSite5.TabStop = False
        '
        'DockSite6
        '
        Me.DockSite6.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite6.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite6.Location = New System.Drawing.Point(988, 25)
        Me.DockSite6.Name = "DockSite6"
        Me.DockSite6.Size = New System.Drawing.Size(0, 541)
        Me.DockSite6.TabIndex = 5
        Me.DockSite6.TabStop = False
        '
        'DockSite7
        '
        Me.DockSite7.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite7.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite7.Location = New System.Drawing.Point(0, 25)
        Me.DockSite7.Name = "DockSite7"
        Me.DockSite7.Size = New System.Drawing.Size(988, 0)
        Me.DockSite7.TabIndex = 6
        Me.DockSite7.TabStop = False
        '
        'DockSite3
        '
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer
        Me.DockSite3.Location = New System.Drawing.Point(0, 25)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(988, 0)
        Me.DockSite3.TabIndex = 2
        Me.DockSite3.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.FormatToolStripMenuItem, Me.ViewToolStripMenuItem, Me.SearchToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(988, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewNoteBookToolStripMenuItem, Me.OpenNoteBookToolStripMenuItem, Me.CloseNoteBookToolStripMenuItem, Me.ToolStripMenuItem1, Me.NewNoteToolStripMenuItem, Me.ToolStripMenuItem5, Me.PrintNoteToolStripMenuItem, Me.ToolStripMenuItem9, Me.ImportToolStripMenuItem, Me.ExportNoteToolStripMenuItem1, Me.BackupToolStripMenuItem, Me.RestoreToolStripMenuItem, Me.ToolStripMenuItem6, Me.ExitApplicationToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewNoteBookToolStripMenuItem
        '
        Me.NewNoteBookToolStripMenuItem.Image = My.Resources.Resources.book_add
        Me.NewNoteBookToolStripMenuItem.Name = "NewNoteBookToolStripMenuItem"
        Me.NewNoteBookToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.NewNoteBookToolStripMenuItem.Text = "New Note Book..."
        '
        'OpenNoteBookToolStripMenuItem
        '
        Me.OpenNoteBookToolStripMenuItem.Image = My.Resources.Resources.book_open
        Me.OpenNoteBookToolStripMenuItem.Name = "OpenNoteBookToolStripMenuItem"
        Me.OpenNoteBookToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OpenNoteBookToolStripMenuItem.Text = "Open Note Book..."
        '
        'CloseNoteBookToolStripMenuItem
        '
        Me.CloseNoteBookToolStripMenuItem.Name = "CloseNoteBookToolStripMenuItem"
        Me.CloseNoteBookToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.CloseNoteBookToolStripMenuItem.Text = "Close Note Book"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(204, 6)
        '
        'NewNoteToolStripMenuItem
        '
        Me.NewNoteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewNoteToolStripMenuItem3, Me.NewListToolStripMenuItem, Me.NewTaskListToolStripMenuItem})
        Me.NewNoteToolStripMenuItem.Enabled = False
        Me.NewNoteToolStripMenuItem.Image = My.Resources.Resources.note
        Me.NewNoteToolStripMenuItem.Name = "NewNoteToolStripMenuItem"
        Me.NewNoteToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.NewNoteToolStripMenuItem.Text = "New Item"
        '
        'NewNoteToolStripMenuItem3
        '
        Me.NewNoteToolStripMenuItem3.Image = My.Resources.Resources._001_doc
        Me.NewNoteToolStripMenuItem3.Name = "NewNoteToolStripMenuItem3"
        Me.NewNoteToolStripMenuItem3.Size = New System.Drawing.Size(146, 22)
        Me.NewNoteToolStripMenuItem3.Text = "New Note"
        '
        'NewListToolStripMenuItem
        '
        Me.NewListToolStripMenuItem.Image = My.Resources.Resources._730_list
        Me.NewListToolStripMenuItem.Name = "NewListToolStripMenuItem"
        Me.NewListToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NewListToolStripMenuItem.Text = "New List"
        '
        'NewTaskListToolStripMenuItem
        '
        Me.NewTaskListToolStripMenuItem.Image = My.Resources.Resources._721_task_new
        Me.NewTaskListToolStripMenuItem.Name = "NewTaskListToolStripMenuItem"
        Me.NewTaskListToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NewTaskListToolStripMenuItem.Text = "New Task List"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(204, 6)
        '
        'PrintNoteToolStripMenuItem
        '
        Me.PrintNoteToolStripMenuItem.Enabled = False
        Me.PrintNoteToolStripMenuItem.Image = My.Resources.Resources.printer
        Me.PrintNoteToolStripMenuItem.Name = "PrintNoteToolStripMenuItem"
        Me.PrintNoteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintNoteToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PrintNoteToolStripMenuItem.Text = "Print Note/Task..."
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(204, 6)
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromEvernoteenexToolStripMenuItem, Me.TextFiletxtToolStripMenuItem})
        Me.ImportToolStripMenuItem.Enabled = False
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ImportToolStripMenuItem.Text = "Import"
        '
        'FromEvernoteenexToolStripMenuItem
        '
        Me.FromEvernoteenexToolStripMenuItem.Name = "FromEvernoteenexToolStripMenuItem"
        Me.FromEvernoteenexToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.FromEvernoteenexToolStripMenuItem.Text = "Evernote (.enex)"
        '
        'TextFiletxtToolStripMenuItem
        '
        Me.TextFiletxtToolStripMenuItem.Name = "TextFiletxtToolStripMenuItem"
        Me.TextFiletxtToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.TextFiletxtToolStripMenuItem.Text = "Text, Rich Text or HTML file..."
        '
        'ExportNoteToolStripMenuItem1
        '
        Me.ExportNoteToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AsTxtToolStripMenuItem, Me.AsRtfToolStripMenuItem, Me.ExportCommaSeperatedcsvToolStripMenuItem})
        Me.ExportNoteToolStripMenuItem1.Name = "ExportNoteToolStripMenuItem1"
        Me.ExportNoteToolStripMenuItem1.Size = New System.Drawing.Size(207, 22)
        Me.ExportNoteToolStripMenuItem1.Text = "Export Note"
        '
        'AsTxtToolStripMenuItem
        '
        Me.AsTxtToolStripMenuItem.Name = "AsTxtToolStripMenuItem"
        Me.AsTxtToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.AsTxtToolStripMenuItem.Text = "Export Plain Text (.txt)"
        '
        'AsRtfToolStripMenuItem
        '
        Me.AsRtfToolStripMenuItem.Name = "AsRtfToolStripMenuItem"
        Me.AsRtfToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.AsRtfToolStripMenuItem.Text = "Export Rich Text (.rtf)"
        '
        'ExportCommaSeperatedcsvToolStripMenuItem
        '
        Me.ExportCommaSeperatedcsvToolStripMenuItem.Name = "ExportCommaSeperatedcsvToolStripMenuItem"
        Me.ExportCommaSeperatedcsvToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ExportCommaSeperatedcsvToolStripMenuItem.Text = "Export Comma Seperated (.csv)"
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Enabled = False
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.BackupToolStripMenuItem.Text = "Backup..."
        '
        'RestoreToolStripMenuItem
        '
        Me.RestoreToolStripMenuItem.Enabled = False
        Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
        Me.RestoreToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.RestoreToolStripMenuItem.Text = "Restore..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(204, 6)
        '
        'ExitApplicationToolStripMenuItem
        '
        Me.ExitApplicationToolStripMenuItem.Image = My.Resources.Resources.door_out
        Me.ExitApplicationToolStripMenuItem.Name = "ExitApplicationToolStripMenuItem"
        Me.ExitApplicationToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ExitApplicationToolStripMenuItem.Text = "Exit Application"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripMenuItem3, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripMenuItem2, Me.SelectAllToolStripMenuItem, Me.ToolStripMenuItem4, Me.FindAndReplaceToolStripMenuItem, Me.SpellCheckToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.RedoToolStripMenuItem.Text = "Redo"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(213, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(213, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(213, 6)
        '
        'FindAndReplaceToolStripMenuItem
        '
        Me.FindAndReplaceToolStripMenuItem.Name = "FindAndReplaceToolStripMenuItem"
        Me.FindAndReplaceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindAndReplaceToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.FindAndReplaceToolStripMenuItem.Text = "Find and Replace..."
        '
        'SpellCheckToolStripMenuItem
        '
        Me.SpellCheckToolStripMenuItem.Name = "SpellCheckToolStripMenuItem"
        Me.SpellCheckToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.SpellCheckToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.SpellCheckToolStripMenuItem.Text = "Spell Check..."
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoldToolStripMenuItem, Me.ItalicToolStripMenuItem, Me.UnderlineToolStripMenuItem, Me.ToolStripMenuItem10, Me.IndentToolStripMenuItem, Me.OutdentToolStripMenuItem, Me.ToolStripMenuItem11, Me.SimplifyFormattingToolStripMenuItem})
        Me.FormatToolStripMenuItem.Enabled = False
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.FormatToolStripMenuItem.Text = "Format"
        '
        'BoldToolStripMenuItem
        '
        Me.BoldToolStripMenuItem.Image = My.Resources.Resources.text_bold
        Me.BoldToolStripMenuItem.Name = "BoldToolStripMenuItem"
        Me.BoldToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BoldToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.BoldToolStripMenuItem.Text = "Bold"
        '
        'ItalicToolStripMenuItem
        '
        Me.ItalicToolStripMenuItem.Image = My.Resources.Resources.text_italic
        Me.ItalicToolStripMenuItem.Name = "ItalicToolStripMenuItem"
        Me.ItalicToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ItalicToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ItalicToolStripMenuItem.Text = "Italic"
        '
        'UnderlineToolStripMenuItem
        '
        Me.UnderlineToolStripMenuItem.Image = My.Resources.Resources.text_underline
        Me.UnderlineToolStripMenuItem.Name = "UnderlineToolStripMenuItem"
        Me.UnderlineToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UnderlineToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.UnderlineToolStripMenuItem.Text = "Underline"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(178, 6)
        '
        'IndentToolStripMenuItem
        '
        Me.IndentToolStripMenuItem.Image = My.Resources.Resources.text_indent
        Me.IndentToolStripMenuItem.Name = "IndentToolStripMenuItem"
        Me.IndentToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.IndentToolStripMenuItem.Text = "Indent"
        '
        'OutdentToolStripMenuItem
        '
        Me.OutdentToolStripMenuItem.Image = My.Resources.Resources.text_indent_remove
        Me.OutdentToolStripMenuItem.Name = "OutdentToolStripMenuItem"
        Me.OutdentToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.OutdentToolStripMenuItem.Text = "Outdent"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(178, 6)
        '
        'SimplifyFormattingToolStripMenuItem
        '
        Me.SimplifyFormattingToolStripMenuItem.Name = "SimplifyFormattingToolStripMenuItem"
        Me.SimplifyFormattingToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.SimplifyFormattingToolStripMenuItem.Text = "Simplify Formatting"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHideAdvancedEditingToolStripMenuItem, Me.ShowHideTaskListDescriptionPanelToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'ShowHideAdvancedEditingToolStripMenuItem
        '
        Me.ShowHideAdvancedEditingToolStripMenuItem.Name = "ShowHideAdvancedEditingToolStripMenuItem"
        Me.ShowHideAdvancedEditingToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.ShowHideAdvancedEditingToolStripMenuItem.Text = "Show/Hide Advanced Editing"
        '
        'ShowHideTaskListDescriptionPanelToolStripMenuItem
        '
        Me.ShowHideTaskListDescriptionPanelToolStripMenuItem.Name = "ShowHideTaskListDescriptionPanelToolStripMenuItem"
        Me.ShowHideTaskListDescriptionPanelToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.ShowHideTaskListDescriptionPanelToolStripMenuItem.Text = "Show/Hide Task List Description Panel"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchSelectedFolderToolStripMenuItem, Me.SearchEntireNoteBookToolStripMenuItem})
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.SearchToolStripMenuItem.Text = "Search"
        '
        'SearchSelectedFolderToolStripMenuItem
        '
        Me.SearchSelectedFolderToolStripMenuItem.Name = "SearchSelectedFolderToolStripMenuItem"
        Me.SearchSelectedFolderToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.SearchSelectedFolderToolStripMenuItem.Text = "Search Selected Folder..."
        '
        'SearchEntireNoteBookToolStripMenuItem
        '
        Me.SearchEntireNoteBookToolStripMenuItem.Name = "SearchEntireNoteBookToolStripMenuItem"
        Me.SearchEntireNoteBookToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.SearchEntireNoteBookToolStripMenuItem.Text = "Search Entire Note Book..."
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintNoteToolStripMenuItem2, Me.EmailNoteToolStripMenuItem, Me.AttachFileToNoteToolStripMenuItem, Me.ToolStripMenuItem12, Me.ResetUserInterfaceToolStripMenuItem, Me.PreferencesToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'PrintNoteToolStripMenuItem2
        '
        Me.PrintNoteToolStripMenuItem2.Enabled = False
        Me.PrintNoteToolStripMenuItem2.Image = My.Resources.Resources.printer
        Me.PrintNoteToolStripMenuItem2.Name = "PrintNoteToolStripMenuItem2"
        Me.PrintNoteToolStripMenuItem2.Size = New System.Drawing.Size(183, 22)
        Me.PrintNoteToolStripMenuItem2.Text = "Print Note..."
        '
        'EmailNoteToolStripMenuItem
        '
        Me.EmailNoteToolStripMenuItem.Enabled = False
        Me.EmailNoteToolStripMenuItem.Image = My.Resources.Resources.email_go
        Me.EmailNoteToolStripMenuItem.Name = "EmailNoteToolStripMenuItem"
        Me.EmailNoteToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.EmailNoteToolStripMenuItem.Text = "Email Note..."
        '
        'AttachFileToNoteToolStripMenuItem
        '
        Me.AttachFileToNoteToolStripMenuItem.Enabled = False
        Me.AttachFileToNoteToolStripMenuItem.Image = My.Resources.Resources.page_white_link
        Me.AttachFileToNoteToolStripMenuItem.Name = "AttachFileToNoteToolStripMenuItem"
        Me.AttachFileToNoteToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AttachFileToNoteToolStripMenuItem.Text = "Attach File to Note..."
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(180, 6)
        '
        'ResetUserInterfaceToolStripMenuItem
        '
        Me.ResetUserInterfaceToolStripMenuItem.Name = "ResetUserInterfaceToolStripMenuItem"
        Me.ResetUserInterfaceToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ResetUserInterfaceToolStripMenuItem.Text = "Reset User Interface"
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeNotebookPasswordToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ChangeNotebookPasswordToolStripMenuItem
        '
        Me.ChangeNotebookPasswordToolStripMenuItem.Name = "ChangeNotebookPasswordToolStripMenuItem"
        Me.ChangeNotebookPasswordToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ChangeNotebookPasswordToolStripMenuItem.Text = "Change Notebook Password..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowWelcomeNoteToolStripMenuItem, Me.UserGuideToolStripMenuItem, Me.AboutNotesManagerToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ShowWelcomeNoteToolStripMenuItem
        '
        Me.ShowWelcomeNoteToolStripMenuItem.Name = "ShowWelcomeNoteToolStripMenuItem"
        Me.ShowWelcomeNoteToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ShowWelcomeNoteToolStripMenuItem.Text = "Show Welcome Note"
        '
        'UserGuideToolStripMenuItem
        '
        Me.UserGuideToolStripMenuItem.Name = "UserGuideToolStripMenuItem"
        Me.UserGuideToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.UserGuideToolStripMenuItem.Text = "User Guide"
        '
        'AboutNotesManagerToolStripMenuItem
        '
        Me.AboutNotesManagerToolStripMenuItem.Name = "AboutNotesManagerToolStripMenuItem"
        Me.AboutNotesManagerToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AboutNotesManagerToolStripMenuItem.Text = "About Notes Manager"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Note Books|*.anb"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "book.png")
        Me.ImageList1.Images.SetKeyName(1, "book_add.png")
        Me.ImageList1.Images.SetKeyName(2, "book_delete.png")
        Me.ImageList1.Images.SetKeyName(3, "book_edit.png")
        Me.ImageList1.Images.SetKeyName(4, "book_open.png")
        Me.ImageList1.Images.SetKeyName(5, "camera.png")
        Me.ImageList1.Images.SetKeyName(6, "color_swatch.png")
        Me.ImageList1.Images.SetKeyName(7, "color_wheel.png")
        Me.ImageList1.Images.SetKeyName(8, "connect.png")
        Me.ImageList1.Images.SetKeyName(9, "cut.png")
        Me.ImageList1.Images.SetKeyName(10, "disk.png")
        Me.ImageList1.Images.SetKeyName(11, "disk_multiple.png")
        Me.ImageList1.Images.SetKeyName(12, "door_out.png")
        Me.ImageList1.Images.SetKeyName(13, "email.png")
        Me.ImageList1.Images.SetKeyName(14, "email_go.png")
        Me.ImageList1.Images.SetKeyName(15, "error.png")
        Me.ImageList1.Images.SetKeyName(16, "exclamation.png")
        Me.ImageList1.Images.SetKeyName(17, "flag_blue.png")
        Me.ImageList1.Images.SetKeyName(18, "flag_green.png")
        Me.ImageList1.Images.SetKeyName(19, "flag_orange.png")
        Me.ImageList1.Images.SetKeyName(20, "flag_pink.png")
        Me.ImageList1.Images.SetKeyName(21, "flag_purple.png")
        Me.ImageList1.Images.SetKeyName(22, "flag_red.png")
        Me.ImageList1.Images.SetKeyName(23, "flag_yellow.png")
        Me.ImageList1.Images.SetKeyName(24, "folder.png")
        Me.ImageList1.Images.SetKeyName(25, "folder_add.png")
        Me.ImageList1.Images.SetKeyName(26, "folder_delete.png")
        Me.ImageList1.Images.SetKeyName(27, "font.png")
        Me.ImageList1.Images.SetKeyName(28, "heart.png")
        Me.ImageList1.Images.SetKeyName(29, "help.png")
        Me.ImageList1.Images.SetKeyName(30, "html.png")
        Me.ImageList1.Images.SetKeyName(31, "image.png")
        Me.ImageList1.Images.SetKeyName(32, "information.png")
        Me.ImageList1.Images.SetKeyName(33, "layout_sidebar.png")
        Me.ImageList1.Images.SetKeyName(34, "lightbulb.png")
        Me.ImageList1.Images.SetKeyName(35, "lightning.png")
        Me.ImageList1.Images.SetKeyName(36, "medal_bronze_1.png")
        Me.ImageList1.Images.SetKeyName(37, "medal_bronze_2.png")
        Me.ImageList1.Images.SetKeyName(38, "medal_bronze_3.png")
        Me.ImageList1.Images.SetKeyName(39, "medal_gold_1.png")
        Me.ImageList1.Images.SetKeyName(40, "medal_gold_2.png")
        Me.ImageList1.Images.SetKeyName(41, "medal_gold_3.png")
        Me.ImageList1.Images.SetKeyName(42, "medal_silver_1.png")
        Me.ImageList1.Images.SetKeyName(43, "medal_silver_2.png")
        Me.ImageList1.Images.SetKeyName(44, "medal_silver_3.png")
        Me.ImageList1.Images.SetKeyName(45, "money.png")
        Me.ImageList1.Images.SetKeyName(46, "note.png")
        Me.ImageList1.Images.SetKeyName(47, "note_add.png")
        Me.ImageList1.Images.SetKeyName(48, "note_delete.png")
        Me.ImageList1.Images.SetKeyName(49, "page_paste.png")
        Me.ImageList1.Images.SetKeyName(50, "paste_plain.png")
        Me.ImageList1.Images.SetKeyName(51, "paste_word.png")
        Me.ImageList1.Images.SetKeyName(52, "pilcrow.png")
        Me.ImageList1.Images.SetKeyName(53, "printer.png")
        Me.ImageList1.Images.SetKeyName(54, "rosette.png")
        Me.ImageList1.Images.SetKeyName(55, "shield.png")
        Me.ImageList1.Images.SetKeyName(56, "sitemap_color.png")
        Me.ImageList1.Images.SetKeyName(57, "sport_soccer.png")
        Me.ImageList1.Images.SetKeyName(58, "sport_tennis.png")
        Me.ImageList1.Images.SetKeyName(59, "star.png")
        Me.ImageList1.Images.SetKeyName(60, "tag_green.png")
        Me.ImageList1.Images.SetKeyName(61, "tag_orange.png")
        Me.ImageList1.Images.SetKeyName(62, "tag_pink.png")
        Me.ImageList1.Images.SetKeyName(63, "tag_purple.png")
        Me.ImageList1.Images.SetKeyName(64, "tag_red.png")
        Me.ImageList1.Images.SetKeyName(65, "tag_yellow.png")
        Me.ImageList1.Images.SetKeyName(66, "telephone.png")
        Me.ImageList1.Images.SetKeyName(67, "television.png")
        Me.ImageList1.Images.SetKeyName(68, "text_align_center.png")
        Me.ImageList1.Images.SetKeyName(69, "text_align_justify.png")
        Me.ImageList1.Images.SetKeyName(70, "text_align_left.png")
        Me.ImageList1.Images.SetKeyName(71, "text_align_right.png")
        Me.ImageList1.Images.SetKeyName(72, "text_allcaps.png")
        Me.ImageList1.Images.SetKeyName(73, "text_bold.png")
        Me.ImageList1.Images.SetKeyName(74, "text_horizontalrule.png")
        Me.ImageList1.Images.SetKeyName(75, "text_indent.png")
        Me.ImageList1.Images.SetKeyName(76, "text_indent_remove.png")
        Me.ImageList1.Images.SetKeyName(77, "text_italic.png")
        Me.ImageList1.Images.SetKeyName(78, "text_linespacing.png")
        Me.ImageList1.Images.SetKeyName(79, "text_list_bullets.png")
        Me.ImageList1.Images.SetKeyName(80, "text_list_numbers.png")
        Me.ImageList1.Images.SetKeyName(81, "text_lowercase.png")
        Me.ImageList1.Images.SetKeyName(82, "text_strikethrough.png")
        Me.ImageList1.Images.SetKeyName(83, "text_underline.png")
        Me.ImageList1.Images.SetKeyName(84, "textfield_rename.png")
        Me.ImageList1.Images.SetKeyName(85, "wrench.png")
        Me.ImageList1.Images.SetKeyName(86, "Date.png")
        Me.ImageList1.Images.SetKeyName(87, "Notepad.png")
        Me.ImageList1.Images.SetKeyName(88, "001-doc.png")
        Me.ImageList1.Images.SetKeyName(89, "034-doc_add.png")
        Me.ImageList1.Images.SetKeyName(90, "035-doc_delete.png")
        Me.ImageList1.Images.SetKeyName(91, "721-task.png")
        Me.ImageList1.Images.SetKeyName(92, "721-task_add.png")
        Me.ImageList1.Images.SetKeyName(93, "721-task_del.png")
        Me.ImageList1.Images.SetKeyName(94, "721-task_new.png")
        Me.ImageList1.Images.SetKeyName(95, "730-list.png")
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowNotesManagerToolStripMenuItem, Me.ToolStripMenuItem14, Me.ResetUserInterfaceToolStripMenuItem1, Me.AboutNotesManagerToolStripMenuItem1, Me.ExitApplicationToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(193, 98)
        '
        'ShowNotesManagerToolStripMenuItem
        '
        Me.ShowNotesManagerToolStripMenuItem.Name = "ShowNotesManagerToolStripMenuItem"
        Me.ShowNotesManagerToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ShowNotesManagerToolStripMenuItem.Text = "Show Notes Manager"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(189, 6)
        '
        'ResetUserInterfaceToolStripMenuItem1
        '
        Me.ResetUserInterfaceToolStripMenuItem1.Name = "ResetUserInterfaceToolStripMenuItem1"
        Me.ResetUserInterfaceToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.ResetUserInterfaceToolStripMenuItem1.Text = "Reset User Interface"
        '
        'AboutNotesManagerToolStripMenuItem1
        '
        Me.AboutNotesManagerToolStripMenuItem1.Name = "AboutNotesManagerToolStripMenuItem1"
        Me.AboutNotesManagerToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.AboutNotesManagerToolStripMenuItem1.Text = "About Notes Manager"
        '
        'ExitApplicationToolStripMenuItem1
        '
        Me.ExitApplicationToolStripMenuItem1.Name = "ExitApplicationToolStripMenuItem1"
        Me.ExitApplicationToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.ExitApplicationToolStripMenuItem1.Text = "Exit Application"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Title = "Select a file to attach to the note"
        '
        'fileTypes
        '
        Me.fileTypes.ImageStream = CType(resources.GetObject("fileTypes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.fileTypes.TransparentColor = System.Drawing.Color.Transparent
        Me.fileTypes.Images.SetKeyName(0, "_blank.png")
        Me.fileTypes.Images.SetKeyName(1, "_page.png")
        Me.fileTypes.Images.SetKeyName(2, "aac.png")
        Me.fileTypes.Images.SetKeyName(3, "ai.png")
        Me.fileTypes.Images.SetKeyName(4, "aiff.png")
        Me.fileTypes.Images.SetKeyName(5, "avi.png")
        Me.fileTypes.Images.SetKeyName(6, "bmp.png")
        Me.fileTypes.Images.SetKeyName(7, "c.png")
        Me.fileTypes.Images.SetKeyName(8, "cpp.png")
        Me.fileTypes.Images.SetKeyName(9, "css.png")
        Me.fileTypes.Images.SetKeyName(10, "dat.png")
        Me.fileTypes.Images.SetKeyName(11, "dmg.png")
        Me.fileTypes.Images.SetKeyName(12, "doc.png")
        Me.fileTypes.Images.SetKeyName(13, "dotx.png")
        Me.fileTypes.Images.SetKeyName(14, "dwg.png")
        Me.fileTypes.Images.SetKeyName(15, "dxf.png")
        Me.fileTypes.Images.SetKeyName(16, "eps.png")
        Me.fileTypes.Images.SetKeyName(17, "exe.png")
        Me.fileTypes.Images.SetKeyName(18, "flv.png")
        Me.fileTypes.Images.SetKeyName(19, "gif.png")
        Me.fileTypes.Images.SetKeyName(20, "h.png")
        Me.fileTypes.Images.SetKeyName(21, "hpp.png")
        Me.fileTypes.Images.SetKeyName(22, "html.png")
        Me.fileTypes.Images.SetKeyName(23, "ics.png")
        Me.fileTypes.Images.SetKeyName(24, "iso.png")
        Me.fileTypes.Images.SetKeyName(25, "java.png")
        Me.fileTypes.Images.SetKeyName(26, "jpg.png")
        Me.fileTypes.Images.SetKeyName(27, "key.png")
        Me.fileTypes.Images.SetKeyName(28, "mid.png")
        Me.fileTypes.Images.SetKeyName(29, "mp3.png")
        Me.fileTypes.Images.SetKeyName(30, "mp4.png")
        Me.fileTypes.Images.SetKeyName(31, "mpg.png")
        Me.fileTypes.Images.SetKeyName(32, "odf.png")
        Me.fileTypes.Images.SetKeyName(33, "ods.png")
        Me.fileTypes.Images.SetKeyName(34, "odt.png")
        Me.fileTypes.Images.SetKeyName(35, "otp.png")
        Me.fileTypes.Images.SetKeyName(36, "ots.png")
        Me.fileTypes.Images.SetKeyName(37, "ott.png")
        Me.fileTypes.Images.SetKeyName(38, "pdf.png")
        Me.fileTypes.Images.SetKeyName(39, "php.png")
        Me.fileTypes.Images.SetKeyName(40, "png.png")
        Me.fileTypes.Images.SetKeyName(41, "ppt.png")
        Me.fileTypes.Images.SetKeyName(42, "psd.png")
        Me.fileTypes.Images.SetKeyName(43, "py.png")
        Me.fileTypes.Images.SetKeyName(44, "qt.png")
        Me.fileTypes.Images.SetKeyName(45, "rar.png")
        Me.fileTypes.Images.SetKeyName(46, "rb.png")
        Me.fileTypes.Images.SetKeyName(47, "rtf.png")
        Me.fileTypes.Images.SetKeyName(48, "sql.png")
        Me.fileTypes.Images.SetKeyName(49, "tga.png")
        Me.fileTypes.Images.SetKeyName(50, "tgz.png")
        Me.fileTypes.Images.SetKeyName(51, "tiff.png")
        Me.fileTypes.Images.SetKeyName(52, "txt.png")
        Me.fileTypes.Images.SetKeyName(53, "wav.png")
        Me.fileTypes.Images.SetKeyName(54, "xls.png")
        Me.fileTypes.Images.SetKeyName(55, "xlsx.png")
        Me.fileTypes.Images.SetKeyName(56, "xml.png")
        Me.fileTypes.Images.SetKeyName(57, "yml.png")
        Me.fileTypes.Images.SetKeyName(58, "zip.png")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Title = "Save attached file"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Notes Manager"
        Me.NotifyIcon1.Visible = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(988, 1)
        Me.Panel1.TabIndex = 10
        '
        'ControlContainer
        '
        Me.ControlContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlContainer.Location = New System.Drawing.Point(390, 25)
        Me.ControlContainer.Name = "ControlContainer"
        Me.ControlContainer.Size = New System.Drawing.Size(598, 541)
        Me.ControlContainer.TabIndex = 11
        '
        'iconBrowse
        '
        Me.iconBrowse.Filter = "Icon Files (*.ico)|*.ico"
        Me.iconBrowse.Title = "Browse for an icon"
        '
        'notesmanager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(988, 566)
        Me.Controls.Add(Me.ControlContainer)
        Me.Controls.Add(Me.DockSite2)
        Me.Controls.Add(Me.DockSite1)
        Me.Controls.Add(Me.DockSite3)
        Me.Controls.Add(Me.DockSite4)
        Me.Controls.Add(Me.DockSite5)
        Me.Controls.Add(Me.DockSite6)
        Me.Controls.Add(Me.DockSite7)
        Me.Controls.Add(Me.DockSite8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "notesmanager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Notes Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.DockSite1.ResumeLayout(False)
        CType(Me.barNotesFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.barNotesFiles.ResumeLayout(False)
        Me.PanelDockContainer2.ResumeLayout(False)
        CType(Me.notesList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.notesListContext.ResumeLayout(False)
        CType(Me.toolbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDockContainer3.ResumeLayout(False)
        CType(Me.searchList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barNotesTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.barNotesTree.ResumeLayout(False)
        Me.PanelDockContainer1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Bar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents elementStyle7 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents notesListContext As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewNoteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewNoteToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateNewFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderPropertiesIconetcToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurpleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YellowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewNoteBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenNoteBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewNoteToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FromEvernoteenexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitApplicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindAndReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHideAdvancedEditingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutNotesManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
