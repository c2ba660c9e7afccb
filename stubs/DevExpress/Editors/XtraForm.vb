' Stand-in for DevExpress XtraEditors: XtraForm, the base of the program's dialog forms.
Namespace DevExpress.XtraEditors

    ''' <summary>A plain Form.</summary>
    Public Class XtraForm
        Inherits Form
    End Class

End Namespace
