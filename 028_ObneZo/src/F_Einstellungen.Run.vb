' Prepares the settings form and then shows it modally. The read-only flag is stored first, the
' shared text and action menu are loaded, and the embedded controls are started. Radio-group
' items, group captions and grid columns are then given text returned by ColString. Next come the
' tool-tip tables and the refresh routine for each settings page. The saved form position is
' restored last, just before ShowDialog, which blocks until the user closes the form.
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ObraBex
Imports ValvaLia
Imports GalleZa
Imports LanviVo
Imports MidetorLocCore
Imports CalneRio

Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub Run(pReadOnly As Boolean)

        ' The parameter is kept in a class field, so the flag stays available to the rest of the
        ' partial class after this method returns.
        bolReadOnly = pReadOnly
        ExpImp_ADR = LanviVo.C_Optionen.GetText("EXP_IMP_ADR")

        C_Loc.LoadFormStrings(Me, True)

        Dim actionControl As New C_FormAction(Me)

        actionControl.InitCustomActionMenu()
        ' Masks whatever is typed into this password field with asterisks.
        uctPOP3PasswordJALVEVIA.valuePasswordChar = "*"

        ucEmailError.Run("FEHLER_PROTOKOL", 0)
        ucEMailVersand.Run("VERSANDMODUL", 0)
        ucEmailJALVEVIA.Run("LOGISTIK_JALVEVIA", 0)

        ucAppAussehen.Run(0)

        rgMapAccessMode.Properties.Items(0).Description = ColString("1053")
        rgMapAccessMode.Properties.Items(1).Description = ColString("1052")
        rgMapAccessMode.Properties.Items(2).Description = ColString("1054")

        rgSTKL_Rindenabzug.Properties.Items(0).Description = ColString("1392")
        rgSTKL_Rindenabzug.Properties.Items(1).Description = ColString("1393")

        rgHabMengeRundungEinzel.Properties.Items(0).Description = ColString("2532")
        rgHabMengeRundungEinzel.Properties.Items(1).Description = ColString("2533")

        rgLaengeRundungEinzel.Properties.Items(0).Description = ColString("5118")
        rgLaengeRundungEinzel.Properties.Items(1).Description = ColString("2532")

        ' The designer-set caption is used as the format template, so it must contain a {0}
        ' placeholder to receive the text for key 432; a {1} or higher placeholder would make
        ' String.Format throw FormatException.
        gcHabUnqName.Text = String.Format(gcHabUnqName.Text, ColString("432"))

        rgHabUnqName.Properties.Items(0).Description = ColString("2594") 'Artikelnummer
        ' Here the text for key 2595 is the template and the text for key 6 is inserted into it;
        ' the same pattern recurs for the standing-stock group and the number-source check boxes
        ' below.
        rgHabUnqName.Properties.Items(1).Description = String.Format(ColString("2595"), ColString("6")) 'Admnummer

        gcStehUnqName.Text = String.Format(gcStehUnqName.Text, ColString("1299"))

        rgStehUnqName.Properties.Items(0).Description = ColString("2594") 'Artikelnummer
        rgStehUnqName.Properties.Items(1).Description = String.Format(ColString("2595"), ColString("6")) 'Admnummer

        uccArtNrDatenbank.ValueCaption = ColString("2594") 'Artikelnummer
        uccArtNrOrgEinheit.ValueCaption = String.Format(ColString("2595"), ColString("6")) 'Admnummer
        uccMaschNrDatenbank.ValueCaption = ColString("2594") 'Artikelnummer
        uccMaschNrOrgEinheit.ValueCaption = String.Format(ColString("2595"), ColString("6")) 'Admnummer

        uccHabBtnVisible_Natural.ValueCaption = String.Format(ColString("5177"), ColString("5073")) 'Sichtbar bei Klassiz. nach -ausw.
        uccHabBtnVisible_NhHolz.ValueCaption = String.Format(ColString("5177"), ColString("4704")) 'Sichtbar bei Klassiz. nach -ausw.

        gcSI_IE_01.Text = ColString("3861") '"Sort." äHolzartäSortedaten verwenden
        rgSI_IE_01.Properties.Items(0).Description = ColString("3862") '"durch ExpImp definiert"
        rgSI_IE_01.Properties.Items(1).Description = ColString("3863") '"amtlich definiert"
        rgSI_IE_01.Properties.Items(2).Description = ColString("3864") '"von BDF berechnen"
        rgSI_IE_01.Properties.Items(3).Description = ColString("3865") '"von BDE berechnen"

        ' Columns are found by field name, so these names must match the columns defined on
        ' gvLicence.
        gvLicence.Columns("CAP").Caption = ColString("1169")
        gvLicence.Columns("ANZAHL").Caption = ColString("1170")
        gvLicence.Columns("MODULE_KEY").Caption = ColString("1171")

        gvSyncPathAdr.ViewCaption = ColString("658")
        gvSyncPathWPV.ViewCaption = ColString("658")

        ' Called again after all refresh calls, so that second call is the last change to the
        ' buttons before the form is shown.
        EnableButtons(True)

        AddToolTipTable(tlpAngebot)
        AddToolTipTable(tlpVermarktung)
        AddToolTipTable(tlpVertrag)
        AddToolTipTable(tlpAuftrag)
        AddToolTipTable(tlpBeleg)
        AddToolTipTable(tlpBM)
        AddToolTipTable(tlpLogistikBM)
        AddToolTipTable(tlpTransport)
        AddToolTipTable(tlpLieferschein)
        AddToolTipTable(tlpAnlieferbestatigung)

        RefreshImpExp()
        RefreshSyncAdrPath()
        RefreshSyncWPVPath()
        RefreshPath()

        ' Only the exact values 10, 25, 50 and 75 select their matching box; anything else, such
        ' as a stored 30 or 0, falls through to the 100 box.
        Select Case LanviVo.C_Optionen.GetNumber("PDFQUALITY")
            Case 10
                uccPdfQuality10.ValueChecked = True
            Case 25
                uccPdfQuality25.ValueChecked = True
            Case 50
                uccPdfQuality50.ValueChecked = True
            Case 75
                uccPdfQuality75.ValueChecked = True
            Case Else
                uccPdfQuality100.ValueChecked = True
        End Select

        ValueData()

        RefreshAllgemein()
        RefreshStehend()
        RefreshMap()
        RefreshLizenz()
        RefreshGenRechNr()
        RefreshGenVertragNr()
        RefreshGenAngebotNr()
        ' These number ranges share one refresh routine selected by a key string, while the
        ' invoice, contract and offer ranges above use their own methods.
        RefreshGenNr("AUFTRAG")
        RefreshGenNr("BELEG")
        RefreshGenNr("BM")
        RefreshGenNr("LOGBER")
        RefreshGenNr("LIEFERSCHEIN")
        RefreshGenNr("TRANSPORT")
        RefreshGenNr("ANLIEFERBESTAETIGUNG")

        RefreshAuftrag()
        RefreshLogistikJALVEVIA_Global()
        RefreshMailFehler()
        RefreshVersandModul()
        RefreshGMap()
        RefreshHab()
        RefreshBereitstellung()
        RefreshLogistikJALVEVIA()
        RefreshDBSicherung()
        RefreshAngepassteAbfragen()
        RefreshUpgrade()
        ' The appearance page is hidden on every run, even though its control was started above.
        xtpAppearance.PageVisible = False

        EnableButtons(True)

        LanviVo.C_Position.LoadFormDX(Me)
        ' Modal call: Run does not return until the dialog is closed.
        ShowDialog()

    End Sub


End Class
