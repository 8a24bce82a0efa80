' Stand-in for DevComponents.DotNetBar.Controls.ComboBoxEx and DevComponents.Editors (ComboItem,
' IntegerInput, DoubleInput) (outside code that no registry serves): a combo box listing ComboItems
' by their Text with a watermark while nothing is selected, and numeric inputs whose Text is the value.
Namespace DevComponents.Editors

    ''' <summary>An entry of a ComboBoxEx; shown and compared by its Text.</summary>
    Public Class ComboItem
        Public Property Text As String = ""

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>A whole-number input; Text is the number.</summary>
    Public Class IntegerInput
        Inherits NumericUpDown

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
            DecimalPlaces = 0
        End Sub
    End Class

    ''' <summary>A decimal-number input; Text is the number.</summary>
    Public Class DoubleInput
        Inherits NumericUpDown

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
            DecimalPlaces = 2
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A ComboBox that draws its items' text itself and shows WatermarkText while none is selected.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle
        Public Property WatermarkText As String = ""

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            MyBase.OnDrawItem(e)
            e.DrawBackground()
            Dim text As String
            Dim color As Color
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                text = GetItemText(Items(e.Index))
                color = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, SystemColors.HighlightText, ForeColor)
            Else
                text = WatermarkText
                color = SystemColors.GrayText
            End If
            TextRenderer.DrawText(e.Graphics, text, Font, e.Bounds, color, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            e.DrawFocusRectangle()
        End Sub
    End Class

End Namespace
