''' <summary>
''' Shows a preview dialog that restyles a template document in a rich edit control, using the
''' tab-separated style tables held on FormLaunch, and hands the user's choices back through its
''' Friend fields. When the form is shown, the Init methods give each control its starting value
''' while the initialing flag stops the change handlers from rebuilding anything. A single
''' UpdateStyleSet call then applies the selected style set. After that, every change to the style
''' set, font set or custom fonts runs UpdateStyleSet again, which reads the chosen column of
''' StylesData and creates or edits paragraph and character styles in the loaded document. OK and
''' Cancel set CancelOK before closing, and UseAsDefault follows the make-default check box.
''' </summary>
Public Class FormStyleSets
    ''' <summary>
    ''' Stays True while Shown sets up the controls. UpdateStyleSet returns at once while it is
    ''' True, so the change events raised by setting each control's starting value cannot rebuild
    ''' the styles from half-set selections.
    ''' </summary>
    Private initialing As Boolean = True
    ''' <summary>
    ''' Only the OK button sets this to True. Cancel and every Shown set it to False, so closing the
    ''' window any other way also leaves it False.
    ''' </summary>
    Friend CancelOK As Boolean = False
    ''' <summary>
    ''' Holds the StylesData column number that was read, which is the style-set combo index plus
    ''' two, not the index itself. Index 1 gives column 3.
    ''' </summary>
    Friend SelectedStyle As Integer
    ''' <summary>
    ''' This field and the next hold the body and title fonts actually applied by the last
    ''' UpdateStyleSet, after the Cambria/Calibri fallback.
    ''' </summary>
    Friend SelectedBodyFont As String
    Friend SelectedTitleFont As String
    ''' <summary>
    ''' Mirrors CheckEditMakeDefault. It is cleared on each Shown and kept in step by that box's
    ''' CheckedChanged handler.
    ''' </summary>
    Friend UseAsDefault As Boolean = False

    Private Sub FormStyleSets_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        'Setup form/controls for default display

        initialing = True

        ' Each Init call sets a control value whose change event calls UpdateStyleSet, and each of
        ' those calls returns early because initialing is already True.
        InitStyleList()
        InitFontStylesList()
        InitCustomFonts()
        InitUseAsDefault()

        ' The document is loaded after the selections are set but before initialing is cleared, so
        ' the final UpdateStyleSet has the template's styles to look up and edit.
        InitRichEditControl()

        ' Checking this raises CheckedChanged, which is also ignored here. The preview therefore
        ' starts from the font-set combo rather than the custom font boxes.
        CheckEditUseFontSet.Checked = True
        CancelOK = False

        initialing = False
        ' This is the one real rebuild at start-up, run only once every control holds its starting
        ' value.
        UpdateStyleSet()
    End Sub

    ''' <summary>
    ''' UpdateStyleSet finds this document's styles by name and edits them in place, so the preview
    ''' shows the template's own styles as changed by the table.
    ''' </summary>
    Private Sub InitRichEditControl()
        'Load the Styles template in the rich edit control

        Dim stylesdoc As String = My.Application.Info.DirectoryPath & "\Style Sets.docx"

        ' The template path is built from the application's directory, so Style Sets.docx has to
        ' sit beside the executable.
        RichEditControl.LoadDocument(stylesdoc)
    End Sub

    ''' <summary>
    ''' Index 1 makes UpdateStyleSet read column 3 of StylesData.
    ''' </summary>
    Private Sub InitStyleList()
        'Set the default list selection to Word 2010

        ComboBoxStyleSet.SelectedIndex = 1
    End Sub

    Private Sub InitFontStylesList()
        'Set the default selection to what it should be

        ComboBoxFontSet.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' These are the same names UpdateStyleSet falls back to when the title font comes out empty.
    ''' </summary>
    Private Sub InitCustomFonts()
        FontEditTitle.SelectedItem = "Cambria"
        FontEditBody.SelectedItem = "Calibri"
    End Sub

    Private Sub InitUseAsDefault()
        ' The field is cleared along with the box, so it does not depend on the box's change event
        ' having run.
        CheckEditMakeDefault.Checked = False
        UseAsDefault = False
    End Sub

    ''' <summary>
    ''' Builds two parallel lists from StylesData with one entry per line: synonyms holds column 1,
    ''' the line's label, and showtypes holds the chosen style set's column. It then works out the
    ''' title and body fonts and walks showtypes as a run of fixed-length records, each of which
    ''' creates or edits one style. All of this runs inside BeginUpdate/EndUpdate so the control
    ''' redraws once. Calling it again edits the same styles rather than adding duplicates, because
    ''' each style is first looked up by name.
    ''' </summary>
    Private Sub UpdateStyleSet()
        'Update the style set being displayed in the Rich Edit Control based
        'on the current selections in the dialog

        'do not update if initialing 
        If initialing = True Then
            Exit Sub
        End If

        'Set defaults
        Dim BodyFont As String
        Dim TitleFont As String
        BodyFont = ""
        TitleFont = ""
        Dim s As Object

        Dim useddl As Boolean
        Dim styleName As String
        Dim baseStyle As String
        Dim synonyms As System.Collections.ArrayList = New ArrayList
        Dim showtypes As System.Collections.ArrayList = New ArrayList
        ' Column 1 holds the line labels, so combo index n reads column n + 2; for example, index
        ' 0 reads column 2.
        Dim index As Integer = ComboBoxStyleSet.SelectedIndex + 2 'get the proper column number
        SelectedStyle = ComboBoxStyleSet.SelectedIndex + 2
        synonyms.Clear()
        showtypes.Clear()

        'Get the main style list; we'll need that so we can get the synonyms
        Dim row As String()
        Dim factor As Single

        ' Every StylesData line needs at least index + 1 tab-separated cells, or row(index) is out
        ' of range. Because both lists are filled in the same pass, synonyms(i) and showtypes(i)
        ' always describe the same line.
        For Each s In My.Forms.FormLaunch.StylesData
            row = s.Split(ControlChars.Tab)
            synonyms.Add(Trim(row(1)))
            showtypes.Add(Trim(row(index)))
        Next

        'Update the RichEditControl to show the changes we make named in the list
        RichEditControl.Document.BeginUpdate()

        ' First thing we need to do is set the title and body fonts
        ' after that we can setup the styles
        If CheckEditUseFontSet.Checked = True Then
            ' FontStylesData is indexed by the font-set combo position. Cell 1 is the title font
            ' and cell 2 the body font, and both are trimmed.
            Dim fonts() As String =
                Split(My.Forms.FormLaunch.FontStylesData(ComboBoxFontSet.SelectedIndex), vbTab)
            TitleFont = Trim(fonts(1)).ToString
            BodyFont = Trim(fonts(2)).ToString

            'update the sample text on the dialog
            LabelTitleFont.Text = TitleFont
            LabelBodyFont.Text = BodyFont
        Else
            ' With the font set switched off, the custom font boxes supply both fonts, and the
            ' sample labels keep whatever text they last showed.
            TitleFont = FontEditTitle.EditValue.ToString
            BodyFont = FontEditBody.EditValue.ToString
        End If

        ' An empty title font replaces both fonts, so a font set with an empty title cell shows
        ' Cambria and Calibri even if its body cell names a font.
        If TitleFont = "" Then
            TitleFont = "Cambria"
            BodyFont = "Calibri"
        End If

        ' The fonts are stored after the fallback, so other forms read the fonts that were
        ' actually applied.
        SelectedTitleFont = TitleFont
        SelectedBodyFont = BodyFont

        'Increase spacing for Latin heavy fonts
        factor = CType(showtypes(25).ToString, Single)

        ' Read through the whole sub-list until we get to the first Type; that'll be the paragraph style
        ' Then read in one chunk (e.g. one paragraph/character style)
        ' the list only goes until the next paragraph
        index = 0

        ' Entry 0 is never treated as a record. The loop's first increment moves to entry 1, which
        ' must be the first record's type line, because any line that is not Type/Paragraph is
        ' read as a character record.
        styleName = showtypes(index).ToString

        ' Each pass starts on a type line and leaves index on that record's last line, so the next
        ' increment lands on the following record. A paragraph record that starts at line i reads
        ' lines i+1 to i+27 and ends on the unread line i+28, so the next record starts at i+29. A
        ' character record at line j ends on the unread line j+13, so the next starts at j+14. The
        ' loop stops once index reaches Count - 1, so a record of the wrong length shifts every
        ' record after it.
        Do
            index = index + 1

            'If found a style line
            If synonyms(index) = "Type" And showtypes(index) = "Paragraph" Then
                index = index + 1
                styleName = showtypes(index).ToString
                ' baseStyle is read ahead from line i+3, the linked-style line, because the
                ' character style has to exist before LinkedStyle can point to it.
                baseStyle = showtypes(index + 2).ToString
                useddl = False

                ' Both lookups go by name, and the checks below treat a result of Nothing as not
                ' found.
                Dim myPsi As DevExpress.XtraRichEdit.API.Native.ParagraphStyle = _
                RichEditControl.Document.ParagraphStyles.Item(styleName)
                Dim myCsi As DevExpress.XtraRichEdit.API.Native.CharacterStyle = _
                RichEditControl.Document.CharacterStyles.Item(baseStyle)

                ' A new style is created and filled in here, but it is only added to
                ' ParagraphStyles at the end of the record, when useddl is True.
                If myPsi Is Nothing Then
                    myPsi = RichEditControl.Document.ParagraphStyles.CreateNew()
                    ' This style does not exist yet so we need to add it to the Styles
                    useddl = True
                End If

                myPsi.Name = styleName

                If baseStyle <> "" And baseStyle <> "Nothing" And myCsi Is Nothing Then
                    ' A non-empty linked-style cell creates and adds a new character style with
                    ' that name when the lookup above found none.
                    myCsi = RichEditControl.Document.CharacterStyles.CreateNew()
                    myCsi.Name = baseStyle
                    ' add it to the character styles collection
                    RichEditControl.Document.CharacterStyles.Add(myCsi)
                End If

                ' Line i+2 names the parent style, which is looked up by name. A blank or Nothing
                ' cell leaves the current parent as it is.
                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    myPsi.Parent = RichEditControl.Document.ParagraphStyles.Item(showtypes(index).ToString)
                End If

                ' This is the same row as baseStyle, so LinkedStyle is set only when the character
                ' style was found or created above.
                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    myPsi.LinkedStyle = myCsi
                End If

                index = index + 1
                ' Line i+4 names the next style, looked up the same way as the parent.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    myPsi.NextStyle = RichEditControl.Document.ParagraphStyles.Item(showtypes(index).ToString)
                End If

                index = index + 1
                ' An unknown alignment word leaves the alignment unchanged, while a blank or
                ' Nothing cell resets it to Left. Words are matched without regard to case through
                ' LCase.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "left"
                            myPsi.Alignment = DevExpress.XtraRichEdit.API.Native.ParagraphAlignment.Left
                        Case "right"
                            myPsi.Alignment = DevExpress.XtraRichEdit.API.Native.ParagraphAlignment.Right
                        Case "center"
                            myPsi.Alignment = DevExpress.XtraRichEdit.API.Native.ParagraphAlignment.Center
                        Case "justify"
                            myPsi.Alignment = DevExpress.XtraRichEdit.API.Native.ParagraphAlignment.Justify
                    End Select
                Else
                    myPsi.Alignment = DevExpress.XtraRichEdit.API.Native.ParagraphAlignment.Left
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    ' Indents and line spacing are assigned as read, with no unit conversion, and
                    ' a blank cell resets them to zero.
                    myPsi.FirstLineIndent = CType(showtypes(index), Single)
                Else
                    myPsi.FirstLineIndent = 0
                End If

                index = index + 1
                ' A blank cell resets the indent type to None, and an unknown word leaves it
                ' unchanged.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "none"
                            myPsi.FirstLineIndentType = DevExpress.XtraRichEdit.API.Native.ParagraphFirstLineIndent.None
                        Case "hanging"
                            myPsi.FirstLineIndentType = DevExpress.XtraRichEdit.API.Native.ParagraphFirstLineIndent.Hanging
                        Case "indented"
                            myPsi.FirstLineIndentType = DevExpress.XtraRichEdit.API.Native.ParagraphFirstLineIndent.Indented
                    End Select
                Else
                    myPsi.FirstLineIndentType = DevExpress.XtraRichEdit.API.Native.ParagraphFirstLineIndent.None
                End If

                index = index + 1
                ' KeepLinesTogether follows the same true/false rule as the other flags, and a
                ' blank cell resets it to False.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "true"
                            myPsi.KeepLinesTogether = True
                        Case "false"
                            myPsi.KeepLinesTogether = False
                    End Select
                Else
                    myPsi.KeepLinesTogether = False
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    myPsi.LeftIndent = CType(showtypes(index), Single)
                Else
                    myPsi.LeftIndent = 0
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    myPsi.LineSpacing = CType(showtypes(index), Single)
                Else
                    myPsi.LineSpacing = 0
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    myPsi.LineSpacingMultiplier = CType(showtypes(index), Single)
                Else
                    myPsi.LineSpacingMultiplier = 0
                End If

                index = index + 1
                ' A blank cell resets the spacing type to Single, and an unknown word leaves it
                ' unchanged.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "atleast"
                            myPsi.LineSpacingType = DevExpress.XtraRichEdit.API.Native.ParagraphLineSpacing.AtLeast
                        Case "double"
                            myPsi.LineSpacingType = DevExpress.XtraRichEdit.API.Native.ParagraphLineSpacing.Double
                        Case "exactly"
                            myPsi.LineSpacingType = DevExpress.XtraRichEdit.API.Native.ParagraphLineSpacing.Exactly
                        Case "multiple"
                            myPsi.LineSpacingType = DevExpress.XtraRichEdit.API.Native.ParagraphLineSpacing.Multiple
                        Case "sesquialteral"
                            myPsi.LineSpacingType = DevExpress.XtraRichEdit.API.Native.ParagraphLineSpacing.Sesquialteral
                        Case "single"
                            myPsi.LineSpacingType = DevExpress.XtraRichEdit.API.Native.ParagraphLineSpacing.Single
                    End Select
                Else
                    myPsi.LineSpacingType = DevExpress.XtraRichEdit.API.Native.ParagraphLineSpacing.Single
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    ' The cell text is converted implicitly to the integer list index.
                    myPsi.NumberingListIndex = showtypes(index)
                End If

                index = index + 1
                ' Unlike most lines, a blank numbering, outline-level or page-break cell leaves an
                ' existing style's value untouched instead of resetting it.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    myPsi.OutlineLevel = CInt(showtypes(index))
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "true"
                            myPsi.PageBreakBefore = True
                        Case "false"
                            myPsi.PageBreakBefore = False
                    End Select
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    myPsi.RightIndent = CType(showtypes(index), Single)
                Else
                    myPsi.RightIndent = 0
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    ' Spacing after and before are given in points and converted to document units
                    ' through PointsToDocumentsF. A blank cell sets zero.
                    myPsi.SpacingAfter = DevExpress.Office.Utils.Units.PointsToDocumentsF(CType(showtypes(index), Single))
                Else
                    myPsi.SpacingAfter = 0
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    myPsi.SpacingBefore = DevExpress.Office.Utils.Units.PointsToDocumentsF(CType(showtypes(index), Single))
                Else
                    myPsi.SpacingBefore = 0
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "true"
                            myPsi.ContextualSpacing = True
                        Case "false"
                            myPsi.ContextualSpacing = False
                    End Select
                Else
                    myPsi.ContextualSpacing = False
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "true"
                            myPsi.AllCaps = True
                        Case "false"
                            myPsi.AllCaps = False
                    End Select
                Else
                    myPsi.AllCaps = False
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "true"
                            myPsi.Bold = True
                        Case "false"
                            myPsi.Bold = False
                    End Select
                Else
                    myPsi.Bold = False
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "true"
                            myPsi.Italic = True
                        Case "false"
                            myPsi.Italic = False
                    End Select
                Else
                    myPsi.Italic = False
                End If

                index = index + 1
                ' Body and Head are placeholders for the resolved body and title fonts, so
                ' switching the font set changes every style that uses them. Any other text is
                ' taken as a font name.
                If showtypes(index) <> "" Then
                    If showtypes(index) = "Body" Then
                        myPsi.FontName = BodyFont
                    ElseIf showtypes(index) = "Head" Then
                        myPsi.FontName = TitleFont
                    Else
                        myPsi.FontName = showtypes(index).ToString
                    End If
                End If

                index = index + 1
                ' An empty size cell leaves the style's size unchanged, and any other text must
                ' convert to Single.
                If showtypes(index) = "" Then
                Else
                    myPsi.FontSize = CType(showtypes(index), Single)
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    ' Colour cells use System.Drawing.Color's text form, for example Color [A=255,
                    ' R=79, G=129, B=189]. Splitting on A= and then on a comma gives 255, R= gives
                    ' 79 and G= gives 129, and B= split on the closing bracket gives 189. Each
                    ' part is converted implicitly to Integer. A cell with no A= part, such as a
                    ' named colour, leaves vArray(1) out of range.
                    If showtypes(index) = "Color [Empty]" Then
                        myPsi.ForeColor = Drawing.Color.Empty
                    Else
                        Dim vArray As String()
                        Dim va1 As String()
                        Dim va2 As String()
                        Dim va3 As String()
                        Dim vR As Integer
                        Dim vG As Integer
                        Dim vB As Integer
                        Dim vA As Integer

                        vArray = Split(showtypes(index), "A=")
                        va1 = Split(vArray(1), ",")
                        vA = va1(0)

                        vArray = Split(showtypes(index), "R=")
                        va2 = Split(vArray(1), ",")
                        vR = va2(0)

                        vArray = Split(showtypes(index), "G=")
                        va2 = Split(vArray(1), ",")
                        vG = va2(0)

                        vArray = Split(showtypes(index), "B=")
                        va3 = Split(vArray(1), "]")
                        vB = va3(0)

                        myPsi.ForeColor = Drawing.Color.FromArgb(vA, vR, vG, vB)
                    End If

                End If

                index = index + 1
                ' Only none and single are recognised. Any other word, or a blank cell, leaves the
                ' underline unchanged.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "none"
                            myPsi.Underline = DevExpress.XtraRichEdit.API.Native.UnderlineType.None
                        Case "single"
                            myPsi.Underline = DevExpress.XtraRichEdit.API.Native.UnderlineType.Single
                    End Select
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    ' Parsed in the same A/R/G/B text format as the fore colour above.
                    If showtypes(index) = "Color [Empty]" Then
                        myPsi.UnderlineColor = Drawing.Color.Empty
                    Else
                        Dim vArray As String()
                        Dim va1 As String()
                        Dim va2 As String()
                        Dim va3 As String()
                        Dim vR As Integer
                        Dim vG As Integer
                        Dim vB As Integer
                        Dim vA As Integer

                        vArray = Split(showtypes(index), "A=")
                        va1 = Split(vArray(1), ",")
                        vA = va1(0)

                        vArray = Split(showtypes(index), "R=")
                        va2 = Split(vArray(1), ",")
                        vR = va2(0)

                        vArray = Split(showtypes(index), "G=")
                        va2 = Split(vArray(1), ",")
                        vG = va2(0)

                        vArray = Split(showtypes(index), "B=")
                        va3 = Split(vArray(1), "]")
                        vB = va3(0)

                        myPsi.UnderlineColor = Drawing.Color.FromArgb(vA, vR, vG, vB)
                    End If
                End If

                ' This paragraph style has had all of its properties set now
                ' so we need to add it to the Styles collection
                index = index + 1
                ' Styles that already existed were edited in place, so only the ones created above
                ' are added, and only after all their properties are set. The increment just
                ' before this moves index onto the record's unread last line.
                If useddl = True Then
                    RichEditControl.Document.ParagraphStyles.Add(myPsi)
                End If
            Else
                'if found a character style line
                index = index + 1
                ' Reached for every type line that is not Type/Paragraph. The record's lines then
                ' follow in a shorter order that differs from the paragraph layout.
                styleName = showtypes(index).ToString
                baseStyle = showtypes(index + 2).ToString
                useddl = False

                Dim myCsi As DevExpress.XtraRichEdit.API.Native.CharacterStyle = _
                RichEditControl.Document.CharacterStyles.Item(styleName)

                If myCsi Is Nothing Then
                    ' This style does not exist yet so we need to add it to the Styles
                    myCsi = RichEditControl.Document.CharacterStyles.CreateNew()
                    useddl = True
                End If

                myCsi.Name = showtypes(index).ToString
                index = index + 1
                ' A Nothing cell makes Default Paragraph Font the parent, and any other text is
                ' looked up as a style name.
                If showtypes(index) = "Nothing" Then
                    myCsi.Parent = RichEditControl.Document.CharacterStyles.Item("Default Paragraph Font")
                Else
                    myCsi.Parent = RichEditControl.Document.CharacterStyles.Item(showtypes(index).ToString)
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                End If

                index = index + 1
                ' The flags follow the paragraph rule: true and false are matched without regard
                ' to case, and a blank cell resets the flag to False.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "true"
                            myCsi.AllCaps = True
                        Case "false"
                            myCsi.AllCaps = False
                    End Select
                Else
                    myCsi.AllCaps = False
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "true"
                            myCsi.Bold = True
                        Case "false"
                            myCsi.Bold = False
                    End Select
                Else
                    myCsi.Bold = False
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "true"
                            myCsi.Italic = True
                        Case "false"
                            myCsi.Italic = False
                    End Select
                Else
                    myCsi.Italic = False
                End If

                index = index + 1
                ' The same Body/Head placeholder rule applies as for paragraph styles.
                If showtypes(index) <> "" Then
                    If showtypes(index) = "Body" Then
                        myCsi.FontName = BodyFont
                    ElseIf showtypes(index) = "Head" Then
                        myCsi.FontName = TitleFont
                    Else
                        myCsi.FontName = showtypes(index).ToString
                    End If

                End If

                index = index + 1
                ' As with paragraphs, an empty size cell keeps the current size.
                If showtypes(index) = "" Then
                Else
                    myCsi.FontSize = CType(showtypes(index), Single)
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    If showtypes(index) = "Color [Empty]" Then
                        myCsi.ForeColor = Drawing.Color.Empty
                    Else
                        Dim vArray As String()
                        Dim va1 As String()
                        Dim va2 As String()
                        Dim va3 As String()
                        Dim vR As Integer
                        Dim vG As Integer
                        Dim vB As Integer
                        Dim vA As Integer

                        vArray = Split(showtypes(index), "A=")
                        va1 = Split(vArray(1), ",")
                        vA = va1(0)

                        vArray = Split(showtypes(index), "R=")
                        va2 = Split(vArray(1), ",")
                        vR = va2(0)

                        vArray = Split(showtypes(index), "G=")
                        va2 = Split(vArray(1), ",")
                        vG = va2(0)

                        vArray = Split(showtypes(index), "B=")
                        va3 = Split(vArray(1), "]")
                        vB = va3(0)

                        myCsi.ForeColor = Drawing.Color.FromArgb(vA, vR, vG, vB)
                    End If
                End If

                index = index + 1
                ' The background colour is parsed like the fore colour, with Color [Empty]
                ' clearing it.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    If showtypes(index) = "Color [Empty]" Then
                        myCsi.BackColor = Drawing.Color.Empty
                    Else
                        Dim vArray As String()
                        Dim va1 As String()
                        Dim va2 As String()
                        Dim va3 As String()
                        Dim vR As Integer
                        Dim vG As Integer
                        Dim vB As Integer
                        Dim vA As Integer

                        vArray = Split(showtypes(index), "A=")
                        va1 = Split(vArray(1), ",")
                        vA = va1(0)

                        vArray = Split(showtypes(index), "R=")
                        va2 = Split(vArray(1), ",")
                        vR = va2(0)

                        vArray = Split(showtypes(index), "G=")
                        va2 = Split(vArray(1), ",")
                        vG = va2(0)

                        vArray = Split(showtypes(index), "B=")
                        va3 = Split(vArray(1), "]")
                        vB = va3(0)

                        myCsi.BackColor = Drawing.Color.FromArgb(vA, vR, vG, vB)
                    End If
                End If

                index = index + 1
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" Then
                    Select Case LCase(showtypes(index))
                        Case "none"
                            myCsi.Underline = DevExpress.XtraRichEdit.API.Native.UnderlineType.None
                        Case "single"
                            myCsi.Underline = DevExpress.XtraRichEdit.API.Native.UnderlineType.Single
                    End Select
                End If

                index = index + 1
                ' Here a Color [Empty] cell is skipped along with blank ones, so the underline
                ' colour keeps its current value instead of being cleared.
                If showtypes(index) <> "" And showtypes(index) <> "Nothing" And
                    showtypes(index) <> "Color [Empty]" Then
                    Dim vArray As String()
                    Dim va1 As String()
                    Dim va2 As String()
                    Dim va3 As String()
                    Dim vR As Integer
                    Dim vG As Integer
                    Dim vB As Integer
                    Dim vA As Integer

                    vArray = Split(showtypes(index), "A=")
                    va1 = Split(vArray(1), ",")
                    vA = va1(0)

                    vArray = Split(showtypes(index), "R=")
                    va2 = Split(vArray(1), ",")
                    vR = va2(0)

                    vArray = Split(showtypes(index), "G=")
                    va2 = Split(vArray(1), ",")
                    vG = va2(0)

                    vArray = Split(showtypes(index), "B=")
                    va3 = Split(vArray(1), "]")
                    vB = va3(0)

                    myCsi.UnderlineColor = Drawing.Color.FromArgb(vA, vR, vG, vB)
                End If

                ' This character style has had all of its properties set now
                ' so we need to add it to the Styles collection
                index = index + 1
                ' Only a newly created character style is added, after all its properties are set.
                If useddl = True Then
                    RichEditControl.Document.CharacterStyles.Add(myCsi)
                End If
            End If

        Loop Until index >= showtypes.Count - 1

        ' Closes the batch opened before the font step, so the control applies every style change
        ' at once.
        RichEditControl.Document.EndUpdate()

    End Sub

    ''' <summary>
    ''' This handler and the four below rebuild the preview from the current selections. While Shown
    ''' is running they return at once through initialing.
    ''' </summary>
    Private Sub CheckEditUseFontSet_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEditUseFontSet.CheckedChanged
        UpdateStyleSet()
    End Sub

    Private Sub FontEditTitle_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles FontEditTitle.SelectedIndexChanged
        UpdateStyleSet()
    End Sub

    Private Sub FontEditBody_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles FontEditBody.SelectedIndexChanged
        UpdateStyleSet()
    End Sub

    Private Sub ComboBoxFontSet_EditValueChanged(sender As Object, e As System.EventArgs) Handles ComboBoxFontSet.EditValueChanged
        UpdateStyleSet()
    End Sub

    Private Sub ComboBoxStyleSet_EditValueChanged(sender As Object, e As System.EventArgs) Handles ComboBoxStyleSet.EditValueChanged
        UpdateStyleSet()
    End Sub

    Private Sub CheckEditMakeDefault_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEditMakeDefault.CheckedChanged
        ' UseAsDefault copies the box's state so it can be read after the dialog closes.
        If CheckEditMakeDefault.Checked = False Then
            UseAsDefault = False
        Else
            UseAsDefault = True
        End If
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As System.EventArgs) Handles ButtonCancel.Click
        'Set flag to cancel if we close from here
        CancelOK = False
        ' Cancel and OK differ only in the CancelOK value they leave behind before Close.
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As System.EventArgs) Handles ButtonOK.Click
        'Set flag for OK if we close from here
        CancelOK = True
        Me.Close()
    End Sub

    Private Sub GroupControl1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles GroupControl1.Paint

    End Sub
End Class
