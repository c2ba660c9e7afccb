' Stand-in for DevExpress XtraEditors: SimpleButton, ListBoxControl, ProgressBarControl and HScrollBar on their WinForms counterparts.
Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default] = 0
        MiddleLeft = 1
        MiddleCenter = 2
        MiddleRight = 3
        TopCenter = 4
        BottomCenter = 5
    End Enum

    ''' <summary>A push button with an appearance and an image placed by ImageLocation (left of the text by default).</summary>
    Public Class SimpleButton
        Inherits Button

        Private imageLocationValue As ImageLocation

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf AppearanceChanged
        End Sub

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()

        Public Property ImageLocation As ImageLocation
            Get
                Return imageLocationValue
            End Get
            Set(ByVal value As ImageLocation)
                imageLocationValue = value
                PlaceImage()
            End Set
        End Property

        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(ByVal value As Image)
                MyBase.Image = value
                PlaceImage()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            PlaceImage()
        End Sub

        Private Sub PlaceImage()
            If MyBase.Image Is Nothing OrElse Text = "" Then
                ImageAlign = ContentAlignment.MiddleCenter
                TextImageRelation = TextImageRelation.Overlay
                Exit Sub
            End If
            Select Case imageLocationValue
                Case ImageLocation.TopCenter : TextImageRelation = TextImageRelation.ImageAboveText
                Case ImageLocation.BottomCenter : TextImageRelation = TextImageRelation.TextAboveImage
                Case ImageLocation.MiddleRight : TextImageRelation = TextImageRelation.TextBeforeImage
                Case ImageLocation.MiddleCenter : TextImageRelation = TextImageRelation.Overlay
                Case Else : TextImageRelation = TextImageRelation.ImageBeforeText
            End Select
        End Sub

        Private Sub AppearanceChanged(ByVal sender As Object, ByVal e As EventArgs)
            Appearance.ApplyTo(Me)
            TextAlign = Appearance.TextOptions.ToContentAlignment(ContentAlignment.MiddleCenter)
        End Sub
    End Class

    ''' <summary>A list box. With AllowHtmlDraw True, items are drawn with their &lt;b&gt;, &lt;i&gt; and &lt;u&gt; tags as formatting.</summary>
    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Private allowHtmlDrawValue As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Private sortOrderValue As SortOrder = SortOrder.None
        Private ReadOnly itemsValue As DevExpress.XtraEditors.Controls.ListBoxItemCollection

        Public Sub New()
            itemsValue = New DevExpress.XtraEditors.Controls.ListBoxItemCollection(MyBase.Items)
            IntegralHeight = False
            BackColor = SystemColors.Window
            AddHandler Appearance.Changed, AddressOf AppearanceChanged
        End Sub

        Public Shadows ReadOnly Property Items As DevExpress.XtraEditors.Controls.ListBoxItemCollection
            Get
                Return itemsValue
            End Get
        End Property

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()

        Public Property AllowHtmlDraw As DevExpress.Utils.DefaultBoolean
            Get
                Return allowHtmlDrawValue
            End Get
            Set(ByVal value As DevExpress.Utils.DefaultBoolean)
                allowHtmlDrawValue = value
                DrawMode = If(value = DevExpress.Utils.DefaultBoolean.True, DrawMode.OwnerDrawFixed, DrawMode.Normal)
                Invalidate()
            End Set
        End Property

        ''' <summary>Setting Ascending or Descending sorts the items (by their text) once.</summary>
        Public Property SortOrder As SortOrder
            Get
                Return sortOrderValue
            End Get
            Set(ByVal value As SortOrder)
                sortOrderValue = value
                If value = SortOrder.None Then Exit Property
                Dim sorted As List(Of Object) = itemsValue.OrderBy(Function(item) If(item Is Nothing, "", item.ToString()), StringComparer.CurrentCultureIgnoreCase).ToList()
                If value = SortOrder.Descending Then sorted.Reverse()
                BeginUpdate()
                itemsValue.Clear()
                For Each item As Object In sorted
                    itemsValue.Add(item)
                Next
                EndUpdate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub AppearanceChanged(ByVal sender As Object, ByVal e As EventArgs)
            Appearance.ApplyTo(Me)
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < MyBase.Items.Count Then
                Dim selected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
                Dim color As Color = If(selected, SystemColors.HighlightText, ForeColor)
                Dim x As Integer = e.Bounds.Left + 1
                Dim style As FontStyle = FontStyle.Regular
                Dim text As String = If(MyBase.Items(e.Index) Is Nothing, "", MyBase.Items(e.Index).ToString())
                For Each part As String In System.Text.RegularExpressions.Regex.Split(text, "(<[^>]*>)")
                    Select Case part.ToLowerInvariant()
                        Case "<b>" : style = style Or FontStyle.Bold
                        Case "</b>" : style = style And Not FontStyle.Bold
                        Case "<i>" : style = style Or FontStyle.Italic
                        Case "</i>" : style = style And Not FontStyle.Italic
                        Case "<u>" : style = style Or FontStyle.Underline
                        Case "</u>" : style = style And Not FontStyle.Underline
                        Case ""
                        ' Any tag other than b, i and u is dropped without effect in this stub;
                        ' DevExpress HTML text formatting also renders tags such as color, size
                        ' and br.
                        Case Else
                            If part.StartsWith("<") AndAlso part.EndsWith(">") Then Continue For
                            Using partFont As New Font(Font, style)
                                Dim flags As TextFormatFlags = TextFormatFlags.NoPrefix Or TextFormatFlags.NoPadding Or TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter Or TextFormatFlags.PreserveGraphicsClipping
                                TextRenderer.DrawText(e.Graphics, part, partFont, New Rectangle(x, e.Bounds.Top, Math.Max(0, e.Bounds.Right - x), e.Bounds.Height), color, flags)
                                x += TextRenderer.MeasureText(e.Graphics, part, partFont, New Size(Integer.MaxValue, e.Bounds.Height), flags).Width
                            End Using
                    End Select
                Next
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ''' <summary>A progress bar; Position is its value and Properties hold its range and step.</summary>
    Public Class ProgressBarControl
        Inherits ProgressBar

        Private ReadOnly propertiesValue As New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()

        Public Sub New()
            AddHandler propertiesValue.PropertiesChanged, AddressOf PropertiesChanged
            PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
            Get
                Return propertiesValue
            End Get
        End Property

        Public Property Position As Integer
            Get
                Return Value
            End Get
            Set(ByVal value As Integer)
                Me.Value = Math.Min(Maximum, Math.Max(Minimum, value))
            End Set
        End Property

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim low As Integer = propertiesValue.Minimum
            Dim high As Integer = Math.Max(low, propertiesValue.Maximum)
            If low > Maximum Then
                Maximum = high
                Minimum = low
            Else
                Minimum = low
                Maximum = high
            End If
            [Step] = propertiesValue.Step
            Style = If(propertiesValue.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken, ProgressBarStyle.Blocks, ProgressBarStyle.Continuous)
        End Sub
    End Class

    ''' <summary>A horizontal scroll bar.</summary>
    Public Class HScrollBar
        Inherits System.Windows.Forms.HScrollBar
    End Class

End Namespace
