' Stand-in for DevExpress XtraRichEdit: the file formats (RTF, OpenXml .docx, HTML) as paragraphs of formatted runs.
Namespace DevExpress.XtraRichEdit

    ''' <summary>A stretch of text with one formatting.</summary>
    Friend Class TextRun
        Friend Const DefaultFontName As String = "Calibri"
        Friend Const DefaultFontSize As Single = 11
        Private Shared ReadOnly fonts As New Dictionary(Of String, Font)

        Public Text As String = ""
        Public FontName As String = DefaultFontName
        Public FontSize As Single = DefaultFontSize
        Public Bold, Italic, Underline, Strike As Boolean
        Public ForeColor As Color = Color.Empty

        Public Function Clone() As TextRun
            Return DirectCast(MemberwiseClone(), TextRun)
        End Function

        Public Function SameFormat(ByVal other As TextRun) As Boolean
            Return FontName = other.FontName AndAlso FontSize = other.FontSize AndAlso Bold = other.Bold AndAlso Italic = other.Italic AndAlso
                Underline = other.Underline AndAlso Strike = other.Strike AndAlso ForeColor.ToArgb() = other.ForeColor.ToArgb()
        End Function

        Public Function GetFont() As Font
            Dim style As FontStyle = If(Bold, FontStyle.Bold, 0) Or If(Italic, FontStyle.Italic, 0) Or If(Underline, FontStyle.Underline, 0) Or If(Strike, FontStyle.Strikeout, 0)
            Dim key As String = FontName & "|" & FontSize & "|" & CInt(style)
            Dim font As Font = Nothing
            SyncLock fonts
                If Not fonts.TryGetValue(key, font) Then
                    font = New Font(FontName, Math.Max(1.0F, FontSize), style, GraphicsUnit.Point)
                    fonts(key) = font
                End If
            End SyncLock
            Return font
        End Function

        ''' <summary>The colour to show: automatic colour is black.</summary>
        Public Function ShownColor() As Color
            Return If(ForeColor.IsEmpty, Color.Black, ForeColor)
        End Function

        Public Shared Function FromFont(ByVal font As Font, ByVal color As Color) As TextRun
            Dim run As New TextRun()
            If font IsNot Nothing Then
                run.FontName = font.Name
                run.FontSize = font.SizeInPoints
                run.Bold = font.Bold
                run.Italic = font.Italic
                run.Underline = font.Underline
                run.Strike = font.Strikeout
            End If
            run.ForeColor = If(color.IsEmpty OrElse color.ToArgb() = Color.Black.ToArgb() OrElse color.IsSystemColor, Color.Empty, color)
            Return run
        End Function
    End Class

    Friend Class ParagraphModel
        Public ReadOnly Runs As New List(Of TextRun)
        Public Alignment As API.Native.ParagraphAlignment
        Public StyleName As String

        Public ReadOnly Property Text As String
            Get
                Return String.Concat(Runs.Select(Function(r) r.Text))
            End Get
        End Property

        ''' <summary>Adds text with the given formatting, joining it to the last run when the formatting is the same.</summary>
        Public Sub Append(ByVal text As String, ByVal format As TextRun)
            If text.Length = 0 Then Return
            If Runs.Count > 0 AndAlso Runs(Runs.Count - 1).SameFormat(format) Then
                Runs(Runs.Count - 1).Text &= text
            Else
                Dim run As TextRun = format.Clone()
                run.Text = text
                Runs.Add(run)
            End If
        End Sub
    End Class

    Friend Module RtfFormat

        Private Class GroupState
            Public Font As Integer = -1
            Public Size As Single = 12
            Public Bold, Italic, Underline, Strike, Skip As Boolean
            Public ColorIndex As Integer
            Public Destination As String = ""
            Public Uc As Integer = 1
            Public Function Clone() As GroupState
                Return DirectCast(MemberwiseClone(), GroupState)
            End Function
        End Class

        ''' <summary>
        ''' Text inside these groups is dropped whole, so pictures, headers, footers, footnotes and
        ''' list numbering are lost. Because the style sheet is skipped too, paragraphs read from
        ''' RTF carry no style name. DevExpress imports all of these.
        ''' </summary>
        Private ReadOnly skippedDestinations As New HashSet(Of String) From {
            "stylesheet", "info", "pict", "object", "header", "headerl", "headerr", "headerf", "footer", "footerl", "footerr", "footerf",
            "footnote", "fldinst", "xmlnstbl", "listtable", "listoverridetable", "rsidtbl", "generator", "themedata", "colorschememapping",
            "latentstyles", "datastore", "pgdsctbl", "filetbl", "revtbl", "listtext", "pntext", "nonshppict", "bkmkstart", "bkmkend"}

        ''' <summary>Reads RTF into paragraphs. When guide (the plain text the RTF was written from) is given, each hex
        ''' escape is matched against it, since the Mono writer puts characters above 255 as "\'" and up to four hex digits.</summary>
        Friend Function Parse(ByVal rtf As String, Optional ByVal guide As String = Nothing) As List(Of ParagraphModel)
            Dim fonts As New Dictionary(Of Integer, String)
            Dim colors As New List(Of Color)
            Dim paragraphs As New List(Of ParagraphModel)
            Dim para As New ParagraphModel()
            paragraphs.Add(para)
            Dim st As New GroupState(), stack As New Stack(Of GroupState)
            Dim align As API.Native.ParagraphAlignment = API.Native.ParagraphAlignment.Left
            Dim defaultFont As Integer = 0, fontNumber As Integer = 0
            Dim entry As New System.Text.StringBuilder()
            Dim red As Integer = 0, green As Integer = 0, blue As Integer = 0, colorSet As Boolean = False
            Dim skipChars As Integer = 0, emitted As Integer = 0
            Dim ansi As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)
            Dim i As Integer = 0, n As Integer = rtf.Length

            Dim emit = Sub(text As String, countsAsEscape As Boolean)
                           If st.Skip Then Return
                           If st.Destination = "fonttbl" Then
                               For Each ch As Char In text
                                   If ch = ";"c Then
                                       fonts(fontNumber) = entry.ToString().Trim()
                                       entry.Clear()
                                   Else
                                       entry.Append(ch)
                                   End If
                               Next
                               Return
                           End If
                           If st.Destination = "colortbl" Then
                               For Each ch As Char In text
                                   If ch = ";"c Then
                                       colors.Add(If(colorSet, Color.FromArgb(red, green, blue), Color.Empty))
                                       red = 0 : green = 0 : blue = 0 : colorSet = False
                                   End If
                               Next
                               Return
                           End If
                           If skipChars > 0 AndAlso Not countsAsEscape Then
                               skipChars -= 1
                               Return
                           End If
                           Dim format As New TextRun()
                           Dim fontName As String = Nothing
                           If Not fonts.TryGetValue(If(st.Font < 0, defaultFont, st.Font), fontName) Then fonts.TryGetValue(defaultFont, fontName)
                           If Not String.IsNullOrEmpty(fontName) Then format.FontName = fontName
                           format.FontSize = st.Size
                           format.Bold = st.Bold : format.Italic = st.Italic : format.Underline = st.Underline : format.Strike = st.Strike
                           If st.ColorIndex > 0 AndAlso st.ColorIndex < colors.Count Then format.ForeColor = colors(st.ColorIndex)
                           If format.ForeColor.ToArgb() = Color.Black.ToArgb() Then format.ForeColor = Color.Empty
                           para.Append(text, format)
                           emitted += text.Length
                       End Sub
            Dim newParagraph = Sub()
                                   If st.Skip OrElse st.Destination <> "" Then Return
                                   para.Alignment = align
                                   para = New ParagraphModel()
                                   paragraphs.Add(para)
                                   emitted += 1
                               End Sub

            While i < n
                Dim c As Char = rtf(i)
                ' Mono writes "\" and "}" of the text unescaped and a character above 127 as "\'" or "\\'" and its hex code.
                If guide IsNot Nothing AndAlso stack.Count <= 1 AndAlso Not st.Skip AndAlso st.Destination = "" AndAlso skipChars = 0 AndAlso emitted < guide.Length Then
                    Dim g As Char = guide(emitted)
                    If AscW(g) > 127 AndAlso c = "\"c Then
                        Dim code As String = Hex(AscW(g))
                        Dim lead As Integer = If(String.CompareOrdinal(rtf, i, "\\'", 0, 3) = 0, 3, If(String.CompareOrdinal(rtf, i, "\'", 0, 2) = 0, 2, 0))
                        If lead > 0 AndAlso i + lead + code.Length <= n AndAlso String.Compare(rtf, i + lead, code, 0, code.Length, StringComparison.OrdinalIgnoreCase) = 0 Then
                            emit(g.ToString(), False)
                            i += lead + code.Length
                            Continue While
                        End If
                    ElseIf g = "\"c AndAlso c = "\"c Then
                        emit("\", False)
                        i += If(i + 1 < n AndAlso rtf(i + 1) = "\"c, 2, 1)
                        Continue While
                    ElseIf (g = "}"c OrElse g = "{"c) AndAlso c = g Then
                        emit(g.ToString(), False)
                        i += 1
                        Continue While
                    End If
                End If
                If c = "{"c Then
                    stack.Push(st)
                    st = st.Clone()
                    i += 1
                ElseIf c = "}"c Then
                    If stack.Count > 0 Then st = stack.Pop()
                    i += 1
                ElseIf c = "\"c AndAlso i + 1 < n Then
                    Dim ch As Char = rtf(i + 1)
                    If Char.IsLetter(ch) Then
                        Dim j As Integer = i + 1
                        While j < n AndAlso Char.IsLetter(rtf(j)) : j += 1 : End While
                        Dim word As String = rtf.Substring(i + 1, j - i - 1)
                        Dim k As Integer = j
                        If k < n AndAlso rtf(k) = "-"c Then k += 1
                        While k < n AndAlso Char.IsDigit(rtf(k)) : k += 1 : End While
                        Dim hasParam As Boolean = k > j AndAlso Not (k = j + 1 AndAlso rtf(j) = "-"c)
                        Dim param As Integer = 0
                        If hasParam Then Integer.TryParse(rtf.Substring(j, k - j), param)
                        If k < n AndAlso rtf(k) = " "c Then k += 1
                        i = k
                        Dim isOn As Boolean = Not hasParam OrElse param <> 0
                        Select Case word
                            Case "fonttbl", "colortbl"
                                st.Destination = word
                            Case "f"
                                If st.Destination = "fonttbl" Then fontNumber = param Else st.Font = param
                            Case "red" : red = param : colorSet = True
                            Case "green" : green = param : colorSet = True
                            Case "blue" : blue = param : colorSet = True
                            Case "deff" : defaultFont = param
                            Case "ansicpg"
                                Try
                                    ansi = System.Text.Encoding.GetEncoding(param)
                                Catch ex As Exception
                                End Try
                            ' A \line or \row starts a new paragraph here, and a \cell becomes a
                            ' tab, so tables flatten into tab-separated paragraphs. DevExpress
                            ' keeps a line break inside its paragraph and rebuilds the table.
                            Case "par", "line", "row" : newParagraph()
                            Case "tab", "cell" : emit(vbTab, False)
                            Case "u"
                                emit(ChrW(If(param < 0, param + 65536, param)), True)
                                skipChars = st.Uc
                            Case "uc" : st.Uc = param
                            Case "pard" : align = API.Native.ParagraphAlignment.Left
                            Case "ql" : align = API.Native.ParagraphAlignment.Left
                            Case "qc" : align = API.Native.ParagraphAlignment.Center
                            Case "qr" : align = API.Native.ParagraphAlignment.Right
                            Case "qj" : align = API.Native.ParagraphAlignment.Justify
                            Case "plain"
                                st.Font = -1 : st.Size = 12 : st.Bold = False : st.Italic = False : st.Underline = False : st.Strike = False : st.ColorIndex = 0
                            Case "fs" : st.Size = param / 2.0F
                            Case "b" : st.Bold = isOn
                            Case "i" : st.Italic = isOn
                            ' Every underline kind, such as dotted, double-weight, word-only or
                            ' wave, becomes a plain on/off underline. DevExpress keeps the
                            ' underline type.
                            Case "ul", "uld", "uldb", "ulw", "uldash", "ulth", "ulwave" : st.Underline = isOn
                            Case "ulnone" : st.Underline = False
                            Case "strike", "striked" : st.Strike = isOn
                            ' Only the text colour is kept. \highlight and \cb fall to the default
                            ' case and are ignored, whereas DevExpress keeps the background
                            ' colour.
                            Case "cf" : st.ColorIndex = param
                            Case "emdash" : emit(ChrW(8212), True)
                            Case "endash" : emit(ChrW(8211), True)
                            Case "bullet" : emit(ChrW(8226), True)
                            Case "lquote" : emit(ChrW(8216), True)
                            Case "rquote" : emit(ChrW(8217), True)
                            Case "ldblquote" : emit(ChrW(8220), True)
                            Case "rdblquote" : emit(ChrW(8221), True)
                            Case Else
                                If skippedDestinations.Contains(word) Then st.Skip = True
                        End Select
                    ElseIf ch = "'"c Then
                        Dim code As Integer = -1, length As Integer = 2
                        If guide IsNot Nothing AndAlso emitted < guide.Length Then
                            Dim expected As String = Hex(AscW(guide(emitted)))
                            If i + 2 + expected.Length <= n AndAlso String.Equals(rtf.Substring(i + 2, expected.Length), expected, StringComparison.OrdinalIgnoreCase) Then
                                code = AscW(guide(emitted))
                                length = expected.Length
                            End If
                        End If
                        If code < 0 AndAlso i + 4 <= n Then
                            Dim value As Integer
                            If Integer.TryParse(rtf.Substring(i + 2, 2), Globalization.NumberStyles.HexNumber, Nothing, value) Then code = AscW(ansi.GetString({CByte(value)})(0))
                        End If
                        If code >= 0 Then emit(ChrW(code), False)
                        i += 2 + length
                    Else
                        Select Case ch
                            Case "*"c : st.Skip = True
                            Case "~"c : emit(ChrW(160), False)
                            Case "_"c : emit("-", False)
                            Case ControlChars.Cr, ControlChars.Lf : newParagraph()
                            Case "-"c
                            Case Else : emit(ch.ToString(), False)
                        End Select
                        i += 2
                    End If
                ElseIf c = ControlChars.Cr OrElse c = ControlChars.Lf Then
                    i += 1
                Else
                    Dim j As Integer = i
                    While j < n AndAlso rtf(j) <> "\"c AndAlso rtf(j) <> "{"c AndAlso rtf(j) <> "}"c AndAlso rtf(j) <> ControlChars.Cr AndAlso rtf(j) <> ControlChars.Lf
                        j += 1
                    End While
                    If skipChars > 0 Then
                        Dim skip As Integer = Math.Min(skipChars, j - i)
                        skipChars -= skip
                        i += skip
                    End If
                    If j > i Then emit(rtf.Substring(i, j - i), False)
                    i = j
                End If
            End While
            para.Alignment = align
            Return paragraphs
        End Function

        ''' <summary>Writes paragraphs as RTF, characters above 127 as \u escapes.</summary>
        Friend Function Build(ByVal paragraphs As List(Of ParagraphModel)) As String
            Dim fontNames As New List(Of String) From {TextRun.DefaultFontName}
            Dim colors As New List(Of Integer)
            For Each p In paragraphs
                For Each r In p.Runs
                    If Not fontNames.Contains(r.FontName) Then fontNames.Add(r.FontName)
                    If Not r.ForeColor.IsEmpty AndAlso Not colors.Contains(r.ForeColor.ToArgb()) Then colors.Add(r.ForeColor.ToArgb())
                Next
            Next
            ' No \stylesheet group is written, so style names and definitions do not travel
            ' through RTF, unlike the DevExpress RTF export.
            Dim sb As New System.Text.StringBuilder("{\rtf1\ansi\ansicpg1252\deff0\uc1" & vbCrLf & "{\fonttbl")
            For f As Integer = 0 To fontNames.Count - 1
                sb.Append("{\f" & f & "\fnil " & Escape(fontNames(f)) & ";}")
            Next
            sb.Append("}" & vbCrLf & "{\colortbl ;")
            For Each argb In colors
                Dim c As Color = Color.FromArgb(argb)
                sb.Append("\red" & c.R & "\green" & c.G & "\blue" & c.B & ";")
            Next
            sb.Append("}" & vbCrLf)
            For index As Integer = 0 To paragraphs.Count - 1
                Dim p = paragraphs(index)
                sb.Append("\pard" & {"\ql", "\qr", "\qc", "\qj"}(CInt(p.Alignment)))
                If p.Runs.Count = 0 Then sb.Append("\plain\f0\fs" & CInt(TextRun.DefaultFontSize * 2) & " ")
                For Each r In p.Runs
                    sb.Append("\plain\f" & fontNames.IndexOf(r.FontName) & "\fs" & CInt(Math.Round(r.FontSize * 2)))
                    If r.Bold Then sb.Append("\b")
                    If r.Italic Then sb.Append("\i")
                    If r.Underline Then sb.Append("\ul")
                    If r.Strike Then sb.Append("\strike")
                    If Not r.ForeColor.IsEmpty Then sb.Append("\cf" & (colors.IndexOf(r.ForeColor.ToArgb()) + 1))
                    sb.Append(" " & Escape(r.Text))
                Next
                If index < paragraphs.Count - 1 Then sb.Append("\par" & vbCrLf)
            Next
            sb.Append("}")
            Return sb.ToString()
        End Function

        Private Function Escape(ByVal text As String) As String
            Dim sb As New System.Text.StringBuilder()
            For Each ch As Char In text
                Select Case ch
                    Case "\"c, "{"c, "}"c : sb.Append("\" & ch)
                    Case ControlChars.Tab : sb.Append("\tab ")
                    Case ControlChars.Lf : sb.Append("\par ")
                    Case ControlChars.Cr
                    Case Else
                        If AscW(ch) > 127 Then
                            Dim code As Integer = AscW(ch)
                            sb.Append("\u" & If(code > 32767, code - 65536, code) & "?")
                        Else
                            sb.Append(ch)
                        End If
                End Select
            Next
            Return sb.ToString()
        End Function
    End Module

    Friend Module HtmlFormat

        ''' <summary>Writes each paragraph as a p element with its b, i and u runs.</summary>
        Friend Function Build(ByVal paragraphs As List(Of ParagraphModel)) As String
            Dim sb As New System.Text.StringBuilder("<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf & "<head><meta charset=""utf-8""><title></title></head>" & vbCrLf & "<body>" & vbCrLf)
            For Each p In paragraphs
                sb.Append("<p")
                If p.Alignment <> API.Native.ParagraphAlignment.Left Then sb.Append(" style=""text-align:" & {"left", "right", "center", "justify"}(CInt(p.Alignment)) & """")
                sb.Append(">")
                For Each r In p.Runs
                    Dim text As String = System.Net.WebUtility.HtmlEncode(r.Text).Replace(vbTab, "&#9;")
                    If r.Underline Then text = "<u>" & text & "</u>"
                    If r.Italic Then text = "<i>" & text & "</i>"
                    If r.Bold Then text = "<b>" & text & "</b>"
                    sb.Append(text)
                Next
                sb.Append("</p>" & vbCrLf)
            Next
            sb.Append("</body>" & vbCrLf & "</html>" & vbCrLf)
            Return sb.ToString()
        End Function

        ''' <summary>Reads the body of an HTML page: block elements and br start paragraphs, b/strong, i/em and u
        ''' mark runs, white space collapses as a browser shows it.</summary>
        Friend Function Parse(ByVal html As String) As List(Of ParagraphModel)
            Dim paragraphs As New List(Of ParagraphModel)
            Dim para As New ParagraphModel()
            Dim bold As Integer = 0, italic As Integer = 0, underline As Integer = 0
            Dim pendingSpace As Boolean = False
            Dim body As Integer = html.IndexOf("<body", StringComparison.OrdinalIgnoreCase)
            Dim i As Integer = If(body >= 0, html.IndexOf(">"c, body) + 1, 0)
            Dim blockOpen As Boolean = False
            Dim finish = Sub()
                             paragraphs.Add(para)
                             para = New ParagraphModel()
                             pendingSpace = False
                         End Sub
            While i < html.Length
                If html(i) = "<"c Then
                    If String.CompareOrdinal(html, i, "<!--", 0, 4) = 0 Then
                        Dim endComment As Integer = html.IndexOf("-->", i + 4, StringComparison.Ordinal)
                        i = If(endComment < 0, html.Length, endComment + 3)
                        Continue While
                    End If
                    Dim close As Integer = html.IndexOf(">"c, i)
                    If close < 0 Then Exit While
                    Dim tag As String = html.Substring(i + 1, close - i - 1).Trim()
                    i = close + 1
                    Dim ending As Boolean = tag.StartsWith("/")
                    Dim name As String = tag.TrimStart("/"c).Split({" "c, "/"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault()
                    If name Is Nothing Then Continue While
                    name = name.ToLowerInvariant()
                    Select Case name
                        ' Style sheets are skipped whole, and span, font, a, img and s tags match
                        ' no case. As a result, fonts, colours, links, images and strikeout are
                        ' lost, all of which the DevExpress HTML import applies.
                        Case "script", "style", "head", "title"
                            If Not ending Then
                                Dim endTag As Integer = html.IndexOf("</" & name, i, StringComparison.OrdinalIgnoreCase)
                                i = If(endTag < 0, html.Length, html.IndexOf(">"c, endTag) + 1)
                            End If
                        Case "b", "strong" : bold = Math.Max(0, bold + If(ending, -1, 1))
                        Case "i", "em" : italic = Math.Max(0, italic + If(ending, -1, 1))
                        Case "u" : underline = Math.Max(0, underline + If(ending, -1, 1))
                        Case "br" : finish()
                        Case "p", "div", "h1", "h2", "h3", "h4", "h5", "h6", "li", "tr", "blockquote", "pre", "table", "ul", "ol"
                            If ending Then
                                If blockOpen OrElse para.Runs.Count > 0 Then finish()
                                blockOpen = False
                            Else
                                If para.Runs.Count > 0 Then finish()
                                blockOpen = True
                                Dim lower As String = tag.ToLowerInvariant().Replace(" ", "")
                                If lower.Contains("text-align:center") OrElse lower.Contains("align=""center""") Then para.Alignment = API.Native.ParagraphAlignment.Center
                                If lower.Contains("text-align:right") OrElse lower.Contains("align=""right""") Then para.Alignment = API.Native.ParagraphAlignment.Right
                                If lower.Contains("text-align:justify") Then para.Alignment = API.Native.ParagraphAlignment.Justify
                            End If
                        ' Cells of a row run together in one paragraph, separated only by a space,
                        ' so the table structure is lost.
                        Case "td", "th" : If ending Then pendingSpace = True
                        Case "body", "html" : If ending Then Exit While
                    End Select
                Else
                    Dim nextTag As Integer = html.IndexOf("<"c, i)
                    If nextTag < 0 Then nextTag = html.Length
                    Dim raw As String = html.Substring(i, nextTag - i)
                    i = nextTag
                    Dim words As String = System.Text.RegularExpressions.Regex.Replace(raw, "[ \t\r\n]+", " ")
                    If words.StartsWith(" ") Then
                        pendingSpace = True
                        words = words.TrimStart()
                    End If
                    Dim trailing As Boolean = words.EndsWith(" ")
                    words = System.Net.WebUtility.HtmlDecode(words.TrimEnd())
                    If words.Length > 0 Then
                        If pendingSpace AndAlso para.Runs.Count > 0 Then words = " " & words
                        para.Append(words, New TextRun() With {.Bold = bold > 0, .Italic = italic > 0, .Underline = underline > 0})
                        pendingSpace = trailing
                    ElseIf trailing Then
                        pendingSpace = True
                    End If
                End If
            End While
            If para.Runs.Count > 0 OrElse paragraphs.Count = 0 Then paragraphs.Add(para)
            Return paragraphs
        End Function
    End Module

End Namespace
