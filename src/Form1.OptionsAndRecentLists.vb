' Handles three things for the main ribbon form: exporting the document's styles to a text file,
' opening the style and options dialogs, and building the backstage Recent Files and Recent Places
' lists. The two Draw methods rebuild their panels from FormLaunch.MRUFiles and
' FormLaunch.MRUFolders each time the backstage view becomes visible. Every list label keeps its
' full path in Tag. The click, check and right-click handlers read that Tag back and pass it to
' load, flag-change or remove commands, and some of them redraw the list afterwards. A right-click
' copies the path into the Tag of each popup menu button, and PopupOpen, PopupOpenCopy and
' PopupRemove read it from there.
Option Infer On

Imports System.IO

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Writes every paragraph style, then every character style, as "Key&lt;TAB&gt;Value" lines,
    ''' with one blank line after each style. The file is overwritten each time. The records carry
    ''' no type marker: paragraph records include NextStyle and the paragraph layout keys, and
    ''' character records add BackColor instead.
    ''' </summary>
    Private Sub SaveStylesToFile()

        ' The fixed path sits under My Documents. StreamWriter throws DirectoryNotFoundException
        ' if the "JalleTix Documents" folder does not exist.
        Dim fn = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\JalleTix Documents\Default styles.txt"
        Dim pStyl As DevExpress.XtraRichEdit.API.Native.ParagraphStyle
        Dim cStyl As DevExpress.XtraRichEdit.API.Native.CharacterStyle

        Using sw As StreamWriter = New StreamWriter(fn, False)
            For Each pStyl In richEditControl.Document.ParagraphStyles
                sw.WriteLine("Name" & ControlChars.Tab & pStyl.Name.ToString())
                ' Parent, linked and next styles are stored by name, not by reference. The literal
                ' "Nothing" is written when there is no related style.
                If IsNothing(pStyl.Parent) Then sw.WriteLine("Parent" & ControlChars.Tab & "Nothing") Else sw.WriteLine("Parent" & ControlChars.Tab & pStyl.Parent.Name.ToString())
                If IsNothing(pStyl.LinkedStyle) Then sw.WriteLine("LinkedStyle" & ControlChars.Tab & "Nothing") Else sw.WriteLine("LinkedStyle" & ControlChars.Tab & pStyl.LinkedStyle.Name.ToString())
                If IsNothing(pStyl.NextStyle) Then sw.WriteLine("NextStyle" & ControlChars.Tab & "Nothing") Else sw.WriteLine("NextStyle" & ControlChars.Tab & pStyl.NextStyle.Name.ToString())

                sw.WriteLine("Alignment" & ControlChars.Tab & pStyl.Alignment.ToString())
                ' Values are written with ToString, so numbers follow the current culture's
                ' formatting and enums are written as their member names.
                sw.WriteLine("FirstLineIndent" & ControlChars.Tab & pStyl.FirstLineIndent.ToString())
                sw.WriteLine("FirstLineIndentType" & ControlChars.Tab & pStyl.FirstLineIndentType.ToString())
                sw.WriteLine("KeepLinesTogether" & ControlChars.Tab & pStyl.KeepLinesTogether.ToString())
                sw.WriteLine("LeftIndent" & ControlChars.Tab & pStyl.LeftIndent.ToString())
                sw.WriteLine("LineSpacing" & ControlChars.Tab & pStyl.LineSpacing.ToString())
                sw.WriteLine("LineSpacingMultiplier" & ControlChars.Tab & pStyl.LineSpacingMultiplier.ToString())
                sw.WriteLine("LineSpacingType" & ControlChars.Tab & pStyl.LineSpacingType.ToString())
                sw.WriteLine("NumberingListIndex" & ControlChars.Tab & pStyl.NumberingListIndex.ToString())
                sw.WriteLine("OutlineLevel" & ControlChars.Tab & pStyl.OutlineLevel.ToString())
                sw.WriteLine("PageBreakBefore" & ControlChars.Tab & pStyl.PageBreakBefore.ToString())
                sw.WriteLine("RightIndent" & ControlChars.Tab & pStyl.RightIndent.ToString())
                sw.WriteLine("SpacingAfter" & ControlChars.Tab & pStyl.SpacingAfter.ToString())
                sw.WriteLine("SpacingBefore" & ControlChars.Tab & pStyl.SpacingBefore.ToString())
                sw.WriteLine("SuppressHyphenation" & ControlChars.Tab & pStyl.SuppressHyphenation.ToString())
                sw.WriteLine("SuppressLineNumbers" & ControlChars.Tab & pStyl.SuppressLineNumbers.ToString())
                sw.WriteLine("ContextualSpacing" & ControlChars.Tab & pStyl.ContextualSpacing.ToString())
                sw.WriteLine("AllCaps" & ControlChars.Tab & pStyl.AllCaps.ToString())
                sw.WriteLine("Bold" & ControlChars.Tab & pStyl.Bold.ToString())
                sw.WriteLine("Italic" & ControlChars.Tab & pStyl.Italic.ToString())
                sw.WriteLine("Hidden" & ControlChars.Tab & pStyl.Hidden.ToString())
                ' A null FontName is written as the placeholder text "Default Font" instead of an
                ' empty value.
                If IsNothing(pStyl.FontName) Then sw.WriteLine("FontName" & ControlChars.Tab & "Default Font") Else sw.WriteLine("FontName" & ControlChars.Tab & pStyl.FontName.ToString())
                sw.WriteLine("FontSize" & ControlChars.Tab & pStyl.FontSize.ToString())
                sw.WriteLine("ForeColor" & ControlChars.Tab & pStyl.ForeColor.ToString())
                sw.WriteLine("Strikeout" & ControlChars.Tab & pStyl.Strikeout.ToString())
                sw.WriteLine("Subscript" & ControlChars.Tab & pStyl.Subscript.ToString())
                sw.WriteLine("Superscript" & ControlChars.Tab & pStyl.Superscript.ToString())
                sw.WriteLine("Underline" & ControlChars.Tab & pStyl.Underline.ToString())
                sw.WriteLine("UnderlineColor" & ControlChars.Tab & pStyl.UnderlineColor.ToString())

                sw.WriteLine()
            Next

            For Each cStyl In richEditControl.Document.CharacterStyles
                sw.WriteLine("Name" & ControlChars.Tab & cStyl.Name.ToString())
                If IsNothing(cStyl.Parent) Then sw.WriteLine("Parent" & ControlChars.Tab & "Nothing") Else sw.WriteLine("Parent" & ControlChars.Tab & cStyl.Parent.Name.ToString())
                If IsNothing(cStyl.LinkedStyle) Then sw.WriteLine("LinkedStyle" & ControlChars.Tab & "Nothing") Else sw.WriteLine("LinkedStyle" & ControlChars.Tab & cStyl.LinkedStyle.Name.ToString())

                sw.WriteLine("AllCaps" & ControlChars.Tab & cStyl.AllCaps.ToString())
                sw.WriteLine("Bold" & ControlChars.Tab & cStyl.Bold.ToString())
                sw.WriteLine("Italic" & ControlChars.Tab & cStyl.Italic.ToString())
                sw.WriteLine("Hidden" & ControlChars.Tab & cStyl.Hidden.ToString())
                If IsNothing(cStyl.FontName) Then sw.WriteLine("FontName" & ControlChars.Tab & "Default Font") Else sw.WriteLine("FontName" & ControlChars.Tab & cStyl.FontName.ToString())
                sw.WriteLine("FontSize" & ControlChars.Tab & cStyl.FontSize.ToString())
                sw.WriteLine("ForeColor" & ControlChars.Tab & cStyl.ForeColor.ToString())
                sw.WriteLine("BackColor" & ControlChars.Tab & cStyl.BackColor.ToString())
                sw.WriteLine("Strikeout" & ControlChars.Tab & cStyl.Strikeout.ToString())
                sw.WriteLine("Subscript" & ControlChars.Tab & cStyl.Subscript.ToString())
                sw.WriteLine("Superscript" & ControlChars.Tab & cStyl.Superscript.ToString())
                sw.WriteLine("Underline" & ControlChars.Tab & cStyl.Underline.ToString())
                sw.WriteLine("UnderlineColor" & ControlChars.Tab & cStyl.UnderlineColor.ToString())

                sw.WriteLine()

            Next

        End Using

    End Sub

    ''' <summary>
    ''' The modal dialog's result is read only after it closes. Nothing changes unless CancelOK is
    ''' True. The default settings are updated only when UseAsDefault is also set. InitStyles takes
    ''' the title font before the body font, which is the reverse of the order the settings are
    ''' assigned above.
    ''' </summary>
    Private Sub BarButtonItemStyles_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemStyles.ItemClick

        FormStyleSets.ShowDialog()

        If FormStyleSets.CancelOK = True Then
            If FormStyleSets.UseAsDefault = True Then
                My.Settings.DefaultStyleSet = FormStyleSets.SelectedStyle
                My.Settings.DefaultBodyFont = FormStyleSets.SelectedBodyFont
                My.Settings.DefaultTitleFont = FormStyleSets.SelectedTitleFont
            End If
            InitStyles(True, FormStyleSets.SelectedStyle, FormStyleSets.SelectedTitleFont, FormStyleSets.SelectedBodyFont)
        End If

    End Sub

    ''' <summary>
    ''' This is one of three entry points to the same options dialog. Each of them reapplies the
    ''' autocorrect options however the dialog was closed.
    ''' </summary>
    Private Sub BarButtonItemOptionsSpeech_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemOptionsSpeech.ItemClick
        FormOptions.ShowDialog()
        SetAutoCorrectOptions()
    End Sub

    Private Sub OpenOptionsDialog(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemOptions.ItemClick
        FormOptions.ShowDialog()
        SetAutoCorrectOptions()
    End Sub

    ''' <summary>
    ''' The backstage content is hidden first, so the modal dialog does not open over the backstage
    ''' view.
    ''' </summary>
    Private Sub bvButtonOptions_ItemClick(sender As Object, e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles bvButtonOptions.ItemClick
        ribbonControl.HideApplicationButtonContentControl()
        FormOptions.ShowDialog()
        SetAutoCorrectOptions()
    End Sub

    Private Sub bvButtonInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles bvButtonInfo.ItemClick
        ribbonControl.HideApplicationButtonContentControl()
        FormAbout.ShowDialog()
    End Sub

#Region " Display Recent and Recent Folders in Backstage View "

    ''' <summary>
    ''' Lists are rebuilt only when the backstage view is being shown, not when it hides. Both draw
    ''' methods index images 0 and 1 of ImageCollection3, so they are skipped while that collection
    ''' is still empty.
    ''' </summary>
    Private Sub BackstageViewControl1_VisibleChanged(sender As Object, e As EventArgs) Handles BackstageViewControl1.VisibleChanged
        If ImageCollection3.Images.Count = 0 Then Exit Sub
        If BackstageViewControl1.Visible = False Then Exit Sub
        DrawMRULabels()
        DrawMRUFolderLabels()
    End Sub

    ''' <summary>
    ''' Every label is docked Top, and the control added last takes the topmost position. Items are
    ''' added unflagged first, then flagged, then the gap, rule and heading. Example: with MRUFiles
    ''' "a,False", "b,True", "c,False", the panel reads from top to bottom: heading, gray rule,
    ''' 10-pixel gap, b, separator, c, a.
    ''' </summary>
    Private Sub DrawMRULabels()

        Dim fileImage As Image = ImageCollection3.Images.Item(0)
        Dim ImageFlipped As Image = ImageCollection3.Images.Item(1)

        SplitContainerControl1.Panel1.SuspendLayout()
        ' The old labels are snapshotted and removed now, but disposed later through BeginInvoke.
        ' The redraw can run inside a handler of one of those labels, such as OnMRUCheckChanged,
        ' and the sender must not be disposed while its event is still running.
        Dim oldLabels = SplitContainerControl1.Panel1.Controls.Cast(Of Control).ToArray()
        SplitContainerControl1.Panel1.Controls.Clear()
        ' The array is wrapped in an Object array so BeginInvoke passes it as the single argument,
        ' instead of spreading each control out as a separate argument.
        BeginInvoke(New Action(Of Control())(AddressOf DisposeLabels), New Object() {oldLabels})

        Dim Spacer As Boolean = False
        ' This makes two passes over the same list: k = 0 adds the unflagged entries and k = 1
        ' adds the flagged ones.
        For k As Integer = 0 To 1

            For Each item In FormLaunch.MRUFiles

                Dim itemString As String = item.ToString()

                ' Each entry must be "path,flag" with a flag CBool accepts, such as
                ' "C:\Docs\a.rtf,True". The flag is taken after the last comma. A missing flag
                ' breaks the split and the CBool call.
                Dim sitems() As String = FormLaunch.SplitRecentEntry(itemString)
                ' The label text is the last backslash-separated segment, so "C:\Docs\a.rtf" is
                ' shown as "a.rtf" and the full path goes into Description.
                Dim sfile() As String = Split(sitems(0), "\")

                ' Spacer becomes True in the first pass if any entry is flagged. The second pass
                ' sets it back to False whenever the list has entries, so at most one separator is
                ' drawn, between the two groups.
                If k = 0 And CBool(sitems(1)) = True Then Spacer = True

                If k = 1 Then Spacer = False

                ' In VB, And binds tighter than Or, so this reads as (k = 0 and unflagged) or (k =
                ' 1 and flagged). Neither operator short-circuits, so CBool runs on every entry.
                If k = 0 And CBool(sitems(1)) = False Or k = 1 And CBool(sitems(1)) = True Then

                    Dim fileLabel As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
                    fileLabel.BringToFront()
                    ' The full path kept in Tag is the only link back to the list entry. The
                    ' click, check and popup handlers all read it.
                    fileLabel.Tag = sitems(0)
                    fileLabel.Text = sfile(UBound(sfile))
                    fileLabel.Description = sitems(0)
                    fileLabel.AppearanceDescription.ForeColor = Color.Gray
                    ' Index 10 of the large ribbon images marks files, and the folder list uses
                    ' index 9.
                    fileLabel.Glyph = ribbonImageCollectionLarge.Images.Item(10)
                    ' Checked is set before the handlers are attached, so building the label does
                    ' not raise OnMRUCheckChanged.
                    fileLabel.Checked = CBool(sitems(1))
                    fileLabel.AutoHeight = True
                    fileLabel.Dock = DockStyle.Top

                    fileLabel.Image = fileImage
                    fileLabel.SelectedImage = ImageFlipped
                    'Reacts to user clicking on the label
                    AddHandler fileLabel.LabelClick, AddressOf OnMRULabelClick
                    'Reacts to user clicking on the labels checkbox
                    AddHandler fileLabel.CheckedChanged, AddressOf OnMRUCheckChanged
                    'Reacts to right click
                    AddHandler fileLabel.MouseUp, AddressOf OnMRUPopup

                    SplitContainerControl1.Panel1.Controls.Add(fileLabel)

                End If

            Next
            ' The separator is added after the unflagged items, so with top docking it appears
            ' above them and below the flagged group.
            If Spacer Then

                Dim Line As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
                Line.Dock = DockStyle.Top
                Line.AutoHeight = False
                Line.Enabled = False
                Line.Height = 1
                Line.Caption = ""
                Line.BackColor = Color.Gray

                SplitContainerControl1.Panel1.Controls.Add(Line)

            End If

        Next

        ' These three fixed labels are added last, so they stack above the list: a 10-pixel gap,
        ' then a 1-pixel gray rule, then the heading at the very top.
        Dim tempLabel4 As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
        tempLabel4.Dock = DockStyle.Top
        tempLabel4.AutoHeight = False
        tempLabel4.Enabled = False
        tempLabel4.Height = 10
        tempLabel4.Caption = ""
        SplitContainerControl1.Panel1.Controls.Add(tempLabel4)

        Dim tempLabel3 As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
        tempLabel3.Dock = DockStyle.Top
        tempLabel3.AutoHeight = False

        tempLabel3.Enabled = False
        tempLabel3.Height = 1
        tempLabel3.Caption = ""
        tempLabel3.BackColor = Color.Gray
        SplitContainerControl1.Panel1.Controls.Add(tempLabel3)

        Dim tempLabel2 As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
        tempLabel2.Dock = DockStyle.Top
        tempLabel2.AutoHeight = False
        Dim myColor As New Color()
        myColor = tempLabel2.ForeColor

        tempLabel2.Enabled = False
        tempLabel2.ForeColor = myColor
        tempLabel2.Height = 40
        tempLabel2.Font = New Font("Segoe UI", 11, FontStyle.Bold, GraphicsUnit.Point, CType(204, Byte))
        tempLabel2.Caption = "Recent Files"
        SplitContainerControl1.Panel1.Controls.Add(tempLabel2)

        SplitContainerControl1.Panel1.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Passes the label's path and its new checked state to FormLaunch. The Boolean goes through
    ''' ToString and CBool, which gives back the same value. The list is then redrawn so the entry
    ''' moves to the other group.
    ''' </summary>
    Private Sub OnMRUCheckChanged(ByVal sender As Object,
                                    ByVal e As System.EventArgs)


        ' transfer the checked value to the MRUFiles
        FormLaunch.MRUFilesCheckChanged(CType(sender, DevExpress.XtraBars.Ribbon.AppMenuFileLabel).Tag.ToString, CBool(CType(sender, DevExpress.XtraBars.Ribbon.AppMenuFileLabel).Checked.ToString))

        DrawMRULabels()

    End Sub

    ''' <summary>
    ''' This runs from the message queue after the redraw that scheduled it has finished, and frees
    ''' the labels it removed.
    ''' </summary>
    Private Sub DisposeLabels(ByVal oldLabels As Control())
        For Each c As Control In oldLabels
            c.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' This mirrors DrawMRULabels for FormLaunch.MRUFolders in Panel2. It differs in the glyph
    ''' index, the folder click, check and popup handlers, and the "Recent Places" heading. The same
    ''' docking order and deferred disposal apply here.
    ''' </summary>
    Private Sub DrawMRUFolderLabels()

        Dim fileImage As Image = ImageCollection3.Images.Item(0)
        Dim ImageFlipped As Image = ImageCollection3.Images.Item(1)

        SplitContainerControl1.Panel2.SuspendLayout()
        Dim oldLabels = SplitContainerControl1.Panel2.Controls.Cast(Of Control).ToArray()
        SplitContainerControl1.Panel2.Controls.Clear()
        BeginInvoke(New Action(Of Control())(AddressOf DisposeLabels), New Object() {oldLabels})

        Dim Spacer As Boolean = False
        For k As Integer = 0 To 1

            For Each item In FormLaunch.MRUFolders

                Dim itemString As String = item.ToString()

                Dim sitems() As String = FormLaunch.SplitRecentEntry(itemString)
                Dim sfile() As String = Split(sitems(0), "\")

                ' This uses the same two-pass flag logic as the file list, giving at most one
                ' separator between the flagged and unflagged folders.
                If k = 0 And CBool(sitems(1)) = True Then Spacer = True

                If k = 1 Then Spacer = False

                If k = 0 And CBool(sitems(1)) = False Or k = 1 And CBool(sitems(1)) = True Then

                    Dim fileLabel As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
                    fileLabel.BringToFront()
                    fileLabel.Tag = sitems(0)
                    fileLabel.Text = sfile(UBound(sfile))
                    fileLabel.Description = sitems(0)
                    fileLabel.AppearanceDescription.ForeColor = Color.Gray
                    fileLabel.Glyph = ribbonImageCollectionLarge.Images.Item(9)
                    fileLabel.Checked = CBool(sitems(1))
                    fileLabel.AutoHeight = True
                    fileLabel.Dock = DockStyle.Top

                    fileLabel.Image = fileImage
                    fileLabel.SelectedImage = ImageFlipped
                    'Reacts to user clicking on the label
                    AddHandler fileLabel.LabelClick, AddressOf OnMRUFolderLabelClick
                    'Reacts to user clicking on the labels checkbox
                    AddHandler fileLabel.CheckedChanged, AddressOf OnMRUFolderCheckChanged
                    'Reacts to right click
                    AddHandler fileLabel.MouseUp, AddressOf OnMRUFolderPopup

                    SplitContainerControl1.Panel2.Controls.Add(fileLabel)

                End If

            Next
            If Spacer Then

                Dim Line As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
                Line.Dock = DockStyle.Top
                Line.AutoHeight = False
                Line.Enabled = False
                Line.Height = 1
                Line.Caption = ""
                Line.BackColor = Color.Gray

                SplitContainerControl1.Panel2.Controls.Add(Line)

            End If

        Next

        Dim tempLabel4 As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
        tempLabel4.Dock = DockStyle.Top
        tempLabel4.AutoHeight = False
        tempLabel4.Enabled = False
        tempLabel4.Height = 10
        tempLabel4.Caption = ""
        SplitContainerControl1.Panel2.Controls.Add(tempLabel4)

        Dim tempLabel3 As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
        tempLabel3.Dock = DockStyle.Top
        tempLabel3.AutoHeight = False

        tempLabel3.Enabled = False
        tempLabel3.Height = 1
        tempLabel3.Caption = ""
        tempLabel3.BackColor = Color.Gray
        SplitContainerControl1.Panel2.Controls.Add(tempLabel3)

        Dim tempLabel2 As New DevExpress.XtraBars.Ribbon.AppMenuFileLabel()
        tempLabel2.Dock = DockStyle.Top
        tempLabel2.AutoHeight = False
        Dim myColor As New Color()
        myColor = tempLabel2.ForeColor

        tempLabel2.Enabled = False
        tempLabel2.ForeColor = myColor
        tempLabel2.Height = 40
        tempLabel2.Font = New Font("Segoe UI", 11, FontStyle.Bold, GraphicsUnit.Point, CType(204, Byte))
        tempLabel2.Caption = "Recent Places"
        SplitContainerControl1.Panel2.Controls.Add(tempLabel2)


        SplitContainerControl1.Panel2.ResumeLayout()

    End Sub


#End Region

#Region " Recent Files and Places Label Actions "
    ''' <summary>
    ''' A left click hides the backstage and loads the file at the label's Tag path, passing False
    ''' as the second argument. PopupOpenCopy passes True.
    ''' </summary>
    Private Sub OnMRULabelClick(ByVal sender As Object,
                                ByVal e As System.EventArgs)

        ribbonControl.HideApplicationButtonContentControl()

        Dim file As String = CType(sender, DevExpress.XtraBars.Ribbon.AppMenuFileLabel).Tag.ToString

        Call DoLoadCommand(file, False)

    End Sub

    Private Sub OnMRUPopup(ByVal sender As Object,
                                ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Only a right click opens the menu. The same path is copied into the Tag of each of the
        ' three popup buttons so whichever one is chosen knows its target, and the menu opens at
        ' the current screen position of the cursor.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Me.BarButtonbvOpen.Tag = CType(sender, DevExpress.XtraBars.Ribbon.AppMenuFileLabel).Tag.ToString
            Me.BarButtonbvOpenCopy.Tag = CType(sender, DevExpress.XtraBars.Ribbon.AppMenuFileLabel).Tag.ToString
            Me.BarButtonbvRemove.Tag = CType(sender, DevExpress.XtraBars.Ribbon.AppMenuFileLabel).Tag.ToString
            bvPopupMenu.ShowPopup(MousePosition)

        End If


    End Sub

    ''' <summary>
    ''' Removes the path stored by OnMRUPopup from the recent-file list, then rebuilds only the file
    ''' panel. The folder panel is left as it is.
    ''' </summary>
    Private Sub PopupRemove(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonbvRemove.ItemClick
        FormLaunch.MRUFilesRemove(e.Item.Tag.ToString)

        DrawMRULabels()
    End Sub

    Private Sub PopupOpenCopy(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonbvOpenCopy.ItemClick

        ribbonControl.HideApplicationButtonContentControl()

        Call DoLoadCommand(e.Item.Tag.ToString, True)

    End Sub
    Private Sub PopupOpen(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonbvOpen.ItemClick

        ribbonControl.HideApplicationButtonContentControl()

        ' PopupOpen clears FormLaunch.fopencopy before loading. The label click and PopupOpenCopy
        ' paths leave it as it is.
        FormLaunch.fopencopy = False

        Call DoLoadCommand(e.Item.Tag.ToString, False)

    End Sub

    ''' <summary>
    ''' The folder label's Tag holds the folder path, which is handed to FolderLoadCommand with
    ''' False after the backstage is hidden.
    ''' </summary>
    Private Sub OnMRUFolderLabelClick(ByVal sender As Object,
                                ByVal e As System.EventArgs)

        ribbonControl.HideApplicationButtonContentControl()

        'let's extract the folder path
        Dim folder As String = CType(sender, DevExpress.XtraBars.Ribbon.AppMenuFileLabel).Tag.ToString

        Call FolderLoadCommand(folder, False)

    End Sub

#End Region

End Class
