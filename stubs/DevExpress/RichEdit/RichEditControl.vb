' Stand-in for DevExpress XtraRichEdit: the rich-text editor control, a (Mono) RichTextBox underneath that holds the text.
' The RichTextBox is the model: a document position is its character index, a paragraph end is one "\n".
' Beside it the control keeps each paragraph's style and alignment (Mono's RTF loses alignment) and its own undo
' history (Mono's undo is unreliable); formatting is read back through the RTF that Mono writes.
' Mono's RichTextBox draws no zoom, so the box shows the fonts scaled by the zoom factor; what is read back is scaled back.
Namespace DevExpress.XtraRichEdit

    Public Class RichEditControl
        Inherits Control

        Friend Structure ParagraphInfo
            Public Style As API.Native.ParagraphStyle
            Public Alignment As API.Native.ParagraphAlignment
        End Structure

        ''' <summary>One edit: the range [Start, Start + NewLength) used to hold OldRuns.</summary>
        Private Class UndoStep
            Public Start, OldLength, NewLength As Integer
            Public OldRuns, NewRuns As List(Of TextRun)
            Public ParagraphsBefore, ParagraphsAfter As List(Of ParagraphInfo)
            Public SelectionBefore, SelectionAfter As Point
            Public Typing As Boolean
            Public LastTyped As Char
        End Class

        Friend ReadOnly Box As RichTextBox
        Friend Paragraphs As New List(Of ParagraphInfo)
        Private ReadOnly documentValue As API.Native.Document
        Private ReadOnly undoSteps As New List(Of UndoStep)
        Private ReadOnly redoSteps As New List(Of UndoStep)
        Private ReadOnly restyle As New List(Of API.Native.ParagraphStyle)
        Private textCache As String
        Private quiet, updateLevel, grouping As Integer
        Private restoring, loading, typingOpen, modifiedValue, contentPending As Boolean
        Private pendingFormat As TextRun
        Private pendingOffset As Integer = -1
        Private zoomValue As Single = 1
        Private viewType As RichEditViewType = RichEditViewType.PrintLayout
        Private fileName As String
        Private fileFormat As DocumentFormat
        Private dragEffect As DragDropEffects
        Private dpiXValue, dpiYValue As Single
        Private borderStyleValue As DevExpress.XtraEditors.Controls.BorderStyles

        Public Event ContentChanged As EventHandler
        Public Event SelectionChanged As EventHandler
        Public Event ActiveViewChanged As EventHandler
        Public Event ZoomChanged As EventHandler
        Public Event AutoCorrect As AutoCorrectEventHandler
        Public Event StartHeaderFooterEditing As HeaderFooterEditingEventHandler
        Public Event FinishHeaderFooterEditing As HeaderFooterEditingEventHandler
        Public Event DocumentClosing As CancelEventHandler

        Public Sub New()
            Box = New RichTextBox() With {.Dock = DockStyle.Fill, .BorderStyle = System.Windows.Forms.BorderStyle.None, .AcceptsTab = True,
                .HideSelection = False, .DetectUrls = False, .AllowDrop = True, .Font = New TextRun().GetFont()}
            Controls.Add(Box)
            documentValue = New API.Native.Document(Me)
            Views = New RichEditViewRepository(Me)
            ResetStyles()
            Paragraphs.Add(New ParagraphInfo With {.Style = NormalStyle})
            AddHandler Box.TextChanged, AddressOf BoxTextChanged
            AddHandler Box.SelectionChanged, AddressOf BoxSelectionChanged
            AddHandler Box.KeyDown, AddressOf BoxKeyDown
            AddHandler Box.KeyPress, AddressOf BoxKeyPress
            AddHandler Box.KeyUp, Sub(sender, e) OnKeyUp(e)
            AddHandler Box.MouseDown, Sub(sender, e)
                                          typingOpen = False
                                          OnMouseDown(e)
                                      End Sub
            AddHandler Box.DragEnter, Sub(sender, e)
                                          OnDragEnter(e)
                                          dragEffect = e.Effect
                                      End Sub
            AddHandler Box.DragOver, Sub(sender, e)
                                         e.Effect = dragEffect
                                         OnDragOver(e)
                                     End Sub
            AddHandler Box.DragDrop, Sub(sender, e) OnDragDrop(e)
            AddHandler Box.DragLeave, Sub(sender, e) OnDragLeave(e)
        End Sub

#Region "Properties"
        Public ReadOnly Property Document As API.Native.Document
            Get
                Return documentValue
            End Get
        End Property

        Public ReadOnly Property Options As New RichEditControlOptions
        Public ReadOnly Property Views As RichEditViewRepository
        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager
        Public Property SpellChecker As DevExpress.XtraSpellChecker.SpellChecker

        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return borderStyleValue
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                borderStyleValue = value
                ' Every BorderStyles value other than NoBorder becomes a single fixed border in
                ' this stub, whereas DevExpress draws each border style its own way.
                Box.BorderStyle = If(value.ToString() = "NoBorder", System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        ''' <summary>The whole text, paragraph ends as CR LF.</summary>
        Public Overrides Property Text As String
            Get
                If Box Is Nothing Then Return MyBase.Text
                Return PlainText.Replace(vbLf, vbCrLf)
            End Get
            Set(ByVal value As String)
                If Box Is Nothing Then
                    MyBase.Text = value
                    Return
                End If
                SetContent(PlainModels(value))
                ClearUndo()
            End Set
        End Property

        Public Property Modified As Boolean
            Get
                Return modifiedValue
            End Get
            Set(ByVal value As Boolean)
                modifiedValue = value
            End Set
        End Property

        Public ReadOnly Property CanUndo As Boolean
            Get
                Return undoSteps.Count > 0
            End Get
        End Property

        Public ReadOnly Property CanRedo As Boolean
            Get
                Return redoSteps.Count > 0
            End Get
        End Property

        Public Property ActiveViewType As RichEditViewType
            Get
                Return viewType
            End Get
            Set(ByVal value As RichEditViewType)
                If value = viewType Then Return
                viewType = value
                RaiseEvent ActiveViewChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property ActiveView As RichEditView
            Get
                Select Case viewType
                    Case RichEditViewType.Simple : Return Views.Simple
                    Case RichEditViewType.Draft : Return Views.Draft
                    Case Else : Return Views.PrintLayoutView
                End Select
            End Get
        End Property

        Friend Property Zoom As Single
            Get
                Return zoomValue
            End Get
            Set(ByVal value As Single)
                value = Math.Max(0.1F, Math.Min(5.0F, value))
                If value = zoomValue Then Return
                Dim models As List(Of ParagraphModel) = DocumentModel()
                Dim start As Integer = Box.SelectionStart, length As Integer = SelLength
                zoomValue = value
                SetContent(models)
                Quietly(Sub() SelectRange(start, length))
                RaiseEvent ZoomChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property DpiX As Single
            Get
                ReadDpi()
                Return dpiXValue
            End Get
        End Property

        Public ReadOnly Property DpiY As Single
            Get
                ReadDpi()
                Return dpiYValue
            End Get
        End Property

        Private Sub ReadDpi()
            If dpiXValue > 0 Then Return
            dpiXValue = 96 : dpiYValue = 96
            Try
                Using g As Graphics = CreateGraphics()
                    dpiXValue = g.DpiX : dpiYValue = g.DpiY
                End Using
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' This is always False because this stub has no floating objects. DevExpress returns True
        ''' while a floating picture or text box is selected.
        ''' </summary>
        Public ReadOnly Property IsFloatingObjectSelected As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' This is always False here. DevExpress returns True while the selection is inside a
        ''' header or footer being edited.
        ''' </summary>
        Public ReadOnly Property IsSelectionInHeaderOrFooter As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' This is always False because this stub has no tables. DevExpress returns True when the
        ''' selection lies in a table.
        ''' </summary>
        Public Function IsSelectionInTable() As Boolean
            Return False
        End Function
#End Region

#Region "Text model"
        Friend ReadOnly Property PlainText As String
            Get
                If textCache Is Nothing Then textCache = Box.Text
                Return textCache
            End Get
        End Property

        Friend ReadOnly Property TextLength As Integer
            Get
                Return PlainText.Length
            End Get
        End Property

        ''' <summary>The selection's length. Mono's SelectionLength counts some line ends twice; its SelectedText is right.</summary>
        Friend ReadOnly Property SelLength As Integer
            Get
                Return Box.SelectedText.Length
            End Get
        End Property

        ''' <summary>Selects a range. Mono's Select(start, length) misses some ranges that end in another paragraph;
        ''' collapsing first and then setting the length does not.</summary>
        Friend Sub SelectRange(ByVal start As Integer, ByVal length As Integer)
            Box.Select(start, 0)
            If length > 0 Then Box.SelectionLength = length
        End Sub

        ''' <summary>Where the caret is: the end of the selection.</summary>
        Friend ReadOnly Property CaretOffset As Integer
            Get
                Return Box.SelectionStart + SelLength
            End Get
        End Property

        Friend ReadOnly Property NormalStyle As API.Native.ParagraphStyle
            Get
                Return If(documentValue.ParagraphStyles("Normal"), documentValue.ParagraphStyleList.Items.FirstOrDefault())
            End Get
        End Property

        Friend Function ParagraphIndexAt(ByVal offset As Integer) As Integer
            Dim text As String = PlainText, count As Integer = 0
            For i As Integer = 0 To Math.Min(offset, text.Length) - 1
                If text(i) = ControlChars.Lf Then count += 1
            Next
            Return Math.Min(count, Paragraphs.Count - 1)
        End Function

        ''' <summary>The start offset of every paragraph.</summary>
        Friend Function ParagraphStarts() As List(Of Integer)
            Dim text As String = PlainText
            Dim starts As New List(Of Integer) From {0}
            For i As Integer = 0 To text.Length - 1
                If text(i) = ControlChars.Lf Then starts.Add(i + 1)
            Next
            Return starts
        End Function

        ''' <summary>The text of paragraph index runs from start to finish (its "\n" excluded).</summary>
        Friend Sub ParagraphBounds(ByVal index As Integer, ByRef start As Integer, ByRef finish As Integer)
            Dim text As String = PlainText
            start = 0
            For k As Integer = 1 To index
                Dim found As Integer = text.IndexOf(ControlChars.Lf, start)
                If found < 0 Then Exit For
                start = found + 1
            Next
            finish = text.IndexOf(ControlChars.Lf, start)
            If finish < 0 Then finish = text.Length
        End Sub

        ''' <summary>Keeps one paragraph record per paragraph after a change made inside the RichTextBox itself.</summary>
        Private Sub SyncParagraphs()
            Dim count As Integer = PlainText.Count(Function(ch) ch = ControlChars.Lf) + 1
            While Paragraphs.Count > count : Paragraphs.RemoveAt(Paragraphs.Count - 1) : End While
            While Paragraphs.Count < count
                Paragraphs.Add(If(Paragraphs.Count > 0, Paragraphs(Paragraphs.Count - 1), New ParagraphInfo With {.Style = NormalStyle}))
            End While
        End Sub

        Private Shared Function Normalize(ByVal text As String) As String
            If text Is Nothing Then Return ""
            Return text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(ChrW(11), vbLf).Replace(ChrW(12), vbLf)
        End Function

        ''' <summary>Runs the action with the RichTextBox's own events muted, then reports one selection change if there was one.</summary>
        Friend Sub Quietly(ByVal action As Action)
            Dim start As Integer = Box.SelectionStart, length As Integer = SelLength
            quiet += 1
            Try
                action()
            Finally
                quiet -= 1
            End Try
            If quiet = 0 AndAlso (Box.SelectionStart <> start OrElse SelLength <> length) Then RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub SetSelection(ByVal start As Integer, ByVal length As Integer)
            If start <> pendingOffset OrElse length <> 0 Then pendingFormat = Nothing
            typingOpen = False
            Quietly(Sub() SelectRange(start, length))
        End Sub

        ''' <summary>Raises ContentChanged, or, inside BeginUpdate/EndUpdate, once at EndUpdate. The RichTextBox's own
        ''' undo history, which nothing uses, is emptied so that it does not grow.</summary>
        Private Sub ContentWasChanged()
            Box.ClearUndo()
            modifiedValue = True
            If updateLevel > 0 Then
                contentPending = True
            Else
                RaiseEvent ContentChanged(Me, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>The formatting of one character.</summary>
        Friend Function FormatAt(ByVal offset As Integer) As TextRun
            Dim run As TextRun = Nothing
            Quietly(Sub()
                        Dim start As Integer = Box.SelectionStart, length As Integer = SelLength
                        SelectRange(Math.Max(0, Math.Min(offset, TextLength - 1)), If(TextLength > 0, 1, 0))
                        run = Unzoomed(TextRun.FromFont(Box.SelectionFont, Box.SelectionColor))
                        SelectRange(start, length)
                    End Sub)
            Return run
        End Function

        ''' <summary>The formatting that typing at the caret would get.</summary>
        Friend Function InsertionFormat() As TextRun
            Dim caret As Integer = CaretOffset
            If pendingFormat IsNot Nothing AndAlso pendingOffset = caret Then Return pendingFormat.Clone()
            Dim start, finish As Integer
            ParagraphBounds(ParagraphIndexAt(caret), start, finish)
            If start = finish Then Return Paragraphs(ParagraphIndexAt(caret)).Style.ToRun()
            Return FormatAt(If(caret > start, caret - 1, caret))
        End Function

        ''' <summary>Formatting for the next text typed at the caret.</summary>
        Friend Sub SetPendingFormat(ByVal format As TextRun)
            pendingFormat = format
            pendingOffset = CaretOffset
        End Sub

        ''' <summary>Changes the formatting of the selection's runs, or of what is typed next at the caret when nothing is selected.</summary>
        Friend Sub FormatSelection(ByVal change As Action(Of TextRun))
            If SelLength = 0 Then
                Dim format As TextRun = InsertionFormat()
                change(format)
                SetPendingFormat(format)
                Return
            End If
            ChangeRuns(Box.SelectionStart, SelLength, Function(run)
                                                          change(run)
                                                          Return run
                                                      End Function)
        End Sub

        ''' <summary>The runs of a range, read from the RTF that Mono writes for it.</summary>
        Friend Function ReadRuns(ByVal start As Integer, ByVal length As Integer) As List(Of TextRun)
            Dim runs As New List(Of TextRun)
            If length <= 0 Then Return runs
            Dim expected As String = PlainText.Substring(start, length)
            Dim rtf As String = Nothing
            Quietly(Sub()
                        Dim s0 As Integer = Box.SelectionStart, l0 As Integer = SelLength
                        SelectRange(start, length)
                        rtf = Box.SelectedRtf
                        SelectRange(s0, l0)
                    End Sub)
            Try
                runs = ParagraphsToRuns(RtfFormat.Parse(rtf, expected))
                ExactSizes(start, runs)
            Catch ex As Exception
                runs.Clear()
            End Try
            If Not String.Concat(runs.Select(Function(r) r.Text)).StartsWith(expected, StringComparison.Ordinal) Then
                Dim run As TextRun = FormatAt(start)
                run.Text = expected
                runs = New List(Of TextRun) From {run}
            End If
            Return TrimRuns(runs, length)
        End Function

        Friend Shared Function ParagraphsToRuns(ByVal models As List(Of ParagraphModel)) As List(Of TextRun)
            Dim runs As New List(Of TextRun)
            For k As Integer = 0 To models.Count - 1
                If k > 0 Then
                    Dim mark As TextRun = If(runs.Count > 0, runs(runs.Count - 1).Clone(), New TextRun())
                    mark.Text = vbLf
                    runs.Add(mark)
                End If
                runs.AddRange(models(k).Runs)
            Next
            Return runs
        End Function

        Private Shared Function TrimRuns(ByVal runs As List(Of TextRun), ByVal length As Integer) As List(Of TextRun)
            Dim result As New List(Of TextRun)
            For Each run In runs
                If length <= 0 Then Exit For
                If run.Text.Length > length Then
                    run = run.Clone()
                    run.Text = run.Text.Substring(0, length)
                End If
                result.Add(run)
                length -= run.Text.Length
            Next
            Return result
        End Function

        Friend Shared Function RunsToParagraphs(ByVal runs As List(Of TextRun)) As List(Of ParagraphModel)
            Dim models As New List(Of ParagraphModel) From {New ParagraphModel()}
            For Each run In runs
                Dim parts As String() = run.Text.Split(ControlChars.Lf)
                For k As Integer = 0 To parts.Length - 1
                    If k > 0 Then models.Add(New ParagraphModel())
                    models(models.Count - 1).Append(parts(k), run)
                Next
            Next
            Return models
        End Function

        ''' <summary>Formats runs of text from start on. What is formatted so already is left alone: in a document with
        ''' wrapped lines each change makes Mono lay out the whole text again.</summary>
        Private Sub WriteFormats(ByVal start As Integer, ByVal runs As List(Of TextRun))
            Dim offset As Integer = start
            For Each run In runs
                If run.Text.Length > 0 Then
                    SelectRange(offset, run.Text.Length)
                    ShowFormat(run)
                End If
                offset += run.Text.Length
            Next
        End Sub

        ''' <summary>Gives the selection a run's font and colour, unless it has them.</summary>
        Private Sub ShowFormat(ByVal run As TextRun)
            Dim font As Font = Zoomed(run).GetFont(), shown As Font = Box.SelectionFont
            If shown Is Nothing OrElse shown.Name <> font.Name OrElse shown.SizeInPoints <> font.SizeInPoints OrElse shown.Style <> font.Style Then Box.SelectionFont = font
            If Box.SelectionColor.ToArgb() <> run.ShownColor().ToArgb() Then Box.SelectionColor = run.ShownColor()
        End Sub

        ''' <summary>A run as the box shows it at the zoom factor.</summary>
        Private Function Zoomed(ByVal run As TextRun) As TextRun
            If zoomValue = 1 Then Return run
            run = run.Clone()
            run.FontSize *= zoomValue
            Return run
        End Function

        ''' <summary>A run read from the box's font, at the document's size (to the half point).</summary>
        Private Function Unzoomed(ByVal run As TextRun) As TextRun
            If zoomValue = 1 Then Return run
            run.FontSize = CSng(Math.Round(run.FontSize / zoomValue * 2) / 2)
            Return run
        End Function

        ''' <summary>Mono writes RTF font sizes to the half point, too coarse for zoomed sizes, so each run read from
        ''' RTF at a zoom other than 1 takes its size from the box's font at its first character.</summary>
        Private Sub ExactSizes(ByVal start As Integer, ByVal runs As List(Of TextRun))
            If zoomValue = 1 Then Return
            Dim offset As Integer = start
            For Each run As TextRun In runs
                If run.Text.Length > 0 AndAlso run.Text <> vbLf Then run.FontSize = FormatAt(offset).FontSize
                offset += run.Text.Length
            Next
        End Sub

        ''' <summary>Gives the selection an alignment, unless it has it.</summary>
        Private Sub ShowAlignment(ByVal alignment As API.Native.ParagraphAlignment)
            If Box.SelectionAlignment <> ToHorizontal(alignment) Then Box.SelectionAlignment = ToHorizontal(alignment)
        End Sub

        Private Sub WriteRuns(ByVal start As Integer, ByVal length As Integer, ByVal runs As List(Of TextRun))
            SelectRange(start, length)
            Box.SelectedText = String.Concat(runs.Select(Function(r) r.Text))
            textCache = Nothing
            WriteFormats(start, runs)
        End Sub

        Private Shared Function ToHorizontal(ByVal alignment As API.Native.ParagraphAlignment) As HorizontalAlignment
            Select Case alignment
                Case API.Native.ParagraphAlignment.Center : Return HorizontalAlignment.Center
                Case API.Native.ParagraphAlignment.Right : Return HorizontalAlignment.Right
                Case Else : Return HorizontalAlignment.Left
            End Select
        End Function

        ''' <summary>Shows the recorded alignment of paragraphs first to last.</summary>
        Private Sub ShowAlignment(ByVal first As Integer, ByVal last As Integer)
            Dim starts As List(Of Integer) = ParagraphStarts()
            For index As Integer = Math.Max(0, first) To Math.Min(last, Paragraphs.Count - 1)
                Dim finish As Integer = If(index + 1 < starts.Count, starts(index + 1) - 1, TextLength)
                SelectRange(starts(index), finish - starts(index))
                ShowAlignment(Paragraphs(index).Alignment)
            Next
        End Sub

        ''' <summary>Replaces a range with text: the one edit that all typing, commands and API calls go through.
        ''' Returns the length inserted.</summary>
        Friend Function ReplaceText(ByVal start As Integer, ByVal length As Integer, ByVal text As String, Optional ByVal typing As Boolean = False,
                                    Optional ByVal raise As Boolean = True, Optional ByVal runs As List(Of TextRun) = Nothing) As Integer
            text = Normalize(If(runs IsNot Nothing, String.Concat(runs.Select(Function(r) r.Text)), text))
            Dim old As String = PlainText
            start = Math.Max(0, Math.Min(start, old.Length))
            length = Math.Max(0, Math.Min(length, old.Length - start))
            If length = 0 AndAlso text.Length = 0 Then Return 0
            Dim record As UndoStep = RecordStep(start, length, typing, text)
            Dim firstParagraph As Integer = ParagraphIndexAt(start)
            Dim paragraphStart, paragraphEnd As Integer
            ParagraphBounds(firstParagraph, paragraphStart, paragraphEnd)
            Dim removed As Integer = old.Substring(start, length).Count(Function(ch) ch = ControlChars.Lf)
            Dim added As Integer = text.Count(Function(ch) ch = ControlChars.Lf)
            Dim info As ParagraphInfo = Paragraphs(firstParagraph)
            If added > removed Then
                Dim newInfo As ParagraphInfo = info
                If start + length >= paragraphEnd AndAlso text.EndsWith(vbLf) AndAlso info.Style.NextStyle IsNot Nothing Then
                    newInfo = New ParagraphInfo With {.Style = info.Style.NextStyle, .Alignment = info.Style.NextStyle.EffectiveAlignment}
                End If
                Paragraphs.InsertRange(firstParagraph + 1 + removed, Enumerable.Repeat(newInfo, added - removed))
            ElseIf removed > added Then
                Paragraphs.RemoveRange(firstParagraph + 1 + added, removed - added)
            End If
            Dim startsParagraph As Boolean = start = paragraphStart
            Dim restOfParagraph As Boolean = start + length < old.Length AndAlso old(start + length) <> ControlChars.Lf
            Quietly(Sub()
                        Dim selStart As Integer = Box.SelectionStart, selEnd As Integer = Box.SelectionStart + SelLength
                        Dim format As TextRun = Nothing
                        If runs Is Nothing AndAlso text.Length > 0 Then
                            If pendingFormat IsNot Nothing AndAlso pendingOffset = start AndAlso length = 0 Then
                                format = pendingFormat
                            ElseIf startsParagraph AndAlso restOfParagraph Then
                                format = FormatAt(start + length)
                            ElseIf startsParagraph Then
                                format = info.Style.ToRun()
                            End If
                        End If
                        SelectRange(start, length)
                        Box.SelectedText = text
                        textCache = Nothing
                        If runs IsNot Nothing Then
                            WriteFormats(start, runs)
                        ElseIf format IsNot Nothing Then
                            format = format.Clone()
                            format.Text = text
                            WriteFormats(start, New List(Of TextRun) From {format})
                        End If
                        If added > 0 OrElse removed > 0 Then ShowAlignment(firstParagraph, firstParagraph + added)
                        Dim map = Function(p As Integer, isEnd As Boolean) As Integer
                                      If length = 0 Then Return If(p >= start, p + text.Length, p)
                                      If p <= start Then Return p
                                      If p >= start + length Then Return p + text.Length - length
                                      Return If(isEnd, start + text.Length, start)
                                  End Function
                        Dim newStart As Integer = map(selStart, False)
                        If typing Then
                            SelectRange(start + text.Length, 0)
                        Else
                            SelectRange(newStart, map(selEnd, True) - newStart)
                        End If
                    End Sub)
            pendingFormat = Nothing
            If record IsNot Nothing Then record.SelectionAfter = New Point(Box.SelectionStart, SelLength)
            If raise AndAlso grouping = 0 Then ContentWasChanged()
            Return text.Length
        End Function

        Friend Function ReplaceSelection(ByVal text As String) As Integer
            Return ReplaceText(Box.SelectionStart, SelLength, text)
        End Function

        ''' <summary>Changes the runs of a range (their formatting, or text of the same length) as one edit.</summary>
        Friend Sub ChangeRuns(ByVal start As Integer, ByVal length As Integer, ByVal change As Func(Of TextRun, TextRun))
            If length <= 0 Then Return
            Dim runs As List(Of TextRun) = ReadRuns(start, length)
            Dim changed As List(Of TextRun) = runs.Select(Function(r) change(r.Clone())).ToList()
            Dim record As UndoStep = RecordStep(start, length, False, Nothing, runs)
            Quietly(Sub()
                        Dim oldStart As Integer = Box.SelectionStart, oldLength As Integer = SelLength
                        If String.Concat(changed.Select(Function(r) r.Text)) <> PlainText.Substring(start, length) Then
                            WriteRuns(start, length, changed)
                        Else
                            WriteFormats(start, changed)
                        End If
                        SelectRange(oldStart, oldLength)
                    End Sub)
            If record IsNot Nothing Then record.SelectionAfter = New Point(Box.SelectionStart, SelLength)
            If grouping = 0 Then ContentWasChanged()
        End Sub

        ''' <summary>Runs several edits as one undo step over [start, start + length); the action returns the new length.</summary>
        Friend Sub Grouped(ByVal start As Integer, ByVal length As Integer, ByVal action As Func(Of Integer))
            Dim record As UndoStep = RecordStep(start, length, False, Nothing)
            grouping += 1
            Dim newLength As Integer
            Try
                newLength = action()
            Finally
                grouping -= 1
            End Try
            If record IsNot Nothing Then
                record.NewLength = newLength
                record.SelectionAfter = New Point(Box.SelectionStart, SelLength)
            End If
            If grouping = 0 Then ContentWasChanged()
        End Sub

        ''' <summary>Sets the alignment of paragraphs first to last.</summary>
        Friend Sub SetAlignment(ByVal first As Integer, ByVal last As Integer, ByVal alignment As API.Native.ParagraphAlignment)
            Dim starts As List(Of Integer) = ParagraphStarts()
            Dim start As Integer = starts(first)
            Dim finish As Integer = If(last + 1 < starts.Count, starts(last + 1) - 1, TextLength)
            Grouped(start, finish - start, Function()
                                               For index As Integer = first To last
                                                   Paragraphs(index) = New ParagraphInfo With {.Style = Paragraphs(index).Style, .Alignment = alignment}
                                               Next
                                               Quietly(Sub()
                                                           Dim s0 As Integer = Box.SelectionStart, l0 As Integer = SelLength
                                                           ShowAlignment(first, last)
                                                           SelectRange(s0, l0)
                                                       End Sub)
                                               Return finish - start
                                           End Function)
        End Sub

        Friend Function HasFormatting() As Boolean
            Dim models As List(Of ParagraphModel) = DocumentModel()
            Dim runs As List(Of TextRun) = models.SelectMany(Function(p) p.Runs).ToList()
            Return models.Any(Function(p) p.Alignment <> API.Native.ParagraphAlignment.Left) OrElse runs.Any(Function(r) Not r.SameFormat(runs(0)))
        End Function
#End Region

#Region "Undo"
        Private Function RecordStep(ByVal start As Integer, ByVal length As Integer, ByVal typing As Boolean, ByVal newText As String, Optional ByVal runs As List(Of TextRun) = Nothing) As UndoStep
            If restoring OrElse loading OrElse grouping > 0 Then Return Nothing
            Dim last As UndoStep = If(undoSteps.Count > 0, undoSteps(undoSteps.Count - 1), Nothing)
            If typing AndAlso typingOpen AndAlso last IsNot Nothing AndAlso last.Typing AndAlso start >= last.Start AndAlso
                start + length = last.Start + last.NewLength AndAlso Not (Char.IsWhiteSpace(last.LastTyped) AndAlso Not newText.All(AddressOf Char.IsWhiteSpace)) Then
                last.NewLength += newText.Length - length
                If newText.Length > 0 Then last.LastTyped = newText(newText.Length - 1)
                Return last
            End If
            Dim record As New UndoStep With {.Start = start, .OldLength = length, .NewLength = If(newText Is Nothing, length, newText.Length),
                .OldRuns = If(runs, ReadRuns(start, length)), .ParagraphsBefore = New List(Of ParagraphInfo)(Paragraphs),
                .SelectionBefore = New Point(Box.SelectionStart, SelLength), .Typing = typing}
            If typing AndAlso newText.Length > 0 Then record.LastTyped = newText(newText.Length - 1)
            undoSteps.Add(record)
            If undoSteps.Count > 200 Then undoSteps.RemoveAt(0)
            redoSteps.Clear()
            typingOpen = typing
            Return record
        End Function

        Private Sub Restore(ByVal record As UndoStep, ByVal undoing As Boolean)
            typingOpen = False
            restoring = True
            Try
                Quietly(Sub()
                            Dim currentLength As Integer = If(undoing, record.NewLength, record.OldLength)
                            Dim current As List(Of TextRun) = ReadRuns(record.Start, currentLength)
                            Dim currentParagraphs As New List(Of ParagraphInfo)(Paragraphs)
                            Dim currentSelection As New Point(Box.SelectionStart, SelLength)
                            WriteRuns(record.Start, currentLength, If(undoing, record.OldRuns, record.NewRuns))
                            Paragraphs = New List(Of ParagraphInfo)(If(undoing, record.ParagraphsBefore, record.ParagraphsAfter))
                            SyncParagraphs()
                            If undoing Then
                                record.NewRuns = current
                                record.ParagraphsAfter = currentParagraphs
                                ' Redo restores the selection that Undo found, so an Undo and Redo pair changes nothing.
                                record.SelectionAfter = currentSelection
                            End If
                            Dim restoredLength As Integer = If(undoing, record.OldLength, record.NewLength)
                            ShowAlignment(ParagraphIndexAt(record.Start), ParagraphIndexAt(record.Start + restoredLength))
                            Dim selection As Point = If(undoing, record.SelectionBefore, record.SelectionAfter)
                            SelectRange(selection.X, selection.Y)
                        End Sub)
            Finally
                restoring = False
            End Try
            pendingFormat = Nothing
            ContentWasChanged()
        End Sub

        Public Sub Undo()
            If undoSteps.Count = 0 Then Return
            Dim record As UndoStep = undoSteps(undoSteps.Count - 1)
            undoSteps.RemoveAt(undoSteps.Count - 1)
            Restore(record, True)
            redoSteps.Add(record)
        End Sub

        Public Sub Redo()
            If redoSteps.Count = 0 Then Return
            Dim record As UndoStep = redoSteps(redoSteps.Count - 1)
            redoSteps.RemoveAt(redoSteps.Count - 1)
            Restore(record, False)
            undoSteps.Add(record)
        End Sub

        Public Sub ClearUndo()
            undoSteps.Clear()
            redoSteps.Clear()
            typingOpen = False
        End Sub
#End Region

#Region "Styles"
        Private Sub ResetStyles()
            documentValue.ParagraphStyleList.Items.Clear()
            documentValue.CharacterStyleList.Items.Clear()
            documentValue.ParagraphStyleList.Items.Add(New API.Native.ParagraphStyle(documentValue) With {.Name = "Normal"})
            documentValue.CharacterStyleList.Items.Add(New API.Native.CharacterStyle(documentValue) With {.Name = "Default Paragraph Font"})
        End Sub

        ''' <summary>A style in the document changed: its paragraphs (and those of styles based on it) take its formatting.</summary>
        Friend Sub StyleChanged(ByVal style As API.Native.ParagraphStyle)
            If loading Then Return
            If updateLevel > 0 Then
                If Not restyle.Contains(style) Then restyle.Add(style)
                Return
            End If
            Dim starts As List(Of Integer) = ParagraphStarts()
            Dim any As Boolean = False
            Quietly(Sub()
                        Dim s0 As Integer = Box.SelectionStart, l0 As Integer = SelLength
                        For index As Integer = 0 To Math.Min(Paragraphs.Count, starts.Count) - 1
                            Dim own As API.Native.ParagraphStyle = Paragraphs(index).Style
                            If own Is Nothing OrElse Not own.DerivesFrom(style) Then Continue For
                            any = True
                            Dim finish As Integer = If(index + 1 < starts.Count, starts(index + 1) - 1, TextLength)
                            Dim run As TextRun = own.ToRun()
                            SelectRange(starts(index), finish - starts(index))
                            ShowFormat(run)
                            Paragraphs(index) = New ParagraphInfo With {.Style = own, .Alignment = own.EffectiveAlignment}
                            ShowAlignment(own.EffectiveAlignment)
                        Next
                        SelectRange(s0, l0)
                    End Sub)
            If any Then ContentWasChanged()
        End Sub

        Friend Sub StyleReplaced(ByVal old As API.Native.ParagraphStyle, ByVal style As API.Native.ParagraphStyle)
            For index As Integer = 0 To Paragraphs.Count - 1
                If Paragraphs(index).Style Is old Then Paragraphs(index) = New ParagraphInfo With {.Style = style, .Alignment = Paragraphs(index).Alignment}
            Next
        End Sub

        ''' <summary>Gives the selected paragraphs a paragraph style (its formatting replaces theirs), or the selected
        ''' text (what is typed next, when nothing is selected) what a character style sets.</summary>
        Friend Sub ApplyStyle(ByVal style As API.Native.CharacterPropertiesBase)
            Dim start As Integer = Box.SelectionStart, length As Integer = SelLength
            If TypeOf style Is API.Native.CharacterStyle Then
                If length = 0 Then SetPendingFormat(style.Over(InsertionFormat())) Else ChangeRuns(start, length, Function(run) style.Over(run))
                Return
            End If
            Dim paragraphStyle As API.Native.ParagraphStyle = DirectCast(style, API.Native.ParagraphStyle)
            Dim first As Integer = ParagraphIndexAt(start), last As Integer = ParagraphIndexAt(start + length)
            Dim starts As List(Of Integer) = ParagraphStarts()
            Dim from As Integer = starts(first), finish As Integer = If(last + 1 < starts.Count, starts(last + 1) - 1, TextLength)
            Grouped(from, finish - from, Function()
                                             For index As Integer = first To last
                                                 Paragraphs(index) = New ParagraphInfo With {.Style = paragraphStyle, .Alignment = paragraphStyle.EffectiveAlignment}
                                             Next
                                             Quietly(Sub()
                                                         SelectRange(from, finish - from)
                                                         ShowFormat(paragraphStyle.ToRun())
                                                         ShowAlignment(first, last)
                                                         SelectRange(start, length)
                                                     End Sub)
                                             Return finish - from
                                         End Function)
        End Sub

        Public Sub BeginUpdate()
            updateLevel += 1
        End Sub

        Public Sub EndUpdate()
            If updateLevel > 0 Then updateLevel -= 1
            If updateLevel > 0 Then Return
            Dim styles As List(Of API.Native.ParagraphStyle) = restyle.ToList()
            restyle.Clear()
            For Each style In styles
                StyleChanged(style)
            Next
            If contentPending AndAlso updateLevel = 0 Then
                contentPending = False
                RaiseEvent ContentChanged(Me, EventArgs.Empty)
            End If
        End Sub
#End Region

#Region "Keyboard"
        Private Sub BoxKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            OnPreviewKeyDown(New PreviewKeyDownEventArgs(e.KeyData))
            OnKeyDown(e)
            If e.Handled Then Return
            Dim done As Boolean = True
            Select Case e.KeyData
                ' Ctrl+Backspace removes one character here, while DevExpress removes the previous
                ' word. Likewise Ctrl+Delete on the next line removes one character rather than
                ' the next word.
                Case Keys.Back, Keys.Back Or Keys.Shift, Keys.Back Or Keys.Control : BackSpace()
                Case Keys.Delete, Keys.Delete Or Keys.Control : DeleteForward()
                ' Shift+Enter starts a new paragraph here, unlike DevExpress, which inserts a line
                ' break inside the current paragraph.
                Case Keys.Enter, Keys.Enter Or Keys.Shift : TypeText(vbLf)
                Case Keys.Tab : TypeText(vbTab)
                Case Keys.Control Or Keys.Z : Undo()
                Case Keys.Control Or Keys.Y : Redo()
                Case Keys.Control Or Keys.X, Keys.Shift Or Keys.Delete : Cut()
                Case Keys.Control Or Keys.C, Keys.Control Or Keys.Insert : Copy()
                Case Keys.Control Or Keys.V, Keys.Shift Or Keys.Insert : Paste()
                Case Else : done = False
            End Select
            If done Then
                e.Handled = True
                e.SuppressKeyPress = True
                Box.ScrollToCaret()
            ElseIf (e.KeyData And Keys.KeyCode) >= Keys.PageUp AndAlso (e.KeyData And Keys.KeyCode) <= Keys.Down Then
                typingOpen = False
            End If
        End Sub

        Private Sub BoxKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            OnKeyPress(e)
            If e.Handled Then Return
            e.Handled = True
            If Char.IsControl(e.KeyChar) Then Return
            TypeText(e.KeyChar.ToString())
            Box.ScrollToCaret()
        End Sub

        ''' <summary>Typed text replaces the selection; then the AutoCorrect event may replace what was typed.</summary>
        Private Sub TypeText(ByVal text As String)
            Dim start As Integer = Box.SelectionStart
            ReplaceText(start, SelLength, text, typing:=True, raise:=False)
            Dim args As New AutoCorrectEventArgs(New AutoCorrectInfo(Me, start, start + text.Length))
            RaiseEvent AutoCorrect(Me, args)
            Dim info As AutoCorrectInfo = args.AutoCorrectInfo
            If info IsNot Nothing AndAlso info.ReplaceWith IsNot Nothing Then
                Dim replacement As String = info.ReplaceWith.ToString()
                If replacement <> info.Text Then ReplaceText(info.StartOffset, info.EndOffset - info.StartOffset, replacement, typing:=True, raise:=False)
            End If
            If Options.AutoCorrect.CorrectTwoInitialCapitals AndAlso text.Length = 1 AndAlso Not Char.IsLetter(text(0)) Then CorrectTwoInitialCapitals(start)
            ContentWasChanged()
        End Sub

        ''' <summary>A word that ends at wordEnd and starts with two capitals followed by small letters ("THis") gets
        ''' its second letter made small.</summary>
        Private Sub CorrectTwoInitialCapitals(ByVal wordEnd As Integer)
            Dim text As String = PlainText, first As Integer = wordEnd
            While first > 0 AndAlso Char.IsLetter(text(first - 1))
                first -= 1
            End While
            Dim word As String = text.Substring(first, wordEnd - first)
            If word.Length < 3 OrElse Not Char.IsUpper(word(0)) OrElse Not Char.IsUpper(word(1)) OrElse Not word.Substring(2).All(AddressOf Char.IsLower) Then Return
            ReplaceText(first + 1, 1, Char.ToLower(word(1)), raise:=False)
        End Sub

        Friend Sub BackSpace()
            If SelLength > 0 Then
                ReplaceSelection("")
            ElseIf Box.SelectionStart > 0 Then
                ReplaceText(Box.SelectionStart - 1, 1, "")
            End If
        End Sub

        Private Sub DeleteForward()
            If SelLength > 0 Then
                ReplaceSelection("")
            ElseIf Box.SelectionStart < TextLength Then
                ReplaceText(Box.SelectionStart, 1, "")
            End If
        End Sub

        Private Sub BoxTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            textCache = Nothing
            If quiet > 0 Then Return
            SyncParagraphs()
            ContentWasChanged()
        End Sub

        Private Sub BoxSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
            If quiet > 0 Then Return
            If CaretOffset <> pendingOffset Then pendingFormat = Nothing
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Box.Focus()
        End Sub

        Public Sub ScrollToCaret()
            Box.ScrollToCaret()
        End Sub
#End Region

#Region "Clipboard"
        Public Sub Copy()
            If SelLength = 0 Then Return
            Dim data As New DataObject()
            Dim text As String = PlainText.Substring(Box.SelectionStart, SelLength).Replace(vbLf, Environment.NewLine)
            data.SetData(DataFormats.UnicodeText, text)
            data.SetData(DataFormats.Text, text)
            data.SetData(DataFormats.Rtf, RtfFormat.Build(RunsToParagraphs(ReadRuns(Box.SelectionStart, SelLength))))
            Clipboard.SetDataObject(data, True)
        End Sub

        Public Sub Cut()
            If SelLength = 0 Then Return
            Copy()
            ReplaceSelection("")
        End Sub

        ''' <summary>Puts the clipboard in place of the selection, with its formatting when it holds RTF.</summary>
        Public Sub Paste()
            Dim runs As List(Of TextRun) = Nothing
            Dim text As String = Nothing
            Try
                Dim data As IDataObject = Clipboard.GetDataObject()
                If data Is Nothing Then Return
                If data.GetDataPresent(DataFormats.Rtf) Then
                    Dim rtf As String = TryCast(data.GetData(DataFormats.Rtf), String)
                    If Not String.IsNullOrEmpty(rtf) Then runs = ParagraphsToRuns(RtfFormat.Parse(rtf)).Where(Function(r) r.Text.Length > 0).ToList()
                End If
                If runs Is Nothing OrElse runs.Count = 0 Then
                    runs = Nothing
                    text = TryCast(data.GetData(DataFormats.UnicodeText), String)
                    If text Is Nothing Then text = TryCast(data.GetData(DataFormats.Text), String)
                End If
            Catch ex As Exception
                text = Clipboard.GetText()
            End Try
            If runs Is Nothing AndAlso String.IsNullOrEmpty(text) Then Return
            ReplaceText(Box.SelectionStart, SelLength, text, runs:=runs)
            Dim caret As Integer = CaretOffset
            SetSelection(caret, 0)
        End Sub
#End Region

#Region "Documents"
        Private Function CanClose() As Boolean
            If Not modifiedValue Then Return True
            Dim args As New CancelEventArgs()
            RaiseEvent DocumentClosing(Me, args)
            Return Not args.Cancel
        End Function

        Private Function PlainModels(ByVal text As String) As List(Of ParagraphModel)
            Dim format As TextRun = NormalStyle.ToRun()
            Return Normalize(text).Split(ControlChars.Lf).Select(Function(p)
                                                                   Dim paragraphModel As New ParagraphModel()
                                                                   paragraphModel.Append(p, format)
                                                                   Return paragraphModel
                                                               End Function).ToList()
        End Function

        ''' <summary>Loads the editor from paragraphs (or from RTF as Mono reads it) and records each paragraph's style and alignment.</summary>
        Private Sub SetContent(ByVal models As List(Of ParagraphModel), Optional ByVal rtf As String = Nothing)
            Quietly(Sub()
                        Dim expected As Integer = If(models Is Nothing, -1, models.Sum(Function(p) p.Text.Length) + models.Count - 1)
                        Box.Rtf = If(rtf, RtfFormat.Build(models))
                        Box.ClearUndo()
                        textCache = Nothing
                        If PlainText.EndsWith(vbLf) AndAlso (expected < 0 OrElse TextLength > expected) Then
                            SelectRange(TextLength - 1, 1)
                            Box.SelectedText = ""
                            textCache = Nothing
                        End If
                        ' Mono reads RTF font sizes to the whole point, so zoomed sizes are given run by run.
                        If zoomValue <> 1 Then WriteFormats(0, ParagraphsToRuns(If(models, RtfFormat.Parse(Box.Rtf, PlainText))))
                        Dim starts As List(Of Integer) = ParagraphStarts()
                        Paragraphs = New List(Of ParagraphInfo)
                        For index As Integer = 0 To starts.Count - 1
                            Dim info As New ParagraphInfo With {.Style = NormalStyle}
                            If models IsNot Nothing AndAlso index < models.Count Then
                                If models(index).StyleName IsNot Nothing Then info.Style = If(documentValue.ParagraphStyles(models(index).StyleName), NormalStyle)
                                info.Alignment = models(index).Alignment
                            Else
                                SelectRange(starts(index), 0)
                                Select Case Box.SelectionAlignment
                                    Case HorizontalAlignment.Center : info.Alignment = API.Native.ParagraphAlignment.Center
                                    Case HorizontalAlignment.Right : info.Alignment = API.Native.ParagraphAlignment.Right
                                End Select
                            End If
                            Paragraphs.Add(info)
                        Next
                        If TextLength = 0 Then
                            Dim format As TextRun = Paragraphs(0).Style.ToRun()
                            Box.SelectionFont = Zoomed(format).GetFont()
                            Box.SelectionColor = format.ShownColor()
                        End If
                        SelectRange(0, 0)
                    End Sub)
            pendingFormat = Nothing
        End Sub

        Public Sub CreateNewDocument()
            If Not CanClose() Then Return
            ResetStyles()
            SetContent(PlainModels(""))
            fileName = Nothing
            modifiedValue = False
            ClearUndo()
        End Sub

        Public Sub LoadDocument(ByVal fileName As String)
            LoadFile(fileName, DocumentFormat.Undefined)
        End Sub

        Private Shared Function FormatOf(ByVal fileName As String) As DocumentFormat
            Select Case Path.GetExtension(fileName).ToLowerInvariant()
                Case ".rtf" : Return DocumentFormat.Rtf
                Case ".txt" : Return DocumentFormat.PlainText
                Case ".htm", ".html" : Return DocumentFormat.Html
                Case ".docx" : Return DocumentFormat.OpenXml
                Case ".mht", ".mhtml" : Return DocumentFormat.Mht
                Case ".odt" : Return DocumentFormat.OpenDocument
                Case ".xml" : Return DocumentFormat.WordML
                Case ".epub" : Return DocumentFormat.ePub
                Case ".doc" : Return DocumentFormat.Doc
            End Select
            Dim head As Byte() = New Byte(4) {}
            Using stream As FileStream = File.OpenRead(fileName)
                stream.Read(head, 0, head.Length)
            End Using
            If head(0) = AscW("P"c) AndAlso head(1) = AscW("K"c) Then Return DocumentFormat.OpenXml
            If System.Text.Encoding.ASCII.GetString(head).StartsWith("{\rtf") Then Return DocumentFormat.Rtf
            Return DocumentFormat.PlainText
        End Function

        Private Shared Function Unsupported(ByVal format As DocumentFormat) As Exception
            Return New NotSupportedException("The " & format.ToString() & " format is not supported by this editor.")
        End Function

        Friend Sub LoadFile(ByVal fileName As String, ByVal format As DocumentFormat)
            If format = DocumentFormat.Undefined Then format = FormatOf(fileName)
            ' Only RTF, plain text, HTML and DOCX load in this stub, and any other DocumentFormat
            ' throws NotSupportedException. DevExpress also loads formats such as DOC, MHT, ODT
            ' and WordML.
            If format <> DocumentFormat.Rtf AndAlso format <> DocumentFormat.PlainText AndAlso format <> DocumentFormat.Html AndAlso format <> DocumentFormat.OpenXml Then Throw Unsupported(format)
            If Not File.Exists(fileName) Then Throw New FileNotFoundException("Could not find file '" & fileName & "'.", fileName)
            If Not CanClose() Then Return
            Dim models As List(Of ParagraphModel) = Nothing
            Dim rtf As String = Nothing
            loading = True
            Try
                ResetStyles()
                Select Case format
                    Case DocumentFormat.Rtf : rtf = File.ReadAllText(fileName, System.Text.Encoding.GetEncoding(28591))
                    Case DocumentFormat.PlainText : models = PlainModels(File.ReadAllText(fileName))
                    Case DocumentFormat.Html : models = HtmlFormat.Parse(File.ReadAllText(fileName))
                    Case DocumentFormat.OpenXml : models = DocxFormat.Load(fileName, documentValue)
                End Select
            Finally
                loading = False
            End Try
            SetContent(models, rtf)
            Me.fileName = fileName
            fileFormat = format
            modifiedValue = False
            ClearUndo()
        End Sub

        ''' <summary>The whole document as paragraphs of runs, with each paragraph's style name and alignment.</summary>
        Friend Function DocumentModel() As List(Of ParagraphModel)
            Dim text As String = PlainText
            Dim expected As String() = text.Split(ControlChars.Lf)
            Dim models As List(Of ParagraphModel) = Nothing
            Try
                models = RtfFormat.Parse(Box.Rtf, text)
                Dim offset As Integer = 0
                For Each model As ParagraphModel In models
                    ExactSizes(offset, model.Runs)
                    offset += model.Text.Length + 1
                Next
            Catch ex As Exception
            End Try
            If models Is Nothing OrElse models.Count < expected.Length OrElse Enumerable.Range(0, expected.Length).Any(Function(k) models(k).Text <> expected(k)) Then
                models = PlainModels(text)
            End If
            models = models.Take(expected.Length).ToList()
            For k As Integer = 0 To models.Count - 1
                If k < Paragraphs.Count Then
                    models(k).Alignment = Paragraphs(k).Alignment
                    models(k).StyleName = Paragraphs(k).Style.Name
                End If
            Next
            Return models
        End Function

        Friend Sub SaveFile(ByVal fileName As String, ByVal format As DocumentFormat)
            Select Case format
                Case DocumentFormat.Rtf : File.WriteAllText(fileName, RtfFormat.Build(DocumentModel()), System.Text.Encoding.ASCII)
                Case DocumentFormat.PlainText : File.WriteAllText(fileName, PlainText.Replace(vbLf, vbCrLf), System.Text.Encoding.UTF8)
                Case DocumentFormat.Html : File.WriteAllText(fileName, HtmlFormat.Build(DocumentModel()), New System.Text.UTF8Encoding(False))
                Case DocumentFormat.OpenXml : DocxFormat.Save(fileName, DocumentModel(), documentValue)
                ' Saving in any format other than these four throws here, whereas DevExpress also
                ' exports formats such as DOC, MHT, ODT and WordML.
                Case Else : Throw Unsupported(format)
            End Select
            Me.fileName = fileName
            fileFormat = format
        End Sub

        ''' <summary>Saves to the file the document came from or was last saved to; asks for a file otherwise.</summary>
        Public Function SaveDocument() As Boolean
            Try
                If fileName Is Nothing OrElse {DocumentFormat.Rtf, DocumentFormat.PlainText, DocumentFormat.Html, DocumentFormat.OpenXml}.Contains(fileFormat) = False Then
                    Using dialog As New SaveFileDialog() With {.Filter = "Word 2007 Document|*.docx|Rich Text Format|*.rtf|Text Files|*.txt|HyperText Markup Language Format|*.htm;*.html"}
                        If dialog.ShowDialog() <> DialogResult.OK Then Return False
                        SaveFile(dialog.FileName, {DocumentFormat.OpenXml, DocumentFormat.Rtf, DocumentFormat.PlainText, DocumentFormat.Html}(dialog.FilterIndex - 1))
                    End Using
                Else
                    SaveFile(fileName, fileFormat)
                End If
                ' Document.SaveDocument (a save, or a backup copy) leaves Modified to the caller; this save clears it.
                modifiedValue = False
                Return True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Save Document", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
#End Region

#Region "Pages and printing"
        ''' <summary>The height of a Letter page's text (11 inches less two one-inch margins) in screen pixels at the zoom shown.</summary>
        Private ReadOnly Property PageHeight As Single
            Get
                ' Every page is a Letter page with one-inch margins in this stub. DevExpress takes
                ' the page size and margins from each section of the document.
                Return 9 * DpiY * zoomValue
            End Get
        End Property

        Private Function DocumentY(ByVal offset As Integer) As Integer
            Return Box.GetPositionFromCharIndex(offset).Y - Box.GetPositionFromCharIndex(0).Y
        End Function

        Friend Function PageOf(ByVal offset As Integer) As Integer
            Try
                Return Math.Max(0, CInt(Math.Floor(DocumentY(Math.Max(0, Math.Min(offset, TextLength))) / PageHeight)))
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ''' <summary>The first character of page index (the document length past the last page).</summary>
        Friend Function PageStart(ByVal index As Integer) As Integer
            If index <= 0 Then Return 0
            If index > PageOf(TextLength) Then Return TextLength
            Dim low As Integer = 0, high As Integer = Box.GetLineFromCharIndex(TextLength)
            While low < high
                Dim middle As Integer = (low + high) \ 2
                If DocumentY(Box.GetFirstCharIndexFromLine(middle)) >= index * PageHeight Then high = middle Else low = middle + 1
            End While
            Return Box.GetFirstCharIndexFromLine(low)
        End Function

        Public Function GetBoundsFromPosition(ByVal position As API.Native.DocumentPosition) As Rectangle
            Dim offset As Integer = Math.Max(0, Math.Min(position.ToInt(), TextLength))
            Dim point As Point = Box.GetPositionFromCharIndex(offset)
            Dim height As Integer = FormatAt(offset).GetFont().Height
            Return New Rectangle(CInt(point.X * 300 / DpiX), CInt(point.Y * 300 / DpiY), CInt(300 / DpiX), CInt(height * 300 / DpiY))
        End Function

        Private Function CreatePrintDocument() As System.Drawing.Printing.PrintDocument
            Dim document As New System.Drawing.Printing.PrintDocument()
            document.DocumentName = If(fileName Is Nothing, "Document", Path.GetFileName(fileName))
            ' Printing draws the plain text in the Normal style's font only, so character
            ' formatting and paragraph alignment are not printed. DevExpress prints the document
            ' as its print layout shows it.
            Dim font As Font = NormalStyle.ToRun().GetFont()
            Dim remaining As String = ""
            AddHandler document.BeginPrint, Sub(sender, e) remaining = PlainText
            AddHandler document.PrintPage, Sub(sender, e)
                                               Dim fitted, lines As Integer
                                               e.Graphics.MeasureString(remaining, font, e.MarginBounds.Size, StringFormat.GenericDefault, fitted, lines)
                                               e.Graphics.DrawString(remaining.Substring(0, fitted), font, Brushes.Black, e.MarginBounds, StringFormat.GenericDefault)
                                               remaining = remaining.Substring(fitted)
                                               e.HasMorePages = fitted > 0 AndAlso remaining.Length > 0
                                           End Sub
            Return document
        End Function

        Public Sub ShowPrintPreview()
            Try
                Using dialog As New PrintPreviewDialog()
                    dialog.Document = CreatePrintDocument()
                    dialog.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Print Preview", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Public Sub ShowPrintDialog()
            Try
                Using dialog As New PrintDialog()
                    dialog.Document = CreatePrintDocument()
                    dialog.UseEXDialog = True
                    If dialog.ShowDialog() = DialogResult.OK Then dialog.Document.Print()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
#End Region

    End Class

End Namespace
