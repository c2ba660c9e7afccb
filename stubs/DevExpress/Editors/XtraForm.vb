' Stand-in for DevExpress XtraEditors: XtraForm, the base of the program's dialog forms.
Namespace DevExpress.XtraEditors

    ''' <summary>A plain Form. Mono on X without a window manager never activates a window, so a form
    ''' shown without having been activated raises Activated just before Shown, as Windows does.</summary>
    Public Class XtraForm
        Inherits Form

        ' Whether the form was activated since it was last loaded (each show of a dialog loads it anew).
        Private WasActivated As Boolean

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            WasActivated = False
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnActivated(ByVal e As EventArgs)
            WasActivated = True
            MyBase.OnActivated(e)
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            If Not WasActivated Then OnActivated(EventArgs.Empty)
            MyBase.OnShown(e)
        End Sub

        ''' <summary>Mono leaves the other windows disabled when a modal form ends by hiding; ending it with a DialogResult enables them again.</summary>
        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            If Not value AndAlso Modal AndAlso DialogResult = DialogResult.None Then DialogResult = DialogResult.Cancel
            MyBase.SetVisibleCore(value)
        End Sub
    End Class

End Namespace
