' Stand-in for DevExpress XtraEditors: LabelControl, a painted label with appearance, auto-size modes and a super tool tip.
Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
    End Enum

    ''' <summary>A label that draws its text and image itself, as its Appearance says. Default and Horizontal
    ''' size it to its text on one line, Vertical keeps the width and fits the height, None keeps the size.</summary>
    Public Class LabelControl
        Inherits Control

        Private autoSizeModeValue As LabelAutoSizeMode
        Private borderStyleValue As DevExpress.XtraEditors.Controls.BorderStyles
        Private useMnemonicValue As Boolean = True
        Private superTipValue As DevExpress.Utils.SuperToolTip
        Private toolTipControllerValue As DevExpress.Utils.ToolTipController

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Selectable, False)
            BackColor = Color.Transparent
            TabStop = False
            AddHandler Appearance.Changed, AddressOf AppearanceChanged
        End Sub

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return autoSizeModeValue
            End Get
            Set(ByVal value As LabelAutoSizeMode)
                autoSizeModeValue = value
                AdjustSize()
            End Set
        End Property

        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return borderStyleValue
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                borderStyleValue = value
                AdjustSize()
                Invalidate()
            End Set
        End Property

        Public Property UseMnemonic As Boolean
            Get
                Return useMnemonicValue
            End Get
            Set(ByVal value As Boolean)
                useMnemonicValue = value
                AdjustSize()
                Invalidate()
            End Set
        End Property

        Public Property SuperTip As DevExpress.Utils.SuperToolTip
            Get
                Return superTipValue
            End Get
            Set(ByVal value As DevExpress.Utils.SuperToolTip)
                superTipValue = value
                ShownController.SetSuperTip(Me, value)
            End Set
        End Property

        Public Property ToolTipController As DevExpress.Utils.ToolTipController
            Get
                Return toolTipControllerValue
            End Get
            Set(ByVal value As DevExpress.Utils.ToolTipController)
                ShownController.SetSuperTip(Me, Nothing)
                toolTipControllerValue = value
                ShownController.SetSuperTip(Me, superTipValue)
            End Set
        End Property

        Private ReadOnly Property ShownController As DevExpress.Utils.ToolTipController
            Get
                Return If(toolTipControllerValue, DevExpress.Utils.ToolTipController.DefaultController)
            End Get
        End Property

        Private ReadOnly Property HasBorder As Boolean
            Get
                Return borderStyleValue <> DevExpress.XtraEditors.Controls.BorderStyles.NoBorder AndAlso
                       borderStyleValue <> DevExpress.XtraEditors.Controls.BorderStyles.Default
            End Get
        End Property

        Private ReadOnly Property Wraps As Boolean
            Get
                Select Case Appearance.TextOptions.WordWrap
                    Case DevExpress.Utils.WordWrap.Wrap : Return True
                    Case DevExpress.Utils.WordWrap.NoWrap : Return False
                    Case Else : Return autoSizeModeValue = LabelAutoSizeMode.Vertical
                End Select
            End Get
        End Property

        Private Function TextFlags() As TextFormatFlags
            Dim flags As TextFormatFlags = TextFormatFlags.NoPadding
            If Not useMnemonicValue Then flags = flags Or TextFormatFlags.NoPrefix
            If Wraps Then flags = flags Or TextFormatFlags.WordBreak Else flags = flags Or TextFormatFlags.SingleLine
            Select Case Appearance.TextOptions.HAlignment
                Case DevExpress.Utils.HorzAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case DevExpress.Utils.HorzAlignment.Far : flags = flags Or TextFormatFlags.Right
            End Select
            Select Case Appearance.TextOptions.VAlignment
                Case DevExpress.Utils.VertAlignment.Top
                Case DevExpress.Utils.VertAlignment.Bottom : flags = flags Or TextFormatFlags.Bottom
                Case Else : flags = flags Or TextFormatFlags.VerticalCenter
            End Select
            Return flags
        End Function

        ''' <summary>The size text and image need; with a width given, text wraps to it.</summary>
        Private Function ContentSize(ByVal width As Integer) As Size
            Dim image As Image = Appearance.Image
            Dim imageWidth As Integer = If(image Is Nothing, 0, image.Width)
            Dim border As Integer = If(HasBorder, 2, 0)
            Dim textSize As Size = Size.Empty
            If Text <> "" OrElse image Is Nothing Then
                ' Measured with TextRenderer's own padding, so the text drawn without it always fits.
                Dim flags As TextFormatFlags = TextFlags() And Not (TextFormatFlags.VerticalCenter Or TextFormatFlags.Bottom Or TextFormatFlags.NoPadding)
                Dim proposed As New Size(If(width > 0, Math.Max(1, width - imageWidth - border), Integer.MaxValue), Integer.MaxValue)
                textSize = TextRenderer.MeasureText(If(Text = "", " ", Text), Font, proposed, flags)
                If Text = "" Then textSize.Width = 0
            End If
            Dim height As Integer = Math.Max(textSize.Height, If(image Is Nothing, 0, image.Height))
            Return New Size(textSize.Width + imageWidth + border, height + border)
        End Function

        Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
            Select Case autoSizeModeValue
                Case LabelAutoSizeMode.Default, LabelAutoSizeMode.Horizontal
                    Dim wanted As Size = ContentSize(0)
                    width = wanted.Width
                    height = wanted.Height
                Case LabelAutoSizeMode.Vertical
                    height = ContentSize(width).Height
            End Select
            MyBase.SetBoundsCore(x, y, width, height, specified)
        End Sub

        Private Sub AdjustSize()
            If autoSizeModeValue <> LabelAutoSizeMode.None Then SetBounds(Left, Top, Width, Height)
        End Sub

        Private Sub AppearanceChanged(ByVal sender As Object, ByVal e As EventArgs)
            Appearance.ApplyTo(Me)
            AdjustSize()
            Invalidate()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            AdjustSize()
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            AdjustSize()
            MyBase.OnFontChanged(e)
        End Sub

        ''' <summary>
        ''' Painting ignores look-and-feel skins and HTML. Text is drawn as plain text even when it
        ''' holds tags, while DevExpress formats them when AllowHtmlString is set. Every border
        ''' style other than NoBorder and Default comes out as the same one-pixel solid line, while
        ''' DevExpress paints styles such as Style3D and HotFlat differently.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim area As Rectangle = ClientRectangle
            If HasBorder Then
                ControlPaint.DrawBorder(e.Graphics, area, If(Appearance.BorderColor.IsEmpty, SystemColors.ControlDark, Appearance.BorderColor), ButtonBorderStyle.Solid)
                area.Inflate(-1, -1)
            End If
            Dim image As Image = Appearance.Image
            ' The image always sits at the left of the text, or is centred when there is no text.
            ' DevExpress's LabelControl instead places it by ImageAlignToText and
            ' Appearance.ImageAlign.
            If image IsNot Nothing Then
                If Text = "" Then
                    e.Graphics.DrawImage(image, area.Left + (area.Width - image.Width) \ 2, area.Top + (area.Height - image.Height) \ 2, image.Width, image.Height)
                Else
                    e.Graphics.DrawImage(image, area.Left, area.Top + (area.Height - image.Height) \ 2, image.Width, image.Height)
                    area = New Rectangle(area.Left + image.Width, area.Top, Math.Max(0, area.Width - image.Width), area.Height)
                End If
            End If
            If Text <> "" Then
                Dim color As Color = If(Enabled, ForeColor, SystemColors.GrayText)
                TextRenderer.DrawText(e.Graphics, Text, Font, area, color, TextFlags())
            End If
            MyBase.OnPaint(e)
        End Sub
    End Class

End Namespace
