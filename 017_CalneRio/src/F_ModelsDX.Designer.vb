<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_ModelsDX
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcModel As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbModelDx As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernUnter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlModel As DevExpress.XtraTreeList.TreeList
    Friend WithEvents tlcChkStandard As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents riceChkStandard As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tlcChkGlobal As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents riceChkGlobal As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tlcModelName As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tlcViewlName As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tlcSellName As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tlcKU_UID As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents riteKU_UID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents bbiKU_UID_Default As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKU_UID_Null As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKU_UID As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgKU_UID As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents tlcChkSubLevel As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents riceSubLevel As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tlcACL As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ID_ACL As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents bbiRename As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlcChkBaumModell As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents riceIST_HAB As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
End Class
