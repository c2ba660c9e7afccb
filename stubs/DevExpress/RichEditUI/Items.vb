' Stand-in for DevExpress XtraRichEdit.UI: the rich-edit ribbon items (the bar controller links the clipboard, font, paragraph, view and print items to the editor; the others show and do nothing of their own).
Namespace DevExpress.XtraRichEdit.UI

    ''' <summary>
    ''' Like most classes here, this one has an empty body, so it gets no caption, image or command
    ''' of its own, whereas the DevExpress item takes its caption and image from its rich-edit
    ''' command and runs that command when clicked.
    ''' </summary>
    Public Class AddParagraphsToTableOfContentItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class AddSpacingAfterParagraphItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class AddSpacingBeforeParagraphItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFloatingObjectAlignmentItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeFloatingObjectFillColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFloatingObjectOutlineColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFloatingObjectOutlineWeightItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeFloatingObjectTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeFontBackColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFontColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFontNameItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeFontSizeItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangePageColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeParagraphBackColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeParagraphLineSpacingItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeRangeEditingPermissionsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeSectionColumnsItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeSectionLineNumberingItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeSectionPageMarginsItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeSectionPageOrientationItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeSectionPaperKindItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeTableBorderColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeTableBorderLineStyleItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeTableBorderLineWeightItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeTableBordersItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeTableCellsShadingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeTextCaseItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class CheckSpellingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ClearFormattingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ClosePageHeaderFooterItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class CopyItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class CutItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DecreaseIndentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteTableColumnsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteTableElementsItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class DeleteTableItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteTableRowsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditPageFooterItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditPageHeaderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FileNewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FileOpenItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FileSaveAsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FileSaveItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FindItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectBringForwardItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectBringForwardSubItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class FloatingObjectBringInFrontOfTextItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectBringToFrontItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectSendBackwardItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectSendBackwardSubItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class FloatingObjectSendBehindTextItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectSendToBackItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FontSizeDecreaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FontSizeIncreaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    ''' <summary>The style gallery: it lists the editor's paragraph styles and the character styles no paragraph
    ''' style links to; choosing one applies it to the selection.</summary>
    Public Class GalleryChangeStyleItem
        Inherits DevExpress.XtraBars.RibbonGalleryBarItem

        Friend Property Control As DevExpress.XtraRichEdit.RichEditControl

        ''' <summary>
        ''' In DevExpress the gallery shows a rendered preview of each style, but here each gallery
        ''' entry is only the style's name paired with the action that applies it.
        ''' </summary>
        Friend Overrides Sub FillGallery()
            If Control Is Nothing Then Return
            If Gallery.Groups.Count = 0 Then Gallery.Groups.Add(New DevExpress.XtraBars.Ribbon.GalleryItemGroup())
            Dim items As List(Of KeyValuePair(Of String, Action)) = Gallery.Groups(0).Items
            items.Clear()
            Dim document As DevExpress.XtraRichEdit.API.Native.Document = Control.Document
            For Each style As DevExpress.XtraRichEdit.API.Native.ParagraphStyle In document.ParagraphStyles
                Dim chosen As DevExpress.XtraRichEdit.API.Native.ParagraphStyle = style
                items.Add(New KeyValuePair(Of String, Action)(style.Name, Sub() Control.ApplyStyle(chosen)))
            Next
            For Each style As DevExpress.XtraRichEdit.API.Native.CharacterStyle In document.CharacterStyles
                Dim chosen As DevExpress.XtraRichEdit.API.Native.CharacterStyle = style
                If document.ParagraphStyles.Any(Function(p) p.LinkedStyle Is chosen) Then Continue For
                items.Add(New KeyValuePair(Of String, Action)(style.Name, Sub() Control.ApplyStyle(chosen)))
            Next
        End Sub
    End Class

    Public Class GoToNextHeaderFooterItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GoToPageFooterItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GoToPageHeaderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GoToPreviousHeaderFooterItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class IncreaseIndentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertBookmarkItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertBreakItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class InsertCaptionPlaceholderItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class InsertColumnBreakItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertEquationsCaptionItems
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertFiguresCaptionItems
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertFloatingPictureItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertHyperlinkItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertMergeFieldItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPageBreakItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPageCountItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPageNumberItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPictureItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertSectionBreakEvenPageItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertSectionBreakNextPageItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertSectionBreakOddPageItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertSymbolItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableColumnToLeftItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableColumnToRightItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableOfContentsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableOfEquationsItems
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableOfFiguresItems
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableOfFiguresPlaceholderItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class InsertTableOfTablesItems
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableRowAboveItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableRowBelowItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTablesCaptionItems
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTextBoxItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MakeTextLowerCaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MakeTextUpperCaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MergeTableCellsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PasteItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PasteSpecialItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PrintItem
        Inherits DevExpress.XtraBars.BarButtonItem

        Public Sub New()
            ' This caption is a fixed English string, whereas in DevExpress the caption comes from
            ' the rich-edit localizer and so follows the interface language.
            Caption = "&Print"
        End Sub
    End Class

    Public Class PrintPreviewItem
        Inherits DevExpress.XtraBars.BarButtonItem

        Public Sub New()
            ' This caption is also fixed English rather than localized, unlike the DevExpress
            ' item.
            Caption = "Print Pre&view"
        End Sub
    End Class

    Public Class ProtectDocumentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class QuickPrintItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RedoItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RemoveSpacingAfterParagraphItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RemoveSpacingBeforeParagraphItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ReplaceItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ResetTableCellsAllBordersItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SelectTableCellItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SelectTableColumnItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SelectTableElementsItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class SelectTableItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SelectTableRowItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetDoubleParagraphSpacingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectBehindTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectBottomCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectBottomLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectBottomRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectInFrontOfTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectMiddleCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectMiddleLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectMiddleRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectSquareTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectThroughTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTightTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTopAndBottomTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTopCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTopLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTopRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetLandscapePageOrientationItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetModerateSectionPageMarginsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetNarrowSectionPageMarginsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetNormalSectionPageMarginsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetParagraphHeadingLevelItem
        Inherits DevExpress.XtraBars.BarButtonItem

        Public Property OutlineLevel As Integer
    End Class

    Public Class SetPortraitPageOrientationItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSectionLineNumberingContinuousItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSectionLineNumberingNoneItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSectionLineNumberingRestartNewPageItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSectionLineNumberingRestartNewSectionItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSectionOneColumnItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSectionThreeColumnsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSectionTwoColumnsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSesquialteralParagraphSpacingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSingleParagraphSpacingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetWideSectionPageMarginsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowAllFieldCodesItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowAllFieldResultsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowColumnsSetupFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowDeleteTableCellsFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowLineNumberingFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowLineSpacingFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowPageMarginsSetupFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowSplitTableCellsForm
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowTableOptionsFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowTablePropertiesFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SplitTableItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToDraftViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToPrintLayoutViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToSimpleViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleBulletedListItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleDifferentFirstPageItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleDifferentOddAndEvenPagesItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontBoldItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontDoubleStrikeoutItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontDoubleUnderlineItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontItalicItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontStrikeoutItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontSubscriptItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontSuperscriptItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontUnderlineItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleLinkToPreviousItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleMultiLevelListItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleNumberingListItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentCenterItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentJustifyItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentLeftItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentRightItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphSuppressLineNumbersItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleShowHorizontalRulerItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleShowTableGridLinesItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleShowVerticalRulerItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleShowWhitespaceItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableAutoFitContentsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableAutoFitItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ToggleTableAutoFitWindowItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsAllBordersItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsBottomBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsBottomCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsBottomLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsBottomRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsInsideBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsInsideHorizontalBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsInsideVerticalBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsLeftBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsMiddleCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsMiddleLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsMiddleRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsOutsideBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsRightBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsTopBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsTopCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsTopLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsTopRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableFixedColumnWidthItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTextCaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleViewMergedDataItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class UndoItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class UnprotectDocumentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class UpdateTableOfContentsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ZoomInItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ZoomOutItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

End Namespace
