' Stand-in for DevExpress LookAndFeel, Skins and UserSkins: a skin name and style are kept; nothing is painted differently.
Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum

    ''' <summary>The look of a control, or of the whole program (Default).</summary>
    Public Class UserLookAndFeel
        Private Shared ReadOnly defaultLookAndFeel As New UserLookAndFeel()

        Public Shared ReadOnly Property [Default] As UserLookAndFeel
            Get
                Return defaultLookAndFeel
            End Get
        End Property

        Public Property SkinName As String = "DevExpress Style"
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin

        Public Sub SetFlatStyle()
            Style = LookAndFeelStyle.Flat
        End Sub
    End Class

End Namespace

Namespace DevExpress.Skins

    Public Class SkinManager
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class

End Namespace

Namespace DevExpress.UserSkins

    Public Class BonusSkins
        Public Shared Sub Register()
        End Sub
    End Class

End Namespace
