' Declares the controls of a DevExpress ribbon form for maintaining a user record. The fields
' cover tab pages for general user data, rights and a telephony (TAPI) line, ribbon button items
' for editing, saving, cancelling, rights assignment, logo handling and closing, and the custom
' uc-prefixed editors that hold field values. Every field is declared Friend WithEvents, so
' handlers in the class can bind to them with Handles clauses.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraScheduler
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.Utils
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_BenutzerN
    Inherits Global.DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Private components As IContainer
    Friend WithEvents rcBenutzer As RibbonControl
    Friend WithEvents rpMainMenu As RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As RibbonStatusBar
    Friend WithEvents xtcBenutzer As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpBenutzer As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpRechte As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new instance to one detaches its
    ''' Handles-bound handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents bbiBearbeiten As BarButtonItem
    Friend WithEvents bbiSpeichern As BarButtonItem
    Friend WithEvents bbiAbbrechen As BarButtonItem
    Friend WithEvents xtpTAPI As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcTAPI As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcLeitungRegistrierenStartApp As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccLeitungRegistrierenStartApp As ucCheckbox
    Friend WithEvents uchLeitung As ucHelp
    Friend WithEvents ucnAmtsVorwahl As ucNumber
    Friend WithEvents sbLeitungRegistrieren As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcBenutzer As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchAnsprechPartner As ucHelp
    Friend WithEvents uchLanguage As ucHelp
    ''' <summary>
    ''' RadioGroup is a stock DevExpress editor, unlike the custom ucCheckbox, ucDate, ucHelp,
    ''' ucText and ucNumber controls around it.
    ''' </summary>
    Friend WithEvents rgAktDeakt As RadioGroup
    ''' <summary>
    ''' The order in which fields are declared has no effect on the controls' layout or tab order,
    ''' so ucdBis standing before ucdVon is harmless.
    ''' </summary>
    Friend WithEvents ucdBis As ucDate
    Friend WithEvents ucdVon As ucDate
    Friend WithEvents uchVertreter As ucHelp
    Friend WithEvents uctLang As ucText
    Friend WithEvents uctKurz As ucText
    ''' <summary>
    ''' sbCollapseRight and sbExpandRight pair with sbCollapse and sbExpand under gcTv, giving each
    ''' group its own expand and collapse buttons.
    ''' </summary>
    Friend WithEvents gcModule As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbCollapseRight As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbExpandRight As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents R As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents W As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ID As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents OLD As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents sbAlleSchreiben As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAlleLesen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcTv As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbCollapse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbExpand As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colName As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents bbiRechteZuordnung As BarButtonItem
    Friend WithEvents bbiClose As BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' GroupControl resolves through the DevExpress.XtraEditors import, so gcLb has the same type
    ''' as the fully qualified gcTAPI, gcBenutzer, gcModule and gcTv.
    ''' </summary>
    Friend WithEvents gcLb As GroupControl
    Friend WithEvents uccAutomatisch_JALVEVIA As ucCheckbox
    Friend WithEvents peLogo As DevExpress.XtraEditors.PictureEdit
    ''' <summary>
    ''' bbiLogoAdd and bbiLogoDel sit beside the PictureEdit peLogo declared just above.
    ''' </summary>
    Friend WithEvents bbiLogoAdd As BarButtonItem
    Friend WithEvents bbiLogoDel As BarButtonItem

End Class
