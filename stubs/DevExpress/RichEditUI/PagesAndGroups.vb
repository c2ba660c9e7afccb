' Stand-in for DevExpress XtraRichEdit.UI: the rich-edit ribbon pages, groups, contextual categories and the bar controller (it links the items to the editor).
Namespace DevExpress.XtraRichEdit.UI

    ''' <summary>Links the rich-edit bar items to the editor: the clipboard, font, paragraph, view and print
    ''' items run their command on Control when clicked; the other items stay plain.</summary>
    Public Class RichEditBarController
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property BarItems As New List(Of DevExpress.XtraBars.BarItem)
        Public Property Control As DevExpress.XtraRichEdit.RichEditControl

        ''' <summary>True while the font boxes show the selection's font (no change to apply then).</summary>
        Private showing As Boolean
        ''' <summary>The font boxes, each with how it reads its value from a run.</summary>
        Private ReadOnly fontBoxes As New Dictionary(Of DevExpress.XtraBars.BarEditItem, Func(Of TextRun, Object))

        ''' <summary>What a click on each working item does to the editor.</summary>
        Private Shared ReadOnly actions As New Dictionary(Of Type, Action(Of RichEditControl)) From {
            {GetType(CutItem), Sub(c) c.Cut()},
            {GetType(CopyItem), Sub(c) c.Copy()},
            {GetType(PasteItem), Sub(c) c.Paste()},
            {GetType(UndoItem), Sub(c) c.Undo()},
            {GetType(RedoItem), Sub(c) c.Redo()},
            {GetType(ToggleFontBoldItem), Sub(c) Call New Commands.ToggleFontBoldCommand(c).Execute()},
            {GetType(ToggleFontItalicItem), Sub(c) Call New Commands.ToggleFontItalicCommand(c).Execute()},
            {GetType(ToggleFontUnderlineItem), Sub(c) Call New Commands.ToggleFontUnderlineCommand(c).Execute()},
            {GetType(ToggleFontDoubleUnderlineItem), Sub(c) Call New Commands.ToggleFontDoubleUnderlineCommand(c).Execute()},
            {GetType(ToggleFontStrikeoutItem), Sub(c) Call New Commands.ToggleFontStrikeoutCommand(c).Execute()},
            {GetType(ToggleFontDoubleStrikeoutItem), Sub(c) Call New Commands.ToggleFontDoubleStrikeoutCommand(c).Execute()},
            {GetType(ToggleFontSuperscriptItem), Sub(c) Call New Commands.ToggleFontSuperscriptCommand(c).Execute()},
            {GetType(ToggleFontSubscriptItem), Sub(c) Call New Commands.ToggleFontSubscriptCommand(c).Execute()},
            {GetType(FontSizeIncreaseItem), Sub(c) Call New Commands.IncreaseFontSizeCommand(c).Execute()},
            {GetType(FontSizeDecreaseItem), Sub(c) Call New Commands.DecreaseFontSizeCommand(c).Execute()},
            {GetType(ClearFormattingItem), Sub(c) Call New Commands.ClearFormattingCommand(c).Execute()},
            {GetType(MakeTextUpperCaseItem), Sub(c) Call New Commands.MakeTextUpperCaseCommand(c).Execute()},
            {GetType(MakeTextLowerCaseItem), Sub(c) Call New Commands.MakeTextLowerCaseCommand(c).Execute()},
            {GetType(ToggleTextCaseItem), Sub(c) Call New Commands.ToggleTextCaseCommand(c).Execute()},
            {GetType(ToggleParagraphAlignmentLeftItem), Sub(c) Call New Commands.ToggleParagraphAlignmentLeftCommand(c).Execute()},
            {GetType(ToggleParagraphAlignmentCenterItem), Sub(c) Call New Commands.ToggleParagraphAlignmentCenterCommand(c).Execute()},
            {GetType(ToggleParagraphAlignmentRightItem), Sub(c) Call New Commands.ToggleParagraphAlignmentRightCommand(c).Execute()},
            {GetType(ToggleParagraphAlignmentJustifyItem), Sub(c) Call New Commands.ToggleParagraphAlignmentJustifyCommand(c).Execute()},
            {GetType(ToggleBulletedListItem), Sub(c) Call New Commands.ToggleBulletedListCommand(c).Execute()},
            {GetType(ToggleNumberingListItem), Sub(c) Call New Commands.ToggleSimpleNumberingListCommand(c).Execute()},
            {GetType(ToggleMultiLevelListItem), Sub(c) Call New Commands.ToggleMultiLevelListCommand(c).Execute()},
            {GetType(IncreaseIndentItem), Sub(c) Call New Commands.IncrementIndentCommand(c).Execute()},
            {GetType(DecreaseIndentItem), Sub(c) Call New Commands.DecrementIndentCommand(c).Execute()},
            {GetType(SwitchToSimpleViewItem), Sub(c) c.ActiveViewType = RichEditViewType.Simple},
            {GetType(SwitchToDraftViewItem), Sub(c) c.ActiveViewType = RichEditViewType.Draft},
            {GetType(SwitchToPrintLayoutViewItem), Sub(c) c.ActiveViewType = RichEditViewType.PrintLayout},
            {GetType(ZoomInItem), Sub(c) c.ActiveView.ZoomFactor += 0.1F},
            {GetType(ZoomOutItem), Sub(c) c.ActiveView.ZoomFactor -= 0.1F},
            {GetType(PrintItem), Sub(c) c.ShowPrintDialog()},
            {GetType(QuickPrintItem), Sub(c) c.ShowPrintDialog()},
            {GetType(PrintPreviewItem), Sub(c) c.ShowPrintPreview()}}

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Hands the items the controller's editor: the style gallery and the font boxes work on it, the others run their action.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each item As DevExpress.XtraBars.BarItem In BarItems
                Dim action As Action(Of RichEditControl) = Nothing
                ' Only item types listed in the table above get a click handler; any other item
                ' stays inert, unlike DevExpress, where the controller links every command item to
                ' the editor's matching command. QuickPrintItem also opens the print dialog here,
                ' while DevExpress's quick print sends the document straight to the default
                ' printer.
                If actions.TryGetValue(item.GetType(), action) Then AddHandler item.ItemClick, Sub(sender, e) If Control IsNot Nothing Then action(Control)
            Next
            For Each item As GalleryChangeStyleItem In BarItems.OfType(Of GalleryChangeStyleItem)()
                item.Control = Control
            Next
            ' The gallery and the font boxes take the editor as it is at EndInit, so a Control
            ' assigned later reaches clicks (their handlers read it when run) but not these items;
            ' DevExpress rebinds its items whenever Control changes.
            If Control Is Nothing Then Return
            For Each item As ChangeFontNameItem In BarItems.OfType(Of ChangeFontNameItem)()
                LinkFontBox(item, Function(run) run.FontName, Sub(run, value) run.FontName = value.ToString().Trim())
            Next
            For Each item As ChangeFontSizeItem In BarItems.OfType(Of ChangeFontSizeItem)()
                LinkFontBox(item, Function(run) run.FontSize, Sub(run, value) run.FontSize = If(Val(value) > 0, CSng(Math.Min(1638, Val(value))), run.FontSize))
            Next
            If fontBoxes.Count = 0 Then Return
            AddHandler Control.SelectionChanged, AddressOf ShowFont
            AddHandler Control.ContentChanged, AddressOf ShowFont
        End Sub

        ''' <summary>Shows the font of the selection (or of the caret) in the font boxes, read once for all of them.</summary>
        Private Sub ShowFont(ByVal sender As Object, ByVal e As EventArgs)
            Dim run As TextRun = If(Control.SelLength > 0, Control.FormatAt(Control.Box.SelectionStart), Control.InsertionFormat())
            showing = True
            For Each box As KeyValuePair(Of DevExpress.XtraBars.BarEditItem, Func(Of TextRun, Object)) In fontBoxes
                box.Key.EditValue = box.Value(run)
            Next
            showing = False
        End Sub

        ''' <summary>A font box shows the selection's value and sets the one chosen (or typed) on the selection,
        ''' or on what is typed next when nothing is selected.</summary>
        Private Sub LinkFontBox(ByVal item As DevExpress.XtraBars.BarEditItem, ByVal read As Func(Of TextRun, Object), ByVal apply As Action(Of TextRun, Object))
            fontBoxes.Add(item, read)
            AddHandler item.EditValueChanged, Sub(sender, e)
                                                  Dim value As Object = item.EditValue
                                                  If showing OrElse value Is Nothing OrElse value.ToString().Trim() = "" Then Return
                                                  Control.FormatSelection(Sub(run) apply(run, value))
                                              End Sub
        End Sub
    End Class

    Public Class FloatingPictureToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory

        ''' <summary>A contextual category: hidden until the code shows it.</summary>
        Public Sub New()
            ' Control below is only stored: nothing in this stub shows the category when a
            ' floating picture is selected, whereas DevExpress shows it on its own.
            Visible = False
        End Sub

        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
    End Class

    Public Class HeaderFooterToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory

        ''' <summary>A contextual category: hidden until the code shows it.</summary>
        Public Sub New()
            ' Control below is only stored: nothing in this stub shows the category while a header
            ' or footer is being edited, whereas DevExpress shows it on its own.
            Visible = False
        End Sub

        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
    End Class

    Public Class TableToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory

        ''' <summary>A contextual category: hidden until the code shows it.</summary>
        Public Sub New()
            ' Control below is only stored: nothing in this stub shows the category when the caret
            ' is in a table, whereas DevExpress shows it on its own.
            Visible = False
        End Sub

        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
    End Class

    Public Class FileRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class FloatingPictureToolsFormatPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class HeaderFooterToolsDesignRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class HomeRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class InsertRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class MailingsRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class PageLayoutRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class ReferencesRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class ReviewRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class TableDesignRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class TableLayoutRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class ViewRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class CaptionsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ClipboardRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class CommonRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class DocumentProofingRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup

        Public Property ShowCaptionButtonMode As DevExpress.XtraBars.Commands.Ribbon.ShowCaptionButtonMode
    End Class

    Public Class DocumentProtectionRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class DocumentViewsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class EditingRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FloatingPictureToolsArrangePageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FloatingPictureToolsShapeStylesPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FontRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class HeaderFooterRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class HeaderFooterToolsDesignCloseRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class HeaderFooterToolsDesignNavigationRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class HeaderFooterToolsDesignOptionsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class IllustrationsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class LinksRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class MailMergeRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PageBackgroundRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PageSetupRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PagesRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ParagraphRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ShowRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class StylesRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class SymbolsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableAlignmentRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableCellSizeRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableDrawBordersRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableMergeRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableOfContentsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableRowsAndColumnsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableStylesRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableTableRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TablesRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TextRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ZoomRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

End Namespace
