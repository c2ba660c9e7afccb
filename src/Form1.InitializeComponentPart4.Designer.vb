Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim SuperToolTip127 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem251 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem171 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem64 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem252 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip128 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem253 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem172 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem65 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem254 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip129 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem255 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem173 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem66 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem256 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip130 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem257 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem174 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem67 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem258 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip131 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem259 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem175 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem68 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem260 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip132 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem261 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem176 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem69 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem262 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip133 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem263 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem177 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem70 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem264 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip134 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem265 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem178 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem71 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem266 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip135 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem267 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem179 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem72 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem268 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip136 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem269 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem180 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem73 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem270 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip137 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem271 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem181 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem74 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem272 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip138 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem273 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem182 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem75 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem274 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip139 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem275 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem183 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem76 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem276 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip140 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem277 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem184 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem77 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem278 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip141 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem279 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem185 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem78 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem280 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip142 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem281 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem186 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem79 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem282 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim GalleryItemGroup18 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim SuperToolTip143 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem283 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem187 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip144 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem284 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem188 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip145 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem285 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem189 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip146 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem286 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem190 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip147 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem287 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem191 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip148 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem288 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem192 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip149 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem289 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem193 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip150 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem290 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem194 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip151 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem291 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem195 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip152 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem292 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem196 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem80 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem293 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip153 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem294 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem197 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem81 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem295 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip154 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem296 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem198 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim LinkPersistInfo25() As DevExpress.XtraBars.LinkPersistInfo
        ToolTipTitleItem251.Text = "Underline (Ctrl+U)"
        ToolTipItem171.LeftIndent = 6
        ToolTipItem171.Text = "Underline the selected text."
        ToolTipTitleItem252.LeftIndent = 6
        ToolTipTitleItem252.Text = "In Dictation Mode say ""Underline that"""
        SuperToolTip127.Items.Add(ToolTipTitleItem251)
        SuperToolTip127.Items.Add(ToolTipItem171)
        SuperToolTip127.Items.Add(ToolTipSeparatorItem64)
        SuperToolTip127.Items.Add(ToolTipTitleItem252)
        Me.ToggleFontUnderlineItem1.SuperTip = SuperToolTip127
        Me.ToggleFontDoubleUnderlineItem1.Id = 240
        Me.ToggleFontDoubleUnderlineItem1.Name = "ToggleFontDoubleUnderlineItem1"
        ToolTipTitleItem253.Text = "Double Underline (Ctrl+Shift+D)"
        ToolTipItem172.LeftIndent = 6
        ToolTipItem172.Text = "Double underline"
        ToolTipTitleItem254.LeftIndent = 6
        ToolTipTitleItem254.Text = "In Dictation Mode say ""Double underline that"""
        SuperToolTip128.Items.Add(ToolTipTitleItem253)
        SuperToolTip128.Items.Add(ToolTipItem172)
        SuperToolTip128.Items.Add(ToolTipSeparatorItem65)
        SuperToolTip128.Items.Add(ToolTipTitleItem254)
        Me.ToggleFontDoubleUnderlineItem1.SuperTip = SuperToolTip128
        Me.ToggleFontStrikeoutItem1.Id = 241
        Me.ToggleFontStrikeoutItem1.Name = "ToggleFontStrikeoutItem1"
        ToolTipTitleItem255.Text = "Strikethrough"
        ToolTipItem173.LeftIndent = 6
        ToolTipItem173.Text = "Draw a line through the middle of the selected text."
        ToolTipTitleItem256.LeftIndent = 6
        ToolTipTitleItem256.Text = "In Dictation Mode say ""strikethrough that"""
        SuperToolTip129.Items.Add(ToolTipTitleItem255)
        SuperToolTip129.Items.Add(ToolTipItem173)
        SuperToolTip129.Items.Add(ToolTipSeparatorItem66)
        SuperToolTip129.Items.Add(ToolTipTitleItem256)
        Me.ToggleFontStrikeoutItem1.SuperTip = SuperToolTip129
        Me.ToggleFontDoubleStrikeoutItem1.Id = 242
        Me.ToggleFontDoubleStrikeoutItem1.Name = "ToggleFontDoubleStrikeoutItem1"
        ToolTipTitleItem257.Text = "Double Strikethrough"
        ToolTipItem174.LeftIndent = 6
        ToolTipItem174.Text = "Double strikethrough"
        ToolTipTitleItem258.LeftIndent = 6
        ToolTipTitleItem258.Text = "In Dictation Mode say ""Double strikethrough that"""
        SuperToolTip130.Items.Add(ToolTipTitleItem257)
        SuperToolTip130.Items.Add(ToolTipItem174)
        SuperToolTip130.Items.Add(ToolTipSeparatorItem67)
        SuperToolTip130.Items.Add(ToolTipTitleItem258)
        Me.ToggleFontDoubleStrikeoutItem1.SuperTip = SuperToolTip130
        Me.ToggleFontSuperscriptItem1.Id = 243
        Me.ToggleFontSuperscriptItem1.Name = "ToggleFontSuperscriptItem1"
        ToolTipTitleItem259.Text = "Superscript (Ctrl+Shift++)"
        ToolTipItem175.LeftIndent = 6
        ToolTipItem175.Text = "Create small letters above the line of text."
        ToolTipTitleItem260.LeftIndent = 6
        ToolTipTitleItem260.Text = "In Dictation Mode say ""Superscript that"""
        SuperToolTip131.Items.Add(ToolTipTitleItem259)
        SuperToolTip131.Items.Add(ToolTipItem175)
        SuperToolTip131.Items.Add(ToolTipSeparatorItem68)
        SuperToolTip131.Items.Add(ToolTipTitleItem260)
        Me.ToggleFontSuperscriptItem1.SuperTip = SuperToolTip131
        Me.ToggleFontSubscriptItem1.Id = 244
        Me.ToggleFontSubscriptItem1.Name = "ToggleFontSubscriptItem1"
        ToolTipTitleItem261.Text = "Subscript (Ctrl++)"
        ToolTipItem176.LeftIndent = 6
        ToolTipItem176.Text = "Create small letters below the text baseline."
        ToolTipTitleItem262.LeftIndent = 6
        ToolTipTitleItem262.Text = "In Dictation Mode say ""Subscript that"""
        SuperToolTip132.Items.Add(ToolTipTitleItem261)
        SuperToolTip132.Items.Add(ToolTipItem176)
        SuperToolTip132.Items.Add(ToolTipSeparatorItem69)
        SuperToolTip132.Items.Add(ToolTipTitleItem262)
        Me.ToggleFontSubscriptItem1.SuperTip = SuperToolTip132
        Me.BarButtonGroup3.Id = 64
        Me.BarButtonGroup3.ItemLinks.Add(Me.ChangeFontColorItem1)
        Me.BarButtonGroup3.ItemLinks.Add(Me.ChangeFontBackColorItem1)
        Me.BarButtonGroup3.Name = "BarButtonGroup3"
        Me.BarButtonGroup3.Tag = "{DF8C5334-EDE3-47c9-A42C-FE9A9247E180}"
        Me.ChangeFontColorItem1.Id = 245
        Me.ChangeFontColorItem1.Name = "ChangeFontColorItem1"
        Me.ChangeFontBackColorItem1.Id = 246
        Me.ChangeFontBackColorItem1.Name = "ChangeFontBackColorItem1"
        Me.ChangeTextCaseItem1.Id = 247
        LinkPersistInfo25 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextUpperCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextLowerCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTextCaseItem1)}
        Me.ChangeTextCaseItem1.LinksPersistInfo.AddRange(LinkPersistInfo25)
        Me.ChangeTextCaseItem1.Name = "ChangeTextCaseItem1"
        Me.MakeTextUpperCaseItem1.Id = 248
        Me.MakeTextUpperCaseItem1.Name = "MakeTextUpperCaseItem1"
        Me.MakeTextLowerCaseItem1.Id = 249
        Me.MakeTextLowerCaseItem1.Name = "MakeTextLowerCaseItem1"
        Me.ToggleTextCaseItem1.Id = 250
        Me.ToggleTextCaseItem1.Name = "ToggleTextCaseItem1"
        Me.ClearFormattingItem1.Id = 251
        Me.ClearFormattingItem1.Name = "ClearFormattingItem1"
        ToolTipTitleItem263.Text = "Clear Formatting (Ctrl+Space)"
        ToolTipItem177.LeftIndent = 6
        ToolTipItem177.Text = "Clear all the formatting from the selection, leaving only plain text."
        ToolTipTitleItem264.LeftIndent = 6
        ToolTipTitleItem264.Text = "In Dictation Mode say ""Clear Formatting that"""
        SuperToolTip133.Items.Add(ToolTipTitleItem263)
        SuperToolTip133.Items.Add(ToolTipItem177)
        SuperToolTip133.Items.Add(ToolTipSeparatorItem70)
        SuperToolTip133.Items.Add(ToolTipTitleItem264)
        Me.ClearFormattingItem1.SuperTip = SuperToolTip133
        Me.BarButtonGroup4.Id = 65
        Me.BarButtonGroup4.ItemLinks.Add(Me.ToggleBulletedListItem1)
        Me.BarButtonGroup4.ItemLinks.Add(Me.ToggleNumberingListItem1)
        Me.BarButtonGroup4.ItemLinks.Add(Me.ToggleMultiLevelListItem1)
        Me.BarButtonGroup4.Name = "BarButtonGroup4"
        Me.BarButtonGroup4.Tag = "{0B3A7A43-3079-4ce0-83A8-3789F5F6DC9F}"
        Me.ToggleBulletedListItem1.Id = 252
        Me.ToggleBulletedListItem1.Name = "ToggleBulletedListItem1"
        ToolTipTitleItem265.Text = "Bullets"
        ToolTipItem178.LeftIndent = 6
        ToolTipItem178.Text = "Start a bulleted list."
        ToolTipTitleItem266.LeftIndent = 6
        ToolTipTitleItem266.Text = "In Dictation Mode say ""Bullet that"""
        SuperToolTip134.Items.Add(ToolTipTitleItem265)
        SuperToolTip134.Items.Add(ToolTipItem178)
        SuperToolTip134.Items.Add(ToolTipSeparatorItem71)
        SuperToolTip134.Items.Add(ToolTipTitleItem266)
        Me.ToggleBulletedListItem1.SuperTip = SuperToolTip134
        Me.ToggleNumberingListItem1.Id = 253
        Me.ToggleNumberingListItem1.Name = "ToggleNumberingListItem1"
        ToolTipTitleItem267.Text = "Numbering"
        ToolTipItem179.LeftIndent = 6
        ToolTipItem179.Text = "Start a numbered list."
        ToolTipTitleItem268.LeftIndent = 6
        ToolTipTitleItem268.Text = "In Dictation Mode say ""Number that"""
        SuperToolTip135.Items.Add(ToolTipTitleItem267)
        SuperToolTip135.Items.Add(ToolTipItem179)
        SuperToolTip135.Items.Add(ToolTipSeparatorItem72)
        SuperToolTip135.Items.Add(ToolTipTitleItem268)
        Me.ToggleNumberingListItem1.SuperTip = SuperToolTip135
        Me.ToggleMultiLevelListItem1.Id = 254
        Me.ToggleMultiLevelListItem1.Name = "ToggleMultiLevelListItem1"
        ToolTipTitleItem269.Text = "Multilevel list"
        ToolTipItem180.LeftIndent = 6
        ToolTipItem180.Text = "Start a multilevel list."
        ToolTipTitleItem270.LeftIndent = 6
        ToolTipTitleItem270.Text = "In Dictation Mode say ""List that"""
        SuperToolTip136.Items.Add(ToolTipTitleItem269)
        SuperToolTip136.Items.Add(ToolTipItem180)
        SuperToolTip136.Items.Add(ToolTipSeparatorItem73)
        SuperToolTip136.Items.Add(ToolTipTitleItem270)
        Me.ToggleMultiLevelListItem1.SuperTip = SuperToolTip136
        Me.BarButtonGroup5.Id = 66
        Me.BarButtonGroup5.ItemLinks.Add(Me.DecreaseIndentItem1)
        Me.BarButtonGroup5.ItemLinks.Add(Me.IncreaseIndentItem1)
        Me.BarButtonGroup5.ItemLinks.Add(Me.ToggleShowWhitespaceItem1)
        Me.BarButtonGroup5.Name = "BarButtonGroup5"
        Me.BarButtonGroup5.Tag = "{4747D5AB-2BEB-4ea6-9A1D-8E4FB36F1B40}"
        Me.DecreaseIndentItem1.Id = 255
        Me.DecreaseIndentItem1.Name = "DecreaseIndentItem1"
        ToolTipTitleItem271.Text = "Decrease Indent"
        ToolTipItem181.LeftIndent = 6
        ToolTipItem181.Text = "Decrease the indent level of the paragraph."
        ToolTipTitleItem272.LeftIndent = 6
        ToolTipTitleItem272.Text = "In Dictation Mode say ""Decrease indent that"""
        SuperToolTip137.Items.Add(ToolTipTitleItem271)
        SuperToolTip137.Items.Add(ToolTipItem181)
        SuperToolTip137.Items.Add(ToolTipSeparatorItem74)
        SuperToolTip137.Items.Add(ToolTipTitleItem272)
        Me.DecreaseIndentItem1.SuperTip = SuperToolTip137
        Me.IncreaseIndentItem1.Id = 256
        Me.IncreaseIndentItem1.Name = "IncreaseIndentItem1"
        ToolTipTitleItem273.Text = "Increase Indent"
        ToolTipItem182.LeftIndent = 6
        ToolTipItem182.Text = "Increase the indent level of the paragraph."
        ToolTipTitleItem274.LeftIndent = 6
        ToolTipTitleItem274.Text = "In Dictation Mode say ""Increase indent that"""
        SuperToolTip138.Items.Add(ToolTipTitleItem273)
        SuperToolTip138.Items.Add(ToolTipItem182)
        SuperToolTip138.Items.Add(ToolTipSeparatorItem75)
        SuperToolTip138.Items.Add(ToolTipTitleItem274)
        Me.IncreaseIndentItem1.SuperTip = SuperToolTip138
        Me.ToggleShowWhitespaceItem1.Id = 257
        Me.ToggleShowWhitespaceItem1.Name = "ToggleShowWhitespaceItem1"
        Me.BarButtonGroup6.Id = 67
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.BarButtonGroup6.Name = "BarButtonGroup6"
        Me.BarButtonGroup6.Tag = "{8E89E775-996E-49a0-AADA-DE338E34732E}"
        Me.ToggleParagraphAlignmentLeftItem1.Id = 258
        Me.ToggleParagraphAlignmentLeftItem1.Name = "ToggleParagraphAlignmentLeftItem1"
        ToolTipTitleItem275.Text = "Align Text Left (Ctrl+L)"
        ToolTipItem183.LeftIndent = 6
        ToolTipItem183.Text = "Align text to the left."
        ToolTipTitleItem276.LeftIndent = 6
        ToolTipTitleItem276.Text = "In Dictation Mode say ""Align left that"""
        SuperToolTip139.Items.Add(ToolTipTitleItem275)
        SuperToolTip139.Items.Add(ToolTipItem183)
        SuperToolTip139.Items.Add(ToolTipSeparatorItem76)
        SuperToolTip139.Items.Add(ToolTipTitleItem276)
        Me.ToggleParagraphAlignmentLeftItem1.SuperTip = SuperToolTip139
        Me.ToggleParagraphAlignmentCenterItem1.Id = 259
        Me.ToggleParagraphAlignmentCenterItem1.Name = "ToggleParagraphAlignmentCenterItem1"
        ToolTipTitleItem277.Text = "Center (Ctrl+E)"
        ToolTipItem184.LeftIndent = 6
        ToolTipItem184.Text = "Center text."
        ToolTipTitleItem278.LeftIndent = 6
        ToolTipTitleItem278.Text = "In Dictation Mode say ""Center that"""
        SuperToolTip140.Items.Add(ToolTipTitleItem277)
        SuperToolTip140.Items.Add(ToolTipItem184)
        SuperToolTip140.Items.Add(ToolTipSeparatorItem77)
        SuperToolTip140.Items.Add(ToolTipTitleItem278)
        Me.ToggleParagraphAlignmentCenterItem1.SuperTip = SuperToolTip140
        Me.ToggleParagraphAlignmentRightItem1.Id = 260
        Me.ToggleParagraphAlignmentRightItem1.Name = "ToggleParagraphAlignmentRightItem1"
        ToolTipTitleItem279.Text = "Align Text Right (Ctrl+R)"
        ToolTipItem185.LeftIndent = 6
        ToolTipItem185.Text = "Align text to the right."
        ToolTipTitleItem280.LeftIndent = 6
        ToolTipTitleItem280.Text = "In Dictation Mode say ""Align right that"""
        SuperToolTip141.Items.Add(ToolTipTitleItem279)
        SuperToolTip141.Items.Add(ToolTipItem185)
        SuperToolTip141.Items.Add(ToolTipSeparatorItem78)
        SuperToolTip141.Items.Add(ToolTipTitleItem280)
        Me.ToggleParagraphAlignmentRightItem1.SuperTip = SuperToolTip141
        Me.ToggleParagraphAlignmentJustifyItem1.Id = 261
        Me.ToggleParagraphAlignmentJustifyItem1.Name = "ToggleParagraphAlignmentJustifyItem1"
        ToolTipTitleItem281.Text = "Justify (Ctrl+J)"
        ToolTipItem186.LeftIndent = 6
        ToolTipItem186.Text = "Align text to both left and right margins, adding extra space between words as ne" & _
    "cessary." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This creates a clean look along the left and right side of the page." & ""
        ToolTipTitleItem282.LeftIndent = 6
        ToolTipTitleItem282.Text = "In Dictation Mode say ""Justify that"""
        SuperToolTip142.Items.Add(ToolTipTitleItem281)
        SuperToolTip142.Items.Add(ToolTipItem186)
        SuperToolTip142.Items.Add(ToolTipSeparatorItem79)
        SuperToolTip142.Items.Add(ToolTipTitleItem282)
        Me.ToggleParagraphAlignmentJustifyItem1.SuperTip = SuperToolTip142
        Me.BarButtonGroup7.Id = 68
        Me.BarButtonGroup7.ItemLinks.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.BarButtonGroup7.ItemLinks.Add(Me.ChangeParagraphBackColorItem1)
        Me.BarButtonGroup7.Name = "BarButtonGroup7"
        Me.BarButtonGroup7.Tag = "{9A8DEAD8-3890-4857-A395-EC625FD02217}"
        Me.ChangeParagraphLineSpacingItem1.Id = 262
        LinkPersistInfo25 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSingleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSesquialteralParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetDoubleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineSpacingFormItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingAfterParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingAfterParagraphItem1)}
        Me.ChangeParagraphLineSpacingItem1.LinksPersistInfo.AddRange(LinkPersistInfo25)
        Me.ChangeParagraphLineSpacingItem1.Name = "ChangeParagraphLineSpacingItem1"
        Me.SetSingleParagraphSpacingItem1.Id = 263
        Me.SetSingleParagraphSpacingItem1.Name = "SetSingleParagraphSpacingItem1"
        Me.SetSesquialteralParagraphSpacingItem1.Id = 264
        Me.SetSesquialteralParagraphSpacingItem1.Name = "SetSesquialteralParagraphSpacingItem1"
        Me.SetDoubleParagraphSpacingItem1.Id = 265
        Me.SetDoubleParagraphSpacingItem1.Name = "SetDoubleParagraphSpacingItem1"
        Me.ShowLineSpacingFormItem1.Id = 266
        Me.ShowLineSpacingFormItem1.Name = "ShowLineSpacingFormItem1"
        Me.AddSpacingBeforeParagraphItem1.Id = 267
        Me.AddSpacingBeforeParagraphItem1.Name = "AddSpacingBeforeParagraphItem1"
        Me.RemoveSpacingBeforeParagraphItem1.Id = 268
        Me.RemoveSpacingBeforeParagraphItem1.Name = "RemoveSpacingBeforeParagraphItem1"
        Me.AddSpacingAfterParagraphItem1.Id = 269
        Me.AddSpacingAfterParagraphItem1.Name = "AddSpacingAfterParagraphItem1"
        Me.RemoveSpacingAfterParagraphItem1.Id = 270
        Me.RemoveSpacingAfterParagraphItem1.Name = "RemoveSpacingAfterParagraphItem1"
        Me.ChangeParagraphBackColorItem1.Id = 271
        Me.ChangeParagraphBackColorItem1.Name = "ChangeParagraphBackColorItem1"
        Me.GalleryChangeStyleItem1.Gallery.ColumnCount = 10
        Me.GalleryChangeStyleItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup18})
        Me.GalleryChangeStyleItem1.Gallery.ImageSize = New System.Drawing.Size(65, 46)
        Me.GalleryChangeStyleItem1.GalleryDropDown = Me.GalleryDropDownStyles
        Me.GalleryChangeStyleItem1.Id = 272
        Me.GalleryChangeStyleItem1.Name = "GalleryChangeStyleItem1"
        Me.FindItem1.Id = 273
        Me.FindItem1.Name = "FindItem1"
        Me.ReplaceItem1.Id = 274
        Me.ReplaceItem1.Name = "ReplaceItem1"
        Me.FileNewItem1.Id = 275
        Me.FileNewItem1.Name = "FileNewItem1"
        Me.FileOpenItem1.Id = 276
        Me.FileOpenItem1.Name = "FileOpenItem1"
        Me.FileSaveItem1.Id = 277
        Me.FileSaveItem1.Name = "FileSaveItem1"
        Me.FileSaveAsItem1.Id = 278
        Me.FileSaveAsItem1.Name = "FileSaveAsItem1"
        Me.QuickPrintItem1.Id = 279
        Me.QuickPrintItem1.Name = "QuickPrintItem1"
        Me.PrintItem1.Id = 280
        Me.PrintItem1.Name = "PrintItem1"
        Me.PrintPreviewItem1.Id = 281
        Me.PrintPreviewItem1.Name = "PrintPreviewItem1"
        Me.UndoItem1.Id = 282
        Me.UndoItem1.Name = "UndoItem1"
        Me.UndoItem1.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        Me.RedoItem1.Id = 283
        Me.RedoItem1.Name = "RedoItem1"
        Me.RedoItem1.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 284
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarEditComboZoom.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarEditComboZoom.Caption = "Zoom"
        Me.BarEditComboZoom.Edit = Me.RepositoryItemComboBox1
        Me.BarEditComboZoom.EditValue = "100%"
        Me.BarEditComboZoom.Id = 288
        Me.BarEditComboZoom.Name = "BarEditComboZoom"
        Me.BarEditComboZoom.Width = 60
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"10%", "20%", "30%", "40%", "50%", "60%", "70%", "80%", "90%", "100%", "110%", "120%", "130%", "140%", "150%", "160%", "170%", "180%", "190%", "200%", "210%", "220%", "230%", "240%", "250%", "260%", "270%", "280%", "290%", "300%", "310%", "320%", "330%", "340%", "350%", "360%", "370%", "380%", "390%", "400%", "410%", "420%", "430%", "440%", "450%", "460%", "470%", "480%", "490%", "500%"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.BarButtonItemSimpleView.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButtonItemSimpleView.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BarButtonItemSimpleView.Glyph = My.Resources.Resources.Status_SimpleView
        Me.BarButtonItemSimpleView.Hint = "Simple View"
        Me.BarButtonItemSimpleView.Id = 290
        Me.BarButtonItemSimpleView.LargeGlyph = My.Resources.Resources.Status_SimpleView
        Me.BarButtonItemSimpleView.Name = "BarButtonItemSimpleView"
        Me.BarButtonItemDraftView.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButtonItemDraftView.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BarButtonItemDraftView.Glyph = My.Resources.Resources.Status_DraftView
        Me.BarButtonItemDraftView.Hint = "Draft View"
        Me.BarButtonItemDraftView.Id = 291
        Me.BarButtonItemDraftView.Name = "BarButtonItemDraftView"
        Me.BarButtonItemPrintView.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButtonItemPrintView.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BarButtonItemPrintView.Down = True
        Me.BarButtonItemPrintView.Glyph = My.Resources.Resources.Status_PrintView
        Me.BarButtonItemPrintView.Hint = "Print Layout"
        Me.BarButtonItemPrintView.Id = 292
        Me.BarButtonItemPrintView.Name = "BarButtonItemPrintView"
        Me.BarButtonItemWordCount.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.BarButtonItemWordCount.Caption = "Word Count"
        Me.BarButtonItemWordCount.Hint = "Click for Word Count"
        Me.BarButtonItemWordCount.Id = 293
        Me.BarButtonItemWordCount.Name = "BarButtonItemWordCount"
        ToolTipTitleItem283.Text = "Word Count"
        ToolTipItem187.LeftIndent = 6
        ToolTipItem187.Text = "Click to view the document statistics."
        SuperToolTip143.Items.Add(ToolTipTitleItem283)
        SuperToolTip143.Items.Add(ToolTipItem187)
        Me.BarButtonItemWordCount.SuperTip = SuperToolTip143
        Me.BarButtonItemNew.Caption = "&New"
        Me.BarButtonItemNew.Glyph = CType(resources.GetObject("BarButtonItemNew.Glyph"), System.Drawing.Image)
        Me.BarButtonItemNew.Id = 294
        Me.BarButtonItemNew.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys))
        Me.BarButtonItemNew.LargeGlyph = CType(resources.GetObject("BarButtonItemNew.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemNew.Name = "BarButtonItemNew"
        ToolTipTitleItem284.Text = "New (Ctrl+N)"
        ToolTipItem188.LeftIndent = 6
        ToolTipItem188.Text = "Create a new document."
        SuperToolTip144.Items.Add(ToolTipTitleItem284)
        SuperToolTip144.Items.Add(ToolTipItem188)
        Me.BarButtonItemNew.SuperTip = SuperToolTip144
        Me.BarButtonItemOpen.Caption = "&Open"
        Me.BarButtonItemOpen.Glyph = CType(resources.GetObject("BarButtonItemOpen.Glyph"), System.Drawing.Image)
        Me.BarButtonItemOpen.Id = 295
        Me.BarButtonItemOpen.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys))
        Me.BarButtonItemOpen.LargeGlyph = CType(resources.GetObject("BarButtonItemOpen.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemOpen.Name = "BarButtonItemOpen"
        ToolTipTitleItem285.Text = "Open (Ctrl+O)"
        ToolTipItem189.LeftIndent = 6
        ToolTipItem189.Text = "Open a document."
        SuperToolTip145.Items.Add(ToolTipTitleItem285)
        SuperToolTip145.Items.Add(ToolTipItem189)
        Me.BarButtonItemOpen.SuperTip = SuperToolTip145
        Me.BarButtonItemClose.Caption = "Close"
        Me.BarButtonItemClose.Glyph = CType(resources.GetObject("BarButtonItemClose.Glyph"), System.Drawing.Image)
        Me.BarButtonItemClose.Id = 296
        Me.BarButtonItemClose.LargeGlyph = CType(resources.GetObject("BarButtonItemClose.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemClose.Name = "BarButtonItemClose"
        ToolTipTitleItem286.Text = "Close"
        ToolTipItem190.LeftIndent = 6
        ToolTipItem190.Text = "Close the currently open document."
        SuperToolTip146.Items.Add(ToolTipTitleItem286)
        SuperToolTip146.Items.Add(ToolTipItem190)
        Me.BarButtonItemClose.SuperTip = SuperToolTip146
        Me.BarButtonItemOptions.Caption = "Options"
        Me.BarButtonItemOptions.Glyph = CType(resources.GetObject("BarButtonItemOptions.Glyph"), System.Drawing.Image)
        Me.BarButtonItemOptions.Id = 297
        Me.BarButtonItemOptions.LargeGlyph = CType(resources.GetObject("BarButtonItemOptions.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemOptions.Name = "BarButtonItemOptions"
        Me.BarButtonItemSaveAs.Caption = "Save As"
        Me.BarButtonItemSaveAs.Glyph = CType(resources.GetObject("BarButtonItemSaveAs.Glyph"), System.Drawing.Image)
        Me.BarButtonItemSaveAs.Id = 298
        Me.BarButtonItemSaveAs.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
        Me.BarButtonItemSaveAs.LargeGlyph = CType(resources.GetObject("BarButtonItemSaveAs.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemSaveAs.Name = "BarButtonItemSaveAs"
        ToolTipTitleItem287.Text = "Save As (F12)"
        ToolTipItem191.LeftIndent = 6
        ToolTipItem191.Text = "Open the Save As dialog box to select a file format and save the document to a ne" & _
    "w location."
        SuperToolTip147.Items.Add(ToolTipTitleItem287)
        SuperToolTip147.Items.Add(ToolTipItem191)
        Me.BarButtonItemSaveAs.SuperTip = SuperToolTip147
        Me.BarButtonItemSave.AllowRightClickInMenu = False
        Me.BarButtonItemSave.Caption = "&Save"
        Me.BarButtonItemSave.Glyph = CType(resources.GetObject("BarButtonItemSave.Glyph"), System.Drawing.Image)
        Me.BarButtonItemSave.Id = 299
        Me.BarButtonItemSave.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys))
        Me.BarButtonItemSave.LargeGlyph = CType(resources.GetObject("BarButtonItemSave.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemSave.Name = "BarButtonItemSave"
        ToolTipTitleItem288.Text = "Save (Ctrl+S)"
        ToolTipItem192.LeftIndent = 6
        ToolTipItem192.Text = "Save the document."
        SuperToolTip148.Items.Add(ToolTipTitleItem288)
        SuperToolTip148.Items.Add(ToolTipItem192)
        Me.BarButtonItemSave.SuperTip = SuperToolTip148
        Me.BarButtonItem2.ActAsDropDown = True
        Me.BarButtonItem2.Caption = "BarButtonItemOpenRecent"
        Me.BarButtonItem2.Id = 300
        Me.BarButtonItem2.Name = "BarButtonItem2"
        Me.BarSubItemRecentFiles.Caption = "Recent Files"
        Me.BarSubItemRecentFiles.Glyph = CType(resources.GetObject("BarSubItemRecentFiles.Glyph"), System.Drawing.Image)
        Me.BarSubItemRecentFiles.Id = 301
        Me.BarSubItemRecentFiles.LargeGlyph = CType(resources.GetObject("BarSubItemRecentFiles.LargeGlyph"), System.Drawing.Image)
        Me.BarSubItemRecentFiles.Name = "BarSubItemRecentFiles"
        ToolTipTitleItem289.Text = "Recent Files"
        ToolTipItem193.LeftIndent = 6
        ToolTipItem193.Text = "Open a list of recently used files."
        SuperToolTip149.Items.Add(ToolTipTitleItem289)
        SuperToolTip149.Items.Add(ToolTipItem193)
        Me.BarSubItemRecentFiles.SuperTip = SuperToolTip149
        Me.BarButtonbvOpen.Caption = "Open"
        Me.BarButtonbvOpen.Id = 324
        Me.BarButtonbvOpen.Name = "BarButtonbvOpen"
        Me.BarButtonbvOpenCopy.Caption = "Open a Copy"
        Me.BarButtonbvOpenCopy.Id = 325
        Me.BarButtonbvOpenCopy.Name = "BarButtonbvOpenCopy"
        Me.BarButtonbvRemove.Caption = "Remove from List"
        Me.BarButtonbvRemove.Id = 326
        Me.BarButtonbvRemove.Name = "BarButtonbvRemove"
        Me.BarButtonItem6.Caption = "Pin to List"
        Me.BarButtonItem6.Id = 327
        Me.BarButtonItem6.Name = "BarButtonItem6"
        Me.BarButtonbvOpenFolder.Caption = "Open Folder"
        Me.BarButtonbvOpenFolder.Id = 328
        Me.BarButtonbvOpenFolder.Name = "BarButtonbvOpenFolder"
        Me.BarButtonbvRemoveFolder.Caption = "Remove from List"
        Me.BarButtonbvRemoveFolder.Id = 329
        Me.BarButtonbvRemoveFolder.Name = "BarButtonbvRemoveFolder"
        Me.BarButtonThesaurus.Caption = "Thesaurus"
        Me.BarButtonThesaurus.Glyph = CType(resources.GetObject("BarButtonThesaurus.Glyph"), System.Drawing.Image)
        Me.BarButtonThesaurus.Id = 330
        Me.BarButtonThesaurus.LargeGlyph = CType(resources.GetObject("BarButtonThesaurus.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonThesaurus.Name = "BarButtonThesaurus"
        ToolTipTitleItem290.Text = "Thesaurus"
        ToolTipItem194.LeftIndent = 6
        ToolTipItem194.Text = "Find synonyms for highlighted word or expression."
        SuperToolTip150.Items.Add(ToolTipTitleItem290)
        SuperToolTip150.Items.Add(ToolTipItem194)
        Me.BarButtonThesaurus.SuperTip = SuperToolTip150
        Me.BarButtonSpellCheck.Caption = "Spelling"
        Me.BarButtonSpellCheck.DropDownControl = Me.PopupMenu1
        Me.BarButtonSpellCheck.Glyph = CType(resources.GetObject("BarButtonSpellCheck.Glyph"), System.Drawing.Image)
        Me.BarButtonSpellCheck.Id = 332
        Me.BarButtonSpellCheck.LargeGlyph = CType(resources.GetObject("BarButtonSpellCheck.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonSpellCheck.Name = "BarButtonSpellCheck"
        ToolTipTitleItem291.Text = "Spell Check"
        ToolTipItem195.LeftIndent = 6
        ToolTipItem195.Text = "Check document spelling or selected text."
        SuperToolTip151.Items.Add(ToolTipTitleItem291)
        SuperToolTip151.Items.Add(ToolTipItem195)
        Me.BarButtonSpellCheck.SuperTip = SuperToolTip151
        Me.PopupMenu1.ItemLinks.Add(Me.BarCheckItemSpellCheckAsYouType)
        Me.PopupMenu1.Name = "PopupMenu1"
        Me.PopupMenu1.Ribbon = Me.ribbonControl
        Me.BarCheckItemSpellCheckAsYouType.Caption = "Spell Check as You Type"
        Me.BarCheckItemSpellCheckAsYouType.Id = 333
        Me.BarCheckItemSpellCheckAsYouType.Name = "BarCheckItemSpellCheckAsYouType"
        Me.BarButtonGroupSpelling.Caption = "Spelling"
        Me.BarButtonGroupSpelling.Glyph = CType(resources.GetObject("BarButtonGroupSpelling.Glyph"), System.Drawing.Image)
        Me.BarButtonGroupSpelling.Id = 334
        Me.BarButtonGroupSpelling.LargeGlyph = CType(resources.GetObject("BarButtonGroupSpelling.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonGroupSpelling.Name = "BarButtonGroupSpelling"
        Me.BarLinkContainerItem1.Caption = "Spelling"
        Me.BarLinkContainerItem1.Glyph = CType(resources.GetObject("BarLinkContainerItem1.Glyph"), System.Drawing.Image)
        Me.BarLinkContainerItem1.Id = 335
        Me.BarLinkContainerItem1.LargeGlyph = CType(resources.GetObject("BarLinkContainerItem1.LargeGlyph"), System.Drawing.Image)
        Me.BarLinkContainerItem1.Name = "BarLinkContainerItem1"
        Me.BarButtonItemDictation.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BarButtonItemDictation.Caption = "Dictation"
        Me.BarButtonItemDictation.Glyph = CType(resources.GetObject("BarButtonItemDictation.Glyph"), System.Drawing.Image)
        Me.BarButtonItemDictation.Id = 338
        Me.BarButtonItemDictation.LargeGlyph = CType(resources.GetObject("BarButtonItemDictation.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemDictation.Name = "BarButtonItemDictation"
        ToolTipTitleItem292.Text = "Dictation"
        ToolTipItem196.LeftIndent = 6
        ToolTipItem196.Text = "Turn Dictation on or off. Dictation uses Windows speech recognition, allowing you" & _
    " to speak instead of type into your documents."
        ToolTipTitleItem293.LeftIndent = 6
        ToolTipTitleItem293.Text = "In Dictation Mode say ""Stop listening"" and ""Start listening"" to resume dictation"
        SuperToolTip152.Items.Add(ToolTipTitleItem292)
        SuperToolTip152.Items.Add(ToolTipItem196)
        SuperToolTip152.Items.Add(ToolTipSeparatorItem80)
        SuperToolTip152.Items.Add(ToolTipTitleItem293)
        Me.BarButtonItemDictation.SuperTip = SuperToolTip152
        Me.BarButtonItemRead.Caption = "Read"
        Me.BarButtonItemRead.Glyph = CType(resources.GetObject("BarButtonItemRead.Glyph"), System.Drawing.Image)
        Me.BarButtonItemRead.Id = 339
        Me.BarButtonItemRead.LargeGlyph = CType(resources.GetObject("BarButtonItemRead.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemRead.Name = "BarButtonItemRead"
        ToolTipTitleItem294.Text = "Read"
        ToolTipItem197.LeftIndent = 6
        ToolTipItem197.Text = "Read aloud the selected text. The voice used is set by the Windows operating syst" & _
    "em. It can be changed in the Control Panel."
        ToolTipTitleItem295.LeftIndent = 6
        ToolTipTitleItem295.Text = "In Dictation Mode say ""Start reading"""
        SuperToolTip153.Items.Add(ToolTipTitleItem294)
        SuperToolTip153.Items.Add(ToolTipItem197)
        SuperToolTip153.Items.Add(ToolTipSeparatorItem81)
        SuperToolTip153.Items.Add(ToolTipTitleItem295)
        Me.BarButtonItemRead.SuperTip = SuperToolTip153
        Me.BarButtonItemSpeechOptions.ActAsDropDown = True
        Me.BarButtonItemSpeechOptions.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItemSpeechOptions.Caption = "System Settings"
        Me.BarButtonItemSpeechOptions.DropDownControl = Me.PopupMenuSettings
        Me.BarButtonItemSpeechOptions.Glyph = CType(resources.GetObject("BarButtonItemSpeechOptions.Glyph"), System.Drawing.Image)
        Me.BarButtonItemSpeechOptions.Id = 340
        Me.BarButtonItemSpeechOptions.LargeGlyph = CType(resources.GetObject("BarButtonItemSpeechOptions.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItemSpeechOptions.Name = "BarButtonItemSpeechOptions"
        ToolTipTitleItem296.Text = "Speech Settings"
        ToolTipItem198.LeftIndent = 6
        ToolTipItem198.Text = resources.GetString("ToolTipItem43.Text")
        SuperToolTip154.Items.Add(ToolTipTitleItem296)
        SuperToolTip154.Items.Add(ToolTipItem198)
        Me.BarButtonItemSpeechOptions.SuperTip = SuperToolTip154
        Me.PopupMenuSettings.ItemLinks.Add(Me.BarButtonItemSystemSettings)
        Me.PopupMenuSettings.ItemLinks.Add(Me.BarButtonMicrophone)
    End Sub


End Class
