' Stand-in for DevExpress XtraBars: the WinForms controls that show item links in ribbon groups, toolbars and status bars.
Namespace DevExpress.XtraBars

    ''' <summary>How a link is shown: a large button (image above text), a small one, or a toolbar button (image only when there is one).</summary>
    Friend Enum BarViewStyle
        Large
        Small
        Toolbar
    End Enum

    ''' <summary>Makes the control for a link and keeps it up to date with its item.</summary>
    Friend Module BarItemViews
        Friend Const RowHeight As Integer = 22
        Friend Const LargeHeight As Integer = 66
        ''' <summary>Longer captions end in an ellipsis (the tool tip shows them whole).</summary>
        Private Const MaxTextWidth As Integer = 130

        ''' <summary>
        ''' Each link gets its own WinForms control here (a flat Button, a Label, a BarEditView or a
        ''' BarGroupView), which is stored in link.View. DevExpress bars instead draw their links
        ''' themselves and create no control per link.
        ''' </summary>
        Friend Function Create(ByVal link As BarItemLink, ByVal style As BarViewStyle) As Control
            Dim item As BarItem = link.Item
            Dim view As Control
            If TypeOf item Is BarEditItem Then
                view = New BarEditView(link)
            ElseIf TypeOf item Is BarButtonGroup Then
                view = New BarGroupView(link)
            ElseIf TypeOf item Is BarStaticItem Then
                view = New Label() With {.TextAlign = ContentAlignment.MiddleLeft, .ImageAlign = ContentAlignment.MiddleLeft, .AutoEllipsis = True}
            Else
                Dim button As New Button() With {.FlatStyle = FlatStyle.Flat, .UseMnemonic = True, .TextAlign = ContentAlignment.MiddleCenter, .AutoEllipsis = True}
                button.FlatAppearance.BorderSize = 0
                button.FlatAppearance.MouseOverBackColor = Color.FromArgb(252, 228, 165)
                view = button
            End If
            view.Tag = style
            link.View = view
            AddHandler view.MouseUp, Sub(sender As Object, e As MouseEventArgs) ViewMouseUp(link, view, e)
            If Not TypeOf view Is BarEditView AndAlso Not TypeOf view Is BarGroupView Then
                AddHandler view.Click, Sub(sender As Object, e As EventArgs) ViewClick(link, view)
                Dim itemChanged As EventHandler = Sub(sender As Object, e As EventArgs) UpdateLater(link, view)
                AddHandler item.Changed, itemChanged
                AddHandler view.Disposed, Sub(sender As Object, e As EventArgs) RemoveHandler item.Changed, itemChanged
                Update(link, view)
            End If
            Return view
        End Function

        ''' <summary>Whether a link is shown as a large button in a ribbon group (it has a large image).</summary>
        Friend Function IsLarge(ByVal item As BarItem) As Boolean
            If TypeOf item Is BarEditItem OrElse TypeOf item Is BarButtonGroup OrElse TypeOf item Is BarStaticItem Then Return False
            If item.RibbonStyle <> DevExpress.XtraBars.Ribbon.RibbonItemStyles.Default AndAlso (item.RibbonStyle And DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large) = 0 Then Return False
            Return item.LargeImage() IsNot Nothing
        End Function

        Private Sub UpdateLater(ByVal link As BarItemLink, ByVal view As Control)
            If view.IsDisposed Then Return
            If view.InvokeRequired Then
                view.BeginInvoke(New Action(Sub() Update(link, view)))
            Else
                Update(link, view)
            End If
        End Sub

        ''' <summary>Shows the item's caption, image, enabled and pressed state.</summary>
        Private Sub Update(ByVal link As BarItemLink, ByVal view As Control)
            Dim item As BarItem = link.Item
            Dim style As BarViewStyle = DirectCast(view.Tag, BarViewStyle)
            Dim image As Image = If(style = BarViewStyle.Large, If(item.LargeImage(), item.SmallImage()), If(item.SmallImage(), item.LargeImage()))
            If image IsNot Nothing AndAlso style <> BarViewStyle.Large AndAlso image.Height > 16 Then image = New Bitmap(image, New Size(16 * image.Width \ image.Height, 16))
            Dim text As String = item.Caption
            If style = BarViewStyle.Toolbar AndAlso image IsNot Nothing Then text = ""
            If (item.RibbonStyle And DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText) = 0 AndAlso (item.RibbonStyle And DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText) <> 0 AndAlso image IsNot Nothing Then text = ""
            If HasMenu(item) Then text &= " " & ChrW(&H25BE)
            view.Text = text
            view.Enabled = item.Enabled
            Dim width As Integer = TextRenderer.MeasureText(If(text = "", " ", text), view.Font).Width + 10
            Dim tip As String = If(item.SuperTip IsNot Nothing, item.SuperTip.PlainText, item.Hint)
            If tip = "" AndAlso (width > MaxTextWidth OrElse text = "") Then tip = item.Caption
            If tip <> "" Then ToolTips.SetToolTip(view, tip)
            width = Math.Min(width, MaxTextWidth)
            If TypeOf view Is Label Then
                DirectCast(view, Label).Image = image
                If image IsNot Nothing Then DirectCast(view, Label).TextAlign = ContentAlignment.MiddleRight
                view.Size = New Size(width + If(image Is Nothing, 0, image.Width + 4), RowHeight)
                Return
            End If
            Dim button As Button = DirectCast(view, Button)
            button.Image = image
            Dim down As Boolean = TypeOf item Is BarBaseButtonItem AndAlso DirectCast(item, BarBaseButtonItem).Down
            button.BackColor = If(down, Color.FromArgb(255, 207, 120), Color.Empty)
            button.FlatAppearance.BorderSize = If(down, 1, 0)
            If style = BarViewStyle.Large Then
                button.TextImageRelation = TextImageRelation.ImageAboveText
                button.Size = New Size(Math.Max(width, If(image Is Nothing, 0, image.Width) + 10), LargeHeight)
            Else
                button.TextImageRelation = TextImageRelation.ImageBeforeText
                button.Size = New Size(If(text = "", 0, width) + If(image Is Nothing, 0, image.Width + 8), RowHeight)
            End If
        End Sub

        Private ReadOnly ToolTips As New ToolTip()

        Private Function HasMenu(ByVal item As BarItem) As Boolean
            If TypeOf item Is BarSubItem OrElse TypeOf item Is RibbonGalleryBarItem Then Return True
            If TypeOf item Is BarButtonItem Then
                Dim button As BarButtonItem = DirectCast(item, BarButtonItem)
                Return button.ButtonStyle = BarButtonStyle.DropDown OrElse (button.ActAsDropDown AndAlso button.DropDownControl IsNot Nothing)
            End If
            Return False
        End Function

        ''' <summary>A click opens a sub item's menu or a drop-down button's control; otherwise it clicks the item.</summary>
        Private Sub ViewClick(ByVal link As BarItemLink, ByVal view As Control)
            Dim item As BarItem = link.Item
            Dim bounds As Rectangle = view.RectangleToScreen(view.ClientRectangle)
            If TypeOf item Is BarSubItem Then
                Dim menu As New ContextMenuStrip()
                For Each info As LinkPersistInfo In DirectCast(item, BarSubItem).LinksPersistInfo
                    menu.Items.Add(BarMenus.MenuItem(info.Item, Nothing))
                Next
                If menu.Items.Count > 0 Then menu.Show(bounds.Left, bounds.Bottom)
                Return
            End If
            If TypeOf item Is BarButtonItem Then
                Dim button As BarButtonItem = DirectCast(item, BarButtonItem)
                If button.ActAsDropDown AndAlso button.ShowDropDown(bounds) Then Return
            End If
            item.OnClick(link)
        End Sub

        Private Sub ViewMouseUp(ByVal link As BarItemLink, ByVal view As Control, ByVal e As MouseEventArgs)
            If e.Button <> MouseButtons.Right Then Return
            ' The ribbon that holds the view (or the status bar's ribbon) offers its customization menu.
            Dim parent As Control = view.Parent
            While parent IsNot Nothing
                If TypeOf parent Is DevExpress.XtraBars.Ribbon.RibbonStatusBar Then parent = DirectCast(parent, DevExpress.XtraBars.Ribbon.RibbonStatusBar).Ribbon
                If TypeOf parent Is DevExpress.XtraBars.Ribbon.RibbonControl Then
                    DirectCast(parent, DevExpress.XtraBars.Ribbon.RibbonControl).OnLinkRightClick(link, view.PointToScreen(e.Location))
                    Return
                End If
                If parent IsNot Nothing Then parent = parent.Parent
            End While
        End Sub

        ''' <summary>Places views left to right from x, vertically centred in a row of the given height; returns the x after the last.</summary>
        Friend Function LayOutRow(ByVal views As IEnumerable(Of Control), ByVal x As Integer, ByVal height As Integer) As Integer
            For Each view As Control In views
                view.Location = New Point(x, Math.Max(0, (height - view.Height) \ 2))
                x += view.Width + 2
            Next
            Return x
        End Function
    End Module

    ''' <summary>The links of a BarButtonGroup, side by side.</summary>
    Friend Class BarGroupView
        Inherits Panel

        Public Sub New(ByVal link As BarItemLink)
            Dim views As New List(Of Control)
            For Each inner As BarItemLink In DirectCast(link.Item, BarButtonGroup).ItemLinks
                Dim view As Control = BarItemViews.Create(inner, BarViewStyle.Toolbar)
                views.Add(view)
                Controls.Add(view)
            Next
            Size = New Size(BarItemViews.LayOutRow(views, 0, BarItemViews.RowHeight), BarItemViews.RowHeight)
        End Sub
    End Class

    ''' <summary>A BarEditItem: its caption and an editor made for its repository item, bound to EditValue.</summary>
    Friend Class BarEditView
        Inherits Panel

        Private ReadOnly item As BarEditItem
        Private ReadOnly editor As Control
        Private ReadOnly caption As Label
        Private updating As Boolean

        Public Sub New(ByVal link As BarItemLink)
            item = DirectCast(link.Item, BarEditItem)
            Dim repository As DevExpress.XtraEditors.Repository.RepositoryItem = item.Edit
            If TypeOf repository Is DevExpress.XtraEditors.Repository.RepositoryItemProgressBar Then
                Dim bar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar = DirectCast(repository, DevExpress.XtraEditors.Repository.RepositoryItemProgressBar)
                editor = New ProgressBar() With {.Minimum = bar.Minimum, .Maximum = Math.Max(bar.Minimum + 1, bar.Maximum)}
            ElseIf TypeOf repository Is DevExpress.XtraEditors.Repository.RepositoryItemTrackBar Then
                Dim track As DevExpress.XtraEditors.Repository.RepositoryItemTrackBar = DirectCast(repository, DevExpress.XtraEditors.Repository.RepositoryItemTrackBar)
                Dim trackBar As New TrackBar() With {.Minimum = track.Minimum, .Maximum = Math.Max(track.Minimum + 1, track.Maximum), .AutoSize = False, .TickStyle = TickStyle.None}
                AddHandler trackBar.ValueChanged, Sub(sender As Object, e As EventArgs) Commit(trackBar.Value)
                editor = trackBar
            ElseIf TypeOf repository Is DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit Then
                Dim spin As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit = DirectCast(repository, DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit)
                Dim numeric As New NumericUpDown() With {.Minimum = Decimal.MinValue, .Maximum = Decimal.MaxValue, .DecimalPlaces = If(spin.IsFloatValue, 2, 0)}
                If spin.MaxValue > spin.MinValue Then
                    numeric.Minimum = spin.MinValue
                    numeric.Maximum = spin.MaxValue
                End If
                If spin.Increment > 0 Then numeric.Increment = spin.Increment
                AddHandler numeric.ValueChanged, Sub(sender As Object, e As EventArgs) Commit(numeric.Value)
                editor = numeric
            ElseIf TypeOf repository Is DevExpress.XtraEditors.Repository.RepositoryItemComboBox Then
                Dim combo As New ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDown}
                For Each entry As Object In DirectCast(repository, DevExpress.XtraEditors.Repository.RepositoryItemComboBox).Items
                    combo.Items.Add(entry)
                Next
                AddHandler combo.SelectionChangeCommitted, Sub(sender As Object, e As EventArgs) Commit(combo.SelectedItem)
                AddTextCommit(combo)
                editor = combo
            Else
                ' A repository item of any type not matched above becomes a TextBox here.
                ' DevExpress instead uses the editor that belongs to the repository item's own
                ' type.
                Dim box As New TextBox() With {.Multiline = TypeOf repository Is DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit}
                If box.Multiline Then box.ScrollBars = ScrollBars.Vertical
                AddTextCommit(box)
                editor = box
            End If
            If TypeOf editor Is TextBox Then DirectCast(editor, TextBox).ReadOnly = Not item.CanOpenEdit
            editor.Enabled = item.Enabled
            caption = New Label() With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
            Controls.Add(caption)
            Controls.Add(editor)
            Dim itemChanged As EventHandler = Sub(sender As Object, e As EventArgs) UpdateLater()
            AddHandler item.Changed, itemChanged
            AddHandler Disposed, Sub(sender As Object, e As EventArgs) RemoveHandler item.Changed, itemChanged
            ShowItem()
        End Sub

        ''' <summary>Text editors hand their text to EditValue on Enter and when they lose focus.</summary>
        Private Sub AddTextCommit(ByVal box As Control)
            AddHandler box.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                        If e.KeyCode = Keys.Enter Then Commit(box.Text)
                                    End Sub
            AddHandler box.Leave, Sub(sender As Object, e As EventArgs) Commit(box.Text)
        End Sub

        Private Sub Commit(ByVal value As Object)
            If updating Then Return
            If TypeOf value Is String AndAlso item.EditValue IsNot Nothing AndAlso CStr(value) = item.EditValue.ToString() Then Return
            item.EditValue = value
        End Sub

        Private Sub UpdateLater()
            If IsDisposed Then Return
            If InvokeRequired Then BeginInvoke(New Action(AddressOf ShowItem)) Else ShowItem()
        End Sub

        ''' <summary>Shows the caption and EditValue, and sizes the view: caption, then the editor Width wide.</summary>
        Private Sub ShowItem()
            updating = True
            Try
                Dim value As Object = item.EditValue
                If TypeOf editor Is ProgressBar Then
                    Dim bar As ProgressBar = DirectCast(editor, ProgressBar)
                    bar.Value = Math.Max(bar.Minimum, Math.Min(bar.Maximum, ToInteger(value)))
                ElseIf TypeOf editor Is TrackBar Then
                    Dim track As TrackBar = DirectCast(editor, TrackBar)
                    track.Value = Math.Max(track.Minimum, Math.Min(track.Maximum, ToInteger(value)))
                ElseIf TypeOf editor Is NumericUpDown Then
                    Dim numeric As NumericUpDown = DirectCast(editor, NumericUpDown)
                    Dim number As Decimal
                    If value IsNot Nothing AndAlso Decimal.TryParse(value.ToString(), number) Then numeric.Value = Math.Max(numeric.Minimum, Math.Min(numeric.Maximum, number))
                Else
                    editor.Text = If(value Is Nothing, "", value.ToString())
                End If
                editor.Enabled = item.Enabled
                caption.Text = item.Caption
                caption.Image = item.SmallImage()
                Dim captionWidth As Integer = 0
                If caption.Text <> "" Then captionWidth = TextRenderer.MeasureText(caption.Text, caption.Font).Width + 6
                If caption.Image IsNot Nothing Then captionWidth += caption.Image.Width + 4
                If caption.Image IsNot Nothing AndAlso caption.Text <> "" Then caption.ImageAlign = ContentAlignment.MiddleLeft : caption.TextAlign = ContentAlignment.MiddleRight
                Dim height As Integer = Math.Max(BarItemViews.RowHeight, item.EditHeight)
                caption.Bounds = New Rectangle(0, 0, captionWidth, height)
                caption.Visible = captionWidth > 0
                editor.Bounds = New Rectangle(captionWidth, 0, item.Width, height)
                Size = New Size(captionWidth + item.Width, height)
            Finally
                updating = False
            End Try
        End Sub

        Private Shared Function ToInteger(ByVal value As Object) As Integer
            Dim number As Double
            If value IsNot Nothing AndAlso Double.TryParse(value.ToString(), number) Then Return CInt(Math.Max(Integer.MinValue, Math.Min(Integer.MaxValue, number)))
            Return 0
        End Function
    End Class

End Namespace
