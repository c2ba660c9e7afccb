Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim OptionsSpelling1 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem27 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem29 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem31 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem33 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim OptionsSpelling2 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim HunspellDictionary1 As DevExpress.XtraSpellChecker.HunspellDictionary = New DevExpress.XtraSpellChecker.HunspellDictionary()
        Dim SpellCheckerCustomDictionary1 As DevExpress.XtraSpellChecker.SpellCheckerCustomDictionary = New DevExpress.XtraSpellChecker.SpellCheckerCustomDictionary()
        Me.ribbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ribbonControl.ExpandCollapseItem, Me.iExit, Me.iHelp, Me.iAbout, Me.siStatus, Me.siInfo, Me.rgbiSkins, Me.ChangeFloatingObjectFillColorItem1, Me.ChangeFloatingObjectOutlineColorItem1, Me.ChangeFloatingObjectOutlineWeightItem1, Me.ChangeFloatingObjectTextWrapTypeItem1, Me.SetFloatingObjectSquareTextWrapTypeItem1, Me.SetFloatingObjectTightTextWrapTypeItem1, Me.SetFloatingObjectThroughTextWrapTypeItem1, Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1, Me.SetFloatingObjectBehindTextWrapTypeItem1, Me.SetFloatingObjectInFrontOfTextWrapTypeItem1, Me.ChangeFloatingObjectAlignmentItem1, Me.SetFloatingObjectTopLeftAlignmentItem1, Me.SetFloatingObjectTopCenterAlignmentItem1, Me.SetFloatingObjectTopRightAlignmentItem1, Me.SetFloatingObjectMiddleLeftAlignmentItem1, Me.SetFloatingObjectMiddleCenterAlignmentItem1, Me.SetFloatingObjectMiddleRightAlignmentItem1, Me.SetFloatingObjectBottomLeftAlignmentItem1, Me.SetFloatingObjectBottomCenterAlignmentItem1, Me.SetFloatingObjectBottomRightAlignmentItem1, Me.FloatingObjectBringForwardSubItem1, Me.FloatingObjectBringForwardItem1, Me.FloatingObjectBringToFrontItem1, Me.FloatingObjectBringInFrontOfTextItem1, Me.FloatingObjectSendBackwardSubItem1, Me.FloatingObjectSendBackwardItem1, Me.FloatingObjectSendToBackItem1, Me.FloatingObjectSendBehindTextItem1, Me.ChangeTableCellsShadingItem1, Me.ChangeTableBordersItem1, Me.ToggleTableCellsBottomBorderItem1, Me.ToggleTableCellsTopBorderItem1, Me.ToggleTableCellsLeftBorderItem1, Me.ToggleTableCellsRightBorderItem1, Me.ResetTableCellsAllBordersItem1, Me.ToggleTableCellsAllBordersItem1, Me.ToggleTableCellsOutsideBorderItem1, Me.ToggleTableCellsInsideBorderItem1, Me.ToggleTableCellsInsideHorizontalBorderItem1, Me.ToggleTableCellsInsideVerticalBorderItem1, Me.ToggleShowTableGridLinesItem1, Me.ChangeTableBorderLineStyleItem1, Me.ChangeTableBorderLineWeightItem1, Me.ChangeTableBorderColorItem1, Me.SelectTableElementsItem1, Me.SelectTableCellItem1, Me.SelectTableColumnItem1, Me.SelectTableRowItem1, Me.SelectTableItem1, Me.ShowTablePropertiesFormItem1, Me.DeleteTableElementsItem1, Me.ShowDeleteTableCellsFormItem1, Me.DeleteTableColumnsItem1, Me.DeleteTableRowsItem1, Me.DeleteTableItem1, Me.InsertTableRowAboveItem1, Me.InsertTableRowBelowItem1, Me.InsertTableColumnToLeftItem1, Me.InsertTableColumnToRightItem1, Me.MergeTableCellsItem1, Me.ShowSplitTableCellsForm1, Me.SplitTableItem1, Me.ToggleTableAutoFitItem1, Me.ToggleTableAutoFitContentsItem1, Me.ToggleTableAutoFitWindowItem1, Me.ToggleTableFixedColumnWidthItem1, Me.ToggleTableCellsTopLeftAlignmentItem1, Me.ToggleTableCellsMiddleLeftAlignmentItem1, Me.ToggleTableCellsBottomLeftAlignmentItem1, Me.ToggleTableCellsTopCenterAlignmentItem1, Me.ToggleTableCellsMiddleCenterAlignmentItem1, Me.ToggleTableCellsBottomCenterAlignmentItem1, Me.ToggleTableCellsTopRightAlignmentItem1, Me.ToggleTableCellsMiddleRightAlignmentItem1, Me.ToggleTableCellsBottomRightAlignmentItem1, Me.ShowTableOptionsFormItem1, Me.GoToPageHeaderItem1, Me.GoToPageFooterItem1, Me.GoToNextHeaderFooterItem1, Me.GoToPreviousHeaderFooterItem1, Me.ToggleLinkToPreviousItem1, Me.ToggleDifferentFirstPageItem1, Me.ToggleDifferentOddAndEvenPagesItem1, Me.ClosePageHeaderFooterItem1, Me.SwitchToSimpleViewItem1, Me.SwitchToDraftViewItem1, Me.SwitchToPrintLayoutViewItem1, Me.ToggleShowHorizontalRulerItem1, Me.ToggleShowVerticalRulerItem1, Me.ZoomOutItem1, Me.ZoomInItem1, Me.CheckSpellingItem1, Me.ProtectDocumentItem1, Me.ChangeRangeEditingPermissionsItem1, Me.UnprotectDocumentItem1, Me.InsertMergeFieldItem1, Me.ShowAllFieldCodesItem1, Me.ShowAllFieldResultsItem1, Me.ToggleViewMergedDataItem1, Me.InsertTableOfContentsItem1, Me.UpdateTableOfContentsItem1, Me.AddParagraphsToTableOfContentItem1, Me.SetParagraphHeadingLevelItem1, Me.SetParagraphHeadingLevelItem2, Me.SetParagraphHeadingLevelItem3, Me.SetParagraphHeadingLevelItem4, Me.SetParagraphHeadingLevelItem5, Me.SetParagraphHeadingLevelItem6, Me.SetParagraphHeadingLevelItem7, Me.SetParagraphHeadingLevelItem8, Me.SetParagraphHeadingLevelItem9, Me.SetParagraphHeadingLevelItem10, Me.InsertCaptionPlaceholderItem1, Me.InsertFiguresCaptionItems1, Me.InsertTablesCaptionItems1, Me.InsertEquationsCaptionItems1, Me.InsertTableOfFiguresPlaceholderItem1, Me.InsertTableOfFiguresItems1, Me.InsertTableOfTablesItems1, Me.InsertTableOfEquationsItems1, Me.ChangeSectionPageMarginsItem1, Me.SetNormalSectionPageMarginsItem1, Me.SetNarrowSectionPageMarginsItem1, Me.SetModerateSectionPageMarginsItem1, Me.SetWideSectionPageMarginsItem1, Me.ShowPageMarginsSetupFormItem1, Me.ChangeSectionPageOrientationItem1, Me.SetPortraitPageOrientationItem1, Me.SetLandscapePageOrientationItem1, Me.ChangeSectionPaperKindItem1, Me.ChangeSectionColumnsItem1, Me.SetSectionOneColumnItem1, Me.SetSectionTwoColumnsItem1, Me.SetSectionThreeColumnsItem1, Me.ShowColumnsSetupFormItem1, Me.InsertBreakItem1, Me.InsertPageBreakItem1, Me.InsertColumnBreakItem1, Me.InsertSectionBreakNextPageItem1, Me.InsertSectionBreakEvenPageItem1, Me.InsertSectionBreakOddPageItem1, Me.ChangeSectionLineNumberingItem1, Me.SetSectionLineNumberingNoneItem1, Me.SetSectionLineNumberingContinuousItem1, Me.SetSectionLineNumberingRestartNewPageItem1, Me.SetSectionLineNumberingRestartNewSectionItem1, Me.ToggleParagraphSuppressLineNumbersItem1, Me.ShowLineNumberingFormItem1, Me.ChangePageColorItem1, Me.InsertTableItem1, Me.InsertPictureItem1, Me.InsertFloatingPictureItem1, Me.InsertBookmarkItem1, Me.InsertHyperlinkItem1, Me.EditPageHeaderItem1, Me.EditPageFooterItem1, Me.InsertPageNumberItem1, Me.InsertPageCountItem1, Me.InsertTextBoxItem1, Me.InsertSymbolItem1, Me.PasteItem1, Me.CutItem1, Me.CopyItem1, Me.PasteSpecialItem1, Me.BarButtonGroup1, Me.ChangeFontNameItem1, Me.ChangeFontSizeItem1, Me.FontSizeIncreaseItem1, Me.FontSizeDecreaseItem1, Me.BarButtonGroup2, Me.ToggleFontBoldItem1, Me.ToggleFontItalicItem1, Me.ToggleFontUnderlineItem1, Me.ToggleFontDoubleUnderlineItem1, Me.ToggleFontStrikeoutItem1, Me.ToggleFontDoubleStrikeoutItem1, Me.ToggleFontSuperscriptItem1, Me.ToggleFontSubscriptItem1, Me.BarButtonGroup3, Me.ChangeFontColorItem1, Me.ChangeFontBackColorItem1, Me.ChangeTextCaseItem1, Me.MakeTextUpperCaseItem1, Me.MakeTextLowerCaseItem1, Me.ToggleTextCaseItem1, Me.ClearFormattingItem1, Me.BarButtonGroup4, Me.ToggleBulletedListItem1, Me.ToggleNumberingListItem1, Me.ToggleMultiLevelListItem1, Me.BarButtonGroup5, Me.DecreaseIndentItem1, Me.IncreaseIndentItem1, Me.BarButtonGroup6, Me.ToggleParagraphAlignmentLeftItem1, Me.ToggleParagraphAlignmentCenterItem1, Me.ToggleParagraphAlignmentRightItem1, Me.ToggleParagraphAlignmentJustifyItem1, Me.ToggleShowWhitespaceItem1, Me.BarButtonGroup7, Me.ChangeParagraphLineSpacingItem1, Me.SetSingleParagraphSpacingItem1, Me.SetSesquialteralParagraphSpacingItem1, Me.SetDoubleParagraphSpacingItem1, Me.ShowLineSpacingFormItem1, Me.AddSpacingBeforeParagraphItem1, Me.RemoveSpacingBeforeParagraphItem1, Me.AddSpacingAfterParagraphItem1, Me.RemoveSpacingAfterParagraphItem1, Me.ChangeParagraphBackColorItem1, Me.GalleryChangeStyleItem1, Me.FindItem1, Me.ReplaceItem1, Me.FileNewItem1, Me.FileOpenItem1, Me.FileSaveItem1, Me.FileSaveAsItem1, Me.QuickPrintItem1, Me.PrintItem1, Me.PrintPreviewItem1, Me.UndoItem1, Me.RedoItem1, Me.BarButtonItem1, Me.BarEditComboZoom, Me.BarButtonItemSimpleView, Me.BarButtonItemDraftView, Me.BarButtonItemPrintView, Me.BarButtonItemWordCount, Me.BarButtonItemNew, Me.BarButtonItemOpen, Me.BarButtonItemClose, Me.BarButtonItemOptions, Me.BarButtonItemSaveAs, Me.BarButtonItemSave, Me.BarButtonItem2, Me.BarSubItemRecentFiles, Me.BarButtonbvOpen, Me.BarButtonbvOpenCopy, Me.BarButtonbvRemove, Me.BarButtonItem6, Me.BarButtonbvOpenFolder, Me.BarButtonbvRemoveFolder, Me.BarButtonThesaurus, Me.BarButtonSpellCheck, Me.BarCheckItemSpellCheckAsYouType, Me.BarButtonGroupSpelling, Me.BarLinkContainerItem1, Me.BarButtonItemDictation, Me.BarButtonItemRead, Me.BarButtonItemSpeechOptions, Me.BarButtonItemSpeechTest, Me.BarEditItemSpeechInfo, Me.BarEditItemConfidenceLevel, Me.BarEditItemConfidence, Me.BarStaticItemAlt1, Me.BarStaticItemAlt2, Me.BarStaticItemAlt3, Me.BarStaticItemAlt4, Me.BarStaticItemAlt5, Me.BarStaticItemAlt6, Me.BarStaticItemAlt7, Me.BarStaticItemAlt8, Me.BarStaticItemAlt9, Me.BarStaticItemAlt10, Me.BarStaticItemAltCancel, Me.BarEditItemProgressSave, Me.BarButtonItemStatusBarSave, Me.BarButtonItemStyles, Me.BarButtonItemCheckType, Me.BarButtonWordCount, Me.BarButtonItemClearStyle, Me.BarButtonItemEditStyle, Me.BarButtonItemNewStyle, Me.BarButtonItemHelp, Me.BarButtonItemPhrases, Me.BarButtonItemVideos, Me.BarButtonItemDictionary, Me.BarButtonItemWordList, Me.BarButtonItemOptionsSpeech, Me.BarButtonItemSpeechHelp, Me.BarButtonItemSmallVideos, Me.BarEditItemAudioLevel, Me.BarButtonItemStatus, Me.BarButtonItemSystemSettings, Me.BarButtonMicrophone, Me.BarButtonTutorial, Me.BarButtonTraining, Me.BarButtonSpeechTest})
        Me.ribbonControl.LargeImages = Me.ribbonImageCollectionLarge
        Me.ribbonControl.Location = New System.Drawing.Point(0, 0)
        Me.ribbonControl.MaxItemId = 383
        Me.ribbonControl.Name = "ribbonControl"
        Me.ribbonControl.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.FloatingPictureToolsRibbonPageCategory1, Me.TableToolsRibbonPageCategory1, Me.HeaderFooterToolsRibbonPageCategory1})
        Me.ribbonControl.PageHeaderItemLinks.Add(Me.iAbout)
        Me.ribbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.FileRibbonPage1, Me.HomeRibbonPage1, Me.RibbonPageDictation, Me.InsertRibbonPage1, Me.PageLayoutRibbonPage1, Me.ReferencesRibbonPage1, Me.ReviewRibbonPage1, Me.MailingsRibbonPage1, Me.ViewRibbonPage1, Me.RibbonPageSkins})
        Me.ribbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemFloatingObjectOutlineWeight1, Me.RepositoryItemBorderLineStyle1, Me.RepositoryItemBorderLineWeight1, Me.RepositoryItemFontEdit1, Me.RepositoryItemRichEditFontSizeEdit1, Me.RepositoryItemZoomTrackBar1, Me.RepositoryItemTrackBar1, Me.RepositoryItemSpinEdit1, Me.RepositoryItemComboBox1, Me.RepositoryItemMRUEdit1, Me.RepositoryItemMemoEdit1, Me.RepositoryItemSpinEdit2, Me.RepositoryItemMemoEdit2, Me.RepositoryItemProgressBar1, Me.RepositoryItemLookUpEdit1, Me.RepositoryItemSearchLookUpEdit1, Me.RepositoryItemProgressBar2})
        Me.ribbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.ribbonControl.Size = New System.Drawing.Size(1048, 144)
        Me.ribbonControl.StatusBar = Me.d
        Me.ribbonControl.Toolbar.ItemLinks.Add(Me.BarButtonItemSave)
        Me.ribbonControl.Toolbar.ItemLinks.Add(Me.UndoItem1)
        Me.ribbonControl.Toolbar.ItemLinks.Add(Me.RedoItem1)
        Me.ribbonControl.Toolbar.ItemLinks.Add(Me.PrintItem1)
        Me.ribbonControl.Toolbar.ItemLinks.Add(Me.PrintPreviewItem1)
        '
        'BackstageViewControl1
        '
        Me.BackstageViewControl1.ColorScheme = DevExpress.XtraBars.Ribbon.RibbonControlColorScheme.[Default]
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl1)
        Me.BackstageViewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackstageViewControl1.Items.Add(Me.bvButtonSave)
        Me.BackstageViewControl1.Items.Add(Me.bvSaveAs)
        Me.BackstageViewControl1.Items.Add(Me.bvButtonNew)
        Me.BackstageViewControl1.Items.Add(Me.bvButtonOpen)
        Me.BackstageViewControl1.Items.Add(Me.bvButtonClose)
        Me.BackstageViewControl1.Items.Add(Me.bvTabRecent)
        Me.BackstageViewControl1.Items.Add(Me.bvButtonInfo)
        Me.BackstageViewControl1.Items.Add(Me.bvButtonPrint)
        Me.BackstageViewControl1.Items.Add(Me.bvButtonPrintPreview)
        Me.BackstageViewControl1.Items.Add(Me.bvButtonOptions)
        Me.BackstageViewControl1.Items.Add(Me.bvButtonHelp)
        Me.BackstageViewControl1.Items.Add(Me.bvButtonExit)
        Me.BackstageViewControl1.Location = New System.Drawing.Point(0, 144)
        Me.BackstageViewControl1.Name = "BackstageViewControl1"
        Me.BackstageViewControl1.Ribbon = Me.ribbonControl
        Me.BackstageViewControl1.SelectedTab = Me.bvTabRecent
        Me.BackstageViewControl1.SelectedTabIndex = 5
        Me.BackstageViewControl1.Size = New System.Drawing.Size(1048, 575)
        Me.BackstageViewControl1.TabIndex = 12
        Me.BackstageViewControl1.Text = "BackstageViewControl1"
        '
        'BackstageViewClientControl1
        '
        Me.BackstageViewClientControl1.Controls.Add(Me.SplitContainerControl1)
        Me.BackstageViewClientControl1.Location = New System.Drawing.Point(132, 0)
        Me.BackstageViewClientControl1.Name = "BackstageViewClientControl1"
        Me.BackstageViewClientControl1.Size = New System.Drawing.Size(916, 575)
        Me.BackstageViewClientControl1.TabIndex = 0
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Padding = New System.Windows.Forms.Padding(8)
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.AutoScroll = True
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PopupPhrases)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.AutoScroll = True
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(916, 575)
        Me.SplitContainerControl1.SplitterPosition = 434
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'PopupPhrases
        '
        Me.PopupPhrases.AlwaysScrollActiveControlIntoView = False
        Me.PopupPhrases.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PopupPhrases.Controls.Add(Me.SplitContainerControl2)
        Me.PopupPhrases.Location = New System.Drawing.Point(20, 3)
        Me.PopupPhrases.Name = "PopupPhrases"
        Me.PopupPhrases.Ribbon = Me.ribbonControl
        Me.PopupPhrases.ShowCloseButton = True
        Me.PopupPhrases.ShowSizeGrip = True
        Me.PopupPhrases.Size = New System.Drawing.Size(382, 400)
        Me.PopupPhrases.TabIndex = 0
        Me.PopupPhrases.Visible = False
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.AlwaysScrollActiveControlIntoView = False
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.IsSplitterFixed = True
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ButtonClose)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ButtonClear)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.TextEditSearch)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ButtonSearch)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.ListBoxPhrases)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(382, 400)
        Me.SplitContainerControl2.SplitterPosition = 24
        Me.SplitContainerControl2.TabIndex = 4
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(333, 1)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(49, 23)
        Me.ButtonClose.TabIndex = 4
        Me.ButtonClose.Text = "Close"
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(263, 1)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(49, 23)
        Me.ButtonClear.TabIndex = 3
        Me.ButtonClear.Text = "Clear"
        '
        'TextEditSearch
        '
        Me.TextEditSearch.Location = New System.Drawing.Point(0, 3)
        Me.TextEditSearch.MenuManager = Me.ribbonControl
        Me.TextEditSearch.Name = "TextEditSearch"
        Me.spellChecker.SetShowSpellCheckMenu(Me.TextEditSearch, True)
        Me.TextEditSearch.Size = New System.Drawing.Size(202, 20)
        Me.spellChecker.SetSpellCheckerOptions(Me.TextEditSearch, OptionsSpelling1)
        Me.TextEditSearch.TabIndex = 1
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(208, 1)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(49, 23)
        Me.ButtonSearch.TabIndex = 2
        Me.ButtonSearch.Text = "Search"
        '
        'ListBoxPhrases
        '
        Me.ListBoxPhrases.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.ListBoxPhrases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxPhrases.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxPhrases.Name = "ListBoxPhrases"
        Me.ListBoxPhrases.Size = New System.Drawing.Size(382, 371)
        Me.ListBoxPhrases.TabIndex = 3
        Me.ListBoxPhrases.TabStop = False
        '
        'bvButtonSave
        '
        Me.bvButtonSave.Caption = "Save"
        Me.bvButtonSave.CloseBackstageViewOnClick = False
        Me.bvButtonSave.Glyph = CType(resources.GetObject("bvButtonSave.Glyph"), System.Drawing.Image)
        Me.bvButtonSave.Name = "bvButtonSave"
        ToolTipTitleItem18.Text = "Save (Ctrl+S)"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Save the current document."
        SuperToolTip7.Items.Add(ToolTipTitleItem18)
        SuperToolTip7.Items.Add(ToolTipItem19)
        Me.bvButtonSave.SuperTip = SuperToolTip7
        '
        'bvSaveAs
        '
        Me.bvSaveAs.Caption = "Save As"
        Me.bvSaveAs.CloseBackstageViewOnClick = False
        Me.bvSaveAs.Glyph = CType(resources.GetObject("bvSaveAs.Glyph"), System.Drawing.Image)
        Me.bvSaveAs.Name = "bvSaveAs"
        ToolTipTitleItem20.Text = "Save As (F12)"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Open the Save As dialog box to select a file format and save the document to a n" & _
    "ew location."
        SuperToolTip8.Items.Add(ToolTipTitleItem20)
        SuperToolTip8.Items.Add(ToolTipItem21)
        Me.bvSaveAs.SuperTip = SuperToolTip8
        '
        'bvButtonNew
        '
        Me.bvButtonNew.Caption = "New"
        Me.bvButtonNew.CloseBackstageViewOnClick = False
        Me.bvButtonNew.Glyph = CType(resources.GetObject("bvButtonNew.Glyph"), System.Drawing.Image)
        Me.bvButtonNew.Name = "bvButtonNew"
        ToolTipTitleItem22.Text = "New (Ctrl+N)"
        ToolTipItem23.LeftIndent = 6
        ToolTipItem23.Text = "Create a new document."
        SuperToolTip9.Items.Add(ToolTipTitleItem22)
        SuperToolTip9.Items.Add(ToolTipItem23)
        Me.bvButtonNew.SuperTip = SuperToolTip9
        '
        'bvButtonOpen
        '
        Me.bvButtonOpen.Caption = "Open"
        Me.bvButtonOpen.CloseBackstageViewOnClick = False
        Me.bvButtonOpen.Glyph = CType(resources.GetObject("bvButtonOpen.Glyph"), System.Drawing.Image)
        Me.bvButtonOpen.Name = "bvButtonOpen"
        ToolTipTitleItem24.Text = "Open (Ctrl+O)"
        ToolTipItem25.LeftIndent = 6
        ToolTipItem25.Text = "Open a document."
        SuperToolTip10.Items.Add(ToolTipTitleItem24)
        SuperToolTip10.Items.Add(ToolTipItem25)
        Me.bvButtonOpen.SuperTip = SuperToolTip10
        '
        'bvButtonClose
        '
        Me.bvButtonClose.Caption = "Close"
        Me.bvButtonClose.CloseBackstageViewOnClick = False
        Me.bvButtonClose.Glyph = CType(resources.GetObject("bvButtonClose.Glyph"), System.Drawing.Image)
        Me.bvButtonClose.Name = "bvButtonClose"
        ToolTipTitleItem26.Text = "Close"
        ToolTipItem27.LeftIndent = 6
        ToolTipItem27.Text = "Close the current document."
        SuperToolTip11.Items.Add(ToolTipTitleItem26)
        SuperToolTip11.Items.Add(ToolTipItem27)
        Me.bvButtonClose.SuperTip = SuperToolTip11
        '
        'bvTabRecent
        '
        Me.bvTabRecent.Caption = "Recent"
        Me.bvTabRecent.ContentControl = Me.BackstageViewClientControl1
        Me.bvTabRecent.Name = "bvTabRecent"
        Me.bvTabRecent.Selected = True
        '
        'bvButtonInfo
        '
        Me.bvButtonInfo.Caption = "Info"
        Me.bvButtonInfo.Glyph = CType(resources.GetObject("bvButtonInfo.Glyph"), System.Drawing.Image)
        Me.bvButtonInfo.Name = "bvButtonInfo"
        '
        'bvButtonPrint
        '
        Me.bvButtonPrint.Caption = "Print"
        Me.bvButtonPrint.CloseBackstageViewOnClick = False
        Me.bvButtonPrint.Glyph = CType(resources.GetObject("bvButtonPrint.Glyph"), System.Drawing.Image)
        Me.bvButtonPrint.Name = "bvButtonPrint"
        ToolTipTitleItem28.Text = "Print (Ctrl+P)"
        ToolTipItem29.LeftIndent = 6
        ToolTipItem29.Text = "Print the current document."
        SuperToolTip12.Items.Add(ToolTipTitleItem28)
        SuperToolTip12.Items.Add(ToolTipItem29)
        Me.bvButtonPrint.SuperTip = SuperToolTip12
        '
        'bvButtonPrintPreview
        '
        Me.bvButtonPrintPreview.Caption = "Print Preview"
        Me.bvButtonPrintPreview.CloseBackstageViewOnClick = False
        Me.bvButtonPrintPreview.Glyph = CType(resources.GetObject("bvButtonPrintPreview.Glyph"), System.Drawing.Image)
        Me.bvButtonPrintPreview.Name = "bvButtonPrintPreview"
        ToolTipTitleItem30.Text = "Print Preview"
        ToolTipItem31.LeftIndent = 6
        ToolTipItem31.Text = "Preview pages before printing."
        SuperToolTip13.Items.Add(ToolTipTitleItem30)
        SuperToolTip13.Items.Add(ToolTipItem31)
        Me.bvButtonPrintPreview.SuperTip = SuperToolTip13
        '
        'bvButtonOptions
        '
        Me.bvButtonOptions.Caption = "Options"
        Me.bvButtonOptions.CloseBackstageViewOnClick = False
        Me.bvButtonOptions.Glyph = CType(resources.GetObject("bvButtonOptions.Glyph"), System.Drawing.Image)
        Me.bvButtonOptions.Name = "bvButtonOptions"
        '
        'bvButtonHelp
        '
        Me.bvButtonHelp.Caption = "Help"
        Me.bvButtonHelp.Glyph = CType(resources.GetObject("bvButtonHelp.Glyph"), System.Drawing.Image)
        Me.bvButtonHelp.Name = "bvButtonHelp"
        '
        'bvButtonExit
        '
        Me.bvButtonExit.Caption = "Exit"
        Me.bvButtonExit.Glyph = CType(resources.GetObject("bvButtonExit.Glyph"), System.Drawing.Image)
        Me.bvButtonExit.Name = "bvButtonExit"
        '
        'ribbonImageCollection
        '
        Me.ribbonImageCollection.ImageStream = CType(resources.GetObject("ribbonImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ribbonImageCollection.Images.SetKeyName(0, "Ribbon_New_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(1, "Ribbon_Open_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(2, "Ribbon_Close_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(3, "Ribbon_Find_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(4, "Ribbon_Save_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(5, "Ribbon_SaveAs_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(6, "Ribbon_Exit_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(7, "Ribbon_Content_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(8, "Ribbon_Info_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(9, "Ribbon_Bold_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(10, "Ribbon_Italic_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(11, "Ribbon_Underline_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(12, "Ribbon_AlignLeft_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(13, "Ribbon_AlignCenter_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(14, "Ribbon_AlignRight_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(15, "Warning_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(16, "1372674773_question_frame.png")
        Me.ribbonImageCollection.Images.SetKeyName(17, "blank.png")
        Me.ribbonImageCollection.Images.SetKeyName(18, "MicrophoneSmall.png")
        Me.ribbonImageCollection.Images.SetKeyName(19, "MicrophoneSmall_On.png")
        '
        'iExit
        '
        Me.iExit.Caption = "Exit"
        Me.iExit.Description = "Closes this program after prompting you to save unsaved data."
        Me.iExit.Hint = "Closes this program after prompting you to save unsaved data"
        Me.iExit.Id = 20
        Me.iExit.ImageIndex = 6
        Me.iExit.LargeImageIndex = 6
        Me.iExit.Name = "iExit"
        '
        'iHelp
        '
        Me.iHelp.Caption = "Help"
        Me.iHelp.Description = "Start the program help system."
        Me.iHelp.Hint = "Start the program help system"
        Me.iHelp.Id = 22
        Me.iHelp.ImageIndex = 7
        Me.iHelp.LargeImageIndex = 7
        Me.iHelp.Name = "iHelp"
        '
        'iAbout
        '
        Me.iAbout.Caption = "About"
        Me.iAbout.Description = "Displays general program information."
        Me.iAbout.Id = 24
        Me.iAbout.ImageIndex = 16
        Me.iAbout.LargeImageIndex = 8
        Me.iAbout.Name = "iAbout"
        ToolTipTitleItem32.Text = "Help"
        ToolTipItem33.LeftIndent = 6
        ToolTipItem33.Text = "Open JalleTix Help"
        SuperToolTip14.Items.Add(ToolTipTitleItem32)
        SuperToolTip14.Items.Add(ToolTipItem33)
        Me.iAbout.SuperTip = SuperToolTip14
        '
        'siStatus
        '
        Me.siStatus.Caption = "Some Status Info"
        Me.siStatus.Id = 31
        Me.siStatus.Name = "siStatus"
        Me.siStatus.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'siInfo
        '
        Me.siInfo.Caption = "Word Count"
        Me.siInfo.Id = 32
        Me.siInfo.Name = "siInfo"
        Me.siInfo.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'rgbiSkins
        '
        Me.rgbiSkins.Caption = "Skins"
        Me.rgbiSkins.Gallery.AllowHoverImages = True
        Me.rgbiSkins.Gallery.Appearance.ItemCaptionAppearance.Normal.Options.UseFont = True
        Me.rgbiSkins.Gallery.Appearance.ItemCaptionAppearance.Normal.Options.UseTextOptions = True
        Me.rgbiSkins.Gallery.Appearance.ItemCaptionAppearance.Normal.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.rgbiSkins.Gallery.FixedHoverImageSize = False
        Me.rgbiSkins.Gallery.ImageSize = New System.Drawing.Size(32, 17)
        Me.rgbiSkins.Gallery.ItemImageLocation = DevExpress.Utils.Locations.Top
        Me.rgbiSkins.Gallery.MinimumColumnCount = 5
        Me.rgbiSkins.Gallery.RowCount = 4
        Me.rgbiSkins.Id = 60
        Me.rgbiSkins.Name = "rgbiSkins"
        '
        'ChangeFloatingObjectFillColorItem1
        '
        Me.ChangeFloatingObjectFillColorItem1.Id = 69
        Me.ChangeFloatingObjectFillColorItem1.Name = "ChangeFloatingObjectFillColorItem1"
        '
        'ChangeFloatingObjectOutlineColorItem1
        '
        Me.ChangeFloatingObjectOutlineColorItem1.Id = 70
        Me.ChangeFloatingObjectOutlineColorItem1.Name = "ChangeFloatingObjectOutlineColorItem1"
        '
        'ChangeFloatingObjectOutlineWeightItem1
        '
        Me.ChangeFloatingObjectOutlineWeightItem1.Edit = Me.RepositoryItemFloatingObjectOutlineWeight1
        Me.ChangeFloatingObjectOutlineWeightItem1.EditValue = 20
        Me.ChangeFloatingObjectOutlineWeightItem1.Id = 71
        Me.ChangeFloatingObjectOutlineWeightItem1.Name = "ChangeFloatingObjectOutlineWeightItem1"
        '
        'RepositoryItemFloatingObjectOutlineWeight1
        '
        Me.RepositoryItemFloatingObjectOutlineWeight1.AutoHeight = False
        Me.RepositoryItemFloatingObjectOutlineWeight1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFloatingObjectOutlineWeight1.Control = Me.richEditControl
        Me.RepositoryItemFloatingObjectOutlineWeight1.Name = "RepositoryItemFloatingObjectOutlineWeight1"
        '
        'richEditControl
        '
        Me.richEditControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.richEditControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.richEditControl.Location = New System.Drawing.Point(0, 144)
        Me.richEditControl.MenuManager = Me.ribbonControl
        Me.richEditControl.Name = "richEditControl"
        Me.richEditControl.Options.AutoCorrect.CorrectTwoInitialCapitals = True
        Me.richEditControl.Options.AutoCorrect.UseSpellCheckerSuggestions = True
        Me.richEditControl.Options.DocumentCapabilities.ParagraphFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.richEditControl.Options.DocumentCapabilities.Paragraphs = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.richEditControl.Options.DocumentCapabilities.ParagraphStyle = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.richEditControl.Options.Fields.UseCurrentCultureDateTimeFormat = False
        Me.richEditControl.Options.MailMerge.KeepLastParagraph = False
        Me.spellChecker.SetShowSpellCheckMenu(Me.richEditControl, False)
        Me.richEditControl.Size = New System.Drawing.Size(1048, 575)
        Me.richEditControl.SpellChecker = Me.spellChecker
        Me.spellChecker.SetSpellCheckerOptions(Me.richEditControl, OptionsSpelling2)
        Me.richEditControl.TabIndex = 2
        '
        'spellChecker
        '
        Me.spellChecker.Culture = New System.Globalization.CultureInfo("en-US")
        HunspellDictionary1.Culture = New System.Globalization.CultureInfo("en-US")
        HunspellDictionary1.DictionaryPath = "C:\Users\DevUser\Documents\Visual Studio 2010\Projects\JalleTix\JalleTix\Dic" & _
    "tionaries\en_US.dic"
        HunspellDictionary1.GrammarPath = "C:\Users\DevUser\Documents\Visual Studio 2010\Projects\JalleTix\JalleTix\Dic" & _
    "tionaries\en_US.aff"
        SpellCheckerCustomDictionary1.AlphabetPath = "C:\Users\DevUser\Documents\Visual Studio 2010\Projects\JalleTix\JalleTix\Dic" & _
    "tionaries\EnglishAlphabet.txt"
        SpellCheckerCustomDictionary1.CacheKey = Nothing
        SpellCheckerCustomDictionary1.Culture = New System.Globalization.CultureInfo("en-US")
        SpellCheckerCustomDictionary1.DictionaryPath = "C:\Users\DevUser\Documents\Visual Studio 2010\Projects\JalleTix\JalleTix\Dic" & _
    "tionaries\CustomEnglish.dic"
        SpellCheckerCustomDictionary1.Encoding = System.Text.Encoding.GetEncoding(437)
        Me.spellChecker.Dictionaries.Add(HunspellDictionary1)
        Me.spellChecker.Dictionaries.Add(SpellCheckerCustomDictionary1)
        Me.spellChecker.ParentContainer = Nothing
        '
        'ChangeFloatingObjectTextWrapTypeItem1
        '
        Me.ChangeFloatingObjectTextWrapTypeItem1.Id = 72
        Me.ChangeFloatingObjectTextWrapTypeItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectSquareTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTightTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectThroughTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBehindTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectInFrontOfTextWrapTypeItem1)})
        Me.ChangeFloatingObjectTextWrapTypeItem1.Name = "ChangeFloatingObjectTextWrapTypeItem1"
        '
        'SetFloatingObjectSquareTextWrapTypeItem1
        '
        Me.SetFloatingObjectSquareTextWrapTypeItem1.Id = 73
        Me.SetFloatingObjectSquareTextWrapTypeItem1.Name = "SetFloatingObjectSquareTextWrapTypeItem1"
        '
        'SetFloatingObjectTightTextWrapTypeItem1
        '
        Me.SetFloatingObjectTightTextWrapTypeItem1.Id = 74
        Me.SetFloatingObjectTightTextWrapTypeItem1.Name = "SetFloatingObjectTightTextWrapTypeItem1"
        '
        'SetFloatingObjectThroughTextWrapTypeItem1
        '
        Me.SetFloatingObjectThroughTextWrapTypeItem1.Id = 75
        Me.SetFloatingObjectThroughTextWrapTypeItem1.Name = "SetFloatingObjectThroughTextWrapTypeItem1"
        '
        'SetFloatingObjectTopAndBottomTextWrapTypeItem1
        '
        Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1.Id = 76
        Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1.Name = "SetFloatingObjectTopAndBottomTextWrapTypeItem1"
        '
        'SetFloatingObjectBehindTextWrapTypeItem1
        '
        Me.SetFloatingObjectBehindTextWrapTypeItem1.Id = 77
        Me.SetFloatingObjectBehindTextWrapTypeItem1.Name = "SetFloatingObjectBehindTextWrapTypeItem1"
        '
        'SetFloatingObjectInFrontOfTextWrapTypeItem1
        '
        Me.SetFloatingObjectInFrontOfTextWrapTypeItem1.Id = 78
        Me.SetFloatingObjectInFrontOfTextWrapTypeItem1.Name = "SetFloatingObjectInFrontOfTextWrapTypeItem1"
        '
        'ChangeFloatingObjectAlignmentItem1
        '
        Me.ChangeFloatingObjectAlignmentItem1.Id = 79
        Me.ChangeFloatingObjectAlignmentItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopLeftAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopCenterAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopRightAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectMiddleLeftAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectMiddleCenterAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectMiddleRightAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBottomLeftAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBottomCenterAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBottomRightAlignmentItem1)})
        Me.ChangeFloatingObjectAlignmentItem1.Name = "ChangeFloatingObjectAlignmentItem1"
        '
        'SetFloatingObjectTopLeftAlignmentItem1
        '
        Me.SetFloatingObjectTopLeftAlignmentItem1.Id = 80
        Me.SetFloatingObjectTopLeftAlignmentItem1.Name = "SetFloatingObjectTopLeftAlignmentItem1"
        '
        'SetFloatingObjectTopCenterAlignmentItem1
        '
        Me.SetFloatingObjectTopCenterAlignmentItem1.Id = 81
        Me.SetFloatingObjectTopCenterAlignmentItem1.Name = "SetFloatingObjectTopCenterAlignmentItem1"
        '
        'SetFloatingObjectTopRightAlignmentItem1
        '
        Me.SetFloatingObjectTopRightAlignmentItem1.Id = 82
        Me.SetFloatingObjectTopRightAlignmentItem1.Name = "SetFloatingObjectTopRightAlignmentItem1"
        '
        'SetFloatingObjectMiddleLeftAlignmentItem1
        '
        Me.SetFloatingObjectMiddleLeftAlignmentItem1.Id = 83
        Me.SetFloatingObjectMiddleLeftAlignmentItem1.Name = "SetFloatingObjectMiddleLeftAlignmentItem1"
        '
        'SetFloatingObjectMiddleCenterAlignmentItem1
        '
        Me.SetFloatingObjectMiddleCenterAlignmentItem1.Id = 84
        Me.SetFloatingObjectMiddleCenterAlignmentItem1.Name = "SetFloatingObjectMiddleCenterAlignmentItem1"
        '
        'SetFloatingObjectMiddleRightAlignmentItem1
        '
        Me.SetFloatingObjectMiddleRightAlignmentItem1.Id = 85
        Me.SetFloatingObjectMiddleRightAlignmentItem1.Name = "SetFloatingObjectMiddleRightAlignmentItem1"
    End Sub
End Class
