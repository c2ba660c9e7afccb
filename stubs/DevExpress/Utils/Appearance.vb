' Stand-in for DevExpress Utils: appearance objects (font, colours, image, text alignment) and the shared enums.
Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    Public Enum Locations
        [Default] = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
    End Enum

    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum

    ''' <summary>Display format of an editor (only its kind is kept).</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType
    End Class

    ''' <summary>Which appearance settings are in force.</summary>
    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseImage As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    ''' <summary>Text alignment and wrapping; tells its appearance when it changes.</summary>
    Public Class TextOptions
        Private ReadOnly owner As AppearanceObject
        Private horizontal As HorzAlignment
        Private vertical As VertAlignment
        Private wrapping As WordWrap

        Friend Sub New(ByVal owner As AppearanceObject)
            Me.owner = owner
        End Sub

        Public Property HAlignment As HorzAlignment
            Get
                Return horizontal
            End Get
            Set(ByVal value As HorzAlignment)
                horizontal = value
                owner.OnChanged()
            End Set
        End Property

        Public Property VAlignment As VertAlignment
            Get
                Return vertical
            End Get
            Set(ByVal value As VertAlignment)
                vertical = value
                owner.OnChanged()
            End Set
        End Property

        Public Property WordWrap As WordWrap
            Get
                Return wrapping
            End Get
            Set(ByVal value As WordWrap)
                wrapping = value
                owner.OnChanged()
            End Set
        End Property

        ''' <summary>The ContentAlignment these settings give (Top/Center/Bottom x Left/Center/Right).</summary>
        Friend Function ToContentAlignment(ByVal defaultAlignment As ContentAlignment) As ContentAlignment
            Dim column As Integer
            Select Case horizontal
                Case HorzAlignment.Near : column = 0
                Case HorzAlignment.Center : column = 1
                Case HorzAlignment.Far : column = 2
                Case Else : column = ColumnOf(defaultAlignment)
            End Select
            Dim row As Integer
            Select Case vertical
                Case VertAlignment.Top : row = 0
                Case VertAlignment.Center : row = 1
                Case VertAlignment.Bottom : row = 2
                Case Else : row = RowOf(defaultAlignment)
            End Select
            Return CType(1 << (row * 4 + column), ContentAlignment)
        End Function

        Private Shared Function ColumnOf(ByVal alignment As ContentAlignment) As Integer
            Dim bits As Integer = CInt(alignment)
            Return If((bits And &H111) <> 0, 0, If((bits And &H222) <> 0, 1, 2))
        End Function

        Private Shared Function RowOf(ByVal alignment As ContentAlignment) As Integer
            Dim bits As Integer = CInt(alignment)
            Return If(bits < &H10, 0, If(bits < &H100, 1, 2))
        End Function
    End Class

    ''' <summary>Font, colours, image and text options of a control or element; raises Changed on every setting.</summary>
    Public Class AppearanceObject
        ''' <summary>
        ''' Of the appearance settings this stub keeps only font, fore colour, border colour, image
        ''' and text options, unlike DevExpress, whose appearances also carry back colours and a
        ''' gradient mode.
        ''' </summary>
        Private fontValue As Font
        Private foreColorValue As Color = Color.Empty
        Private borderColorValue As Color = Color.Empty
        Private imageValue As Image

        ''' <summary>
        ''' Changed is Friend in this stub, so code in other assemblies cannot handle it, unlike
        ''' DevExpress, where the event is public.
        ''' </summary>
        Friend Event Changed As EventHandler

        Public Sub New()
            Options = New AppearanceOptions()
            TextOptions = New TextOptions(Me)
        End Sub

        Public ReadOnly Property Options As AppearanceOptions
        Public ReadOnly Property TextOptions As TextOptions

        Public Property Font As Font
            Get
                ' With no font set this stub gives Nothing, unlike DevExpress, which gives its
                ' default font.
                Return fontValue
            End Get
            Set(ByVal value As Font)
                fontValue = value
                Options.UseFont = value IsNot Nothing
                OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return foreColorValue
            End Get
            Set(ByVal value As Color)
                foreColorValue = value
                Options.UseForeColor = Not value.IsEmpty
                OnChanged()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return borderColorValue
            End Get
            Set(ByVal value As Color)
                borderColorValue = value
                Options.UseBorderColor = Not value.IsEmpty
                OnChanged()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return imageValue
            End Get
            Set(ByVal value As Image)
                imageValue = value
                Options.UseImage = value IsNot Nothing
                OnChanged()
            End Set
        End Property

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Puts the font and colour that are set onto a WinForms control.</summary>
        Friend Sub ApplyTo(ByVal target As Control)
            If fontValue IsNot Nothing Then target.Font = fontValue
            If Not foreColorValue.IsEmpty Then target.ForeColor = foreColorValue
        End Sub
    End Class

    ''' <summary>The appearances of an element in its states (only Normal is used).</summary>
    Public Class StateAppearances
        Public ReadOnly Property Normal As New AppearanceObject()
    End Class

End Namespace
