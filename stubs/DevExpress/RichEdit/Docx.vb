' Stand-in for DevExpress XtraRichEdit: the OpenXml (.docx) format through the DocumentFormat.OpenXml package.
' Kept: paragraphs, their style names and alignment, runs with font, size, bold, italic, underline, strikeout, colour,
' tabs, and the paragraph and character styles with those properties.
Namespace DevExpress.XtraRichEdit

    Friend Module DocxFormat

        Private Function StyleIdOf(ByVal name As String, ByVal used As HashSet(Of String)) As String
            Dim id As String = New String(name.Where(AddressOf Char.IsLetterOrDigit).ToArray())
            If id.Length = 0 Then id = "Style"
            id = Char.ToUpperInvariant(id(0)) & id.Substring(1)
            Dim unique As String = id, k As Integer = 1
            While Not used.Add(unique)
                k += 1
                unique = id & k
            End While
            Return unique
        End Function

        Private Function JustificationOf(ByVal alignment As API.Native.ParagraphAlignment) As Wml.Justification
            Select Case alignment
                Case API.Native.ParagraphAlignment.Center : Return New Wml.Justification() With {.Val = Wml.JustificationValues.Center}
                Case API.Native.ParagraphAlignment.Right : Return New Wml.Justification() With {.Val = Wml.JustificationValues.Right}
                Case API.Native.ParagraphAlignment.Justify : Return New Wml.Justification() With {.Val = Wml.JustificationValues.Both}
                Case Else : Return New Wml.Justification() With {.Val = Wml.JustificationValues.Left}
            End Select
        End Function

        Private Function AlignmentOf(ByVal jc As Wml.Justification) As API.Native.ParagraphAlignment?
            If jc Is Nothing OrElse jc.Val Is Nothing Then Return Nothing
            Select Case jc.Val.InnerText
                Case "center" : Return API.Native.ParagraphAlignment.Center
                Case "right", "end" : Return API.Native.ParagraphAlignment.Right
                Case "both", "distribute" : Return API.Native.ParagraphAlignment.Justify
                Case Else : Return API.Native.ParagraphAlignment.Left
            End Select
        End Function

        ''' <summary>An on/off property: present alone for on, with val="false" for off.</summary>
        Private Function OnOff(ByVal element As Wml.OnOffType, ByVal value As Boolean) As Wml.OnOffType
            If Not value Then element.Val = Oxml.OnOffValue.FromBoolean(False)
            Return element
        End Function

        ''' <summary>Run properties in schema order; where a base is given, only what differs from it.</summary>
        Private Sub AddRunProperties(ByVal target As Oxml.OpenXmlCompositeElement, ByVal run As TextRun, ByVal base As TextRun)
            If base Is Nothing OrElse (run.FontName <> base.FontName AndAlso run.FontName <> base.GetFont().Name) Then
                target.Append(New Wml.RunFonts() With {.Ascii = run.FontName, .HighAnsi = run.FontName, .ComplexScript = run.FontName})
            End If
            If base Is Nothing OrElse run.Bold <> base.Bold Then target.Append(OnOff(New Wml.Bold(), run.Bold))
            If base Is Nothing OrElse run.Italic <> base.Italic Then target.Append(OnOff(New Wml.Italic(), run.Italic))
            If base Is Nothing OrElse run.Strike <> base.Strike Then target.Append(OnOff(New Wml.Strike(), run.Strike))
            If base Is Nothing OrElse run.ForeColor.ToArgb() <> base.ForeColor.ToArgb() Then
                target.Append(New Wml.Color() With {.Val = If(run.ForeColor.IsEmpty, "auto", run.ForeColor.R.ToString("X2") & run.ForeColor.G.ToString("X2") & run.ForeColor.B.ToString("X2"))})
            End If
            If base Is Nothing OrElse run.FontSize <> base.FontSize Then target.Append(New Wml.FontSize() With {.Val = CInt(Math.Round(run.FontSize * 2)).ToString()})
            If base Is Nothing OrElse run.Underline <> base.Underline Then
                target.Append(New Wml.Underline() With {.Val = If(run.Underline, Wml.UnderlineValues.Single, Wml.UnderlineValues.None)})
            End If
        End Sub

        ''' <summary>The properties a style sets itself, as run properties.</summary>
        Private Sub AddStyleRunProperties(ByVal target As Wml.StyleRunProperties, ByVal style As API.Native.CharacterPropertiesBase)
            If style.FontName IsNot Nothing Then target.Append(New Wml.RunFonts() With {.Ascii = style.FontName, .HighAnsi = style.FontName, .ComplexScript = style.FontName})
            If style.Bold.HasValue Then target.Append(OnOff(New Wml.Bold(), style.Bold.Value))
            If style.Italic.HasValue Then target.Append(OnOff(New Wml.Italic(), style.Italic.Value))
            If style.Strikeout.HasValue Then target.Append(OnOff(New Wml.Strike(), style.Strikeout.Value <> API.Native.StrikeoutType.None))
            If style.ForeColor.HasValue Then
                Dim c As Color = style.ForeColor.Value
                target.Append(New Wml.Color() With {.Val = If(c.IsEmpty, "auto", c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2"))})
            End If
            If style.FontSize.HasValue AndAlso style.FontSize.Value > 0 Then target.Append(New Wml.FontSize() With {.Val = CInt(Math.Round(style.FontSize.Value * 2)).ToString()})
            If style.Underline.HasValue Then
                target.Append(New Wml.Underline() With {.Val = If(style.Underline.Value = API.Native.UnderlineType.None, Wml.UnderlineValues.None, Wml.UnderlineValues.Single)})
            End If
        End Sub

        ''' <summary>
        ''' Only a styles part and the body are written: no section properties such as page size and
        ''' margins, and no headers, footers, tables or pictures. DevExpress writes all of these to
        ''' a .docx.
        ''' </summary>
        Friend Sub Save(ByVal fileName As String, ByVal paragraphs As List(Of ParagraphModel), ByVal document As API.Native.Document)
            Using package As Wpk.WordprocessingDocument = Wpk.WordprocessingDocument.Create(fileName, Oxml.WordprocessingDocumentType.Document)
                Dim main As Wpk.MainDocumentPart = package.AddMainDocumentPart()
                Dim used As New HashSet(Of String)
                Dim ids As New Dictionary(Of Object, String)
                For Each style In document.ParagraphStyles
                    ids(style) = StyleIdOf(style.Name, used)
                Next
                For Each style In document.CharacterStyles
                    ids(style) = StyleIdOf(style.Name, used)
                Next
                Dim styles As New Wml.Styles()
                For Each style In document.ParagraphStyles
                    Dim element As New Wml.Style() With {.Type = Wml.StyleValues.Paragraph, .StyleId = ids(style)}
                    If style.Name = "Normal" Then element.Default = Oxml.OnOffValue.FromBoolean(True)
                    element.Append(New Wml.StyleName() With {.Val = style.Name})
                    If style.Parent IsNot Nothing AndAlso ids.ContainsKey(style.Parent) Then element.Append(New Wml.BasedOn() With {.Val = ids(style.Parent)})
                    If style.NextStyle IsNot Nothing AndAlso ids.ContainsKey(style.NextStyle) Then element.Append(New Wml.NextParagraphStyle() With {.Val = ids(style.NextStyle)})
                    If style.LinkedStyle IsNot Nothing AndAlso ids.ContainsKey(style.LinkedStyle) Then element.Append(New Wml.LinkedStyle() With {.Val = ids(style.LinkedStyle)})
                    If style.Alignment.HasValue Then element.Append(New Wml.StyleParagraphProperties(JustificationOf(style.Alignment.Value)))
                    Dim runProperties As New Wml.StyleRunProperties()
                    AddStyleRunProperties(runProperties, style)
                    If runProperties.HasChildren Then element.Append(runProperties)
                    styles.Append(element)
                Next
                For Each style In document.CharacterStyles
                    Dim element As New Wml.Style() With {.Type = Wml.StyleValues.Character, .StyleId = ids(style)}
                    element.Append(New Wml.StyleName() With {.Val = style.Name})
                    If style.Parent IsNot Nothing AndAlso ids.ContainsKey(style.Parent) Then element.Append(New Wml.BasedOn() With {.Val = ids(style.Parent)})
                    If style.LinkedStyle IsNot Nothing AndAlso ids.ContainsKey(style.LinkedStyle) Then element.Append(New Wml.LinkedStyle() With {.Val = ids(style.LinkedStyle)})
                    Dim runProperties As New Wml.StyleRunProperties()
                    AddStyleRunProperties(runProperties, style)
                    If runProperties.HasChildren Then element.Append(runProperties)
                    styles.Append(element)
                Next
                Dim stylesPart As Wpk.StyleDefinitionsPart = main.AddNewPart(Of Wpk.StyleDefinitionsPart)()
                stylesPart.Styles = styles

                Dim body As New Wml.Body()
                For Each paragraphModel In paragraphs
                    Dim paragraph As New Wml.Paragraph()
                    Dim style As API.Native.ParagraphStyle = If(paragraphModel.StyleName Is Nothing, Nothing, document.ParagraphStyles(paragraphModel.StyleName))
                    Dim paragraphProperties As New Wml.ParagraphProperties()
                    If style IsNot Nothing AndAlso style.Name <> "Normal" Then paragraphProperties.Append(New Wml.ParagraphStyleId() With {.Val = ids(style)})
                    If paragraphModel.Alignment <> If(style Is Nothing, API.Native.ParagraphAlignment.Left, style.EffectiveAlignment) Then paragraphProperties.Append(JustificationOf(paragraphModel.Alignment))
                    If paragraphProperties.HasChildren Then paragraph.Append(paragraphProperties)
                    Dim base As TextRun = If(style, document.ParagraphStyles("Normal"))?.ToRun()
                    For Each run In paragraphModel.Runs
                        Dim element As New Wml.Run()
                        Dim runProperties As New Wml.RunProperties()
                        AddRunProperties(runProperties, run, base)
                        If runProperties.HasChildren Then element.Append(runProperties)
                        Dim parts As String() = run.Text.Split(ControlChars.Tab)
                        For k As Integer = 0 To parts.Length - 1
                            If k > 0 Then element.Append(New Wml.TabChar())
                            If parts(k).Length > 0 Then element.Append(New Wml.Text(parts(k)) With {.Space = Oxml.SpaceProcessingModeValues.Preserve})
                        Next
                        paragraph.Append(element)
                    Next
                    body.Append(paragraph)
                Next
                main.Document = New Wml.Document(body)
                main.Document.Save()
            End Using
        End Sub

        Private Function IsOn(ByVal element As Wml.OnOffType) As Boolean
            Return element.Val Is Nothing OrElse element.Val.Value
        End Function

        ''' <summary>Copies the run properties present in an element (rPr, style rPr or default rPr) onto a run.</summary>
        Private Sub ReadRunProperties(ByVal element As Oxml.OpenXmlElement, ByVal run As TextRun)
            If element Is Nothing Then Return
            Dim fonts As Wml.RunFonts = element.GetFirstChild(Of Wml.RunFonts)()
            If fonts IsNot Nothing Then
                Dim name As String = If(fonts.Ascii?.Value, fonts.HighAnsi?.Value)
                If Not String.IsNullOrEmpty(name) Then run.FontName = name
            End If
            Dim bold As Wml.Bold = element.GetFirstChild(Of Wml.Bold)()
            If bold IsNot Nothing Then run.Bold = IsOn(bold)
            Dim italic As Wml.Italic = element.GetFirstChild(Of Wml.Italic)()
            If italic IsNot Nothing Then run.Italic = IsOn(italic)
            Dim strike As Wml.Strike = element.GetFirstChild(Of Wml.Strike)()
            If strike IsNot Nothing Then run.Strike = IsOn(strike)
            Dim underline As Wml.Underline = element.GetFirstChild(Of Wml.Underline)()
            If underline IsNot Nothing Then run.Underline = underline.Val Is Nothing OrElse underline.Val.InnerText <> "none"
            Dim size As Wml.FontSize = element.GetFirstChild(Of Wml.FontSize)()
            Dim halfPoints As Integer
            If size IsNot Nothing AndAlso size.Val IsNot Nothing AndAlso Integer.TryParse(size.Val.Value, halfPoints) AndAlso halfPoints > 0 Then run.FontSize = halfPoints / 2.0F
            Dim color As Wml.Color = element.GetFirstChild(Of Wml.Color)()
            If color IsNot Nothing AndAlso color.Val IsNot Nothing Then
                Dim argb As Integer
                If color.Val.Value <> "auto" AndAlso Integer.TryParse(color.Val.Value, Globalization.NumberStyles.HexNumber, Nothing, argb) Then
                    run.ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(argb))
                    If run.ForeColor.ToArgb() = System.Drawing.Color.Black.ToArgb() Then run.ForeColor = System.Drawing.Color.Empty
                Else
                    run.ForeColor = System.Drawing.Color.Empty
                End If
            End If
        End Sub

        ''' <summary>Sets on a style the run properties its definition gives.</summary>
        Private Sub ReadStyleRunProperties(ByVal element As Oxml.OpenXmlElement, ByVal style As API.Native.CharacterPropertiesBase)
            If element Is Nothing Then Return
            Dim unset As New TextRun() With {.FontName = Nothing, .FontSize = -1, .ForeColor = System.Drawing.Color.Transparent}
            Dim run As TextRun = unset.Clone()
            ReadRunProperties(element, run)
            If run.FontName IsNot Nothing Then style.FontName = run.FontName
            If run.FontSize > 0 Then style.FontSize = run.FontSize
            If run.ForeColor <> System.Drawing.Color.Transparent Then style.ForeColor = run.ForeColor
            If element.GetFirstChild(Of Wml.Bold)() IsNot Nothing Then style.Bold = run.Bold
            If element.GetFirstChild(Of Wml.Italic)() IsNot Nothing Then style.Italic = run.Italic
            If element.GetFirstChild(Of Wml.Strike)() IsNot Nothing Then style.Strikeout = If(run.Strike, API.Native.StrikeoutType.Single, API.Native.StrikeoutType.None)
            If element.GetFirstChild(Of Wml.Underline)() IsNot Nothing Then style.Underline = If(run.Underline, API.Native.UnderlineType.Single, API.Native.UnderlineType.None)
        End Sub

        ''' <summary>Applies to a run the properties that a character style (or its parents) sets.</summary>
        Private Sub ApplyCharacterStyle(ByVal style As API.Native.CharacterStyle, ByVal run As TextRun)
            If style Is Nothing Then Return
            If style.Effective("FontName") IsNot Nothing Then run.FontName = CStr(style.Effective("FontName"))
            If style.Effective("FontSize") IsNot Nothing Then run.FontSize = CSng(style.Effective("FontSize"))
            If style.Effective("Bold") IsNot Nothing Then run.Bold = CBool(style.Effective("Bold"))
            If style.Effective("Italic") IsNot Nothing Then run.Italic = CBool(style.Effective("Italic"))
            If style.Effective("Underline") IsNot Nothing Then run.Underline = CType(style.Effective("Underline"), API.Native.UnderlineType) <> API.Native.UnderlineType.None
            If style.Effective("Strikeout") IsNot Nothing Then run.Strike = CType(style.Effective("Strikeout"), API.Native.StrikeoutType) <> API.Native.StrikeoutType.None
            If style.Effective("ForeColor") IsNot Nothing Then run.ForeColor = CType(style.Effective("ForeColor"), Color)
        End Sub

        ''' <summary>Reads the styles into the document's collections and the body into paragraphs.</summary>
        Friend Function Load(ByVal fileName As String, ByVal document As API.Native.Document) As List(Of ParagraphModel)
            Dim models As New List(Of ParagraphModel)
            Using package As Wpk.WordprocessingDocument = Wpk.WordprocessingDocument.Open(fileName, False)
                Dim main As Wpk.MainDocumentPart = package.MainDocumentPart
                Dim paragraphStyles As New Dictionary(Of String, API.Native.ParagraphStyle)(StringComparer.OrdinalIgnoreCase)
                Dim characterStyles As New Dictionary(Of String, API.Native.CharacterStyle)(StringComparer.OrdinalIgnoreCase)
                Dim styles As Wml.Styles = main.StyleDefinitionsPart?.Styles
                If styles IsNot Nothing Then
                    ' The document defaults are folded into the Normal style here. DevExpress
                    ' keeps them apart as the document's default character properties.
                    Dim defaults As Oxml.OpenXmlElement = styles.DocDefaults?.RunPropertiesDefault?.RunPropertiesBaseStyle
                    Dim definitions As List(Of Wml.Style) = styles.Elements(Of Wml.Style)().Where(Function(s) s.StyleId IsNot Nothing).ToList()
                    For Each definition In definitions
                        Dim name As String = If(definition.StyleName?.Val?.Value, definition.StyleId.Value)
                        Dim kind As String = If(definition.Type Is Nothing, "paragraph", definition.Type.InnerText)
                        ' Only paragraph and character style definitions are taken, and table and
                        ' numbering styles are skipped. DevExpress also loads table styles into
                        ' their own collection.
                        If kind = "paragraph" Then
                            Dim style As API.Native.ParagraphStyle = If(document.ParagraphStyles(name), document.ParagraphStyles.CreateNew())
                            style.Name = name
                            If name = "Normal" AndAlso defaults IsNot Nothing Then ReadStyleRunProperties(defaults, style)
                            ReadStyleRunProperties(definition.StyleRunProperties, style)
                            Dim alignment As API.Native.ParagraphAlignment? = AlignmentOf(definition.StyleParagraphProperties?.GetFirstChild(Of Wml.Justification)())
                            If alignment.HasValue Then style.Alignment = alignment
                            document.ParagraphStyles.Add(style)
                            paragraphStyles(definition.StyleId.Value) = style
                        ElseIf kind = "character" Then
                            Dim style As API.Native.CharacterStyle = If(document.CharacterStyles(name), document.CharacterStyles.CreateNew())
                            style.Name = name
                            ReadStyleRunProperties(definition.StyleRunProperties, style)
                            document.CharacterStyles.Add(style)
                            characterStyles(definition.StyleId.Value) = style
                        End If
                    Next
                    For Each definition In definitions
                        Dim basedOn As String = definition.BasedOn?.Val?.Value
                        Dim following As String = definition.NextParagraphStyle?.Val?.Value
                        Dim linked As String = definition.LinkedStyle?.Val?.Value
                        If paragraphStyles.ContainsKey(definition.StyleId.Value) Then
                            Dim style As API.Native.ParagraphStyle = paragraphStyles(definition.StyleId.Value)
                            If basedOn IsNot Nothing AndAlso paragraphStyles.ContainsKey(basedOn) Then style.Parent = paragraphStyles(basedOn)
                            If following IsNot Nothing AndAlso paragraphStyles.ContainsKey(following) Then style.NextStyle = paragraphStyles(following)
                            If linked IsNot Nothing AndAlso characterStyles.ContainsKey(linked) Then style.LinkedStyle = characterStyles(linked)
                        ElseIf characterStyles.ContainsKey(definition.StyleId.Value) Then
                            Dim style As API.Native.CharacterStyle = characterStyles(definition.StyleId.Value)
                            If basedOn IsNot Nothing AndAlso characterStyles.ContainsKey(basedOn) Then style.Parent = characterStyles(basedOn)
                            If linked IsNot Nothing AndAlso paragraphStyles.ContainsKey(linked) Then style.LinkedStyle = paragraphStyles(linked)
                        End If
                    Next
                End If

                Dim normal As API.Native.ParagraphStyle = document.ParagraphStyles("Normal")
                Dim body As Wml.Body = main.Document?.Body
                If body IsNot Nothing Then
                    ' Every paragraph under the body is taken in order, including those inside
                    ' table cells, so a table comes back as a flat list of paragraphs. DevExpress
                    ' keeps the table.
                    For Each paragraph In body.Descendants(Of Wml.Paragraph)().ToList()
                        Dim paragraphModel As New ParagraphModel()
                        Dim styleId As String = paragraph.ParagraphProperties?.ParagraphStyleId?.Val?.Value
                        Dim style As API.Native.ParagraphStyle = normal
                        If styleId IsNot Nothing AndAlso paragraphStyles.ContainsKey(styleId) Then style = paragraphStyles(styleId)
                        paragraphModel.StyleName = style?.Name
                        paragraphModel.Alignment = If(AlignmentOf(paragraph.ParagraphProperties?.Justification), If(style Is Nothing, API.Native.ParagraphAlignment.Left, style.EffectiveAlignment))
                        models.Add(paragraphModel)
                        Dim base As TextRun = If(style Is Nothing, New TextRun(), style.ToRun())
                        ' Runs inside hyperlinks and fields are read as plain text showing only
                        ' their displayed result. Field codes, drawings and footnote references
                        ' have no case below and are lost, while DevExpress keeps hyperlinks,
                        ' fields and inline pictures.
                        For Each run In paragraph.Descendants(Of Wml.Run)().Where(Function(r) r.Ancestors(Of Wml.Paragraph)().FirstOrDefault() Is paragraph)
                            Dim format As TextRun = base.Clone()
                            Dim runStyle As String = run.RunProperties?.RunStyle?.Val?.Value
                            If runStyle IsNot Nothing AndAlso characterStyles.ContainsKey(runStyle) Then ApplyCharacterStyle(characterStyles(runStyle), format)
                            ReadRunProperties(run.RunProperties, format)
                            For Each child In run.ChildElements
                                If TypeOf child Is Wml.Text Then
                                    paragraphModel.Append(child.InnerText, format)
                                ElseIf TypeOf child Is Wml.TabChar Then
                                    paragraphModel.Append(vbTab, format)
                                ElseIf TypeOf child Is Wml.NoBreakHyphen Then
                                    paragraphModel.Append("-", format)
                                ElseIf TypeOf child Is Wml.Break OrElse TypeOf child Is Wml.CarriageReturn Then
                                    paragraphModel = New ParagraphModel() With {.StyleName = paragraphModel.StyleName, .Alignment = paragraphModel.Alignment}
                                    models.Add(paragraphModel)
                                End If
                            Next
                        Next
                    Next
                End If
            End Using
            If models.Count = 0 Then models.Add(New ParagraphModel() With {.StyleName = "Normal"})
            Return models
        End Function
    End Module

End Namespace
