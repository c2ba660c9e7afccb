' Stand-in for DevExpress XtraEditors: XtraForm, the base of the program's dialog forms.
Namespace DevExpress.XtraEditors

    ''' <summary>A plain Form.</summary>
    Public Class XtraForm
        Inherits Form

        ''' <summary>Mono leaves the other windows disabled when a modal form ends by hiding; ending it with a DialogResult enables them again.</summary>
        Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
            If Not value AndAlso Modal AndAlso DialogResult = DialogResult.None Then DialogResult = DialogResult.Cancel
            MyBase.SetVisibleCore(value)
        End Sub
    End Class

End Namespace
