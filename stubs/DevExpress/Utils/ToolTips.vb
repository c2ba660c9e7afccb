' Stand-in for DevExpress Utils: super tool tips (title, text and separator items) and the tool tip controller.
Namespace DevExpress.Utils

    Public Enum ToolTipLocation
        [Default] = 0
        TopCenter = 1
        RightBottom = 2
    End Enum

    ''' <summary>One line of a super tool tip.</summary>
    Public MustInherit Class BaseToolTipItem
        Public Property Text As String = ""
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipTitleItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseToolTipItem)
    End Class

    ''' <summary>A tool tip made of items; shown as plain text, one item a line.</summary>
    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection()

        ''' <summary>The items' text, titles and text lines in order, separators as blank lines.</summary>
        Friend ReadOnly Property PlainText As String
            Get
                Dim lines As New List(Of String)
                For Each item As BaseToolTipItem In Items
                    lines.Add(If(TypeOf item Is ToolTipSeparatorItem, "", item.Text))
                Next
                Return String.Join(Environment.NewLine, lines)
            End Get
        End Property
    End Class

    ''' <summary>Shows the tool tips of the controls given to it, through a WinForms ToolTip.</summary>
    Public Class ToolTipController
        Inherits Component

        Private ReadOnly tip As New ToolTip()
        Private Shared defaultControllerValue As ToolTipController

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AutoPopDelay As Integer
            Get
                Return tip.AutoPopDelay
            End Get
            Set(ByVal value As Integer)
                tip.AutoPopDelay = value
            End Set
        End Property

        Public Property InitialDelay As Integer
            Get
                Return tip.InitialDelay
            End Get
            Set(ByVal value As Integer)
                tip.InitialDelay = value
            End Set
        End Property

        Public Property Rounded As Boolean
        Public Property ToolTipLocation As ToolTipLocation

        ''' <summary>The controller used by controls that name none.</summary>
        Friend Shared ReadOnly Property DefaultController As ToolTipController
            Get
                If defaultControllerValue Is Nothing Then defaultControllerValue = New ToolTipController()
                Return defaultControllerValue
            End Get
        End Property

        ''' <summary>Shows the super tool tip's text when the mouse rests on the control (Nothing removes it).</summary>
        Friend Sub SetSuperTip(ByVal target As Control, ByVal superTip As SuperToolTip)
            tip.SetToolTip(target, If(superTip Is Nothing, Nothing, superTip.PlainText))
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
