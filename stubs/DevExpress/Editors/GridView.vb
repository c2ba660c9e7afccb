' Stand-in for DevExpress XtraGrid: the grid view of the ribbon's search look-up edit (settings stored only).
Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
    End Enum

    ''' <summary>The grid view of a search look-up edit's popup (settings stored only).</summary>
    Public Class GridView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind()
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection()
        Public ReadOnly Property OptionsView As New GridOptionsView()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ColumnViewOptionsFind
        Public Property FindFilterColumns As String = "*"
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
    End Class

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
    End Class

End Namespace
