Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        ' 
        'SetFloatingObjectBottomLeftAlignmentItem1
        ' 
        Me.SetFloatingObjectBottomLeftAlignmentItem1.Id = 86
        Me.SetFloatingObjectBottomLeftAlignmentItem1.Name = "SetFloatingObjectBottomLeftAlignmentItem1"
        ' 
        'SetFloatingObjectBottomCenterAlignmentItem1
        ' 
        Me.SetFloatingObjectBottomCenterAlignmentItem1.Id = 87
        Me.SetFloatingObjectBottomCenterAlignmentItem1.Name = "SetFloatingObjectBottomCenterAlignmentItem1"
        ' 
        'SetFloatingObjectBottomRightAlignmentItem1
        ' 
        Me.SetFloatingObjectBottomRightAlignmentItem1.Id = 88
        Me.SetFloatingObjectBottomRightAlignmentItem1.Name = "SetFloatingObjectBottomRightAlignmentItem1"
        ' 
        'FloatingObjectBringForwardSubItem1
        ' 
        Me.FloatingObjectBringForwardSubItem1.Id = 89
        Me.FloatingObjectBringForwardSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringForwardItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringToFrontItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringInFrontOfTextItem1)})
        Me.FloatingObjectBringForwardSubItem1.Name = "FloatingObjectBringForwardSubItem1"
        ' 
        'FloatingObjectBringForwardItem1
        ' 
        Me.FloatingObjectBringForwardItem1.Id = 90
        Me.FloatingObjectBringForwardItem1.Name = "FloatingObjectBringForwardItem1"
        ' 
        'FloatingObjectBringToFrontItem1
        ' 
        Me.FloatingObjectBringToFrontItem1.Id = 91
        Me.FloatingObjectBringToFrontItem1.Name = "FloatingObjectBringToFrontItem1"
        ' 
        'FloatingObjectBringInFrontOfTextItem1
        ' 
        Me.FloatingObjectBringInFrontOfTextItem1.Id = 92
        Me.FloatingObjectBringInFrontOfTextItem1.Name = "FloatingObjectBringInFrontOfTextItem1"
        ' 
        'FloatingObjectSendBackwardSubItem1
        ' 
        Me.FloatingObjectSendBackwardSubItem1.Id = 93
        Me.FloatingObjectSendBackwardSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendBackwardItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendToBackItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendBehindTextItem1)})
        Me.FloatingObjectSendBackwardSubItem1.Name = "FloatingObjectSendBackwardSubItem1"
        ' 
        'FloatingObjectSendBackwardItem1
        ' 
        Me.FloatingObjectSendBackwardItem1.Id = 94
        Me.FloatingObjectSendBackwardItem1.Name = "FloatingObjectSendBackwardItem1"
        ' 
        'FloatingObjectSendToBackItem1
        ' 
        Me.FloatingObjectSendToBackItem1.Id = 95
        Me.FloatingObjectSendToBackItem1.Name = "FloatingObjectSendToBackItem1"
        ' 
        'FloatingObjectSendBehindTextItem1
        ' 
        Me.FloatingObjectSendBehindTextItem1.Id = 96
        Me.FloatingObjectSendBehindTextItem1.Name = "FloatingObjectSendBehindTextItem1"
        ' 
        'ChangeTableCellsShadingItem1
        ' 
        Me.ChangeTableCellsShadingItem1.Id = 97
        Me.ChangeTableCellsShadingItem1.Name = "ChangeTableCellsShadingItem1"
        ' 
        'ChangeTableBordersItem1
        ' 
        Me.ChangeTableBordersItem1.Id = 98
        Me.ChangeTableBordersItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsBottomBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsTopBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsLeftBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsRightBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ResetTableCellsAllBordersItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsAllBordersItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsOutsideBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsInsideBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsInsideHorizontalBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsInsideVerticalBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleShowTableGridLinesItem1)})
        Me.ChangeTableBordersItem1.Name = "ChangeTableBordersItem1"
        ' 
        'ToggleTableCellsBottomBorderItem1
        ' 
        Me.ToggleTableCellsBottomBorderItem1.Id = 99
        Me.ToggleTableCellsBottomBorderItem1.Name = "ToggleTableCellsBottomBorderItem1"
        ' 
        'ToggleTableCellsTopBorderItem1
        ' 
        Me.ToggleTableCellsTopBorderItem1.Id = 100
        Me.ToggleTableCellsTopBorderItem1.Name = "ToggleTableCellsTopBorderItem1"
        ' 
        'ToggleTableCellsLeftBorderItem1
        ' 
        Me.ToggleTableCellsLeftBorderItem1.Id = 101
        Me.ToggleTableCellsLeftBorderItem1.Name = "ToggleTableCellsLeftBorderItem1"
        ' 
        'ToggleTableCellsRightBorderItem1
        ' 
        Me.ToggleTableCellsRightBorderItem1.Id = 102
        Me.ToggleTableCellsRightBorderItem1.Name = "ToggleTableCellsRightBorderItem1"
        ' 
        'ResetTableCellsAllBordersItem1
        ' 
        Me.ResetTableCellsAllBordersItem1.Id = 103
        Me.ResetTableCellsAllBordersItem1.Name = "ResetTableCellsAllBordersItem1"
        ' 
        'ToggleTableCellsAllBordersItem1
        ' 
        Me.ToggleTableCellsAllBordersItem1.Id = 104
        Me.ToggleTableCellsAllBordersItem1.Name = "ToggleTableCellsAllBordersItem1"
        ' 
        'ToggleTableCellsOutsideBorderItem1
        ' 
        Me.ToggleTableCellsOutsideBorderItem1.Id = 105
        Me.ToggleTableCellsOutsideBorderItem1.Name = "ToggleTableCellsOutsideBorderItem1"
        ' 
        'ToggleTableCellsInsideBorderItem1
        ' 
        Me.ToggleTableCellsInsideBorderItem1.Id = 106
        Me.ToggleTableCellsInsideBorderItem1.Name = "ToggleTableCellsInsideBorderItem1"
        ' 
        'ToggleTableCellsInsideHorizontalBorderItem1
        ' 
        Me.ToggleTableCellsInsideHorizontalBorderItem1.Id = 107
        Me.ToggleTableCellsInsideHorizontalBorderItem1.Name = "ToggleTableCellsInsideHorizontalBorderItem1"
        ' 
        'ToggleTableCellsInsideVerticalBorderItem1
        ' 
        Me.ToggleTableCellsInsideVerticalBorderItem1.Id = 108
        Me.ToggleTableCellsInsideVerticalBorderItem1.Name = "ToggleTableCellsInsideVerticalBorderItem1"
        ' 
        'ToggleShowTableGridLinesItem1
        ' 
        Me.ToggleShowTableGridLinesItem1.Id = 109
        Me.ToggleShowTableGridLinesItem1.Name = "ToggleShowTableGridLinesItem1"
        ' 
        'ChangeTableBorderLineStyleItem1
        ' 
        Me.ChangeTableBorderLineStyleItem1.Edit = Me.RepositoryItemBorderLineStyle1
        Dim borderInfo1 As New DevExpress.XtraRichEdit.Model.BorderInfo()
        borderInfo1.Color = System.Drawing.Color.Black
        borderInfo1.Frame = False
        borderInfo1.Offset = 0
        borderInfo1.Shadow = False
        borderInfo1.Style = DevExpress.XtraRichEdit.Model.BorderLineStyle.Single
        borderInfo1.Width = 10
        Me.ChangeTableBorderLineStyleItem1.EditValue = borderInfo1
        Me.ChangeTableBorderLineStyleItem1.Id = 110
        Me.ChangeTableBorderLineStyleItem1.Name = "ChangeTableBorderLineStyleItem1"
        ' 
        'RepositoryItemBorderLineStyle1
        ' 
        Me.RepositoryItemBorderLineStyle1.AutoHeight = False
        Me.RepositoryItemBorderLineStyle1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemBorderLineStyle1.Control = Me.richEditControl
        Me.RepositoryItemBorderLineStyle1.Name = "RepositoryItemBorderLineStyle1"
        ' 
        'ChangeTableBorderLineWeightItem1
        ' 
        Me.ChangeTableBorderLineWeightItem1.Edit = Me.RepositoryItemBorderLineWeight1
        Me.ChangeTableBorderLineWeightItem1.EditValue = 20
        Me.ChangeTableBorderLineWeightItem1.Id = 111
        Me.ChangeTableBorderLineWeightItem1.Name = "ChangeTableBorderLineWeightItem1"
        ' 
        'RepositoryItemBorderLineWeight1
        ' 
        Me.RepositoryItemBorderLineWeight1.AutoHeight = False
        Me.RepositoryItemBorderLineWeight1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemBorderLineWeight1.Control = Me.richEditControl
        Me.RepositoryItemBorderLineWeight1.Name = "RepositoryItemBorderLineWeight1"
        ' 
        'ChangeTableBorderColorItem1
        ' 
        Me.ChangeTableBorderColorItem1.Id = 112
        Me.ChangeTableBorderColorItem1.Name = "ChangeTableBorderColorItem1"
        ' 
        'SelectTableElementsItem1
        ' 
        Me.SelectTableElementsItem1.Id = 113
        Me.SelectTableElementsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableCellItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableColumnItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableRowItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableItem1)})
        Me.SelectTableElementsItem1.Name = "SelectTableElementsItem1"
        ' 
        'SelectTableCellItem1
        ' 
        Me.SelectTableCellItem1.Id = 114
        Me.SelectTableCellItem1.Name = "SelectTableCellItem1"
        ' 
        'SelectTableColumnItem1
        ' 
        Me.SelectTableColumnItem1.Id = 115
        Me.SelectTableColumnItem1.Name = "SelectTableColumnItem1"
        ' 
        'SelectTableRowItem1
        ' 
        Me.SelectTableRowItem1.Id = 116
        Me.SelectTableRowItem1.Name = "SelectTableRowItem1"
        ' 
        'SelectTableItem1
        ' 
        Me.SelectTableItem1.Id = 117
        Me.SelectTableItem1.Name = "SelectTableItem1"
        ' 
        'ShowTablePropertiesFormItem1
        ' 
        Me.ShowTablePropertiesFormItem1.Id = 118
        Me.ShowTablePropertiesFormItem1.Name = "ShowTablePropertiesFormItem1"
        ' 
        'DeleteTableElementsItem1
        ' 
        Me.DeleteTableElementsItem1.Id = 119
        Me.DeleteTableElementsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ShowDeleteTableCellsFormItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteTableColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteTableRowsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteTableItem1)})
        Me.DeleteTableElementsItem1.Name = "DeleteTableElementsItem1"
        ' 
        'ShowDeleteTableCellsFormItem1
        ' 
        Me.ShowDeleteTableCellsFormItem1.Id = 120
        Me.ShowDeleteTableCellsFormItem1.Name = "ShowDeleteTableCellsFormItem1"
        ' 
        'DeleteTableColumnsItem1
        ' 
        Me.DeleteTableColumnsItem1.Id = 121
        Me.DeleteTableColumnsItem1.Name = "DeleteTableColumnsItem1"
        ' 
        'DeleteTableRowsItem1
        ' 
        Me.DeleteTableRowsItem1.Id = 122
        Me.DeleteTableRowsItem1.Name = "DeleteTableRowsItem1"
        ' 
        'DeleteTableItem1
        ' 
        Me.DeleteTableItem1.Id = 123
        Me.DeleteTableItem1.Name = "DeleteTableItem1"
        ' 
        'InsertTableRowAboveItem1
        ' 
        Me.InsertTableRowAboveItem1.Id = 124
        Me.InsertTableRowAboveItem1.Name = "InsertTableRowAboveItem1"
        ' 
        'InsertTableRowBelowItem1
        ' 
        Me.InsertTableRowBelowItem1.Id = 125
        Me.InsertTableRowBelowItem1.Name = "InsertTableRowBelowItem1"
        ' 
        'InsertTableColumnToLeftItem1
        ' 
        Me.InsertTableColumnToLeftItem1.Id = 126
        Me.InsertTableColumnToLeftItem1.Name = "InsertTableColumnToLeftItem1"
        ' 
        'InsertTableColumnToRightItem1
        ' 
        Me.InsertTableColumnToRightItem1.Id = 127
        Me.InsertTableColumnToRightItem1.Name = "InsertTableColumnToRightItem1"
        ' 
        'MergeTableCellsItem1
        ' 
        Me.MergeTableCellsItem1.Id = 128
        Me.MergeTableCellsItem1.Name = "MergeTableCellsItem1"
        ' 
        'ShowSplitTableCellsForm1
        ' 
        Me.ShowSplitTableCellsForm1.Id = 129
        Me.ShowSplitTableCellsForm1.Name = "ShowSplitTableCellsForm1"
        ' 
        'SplitTableItem1
        ' 
        Me.SplitTableItem1.Id = 130
        Me.SplitTableItem1.Name = "SplitTableItem1"
        ' 
        'ToggleTableAutoFitItem1
        ' 
        Me.ToggleTableAutoFitItem1.Id = 131
        Me.ToggleTableAutoFitItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableAutoFitContentsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableAutoFitWindowItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableFixedColumnWidthItem1)})
        Me.ToggleTableAutoFitItem1.Name = "ToggleTableAutoFitItem1"
        ' 
        'ToggleTableAutoFitContentsItem1
        ' 
        Me.ToggleTableAutoFitContentsItem1.Id = 132
        Me.ToggleTableAutoFitContentsItem1.Name = "ToggleTableAutoFitContentsItem1"
        ' 
        'ToggleTableAutoFitWindowItem1
        ' 
        Me.ToggleTableAutoFitWindowItem1.Id = 133
        Me.ToggleTableAutoFitWindowItem1.Name = "ToggleTableAutoFitWindowItem1"
        ' 
        'ToggleTableFixedColumnWidthItem1
        ' 
        Me.ToggleTableFixedColumnWidthItem1.Id = 134
        Me.ToggleTableFixedColumnWidthItem1.Name = "ToggleTableFixedColumnWidthItem1"
        ' 
        'ToggleTableCellsTopLeftAlignmentItem1
        ' 
        Me.ToggleTableCellsTopLeftAlignmentItem1.Id = 135
        Me.ToggleTableCellsTopLeftAlignmentItem1.Name = "ToggleTableCellsTopLeftAlignmentItem1"
        ' 
        'ToggleTableCellsMiddleLeftAlignmentItem1
        ' 
        Me.ToggleTableCellsMiddleLeftAlignmentItem1.Id = 136
        Me.ToggleTableCellsMiddleLeftAlignmentItem1.Name = "ToggleTableCellsMiddleLeftAlignmentItem1"
        ' 
        'ToggleTableCellsBottomLeftAlignmentItem1
        ' 
        Me.ToggleTableCellsBottomLeftAlignmentItem1.Id = 137
        Me.ToggleTableCellsBottomLeftAlignmentItem1.Name = "ToggleTableCellsBottomLeftAlignmentItem1"
        ' 
        'ToggleTableCellsTopCenterAlignmentItem1
        ' 
        Me.ToggleTableCellsTopCenterAlignmentItem1.Id = 138
        Me.ToggleTableCellsTopCenterAlignmentItem1.Name = "ToggleTableCellsTopCenterAlignmentItem1"
        ' 
        'ToggleTableCellsMiddleCenterAlignmentItem1
        ' 
        Me.ToggleTableCellsMiddleCenterAlignmentItem1.Id = 139
        Me.ToggleTableCellsMiddleCenterAlignmentItem1.Name = "ToggleTableCellsMiddleCenterAlignmentItem1"
        ' 
        'ToggleTableCellsBottomCenterAlignmentItem1
        ' 
        Me.ToggleTableCellsBottomCenterAlignmentItem1.Id = 140
        Me.ToggleTableCellsBottomCenterAlignmentItem1.Name = "ToggleTableCellsBottomCenterAlignmentItem1"
        ' 
        'ToggleTableCellsTopRightAlignmentItem1
        ' 
        Me.ToggleTableCellsTopRightAlignmentItem1.Id = 141
        Me.ToggleTableCellsTopRightAlignmentItem1.Name = "ToggleTableCellsTopRightAlignmentItem1"
        ' 
        'ToggleTableCellsMiddleRightAlignmentItem1
        ' 
        Me.ToggleTableCellsMiddleRightAlignmentItem1.Id = 142
        Me.ToggleTableCellsMiddleRightAlignmentItem1.Name = "ToggleTableCellsMiddleRightAlignmentItem1"
        ' 
        'ToggleTableCellsBottomRightAlignmentItem1
        ' 
        Me.ToggleTableCellsBottomRightAlignmentItem1.Id = 143
        Me.ToggleTableCellsBottomRightAlignmentItem1.Name = "ToggleTableCellsBottomRightAlignmentItem1"
        ' 
        'ShowTableOptionsFormItem1
        ' 
        Me.ShowTableOptionsFormItem1.Id = 144
        Me.ShowTableOptionsFormItem1.Name = "ShowTableOptionsFormItem1"
        ' 
        'GoToPageHeaderItem1
        ' 
        Me.GoToPageHeaderItem1.Id = 145
        Me.GoToPageHeaderItem1.Name = "GoToPageHeaderItem1"
        ' 
        'GoToPageFooterItem1
        ' 
        Me.GoToPageFooterItem1.Id = 146
        Me.GoToPageFooterItem1.Name = "GoToPageFooterItem1"
        ' 
        'GoToNextHeaderFooterItem1
        ' 
        Me.GoToNextHeaderFooterItem1.Id = 147
        Me.GoToNextHeaderFooterItem1.Name = "GoToNextHeaderFooterItem1"
        ' 
        'GoToPreviousHeaderFooterItem1
        ' 
        Me.GoToPreviousHeaderFooterItem1.Id = 148
        Me.GoToPreviousHeaderFooterItem1.Name = "GoToPreviousHeaderFooterItem1"
        ' 
        'ToggleLinkToPreviousItem1
        ' 
        Me.ToggleLinkToPreviousItem1.Id = 149
        Me.ToggleLinkToPreviousItem1.Name = "ToggleLinkToPreviousItem1"
        ' 
        'ToggleDifferentFirstPageItem1
        ' 
        Me.ToggleDifferentFirstPageItem1.Id = 150
        Me.ToggleDifferentFirstPageItem1.Name = "ToggleDifferentFirstPageItem1"
        ' 
        'ToggleDifferentOddAndEvenPagesItem1
        ' 
        Me.ToggleDifferentOddAndEvenPagesItem1.Id = 151
        Me.ToggleDifferentOddAndEvenPagesItem1.Name = "ToggleDifferentOddAndEvenPagesItem1"
        ' 
        'ClosePageHeaderFooterItem1
        ' 
        Me.ClosePageHeaderFooterItem1.Id = 152
        Me.ClosePageHeaderFooterItem1.Name = "ClosePageHeaderFooterItem1"
        ' 
        'SwitchToSimpleViewItem1
        ' 
        Me.SwitchToSimpleViewItem1.Id = 153
        Me.SwitchToSimpleViewItem1.Name = "SwitchToSimpleViewItem1"
        ' 
        'SwitchToDraftViewItem1
        ' 
        Me.SwitchToDraftViewItem1.Id = 154
        Me.SwitchToDraftViewItem1.Name = "SwitchToDraftViewItem1"
        ' 
        'SwitchToPrintLayoutViewItem1
        ' 
        Me.SwitchToPrintLayoutViewItem1.Id = 155
        Me.SwitchToPrintLayoutViewItem1.Name = "SwitchToPrintLayoutViewItem1"
        ' 
        'ToggleShowHorizontalRulerItem1
        ' 
        Me.ToggleShowHorizontalRulerItem1.Id = 156
        Me.ToggleShowHorizontalRulerItem1.Name = "ToggleShowHorizontalRulerItem1"
        ' 
        'ToggleShowVerticalRulerItem1
        ' 
        Me.ToggleShowVerticalRulerItem1.Id = 157
        Me.ToggleShowVerticalRulerItem1.Name = "ToggleShowVerticalRulerItem1"
        ' 
        'ZoomOutItem1
        ' 
        Me.ZoomOutItem1.Id = 158
        Me.ZoomOutItem1.Name = "ZoomOutItem1"
        ' 
        'ZoomInItem1
        ' 
        Me.ZoomInItem1.Id = 159
        Me.ZoomInItem1.Name = "ZoomInItem1"
        ' 
        'CheckSpellingItem1
        ' 
        Me.CheckSpellingItem1.ActAsDropDown = True
        Me.CheckSpellingItem1.Id = 160
        Me.CheckSpellingItem1.Name = "CheckSpellingItem1"
        ' 
        'ProtectDocumentItem1
        ' 
        Me.ProtectDocumentItem1.Id = 161
        Me.ProtectDocumentItem1.Name = "ProtectDocumentItem1"
        ' 
        'ChangeRangeEditingPermissionsItem1
        ' 
        Me.ChangeRangeEditingPermissionsItem1.Id = 162
        Me.ChangeRangeEditingPermissionsItem1.Name = "ChangeRangeEditingPermissionsItem1"
        ' 
        'UnprotectDocumentItem1
        ' 
        Me.UnprotectDocumentItem1.Id = 163
        Me.UnprotectDocumentItem1.Name = "UnprotectDocumentItem1"
        ' 
        'InsertMergeFieldItem1
        ' 
        Me.InsertMergeFieldItem1.Id = 164
        Me.InsertMergeFieldItem1.Name = "InsertMergeFieldItem1"
        ' 
        'ShowAllFieldCodesItem1
        ' 
        Me.ShowAllFieldCodesItem1.Id = 165
        Me.ShowAllFieldCodesItem1.Name = "ShowAllFieldCodesItem1"
        ' 
        'ShowAllFieldResultsItem1
        ' 
        Me.ShowAllFieldResultsItem1.Id = 166
        Me.ShowAllFieldResultsItem1.Name = "ShowAllFieldResultsItem1"
        ' 
        'ToggleViewMergedDataItem1
        ' 
        Me.ToggleViewMergedDataItem1.Id = 167
        Me.ToggleViewMergedDataItem1.Name = "ToggleViewMergedDataItem1"
        ' 
        'InsertTableOfContentsItem1
        ' 
        Me.InsertTableOfContentsItem1.Id = 168
        Me.InsertTableOfContentsItem1.Name = "InsertTableOfContentsItem1"
        ' 
        'UpdateTableOfContentsItem1
        ' 
        Me.UpdateTableOfContentsItem1.Id = 169
        Me.UpdateTableOfContentsItem1.Name = "UpdateTableOfContentsItem1"
        ' 
        'AddParagraphsToTableOfContentItem1
        ' 
        Me.AddParagraphsToTableOfContentItem1.Id = 170
        Me.AddParagraphsToTableOfContentItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem5), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem6), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem8), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem9), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem10)})
        Me.AddParagraphsToTableOfContentItem1.Name = "AddParagraphsToTableOfContentItem1"
        ' 
        'SetParagraphHeadingLevelItem1
        ' 
        Me.SetParagraphHeadingLevelItem1.Id = 171
        Me.SetParagraphHeadingLevelItem1.Name = "SetParagraphHeadingLevelItem1"
        Me.SetParagraphHeadingLevelItem1.OutlineLevel = 0
        ' 
        'SetParagraphHeadingLevelItem2
        ' 
        Me.SetParagraphHeadingLevelItem2.Id = 172
        Me.SetParagraphHeadingLevelItem2.Name = "SetParagraphHeadingLevelItem2"
        Me.SetParagraphHeadingLevelItem2.OutlineLevel = 1
        ' 
        'SetParagraphHeadingLevelItem3
        ' 
        Me.SetParagraphHeadingLevelItem3.Id = 173
        Me.SetParagraphHeadingLevelItem3.Name = "SetParagraphHeadingLevelItem3"
        Me.SetParagraphHeadingLevelItem3.OutlineLevel = 2
        ' 
        'SetParagraphHeadingLevelItem4
        ' 
        Me.SetParagraphHeadingLevelItem4.Id = 174
        Me.SetParagraphHeadingLevelItem4.Name = "SetParagraphHeadingLevelItem4"
        Me.SetParagraphHeadingLevelItem4.OutlineLevel = 3
        ' 
        'SetParagraphHeadingLevelItem5
        ' 
        Me.SetParagraphHeadingLevelItem5.Id = 175
        Me.SetParagraphHeadingLevelItem5.Name = "SetParagraphHeadingLevelItem5"
        Me.SetParagraphHeadingLevelItem5.OutlineLevel = 4
        ' 
        'SetParagraphHeadingLevelItem6
        ' 
        Me.SetParagraphHeadingLevelItem6.Id = 176
        Me.SetParagraphHeadingLevelItem6.Name = "SetParagraphHeadingLevelItem6"
        Me.SetParagraphHeadingLevelItem6.OutlineLevel = 5
        ' 
        'SetParagraphHeadingLevelItem7
        ' 
        Me.SetParagraphHeadingLevelItem7.Id = 177
        Me.SetParagraphHeadingLevelItem7.Name = "SetParagraphHeadingLevelItem7"
        Me.SetParagraphHeadingLevelItem7.OutlineLevel = 6
        ' 
        'SetParagraphHeadingLevelItem8
        ' 
        Me.SetParagraphHeadingLevelItem8.Id = 178
        Me.SetParagraphHeadingLevelItem8.Name = "SetParagraphHeadingLevelItem8"
        Me.SetParagraphHeadingLevelItem8.OutlineLevel = 7
        ' 
        'SetParagraphHeadingLevelItem9
        ' 
        Me.SetParagraphHeadingLevelItem9.Id = 179
        Me.SetParagraphHeadingLevelItem9.Name = "SetParagraphHeadingLevelItem9"
        Me.SetParagraphHeadingLevelItem9.OutlineLevel = 8
        ' 
        'SetParagraphHeadingLevelItem10
        ' 
        Me.SetParagraphHeadingLevelItem10.Id = 180
        Me.SetParagraphHeadingLevelItem10.Name = "SetParagraphHeadingLevelItem10"
        Me.SetParagraphHeadingLevelItem10.OutlineLevel = 9
        ' 
        'InsertCaptionPlaceholderItem1
        ' 
        Me.InsertCaptionPlaceholderItem1.Id = 181
        Me.InsertCaptionPlaceholderItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertFiguresCaptionItems1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTablesCaptionItems1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertEquationsCaptionItems1)})
        Me.InsertCaptionPlaceholderItem1.Name = "InsertCaptionPlaceholderItem1"
        ' 
        'InsertFiguresCaptionItems1
        ' 
        Me.InsertFiguresCaptionItems1.Id = 182
        Me.InsertFiguresCaptionItems1.Name = "InsertFiguresCaptionItems1"
        ' 
        'InsertTablesCaptionItems1
        ' 
        Me.InsertTablesCaptionItems1.Id = 183
        Me.InsertTablesCaptionItems1.Name = "InsertTablesCaptionItems1"
        ' 
        'InsertEquationsCaptionItems1
        ' 
        Me.InsertEquationsCaptionItems1.Id = 184
        Me.InsertEquationsCaptionItems1.Name = "InsertEquationsCaptionItems1"
        ' 
        'InsertTableOfFiguresPlaceholderItem1
        ' 
        Me.InsertTableOfFiguresPlaceholderItem1.Id = 185
        Me.InsertTableOfFiguresPlaceholderItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTableOfFiguresItems1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTableOfTablesItems1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTableOfEquationsItems1)})
        Me.InsertTableOfFiguresPlaceholderItem1.Name = "InsertTableOfFiguresPlaceholderItem1"
        ' 
        'InsertTableOfFiguresItems1
        ' 
        Me.InsertTableOfFiguresItems1.Id = 186
        Me.InsertTableOfFiguresItems1.Name = "InsertTableOfFiguresItems1"
        ' 
        'InsertTableOfTablesItems1
        ' 
        Me.InsertTableOfTablesItems1.Id = 187
        Me.InsertTableOfTablesItems1.Name = "InsertTableOfTablesItems1"
        ' 
        'InsertTableOfEquationsItems1
        ' 
        Me.InsertTableOfEquationsItems1.Id = 188
        Me.InsertTableOfEquationsItems1.Name = "InsertTableOfEquationsItems1"
        ' 
        'ChangeSectionPageMarginsItem1
        ' 
        Me.ChangeSectionPageMarginsItem1.Id = 189
        Me.ChangeSectionPageMarginsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetNormalSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetNarrowSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetModerateSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetWideSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowPageMarginsSetupFormItem1)})
        Me.ChangeSectionPageMarginsItem1.Name = "ChangeSectionPageMarginsItem1"
        ' 
        'SetNormalSectionPageMarginsItem1
        ' 
        Me.SetNormalSectionPageMarginsItem1.Id = 190
        Me.SetNormalSectionPageMarginsItem1.Name = "SetNormalSectionPageMarginsItem1"
        ' 
        'SetNarrowSectionPageMarginsItem1
        ' 
        Me.SetNarrowSectionPageMarginsItem1.Id = 191
        Me.SetNarrowSectionPageMarginsItem1.Name = "SetNarrowSectionPageMarginsItem1"
        ' 
        'SetModerateSectionPageMarginsItem1
        ' 
        Me.SetModerateSectionPageMarginsItem1.Id = 192
        Me.SetModerateSectionPageMarginsItem1.Name = "SetModerateSectionPageMarginsItem1"
        ' 
        'SetWideSectionPageMarginsItem1
        ' 
        Me.SetWideSectionPageMarginsItem1.Id = 193
        Me.SetWideSectionPageMarginsItem1.Name = "SetWideSectionPageMarginsItem1"
        ' 
        'ShowPageMarginsSetupFormItem1
        ' 
        Me.ShowPageMarginsSetupFormItem1.Id = 194
        Me.ShowPageMarginsSetupFormItem1.Name = "ShowPageMarginsSetupFormItem1"
        ' 
        'ChangeSectionPageOrientationItem1
        ' 
        Me.ChangeSectionPageOrientationItem1.Id = 195
        Me.ChangeSectionPageOrientationItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetPortraitPageOrientationItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetLandscapePageOrientationItem1)})
        Me.ChangeSectionPageOrientationItem1.Name = "ChangeSectionPageOrientationItem1"
        ' 
        'SetPortraitPageOrientationItem1
        ' 
        Me.SetPortraitPageOrientationItem1.Id = 196
        Me.SetPortraitPageOrientationItem1.Name = "SetPortraitPageOrientationItem1"
        ' 
        'SetLandscapePageOrientationItem1
        ' 
        Me.SetLandscapePageOrientationItem1.Id = 197
        Me.SetLandscapePageOrientationItem1.Name = "SetLandscapePageOrientationItem1"
        ' 
        'ChangeSectionPaperKindItem1
        ' 
        Me.ChangeSectionPaperKindItem1.Id = 198
        Me.ChangeSectionPaperKindItem1.Name = "ChangeSectionPaperKindItem1"
        ' 
        'ChangeSectionColumnsItem1
        ' 
        Me.ChangeSectionColumnsItem1.Id = 199
        Me.ChangeSectionColumnsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionOneColumnItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionTwoColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionThreeColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowColumnsSetupFormItem1)})
        Me.ChangeSectionColumnsItem1.Name = "ChangeSectionColumnsItem1"
        ' 
        'SetSectionOneColumnItem1
        ' 
        Me.SetSectionOneColumnItem1.Id = 200
        Me.SetSectionOneColumnItem1.Name = "SetSectionOneColumnItem1"
        ' 
        'SetSectionTwoColumnsItem1
        ' 
        Me.SetSectionTwoColumnsItem1.Id = 201
        Me.SetSectionTwoColumnsItem1.Name = "SetSectionTwoColumnsItem1"
        ' 
        'SetSectionThreeColumnsItem1
        ' 
        Me.SetSectionThreeColumnsItem1.Id = 202
        Me.SetSectionThreeColumnsItem1.Name = "SetSectionThreeColumnsItem1"
        ' 
        'ShowColumnsSetupFormItem1
        ' 
        Me.ShowColumnsSetupFormItem1.Id = 203
        Me.ShowColumnsSetupFormItem1.Name = "ShowColumnsSetupFormItem1"
        ' 
        'InsertBreakItem1
        ' 
        Me.InsertBreakItem1.Id = 204
        Me.InsertBreakItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertPageBreakItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertColumnBreakItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertSectionBreakNextPageItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertSectionBreakEvenPageItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertSectionBreakOddPageItem1)})
        Me.InsertBreakItem1.Name = "InsertBreakItem1"
        ' 
        'InsertPageBreakItem1
        ' 
        Me.InsertPageBreakItem1.Id = 205
        Me.InsertPageBreakItem1.Name = "InsertPageBreakItem1"
        ' 
        'InsertColumnBreakItem1
        ' 
        Me.InsertColumnBreakItem1.Id = 206
        Me.InsertColumnBreakItem1.Name = "InsertColumnBreakItem1"
        ' 
        'InsertSectionBreakNextPageItem1
        ' 
        Me.InsertSectionBreakNextPageItem1.Id = 207
        Me.InsertSectionBreakNextPageItem1.Name = "InsertSectionBreakNextPageItem1"
        ' 
        'InsertSectionBreakEvenPageItem1
        ' 
        Me.InsertSectionBreakEvenPageItem1.Id = 208
        Me.InsertSectionBreakEvenPageItem1.Name = "InsertSectionBreakEvenPageItem1"
        ' 
        'InsertSectionBreakOddPageItem1
        ' 
        Me.InsertSectionBreakOddPageItem1.Id = 209
        Me.InsertSectionBreakOddPageItem1.Name = "InsertSectionBreakOddPageItem1"
        ' 
        'ChangeSectionLineNumberingItem1
        ' 
        Me.ChangeSectionLineNumberingItem1.Id = 210
        Me.ChangeSectionLineNumberingItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingNoneItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingContinuousItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingRestartNewPageItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingRestartNewSectionItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphSuppressLineNumbersItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineNumberingFormItem1)})
        Me.ChangeSectionLineNumberingItem1.Name = "ChangeSectionLineNumberingItem1"
        ' 
        'SetSectionLineNumberingNoneItem1
        ' 
        Me.SetSectionLineNumberingNoneItem1.Id = 211
        Me.SetSectionLineNumberingNoneItem1.Name = "SetSectionLineNumberingNoneItem1"
        ' 
        'SetSectionLineNumberingContinuousItem1
        ' 
        Me.SetSectionLineNumberingContinuousItem1.Id = 212
        Me.SetSectionLineNumberingContinuousItem1.Name = "SetSectionLineNumberingContinuousItem1"
        ' 
        'SetSectionLineNumberingRestartNewPageItem1
        ' 
        Me.SetSectionLineNumberingRestartNewPageItem1.Id = 213
        Me.SetSectionLineNumberingRestartNewPageItem1.Name = "SetSectionLineNumberingRestartNewPageItem1"
        ' 
        'SetSectionLineNumberingRestartNewSectionItem1
        ' 
        Me.SetSectionLineNumberingRestartNewSectionItem1.Id = 214
        Me.SetSectionLineNumberingRestartNewSectionItem1.Name = "SetSectionLineNumberingRestartNewSectionItem1"
        ' 
        'ToggleParagraphSuppressLineNumbersItem1
        ' 
        Me.ToggleParagraphSuppressLineNumbersItem1.Id = 215
        Me.ToggleParagraphSuppressLineNumbersItem1.Name = "ToggleParagraphSuppressLineNumbersItem1"
        ' 
        'ShowLineNumberingFormItem1
        ' 
        Me.ShowLineNumberingFormItem1.Id = 216
        Me.ShowLineNumberingFormItem1.Name = "ShowLineNumberingFormItem1"
        ' 
        'ChangePageColorItem1
        ' 
        Me.ChangePageColorItem1.Id = 217
        Me.ChangePageColorItem1.Name = "ChangePageColorItem1"
        ' 
        'InsertTableItem1
        ' 
        Me.InsertTableItem1.Id = 218
        Me.InsertTableItem1.Name = "InsertTableItem1"
        ' 
        'InsertPictureItem1
        ' 
        Me.InsertPictureItem1.Id = 219
        Me.InsertPictureItem1.Name = "InsertPictureItem1"
        ' 
        'InsertFloatingPictureItem1
        ' 
        Me.InsertFloatingPictureItem1.Id = 220
        Me.InsertFloatingPictureItem1.Name = "InsertFloatingPictureItem1"
        ' 
        'InsertBookmarkItem1
        ' 
        Me.InsertBookmarkItem1.Id = 221
        Me.InsertBookmarkItem1.Name = "InsertBookmarkItem1"
        ' 
        'InsertHyperlinkItem1
        ' 
        Me.InsertHyperlinkItem1.Id = 222
        Me.InsertHyperlinkItem1.Name = "InsertHyperlinkItem1"
        ' 
        'EditPageHeaderItem1
        ' 
        Me.EditPageHeaderItem1.Id = 223
        Me.EditPageHeaderItem1.Name = "EditPageHeaderItem1"
        ' 
        'EditPageFooterItem1
        ' 
        Me.EditPageFooterItem1.Id = 224
        Me.EditPageFooterItem1.Name = "EditPageFooterItem1"
        ' 
        'InsertPageNumberItem1
        ' 
        Me.InsertPageNumberItem1.Id = 225
        Me.InsertPageNumberItem1.Name = "InsertPageNumberItem1"
        ' 
        'InsertPageCountItem1
        ' 
        Me.InsertPageCountItem1.Id = 226
        Me.InsertPageCountItem1.Name = "InsertPageCountItem1"
        ' 
        'InsertTextBoxItem1
        ' 
        Me.InsertTextBoxItem1.Id = 227
        Me.InsertTextBoxItem1.Name = "InsertTextBoxItem1"
        ' 
        'InsertSymbolItem1
        ' 
        Me.InsertSymbolItem1.Id = 228
        Me.InsertSymbolItem1.Name = "InsertSymbolItem1"
        ' 
        'PasteItem1
        ' 
        Me.PasteItem1.Id = 229
        Me.PasteItem1.Name = "PasteItem1"
        Dim superToolTip9 As New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem47 As New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem35 As New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem9 As New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem48 As New DevExpress.Utils.ToolTipTitleItem()
        toolTipTitleItem47.Text = "Paste (Ctrl+V)"
        toolTipItem35.LeftIndent = 6
        toolTipItem35.Text = "Paste the contents of the Clipboard."
        toolTipTitleItem48.LeftIndent = 6
        toolTipTitleItem48.Text = "In Dictation Mode say ""Paste that"""
        superToolTip9.Items.Add(toolTipTitleItem47)
        superToolTip9.Items.Add(toolTipItem35)
        superToolTip9.Items.Add(toolTipSeparatorItem9)
        superToolTip9.Items.Add(toolTipTitleItem48)
        Me.PasteItem1.SuperTip = superToolTip9
        ' 
        'CutItem1
        ' 
        Me.CutItem1.Id = 230
        Me.CutItem1.Name = "CutItem1"
        Dim superToolTip10 As New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem49 As New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem36 As New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem10 As New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem50 As New DevExpress.Utils.ToolTipTitleItem()
        toolTipTitleItem49.Text = "Cut (Ctrl+X)"
        toolTipItem36.LeftIndent = 6
        toolTipItem36.Text = "Cut the selection from the document and put it on the Clipboard."
        toolTipTitleItem50.LeftIndent = 6
        toolTipTitleItem50.Text = "In Dictation Mode say ""Cut that"""
        superToolTip10.Items.Add(toolTipTitleItem49)
        superToolTip10.Items.Add(toolTipItem36)
        superToolTip10.Items.Add(toolTipSeparatorItem10)
        superToolTip10.Items.Add(toolTipTitleItem50)
        Me.CutItem1.SuperTip = superToolTip10
        ' 
        'CopyItem1
        ' 
        Me.CopyItem1.Id = 231
        Me.CopyItem1.Name = "CopyItem1"
        Dim superToolTip11 As New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem51 As New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem37 As New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem11 As New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem52 As New DevExpress.Utils.ToolTipTitleItem()
        toolTipTitleItem51.Text = "Copy (Ctrl+C)"
        toolTipItem37.LeftIndent = 6
        toolTipItem37.Text = "Copy the selection and put it on the Clipboard."
        toolTipTitleItem52.LeftIndent = 6
        toolTipTitleItem52.Text = "In Dictation Mode say ""Copy that"""
        superToolTip11.Items.Add(toolTipTitleItem51)
        superToolTip11.Items.Add(toolTipItem37)
        superToolTip11.Items.Add(toolTipSeparatorItem11)
        superToolTip11.Items.Add(toolTipTitleItem52)
        Me.CopyItem1.SuperTip = superToolTip11
        ' 
        'PasteSpecialItem1
        ' 
        Me.PasteSpecialItem1.Id = 232
        Me.PasteSpecialItem1.Name = "PasteSpecialItem1"
        ' 
        'BarButtonGroup1
        ' 
        Me.BarButtonGroup1.Id = 62
        Me.BarButtonGroup1.ItemLinks.Add(Me.ChangeFontNameItem1)
        Me.BarButtonGroup1.ItemLinks.Add(Me.ChangeFontSizeItem1)
        Me.BarButtonGroup1.ItemLinks.Add(Me.FontSizeIncreaseItem1)
        Me.BarButtonGroup1.ItemLinks.Add(Me.FontSizeDecreaseItem1)
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        Me.BarButtonGroup1.Tag = "{97BBE334-159B-44d9-A168-0411957565E8}"
        ' 
        'ChangeFontNameItem1
        ' 
        Me.ChangeFontNameItem1.Edit = Me.RepositoryItemFontEdit1
        Me.ChangeFontNameItem1.Id = 233
        Me.ChangeFontNameItem1.Name = "ChangeFontNameItem1"
        ' 
        'RepositoryItemFontEdit1
        ' 
        Me.RepositoryItemFontEdit1.AutoHeight = False
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFontEdit1.DropDownRows = 20
        Me.RepositoryItemFontEdit1.Name = "RepositoryItemFontEdit1"
        ' 
        'ChangeFontSizeItem1
        ' 
        Me.ChangeFontSizeItem1.Edit = Me.RepositoryItemRichEditFontSizeEdit1
        Me.ChangeFontSizeItem1.Id = 234
        Me.ChangeFontSizeItem1.Name = "ChangeFontSizeItem1"
        ' 
        'RepositoryItemRichEditFontSizeEdit1
        ' 
        Me.RepositoryItemRichEditFontSizeEdit1.AutoHeight = False
        Me.RepositoryItemRichEditFontSizeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemRichEditFontSizeEdit1.Control = Me.richEditControl
        Me.RepositoryItemRichEditFontSizeEdit1.DropDownRows = 10
        Me.RepositoryItemRichEditFontSizeEdit1.Name = "RepositoryItemRichEditFontSizeEdit1"
        ' 
        'FontSizeIncreaseItem1
        ' 
        Me.FontSizeIncreaseItem1.Id = 235
        Me.FontSizeIncreaseItem1.Name = "FontSizeIncreaseItem1"
        Dim superToolTip12 As New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem53 As New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem38 As New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem12 As New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem54 As New DevExpress.Utils.ToolTipTitleItem()
        toolTipTitleItem53.Text = "Grow Font (Ctrl+Shift+.)"
        toolTipItem38.LeftIndent = 6
        toolTipItem38.Text = "Increase the font size."
        toolTipTitleItem54.LeftIndent = 6
        toolTipTitleItem54.Text = "In Dictation Mode say ""Grow font that"""
        superToolTip12.Items.Add(toolTipTitleItem53)
        superToolTip12.Items.Add(toolTipItem38)
        superToolTip12.Items.Add(toolTipSeparatorItem12)
        superToolTip12.Items.Add(toolTipTitleItem54)
        Me.FontSizeIncreaseItem1.SuperTip = superToolTip12
        ' 
        'FontSizeDecreaseItem1
        ' 
        Me.FontSizeDecreaseItem1.Id = 236
        Me.FontSizeDecreaseItem1.Name = "FontSizeDecreaseItem1"
        Dim superToolTip13 As New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem55 As New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem39 As New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem13 As New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem56 As New DevExpress.Utils.ToolTipTitleItem()
        toolTipTitleItem55.Text = "Shrink Font (Ctrl+Shift+,)"
        toolTipItem39.LeftIndent = 6
        toolTipItem39.Text = "Decrease the font size."
        toolTipTitleItem56.LeftIndent = 6
        toolTipTitleItem56.Text = "In Dictation Mode say ""Shrink font that"""
        superToolTip13.Items.Add(toolTipTitleItem55)
        superToolTip13.Items.Add(toolTipItem39)
        superToolTip13.Items.Add(toolTipSeparatorItem13)
        superToolTip13.Items.Add(toolTipTitleItem56)
        Me.FontSizeDecreaseItem1.SuperTip = superToolTip13
        ' 
        'BarButtonGroup2
        ' 
        Me.BarButtonGroup2.Id = 63
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontBoldItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontItalicItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontUnderlineItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontStrikeoutItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontSuperscriptItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontSubscriptItem1)
        Me.BarButtonGroup2.Name = "BarButtonGroup2"
        Me.BarButtonGroup2.Tag = "{433DA7F0-03E2-4650-9DB5-66DD92D16E39}"
        ' 
        'ToggleFontBoldItem1
        ' 
        Me.ToggleFontBoldItem1.Id = 237
        Me.ToggleFontBoldItem1.Name = "ToggleFontBoldItem1"
        Dim superToolTip14 As New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem57 As New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem40 As New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem14 As New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem58 As New DevExpress.Utils.ToolTipTitleItem()
        toolTipTitleItem57.Text = "Bold (Ctrl+B)"
        toolTipItem40.LeftIndent = 6
        toolTipItem40.Text = "Make the selected text bold."
        toolTipTitleItem58.LeftIndent = 6
        toolTipTitleItem58.Text = "In Dictation Mode say ""Bold that"""
        superToolTip14.Items.Add(toolTipTitleItem57)
        superToolTip14.Items.Add(toolTipItem40)
        superToolTip14.Items.Add(toolTipSeparatorItem14)
        superToolTip14.Items.Add(toolTipTitleItem58)
        Me.ToggleFontBoldItem1.SuperTip = superToolTip14
        ' 
        'ToggleFontItalicItem1
        ' 
        Me.ToggleFontItalicItem1.Id = 238
        Me.ToggleFontItalicItem1.Name = "ToggleFontItalicItem1"
        Dim superToolTip15 As New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem59 As New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem41 As New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem15 As New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem60 As New DevExpress.Utils.ToolTipTitleItem()
        toolTipTitleItem59.Text = "Italic (Ctrl+I)"
        toolTipItem41.LeftIndent = 6
        toolTipItem41.Text = "Italicize the selected text."
        toolTipTitleItem60.LeftIndent = 6
        toolTipTitleItem60.Text = "In Dictation Mode say ""Italicize that"""
        superToolTip15.Items.Add(toolTipTitleItem59)
        superToolTip15.Items.Add(toolTipItem41)
        superToolTip15.Items.Add(toolTipSeparatorItem15)
        superToolTip15.Items.Add(toolTipTitleItem60)
        Me.ToggleFontItalicItem1.SuperTip = superToolTip15
        ' 
        'ToggleFontUnderlineItem1
        ' 
        Me.ToggleFontUnderlineItem1.Id = 239
        Me.ToggleFontUnderlineItem1.Name = "ToggleFontUnderlineItem1"
    End Sub


End Class
