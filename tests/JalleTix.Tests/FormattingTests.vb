' The formatting jobs of the editor window: styles, style sets, views and zoom, skins, the quick access
' toolbar and auto-correct while typing. Each test works in a new editor window of its own (the New
' button) and closes it again unsaved.
Public Class FormattingTests

    ''' <summary>
    ''' Hands back the one shared default settings object, so whatever a test changes in it stays
    ''' for every later window and test; the tests that change it therefore restore the old values
    ''' in their Finally blocks.
    ''' </summary>
    Private Shared ReadOnly Property Settings As JalleTix.My.MySettings
        Get
            Return JalleTix.My.MySettings.Default
        End Get
    End Property

    ''' <summary>The text box the editor shows its text in.</summary>
    Private Shared Function Box(ByVal f As Form1) As RichTextBox
        ' Takes the first child control of the editor as its RichTextBox; FontAt and the alignment
        ' checks read formatting from this box rather than from the document model.
        Return CType(UI.RichEdit(f).Controls(0), RichTextBox)
    End Function

    ''' <summary>
    ''' Opens a fresh window from the first editor's New button and takes the last entry of
    ''' Form1Instances as the new window, so the click must come before that list is read.
    ''' </summary>
    Private Shared Function NewWindow() As Form1
        Dim first = UI.Editor
        UI.Run(Sub() first.BarButtonItemNew.PerformClick())
        UI.Pump(300)
        Return UI.Run(Function() UI.Launch.Form1Instances.Last())
    End Function

    ''' <summary>
    ''' Modified is reset before Close so the window goes away with its document counted as
    ''' unchanged, whatever the test typed into it.
    ''' </summary>
    Private Shared Sub CloseUnsaved(ByVal f As Form1)
        UI.Run(Sub()
                   UI.RichEdit(f).Modified = False
                   f.Close()
               End Sub)
    End Sub

    ''' <summary>Types text as the keyboard does, one key at a time (a line feed is the Enter key).</summary>
    Private Shared Sub Type(ByVal f As Form1, ByVal text As String)
        ' Each character goes to the editor's own key handlers one by one, so the auto-correct
        ' code sees the same sequence as real typing: a line feed becomes an Enter KeyDown, and
        ' any other character becomes a KeyPress.
        For Each c In text
            If c = vbLf Then
                UI.Call(UI.RichEdit(f), "BoxKeyDown", Box(f), New KeyEventArgs(Keys.Enter))
            Else
                UI.Call(UI.RichEdit(f), "BoxKeyPress", Box(f), New KeyPressEventArgs(c))
            End If
        Next
    End Sub

    Private Shared Function Text(ByVal f As Form1) As String
        ' The text comes back with CR LF paragraph breaks even where a line feed was typed, as the
        ' auto-capital test expects.
        Return UI.Run(Function() UI.RichEdit(f).Text)
    End Function

    ''' <summary>The font the text box shows at a character.</summary>
    Private Shared Function FontAt(ByVal f As Form1, ByVal offset As Integer) As Drawing.Font
        ' Reads the font of the single character at offset, e.g. FontAt(f, 2) on "plain words"
        ' reads the "a"; the old selection start and length are put back afterwards so later
        ' typing and commands still act at the caret.
        Return UI.Run(Function()
                          Dim b = Box(f)
                          Dim s = b.SelectionStart, l = b.SelectionLength
                          b.Select(offset, 1)
                          Dim font = b.SelectionFont
                          b.Select(s, l)
                          Return font
                      End Function)
    End Function

    ''' <summary>Runs work on the next shown form of the editor stand-in's style dialog.</summary>
    Private Shared Sub WhenStyleDialogShown(ByVal work As Action(Of Form))
        ' The style dialog's type is looked up by name in the RichEditControl's assembly because
        ' the test code cannot name it; WhenShown is then closed over that type by reflection,
        ' since Of T needs a named type.
        Dim t = GetType(DevExpress.XtraRichEdit.RichEditControl).Assembly.GetType("DevExpress.XtraRichEdit.Commands.EditStyleForm")
        GetType(UI).GetMethod("WhenShown").MakeGenericMethod(t).Invoke(Nothing, New Object() {work})
    End Sub

    Private Shared Function MenuTexts(ByVal menu As ContextMenuStrip) As List(Of String)
        ' Gives the item texts in menu order, separators included, so callers can check with
        ' Contains and then click an item by its text.
        Return UI.Run(Function() menu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList())
    End Function

    <Fact>
    Public Sub ANewDocumentGetsTheDefaultStyleSetFromStylesTxt()
        Dim f = NewWindow()
        Try
            UI.Run(Sub()
                       Dim styles = UI.RichEdit(f).Document.ParagraphStyles
                       ' Word 2010, the default set: Normal in the body font, Heading 1 in the title font
                       Assert.Equal("Calibri", styles("Normal").FontName)
                       Assert.Equal(11.0F, styles("Normal").FontSize)
                       Assert.Equal("Cambria", styles("Heading 1").FontName)
                       Assert.Equal(14.0F, styles("Heading 1").FontSize)
                       Assert.True(styles("Heading 1").Bold)
                       Assert.Equal(Drawing.Color.FromArgb(255, 54, 95, 145), styles("Heading 1").ForeColor)
                       ' Heading 1 is built on Normal, and its character formatting sits in the
                       ' linked "Heading 1 Char" style.
                       Assert.Same(styles("Normal"), styles("Heading 1").Parent)
                       Assert.Same(UI.RichEdit(f).Document.CharacterStyles("Heading 1 Char"), styles("Heading 1").LinkedStyle)
                       ' 24 points before is 100 document units (1/300 inch)
                       Assert.Equal(100.0F, styles("Heading 1").SpacingBefore)
                   End Sub)
        Finally
            CloseUnsaved(f)
        End Try
    End Sub

    <Fact>
    Public Sub ClearFormattingGivesTheSelectionItsParagraphStyle()
        Dim f = NewWindow()
        Try
            Type(f, "plain words")
            UI.Run(Sub()
                       UI.RichEdit(f).Document.SelectAll()
                       ' Bold is put on the whole text with the control's own command, so the only
                       ' way it can go away is through the Clear Style button.
                       Call New DevExpress.XtraRichEdit.Commands.ToggleFontBoldCommand(UI.RichEdit(f)).Execute()
                   End Sub)
            Assert.True(FontAt(f, 2).Bold)
            UI.Run(Sub() f.BarButtonItemClearStyle.PerformClick())
            Assert.False(FontAt(f, 2).Bold)
            ' After clearing, the text carries only Normal's formatting, which is 11 points in the
            ' default set.
            Assert.Equal(11.0F, FontAt(f, 2).SizeInPoints)
        Finally
            CloseUnsaved(f)
        End Try
    End Sub

    <Fact>
    Public Sub EditStyleChangesTheStyleOfTheCaretParagraphAndItsText()
        Dim f = NewWindow()
        Try
            Type(f, "some text")
            Dim title = ""
            ' The handler is registered before the button click because the dialog opens during
            ' that click; title captures the dialog's first label so the test can check which
            ' style it edits.
            WhenStyleDialogShown(Sub(d)
                                     title = d.Controls.OfType(Of Label).First.Text
                                     ' The dialog has exactly one NumericUpDown, the font size,
                                     ' and one check box captioned Italic; Single fails the test
                                     ' if either is not there.
                                     d.Controls.OfType(Of NumericUpDown).Single.Value = 16
                                     d.Controls.OfType(Of CheckBox).Single(Function(c) c.Text = "Italic").Checked = True
                                     d.AcceptButton.PerformClick()
                                 End Sub)
            UI.Run(Sub() f.BarButtonItemEditStyle.PerformClick())
            Assert.Equal("Style: Normal", title)
            ' The new size lands in the Normal style itself, and the typed text, which is in
            ' Normal, shows it at offset 1.
            Assert.Equal(16.0F, UI.Run(Function() UI.RichEdit(f).Document.ParagraphStyles("Normal").FontSize))
            Assert.True(FontAt(f, 1).Italic)
            Assert.Equal(16.0F, FontAt(f, 1).SizeInPoints)
        Finally
            CloseUnsaved(f)
        End Try
    End Sub

    ''' <summary>New Style: the dialog's name and type make the style, which the style drop-down then lists.</summary>
    <Fact>
    Public Sub NewStyleMakesAParagraphStyleThatTheStyleDropDownListsAndApplies()
        Dim f = NewWindow()
        Try
            Type(f, "A quotation")
            UI.WhenShown(Of FormNewStyle)(Sub(d)
                                               ' The name is given with spaces around it; the
                                               ' assertion on quote.Name shows that the style is
                                               ' made under the trimmed name "Quote".
                                               d.TextEditName.Text = " Quote "
                                               ' Type index 1 makes a paragraph style; the next
                                               ' test shows that 0 makes a character style and 2
                                               ' makes a linked pair.
                                               d.ComboBoxEditType.SelectedIndex = 1
                                               d.ButtonOK.PerformClick()
                                           End Sub)
            Dim edited = ""
            WhenStyleDialogShown(Sub(d)
                                     edited = d.Controls.OfType(Of Label).First.Text
                                     d.CancelButton.PerformClick()
                                 End Sub)
            UI.Run(Sub() f.BarButtonItemNewStyle.PerformClick())
            ' the edit dialog follows, for the caret paragraph's style
            Assert.Equal("Style: Normal", edited)
            Dim quote = UI.Run(Function() UI.RichEdit(f).Document.ParagraphStyles("Quote"))
            Assert.NotNull(quote)
            Assert.Equal("Quote", quote.Name)
            Assert.Same(UI.Run(Function() UI.RichEdit(f).Document.ParagraphStyles("Normal")), quote.Parent)

            ' the drop-down lists it; choosing it gives the paragraph the style
            UI.Run(Sub() f.GalleryChangeStyleItem1.PerformClick())
            ' The drop-down's menu is read from its private field "menu", because it is only
            ' filled when the gallery opens.
            Dim menu = CType(UI.Field(f.GalleryDropDownStyles, "menu"), ContextMenuStrip)
            Assert.Contains("Quote", MenuTexts(menu))
            Assert.Equal(5, UI.Run(Function() f.GalleryDropDownStyles.Gallery.ColumnCount))
            UI.Run(Sub()
                       ' Italic is put on the style before it is chosen, so italic text at offset
                       ' 3 proves that choosing the menu entry gave the paragraph the Quote style.
                       quote.Italic = True
                       menu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Quote").PerformClick()
                       f.GalleryDropDownStyles.HidePopup()
                   End Sub)
            Assert.True(FontAt(f, 3).Italic)
        Finally
            CloseUnsaved(f)
        End Try
    End Sub

    ''' <summary>The other two kinds, and the names the dialog refuses.</summary>
    <Fact>
    Public Sub NewStyleMakesCharacterAndLinkedStylesAndRefusesNamesInUse()
        Dim f = NewWindow()
        Try
            ' Makes one style through the New Style dialog; if OK leaves the dialog open because
            ' the name is refused, Cancel closes it, and the edit dialog is only expected when a
            ' style was really made.
            Dim make = Sub(name As String, kind As Integer, refused As Boolean)
                           UI.WhenShown(Of FormNewStyle)(Sub(d)
                                                              d.TextEditName.Text = name
                                                              d.ComboBoxEditType.SelectedIndex = kind
                                                              d.ButtonOK.PerformClick()
                                                              If d.Visible Then d.ButtonCancel.PerformClick()
                                                          End Sub)
                           If Not refused Then WhenStyleDialogShown(Sub(d) d.CancelButton.PerformClick())
                           UI.Run(Sub() f.BarButtonItemNewStyle.PerformClick())
                       End Sub
            make("Marked", 0, False)
            make("Aside", 2, False)
            UI.Run(Sub()
                       Dim doc = UI.RichEdit(f).Document
                       ' A character style hangs under "Default Paragraph Font" and is not made as
                       ' a paragraph style.
                       Assert.Same(doc.CharacterStyles("Default Paragraph Font"), doc.CharacterStyles("Marked").Parent)
                       Assert.Null(doc.ParagraphStyles("Marked"))
                       ' Kind 2 makes the paragraph style "Aside" with a character style "Aside
                       ' char" linked to it.
                       Assert.Same(doc.CharacterStyles("Aside char"), doc.ParagraphStyles("Aside").LinkedStyle)
                   End Sub)
            ' a name in use, an empty name, and a linked name whose " char" half is in use are refused
            Dim before = UI.Messages.Count
            make("Normal", 1, True)
            make("  ", 1, True)
            make("heading 7", 2, True)
            ' Each of the three refusals adds exactly one message, so the count rises by 3.
            Assert.Equal(3, UI.Messages.Count - before)
            UI.Run(Sub() Assert.Null(UI.RichEdit(f).Document.ParagraphStyles("heading 7")))
            ' the drop-down lists the paragraph and character styles, not a paragraph style's linked half
            UI.Run(Sub() f.GalleryChangeStyleItem1.PerformClick())
            Dim menu = MenuTexts(CType(UI.Field(f.GalleryDropDownStyles, "menu"), ContextMenuStrip))
            UI.Run(Sub() f.GalleryDropDownStyles.HidePopup())
            Assert.Contains("Marked", menu)
            Assert.Contains("Aside", menu)
            Assert.DoesNotContain("Aside char", menu)
            Assert.DoesNotContain("Heading 1 Char", menu)
        Finally
            CloseUnsaved(f)
        End Try
    End Sub

    ''' <summary>Change Styles: the combos update the preview, OK applies the set, "make default" stores it.</summary>
    <Fact>
    Public Sub ChangeStylesPreviewsAppliesAndStoresTheStyleSet()
        Dim f = NewWindow()
        ' The current defaults are kept as strings (the style set number through ToString) so the
        ' Finally block can write them back.
        Dim saved = {Settings.DefaultStyleSet.ToString, Settings.DefaultTitleFont, Settings.DefaultBodyFont}
        Try
            Type(f, "body text")
            Dim preview As New List(Of String)
            UI.WhenShown(Of FormStyleSets)(Sub(d)
                                                Dim shown = d.RichEditControl.Document.ParagraphStyles
                                                preview.Add(shown("Normal").FontName & "/" & shown("Heading 1").FontSize)
                                                ' Style set index 9 turns Normal into Palatino
                                                ' Linotype and Heading 1 into 16 points in the
                                                ' preview; it is stored as DefaultStyleSet 11, not
                                                ' 9.
                                                d.ComboBoxStyleSet.SelectedIndex = 9
                                                preview.Add(shown("Normal").FontName & "/" & shown("Heading 1").FontSize)
                                                ' Font set index 2 puts Arial on the titles and
                                                ' shows Times New Roman as the body font in the
                                                ' label, while Normal keeps the set's Palatino
                                                ' Linotype.
                                                d.ComboBoxFontSet.SelectedIndex = 2
                                                preview.Add(shown("Heading 1").FontName & "/" & d.LabelBodyFont.Text)
                                                d.CheckEditMakeDefault.Checked = True
                                                d.ButtonOK.PerformClick()
                                            End Sub)
            UI.Run(Sub() f.BarButtonItemStyles.PerformClick())
            ' One entry per step: the default set ("Calibri/14"), after the style set change, and
            ' after the font set change.
            Assert.Equal({"Calibri/14", "Palatino Linotype/16", "Arial/Times New Roman"}, preview.ToArray)
            UI.Run(Sub()
                       Dim styles = UI.RichEdit(f).Document.ParagraphStyles
                       Assert.Equal("Palatino Linotype", styles("Normal").FontName)
                       Assert.Equal("Arial", styles("Heading 1").FontName)
                       ' The chosen set also centres Heading 1; the field compared against is
                       ' nullable so that both sides of Assert.Equal have the same type.
                       Assert.Equal(ParagraphAlignmentCenter, styles("Heading 1").Alignment)
                   End Sub)
            Assert.Equal(11, Settings.DefaultStyleSet)
            Assert.Equal("Arial", Settings.DefaultTitleFont)
            Assert.Equal("Times New Roman", Settings.DefaultBodyFont)
            ' The box shows the text in a font whose name differs from the style's font name, so
            ' only the start of that name is checked.
            Assert.StartsWith("P052", FontAt(f, 1).Name)

            ' Cancel changes nothing
            UI.WhenShown(Of FormStyleSets)(Sub(d)
                                                d.ComboBoxStyleSet.SelectedIndex = 2
                                                d.ButtonCancel.PerformClick()
                                            End Sub)
            UI.Run(Sub() f.BarButtonItemStyles.PerformClick())
            Assert.Equal("Palatino Linotype", UI.Run(Function() UI.RichEdit(f).Document.ParagraphStyles("Normal").FontName))
        Finally
            ' Written back whatever the test did, because these settings are shared and later
            ' tests and windows rely on the old defaults.
            Settings.DefaultStyleSet = CInt(saved(0))
            Settings.DefaultTitleFont = saved(1)
            Settings.DefaultBodyFont = saved(2)
            CloseUnsaved(f)
        End Try
    End Sub

    <Fact>
    Public Sub ViewButtonsZoomComboAndEditorZoomKeepInStep()
        Dim f = NewWindow()
        Try
            Type(f, "zoomed")
            UI.Run(Sub()
                       f.BarButtonItemDraftView.PerformClick()
                       Assert.Equal(DevExpress.XtraRichEdit.RichEditViewType.Draft, UI.RichEdit(f).ActiveViewType)
                       Assert.True(f.BarButtonItemDraftView.Down)
                       Assert.False(f.BarButtonItemPrintView.Down)
                       Assert.Equal("Draft View", f.siStatus.Caption)
                       ' The zoom combo takes a bare number as a percentage: "200" gives 2.0, and
                       ' "150%" with its sign gives 1.5.
                       f.BarEditComboZoom.EditValue = "200"
                       Assert.Equal(2.0F, UI.RichEdit(f).ActiveView.ZoomFactor)
                       f.BarEditComboZoom.EditValue = ""
                       f.BarEditComboZoom.EditValue = "150%"
                       Assert.Equal(1.5F, UI.RichEdit(f).ActiveView.ZoomFactor)
                   End Sub)
            ' the text shows at 150% and keeps its size in the document
            Assert.Equal(16.5F, FontAt(f, 1).SizeInPoints)
            UI.Run(Sub()
                       UI.RichEdit(f).ActiveView.ZoomFactor = 0.75F
                       ' The link works the other way too: a zoom factor of 0.75 set on the editor
                       ' shows as "75%" in the combo.
                       Assert.Equal("75%", f.BarEditComboZoom.EditValue)
                       ' a view change goes back to 100%
                       f.BarButtonItemSimpleView.PerformClick()
                       Assert.Equal("Simple View", f.siStatus.Caption)
                       Assert.True(f.BarButtonItemSimpleView.Down)
                       Assert.Equal(1.0F, UI.RichEdit(f).ActiveView.ZoomFactor)
                       f.BarButtonItemPrintView.PerformClick()
                       ' In print layout the status shows the page count instead of the view's
                       ' name.
                       Assert.Equal("Page 1 of 1", f.siStatus.Caption)
                   End Sub)
            ' Back at 100% the text shows at its document size of 11 points again.
            Assert.Equal(11.0F, FontAt(f, 1).SizeInPoints)
        Finally
            CloseUnsaved(f)
        End Try
    End Sub

    <Fact>
    Public Sub TheRibbonsRichEditItemsRunTheirCommandsOnTheDocument()
        Dim f = NewWindow()
        Try
            Type(f, "plain words")
            UI.Run(Sub()
                       Dim rich = UI.RichEdit(f)
                       ' Offset 6 with length 5 selects "words" in "plain words", after the five
                       ' letters and the space.
                       rich.Document.Selection = rich.Document.CreateRange(6, 5)
                       f.ToggleFontBoldItem1.PerformClick()
                       f.ToggleParagraphAlignmentCenterItem1.PerformClick()
                       Assert.Equal(HorizontalAlignment.Center, Box(f).SelectionAlignment)
                       f.ZoomInItem1.PerformClick()
                       ' Zoom In goes from 1.0 to 1.1, and the combo follows with "110%".
                       Assert.Equal(1.1F, rich.ActiveView.ZoomFactor)
                       Assert.Equal("110%", f.BarEditComboZoom.EditValue)
                   End Sub)
            ' Offset 7 lies in the bold "words"; offset 2 lies in "plain", which stays unbolded.
            Assert.True(FontAt(f, 7).Bold)
            Assert.False(FontAt(f, 2).Bold)
            ' the quick access toolbar's Undo takes back the last change, the centring
            UI.Run(Sub() f.UndoItem1.PerformClick())
            ' One Undo takes back only the centring, which came last; the bold from before it
            ' stays.
            Assert.Equal(HorizontalAlignment.Left, UI.Run(Function() Box(f).SelectionAlignment))
            Assert.True(FontAt(f, 7).Bold)
        Finally
            CloseUnsaved(f)
        End Try
    End Sub

    <Fact>
    Public Sub TheSkinsGalleryListsSkinsAndChoosingOneKeepsItsName()
        Dim ed = UI.Editor
        ' UserLookAndFeel.Default is process-wide, so the skin in use before the test is put back
        ' in Finally.
        Dim before = DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName
        Try
            UI.Run(Sub() ed.rgbiSkins.PerformClick())
            ' The skins menu is reached through the gallery's private field "ShownMenu", which is
            ' set once the gallery is clicked.
            Dim menu = CType(UI.Field(ed.rgbiSkins, "ShownMenu"), ContextMenuStrip)
            Assert.Contains("Office 2010 Blue", MenuTexts(menu))
            UI.Run(Sub()
                       menu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Office 2010 Blue").PerformClick()
                       menu.Close()
                   End Sub)
            Assert.Equal("Office 2010 Blue", DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName)
        Finally
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = before
        End Try
    End Sub

    ''' <summary>The customisation menu and a location change are saved when the window closes; the next window restores them.</summary>
    <Fact>
    Public Sub QuickAccessToolbarLayoutIsSavedAndTheNextWindowRestoresIt()
        ' The layout file sits in the user's application data folder; its old contents (or their
        ' absence) are kept so the Finally block can restore or delete it.
        Dim file = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "JalleTix", "QAToolBar.xml")
        Dim before = If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
        Dim f = NewWindow(), g As Form1 = Nothing
        Try
            Dim ribbon = CType(UI.Field(f, "_ribbonControl"), DevExpress.XtraBars.Ribbon.RibbonControl)
            Dim menuFor = Function(item As DevExpress.XtraBars.BarItem) As Boolean
                              ' The event args have no public constructor, so one is built through
                              ' reflection around the item's first link; the window's handler then
                              ' decides whether the customisation menu may show for that item.
                              Dim e = CType(Activator.CreateInstance(GetType(DevExpress.XtraBars.Ribbon.RibbonCustomizationMenuEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {item.Links(0)}, Nothing), DevExpress.XtraBars.Ribbon.RibbonCustomizationMenuEventArgs)
                              UI.Call(f, "RibbonControl1_ShowCustomizationMenu", ribbon, e)
                              Return e.ShowCustomizationMenu
                          End Function
            ' Save, Undo, Redo, Print and Print Preview keep their place
            Assert.False(menuFor(f.BarButtonItemSave))
            Assert.False(menuFor(f.RedoItem1))
            Assert.False(menuFor(f.PrintPreviewItem1))
            Assert.True(menuFor(f.BarButtonItemClearStyle))
            ' what the menu's entries do: add Clear to the toolbar, show the toolbar below the ribbon
            UI.Run(Sub()
                       ribbon.Toolbar.ItemLinks.Add(f.BarButtonItemClearStyle)
                       ribbon.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Below
                   End Sub)
            ' Setting the location to Below stores 2 in ToolBarLocation right away.
            Assert.Equal(2, Settings.ToolBarLocation)
            CloseUnsaved(f)
            ' f is cleared so that Finally does not close the window a second time.
            f = Nothing
            ' Closing the window wrote the toolbar layout, with the added Clear item, to the file.
            Assert.Contains("BarButtonItemClearStyle", IO.File.ReadAllText(file))
            g = NewWindow()
            UI.Run(Sub()
                       Dim restored = CType(UI.Field(g, "_ribbonControl"), DevExpress.XtraBars.Ribbon.RibbonControl)
                       Assert.Equal(DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Below, restored.ToolbarLocation)
                       ' The new window restores the location and puts the Clear item on its
                       ' toolbar, found by its caption.
                       Assert.Contains(g.BarButtonItemClearStyle.Caption, restored.Toolbar.ItemLinks.Select(Function(l) l.Caption))
                   End Sub)
        Finally
            If f IsNot Nothing Then CloseUnsaved(f)
            If g IsNot Nothing Then CloseUnsaved(g)
            ' Resets the stored location and the launcher's toolbar state so later windows start
            ' with the plain layout.
            Settings.ToolBarLocation = 0
            UI.Launch.QuickAccessTBLocation = 0
            UI.Launch.QuickAccessTBChanged = False
            If before Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, before)
        End Try
    End Sub

    <Fact>
    Public Sub TypingGivesCurlyQuotesASentenceCapitalAndMendsTwoInitialCapitals()
        Dim f = NewWindow()
        Try
            Type(f, "he said ""hello. this is THe end"" and 'twas Tom's ")
            ' He gets a capital at the document start; the double quotes become the left and right
            ' curly marks (8220, 8221), a single quote before a word becomes 8216 and one inside a
            ' word becomes 8217; "this" after ". " and "And" after the closing quote get capitals,
            ' and "THe" loses its second capital.
            Assert.Equal("He said " & ChrW(8220) & "hello. This is The end" & ChrW(8221) & " And " & ChrW(8216) & "twas Tom" & ChrW(8217) & "s ", Text(f))
        Finally
            CloseUnsaved(f)
        End Try
    End Sub

    ''' <summary>Each Option setting turns its correction off (SetAutoCorrectOptions runs after the Options dialog).</summary>
    <Fact>
    Public Sub TheOptionSettingsTurnEachAutoCorrectionOff()
        Dim f = NewWindow()
        Try
            ' All three corrections are switched off, then SetAutoCorrectOptions is called by name
            ' so the window reads the new values.
            Settings.OptionCap = False
            Settings.OptionCurlyQuotes = False
            Settings.OptionTwoCaps = False
            UI.Call(f, "SetAutoCorrectOptions")
            Type(f, "he said ""THe end"". so ")
            ' The text comes back exactly as typed: no capitals added, straight quotes, and "THe"
            ' kept.
            Assert.Equal("he said ""THe end"". so ", Text(f))
        Finally
            Settings.OptionCap = True
            Settings.OptionCurlyQuotes = True
            Settings.OptionTwoCaps = True
            CloseUnsaved(f)
        End Try
    End Sub

    ''' <summary>OnContentChanged: a finished word gets a capital at the document or paragraph start, and after an
    ''' end mark and one space; not after two spaces or in mid-sentence.</summary>
    <Fact>
    Public Sub AutoCapitalFollowsTheSentenceRule()
        Dim f = NewWindow()
        Try
            ' The line feed makes "six" start a new paragraph.
            Type(f, "one. two.  three? four! five" & vbLf & "six seven 3. eight said: nine" & ChrW(8221) & " ten ")
            ' "three" stays lower case after two spaces; "nine" stays after a colon; "Eight"
            ' follows "3." and one space; "Ten" follows the closing mark; and the typed line feed
            ' reads back as CR LF.
            Assert.Equal("One. Two.  three? Four! Five" & vbCrLf & "Six seven 3. Eight said: nine" & ChrW(8221) & " Ten ", Text(f))
            ' a word still being typed is left alone
            Type(f, "x. ele")
            ' "ele" has no space or mark after it, so the word is not finished and keeps its lower
            ' case.
            Assert.EndsWith("x. ele", Text(f))
        Finally
            CloseUnsaved(f)
        End Try
    End Sub

    ''' <summary>
    ''' Nullable to match the Heading 1 alignment it is compared with, so Assert.Equal compares
    ''' values of one type.
    ''' </summary>
    Private Shared ReadOnly ParagraphAlignmentCenter As DevExpress.XtraRichEdit.API.Native.ParagraphAlignment? = DevExpress.XtraRichEdit.API.Native.ParagraphAlignment.Center

End Class
