Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip23 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip24 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        '
        'PopupMenuSettings
        '
        Me.PopupMenuSettings.ItemLinks.Add(Me.BarButtonTutorial)
        Me.PopupMenuSettings.ItemLinks.Add(Me.BarButtonTraining)
        Me.PopupMenuSettings.ItemLinks.Add(Me.BarButtonSpeechTest)
        Me.PopupMenuSettings.Name = "PopupMenuSettings"
        Me.PopupMenuSettings.Ribbon = Me.ribbonControl
        '
        'BarButtonItemSystemSettings
        '
        Me.BarButtonItemSystemSettings.Caption = "Speech Recognition Settings"
        Me.BarButtonItemSystemSettings.Glyph = CType(resources.GetObject("BarButtonItemSystemSettings.Glyph"), System.Drawing.Image)
        Me.BarButtonItemSystemSettings.Id = 378
        Me.BarButtonItemSystemSettings.Name = "BarButtonItemSystemSettings"
        '
        'BarButtonMicrophone
        '
        Me.BarButtonMicrophone.Caption = "Set Up Your Microphone"
        Me.BarButtonMicrophone.Glyph = CType(resources.GetObject("BarButtonMicrophone.Glyph"), System.Drawing.Image)
        Me.BarButtonMicrophone.Id = 379
        Me.BarButtonMicrophone.Name = "BarButtonMicrophone"
        '
        'BarButtonTutorial
        '
        Me.BarButtonTutorial.Caption = "Take the Speech Tutorial"
        Me.BarButtonTutorial.Glyph = CType(resources.GetObject("BarButtonTutorial.Glyph"), System.Drawing.Image)
        Me.BarButtonTutorial.Id = 380
        Me.BarButtonTutorial.Name = "BarButtonTutorial"
        '
        'BarButtonTraining
        '
        Me.BarButtonTraining.Caption = "Train the Computer to Understand You"
        Me.BarButtonTraining.Glyph = CType(resources.GetObject("BarButtonTraining.Glyph"), System.Drawing.Image)
        Me.BarButtonTraining.Id = 381
        Me.BarButtonTraining.Name = "BarButtonTraining"
        '
        'BarButtonSpeechTest
        '
        Me.BarButtonSpeechTest.Caption = "Check Your Speech Recognition Setup"
        Me.BarButtonSpeechTest.Glyph = CType(resources.GetObject("BarButtonSpeechTest.Glyph"), System.Drawing.Image)
        Me.BarButtonSpeechTest.Id = 382
        Me.BarButtonSpeechTest.Name = "BarButtonSpeechTest"
        '
        'BarButtonItemSpeechTest
        '
        Me.BarButtonItemSpeechTest.Caption = "Speech Test"
        Me.BarButtonItemSpeechTest.Id = 341
        Me.BarButtonItemSpeechTest.Name = "BarButtonItemSpeechTest"
        '
        'BarEditItemSpeechInfo
        '
        Me.BarEditItemSpeechInfo.CanOpenEdit = False
        Me.BarEditItemSpeechInfo.Edit = Me.RepositoryItemMemoEdit1
        Me.BarEditItemSpeechInfo.EditHeight = 35
        Me.BarEditItemSpeechInfo.Glyph = CType(resources.GetObject("BarEditItemSpeechInfo.Glyph"), System.Drawing.Image)
        Me.BarEditItemSpeechInfo.Id = 342
        Me.BarEditItemSpeechInfo.Name = "BarEditItemSpeechInfo"
        ToolTipTitleItem7.Text = "Speech Status"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Indicates the current status of the speech recognizer. It also provides feedback " & _
            "as to whether your dictation was understood and commands were completed successfu" & _
            "lly."
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem8)
        Me.BarEditItemSpeechInfo.SuperTip = SuperToolTip7
        Me.BarEditItemSpeechInfo.Width = 220
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.AllowFocused = False
        Me.RepositoryItemMemoEdit1.Appearance.BorderColor = System.Drawing.Color.Firebrick
        Me.RepositoryItemMemoEdit1.Appearance.Options.UseBorderColor = True
        Me.RepositoryItemMemoEdit1.Appearance.Options.UseTextOptions = True
        Me.RepositoryItemMemoEdit1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'BarEditItemConfidenceLevel
        '
        Me.BarEditItemConfidenceLevel.Caption = "Confidence Level"
        Me.BarEditItemConfidenceLevel.Edit = Me.RepositoryItemSpinEdit2
        Me.BarEditItemConfidenceLevel.EditValue = 50
        Me.BarEditItemConfidenceLevel.Id = 343
        Me.BarEditItemConfidenceLevel.Name = "BarEditItemConfidenceLevel"
        ToolTipTitleItem8.Text = "Confidence Level"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = resources.GetString("ToolTipItem45.Text")
        SuperToolTip8.Items.Add(ToolTipTitleItem8)
        SuperToolTip8.Items.Add(ToolTipItem9)
        Me.BarEditItemConfidenceLevel.SuperTip = SuperToolTip8
        Me.BarEditItemConfidenceLevel.Width = 40
        '
        'RepositoryItemSpinEdit2
        '
        Me.RepositoryItemSpinEdit2.AutoHeight = False
        Me.RepositoryItemSpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemSpinEdit2.IsFloatValue = False
        Me.RepositoryItemSpinEdit2.Mask.EditMask = "N00"
        Me.RepositoryItemSpinEdit2.MaxLength = 3
        Me.RepositoryItemSpinEdit2.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.RepositoryItemSpinEdit2.Name = "RepositoryItemSpinEdit2"
        '
        'BarEditItemConfidence
        '
        Me.BarEditItemConfidence.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarEditItemConfidence.Caption = "Confidence Score"
        Me.BarEditItemConfidence.Edit = Me.RepositoryItemMemoEdit2
        Me.BarEditItemConfidence.EditValue = ""
        Me.BarEditItemConfidence.Id = 344
        Me.BarEditItemConfidence.Name = "BarEditItemConfidence"
        ToolTipTitleItem9.Text = "Confidence Score"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "The Confidence Score of your last spoken phrase. The range is from 0 to 100."
        SuperToolTip9.Items.Add(ToolTipTitleItem9)
        SuperToolTip9.Items.Add(ToolTipItem10)
        Me.BarEditItemConfidence.SuperTip = SuperToolTip9
        Me.BarEditItemConfidence.Width = 38
        '
        'RepositoryItemMemoEdit2
        '
        Me.RepositoryItemMemoEdit2.Name = "RepositoryItemMemoEdit2"
        '
        'BarStaticItemAlt1
        '
        Me.BarStaticItemAlt1.Caption = "Alternate One"
        Me.BarStaticItemAlt1.Glyph = CType(resources.GetObject("BarStaticItemAlt1.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt1.Id = 345
        Me.BarStaticItemAlt1.Name = "BarStaticItemAlt1"
        Me.BarStaticItemAlt1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAlt2
        '
        Me.BarStaticItemAlt2.Caption = "Alternate Two"
        Me.BarStaticItemAlt2.Glyph = CType(resources.GetObject("BarStaticItemAlt2.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt2.Id = 346
        Me.BarStaticItemAlt2.Name = "BarStaticItemAlt2"
        Me.BarStaticItemAlt2.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAlt3
        '
        Me.BarStaticItemAlt3.Caption = "Alternate Three"
        Me.BarStaticItemAlt3.Glyph = CType(resources.GetObject("BarStaticItemAlt3.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt3.Id = 347
        Me.BarStaticItemAlt3.Name = "BarStaticItemAlt3"
        Me.BarStaticItemAlt3.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAlt4
        '
        Me.BarStaticItemAlt4.Caption = "Alternate Four"
        Me.BarStaticItemAlt4.Glyph = CType(resources.GetObject("BarStaticItemAlt4.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt4.Id = 348
        Me.BarStaticItemAlt4.Name = "BarStaticItemAlt4"
        Me.BarStaticItemAlt4.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAlt5
        '
        Me.BarStaticItemAlt5.Caption = "Alternate Five"
        Me.BarStaticItemAlt5.Glyph = CType(resources.GetObject("BarStaticItemAlt5.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt5.Id = 349
        Me.BarStaticItemAlt5.Name = "BarStaticItemAlt5"
        Me.BarStaticItemAlt5.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAlt6
        '
        Me.BarStaticItemAlt6.Caption = "Alternate Six"
        Me.BarStaticItemAlt6.Glyph = CType(resources.GetObject("BarStaticItemAlt6.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt6.Id = 350
        Me.BarStaticItemAlt6.Name = "BarStaticItemAlt6"
        Me.BarStaticItemAlt6.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAlt7
        '
        Me.BarStaticItemAlt7.Caption = "Alternate Seven"
        Me.BarStaticItemAlt7.Glyph = CType(resources.GetObject("BarStaticItemAlt7.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt7.Id = 351
        Me.BarStaticItemAlt7.Name = "BarStaticItemAlt7"
        Me.BarStaticItemAlt7.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAlt8
        '
        Me.BarStaticItemAlt8.Caption = "Alternate Eight"
        Me.BarStaticItemAlt8.Glyph = CType(resources.GetObject("BarStaticItemAlt8.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt8.Id = 352
        Me.BarStaticItemAlt8.Name = "BarStaticItemAlt8"
        Me.BarStaticItemAlt8.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAlt9
        '
        Me.BarStaticItemAlt9.Caption = "Alternate Nine"
        Me.BarStaticItemAlt9.Glyph = CType(resources.GetObject("BarStaticItemAlt9.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt9.Id = 353
        Me.BarStaticItemAlt9.Name = "BarStaticItemAlt9"
        Me.BarStaticItemAlt9.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAlt10
        '
        Me.BarStaticItemAlt10.Caption = "Alternate Ten"
        Me.BarStaticItemAlt10.Glyph = CType(resources.GetObject("BarStaticItemAlt10.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAlt10.Id = 354
        Me.BarStaticItemAlt10.Name = "BarStaticItemAlt10"
        Me.BarStaticItemAlt10.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemAltCancel
        '
        Me.BarStaticItemAltCancel.Caption = "Cancel"
        Me.BarStaticItemAltCancel.Glyph = CType(resources.GetObject("BarStaticItemAltCancel.Glyph"), System.Drawing.Image)
        Me.BarStaticItemAltCancel.Id = 355
        Me.BarStaticItemAltCancel.Name = "BarStaticItemAltCancel"
        Me.BarStaticItemAltCancel.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarEditItemProgressSave
        '
        Me.BarEditItemProgressSave.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarEditItemProgressSave.Edit = Me.RepositoryItemProgressBar1
        Me.BarEditItemProgressSave.Id = 357
        Me.BarEditItemProgressSave.Name = "BarEditItemProgressSave"
        ToolTipTitleItem10.Text = "Save Reminder"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Reminds you to save your document after a set period of time. When the progress b" & _
            "ar changes to vertical stripes, it's time to save." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can change the tim" & _
            "e period in the Options."
        SuperToolTip10.Items.Add(ToolTipTitleItem10)
        SuperToolTip10.Items.Add(ToolTipItem11)
        Me.BarEditItemProgressSave.SuperTip = SuperToolTip10
        Me.BarEditItemProgressSave.Width = 46
        '
        'RepositoryItemProgressBar1
        '
        Me.RepositoryItemProgressBar1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        '
        'BarButtonItemStatusBarSave
        '
        Me.BarButtonItemStatusBarSave.Caption = "Save Document"
        Me.BarButtonItemStatusBarSave.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemStatusBarSave.Id = 359
        Me.BarButtonItemStatusBarSave.Name = "BarButtonItemStatusBarSave"
        ToolTipTitleItem11.Text = "Save (Ctrl+S)"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Save the document"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "In Dictation Mode say ""Save document"""
        SuperToolTip11.Items.Add(ToolTipTitleItem11)
        SuperToolTip11.Items.Add(ToolTipItem12)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip11.Items.Add(ToolTipTitleItem12)
        Me.BarButtonItemStatusBarSave.SuperTip = SuperToolTip11
        '
        'BarButtonItemStyles
        '
        Me.BarButtonItemStyles.Caption = "Change Styles"
        Me.BarButtonItemStyles.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemStyles.Glyph = CType(resources.GetObject("BarButtonItemStyles.Glyph"), System.Drawing.Image)
        Me.BarButtonItemStyles.Id = 360
        Me.BarButtonItemStyles.LargeGlyph = CType(resources.GetObject("BarButtonItemStyles.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemStyles.Name = "BarButtonItemStyles"
        ToolTipTitleItem13.Text = "Change Styles"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Change the Style Set for the current document."
        SuperToolTip12.Items.Add(ToolTipTitleItem13)
        SuperToolTip12.Items.Add(ToolTipItem13)
        Me.BarButtonItemStyles.SuperTip = SuperToolTip12
        '
        'BarButtonItemCheckType
        '
        Me.BarButtonItemCheckType.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BarButtonItemCheckType.Caption = "Spell Check As You Type"
        Me.BarButtonItemCheckType.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemCheckType.Glyph = CType(resources.GetObject("BarButtonItemCheckType.Glyph"), System.Drawing.Image)
        Me.BarButtonItemCheckType.Id = 361
        Me.BarButtonItemCheckType.LargeGlyph = CType(resources.GetObject("BarButtonItemCheckType.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemCheckType.Name = "BarButtonItemCheckType"
        ToolTipTitleItem14.Text = "Spell Check As You Type"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Click to turn the Spell Check As You Type feature on and off."
        SuperToolTip13.Items.Add(ToolTipTitleItem14)
        SuperToolTip13.Items.Add(ToolTipItem14)
        Me.BarButtonItemCheckType.SuperTip = SuperToolTip13
        '
        'BarButtonWordCount
        '
        Me.BarButtonWordCount.Caption = "Word Count"
        Me.BarButtonWordCount.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonWordCount.Glyph = CType(resources.GetObject("BarButtonWordCount.Glyph"), System.Drawing.Image)
        Me.BarButtonWordCount.Id = 362
        Me.BarButtonWordCount.LargeGlyph = CType(resources.GetObject("BarButtonWordCount.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonWordCount.Name = "BarButtonWordCount"
        ToolTipTitleItem15.Text = "Word Count"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Click to view the document statistics."
        SuperToolTip14.Items.Add(ToolTipTitleItem15)
        SuperToolTip14.Items.Add(ToolTipItem15)
        Me.BarButtonWordCount.SuperTip = SuperToolTip14
        '
        'BarButtonItemClearStyle
        '
        Me.BarButtonItemClearStyle.Caption = "Clear"
        Me.BarButtonItemClearStyle.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemClearStyle.Glyph = CType(resources.GetObject("BarButtonItemClearStyle.Glyph"), System.Drawing.Image)
        Me.BarButtonItemClearStyle.Id = 363
        Me.BarButtonItemClearStyle.Name = "BarButtonItemClearStyle"
        ToolTipTitleItem16.Text = "Clear Styles (Ctrl+Space)"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Clear all styles and other formatting from the selection, leaving text in the Nor" & _
            "mal style."
        SuperToolTip15.Items.Add(ToolTipTitleItem16)
        SuperToolTip15.Items.Add(ToolTipItem16)
        Me.BarButtonItemClearStyle.SuperTip = SuperToolTip15
        '
        'BarButtonItemEditStyle
        '
        Me.BarButtonItemEditStyle.Caption = "Edit"
        Me.BarButtonItemEditStyle.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemEditStyle.Glyph = CType(resources.GetObject("BarButtonItemEditStyle.Glyph"), System.Drawing.Image)
        Me.BarButtonItemEditStyle.Id = 364
        Me.BarButtonItemEditStyle.Name = "BarButtonItemEditStyle"
        ToolTipTitleItem17.Text = "Edit Styles"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Edit the styles in the current Style Set."
        SuperToolTip16.Items.Add(ToolTipTitleItem17)
        SuperToolTip16.Items.Add(ToolTipItem17)
        Me.BarButtonItemEditStyle.SuperTip = SuperToolTip16
        '
        'BarButtonItemNewStyle
        '
        Me.BarButtonItemNewStyle.Caption = "New"
        Me.BarButtonItemNewStyle.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemNewStyle.Glyph = CType(resources.GetObject("BarButtonItemNewStyle.Glyph"), System.Drawing.Image)
        Me.BarButtonItemNewStyle.Id = 365
        Me.BarButtonItemNewStyle.Name = "BarButtonItemNewStyle"
        ToolTipTitleItem18.Text = "New Style"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Add a new style to the current Style Set."
        SuperToolTip17.Items.Add(ToolTipTitleItem18)
        SuperToolTip17.Items.Add(ToolTipItem18)
        Me.BarButtonItemNewStyle.SuperTip = SuperToolTip17
        '
        'BarButtonItemHelp
        '
        Me.BarButtonItemHelp.ActAsDropDown = True
        Me.BarButtonItemHelp.Caption = "Help"
        Me.BarButtonItemHelp.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemHelp.Glyph = CType(resources.GetObject("BarButtonItemHelp.Glyph"), System.Drawing.Image)
        Me.BarButtonItemHelp.Id = 366
        Me.BarButtonItemHelp.LargeGlyph = CType(resources.GetObject("BarButtonItemHelp.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemHelp.Name = "BarButtonItemHelp"
        '
        'BarButtonItemPhrases
        '
        Me.BarButtonItemPhrases.ActAsDropDown = True
        Me.BarButtonItemPhrases.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItemPhrases.Caption = "What Can I Say?"
        Me.BarButtonItemPhrases.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemPhrases.DropDownControl = Me.PopupPhrases
        Me.BarButtonItemPhrases.Glyph = CType(resources.GetObject("BarButtonItemPhrases.Glyph"), System.Drawing.Image)
        Me.BarButtonItemPhrases.Id = 369
        Me.BarButtonItemPhrases.LargeGlyph = CType(resources.GetObject("BarButtonItemPhrases.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemPhrases.Name = "BarButtonItemPhrases"
        ToolTipTitleItem19.Text = "What Can I Say?"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Display a list of commands that can be used in Dictation Mode to navigate the doc" & _
            "ument and select, edit and format text."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "In Dictation Mode say ""What Can I Say?"" and then speak or type your search comma" & _
            "nds."
        SuperToolTip18.Items.Add(ToolTipTitleItem19)
        SuperToolTip18.Items.Add(ToolTipItem19)
        SuperToolTip18.Items.Add(ToolTipTitleItem20)
        Me.BarButtonItemPhrases.SuperTip = SuperToolTip18
        '
        'BarButtonItemVideos
        '
        Me.BarButtonItemVideos.Caption = "Watch Tutorials"
        Me.BarButtonItemVideos.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemVideos.Glyph = CType(resources.GetObject("BarButtonItemVideos.Glyph"), System.Drawing.Image)
        Me.BarButtonItemVideos.Id = 370
        Me.BarButtonItemVideos.LargeGlyph = CType(resources.GetObject("BarButtonItemVideos.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemVideos.Name = "BarButtonItemVideos"
        ToolTipTitleItem21.Text = "Watch Tutorials"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Learn how to set up Windows Speech Recognition and use voice commands to dictate " & _
            "text, navigate documents, make corrections and much more."
        SuperToolTip19.Items.Add(ToolTipTitleItem21)
        SuperToolTip19.Items.Add(ToolTipItem20)
        Me.BarButtonItemVideos.SuperTip = SuperToolTip19
        '
        'BarButtonItemDictionary
        '
        Me.BarButtonItemDictionary.Caption = "Speech Dictionary"
        Me.BarButtonItemDictionary.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemDictionary.Glyph = CType(resources.GetObject("BarButtonItemDictionary.Glyph"), System.Drawing.Image)
        Me.BarButtonItemDictionary.Id = 371
        Me.BarButtonItemDictionary.LargeGlyph = CType(resources.GetObject("BarButtonItemDictionary.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemDictionary.Name = "BarButtonItemDictionary"
        ToolTipTitleItem22.Text = "Speech Dictionary"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "To improve the speech recognition accuracy, add and edit your own personal words " & _
            "and phrases in the Speech Dictionary."
        ToolTipTitleItem23.LeftIndent = 6
        ToolTipTitleItem23.Text = "In Dictation Mode say ""Open the Speech Dictionary"""
        SuperToolTip20.Items.Add(ToolTipTitleItem22)
        SuperToolTip20.Items.Add(ToolTipItem21)
        SuperToolTip20.Items.Add(ToolTipTitleItem23)
        Me.BarButtonItemDictionary.SuperTip = SuperToolTip20
        '
        'BarButtonItemWordList
        '
        Me.BarButtonItemWordList.Caption = "Import Words"
        Me.BarButtonItemWordList.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemWordList.Glyph = CType(resources.GetObject("BarButtonItemWordList.Glyph"), System.Drawing.Image)
        Me.BarButtonItemWordList.Id = 372
        Me.BarButtonItemWordList.Name = "BarButtonItemWordList"
        ToolTipTitleItem24.Text = "Import List"
        ToolTipItem22.LeftIndent = 6
        ToolTipItem22.Text = "Import a list of your own personal words and phrases into the Speech Dictionary."
        SuperToolTip21.Items.Add(ToolTipTitleItem24)
        SuperToolTip21.Items.Add(ToolTipItem22)
        Me.BarButtonItemWordList.SuperTip = SuperToolTip21
        '
        'BarButtonItemOptionsSpeech
        '
        Me.BarButtonItemOptionsSpeech.Caption = "Options"
        Me.BarButtonItemOptionsSpeech.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemOptionsSpeech.Glyph = CType(resources.GetObject("BarButtonItemOptionsSpeech.Glyph"), System.Drawing.Image)
        Me.BarButtonItemOptionsSpeech.Id = 373
        Me.BarButtonItemOptionsSpeech.Name = "BarButtonItemOptionsSpeech"
        ToolTipTitleItem25.Text = "Options"
        ToolTipItem23.LeftIndent = 6
        ToolTipItem23.Text = "Change the feedback sound and set other speech options."
        SuperToolTip22.Items.Add(ToolTipTitleItem25)
        SuperToolTip22.Items.Add(ToolTipItem23)
        Me.BarButtonItemOptionsSpeech.SuperTip = SuperToolTip22
        '
        'BarButtonItemSpeechHelp
        '
        Me.BarButtonItemSpeechHelp.Caption = "Help"
        Me.BarButtonItemSpeechHelp.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemSpeechHelp.Glyph = CType(resources.GetObject("BarButtonItemSpeechHelp.Glyph"), System.Drawing.Image)
        Me.BarButtonItemSpeechHelp.Id = 374
        Me.BarButtonItemSpeechHelp.Name = "BarButtonItemSpeechHelp"
        ToolTipTitleItem26.Text = "Help"
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = "Open JalleTix Help for information on setting up and using the speech recognit" & _
            "ion controls."
        SuperToolTip23.Items.Add(ToolTipTitleItem26)
        SuperToolTip23.Items.Add(ToolTipItem24)
        Me.BarButtonItemSpeechHelp.SuperTip = SuperToolTip23
        '
        'BarButtonItemSmallVideos
        '
        Me.BarButtonItemSmallVideos.Caption = "Video Tutorials"
        Me.BarButtonItemSmallVideos.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemSmallVideos.Glyph = CType(resources.GetObject("BarButtonItemSmallVideos.Glyph"), System.Drawing.Image)
        Me.BarButtonItemSmallVideos.Id = 375
        Me.BarButtonItemSmallVideos.Name = "BarButtonItemSmallVideos"
        ToolTipTitleItem27.Text = "Video Tutorials"
        ToolTipItem25.LeftIndent = 6
        ToolTipItem25.Text = "Learn how to set up Windows Speech Recognition and use voice commands to dictate " & _
            "text, navigate documents, make corrections and much more."
        SuperToolTip24.Items.Add(ToolTipTitleItem27)
        SuperToolTip24.Items.Add(ToolTipItem25)
        Me.BarButtonItemSmallVideos.SuperTip = SuperToolTip24
        '
        'BarEditItemAudioLevel
        '
        Me.BarEditItemAudioLevel.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarEditItemAudioLevel.Edit = Me.RepositoryItemProgressBar2
        Me.BarEditItemAudioLevel.Id = 376
        Me.BarEditItemAudioLevel.Name = "BarEditItemAudioLevel"
        Me.BarEditItemAudioLevel.Width = 75
        '
        'RepositoryItemProgressBar2
        '
        Me.RepositoryItemProgressBar2.Name = "RepositoryItemProgressBar2"
        Me.RepositoryItemProgressBar2.PercentView = False
        Me.RepositoryItemProgressBar2.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
        Me.RepositoryItemProgressBar2.StartColor = System.Drawing.Color.Red
        Me.RepositoryItemProgressBar2.Step = 1
        '
        'BarButtonItemStatus
        '
        Me.BarButtonItemStatus.Caption = "Status: OK"
        Me.BarButtonItemStatus.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItemStatus.Glyph = CType(resources.GetObject("BarButtonItemStatus.Glyph"), System.Drawing.Image)
        Me.BarButtonItemStatus.Id = 377
        Me.BarButtonItemStatus.Name = "BarButtonItemStatus"
        '
        'ribbonImageCollectionLarge
        '
        Me.ribbonImageCollectionLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ribbonImageCollectionLarge.ImageStream = CType(resources.GetObject("ribbonImageCollectionLarge.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ribbonImageCollectionLarge.Images.SetKeyName(0, "Ribbon_New_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(1, "Ribbon_Open_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(2, "Ribbon_Close_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(3, "Ribbon_Find_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(4, "Ribbon_Save_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(5, "Ribbon_SaveAs_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(6, "Ribbon_Exit_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(7, "Ribbon_Content_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(8, "Ribbon_Info_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(9, "075b_UpFolder_32x32_72.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(10, "Edit_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(11, "Microphone.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(12, "Microphone_On.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(13, "SendInstantMessage_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(14, "reading_on.png")
        '
        'FloatingPictureToolsRibbonPageCategory1
        '
        Me.FloatingPictureToolsRibbonPageCategory1.Color = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(119, Byte), Integer))
        Me.FloatingPictureToolsRibbonPageCategory1.Control = Me.richEditControl
        Me.FloatingPictureToolsRibbonPageCategory1.Name = "FloatingPictureToolsRibbonPageCategory1"
        Me.FloatingPictureToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.FloatingPictureToolsFormatPage1})
        '
        'FloatingPictureToolsFormatPage1
        '
        Me.FloatingPictureToolsFormatPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FloatingPictureToolsShapeStylesPageGroup1, Me.FloatingPictureToolsArrangePageGroup1})
        Me.FloatingPictureToolsFormatPage1.Name = "FloatingPictureToolsFormatPage1"
        '
        'FloatingPictureToolsShapeStylesPageGroup1
        '
        Me.FloatingPictureToolsShapeStylesPageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectFillColorItem1)
        Me.FloatingPictureToolsShapeStylesPageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectOutlineColorItem1)
        Me.FloatingPictureToolsShapeStylesPageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectOutlineWeightItem1)
        Me.FloatingPictureToolsShapeStylesPageGroup1.Name = "FloatingPictureToolsShapeStylesPageGroup1"
        '
        'FloatingPictureToolsArrangePageGroup1
        '
        Me.FloatingPictureToolsArrangePageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectTextWrapTypeItem1)
        Me.FloatingPictureToolsArrangePageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectAlignmentItem1)
        Me.FloatingPictureToolsArrangePageGroup1.ItemLinks.Add(Me.FloatingObjectBringForwardSubItem1)
        Me.FloatingPictureToolsArrangePageGroup1.ItemLinks.Add(Me.FloatingObjectSendBackwardSubItem1)
        Me.FloatingPictureToolsArrangePageGroup1.Name = "FloatingPictureToolsArrangePageGroup1"
        '
        'TableToolsRibbonPageCategory1
        '
        Me.TableToolsRibbonPageCategory1.Color = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.TableToolsRibbonPageCategory1.Control = Me.richEditControl
        Me.TableToolsRibbonPageCategory1.Name = "TableToolsRibbonPageCategory1"
        Me.TableToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TableLayoutRibbonPage1, Me.TableDesignRibbonPage1})
        '
        'TableLayoutRibbonPage1
        '
        Me.TableLayoutRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TableTableRibbonPageGroup1, Me.TableRowsAndColumnsRibbonPageGroup1, Me.TableMergeRibbonPageGroup1, Me.TableCellSizeRibbonPageGroup1, Me.TableAlignmentRibbonPageGroup1})
        Me.TableLayoutRibbonPage1.Name = "TableLayoutRibbonPage1"
        '
        'TableTableRibbonPageGroup1
        '
        Me.TableTableRibbonPageGroup1.ItemLinks.Add(Me.SelectTableElementsItem1)
        Me.TableTableRibbonPageGroup1.ItemLinks.Add(Me.ToggleShowTableGridLinesItem1)
        Me.TableTableRibbonPageGroup1.ItemLinks.Add(Me.ShowTablePropertiesFormItem1)
        Me.TableTableRibbonPageGroup1.Name = "TableTableRibbonPageGroup1"
        '
        'TableRowsAndColumnsRibbonPageGroup1
        '
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.DeleteTableElementsItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableRowAboveItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableRowBelowItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableColumnToLeftItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableColumnToRightItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.Name = "TableRowsAndColumnsRibbonPageGroup1"
        '
        'TableMergeRibbonPageGroup1
        '
        Me.TableMergeRibbonPageGroup1.ItemLinks.Add(Me.MergeTableCellsItem1)
        Me.TableMergeRibbonPageGroup1.ItemLinks.Add(Me.ShowSplitTableCellsForm1)
        Me.TableMergeRibbonPageGroup1.ItemLinks.Add(Me.SplitTableItem1)
        Me.TableMergeRibbonPageGroup1.Name = "TableMergeRibbonPageGroup1"
        '
        'TableCellSizeRibbonPageGroup1
        '
        Me.TableCellSizeRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableAutoFitItem1)
        Me.TableCellSizeRibbonPageGroup1.Name = "TableCellSizeRibbonPageGroup1"
        '
        'TableAlignmentRibbonPageGroup1
        '
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsTopLeftAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsMiddleLeftAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsBottomLeftAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsTopCenterAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsMiddleCenterAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsBottomCenterAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsTopRightAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsMiddleRightAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsBottomRightAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ShowTableOptionsFormItem1)
        Me.TableAlignmentRibbonPageGroup1.Name = "TableAlignmentRibbonPageGroup1"
        '
        'TableDesignRibbonPage1
        '
        Me.TableDesignRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TableStylesRibbonPageGroup1, Me.TableDrawBordersRibbonPageGroup1})
        Me.TableDesignRibbonPage1.Name = "TableDesignRibbonPage1"
        '
        'TableStylesRibbonPageGroup1
        '
        Me.TableStylesRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableCellsShadingItem1)
        Me.TableStylesRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableBordersItem1)
        Me.TableStylesRibbonPageGroup1.Name = "TableStylesRibbonPageGroup1"
        '
        'TableDrawBordersRibbonPageGroup1
        '
        Me.TableDrawBordersRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableBorderLineStyleItem1)
        Me.TableDrawBordersRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableBorderLineWeightItem1)
        Me.TableDrawBordersRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableBorderColorItem1)
        Me.TableDrawBordersRibbonPageGroup1.Name = "TableDrawBordersRibbonPageGroup1"
        '
        'HeaderFooterToolsRibbonPageCategory1
        '
        Me.HeaderFooterToolsRibbonPageCategory1.Color = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(35, Byte), Integer))
        Me.HeaderFooterToolsRibbonPageCategory1.Control = Me.richEditControl
        Me.HeaderFooterToolsRibbonPageCategory1.Name = "HeaderFooterToolsRibbonPageCategory1"
        Me.HeaderFooterToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.HeaderFooterToolsDesignRibbonPage1})
        '
        'HeaderFooterToolsDesignRibbonPage1
        '
        Me.HeaderFooterToolsDesignRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1, Me.HeaderFooterToolsDesignOptionsRibbonPageGroup1, Me.HeaderFooterToolsDesignCloseRibbonPageGroup1})
        Me.HeaderFooterToolsDesignRibbonPage1.Name = "HeaderFooterToolsDesignRibbonPage1"
        '
        'HeaderFooterToolsDesignNavigationRibbonPageGroup1
        '
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.GoToPageHeaderItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.GoToPageFooterItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.GoToNextHeaderFooterItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.GoToPreviousHeaderFooterItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.ToggleLinkToPreviousItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.Name = "HeaderFooterToolsDesignNavigationRibbonPageGroup1"
        '
        'HeaderFooterToolsDesignOptionsRibbonPageGroup1
        '
        Me.HeaderFooterToolsDesignOptionsRibbonPageGroup1.ItemLinks.Add(Me.ToggleDifferentFirstPageItem1)
        Me.HeaderFooterToolsDesignOptionsRibbonPageGroup1.ItemLinks.Add(Me.ToggleDifferentOddAndEvenPagesItem1)
        Me.HeaderFooterToolsDesignOptionsRibbonPageGroup1.Name = "HeaderFooterToolsDesignOptionsRibbonPageGroup1"
        '
        'HeaderFooterToolsDesignCloseRibbonPageGroup1
        '
        Me.HeaderFooterToolsDesignCloseRibbonPageGroup1.ItemLinks.Add(Me.ClosePageHeaderFooterItem1)
        Me.HeaderFooterToolsDesignCloseRibbonPageGroup1.Name = "HeaderFooterToolsDesignCloseRibbonPageGroup1"
        '
        'FileRibbonPage1
        '
        Me.FileRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonRibbonPageGroup1})
        Me.FileRibbonPage1.Name = "FileRibbonPage1"
        Me.FileRibbonPage1.Visible = False
        '
        'CommonRibbonPageGroup1
        '
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemNew)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemOpen)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemClose)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemSave)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemSaveAs)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.QuickPrintItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.PrintItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewItem1)
        Me.CommonRibbonPageGroup1.Name = "CommonRibbonPageGroup1"
        Me.CommonRibbonPageGroup1.Text = "File Commands"
    End Sub

End Class
