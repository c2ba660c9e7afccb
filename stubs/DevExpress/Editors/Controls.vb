' Stand-in for DevExpress XtraEditors.Controls: editor buttons, item collections, event arguments and the editors' enums.
Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
        Flat = 3
        HotFlat = 4
        UltraFlat = 5
        Style3D = 6
        Office2003 = 7
    End Enum

    ''' <summary>
    ''' Only three button kinds are defined here, while DevExpress's ButtonPredefines has many more,
    ''' such as Close, OK, Plus, Minus and Delete.
    ''' </summary>
    Public Enum ButtonPredefines
        Glyph = 0
        Combo = 1
        Ellipsis = 2
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum CheckStyles
        Standard = 0
        Radio = 1
    End Enum

    Public Enum ProgressViewStyle
        Solid = 0
        Broken = 1
    End Enum

    ''' <summary>A button shown inside a button editor.</summary>
    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Sub AddRange(ByVal buttons() As EditorButton)
            For Each button As EditorButton In buttons
                Add(button)
            Next
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub

        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    Public Enum PopupCloseMode
        Normal = 0
        Cancel = 1
    End Enum

    Public Class ClosedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal closeMode As PopupCloseMode)
            Me.CloseMode = closeMode
        End Sub

        Public ReadOnly Property CloseMode As PopupCloseMode
    End Class

    Public Delegate Sub ClosedEventHandler(ByVal sender As Object, ByVal e As ClosedEventArgs)

    ''' <summary>The items of a combo box editor (Properties.Items); tells its owner of every change.</summary>
    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)

        Friend Event Changed As EventHandler

        Public Overloads Function Add(ByVal item As Object) As Integer
            MyBase.Add(item)
            Return Count - 1
        End Function

        ''' <summary>
        ''' The collection has no BeginUpdate or EndUpdate, unlike DevExpress's item collection.
        ''' Here only AddRange batches: it adds through the inner list, which bypasses InsertItem,
        ''' so Changed is raised once for the whole range rather than once per item.
        ''' </summary>
        Public Sub AddRange(ByVal items() As Object)
            For Each item As Object In items
                Me.Items.Add(item)
            Next
            OnChanged()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Object)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Object)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub

        Private Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The items of a list box control, kept in step with the WinForms list box underneath.</summary>
    Public Class ListBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)

        Private ReadOnly shown As ListBox.ObjectCollection

        Friend Sub New(ByVal shown As ListBox.ObjectCollection)
            Me.shown = shown
        End Sub

        Public Overloads Function Add(ByVal item As Object) As Integer
            MyBase.Add(item)
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Object)
            MyBase.InsertItem(index, item)
            shown.Insert(index, item)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Object)
            MyBase.SetItem(index, item)
            shown(index) = item
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            shown.RemoveAt(index)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            shown.Clear()
        End Sub
    End Class

End Namespace
