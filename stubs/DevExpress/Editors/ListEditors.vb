' Stand-in for DevExpress XtraEditors: ComboBoxEdit and FontEdit on the WinForms ComboBox, SpinEdit on NumericUpDown, CheckEdit on CheckBox.
Namespace DevExpress.XtraEditors

    ''' <summary>A combo box whose items are Properties.Items. EditValue is the selected item, or the typed text.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox

        Private editValueField As Object
        Private updating As Boolean
        Private ReadOnly propertiesValue As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

        Public Event EditValueChanged As EventHandler
        Public Event Closed As DevExpress.XtraEditors.Controls.ClosedEventHandler

        Public Sub New()
            propertiesValue = CreateProperties()
            AddHandler propertiesValue.PropertiesChanged, AddressOf PropertiesChanged
            ApplyProperties()
        End Sub

        Friend Overridable Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
            Return New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        End Function

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
            Get
                Return propertiesValue
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return editValueField
            End Get
            Set(ByVal value As Object)
                ShowValue(value)
                ChangeEditValue(value)
            End Set
        End Property

        ''' <summary>Setting -1 clears the value and the text.</summary>
        Public Shadows Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                MyBase.SelectedIndex = value
                If value < 0 Then EditValue = Nothing
            End Set
        End Property

        ''' <summary>Setting it sets EditValue, which may be a value that is not among the items.</summary>
        Public Shadows Property SelectedItem As Object
            Get
                Return MyBase.SelectedItem
            End Get
            Set(ByVal value As Object)
                EditValue = value
            End Set
        End Property

        ''' <summary>Selects the value's item, or shows it as text when it is not an item.</summary>
        Private Sub ShowValue(ByVal value As Object)
            updating = True
            Try
                Dim index As Integer = -1
                If value IsNot Nothing Then index = Items.IndexOf(value)
                MyBase.SelectedIndex = index
                If index < 0 AndAlso DropDownStyle <> ComboBoxStyle.DropDownList Then Text = If(value Is Nothing, "", value.ToString())
            Finally
                updating = False
            End Try
        End Sub

        Private Sub ChangeEditValue(ByVal value As Object)
            If Object.Equals(editValueField, value) Then Exit Sub
            editValueField = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            If Not updating Then
                If MyBase.SelectedIndex >= 0 Then
                    ChangeEditValue(MyBase.SelectedItem)
                ElseIf DropDownStyle = ComboBoxStyle.DropDownList Then
                    ChangeEditValue(Nothing)
                End If
            End If
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not updating AndAlso MyBase.SelectedIndex < 0 AndAlso DropDownStyle <> ComboBoxStyle.DropDownList Then ChangeEditValue(Text)
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>
        ''' Closed always reports PopupCloseMode.Normal, even when the list is dismissed without a
        ''' choice. DevExpress reports Cancel when the popup is closed with Esc.
        ''' </summary>
        Protected Overrides Sub OnDropDownClosed(ByVal e As EventArgs)
            MyBase.OnDropDownClosed(e)
            ' Raised once the list has closed and the chosen item is in the text.
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf RaiseClosed)) Else RaiseClosed()
        End Sub

        Private Sub RaiseClosed()
            RaiseEvent Closed(Me, New DevExpress.XtraEditors.Controls.ClosedEventArgs(DevExpress.XtraEditors.Controls.PopupCloseMode.Normal))
        End Sub

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            ApplyProperties()
        End Sub

        ''' <summary>Shows the settings of Properties: items, text style, rows, font.</summary>
        Friend Sub ApplyProperties()
            updating = True
            Try
                propertiesValue.Appearance.ApplyTo(Me)
                ' HideTextEditor is shown like DisableTextEditor, as a drop-down list that still
                ' shows its text. DevExpress instead hides the text box and leaves only the
                ' editor's buttons.
                Dim style As ComboBoxStyle = If(propertiesValue.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                If DropDownStyle <> style Then DropDownStyle = style
                If propertiesValue.DropDownRows > 0 Then MaxDropDownItems = Math.Min(100, propertiesValue.DropDownRows)
                If Not SameItems() Then
                    BeginUpdate()
                    Items.Clear()
                    For Each item As Object In propertiesValue.Items
                        Items.Add(item)
                    Next
                    EndUpdate()
                End If
            Finally
                updating = False
            End Try
            ShowValue(editValueField)
        End Sub

        Private Function SameItems() As Boolean
            If Items.Count <> propertiesValue.Items.Count Then Return False
            For index As Integer = 0 To Items.Count - 1
                If Not Object.Equals(Items(index), propertiesValue.Items(index)) Then Return False
            Next
            Return True
        End Function
    End Class

    ''' <summary>A combo box of the installed font families.</summary>
    Public Class FontEdit
        Inherits ComboBoxEdit

        ''' <summary>
        ''' The family names are listed and drawn in the control's own font, while DevExpress's
        ''' FontEdit shows each name in its own typeface.
        ''' </summary>
        Friend Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
            Dim fonts As New DevExpress.XtraEditors.Repository.RepositoryItemFontEdit()
            fonts.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            For Each name As String In FontFamily.Families.Select(Function(family) family.Name).OrderBy(Function(familyName) familyName, StringComparer.CurrentCultureIgnoreCase)
                fonts.Items.Add(name)
            Next
            Return fonts
        End Function

        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
            Get
                Return CType(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemFontEdit)
            End Get
        End Property
    End Class

    ''' <summary>A numeric up-down editor; EditValue is its Value.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown

        Private ReadOnly propertiesValue As New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Minimum = Decimal.MinValue
            Maximum = Decimal.MaxValue
            AddHandler propertiesValue.PropertiesChanged, AddressOf PropertiesChanged
        End Sub

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
            Get
                Return propertiesValue
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(ByVal value As Object)
                ' Nothing is stored as 0, so EditValue never returns Nothing here, while
                ' DevExpress's SpinEdit can hold a null EditValue and show an empty box.
                Me.Value = Math.Min(Maximum, Math.Max(Minimum, If(value Is Nothing, 0D, Convert.ToDecimal(value))))
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            propertiesValue.Appearance.ApplyTo(Me)
            If propertiesValue.MinValue = 0D AndAlso propertiesValue.MaxValue = 0D Then
                Minimum = Decimal.MinValue
                Maximum = Decimal.MaxValue
            Else
                Minimum = propertiesValue.MinValue
                Maximum = Math.Max(propertiesValue.MinValue, propertiesValue.MaxValue)
            End If
            Increment = propertiesValue.Increment
            ' IsFloatValue gives a fixed two decimal places and otherwise none, while DevExpress
            ' formats the shown number by the editor's mask and display format settings.
            DecimalPlaces = If(propertiesValue.IsFloatValue, 2, 0)
        End Sub
    End Class

    ''' <summary>A check box whose caption is Properties.Caption. With CheckStyle Radio and a RadioGroupIndex, the
    ''' check editors of one parent sharing that index act as radio buttons.</summary>
    Public Class CheckEdit
        Inherits CheckBox

        Private ReadOnly propertiesValue As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Text = propertiesValue.Caption
            AddHandler propertiesValue.PropertiesChanged, AddressOf PropertiesChanged
        End Sub

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
            Get
                Return propertiesValue
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = value IsNot Nothing AndAlso Not TypeOf value Is DBNull AndAlso CBool(value)
            End Set
        End Property

        Private ReadOnly Property IsRadio As Boolean
            Get
                Return propertiesValue.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio OrElse propertiesValue.RadioGroupIndex >= 0
            End Get
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If Checked AndAlso propertiesValue.RadioGroupIndex >= 0 AndAlso Parent IsNot Nothing Then
                For Each sibling As Control In Parent.Controls
                    Dim other As CheckEdit = TryCast(sibling, CheckEdit)
                    If other IsNot Nothing AndAlso other IsNot Me AndAlso other.Properties.RadioGroupIndex = propertiesValue.RadioGroupIndex Then other.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            ' A radio button is checked by a click, never unchecked.
            If IsRadio Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            Text = propertiesValue.Caption
            AutoCheck = Not IsRadio
            propertiesValue.Appearance.ApplyTo(Me)
            TextAlign = propertiesValue.Appearance.TextOptions.ToContentAlignment(ContentAlignment.MiddleLeft)
            ' Clearing AutoWidth later leaves AutoSize on, so the box keeps sizing itself, while
            ' in DevExpress turning AutoWidth off stops the automatic width.
            If propertiesValue.AutoWidth Then AutoSize = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If propertiesValue.CheckStyle <> DevExpress.XtraEditors.Controls.CheckStyles.Radio Then
                MyBase.OnPaint(e)
                Exit Sub
            End If
            ' Drawn as a radio button: the round mark, then the caption.
            Dim graphics As Graphics = e.Graphics
            graphics.Clear(BackColor)
            Dim markSize As Integer = 13
            Dim mark As New Rectangle(1, (Height - markSize) \ 2, markSize, markSize)
            ControlPaint.DrawRadioButton(graphics, mark, If(Checked, ButtonState.Checked, ButtonState.Normal) Or If(Enabled, ButtonState.Normal, ButtonState.Inactive))
            Dim textArea As New Rectangle(mark.Right + 4, 0, Math.Max(0, Width - mark.Right - 4), Height)
            TextRenderer.DrawText(graphics, Text, Font, textArea, If(Enabled, ForeColor, SystemColors.GrayText),
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.WordBreak)
            If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(graphics, textArea)
        End Sub
    End Class

End Namespace
