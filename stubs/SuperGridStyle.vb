' Stand-in for DevComponents.DotNetBar.SuperGrid.Style (outside code that no registry serves): the
' look of the grid's cells, rows and headers as the designers of ctlNewTaskList and ctlNewList set
' it (backgrounds, margins and padding, alignment, font and text colour). SuperGrid.vb applies it
' to the DataGridView it draws with.
Namespace DevComponents.DotNetBar.SuperGrid.Style

    Public Enum Alignment
        NotSet
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Class Background
        Public Property Color1 As Color = Color.Empty
        Public Property Color2 As Color = Color.Empty

        Public Sub New()
        End Sub

        Public Sub New(ByVal color As Color)
            Color1 = color
        End Sub
    End Class

    Public Class Padding
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    ''' <summary>
    ''' One state's look. Empty colours, Nothing fonts and NotSet alignment leave the value to the
    ''' next style down (grid, then column, then row).
    ''' </summary>
    Public Class CellVisualStyle
        Public Property Alignment As Alignment = Alignment.NotSet
        Public Property Font As Font
        Public Property TextColor As Color = Color.Empty
        Public Property Margin As New Padding
        Public Property Padding As New Padding
        Public Property Background As New Background
    End Class

    ''' <summary>The looks of a cell, row or header in its states.</summary>
    Public Class CellVisualStyles
        Public Property [Default] As New CellVisualStyle
        Public Property Empty As New CellVisualStyle
        Public Property Selected As New CellVisualStyle
        Public Property SelectedMouseOver As New CellVisualStyle
        Public Property MouseOver As New CellVisualStyle
    End Class

    Public Class GridVisualStyles
        Public Property CellStyles As New CellVisualStyles
        Public Property RowStyles As New CellVisualStyles
        Public Property ColumnHeaderStyles As New CellVisualStyles
    End Class

End Namespace
