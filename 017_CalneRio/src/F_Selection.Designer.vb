<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Selection
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgCursor As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents lcFeldauswahl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbeFeldauswahl As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cbeOperator As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents teWert As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lcOperator As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcCriteria As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lbcCriteria As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents gbFields As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcWert As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bbiGoFirst As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOneLeft As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOneRight As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGoLast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMoveUp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMoveDown As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgPos_Clear As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgModelle As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDeleteLine As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAbfrage As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiModel_Selektion As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAbfrageAnzeigen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbfragePrufen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgEdit As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiOder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiEinfugen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUberschreiben As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonMiniToolbar1 As DevExpress.XtraBars.Ribbon.RibbonMiniToolbar
    Friend WithEvents sbFields As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbValue As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bbiBracketLeft As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBracketRight As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcAll As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

End Class
