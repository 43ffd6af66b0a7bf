<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Alert
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents grcoMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrText As ObraBex.ucRTF
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uccModulklick As ObraBex.ucCheckbox
    Friend WithEvents uccGlobal As ObraBex.ucCheckbox
    Friend WithEvents uccFokusklick As ObraBex.ucCheckbox
    Friend WithEvents grAktion As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grImage As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccInfo As ObraBex.ucCheckbox
    Friend WithEvents peInfo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uccSicher As ObraBex.ucCheckbox
    Friend WithEvents peSicher As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uccFehler As ObraBex.ucCheckbox
    Friend WithEvents peFehler As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents grAlert As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccBenutzer As ObraBex.ucCheckbox
    Friend WithEvents uccACL As ObraBex.ucCheckbox
    Friend WithEvents uctACL As ObraBex.ucText
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents gcFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdDatumBis As ObraBex.ucDate
    Friend WithEvents ucdDatumVon As ObraBex.ucDate
    Friend WithEvents gcArchive As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
End Class
