' Stand-in for DevExpress XtraRichEdit design-time editors (font size, border line style/weight, outline weight) and the border model.
Namespace DevExpress.XtraRichEdit.Design

    ''' <summary>The font size combo of the rich edit ribbon: it lists the usual sizes.</summary>
    Public Class RepositoryItemRichEditFontSizeEdit
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox

        Public Sub New()
            Items.AddRange(DevExpress.XtraRichEdit.Commands.IncreaseFontSizeCommand.sizes.Cast(Of Object)().ToArray())
        End Sub

        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.Forms.Design

    Public Class RepositoryItemBorderLineStyle
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox

        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
    End Class

    Public Class RepositoryItemBorderLineWeight
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox

        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
    End Class

    Public Class RepositoryItemFloatingObjectOutlineWeight
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox

        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.Model

    Public Enum BorderLineStyle
        None = 0
        [Single] = 1
        Thick = 2
        [Double] = 3
        Dotted = 4
        Dashed = 5
    End Enum

    ''' <summary>A table border's settings (stored only).</summary>
    Public Class BorderInfo
        Public Property Color As Color = Color.Empty
        Public Property Frame As Boolean
        Public Property Offset As Integer
        Public Property Shadow As Boolean
        Public Property Style As BorderLineStyle
        Public Property Width As Integer
    End Class

End Namespace
