Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BarButtonItemOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BarButtonItemClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarButtonItemSaveAs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BarButtonItemSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItemRecentFiles As DevExpress.XtraBars.BarSubItem
    Friend WithEvents RepositoryItemMRUEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
    Friend WithEvents BackstageViewControl1 As DevExpress.XtraBars.Ribbon.BackstageViewControl
    Friend WithEvents bvButtonSave As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bvSaveAs As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents BackstageViewClientControl1 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents bvTabRecent As DevExpress.XtraBars.Ribbon.BackstageViewTabItem
    Friend WithEvents bvButtonOpen As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bvButtonClose As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bvButtonNew As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bvButtonExit As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bvButtonInfo As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bvButtonPrint As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bvButtonPrintPreview As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bvButtonOptions As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents bvButtonHelp As DevExpress.XtraBars.Ribbon.BackstageViewButtonItem
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Private WithEvents ribbonImageCollectionLarge As DevExpress.Utils.ImageCollection
    Private WithEvents ImageCollection3 As DevExpress.Utils.ImageCollection
    Friend WithEvents BarButtonbvOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonbvOpenCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonbvRemove As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bvPopupMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bvFolderPopupMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarButtonbvOpenFolder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonbvRemoveFolder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonThesaurus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonSpellCheck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarCheckItemSpellCheckAsYouType As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarButtonGroupSpelling As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarLinkContainerItem1 As DevExpress.XtraBars.BarLinkContainerItem
    Friend WithEvents BarButtonItemDictation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemRead As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemSpeechOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageDictation As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupDictation As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemSpeechTest As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupRead As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarEditItemSpeechInfo As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents BarEditItemConfidenceLevel As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemSpinEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents BarEditItemConfidence As DevExpress.XtraBars.BarEditItem
End Class
