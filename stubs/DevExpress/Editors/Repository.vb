' Stand-in for DevExpress XtraEditors.Repository: the editors' settings objects (their .Properties and the ribbon's edit items).
Namespace DevExpress.XtraEditors.Repository

    Public Enum ScrollThumbStyle
        Rectangle = 0
        Bar = 1
    End Enum

    ''' <summary>Settings of an editor. Raises PropertiesChanged so the editor showing them can follow.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private borderStyleValue As DevExpress.XtraEditors.Controls.BorderStyles
        Private autoHeightValue As Boolean = True
        Private initializing As Integer

        Friend Event PropertiesChanged As EventHandler

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf AppearanceChanged
        End Sub

        Public Property Name As String = ""
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        ''' <summary>
        ''' No handler is attached to this object, so changing it raises no PropertiesChanged and
        ''' does not restyle the editor. In DevExpress, the look and feel decides how the editor is
        ''' painted.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        ''' <summary>
        ''' Only stored here, and setting it raises no PropertiesChanged. In DevExpress, this
        ''' setting decides whether the editor can take the input focus.
        ''' </summary>
        Public Property AllowFocused As Boolean = True

        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return borderStyleValue
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                borderStyleValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property AutoHeight As Boolean
            Get
                Return autoHeightValue
            End Get
            Set(ByVal value As Boolean)
                autoHeightValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If initializing > 0 Then initializing -= 1
            OnPropertiesChanged()
        End Sub

        ''' <summary>Tells the editor to apply these settings again (held back between BeginInit and EndInit).</summary>
        Friend Sub OnPropertiesChanged()
            If initializing = 0 Then RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub AppearanceChanged(ByVal sender As Object, ByVal e As EventArgs)
            OnPropertiesChanged()
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Public ReadOnly Property Mask As New MaskProperties()
    End Class

    ''' <summary>The input mask of a text editor (stored only).</summary>
    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Private textEditStyleValue As DevExpress.XtraEditors.Controls.TextEditStyles

        Public ReadOnly Property Buttons As New DevExpress.XtraEditors.Controls.EditorButtonCollection()

        Public Property TextEditStyle As DevExpress.XtraEditors.Controls.TextEditStyles
            Get
                Return textEditStyleValue
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.TextEditStyles)
                textEditStyleValue = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Private minValueField As Decimal
        Private maxValueField As Decimal
        Private incrementValue As Decimal = 1D
        Private isFloatValueField As Boolean = True

        Public ReadOnly Property EditFormat As New DevExpress.Utils.FormatInfo()
        Public Property MaxLength As Integer

        ''' <summary>Smallest value; MinValue and MaxValue both 0 means no limit.</summary>
        Public Property MinValue As Decimal
            Get
                Return minValueField
            End Get
            Set(ByVal value As Decimal)
                minValueField = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return maxValueField
            End Get
            Set(ByVal value As Decimal)
                maxValueField = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property Increment As Decimal
            Get
                Return incrementValue
            End Get
            Set(ByVal value As Decimal)
                incrementValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property IsFloatValue As Boolean
            Get
                Return isFloatValueField
            End Get
            Set(ByVal value As Boolean)
                isFloatValueField = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase

        Private dropDownRowsValue As Integer = 7

        Public Sub New()
            AddHandler Items.Changed, AddressOf ItemsChanged
        End Sub

        Public ReadOnly Property Items As New DevExpress.XtraEditors.Controls.ComboBoxItemCollection()
        ''' <summary>
        ''' Only stored here, and setting it raises no PropertiesChanged. In DevExpress, when this
        ''' is on, typed text is completed from Items.
        ''' </summary>
        Public Property AutoComplete As Boolean = True
        Public Property ShowToolTipForTrimmedText As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default

        Public Property DropDownRows As Integer
            Get
                Return dropDownRowsValue
            End Get
            Set(ByVal value As Integer)
                dropDownRowsValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Private Sub ItemsChanged(ByVal sender As Object, ByVal e As EventArgs)
            OnPropertiesChanged()
        End Sub
    End Class

    ''' <summary>A combo box listing the installed fonts by name.</summary>
    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox

        Public Sub New()
            Items.AddRange(FontFamily.Families.Select(Function(f) f.Name).OrderBy(Function(name) name).Cast(Of Object)().ToArray())
        End Sub
    End Class

    Public Class RepositoryItemMRUEdit
        Inherits RepositoryItemComboBox
    End Class

    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase

        Public Property NullText As String = ""
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase
    End Class

    Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        ''' <summary>
        ''' These three settings are only stored here. In DevExpress they set how typed text filters
        ''' the rows of the popup grid, when the find panel searches, and which grid view the popup
        ''' shows.
        ''' </summary>
        Public Property PopupFilterMode As DevExpress.XtraEditors.PopupFilterMode
        Public Property PopupFindMode As DevExpress.XtraEditors.FindMode
        Public Property View As DevExpress.XtraGrid.Views.Grid.GridView
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private captionValue As String = "Check"
        Private checkStyleValue As DevExpress.XtraEditors.Controls.CheckStyles
        Private radioGroupIndexValue As Integer = -1
        Private autoWidthValue As Boolean

        Public Property Caption As String
            Get
                Return captionValue
            End Get
            Set(ByVal value As String)
                captionValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property CheckStyle As DevExpress.XtraEditors.Controls.CheckStyles
            Get
                Return checkStyleValue
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.CheckStyles)
                checkStyleValue = value
                OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>Check editors of one parent with the same index (not -1) act as radio buttons.</summary>
        Public Property RadioGroupIndex As Integer
            Get
                Return radioGroupIndexValue
            End Get
            Set(ByVal value As Integer)
                radioGroupIndexValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property AutoWidth As Boolean
            Get
                Return autoWidthValue
            End Get
            Set(ByVal value As Boolean)
                autoWidthValue = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem

        Private minimumValue As Integer
        Private maximumValue As Integer = 100
        Private stepValue As Integer = 10
        Private percentViewValue As Boolean = True
        Private viewStyleValue As DevExpress.XtraEditors.Controls.ProgressViewStyle
        Private startColorValue As Color = Color.Empty
        Private endColorValue As Color = Color.Empty

        Public Property Minimum As Integer
            Get
                Return minimumValue
            End Get
            Set(ByVal value As Integer)
                minimumValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return maximumValue
            End Get
            Set(ByVal value As Integer)
                maximumValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property [Step] As Integer
            Get
                Return stepValue
            End Get
            Set(ByVal value As Integer)
                stepValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property PercentView As Boolean
            Get
                Return percentViewValue
            End Get
            Set(ByVal value As Boolean)
                percentViewValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property ProgressViewStyle As DevExpress.XtraEditors.Controls.ProgressViewStyle
            Get
                Return viewStyleValue
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.ProgressViewStyle)
                viewStyleValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property StartColor As Color
            Get
                Return startColorValue
            End Get
            Set(ByVal value As Color)
                startColorValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property EndColor As Color
            Get
                Return endColorValue
            End Get
            Set(ByVal value As Color)
                endColorValue = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem

        Public ReadOnly Property LabelAppearance As New DevExpress.Utils.AppearanceObject()
        ''' <summary>
        ''' Changing the range raises no PropertiesChanged here, unlike the settings above that have
        ''' a backing field. In DevExpress, changing Minimum or Maximum updates the track bar that
        ''' is shown.
        ''' </summary>
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 10
    End Class

    Public Class RepositoryItemZoomTrackBar
        Inherits RepositoryItemTrackBar

        Public Property Middle As Integer = 5
        Public Property ScrollThumbStyle As ScrollThumbStyle
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Enum PopupFilterMode
        [Default] = 0
        StartsWith = 1
        Contains = 2
    End Enum

    Public Enum FindMode
        [Default] = 0
        Always = 1
        FindClick = 2
    End Enum

End Namespace
