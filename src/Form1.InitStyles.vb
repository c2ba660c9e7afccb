' Builds or refreshes the rich edit document's paragraph and character styles from the
' tab-separated rows in FormLaunch.StylesData, taking one value column per call. The rows form a
' flat sequence of records: a Type row, a name row, a fixed run of property rows, and a closing
' row labelled End. InitStyles walks that sequence with a single index, so every record must hold
' exactly the rows its branch reads. New styles are filled in and then added, while existing
' styles are either rewritten or left untouched, depending on the Initializing flag. All the
' changes are made inside one document BeginUpdate/EndUpdate pair, and the InitializingStyles
' field stays True for the whole rebuild.
Imports System
Imports System.Collections.Generic
Imports System.Drawing

Imports DevExpress.Office.Utils
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraBars.Ribbon.Gallery
Imports DevExpress.XtraEditors
Imports DevExpress.Office.Import
Imports DevExpress.Office.Export

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraPrinting.Preview

Imports DevExpress.Skins
Imports DevExpress.LookAndFeel

Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraSpellChecker.Native
Imports DevExpress.XtraSpellChecker.Parser

Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Export
Imports DevExpress.XtraRichEdit.Import
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Events
Imports DevExpress.XtraRichEdit.Internal

Imports System.Xml.XPath
Imports System.Windows.Forms

Imports NHunspell

Imports JalleTix.FormLaunch

Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles

Partial Public Class Form1
    Inherits RibbonForm

#Region "Initialize and Update Styles"
    ''' <summary>
    ''' Initializing True rewrites styles that already exist from the table; False only creates
    ''' styles that are missing and skips the rest. StyleIndex picks which tab column holds the
    ''' values. BodyFont and TitleFont replace the font names "Body" and "Head" in the table.
    ''' </summary>
    Private Sub InitStyles(ByVal Initializing As Boolean, ByVal StyleIndex As Integer, ByVal TitleFont As String, ByVal BodyFont As String)

        Dim pp As String()
        Dim i As Integer
        Dim theName As String
        Dim theLinked As String
        Dim MakeNew As Boolean
        Dim IsInnerCall As Boolean
        Dim data As Object
        Dim tmpPStyle As ParagraphStyle
        Dim tmpCStyle As CharacterStyle

        ' names and pproperty are parallel lists: entry k of each holds row k's label and that
        ' row's value in the chosen column, so the same index i is used to read both.
        Dim names As New ArrayList
        Dim pproperty As New ArrayList
        IsInnerCall = False
        names.Clear()
        pproperty.Clear()
        For Each data In FormLaunch.StylesData
            ' Each row is split on tabs; column 1 is the label and column StyleIndex is the value,
            ' both trimmed. A row with fewer than StyleIndex + 1 columns raises an index error
            ' here, before any style is touched.
            pp = data.Split(ControlChars.Tab)
            names.Add(Trim(pp(1)))
            pproperty.Add(Trim(pp(StyleIndex)))
        Next

        ' The flag is raised and document updates are batched before the first style change; both
        ' are undone only after the loop and gallery setup finish.
        InitializingStyles = True
        richEditControl.Document.BeginUpdate()

        Dim verset As Single = CType(pproperty(25).ToString, Single)

        ' Row 0 is never read as part of a record, because each pass increments i first, so row 1
        ' must be the first Type row. Inside a paragraph record the rows run, relative to its name
        ' row: Based On, Linked, Next, Alignment, and then the paragraph and font properties in
        ' the order handled below.
        i = 0
        theName = pproperty(i).ToString
        Do
            i = i + 1
            ' Only a row labelled exactly "Type" with the value "Paragraph" takes the paragraph
            ' branch. Any other row at this position is treated as the Type row of a character
            ' record, and its label is not checked.
            If names(i) = "Type" And pproperty(i) = "Paragraph" Then
                i = i + 1
                theName = pproperty(i).ToString
                ' The linked character style name sits two rows after the name row, which is the
                ' Linked slot that follows Based On.
                theLinked = pproperty(i + 2).ToString
                MakeNew = False

                ' Item returns Nothing for a name not in the collection, and that result decides
                ' below whether a new style is created.
                tmpPStyle = richEditControl.Document.ParagraphStyles.Item(theName)
                tmpCStyle = richEditControl.Document.CharacterStyles.Item(theLinked)

                If tmpPStyle Is Nothing Then
                    tmpPStyle = richEditControl.Document.ParagraphStyles.CreateNew()
                    MakeNew = True
                End If

                ' An existing style is left unchanged when not initializing. i advances until it
                ' lands on the End row, and the next loop pass steps one past it to the following
                ' Type row. A record with no End row runs the index off the end of the list.
                If MakeNew = False And Initializing = False Then
                    IsInnerCall = False
                    While IsInnerCall = False
                        i = i + 1
                        If names(i) = "End" Then IsInnerCall = True
                    End While
                Else
                    ' This path runs for a new style, or for an existing style while initializing.
                    ' An existing style is edited in place, while a new one is filled in
                    ' completely before it is added at the end.
                    tmpPStyle.Name = theName
                    ' A linked character style is created and added only when the paragraph style
                    ' itself is new and the Linked slot holds a real name. It is added before the
                    ' paragraph style so the link below refers to a style that is in the document.
                    If Not theLinked = "" And Not theLinked = "Nothing" AndAlso MakeNew = True Then
                        tmpCStyle = richEditControl.Document.CharacterStyles.CreateNew()
                        tmpCStyle.Name = theLinked
                        richEditControl.Document.CharacterStyles.Add(tmpCStyle)
                    End If
                    i = i + 1
                    'Based on Style
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' The parent is looked up by name in the current collection, so a base
                        ' style must come earlier in the table, or already exist, or the lookup
                        ' yields Nothing.
                        tmpPStyle.Parent = richEditControl.Document.ParagraphStyles.Item(pproperty(i).ToString)
                    End If
                    i = i + 1
                    'Linked Character Style
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' tmpCStyle is either the character style just created or the one found by
                        ' name at the top of the record.
                        tmpPStyle.LinkedStyle = tmpCStyle
                    End If
                    i = i + 1
                    'Next Style
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' The same ordering rule applies to Next Style: a style that is defined
                        ' later in the table is not found yet when this record runs.
                        tmpPStyle.NextStyle = richEditControl.Document.ParagraphStyles.Item(pproperty(i).ToString)
                    End If
                    i = i + 1
                    'Alignment
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' In this and the other text-coded fields, a blank or "Nothing" value
                        ' resets the property to the default in the Else branch. Text that matches
                        ' no case leaves the property's previous value in place.
                        Select Case LCase(pproperty(i))
                            Case "left" : tmpPStyle.Alignment = ParagraphAlignment.Left
                            Case "right" : tmpPStyle.Alignment = ParagraphAlignment.Right
                            Case "center" : tmpPStyle.Alignment = ParagraphAlignment.Center
                            Case "justify" : tmpPStyle.Alignment = ParagraphAlignment.Justify
                        End Select
                    Else
                        tmpPStyle.Alignment = ParagraphAlignment.Left
                    End If
                    i = i + 1
                    'First Line Indent
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' The string is converted implicitly and stored as is, so indents in the
                        ' table must already be in document units; only the spacing fields below
                        ' are converted from points.
                        tmpPStyle.FirstLineIndent = pproperty(i)
                    Else
                        tmpPStyle.FirstLineIndent = 0
                    End If
                    i = i + 1
                    'First Line Indent Type
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "none" : tmpPStyle.FirstLineIndentType = ParagraphFirstLineIndent.None
                            Case "hanging" : tmpPStyle.FirstLineIndentType = ParagraphFirstLineIndent.Hanging
                            Case "indented" : tmpPStyle.FirstLineIndentType = ParagraphFirstLineIndent.Indented
                        End Select
                    Else
                        tmpPStyle.FirstLineIndentType = ParagraphFirstLineIndent.None
                    End If
                    i = i + 1
                    'Keep Lines together
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "true" : tmpPStyle.KeepLinesTogether = True
                            Case "false" : tmpPStyle.KeepLinesTogether = False
                        End Select
                    Else
                        tmpPStyle.KeepLinesTogether = False
                    End If
                    i = i + 1
                    'Left Indent
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        tmpPStyle.LeftIndent = pproperty(i)
                    Else
                        tmpPStyle.LeftIndent = 0
                    End If
                    i = i + 1
                    'Line Spacing
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' LineSpacing, the multiplier and the type are set independently, so a
                        ' record must supply values that agree with the chosen LineSpacingType.
                        tmpPStyle.LineSpacing = pproperty(i)
                    Else
                        tmpPStyle.LineSpacing = 0
                    End If
                    i = i + 1
                    'Line spacing Multiplier
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        tmpPStyle.LineSpacingMultiplier = pproperty(i)
                    Else
                        tmpPStyle.LineSpacingMultiplier = 0
                    End If
                    i = i + 1
                    'Line spacing Type
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "single" : tmpPStyle.LineSpacingType = ParagraphLineSpacing.Single
                            Case "atleast" : tmpPStyle.LineSpacingType = ParagraphLineSpacing.AtLeast
                            Case "double" : tmpPStyle.LineSpacingType = ParagraphLineSpacing.Double
                            Case "exactly" : tmpPStyle.LineSpacingType = ParagraphLineSpacing.Exactly
                            Case "multiple" : tmpPStyle.LineSpacingType = ParagraphLineSpacing.Multiple
                            Case "sesquialteral" : tmpPStyle.LineSpacingType = ParagraphLineSpacing.Sesquialteral
                        End Select
                    Else
                        tmpPStyle.LineSpacingType = ParagraphLineSpacing.Single
                    End If
                    i = i + 1
                    'List Index
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' List Index, Outline Level and Page Break Before have no Else branch, so
                        ' a blank value keeps whatever the style already had.
                        tmpPStyle.NumberingListIndex = pproperty(i)
                    End If
                    i = i + 1
                    'OutLine Levels
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        tmpPStyle.OutlineLevel = pproperty(i)
                    End If
                    i = i + 1
                    'Page Break Before
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "true" : tmpPStyle.PageBreakBefore = True
                            Case "false" : tmpPStyle.PageBreakBefore = False
                        End Select
                    End If
                    i = i + 1
                    'Right Indent
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        tmpPStyle.RightIndent = pproperty(i)
                    Else
                        tmpPStyle.RightIndent = 0
                    End If
                    i = i + 1
                    'Space After
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' Spacing is given in points and converted to document units of 1/300
                        ' inch: for example, 12 points is 12 × 300 / 72 = 50.
                        tmpPStyle.SpacingAfter = Units.PointsToDocumentsF(pproperty(i))
                    Else
                        tmpPStyle.SpacingAfter = 0
                    End If
                    i = i + 1
                    'Space Before
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        tmpPStyle.SpacingBefore = Units.PointsToDocumentsF(pproperty(i))
                    Else
                        tmpPStyle.SpacingBefore = 0
                    End If
                    i = i + 1
                    'Context Spaicing
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "true" : tmpPStyle.ContextualSpacing = True
                            Case "false" : tmpPStyle.ContextualSpacing = False
                        End Select
                    Else
                        tmpPStyle.ContextualSpacing = False
                    End If
                    i = i + 1
                    'All Caps
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "true" : tmpPStyle.AllCaps = True
                            Case "false" : tmpPStyle.AllCaps = False
                        End Select
                    Else
                        tmpPStyle.AllCaps = False
                    End If
                    i = i + 1
                    'Bold
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "true" : tmpPStyle.Bold = True
                            Case "false" : tmpPStyle.Bold = False
                        End Select
                    Else
                        tmpPStyle.Bold = False
                    End If
                    i = i + 1
                    'Italic
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "true" : tmpPStyle.Italic = True
                            Case "false" : tmpPStyle.Italic = False
                        End Select
                    Else
                        tmpPStyle.Italic = False
                    End If
                    i = i + 1
                    'Font Name
                    If Not pproperty(i) = "" Then
                        If pproperty(i) = "Body" Then
                            tmpPStyle.FontName = BodyFont
                        ElseIf pproperty(i) = "Head" Then
                            tmpPStyle.FontName = TitleFont
                        Else
                            tmpPStyle.FontName = pproperty(i).ToString
                        End If
                    End If
                    i = i + 1
                    'Font Size
                    If Not pproperty(i) = "" Then
                        ' A blank size keeps the current size; any other text must convert to
                        ' Single or the conversion throws.
                        tmpPStyle.FontSize = CType(pproperty(i), Single)
                    End If
                    i = i + 1
                    'ForeColor
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' Colors are stored in the text form of System.Drawing.Color, either
                        ' "Color [Empty]" or "Color [A=…, R=…, G=…, B=…]". A value without "A="
                        ' has no second part after the split, and the index then raises.
                        If pproperty(i) = "Color [Empty]" Then
                            tmpPStyle.ForeColor = Color.Empty
                        Else
                            Dim AV() As String
                            Dim RGB() As String

                            Dim pA As String
                            Dim pR As String
                            Dim pG As String
                            Dim pB As String

                            Dim a As Integer
                            Dim r As Integer
                            Dim g As Integer
                            Dim b As Integer

                            ' Each channel is cut out between its "X=" marker and the next comma,
                            ' or "]" for blue. For example, "Color [A=255, R=31, G=73, B=125]"
                            ' gives 255, 31, 73 and 125.
                            AV = Split(pproperty(i), "A=")
                            RGB = Split(AV(1), ",")
                            pA = RGB(0)
                            RGB = Split(pproperty(i), "R=")
                            RGB = Split(RGB(1), ",")
                            pR = RGB(0)
                            RGB = Split(pproperty(i), "G=")
                            RGB = Split(RGB(1), ",")
                            pG = RGB(0)
                            RGB = Split(pproperty(i), "B=")
                            RGB = Split(RGB(1), "]")
                            pB = RGB(0)

                            a = CType(pA, Integer)
                            r = CType(pR, Integer)
                            g = CType(pG, Integer)
                            b = CType(pB, Integer)

                            tmpPStyle.ForeColor = Color.FromArgb(a, r, g, b)
                        End If

                    End If
                    i = i + 1
                    'Underline Style
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' Only "none" and "single" are recognised, and a blank value leaves the
                        ' underline as it was.
                        Select Case LCase(pproperty(i))
                            Case "none" : tmpPStyle.Underline = UnderlineType.None
                            Case "single" : tmpPStyle.Underline = UnderlineType.Single
                        End Select
                    End If
                    i = i + 1
                    'Underline Color
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        ' Here "Color [Empty]" clears the underline color, and the ARGB form is
                        ' parsed the same way as ForeColor.
                        If pproperty(i) = "Color [Empty]" Then
                            tmpPStyle.UnderlineColor = Color.Empty
                        Else
                            Dim AV() As String
                            Dim RGB() As String

                            Dim pA As String
                            Dim pR As String
                            Dim pG As String
                            Dim pB As String

                            Dim a As Integer
                            Dim r As Integer
                            Dim g As Integer
                            Dim b As Integer

                            AV = Split(pproperty(i), "A=")
                            RGB = Split(AV(1), ",")
                            pA = RGB(0)
                            RGB = Split(pproperty(i), "R=")
                            RGB = Split(RGB(1), ",")
                            pR = RGB(0)
                            RGB = Split(pproperty(i), "G=")
                            RGB = Split(RGB(1), ",")
                            pG = RGB(0)
                            RGB = Split(pproperty(i), "B=")
                            RGB = Split(RGB(1), "]")
                            pB = RGB(0)

                            a = CType(pA, Integer)
                            r = CType(pR, Integer)
                            g = CType(pG, Integer)
                            b = CType(pB, Integer)
                            tmpPStyle.UnderlineColor = Color.FromArgb(a, r, g, b)
                        End If
                    End If
                    ' This moves i onto the record's End row, the same row the skip branch stops
                    ' on, so both paths leave the next pass at the following Type row.
                    i = i + 1

                    ' Only a style from CreateNew needs adding; an existing style was already
                    ' changed in place.
                    If MakeNew Then
                        richEditControl.Document.ParagraphStyles.Add(tmpPStyle)
                    End If
                End If
            Else
                ' Character record, from its name row: Parent, an unread slot, and then AllCaps,
                ' Bold, Italic, Font Name, Font Size, ForeColor, BackColor, Underline Style,
                ' Underline Color and End.
                i = i + 1
                theName = pproperty(i).ToString
                theLinked = pproperty(i + 2).ToString
                MakeNew = False

                tmpCStyle = richEditControl.Document.CharacterStyles.Item(theName)

                If tmpCStyle Is Nothing Then
                    tmpCStyle = richEditControl.Document.CharacterStyles.CreateNew()
                    MakeNew = True
                End If

                ' As in the paragraph branch, an existing character style is skipped to its End
                ' row unless the call is initializing.
                If MakeNew = False And Initializing = False Then
                    IsInnerCall = False
                    While IsInnerCall = False
                        i = i + 1
                        If names(i) = "End" Then IsInnerCall = True
                    End While
                Else

                    tmpCStyle.Name = pproperty(i).ToString

                    'Handle linked styles
                    'Parent Style
                    i = i + 1
                    ' "Nothing" makes the built-in "Default Paragraph Font" the parent. Any other
                    ' text, including a blank, is looked up by name and must already be in the
                    ' collection.
                    If pproperty(i) = "Nothing" Then
                        tmpCStyle.Parent = richEditControl.Document.CharacterStyles.Item("Default Paragraph Font")
                    Else
                        tmpCStyle.Parent = richEditControl.Document.CharacterStyles.Item(pproperty(i).ToString)
                    End If
                    i = i + 1

                    ' The slot two rows after the name is stepped over without being read. This
                    ' keeps the character record's header the same shape as a paragraph record's
                    ' Name, Based On and Linked slots.
                    i = i + 1
                    'All Caps
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "true" : tmpCStyle.AllCaps = True
                            Case "false" : tmpCStyle.AllCaps = False
                        End Select
                    Else
                        tmpCStyle.AllCaps = False
                    End If
                    i = i + 1
                    'Bold
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "true" : tmpCStyle.Bold = True
                            Case "false" : tmpCStyle.Bold = False
                        End Select
                    Else
                        tmpCStyle.Bold = False
                    End If
                    i = i + 1
                    'Italic
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "true" : tmpCStyle.Italic = True
                            Case "false" : tmpCStyle.Italic = False
                        End Select
                    Else
                        tmpCStyle.Italic = False
                    End If
                    i = i + 1
                    'Font Name
                    If Not pproperty(i) = "" Then
                        If pproperty(i) = "Body" Then
                            ' The font substitution is the same as in paragraph records.
                            tmpCStyle.FontName = BodyFont
                        ElseIf pproperty(i) = "Head" Then
                            tmpCStyle.FontName = TitleFont
                        Else
                            tmpCStyle.FontName = pproperty(i).ToString
                        End If
                    End If
                    i = i + 1
                    'Font Size
                    If Not pproperty(i) = "" Then
                        ' A blank keeps the current size; any other text must convert to Single.
                        tmpCStyle.FontSize = CType(pproperty(i), Single)
                    End If
                    i = i + 1
                    'ForeColor
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        If pproperty(i) = "Color [Empty]" Then
                            tmpCStyle.ForeColor = Color.Empty
                        Else
                            Dim AV() As String
                            Dim RGB() As String

                            Dim pA As String
                            Dim pR As String
                            Dim pG As String
                            Dim pB As String

                            Dim a As Integer
                            Dim r As Integer
                            Dim g As Integer
                            Dim b As Integer

                            AV = Split(pproperty(i), "A=")
                            RGB = Split(AV(1), ",")
                            pA = RGB(0)
                            RGB = Split(pproperty(i), "R=")
                            RGB = Split(RGB(1), ",")
                            pR = RGB(0)
                            RGB = Split(pproperty(i), "G=")
                            RGB = Split(RGB(1), ",")
                            pG = RGB(0)
                            RGB = Split(pproperty(i), "B=")
                            RGB = Split(RGB(1), "]")
                            pB = RGB(0)

                            a = CType(pA, Integer)
                            r = CType(pR, Integer)
                            g = CType(pG, Integer)
                            b = CType(pB, Integer)

                            tmpCStyle.ForeColor = Color.FromArgb(a, r, g, b)
                        End If

                    End If
                    i = i + 1
                    'BackColor
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        If pproperty(i) = "Color [Empty]" Then
                            tmpCStyle.BackColor = Color.Empty
                        Else
                            Dim AV() As String
                            Dim RGB() As String

                            Dim pA As String
                            Dim pR As String
                            Dim pG As String
                            Dim pB As String

                            Dim a As Integer
                            Dim r As Integer
                            Dim g As Integer
                            Dim b As Integer

                            AV = Split(pproperty(i), "A=")
                            RGB = Split(AV(1), ",")
                            pA = RGB(0)
                            RGB = Split(pproperty(i), "R=")
                            RGB = Split(RGB(1), ",")
                            pR = RGB(0)
                            RGB = Split(pproperty(i), "G=")
                            RGB = Split(RGB(1), ",")
                            pG = RGB(0)
                            RGB = Split(pproperty(i), "B=")
                            RGB = Split(RGB(1), "]")
                            pB = RGB(0)

                            a = CType(pA, Integer)
                            r = CType(pR, Integer)
                            g = CType(pG, Integer)
                            b = CType(pB, Integer)

                            tmpCStyle.BackColor = Color.FromArgb(a, r, g, b)
                        End If
                    End If
                    i = i + 1
                    'Underline Style
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" Then
                        Select Case LCase(pproperty(i))
                            Case "none" : tmpCStyle.Underline = UnderlineType.None
                            Case "single" : tmpCStyle.Underline = UnderlineType.Single
                        End Select
                    End If
                    i = i + 1
                    'Underline Color
                    If Not pproperty(i) = "" And Not pproperty(i) = "Nothing" And Not pproperty(i) = "Color [Empty]" Then
                        Dim AV() As String
                        Dim RGB() As String

                        Dim pA As String
                        Dim pR As String
                        Dim pG As String
                        Dim pB As String

                        Dim a As Integer
                        Dim r As Integer
                        Dim g As Integer
                        Dim b As Integer

                        AV = Split(pproperty(i), "A=")
                        RGB = Split(AV(1), ",")
                        pA = RGB(0)
                        RGB = Split(pproperty(i), "R=")
                        RGB = Split(RGB(1), ",")
                        pR = RGB(0)
                        RGB = Split(pproperty(i), "G=")
                        RGB = Split(RGB(1), ",")
                        pG = RGB(0)
                        RGB = Split(pproperty(i), "B=")
                        RGB = Split(RGB(1), "]")
                        pB = RGB(0)

                        a = CType(pA, Integer)
                        r = CType(pR, Integer)
                        g = CType(pG, Integer)
                        b = CType(pB, Integer)

                        tmpCStyle.UnderlineColor = Color.FromArgb(a, r, g, b)
                    End If
                    ' This moves i onto the End row, matching the skip path.
                    i = i + 1
                    ' A new character style is added only after all its properties are set.
                    If MakeNew Then
                        richEditControl.Document.CharacterStyles.Add(tmpCStyle)
                    End If
                End If
            End If
        Loop While (i < (names.Count - 1))
        ' The loop repeats while the End row just reached is before the last list entry, so the
        ' table must finish with the final record's End row. There is no Try/Finally, so an
        ' exception from a malformed row skips EndUpdate and leaves InitializingStyles True.
        richEditControl.Document.EndUpdate()
        ' After the styles are rebuilt, the style gallery is laid out as a 5 by 5 grid.
        GalleryChangeStyleItem1.Gallery.ColumnCount = 5
        GalleryChangeStyleItem1.Gallery.RowCount = 5
        ' The flag is lowered only after the document update and the gallery layout are done.
        InitializingStyles = False
    End Sub
#End Region

End Class
