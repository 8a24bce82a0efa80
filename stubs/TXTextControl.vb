' Stand-in for TXTextControl (outside code that no registry serves): the rich-text editing
' control the notes, the importers, search and printing use, built on Windows Forms' RichTextBox.
' Only the members the program's files call are here.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text.RegularExpressions

Namespace TXTextControl

    Public Enum StringStreamType
        PlainText = 1
        HTMLFormat = 4
        RichTextFormat = 8
    End Enum

    Public Enum StreamType
        PlainText = 1
        HTMLFormat = 4
        RichTextFormat = 8
    End Enum

    Public Enum ClipboardFormat
        PlainText = 1
        Unicode = 2
    End Enum

    Public Enum ViewMode
        Normal = 0
        PageView = 1
        WebLayout = 2
    End Enum

    Public Enum ImageSaveMode
        SaveAsData = 0
        MetafileBRD = 1
    End Enum

    Public Enum FontUnderlineStyle
        None = 0
        [Single] = 1
    End Enum

    Public Class SaveSettings
        Public Property ImageSaveMode As ImageSaveMode
    End Class

    ''' <summary>
    ''' The selected text of a TextControl (or the typing position when nothing is selected).
    ''' FontSize is in twentieths of a point: 200 is 10 pt.
    ''' </summary>
    Public Class Selection
        Private ReadOnly box As TextControl

        Friend Sub New(ByVal owner As TextControl)
            box = owner
        End Sub

        Private Function CurrentFont() As Font
            Dim f As Font = box.SelectionFont
            If f Is Nothing Then
                f = box.Font
            End If
            Return f
        End Function

        Public Property Bold As Boolean
            Get
                Return CurrentFont().Bold
            End Get
            Set(ByVal value As Boolean)
                box.ChangeSelectionFont(Function(f) New Font(f.FontFamily, f.Size, SetStyle(f.Style, FontStyle.Bold, value), f.Unit))
            End Set
        End Property

        Public Property Italic As Boolean
            Get
                Return CurrentFont().Italic
            End Get
            Set(ByVal value As Boolean)
                box.ChangeSelectionFont(Function(f) New Font(f.FontFamily, f.Size, SetStyle(f.Style, FontStyle.Italic, value), f.Unit))
            End Set
        End Property

        Public Property Underline As FontUnderlineStyle
            Get
                If CurrentFont().Underline Then
                    Return FontUnderlineStyle.Single
                End If
                Return FontUnderlineStyle.None
            End Get
            Set(ByVal value As FontUnderlineStyle)
                Dim isOn As Boolean = (value <> FontUnderlineStyle.None)
                box.ChangeSelectionFont(Function(f) New Font(f.FontFamily, f.Size, SetStyle(f.Style, FontStyle.Underline, isOn), f.Unit))
            End Set
        End Property

        Public Property FontName As String
            Get
                Return CurrentFont().Name
            End Get
            Set(ByVal value As String)
                If String.IsNullOrEmpty(value) Then
                    Exit Property
                End If
                box.ChangeSelectionFont(Function(f) New Font(value, f.SizeInPoints, f.Style, GraphicsUnit.Point))
            End Set
        End Property

        Public Property FontSize As Integer
            Get
                Return CInt(Math.Round(CurrentFont().SizeInPoints * 20))
            End Get
            Set(ByVal value As Integer)
                If value <= 0 Then
                    Exit Property
                End If
                Dim points As Single = CSng(value / 20)
                box.ChangeSelectionFont(Function(f) New Font(f.FontFamily, points, f.Style, GraphicsUnit.Point))
            End Set
        End Property

        Public Sub IncreaseIndent()
            box.ChangeIndent(1)
        End Sub

        Public Sub DecreaseIndent()
            box.ChangeIndent(-1)
        End Sub

        Private Shared Function SetStyle(ByVal style As FontStyle, ByVal flag As FontStyle, ByVal isOn As Boolean) As FontStyle
            If isOn Then
                Return style Or flag
            End If
            Return style And Not flag
        End Function
    End Class

    Public Class TextControl
        Inherits RichTextBox

        ' Pixels added or removed by one IncreaseIndent / DecreaseIndent.
        Friend Const IndentStep As Integer = 30

        Private ReadOnly _selection As Selection
        ' Printing state: the text still to print and the document's font.
        Private printText As String
        Private printFont As Font
        Private printPosition As Integer

        Public Sub New()
            MyBase.New()
            _selection = New Selection(Me)
            HideSelection = False
            AcceptsTab = True
        End Sub

        Public Property ViewMode As ViewMode

        ' A click gives the text the keyboard. Mono leaves the focus where it was when the
        ' container already counts this control as its active one (as after Focus() was called
        ' before the editor was placed on the form).
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not Focused Then
                Focus()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Public ReadOnly Property Selection As Selection
            Get
                Return _selection
            End Get
        End Property

        ''' <summary>
        ''' Replaces the content with text in the given format. An HTML load keeps the text and
        ''' its paragraphs; text that is not RTF loaded as RTF is taken as plain text.
        ''' </summary>
        Public Overloads Sub Load(ByVal text As String, ByVal format As StringStreamType)
            If text Is Nothing Then
                text = ""
            End If
            Select Case format
                Case StringStreamType.RichTextFormat
                    If text.TrimStart().StartsWith("{\rtf") Then
                        Try
                            SetRtf(text)
                        Catch ex As ArgumentException
                            Me.Text = text
                        End Try
                    Else
                        Me.Text = text
                    End If
                Case StringStreamType.HTMLFormat
                    Me.Text = HtmlToText(text)
                Case Else
                    Me.Text = text
            End Select
            ClearUndo()
            undoStates.Clear()
            redoStates.Clear()
            lastState = Nothing
            RememberChange()
        End Sub

        ' Undo and redo keep whole states (RTF and caret): Mono's own undo of a RichTextBox mixes
        ' up the text after a paste. Every change of text or format is one step.
        Private ReadOnly undoStates As New Stack(Of KeyValuePair(Of String, Integer))
        Private ReadOnly redoStates As New Stack(Of KeyValuePair(Of String, Integer))
        Private lastState As KeyValuePair(Of String, Integer)?
        Private holdChanges As Boolean

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            RememberChange()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RememberChange()
        End Sub

        Private Sub RememberChange()
            If holdChanges OrElse Not IsHandleCreated Then
                Exit Sub
            End If
            Dim now As New KeyValuePair(Of String, Integer)(Rtf, SelectionStart)
            If lastState.HasValue AndAlso lastState.Value.Key <> now.Key Then
                undoStates.Push(lastState.Value)
                redoStates.Clear()
            End If
            lastState = now
        End Sub

        Public Shadows Sub Undo()
            StepTo(undoStates, redoStates)
        End Sub

        Public Shadows Sub Redo()
            StepTo(redoStates, undoStates)
        End Sub

        ' Ctrl+Z and Ctrl+Y take the same steps.
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If keyData = (Keys.Control Or Keys.Z) Then
                Undo()
                Return True
            ElseIf keyData = (Keys.Control Or Keys.Y) Then
                Redo()
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Private Sub StepTo(ByVal source As Stack(Of KeyValuePair(Of String, Integer)), ByVal other As Stack(Of KeyValuePair(Of String, Integer)))
            RememberChange()
            If source.Count = 0 Then
                Exit Sub
            End If
            other.Push(lastState.Value)
            Dim state As KeyValuePair(Of String, Integer) = source.Pop()
            holdChanges = True
            SetRtf(state.Key)
            Me.Select(Math.Min(state.Value, Text.Length), 0)
            holdChanges = False
            lastState = New KeyValuePair(Of String, Integer)(Rtf, SelectionStart)
        End Sub

        Private Sub SetRtf(ByVal text As String)
            Me.Rtf = text
            ' The last paragraph's closing \par does not open another one, as in the RTF Save
            ' writes (Mono's RichTextBox reads it as a new, empty paragraph, so each save and load
            ' would add an empty line).
            If Me.Text.EndsWith(vbLf) Then
                removingLastLine = True
                Me.Select(Me.Text.Length - 1, 1)
                Me.SelectedText = ""
                removingLastLine = False
                Me.Select(0, 0)
            End If
        End Sub

        ' Mono raises SelectionChanged in the middle of that removal, where SelectionFont fails
        ' (a note ending in an empty line could not be opened); the handlers see the end state.
        Private removingLastLine As Boolean

        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            If Not removingLastLine Then MyBase.OnSelectionChanged(e)
        End Sub

        Public Overloads Sub Save(ByRef text As String, ByVal format As StringStreamType)
            Save(text, format, Nothing)
        End Sub

        Public Overloads Sub Save(ByRef text As String, ByVal format As StringStreamType, ByVal settings As SaveSettings)
            text = ContentAs(CInt(format))
        End Sub

        ''' <summary>
        ''' Asks for a file (SaveFileDialog) and writes the content there in the given format.
        ''' </summary>
        Public Overloads Sub Save(ByVal format As StreamType)
            Using dialog As New SaveFileDialog()
                Select Case format
                    Case StreamType.RichTextFormat
                        dialog.Filter = "Rich Text Format (*.rtf)|*.rtf"
                        dialog.DefaultExt = "rtf"
                    Case StreamType.HTMLFormat
                        dialog.Filter = "HTML (*.htm)|*.htm;*.html"
                        dialog.DefaultExt = "htm"
                    Case Else
                        dialog.Filter = "Text (*.txt)|*.txt"
                        dialog.DefaultExt = "txt"
                End Select
                dialog.AddExtension = True
                If dialog.ShowDialog() = DialogResult.OK Then
                    File.WriteAllText(dialog.FileName, ContentAs(CInt(format)))
                End If
            End Using
        End Sub

        Private Function ContentAs(ByVal format As Integer) As String
            Select Case format
                Case StringStreamType.RichTextFormat
                    Return Me.Rtf
                Case StringStreamType.HTMLFormat
                    Dim html As New System.Text.StringBuilder("<html><body>")
                    For Each paragraph As String In Me.Text.Split(ControlChars.Lf)
                        html.Append("<p>").Append(System.Net.WebUtility.HtmlEncode(paragraph.TrimEnd(ControlChars.Cr))).Append("</p>")
                    Next
                    html.Append("</body></html>")
                    Return html.ToString()
                Case Else
                    ' Plain text with Windows line ends, as the mail body and .txt export expect.
                    Return Me.Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            End Select
        End Function

        ''' <summary>
        ''' Block elements and line breaks become paragraph ends, cells are tab separated, other
        ''' tags are dropped and entities decoded.
        ''' </summary>
        Private Shared Function HtmlToText(ByVal html As String) As String
            Dim s As String = html
            s = Regex.Replace(s, "<!--.*?-->", "", RegexOptions.Singleline)
            s = Regex.Replace(s, "<(script|style|head)\b.*?</\1\s*>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<!DOCTYPE[^>]*>|<\?xml[^>]*\?>", "", RegexOptions.IgnoreCase)
            ' Line breaks inside the markup are not text.
            s = Regex.Replace(s, "\s*[\r\n]+\s*", " ")
            s = Regex.Replace(s, "<br\s*/?>", vbLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "</?(td|th)\b[^>]*>", vbTab, RegexOptions.IgnoreCase)
            ' A block that ends where the next begins is one paragraph break, not two.
            s = Regex.Replace(s, "</(p|div|li|h[1-6]|blockquote|pre)\s*>\s*(?=<(p|div|li|h[1-6]|blockquote|pre)\b)", "", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "</?(p|div|tr|li|ul|ol|h[1-6]|table|blockquote|pre|en-note)\b[^>]*>", vbLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<[^>]+>", "")
            s = System.Net.WebUtility.HtmlDecode(s)
            s = s.Replace(ChrW(160), " ")
            ' Tidy: no blanks around line ends, no tab runs, at most one empty line in a row.
            s = Regex.Replace(s, "[ ]*\n[ \t]*", vbLf)
            s = Regex.Replace(s, "\t+", vbTab)
            s = Regex.Replace(s, "\t\n", vbLf)
            s = Regex.Replace(s, "\n{3,}", vbLf & vbLf)
            Return s.Trim(ControlChars.Lf, " "c, ControlChars.Tab)
        End Function

        ''' <summary>
        ''' Applies change to the font of every run of the selection, so each run keeps what the
        ''' change does not touch. Without a selection it sets the typing font.
        ''' </summary>
        Friend Sub ChangeSelectionFont(ByVal change As Func(Of Font, Font))
            holdChanges = True
            FontOfRuns(change)
            holdChanges = False
            RememberChange()
        End Sub

        Private Sub FontOfRuns(ByVal change As Func(Of Font, Font))
            ' The selection's length is read from SelectedText: Mono's SelectionLength counts each
            ' line break twice.
            Dim start As Integer = SelectionStart
            Dim length As Integer = SelectedText.Length
            If length = 0 Then
                Dim f As Font = SelectionFont
                If f Is Nothing Then
                    f = Font
                End If
                SelectionFont = change(f)
                Exit Sub
            End If
            Dim whole As Font = SelectionFont
            If whole IsNot Nothing AndAlso SameFontThroughout(start, length, whole) Then
                SelectionFont = change(whole)
                Exit Sub
            End If
            ' Mixed fonts: walk the runs of equal font and change each.
            Dim runStart As Integer = start
            Dim runFont As Font = Nothing
            For i As Integer = start To start + length
                Dim f As Font = Nothing
                If i < start + length Then
                    Me.Select(i, 1)
                    f = SelectionFont
                    If f Is Nothing Then
                        f = Font
                    End If
                End If
                If runFont Is Nothing Then
                    runFont = f
                    runStart = i
                ElseIf f Is Nothing OrElse Not f.Equals(runFont) Then
                    Me.Select(runStart, i - runStart)
                    SelectionFont = change(runFont)
                    runFont = f
                    runStart = i
                End If
            Next
            Me.Select(start, length)
        End Sub

        ' Mono's RichTextBox gives the first character's font for a mixed selection, so the
        ' selection is checked character by character only when it is short enough.
        Private Function SameFontThroughout(ByVal start As Integer, ByVal length As Integer, ByVal whole As Font) As Boolean
            If Type.GetType("Mono.Runtime") Is Nothing Then
                Return True
            End If
            Dim same As Boolean = True
            For i As Integer = start To start + length - 1
                Me.Select(i, 1)
                Dim f As Font = SelectionFont
                If f Is Nothing OrElse Not f.Equals(whole) Then
                    same = False
                    Exit For
                End If
            Next
            Me.Select(start, length)
            Return same
        End Function

        ''' <summary>
        ''' Moves the selected paragraphs one step in (+1) or out (-1). Where the RichTextBox keeps
        ''' no paragraph indent (Mono's does not), each paragraph gets or loses a leading tab.
        ''' </summary>
        Friend Sub ChangeIndent(ByVal direction As Integer)
            holdChanges = True
            IndentParagraphs(direction)
            holdChanges = False
            RememberChange()
        End Sub

        Private Sub IndentParagraphs(ByVal direction As Integer)
            Dim before As Integer = SelectionIndent
            Dim wanted As Integer = Math.Max(0, before + direction * IndentStep)
            If wanted <> before Then
                SelectionIndent = wanted
                If SelectionIndent = wanted Then
                    Exit Sub
                End If
            End If
            Dim start As Integer = SelectionStart
            Dim length As Integer = SelectedText.Length
            Dim content As String = Text
            ' The start of each paragraph touched by the selection, last first so that earlier
            ' positions stay valid while tabs go in or out.
            Dim starts As New List(Of Integer)
            Dim p As Integer = If(start > 0, content.LastIndexOf(ControlChars.Lf, start - 1) + 1, 0)
            starts.Add(p)
            Dim i As Integer = content.IndexOf(ControlChars.Lf, p)
            While i >= 0 AndAlso i + 1 <= start + length - 1
                starts.Add(i + 1)
                i = content.IndexOf(ControlChars.Lf, i + 1)
            End While
            starts.Reverse()
            Dim shift As Integer = 0
            For Each paragraphStart As Integer In starts
                If direction > 0 Then
                    Me.Select(paragraphStart, 0)
                    SelectedText = vbTab
                    shift += 1
                ElseIf paragraphStart < content.Length AndAlso content(paragraphStart) = ControlChars.Tab Then
                    Me.Select(paragraphStart, 1)
                    SelectedText = ""
                    shift -= 1
                End If
            Next
            Dim firstShift As Integer = If(direction > 0, 1, If(starts(starts.Count - 1) < content.Length AndAlso content(starts(starts.Count - 1)) = ControlChars.Tab, -1, 0))
            Dim newStart As Integer = Math.Max(starts(starts.Count - 1), start + firstShift)
            Me.Select(newStart, Math.Max(0, length + shift - firstShift))
        End Sub

        Public Overloads Sub Paste(ByVal format As ClipboardFormat)
            If Clipboard.ContainsText() Then
                SelectedText = Clipboard.GetText(TextDataFormat.UnicodeText)
            End If
        End Sub

        ''' <summary>
        ''' A small find dialog: the word to look for, Find Next (from the caret, wrapping round)
        ''' and Close; a match is selected in the text.
        ''' </summary>
        Public Overloads Sub Find()
            Using dialog As New FindDialog(Me)
                dialog.ShowDialog(FindForm())
            End Using
        End Sub

        ''' <summary>
        ''' The print controller Print uses; Nothing is the standard one, which sends the pages to
        ''' the default printer. A PreviewPrintController renders them without a printer.
        ''' </summary>
        Public Shared Property PrintController As PrintController

        ''' <summary>
        ''' Prints the text on the default printer, page by page, in the control's font.
        ''' </summary>
        Public Sub Print(ByVal documentName As String)
            Using doc As New PrintDocument()
                doc.DocumentName = documentName
                If PrintController IsNot Nothing Then
                    doc.PrintController = PrintController
                End If
                printText = Me.Text.Replace(vbCrLf, vbLf).Replace(vbTab, "    ")
                printFont = Me.Font
                printPosition = 0
                PrintedPages = 0
                AddHandler doc.PrintPage, AddressOf PrintOnePage
                doc.Print()
                RemoveHandler doc.PrintPage, AddressOf PrintOnePage
            End Using
        End Sub

        ''' <summary>
        ''' Pages printed by the last Print call.
        ''' </summary>
        Public Property PrintedPages As Integer

        Private Sub PrintOnePage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim area As RectangleF = e.MarginBounds
            Dim lineHeight As Single = printFont.GetHeight(e.Graphics)
            ' Whole lines only, so no line is cut at the foot of the page.
            area.Height = CSng(Math.Max(1, Math.Floor(area.Height / lineHeight)) * lineHeight)
            Dim remaining As String = printText.Substring(printPosition)
            Dim charsFitted As Integer = 0
            Dim linesFilled As Integer = 0
            Using layout As New StringFormat()
                layout.Trimming = StringTrimming.Word
                e.Graphics.MeasureString(remaining, printFont, area.Size, layout, charsFitted, linesFilled)
                If charsFitted = 0 AndAlso remaining.Length > 0 Then
                    charsFitted = remaining.Length
                End If
                e.Graphics.DrawString(remaining.Substring(0, charsFitted), printFont, Brushes.Black, area, layout)
            End Using
            printPosition += charsFitted
            PrintedPages += 1
            e.HasMorePages = printPosition < printText.Length
        End Sub

    End Class

    Friend Class FindDialog
        Inherits Form

        Private ReadOnly box As TextControl
        Friend WithEvents findWhat As New TextBox()
        Friend WithEvents findNext As New Button()
        Friend WithEvents closeButton As New Button()
        Friend matchCase As New CheckBox()

        Public Sub New(ByVal owner As TextControl)
            box = owner
            Text = "Find"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(330, 72)
            Dim label As New Label()
            label.Text = "Find what:"
            label.Location = New Point(8, 11)
            label.AutoSize = True
            findWhat.Name = "findWhat"
            findWhat.Location = New Point(75, 8)
            findWhat.Width = 160
            findWhat.Text = box.SelectedText
            matchCase.Name = "matchCase"
            matchCase.Text = "Match case"
            matchCase.Location = New Point(75, 38)
            matchCase.AutoSize = True
            findNext.Name = "findNext"
            findNext.Text = "Find Next"
            findNext.Location = New Point(245, 6)
            closeButton.Name = "closeButton"
            closeButton.Text = "Close"
            closeButton.Location = New Point(245, 36)
            closeButton.DialogResult = DialogResult.Cancel
            Controls.AddRange(New Control() {label, findWhat, matchCase, findNext, closeButton})
            AcceptButton = findNext
            CancelButton = closeButton
        End Sub

        Private Sub findNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles findNext.Click
            If findWhat.Text = "" Then
                Exit Sub
            End If
            Dim options As RichTextBoxFinds = RichTextBoxFinds.None
            If matchCase.Checked Then
                options = RichTextBoxFinds.MatchCase
            End If
            Dim from As Integer = box.SelectionStart + box.SelectedText.Length
            Dim found As Integer = -1
            If from < box.TextLength Then
                found = box.Find(findWhat.Text, from, options)
            End If
            If found < 0 Then
                found = box.Find(findWhat.Text, 0, options)
            End If
            If found < 0 Then
                MessageBox.Show("""" & findWhat.Text & """ was not found.", "Find")
            Else
                box.Select(found, findWhat.Text.Length)
                box.ScrollToCaret()
            End If
        End Sub
    End Class

End Namespace
