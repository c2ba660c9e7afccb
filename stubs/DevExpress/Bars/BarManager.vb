' Stand-in for DevExpress XtraBars: the bar manager of a form without ribbon, its bars and dock controls (plain).
Namespace DevExpress.XtraBars

    Public Enum BarCanDockStyle
        Bottom = 8
    End Enum

    Public Enum BarDockStyle
        None = 0
        Bottom = 4
    End Enum

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property DrawSizeGrip As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    ''' <summary>A toolbar or status bar of a BarManager.</summary>
    Public Class Bar
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property CanDockStyle As BarCanDockStyle
        Public Property DockStyle As BarDockStyle
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public ReadOnly Property OptionsBar As New BarOptions()
    End Class

    Public Class BarCollection
        Inherits List(Of Bar)
    End Class

    ''' <summary>The strip along one edge of the form where bars dock; empty here.</summary>
    Public Class BarDockControl
        Inherits Control
    End Class

    Public Class BarDockControls
        Inherits List(Of BarDockControl)
    End Class

    ''' <summary>Holds a form's bars; also the menu manager handed to editors.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize, DevExpress.Utils.Menu.IDXMenuManager

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Bars As New BarCollection()
        Public ReadOnly Property DockControls As New BarDockControls()
        Public Property Form As Control
        Public Property MaxItemId As Integer
        Public Property StatusBar As Bar

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
