' Stand-in for DevExpress XtraEditors: the text editors (TextEdit, MemoEdit, ButtonEdit) built on the WinForms TextBox.
Namespace DevExpress.XtraEditors

    ''' <summary>A single-line text editor. EditValue and Text stay in step.</summary>
    Public Class TextEdit
        Inherits TextBox

        Private editValueField As Object
        Private settingText As Boolean
        Private ReadOnly propertiesValue As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            propertiesValue = CreateProperties()
            AddHandler propertiesValue.PropertiesChanged, AddressOf PropertiesChanged
        End Sub

        Friend Overridable Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        End Function

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Get
                Return propertiesValue
            End Get
        End Property

        ''' <summary>
        ''' Only stored here. DevExpress uses the menu manager to show the editor's context menu.
        ''' </summary>
        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager

        Public Property EditValue As Object
            Get
                Return editValueField
            End Get
            Set(ByVal value As Object)
                settingText = True
                Try
                    Text = If(value Is Nothing, "", value.ToString())
                Finally
                    settingText = False
                End Try
                ChangeEditValue(value)
            End Set
        End Property

        Private Sub ChangeEditValue(ByVal value As Object)
            If Object.Equals(editValueField, value) Then Exit Sub
            editValueField = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not settingText Then ChangeEditValue(Text)
        End Sub

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            ApplyProperties()
        End Sub

        ''' <summary>Shows the settings of Properties on the control.</summary>
        Friend Overridable Sub ApplyProperties()
            propertiesValue.Appearance.ApplyTo(Me)
            ' Every border style except NoBorder maps to the 3D border of the TextBox. DevExpress
            ' draws each of its border styles differently.
            If propertiesValue.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder Then
                BorderStyle = System.Windows.Forms.BorderStyle.None
            Else
                BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End If
            If Not Multiline Then AutoSize = propertiesValue.AutoHeight
        End Sub
    End Class

    ''' <summary>A multi-line text editor with a vertical scroll bar.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            WordWrap = True
            ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            AcceptsReturn = True
        End Sub

        Friend Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        End Function

        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
            Get
                Return CType(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit)
            End Get
        End Property

        Public Property UseOptimizedRendering As Boolean
    End Class

    ''' <summary>A text editor with a button at its right end; clicking it raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly editorButton As New Button()

        Public Event ButtonClick As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler

        Public Sub New()
            editorButton.BackColor = SystemColors.Control
            editorButton.Cursor = Cursors.Default
            editorButton.TabStop = False
            Controls.Add(editorButton)
            AddHandler editorButton.Click, AddressOf EditorButtonClicked
            AddHandler editorButton.Paint, AddressOf EditorButtonPaint
        End Sub

        Friend Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        End Function

        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
            Get
                Return CType(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
            End Get
        End Property

        Friend Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            [ReadOnly] = Properties.TextEditStyle <> DevExpress.XtraEditors.Controls.TextEditStyles.Standard
            If [ReadOnly] Then BackColor = SystemColors.Window
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim side As Integer = ClientSize.Height
            editorButton.SetBounds(ClientSize.Width - side - 2, 0, side + 2, side)
        End Sub

        ''' <summary>Draws the ellipsis itself: the button is too small for its own text margins.</summary>
        Private Sub EditorButtonPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
            TextRenderer.DrawText(e.Graphics, "...", Font, editorButton.ClientRectangle, SystemColors.ControlText,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding Or TextFormatFlags.SingleLine)
        End Sub

        Private Sub EditorButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
            ' Only one button is shown, so a click always reports the first entry of
            ' Properties.Buttons, or a new EditorButton when that collection is empty. DevExpress
            ' shows one button per entry and reports the one that was clicked.
            Dim pressed As DevExpress.XtraEditors.Controls.EditorButton =
                If(Properties.Buttons.Count > 0, Properties.Buttons(0), New DevExpress.XtraEditors.Controls.EditorButton())
            RaiseEvent ButtonClick(Me, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(pressed))
        End Sub
    End Class

End Namespace
