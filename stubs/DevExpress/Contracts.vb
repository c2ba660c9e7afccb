' Stand-in for DevExpress: the menu-manager interface that the ribbon hands to the editors.
Namespace DevExpress.Utils.Menu
    Public Interface IDXMenuManager
    End Interface
End Namespace
