' Stand-in for DevComponents.AdvTree (outside code that no registry serves): the AdvTree control
' the notes list and the search results are made of. It shows its Nodes as tiles (tile view) or
' as rows, owner-drawn with the ElementStyles it is given, keeps a single or multiple selection,
' scrolls vertically and starts a drag of a Node (data format "DevComponents.AdvTree.Node").
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar

Namespace DevComponents.AdvTree

    Public Enum eView
        Tree
        Tile
    End Enum

    Public Enum eMultiSelectRule
        SameParent
        AnyNode
    End Enum

    ''' <summary>
    ''' Line style between parent and child nodes; the flat lists here draw no lines.
    ''' </summary>
    Public Class NodeConnector
        Inherits Component

        Public Property LineColor As Color = SystemColors.ControlText
    End Class

    ''' <summary>
    ''' A further line of text under a node's own text, drawn with its own style.
    ''' </summary>
    Public Class Cell
        Public Property Text As String
        Public Property StyleNormal As ElementStyle

        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String, ByVal style As ElementStyle)
            Me.Text = text
            Me.StyleNormal = style
        End Sub
    End Class

    Public Class CellCollection
        Inherits Collection(Of Cell)
    End Class

    ''' <summary>
    ''' Node has no collection of child nodes in this stub, so every tree here is flat. In
    ''' DotNetBar's AdvTree, each Node holds its own child Nodes and can be expanded or collapsed.
    ''' </summary>
    Public Class Node
        Public Property Text As String
        Public Property Name As String
        Public Property Tag As Object
        Public Property Image As Image
        Public Property Style As ElementStyle
        Public ReadOnly Property Cells As New CellCollection

        ''' <summary>
        ''' Where the node lies in its tree, in content coordinates (before scrolling).
        ''' </summary>
        Friend Bounds As Rectangle

        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub

        Public Sub New(ByVal text As String, ByVal style As ElementStyle)
            Me.Text = text
            Me.Style = style
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>
    ''' The nodes of a tree. Changes tell the owning tree (if any) to lay out and repaint.
    ''' </summary>
    Public Class NodeCollection
        Inherits Collection(Of Node)

        Private ReadOnly owner As AdvTree

        Public Sub New()
        End Sub

        Friend Sub New(ByVal owner As AdvTree)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Node)
            MyBase.InsertItem(index, item)
            If owner IsNot Nothing Then owner.NodesChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Node)
            If owner IsNot Nothing Then owner.NodeRemoved(Me(index))
            MyBase.SetItem(index, item)
            If owner IsNot Nothing Then owner.NodesChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim n As Node = Me(index)
            MyBase.RemoveItem(index)
            If owner IsNot Nothing Then
                owner.NodeRemoved(n)
                owner.NodesChanged()
            End If
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If owner IsNot Nothing Then
                owner.NodeRemoved(Nothing)
                owner.NodesChanged()
            End If
        End Sub
    End Class

    Public Class AdvTree
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly m_Nodes As NodeCollection
        Private ReadOnly m_Selected As New NodeCollection
        Private m_SelectedNode As Node
        Private m_Anchor As Node
        Private m_View As eView = eView.Tree
        Private m_TileSize As New Size(200, 40)
        Private m_LayoutDirty As Boolean = True
        Private m_ContentHeight As Integer
        Private m_TilesTooWide As Boolean
        Private ReadOnly m_VScroll As New VScrollBar

        ' Mouse state for click selection and for starting a drag.
        Private m_DownNode As Node
        Private m_DownPoint As Point
        Private m_DownKeepsSelection As Boolean
        Private m_Dragging As Boolean

        Public Sub New()
            m_Nodes = New NodeCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer _
                     Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            m_VScroll.Dock = DockStyle.Right
            m_VScroll.Visible = False
            Controls.Add(m_VScroll)
            AddHandler m_VScroll.ValueChanged, Sub(s, e) Invalidate()
        End Sub

#Region "Designer properties"
        ''' <summary>
        ''' Most designer properties from here down are only stored: BackgroundStyle,
        ''' GroupNodeStyle, Styles, NodesConnector, ColumnsVisible, DoubleClickTogglesNode,
        ''' DropAsChildOffset, the Expand and Grid settings, FullRowSelect, HotTracking, Indent,
        ''' LicenseKey, MultiSelectRule, PathSeparator and ShowToolTips. The stub never reads them,
        ''' so setting them changes nothing in its drawing or behaviour, unlike in DotNetBar's
        ''' AdvTree. The one that is read is DragDropNodeCopyEnabled, which decides whether a drag
        ''' also offers Copy.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property CellStyleDefault As ElementStyle
        Public Property GroupNodeStyle As ElementStyle
        Public Property NodeStyle As ElementStyle
        Public Property NodeStyleSelected As ElementStyle
        Public ReadOnly Property Styles As New List(Of ElementStyle)
        Public Property NodesConnector As NodeConnector
        Public Property ColumnsVisible As Boolean = True
        Public Property DoubleClickTogglesNode As Boolean = True
        Public Property DragDropNodeCopyEnabled As Boolean = True
        Public Property DropAsChildOffset As Integer
        Public Property ExpandButtonSize As Size
        Public Property ExpandLineColor As Color
        Public Property ExpandWidth As Integer
        Public Property FullRowSelect As Boolean
        Public Property GridColumnLines As Boolean
        Public Property GridLinesColor As Color
        Public Property GridRowLines As Boolean
        Public Property HotTracking As Boolean
        Public Property Indent As Integer
        Public Property LicenseKey As String
        Public Property MultiSelect As Boolean
        Public Property MultiSelectRule As eMultiSelectRule
        Public Property PathSeparator As String = "\"
        Public Property ShowToolTips As Boolean

        Private m_NodeSpacing As Integer
        Public Property NodeSpacing As Integer
            Get
                Return m_NodeSpacing
            End Get
            Set(ByVal value As Integer)
                m_NodeSpacing = value
                NodesChanged()
            End Set
        End Property

        Private m_NodeHorizontalSpacing As Integer
        Public Property NodeHorizontalSpacing As Integer
            Get
                Return m_NodeHorizontalSpacing
            End Get
            Set(ByVal value As Integer)
                m_NodeHorizontalSpacing = value
                NodesChanged()
            End Set
        End Property

        Public Property View As eView
            Get
                Return m_View
            End Get
            Set(ByVal value As eView)
                m_View = value
                NodesChanged()
            End Set
        End Property

        ''' <summary>
        ''' Size of one tile in tile view. A tile wider than the room beside the vertical scroll bar
        ''' is narrowed to that room (see HScrollBarVisible).
        ''' </summary>
        Public Property TileSize As Size
            Get
                Return m_TileSize
            End Get
            Set(ByVal value As Size)
                m_TileSize = value
                NodesChanged()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            NodesChanged()
        End Sub
#End Region

#Region "Nodes and selection"
        Public ReadOnly Property Nodes As NodeCollection
            Get
                Return m_Nodes
            End Get
        End Property

        ''' <summary>
        ''' The node last clicked into the selection; Nothing when nothing is selected.
        ''' </summary>
        Public Property SelectedNode As Node
            Get
                Return m_SelectedNode
            End Get
            Set(ByVal value As Node)
                ' Setting the selection here only updates fields and repaints. The stub raises no
                ' selection or click events, while DotNetBar's AdvTree raises events such as
                ' AfterNodeSelect when the selection changes.
                SelectOnly(value)
            End Set
        End Property

        ''' <summary>
        ''' Every selected node, in the order they were selected.
        ''' </summary>
        Public ReadOnly Property SelectedNodes As NodeCollection
            Get
                Return m_Selected
            End Get
        End Property

        Private Sub SelectOnly(ByVal n As Node)
            m_Selected.Clear()
            If n IsNot Nothing Then m_Selected.Add(n)
            m_SelectedNode = n
            m_Anchor = n
            Invalidate()
        End Sub

        Private Sub ToggleSelected(ByVal n As Node)
            If m_Selected.Contains(n) Then
                m_Selected.Remove(n)
                m_SelectedNode = If(m_Selected.Count > 0, m_Selected(m_Selected.Count - 1), Nothing)
            Else
                m_Selected.Add(n)
                m_SelectedNode = n
            End If
            m_Anchor = n
            Invalidate()
        End Sub

        ''' <summary>
        ''' The range is taken by index in the top-level Nodes only, and MultiSelectRule is ignored.
        ''' DotNetBar's AdvTree applies MultiSelectRule, so that SameParent limits a selection to
        ''' nodes under one parent.
        ''' </summary>
        Private Sub SelectRange(ByVal n As Node)
            Dim a As Integer = If(m_Anchor Is Nothing, -1, m_Nodes.IndexOf(m_Anchor))
            Dim b As Integer = m_Nodes.IndexOf(n)
            If a < 0 Then a = b
            m_Selected.Clear()
            For i As Integer = Math.Min(a, b) To Math.Max(a, b)
                m_Selected.Add(m_Nodes(i))
            Next
            m_SelectedNode = n
            Invalidate()
        End Sub

        ''' <summary>
        ''' A node taken out of Nodes (Nothing: all of them) leaves the selection too.
        ''' </summary>
        Friend Sub NodeRemoved(ByVal n As Node)
            If n Is Nothing Then
                m_Selected.Clear()
                m_SelectedNode = Nothing
                m_Anchor = Nothing
                m_DownNode = Nothing
                Return
            End If
            m_Selected.Remove(n)
            If m_SelectedNode Is n Then
                m_SelectedNode = If(m_Selected.Count > 0, m_Selected(m_Selected.Count - 1), Nothing)
            End If
            If m_Anchor Is n Then m_Anchor = m_SelectedNode
            If m_DownNode Is n Then m_DownNode = Nothing
        End Sub

        Friend Sub NodesChanged()
            m_LayoutDirty = True
            Invalidate()
        End Sub
#End Region

#Region "Layout and scrolling"
        ''' <summary>
        ''' True when the tiles are wider than the room left beside the vertical scroll bar, so that
        ''' the tile width needs to come down. Tiles are drawn narrowed to the room, never scrolled
        ''' sideways.
        ''' </summary>
        Public ReadOnly Property HScrollBarVisible As Boolean
            Get
                EnsureLayout()
                Return m_TilesTooWide
            End Get
        End Property

        Public ReadOnly Property VScrollBarVisible As Boolean
            Get
                EnsureLayout()
                Return m_VScroll.Visible
            End Get
        End Property

        Public ReadOnly Property VScrollBar As VScrollBar
            Get
                Return m_VScroll
            End Get
        End Property

        Public Sub RecalcLayout()
            m_LayoutDirty = True
            EnsureLayout()
            Invalidate()
        End Sub

        Private Sub EnsureLayout()
            If Not m_LayoutDirty Then Return
            m_LayoutDirty = False
            ' First without the scroll bar; if the nodes do not fit, again beside it.
            Dim fullWidth As Integer = Math.Max(0, Width - 2)
            Dim room As Integer = LayoutNodes(fullWidth)
            Dim needBar As Boolean = m_ContentHeight > Height - 2
            If needBar Then room = LayoutNodes(fullWidth - m_VScroll.Width)
            m_TilesTooWide = (m_View = eView.Tile) AndAlso m_TileSize.Width > room
            ' Visible is what the bar was told last (under Mono too, before the form shows).
            Dim page As Integer = Math.Max(1, Height - 2)
            If needBar Then
                m_VScroll.Minimum = 0
                m_VScroll.Maximum = m_ContentHeight
                m_VScroll.LargeChange = page
                m_VScroll.SmallChange = Math.Max(1, If(m_Nodes.Count > 0, m_Nodes(0).Bounds.Height, 16))
                If m_VScroll.Value > m_ContentHeight - page + 1 Then m_VScroll.Value = Math.Max(0, m_ContentHeight - page + 1)
            Else
                m_VScroll.Value = 0
            End If
            m_VScroll.Visible = needBar
        End Sub

        ''' <summary>
        ''' Places every node within the given width (left to right, then down, in tile view; one
        ''' row each otherwise) and returns the width the tiles were given.
        ''' </summary>
        Private Function LayoutNodes(ByVal width As Integer) As Integer
            Const edge As Integer = 2
            Dim room As Integer = Math.Max(1, width - 2 * (edge - 1))
            Dim tileW As Integer, tileH As Integer
            If m_View = eView.Tile Then
                tileW = Math.Min(m_TileSize.Width, room)
                tileH = m_TileSize.Height
            Else
                tileW = room
                tileH = RowHeight()
            End If
            Dim perRow As Integer = Math.Max(1, (room + m_NodeHorizontalSpacing) \ Math.Max(1, tileW + m_NodeHorizontalSpacing))
            Dim x As Integer = edge, y As Integer = edge, col As Integer = 0
            For Each n As Node In m_Nodes
                n.Bounds = New Rectangle(x, y, tileW, tileH)
                col += 1
                If col >= perRow Then
                    col = 0
                    x = edge
                    y += tileH + m_NodeSpacing
                Else
                    x += tileW + m_NodeHorizontalSpacing
                End If
            Next
            If col > 0 Then y += tileH + m_NodeSpacing
            m_ContentHeight = y
            Return room
        End Function

        ''' <summary>
        ''' Row height outside tile view: the node text and its cells under each other, or the
        ''' tallest image.
        ''' </summary>
        Private Function RowHeight() As Integer
            Dim h As Integer = 0
            For Each n As Node In m_Nodes
                Dim textH As Integer = FontOf(TextStyle(n)).Height
                For Each c As Cell In n.Cells
                    textH += StyleOf(c.StyleNormal).MarginTop + FontOf(StyleOf(c.StyleNormal)).Height
                Next
                If n.Image IsNot Nothing Then textH = Math.Max(textH, n.Image.Height)
                h = Math.Max(h, textH)
            Next
            Dim box As ElementStyle = StyleOf(NodeStyle)
            Return Math.Max(16, h + box.PaddingTop + box.PaddingBottom + box.MarginTop + box.MarginBottom + 2)
        End Function

        Private ReadOnly Property ScrollY As Integer
            Get
                Return If(m_VScroll.Visible, m_VScroll.Value, 0)
            End Get
        End Property

        Private Function NodeAt(ByVal p As Point) As Node
            EnsureLayout()
            Dim cp As New Point(p.X, p.Y + ScrollY)
            For Each n As Node In m_Nodes
                If n.Bounds.Contains(cp) Then Return n
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            m_LayoutDirty = True
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            NodesChanged()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            EnsureLayout()
            If Not m_VScroll.Visible Then Return
            Dim v As Integer = m_VScroll.Value - Math.Sign(e.Delta) * m_VScroll.SmallChange * 3
            v = Math.Max(0, Math.Min(v, m_VScroll.Maximum - m_VScroll.LargeChange + 1))
            m_VScroll.Value = v
        End Sub
#End Region

#Region "Mouse: selection and drag"
        ''' <summary>
        ''' In this stub the selection changes only with the mouse, because the control handles no
        ''' keys. DotNetBar's AdvTree also moves the selection with the arrow keys.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If CanFocus Then Focus()
            Dim n As Node = NodeAt(e.Location)
            m_DownNode = n
            m_DownPoint = e.Location
            m_DownKeepsSelection = False
            m_Dragging = False
            If n Is Nothing Then
                If e.Button = MouseButtons.Left Then SelectOnly(Nothing)
            ElseIf MultiSelect AndAlso (ModifierKeys And Keys.Control) = Keys.Control Then
                ToggleSelected(n)
            ElseIf MultiSelect AndAlso (ModifierKeys And Keys.Shift) = Keys.Shift Then
                SelectRange(n)
            ElseIf m_Selected.Contains(n) Then
                ' Clicking inside a selection keeps it for a drag or the context menu; a plain
                ' left click narrows it to this node when the button comes up.
                m_SelectedNode = n
                m_DownKeepsSelection = (e.Button = MouseButtons.Left)
                Invalidate()
            Else
                SelectOnly(n)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button <> MouseButtons.Left OrElse m_DownNode Is Nothing OrElse m_Dragging Then Return
            Dim drag As Size = SystemInformation.DragSize
            If Math.Abs(e.X - m_DownPoint.X) > drag.Width \ 2 OrElse Math.Abs(e.Y - m_DownPoint.Y) > drag.Height \ 2 Then
                m_Dragging = True
                m_DownKeepsSelection = False
                Dim data As New DataObject()
                data.SetData(GetType(Node).FullName, m_DownNode)
                Dim effects As DragDropEffects = DragDropEffects.Move
                If DragDropNodeCopyEnabled Then effects = effects Or DragDropEffects.Copy
                ' The stub only starts the drag and has no drop handling of its own, so whoever
                ' receives the drop must handle it.
                DoDragDrop(data, effects)
                m_DownNode = Nothing
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If m_DownKeepsSelection AndAlso Not m_Dragging AndAlso m_DownNode IsNot Nothing Then
                SelectOnly(m_DownNode)
            End If
            m_DownKeepsSelection = False
            m_Dragging = False
            MyBase.OnMouseUp(e)
        End Sub
#End Region

#Region "Drawing"
        Private Shared ReadOnly EmptyStyle As New ElementStyle

        Private Shared Function StyleOf(ByVal s As ElementStyle) As ElementStyle
            Return If(s, EmptyStyle)
        End Function

        Private Function TextStyle(ByVal n As Node) As ElementStyle
            Return StyleOf(If(n.Style, CellStyleDefault))
        End Function

        Private Function FontOf(ByVal s As ElementStyle) As Font
            Return If(s.Font, Font)
        End Function

        Private Function ColorOf(ByVal s As ElementStyle) As Color
            Return If(s.TextColor.IsEmpty, ForeColor, s.TextColor)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            EnsureLayout()
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim visibleWidth As Integer = Width - If(m_VScroll.Visible, m_VScroll.Width, 0)
            g.SetClip(New Rectangle(1, 1, Math.Max(0, visibleWidth - 2), Math.Max(0, Height - 2)))
            Dim dy As Integer = ScrollY
            For Each n As Node In m_Nodes
                Dim r As Rectangle = n.Bounds
                r.Offset(0, -dy)
                If r.Bottom < 0 OrElse r.Top > Height Then Continue For
                DrawNode(g, n, r, m_Selected.Contains(n))
            Next
            g.ResetClip()
            Using p As New Pen(SystemColors.ControlDark)
                g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawNode(ByVal g As Graphics, ByVal n As Node, ByVal bounds As Rectangle, ByVal selected As Boolean)
            Dim box As ElementStyle = StyleOf(If(selected AndAlso NodeStyleSelected IsNot Nothing, NodeStyleSelected, NodeStyle))
            Dim r As New Rectangle(bounds.X + box.MarginLeft, bounds.Y + box.MarginTop,
                                   bounds.Width - box.MarginLeft - box.MarginRight, bounds.Height - box.MarginTop - box.MarginBottom)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return

            ' Background: the style's colours, or a plain highlight for a selected node without any.
            Dim back As Color = box.BackColor
            Dim back2 As Color = box.BackColor2
            If back.IsEmpty AndAlso selected Then back = Color.LightSteelBlue
            If Not back.IsEmpty Then
                If back2.IsEmpty Then
                    Using b As New SolidBrush(back)
                        g.FillRectangle(b, r)
                    End Using
                Else
                    Using b As New LinearGradientBrush(r, back, back2, CSng(box.BackColorGradientAngle))
                        g.FillRectangle(b, r)
                    End Using
                End If
            End If

            ' Border: each side drawn when its style says Solid or gives it a width.
            Dim borderColor As Color = If(box.BorderColor.IsEmpty, SystemColors.ControlDark, box.BorderColor)
            Dim bl As Integer = SideWidth(box.BorderLeft, box.BorderLeftWidth)
            Dim bt As Integer = SideWidth(box.BorderTop, box.BorderTopWidth)
            Dim br As Integer = SideWidth(box.BorderRight, box.BorderRightWidth)
            Dim bb As Integer = SideWidth(box.BorderBottom, box.BorderBottomWidth)
            Using b As New SolidBrush(borderColor)
                If bl > 0 Then g.FillRectangle(b, r.Left, r.Top, bl, r.Height)
                If bt > 0 Then g.FillRectangle(b, r.Left, r.Top, r.Width, bt)
                If br > 0 Then g.FillRectangle(b, r.Right - br, r.Top, br, r.Height)
                If bb > 0 Then g.FillRectangle(b, r.Left, r.Bottom - bb, r.Width, bb)
            End Using

            Dim content As New Rectangle(r.Left + bl + box.PaddingLeft, r.Top + bt + box.PaddingTop,
                                         r.Width - bl - br - box.PaddingLeft - box.PaddingRight,
                                         r.Height - bt - bb - box.PaddingTop - box.PaddingBottom)
            If content.Width <= 0 OrElse content.Height <= 0 Then Return
            Dim oldClip As Region = g.Clip
            g.SetClip(content, CombineMode.Intersect)

            Dim textLeft As Integer = content.Left
            If n.Image IsNot Nothing Then
                g.DrawImage(n.Image, content.Left, content.Top, n.Image.Width, n.Image.Height)
                textLeft += n.Image.Width + 4
            End If

            Using sf As New StringFormat(StringFormatFlags.NoWrap)
                sf.Trimming = StringTrimming.EllipsisCharacter
                Dim y As Integer = content.Top
                Dim ts As ElementStyle = TextStyle(n)
                Dim textColor As Color = ColorOf(ts)
                If selected AndAlso NodeStyleSelected IsNot Nothing AndAlso n.Style Is Nothing AndAlso Not NodeStyleSelected.TextColor.IsEmpty Then
                    textColor = NodeStyleSelected.TextColor
                End If
                y += ts.MarginTop
                DrawLine(g, n.Text, FontOf(ts), textColor, textLeft + ts.MarginLeft, y, content.Right - textLeft - ts.MarginLeft, sf)
                y += FontOf(ts).Height + ts.MarginBottom
                For Each c As Cell In n.Cells
                    Dim cs As ElementStyle = StyleOf(If(c.StyleNormal, CellStyleDefault))
                    y += cs.MarginTop
                    DrawLine(g, c.Text, FontOf(cs), ColorOf(cs), textLeft + cs.MarginLeft, y, content.Right - textLeft - cs.MarginLeft, sf)
                    y += FontOf(cs).Height + cs.MarginBottom
                Next
            End Using
            g.Clip = oldClip
        End Sub

        Private Shared Sub DrawLine(ByVal g As Graphics, ByVal text As String, ByVal f As Font, ByVal c As Color,
                                    ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal sf As StringFormat)
            If String.IsNullOrEmpty(text) OrElse w <= 0 Then Return
            Using b As New SolidBrush(c)
                g.DrawString(text, f, b, New RectangleF(x, y, w, f.Height + 2), sf)
            End Using
        End Sub

        Private Shared Function SideWidth(ByVal type As eStyleBorderType, ByVal width As Integer) As Integer
            If type = eStyleBorderType.Solid OrElse width > 0 Then Return Math.Max(1, width)
            Return 0
        End Function
#End Region

    End Class

End Namespace
