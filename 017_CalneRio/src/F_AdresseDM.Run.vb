' Opens the detail window for one address record. Run stores the passed id, category and read-only
' flag in form fields and loads localized control texts from the CONTROLS and STRINGS tables. It
' then builds one user control per tab over its data table, restores the saved layout, sets ribbon
' captions and sets each tab's visibility from user rights. wvAdr_QueryControl later hands each
' widget-view document the control Run built for it, so Run must run before the view asks for
' content.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Outlook
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Newtonsoft.Json
Imports System.Collections.ObjectModel
Imports System.IO.Compression
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports LanviVo
Imports MidetorCommGL
Imports CalbeTra
Imports CalbeTra.ListofValueCore
Imports DorlaVex
Imports MidetorDxCore
Imports LanreTo
Imports ObneZoDatabase
Imports ObneZoDatapool
Imports MidetorNGgcLogistikJALVEVIA
Imports ObneZoServices
Imports ObneZoStatistic

Partial Public Class F_AdresseDM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' als Collection weil mit LoadFormStrings als colString  übergeben werden kann 
    Private ColString2 As Collection = MidetorLocCore.C_Loc.LoadColString(2, "27,314, 315, 316, 358, 602, 603, 612, 4154, 4155, 4156, 4157" _
                                & ",6,165,324,325,328,329,330,366,616,617,618,619,922,923,924,925,611,2930,2931,3177" _
                                & ",23,317,318,319,320,321,322,323,339,4403,4404", "")
    ''' <summary>
    ''' Holds the address id given to Run; it stays 0 only until Run overwrites it, and it feeds the
    ''' caption lookup in Run.
    ''' </summary>
    Private IdAdr As Integer = 0 ' Init, DB-ForeignKey kann eigentlich nie 0 sein

    ''' <summary>
    ''' Ribbon page groups come from the designer, so their caption buttons can only be hidden after
    ''' InitializeComponent has created them.
    ''' </summary>
    Public Sub New()
        ' FormStart
        InitializeComponent()
        rpgSpecialAktionen.CaptionButtonVisible = DefaultBoolean.False
        rpgInternet.CaptionButtonVisible = DefaultBoolean.False
        rpgExport.CaptionButtonVisible = DefaultBoolean.False
    End Sub
    ''' <summary>
    ''' pIdAdrByRef is declared ByRef but only read here. The form opens modeless through Show, so
    ''' Run returns at once and always yields False.
    ''' </summary>
    Public Function Run(ByRef pIdAdrByRef As Integer, pReadOnly As Boolean, pTyp As String) As Boolean
        ' Von der Liste wird die ID der Adresse übergeben
        ' Nach einer Suche wird die ID des ersten Treffers übergeben
        ' Nicht gefunden Treffer ist eine nicht gültige Kontaktnummer = IdAdr
        IdAdr = pIdAdrByRef
        ' Category and read-only flag are kept in form fields so the other parts of the form can
        ' read them.
        Adr_Categorie = pTyp
        bolReadOnly = pReadOnly

        Dim strS As String
        ' KURZ takes the first non-null of four texts: custom short text in the current language,
        ' then custom text, then fixed text, then German fixed text. The language code is spliced
        ' into the column names, so "FR" reads STRING_CUST_KURZ_FR first. The filter keeps rows
        ' for F_Adresse and every control whose form name starts with ucAdr.
        strS = "SELECT CONTROLS.CONTROL,CONTROLS.FORM_NAME" _
            & ",ISNULL(ISNULL(ISNULL(CAST(STRING_CUST_KURZ_" & MidetorLocCore.C_Loc.Language & " AS nvarchar(200))" _
            & ",CAST(STRING_CUST_" & MidetorLocCore.C_Loc.Language & " AS nvarchar(200)))" _
            & ",CAST(STRING_FIX_" & MidetorLocCore.C_Loc.Language & " AS nvarchar(200))),STRING_FIX_DE) AS KURZ" _
            & " FROM CONTROLS " _
            & " INNER JOIN STRINGS ON STRINGS.ID = CONTROLS.ID_STRINGS " _
            & " WHERE CONTROLS.FORM_NAME = 'F_Adresse' OR CONTROLS.FORM_NAME LIKE 'ucAdr%' "
        ' Each row carries CONTROL, FORM_NAME and KURZ, the same form/control pairing that the
        ' GetCaption calls below pass.
        dtS = C_Data.Table(strS)

        ' Each tab control wraps its own data table as a vertical grid, card view or data grid.
        ' They are all built here, before the layout load and Show, so wvAdr_QueryControl always
        ' has an instance to return.
        objAdr1 = New ucAdrVerticalGrid(dt1)
        objAnspr = New ucAdrCardView(dtAnspr)
        objZuadr = New ucAdrCardView(dtZuadr)
        objBank = New ucAdrCardView(dtBank)
        objKategorie = New ucAdrDataGrid(dtKategorie)
        objWB = New ucAdrVerticalGrid(dtWB)
        objZert = New ucAdrVerticalGrid(dtZert)
        objBeitrag = New ucAdrVerticalGrid(dtBeitrag)
        objGebuhren = New ucAdrVerticalGrid(dtGebuhren)
        objJournal = New ucAdrVerticalGrid(dtJournal)
        objDokumente = New ucAdrDataGrid(dtDokumente)
        objBelege = New ucAdrVerticalGrid(dtBelege)
        objGemarkung = New ucAdrCardView(dtGemarkung)
        objQuasator = New ucAdrCardView(dtQuasator)
        objLohn = New ucAdrVerticalGrid(dtLohn)
        objLager = New ucAdrVerticalGrid(dtLager)
        objFHPmail = New ucAdrVerticalGrid(dtFHPmail)
        objFoerderung = New ucAdrVerticalGrid(dtFoerderung)

        ' Restores the stored widget-view arrangement and the form's position, keyed by this
        ' form's name.
        C_Position.LoadWidgetView(Me.Name, wvAdr)
        C_Position.LoadFormDX(Me)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        ' Caption depends on both the address id and the category passed to Run.
        Text = C_Adr.getFormCaption(IdAdr, Adr_Categorie)

        ' These ribbon items take their texts from the ucAdrTab, ucAdrTabJournal and
        ' ucAdrTabFoerderung entries rather than from this form's own strings.
        bbiAclBerichtInfoKopf.Caption = GetCaption("ucAdrTab", "bbiAclBerichtInfoKopf")
        bbiAclBerichtInfo.Caption = GetCaption("ucAdrTab", "bbiAclBerichtInfo")
        bbiAclBerichtInfoFuss.Caption = GetCaption("ucAdrTab", "bbiAclBerichtInfoFuss")
        bbiAlert.Caption = GetCaption("ucAdrTab", "bbiAlert")
        bbiJALVEVIAVersand.Caption = GetCaption("ucAdrTab", "bbiJALVEVIAVersand")
        bbiInternet.Caption = GetCaption("ucAdrTab", "bbiInternet")
        bbiEmailImport.Caption = GetCaption("ucAdrTabJournal", "bbiEmailImport")
        bbiWebBenutzer.Caption = GetCaption("ucAdrTab", "bbiWebBenutzer")
        bbiExportLeistKalkul.Caption = GetCaption("ucAdrTabFoerderung", "bbiExportLeistKalkul")

        ' Each tab's document is visible only when the user's rights allow the matching ADR_TAB
        ' node.
        objAdr1.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_ADRESSE1")
        objAnspr.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_ANSPRECH")
        objZuadr.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_ZUGEORD")
        objBank.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_BANK")
        objKategorie.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_KATEGORIE")
        objWB.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_WALDB")
        objZert.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_ZERT")
        objBeitrag.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_BEITRAGE")
        objGebuhren.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_GEBUHREN")
        objJournal.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_JOURNAL")
        objDokumente.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_DOKUMENTE")
        objBelege.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_BELEGE")
        objGemarkung.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_GEMARKUNG")
        objQuasator.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_QUASATOR")
        objLohn.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_LOHN")
        objLager.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_LAGER")
        objFHPmail.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_FHPMAIL")
        objFoerderung.VisibleDoc = C_Rights.IsNodeVisible("ADR_TAB_FORDER")

        ' The change flag is cleared after all setup, so the form starts as unchanged.
        Me.isChange = False
        Me.Show()
        Return False
    End Function
    ''' <summary>
    ''' Matches the requested document by its ControlName against each designer document. A document
    ''' with no matching case gets no control assigned here.
    ''' </summary>
    Private Sub wvAdr_QueryControl(sender As Object, e As QueryControlEventArgs) Handles wvAdr.QueryControl
        Select Case e.Document.ControlName
            Case docAdr1.ControlName
                e.Control = objAdr1
            Case docAnspr.ControlName
                e.Control = objAnspr
            Case docZuAdr.ControlName
                e.Control = objZuadr
            Case docBank.ControlName
                e.Control = objBank
            Case docKategorie.ControlName
                e.Control = objKategorie
            Case docWB.ControlName
                e.Control = objWB
            Case docZert.ControlName
                e.Control = objZert
            Case docBeitrag.ControlName
                e.Control = objBeitrag
            Case docGebuhren.ControlName
                e.Control = objGebuhren
            Case docJournal.ControlName
                e.Control = objJournal
            Case docDokumente.ControlName
                e.Control = objDokumente
            Case docBelege.ControlName
                e.Control = objBelege
            Case docGemarkung.ControlName
                e.Control = objGemarkung
            Case docQuasator.ControlName
                e.Control = objQuasator
            Case docLohn.ControlName
                e.Control = objLohn
            Case docLager.ControlName
                e.Control = objLager
            Case docFHPmail.ControlName
                e.Control = objFHPmail
            Case docFoerderung.ControlName
                e.Control = objFoerderung
        End Select
    End Sub
End Class
