' Stand-in for DevComponents.DotNetBar.ElementStyle (outside code that no registry serves): the
' look of a node or tile in an AdvTree (colours, font, borders, margins and padding).
Namespace DevComponents.DotNetBar

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    ''' <summary>
    ''' Each property only stores its value and raises nothing, unlike DotNetBar, whose ElementStyle
    ''' signals changes so the controls using it redraw.
    ''' </summary>
    Public Class ElementStyle
        Inherits System.ComponentModel.Component

        Public Property Name As String
        Public Property [Class] As String
        Public Property Description As String
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorGradientAngle As Integer
        Public Property TextColor As Color = Color.Empty
        Public Property Font As Font
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        Public Property MarginTop As Integer
        Public Property MarginBottom As Integer
        Public Property MarginLeft As Integer
        Public Property MarginRight As Integer
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
    End Class

End Namespace
