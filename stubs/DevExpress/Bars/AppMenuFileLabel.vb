' Stand-in for DevExpress XtraBars.Ribbon: the recent-file label of the application menu and backstage view (image, text, description, pin check box).
Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>
    ''' Draws Glyph on the left, Text (Caption) with Description under it, and on the right the pin
    ''' image: Image while not Checked, SelectedImage while Checked. A left click on the pin toggles
    ''' Checked (raising CheckedChanged); elsewhere it raises LabelClick.
    ''' </summary>
    Public Class AppMenuFileLabel
        Inherits Control

        Private descriptionValue As String = ""
        Private glyphValue As Image
        Private imageValue As Image
        Private selectedImageValue As Image
        Private checkedValue As Boolean
        Private autoHeightValue As Boolean
        Private hot As Boolean

        Public Event LabelClick As EventHandler
        Public Event CheckedChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Height = 24
            AddHandler AppearanceDescription.Changed, Sub(sender As Object, e As EventArgs) Invalidate()
        End Sub

        Public ReadOnly Property AppearanceDescription As New DevExpress.Utils.AppearanceObject()

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return descriptionValue
            End Get
            Set(ByVal value As String)
                descriptionValue = If(value, "")
                FitHeight()
                Invalidate()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return glyphValue
            End Get
            Set(ByVal value As Image)
                glyphValue = value
                FitHeight()
                Invalidate()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return imageValue
            End Get
            Set(ByVal value As Image)
                imageValue = value
                FitHeight()
                Invalidate()
            End Set
        End Property

        Public Property SelectedImage As Image
            Get
                Return selectedImageValue
            End Get
            Set(ByVal value As Image)
                selectedImageValue = value
                Invalidate()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return checkedValue
            End Get
            Set(ByVal value As Boolean)
                If value = checkedValue Then Return
                checkedValue = value
                Invalidate()
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>True: the height follows the content (glyph, or text and description).</summary>
        Public Property AutoHeight As Boolean
            Get
                Return autoHeightValue
            End Get
            Set(ByVal value As Boolean)
                autoHeightValue = value
                FitHeight()
            End Set
        End Property

        Private ReadOnly Property DescriptionFont As Font
            Get
                Return If(AppearanceDescription.Font, Font)
            End Get
        End Property

        Private ReadOnly Property PinImage As Image
            Get
                Return If(checkedValue AndAlso selectedImageValue IsNot Nothing, selectedImageValue, imageValue)
            End Get
        End Property

        Private ReadOnly Property PinBounds As Rectangle
            Get
                Dim pin As Image = PinImage
                If pin Is Nothing Then Return Rectangle.Empty
                Return New Rectangle(Width - pin.Width - 10, 0, pin.Width + 10, Height)
            End Get
        End Property

        Private Sub FitHeight()
            If Not autoHeightValue Then Return
            Dim textHeight As Integer = Font.Height + If(descriptionValue = "", 0, DescriptionFont.Height + 2)
            Dim imageHeight As Integer = Math.Max(If(glyphValue Is Nothing, 0, glyphValue.Height), If(imageValue Is Nothing, 0, imageValue.Height))
            Height = Math.Max(textHeight, imageHeight) + 10
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            FitHeight()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            ' The hover background is a fixed color in this stub, whereas DevExpress paints the
            ' label's look from the current skin.
            Dim background As Color = If(hot AndAlso Enabled, Color.FromArgb(220, 230, 244), BackColor)
            g.Clear(background)
            Dim x As Integer = 6
            If glyphValue IsNot Nothing Then
                g.DrawImage(glyphValue, x, (Height - glyphValue.Height) \ 2, glyphValue.Width, glyphValue.Height)
                x += glyphValue.Width + 8
            End If
            Dim pin As Rectangle = PinBounds
            Dim textWidth As Integer = Math.Max(0, If(pin.IsEmpty, Width, pin.Left) - x - 4)
            Dim textHeight As Integer = Font.Height + If(descriptionValue = "", 0, DescriptionFont.Height + 2)
            Dim y As Integer = Math.Max(0, (Height - textHeight) \ 2)
            Dim flags As TextFormatFlags = TextFormatFlags.Left Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix
            TextRenderer.DrawText(g, Text, Font, New Rectangle(x, y, textWidth, Font.Height), ForeColor, flags)
            If descriptionValue <> "" Then
                Dim color As Color = If(AppearanceDescription.ForeColor.IsEmpty, SystemColors.GrayText, AppearanceDescription.ForeColor)
                TextRenderer.DrawText(g, descriptionValue, DescriptionFont, New Rectangle(x, y + Font.Height + 2, textWidth, DescriptionFont.Height), color, flags Or TextFormatFlags.PathEllipsis)
            End If
            If Not pin.IsEmpty Then
                Dim image As Image = PinImage
                g.DrawImage(image, pin.Left + 5, (Height - image.Height) \ 2, image.Width, image.Height)
            End If
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            MyBase.OnMouseEnter(e)
            hot = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            hot = False
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left OrElse Not Enabled Then Return
            If PinBounds.Contains(e.Location) Then
                Checked = Not Checked
            Else
                RaiseEvent LabelClick(Me, EventArgs.Empty)
            End If
        End Sub
    End Class

End Namespace
