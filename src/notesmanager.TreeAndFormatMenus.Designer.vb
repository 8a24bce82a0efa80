Imports System.Windows.Forms
Imports System
Imports SuperSpellChecker
Imports Ionic.Zip
Partial Class notesmanager
    Inherits System.Windows.Forms.Form

    Friend WithEvents HeartToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LightbulbToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LightningToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MedalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BronzeRedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BronzeGreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BronzeBlueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SilverRedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SilverGreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SilverBlueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GoldRedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GoldGreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GoldBlueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MoneyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RosetteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SportsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SoccerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TennisToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TagToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GreenToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents OrangeToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PinkToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PurpleToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents RedToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents YellowToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TelephoneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TelevisionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DefaultFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TreeViewNotes As TreeView
    Friend WithEvents treeIcons As ImageList
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PreferencesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents DuplicateNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FormatToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BoldToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ItalicToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnderlineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpellCheckToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripSeparator
    Friend WithEvents IndentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OutdentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripSeparator
    Friend WithEvents SimplifyFormattingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TaskListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BugToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BallToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BasketballToolStripMenuItem As ToolStripMenuItem
End Class
