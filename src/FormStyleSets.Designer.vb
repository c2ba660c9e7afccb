<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStyleSets
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStyleSets))
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Me.LabelBodyFont = New DevExpress.XtraEditors.LabelControl
        Me.LabelTitleFont = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.FontEditBody = New DevExpress.XtraEditors.FontEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.FontEditTitle = New DevExpress.XtraEditors.FontEdit
        Me.CheckEditUseCustom = New DevExpress.XtraEditors.CheckEdit
        Me.CheckEditUseFontSet = New DevExpress.XtraEditors.CheckEdit
        Me.ButtonCancel = New DevExpress.XtraEditors.SimpleButton
        Me.ButtonOK = New DevExpress.XtraEditors.SimpleButton
        Me.CheckEditMakeDefault = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.ComboBoxStyleSet = New DevExpress.XtraEditors.ComboBoxEdit
        Me.RichEditControl = New DevExpress.XtraRichEdit.RichEditControl
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ComboBoxFontSet = New DevExpress.XtraEditors.ComboBoxEdit
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        CType(Me.FontEditBody.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FontEditTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditUseCustom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditUseFontSet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditMakeDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxStyleSet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxFontSet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelBodyFont
        '
        Me.LabelBodyFont.Location = New System.Drawing.Point(347, 86)
        Me.LabelBodyFont.Name = "LabelBodyFont"
        Me.LabelBodyFont.Size = New System.Drawing.Size(39, 13)
        Me.LabelBodyFont.TabIndex = 37
        Me.LabelBodyFont.Text = "Cambria"
        '
        'LabelTitleFont
        '
        Me.LabelTitleFont.Location = New System.Drawing.Point(347, 71)
        Me.LabelTitleFont.Name = "LabelTitleFont"
        Me.LabelTitleFont.Size = New System.Drawing.Size(29, 13)
        Me.LabelTitleFont.TabIndex = 36
        Me.LabelTitleFont.Text = "Calibri"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(287, 86)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl7.TabIndex = 35
        Me.LabelControl7.Text = "Body Font:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(287, 71)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl6.TabIndex = 34
        Me.LabelControl6.Text = "Title Font:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(580, 74)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl5.TabIndex = 33
        Me.LabelControl5.Text = "Body Font"
        '
        'FontEditBody
        '
        Me.FontEditBody.Location = New System.Drawing.Point(636, 71)
        Me.FontEditBody.Name = "FontEditBody"
        Me.FontEditBody.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FontEditBody.Properties.DropDownRows = 20
        Me.FontEditBody.Size = New System.Drawing.Size(175, 20)
        Me.FontEditBody.TabIndex = 5
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(584, 48)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Title Font"
        '
        'FontEditTitle
        '
        Me.FontEditTitle.Location = New System.Drawing.Point(636, 45)
        Me.FontEditTitle.Name = "FontEditTitle"
        Me.FontEditTitle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FontEditTitle.Properties.DropDownRows = 20
        Me.FontEditTitle.Size = New System.Drawing.Size(175, 20)
        Me.FontEditTitle.TabIndex = 4
        '
        'CheckEditUseCustom
        '
        Me.CheckEditUseCustom.Location = New System.Drawing.Point(634, 23)
        Me.CheckEditUseCustom.Name = "CheckEditUseCustom"
        Me.CheckEditUseCustom.Properties.Caption = "Choose Your Own Fonts"
        Me.CheckEditUseCustom.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.CheckEditUseCustom.Properties.RadioGroupIndex = 1
        Me.CheckEditUseCustom.Size = New System.Drawing.Size(147, 19)
        Me.CheckEditUseCustom.TabIndex = 3
        Me.CheckEditUseCustom.TabStop = False
        '
        'CheckEditUseFontSet
        '
        Me.CheckEditUseFontSet.EditValue = True
        Me.CheckEditUseFontSet.Location = New System.Drawing.Point(281, 23)
        Me.CheckEditUseFontSet.Name = "CheckEditUseFontSet"
        Me.CheckEditUseFontSet.Properties.Caption = "Selected a Font Set"
        Me.CheckEditUseFontSet.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.CheckEditUseFontSet.Properties.RadioGroupIndex = 1
        Me.CheckEditUseFontSet.Size = New System.Drawing.Size(147, 19)
        Me.CheckEditUseFontSet.TabIndex = 1
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(450, 116)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 8
        Me.ButtonCancel.Text = "Cancel"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(307, 116)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(124, 23)
        Me.ButtonOK.TabIndex = 7
        Me.ButtonOK.Text = "Change Styles"
        '
        'CheckEditMakeDefault
        '
        Me.CheckEditMakeDefault.Location = New System.Drawing.Point(23, 69)
        Me.CheckEditMakeDefault.Name = "CheckEditMakeDefault"
        Me.CheckEditMakeDefault.Properties.Caption = ""
        Me.CheckEditMakeDefault.Size = New System.Drawing.Size(32, 19)
        Me.CheckEditMakeDefault.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(25, 26)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(84, 13)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Select a Style Set"
        '
        'ComboBoxStyleSet
        '
        Me.ComboBoxStyleSet.Location = New System.Drawing.Point(25, 45)
        Me.ComboBoxStyleSet.Name = "ComboBoxStyleSet"
        Me.ComboBoxStyleSet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxStyleSet.Properties.DropDownRows = 20
        Me.ComboBoxStyleSet.Properties.Items.AddRange(New Object() {"Default", "Word 2010", "Word 2003", "Newsprint", "Modern", "Perspective", "Simple" & Global.Microsoft.VisualBasic.ChrW(9), "Formal", "Fancy", "Elegant", "Distinctive", "Manuscript"})
        Me.ComboBoxStyleSet.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxStyleSet.Size = New System.Drawing.Size(198, 20)
        Me.ComboBoxStyleSet.TabIndex = 0
        '
        'RichEditControl
        '
        Me.RichEditControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.RichEditControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichEditControl.Location = New System.Drawing.Point(0, 0)
        Me.RichEditControl.MenuManager = Me.BarManager1
        Me.RichEditControl.Name = "RichEditControl"
        Me.RichEditControl.Options.Fields.UseCurrentCultureDateTimeFormat = False
        Me.RichEditControl.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.RichEditControl.Options.MailMerge.KeepLastParagraph = False
        Me.RichEditControl.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.RichEditControl.Size = New System.Drawing.Size(852, 569)
        Me.RichEditControl.TabIndex = 0
        Me.RichEditControl.TabStop = False
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.MaxItemId = 0
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.DrawSizeGrip = True
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(852, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 569)
        Me.barDockControlBottom.Size = New System.Drawing.Size(852, 23)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 569)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(852, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 569)
        '
        'ComboBoxFontSet
        '
        Me.ComboBoxFontSet.Location = New System.Drawing.Point(281, 45)
        Me.ComboBoxFontSet.Name = "ComboBoxFontSet"
        Me.ComboBoxFontSet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxFontSet.Properties.DropDownRows = 20
        Me.ComboBoxFontSet.Properties.Items.AddRange(New Object() {"OFFICE: Cambria & Calibri", "OFFICE 2: Calibri & Cambria", "OFFICE CLASSIC: Arial & Times New Roman", "OFFICE CLASSIC 2: Arial & Arial", "ADJACENCY: Cambria & Calibri", "ANGLES: Franklin Gothic Medium & Franklin Gothic Book", "APEX: Lucida Sans & Book Antiqua", "APOTHECARY: Book Antiqua & Century Gothic", "ASPECT: Verdana & Verdana", "AUSTIN: Century Gothic & Century Gothic", "BLACK TIE: Garamond & Garamond", "CIVIC: Georgia & Georgia", "CLARITY: Arial & Arial", "COMPOSITE: Calibri & Calibri", "CONCOURSE: Lucida Sans Unicode & Lucida Sans Unicode", "COUTURE: Garamond & Garamond", "ELEMENTAL: Palatino Linotype & Palatino Linotype", "EQUITY: Franklin Gothic Book & Perpetua", "ESSENTIAL: Arial Black & Arial", "EXECUTIVE: Century Gothic & Palatino Linotype", "FLOW: Calibri & Constantia", "FOUNDRY: Rockwell & Rockwell", "GRID: Franklin Gothic Medium & Franklin Gothic Medium", "HARDCOVER: Book Antiqua & Book Antiqua", "HORIZON: Arial Narrow & Arial Narrow", "MEDIAN: Tw Cen MT & Tw Cen MT", "METRO: Consolas & Corbel", "MODULE: Corbel & Corbel", "NEWSPRINT: Impact & Times New Roman", "OPULENT: Trebuchet MS & Trebuchet MS", "ORIEL: Century Schoolbook & Century Schoolbook", "PAPER: Constantia & Constantia", "PERSPECTIVE: Arial & Arial", "PUSHPIN: Constantia & Franklin Gothic Book", "SLIPSTREAM: Trebuchet MS & Trebuchet MS", "SOLSTICE: Gill Sans MT & Gill Sans MT", "TECHNIC: Franklin Gothic Book & Arial", "THATCH: Tw Cen MT & Tw Cen MT", "TREK: Franklin Gothic Medium & Franklin Gothic Book", "URBAN: Trebuchet MS & Georgia", "VERVE: Century Gothic & Century Gothic", "WAVEFORM: Candara & Candara"})
        Me.ComboBoxFontSet.Properties.ShowToolTipForTrimmedText = DevExpress.Utils.DefaultBoolean.[False]
        Me.ComboBoxFontSet.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxFontSet.Size = New System.Drawing.Size(267, 20)
        Me.ComboBoxFontSet.TabIndex = 2
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.CheckEditUseFontSet)
        Me.GroupControl1.Controls.Add(Me.LabelBodyFont)
        Me.GroupControl1.Controls.Add(Me.ComboBoxFontSet)
        Me.GroupControl1.Controls.Add(Me.LabelTitleFont)
        Me.GroupControl1.Controls.Add(Me.ComboBoxStyleSet)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.CheckEditMakeDefault)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.ButtonOK)
        Me.GroupControl1.Controls.Add(Me.FontEditBody)
        Me.GroupControl1.Controls.Add(Me.ButtonCancel)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.CheckEditUseCustom)
        Me.GroupControl1.Controls.Add(Me.FontEditTitle)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl1.Location = New System.Drawing.Point(0, 422)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(852, 147)
        Me.GroupControl1.TabIndex = 0
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl9.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl9.Location = New System.Drawing.Point(46, 71)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(177, 33)
        Me.LabelControl9.TabIndex = 42
        Me.LabelControl9.Text = "Make these settings the default for new documents"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Image = CType(resources.GetObject("LabelControl8.Appearance.Image"), System.Drawing.Image)
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl8.Location = New System.Drawing.Point(787, 21)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(24, 24)
        ToolTipTitleItem1.Text = "Custom Fonts"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "You can choose any fonts you want for the body and title styles. Just click the """ & _
            "Choose your own fonts"" button and select them from the menus."
        SuperToolTip3.Items.Add(ToolTipTitleItem1)
        SuperToolTip3.Items.Add(ToolTipItem1)
        Me.LabelControl8.SuperTip = SuperToolTip3
        Me.LabelControl8.TabIndex = 41
        Me.LabelControl8.ToolTipController = Me.ToolTipController1
        '
        'ToolTipController1
        '
        Me.ToolTipController1.AutoPopDelay = 60000
        Me.ToolTipController1.InitialDelay = 400
        Me.ToolTipController1.Rounded = True
        Me.ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Image = CType(resources.GetObject("LabelControl3.Appearance.Image"), System.Drawing.Image)
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl3.Location = New System.Drawing.Point(524, 21)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(24, 24)
        ToolTipTitleItem2.Text = "Font Sets"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = resources.GetString("ToolTipItem2.Text")
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "The default title font is Cambria and the default body font is Calibri."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        Me.LabelControl3.SuperTip = SuperToolTip2
        Me.LabelControl3.TabIndex = 40
        Me.LabelControl3.ToolTipController = Me.ToolTipController1
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Image = CType(resources.GetObject("LabelControl2.Appearance.Image"), System.Drawing.Image)
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Location = New System.Drawing.Point(199, 21)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(24, 24)
        ToolTipTitleItem4.Text = "Style Sets"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = resources.GetString("ToolTipItem3.Text")
        ToolTipTitleItem5.LeftIndent = 6
        ToolTipTitleItem5.Text = "The default style set is Word 2010."
        SuperToolTip1.Items.Add(ToolTipTitleItem4)
        SuperToolTip1.Items.Add(ToolTipItem3)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip1.Items.Add(ToolTipTitleItem5)
        Me.LabelControl2.SuperTip = SuperToolTip1
        Me.LabelControl2.TabIndex = 39
        Me.LabelControl2.ToolTipController = Me.ToolTipController1
        '
        'FormStyleSets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 592)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.RichEditControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormStyleSets"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change Style Sets"
        CType(Me.FontEditBody.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FontEditTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditUseCustom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditUseFontSet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditMakeDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxStyleSet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxFontSet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelBodyFont As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelTitleFont As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FontEditBody As DevExpress.XtraEditors.FontEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FontEditTitle As DevExpress.XtraEditors.FontEdit
    Friend WithEvents CheckEditUseCustom As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEditUseFontSet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ButtonCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CheckEditMakeDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ComboBoxStyleSet As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents RichEditControl As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents ComboBoxFontSet As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
End Class
