' Loads one EUDR record by its header id into this ribbon form and shows it either as a modal
' dialog or as a non-blocking window. Run copies the caller's arguments into form fields (IdKopf,
' bolReadOnly, isChange, isNewMode), which the other methods read. It then prepares the header
' control, the map and one list control per linked document type, each filtered to this header.
' After that it sets the status checkboxes from the header row, derives the button states, runs
' the "OPEN" add-on and shows the form. RefreshData has to run before EnableButtons, because the
' enabling rules read the locked checkbox that RefreshData sets.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports GMap.NET.WindowsForms
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore
Imports MidetorNGgen

Partial Public Class F_EUDR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private WithEvents pmReport As PopupMenu

    ''' <summary>
    ''' Sets isNewMode before calling Run because Run only derives the flag when it is still False.
    ''' ShowDialog blocks, so the isChange returned here is the value left when the dialog closes.
    ''' </summary>
    Public Function RunModal(ByRef pIdKopfByRef As Integer, pReadOnly As Boolean, Optional pIsNew As Boolean = False) As Boolean
        isNewMode = pIsNew
        Run(pIdKopfByRef, pReadOnly, True)
        Return isChange
    End Function

    ''' <summary>
    ''' Show returns at once, so pIdKopfByRef is written back before the user can do anything and
    ''' still holds the starting id.
    ''' </summary>
    Public Sub RunMDI(ByRef pIdKopfByRef As Integer, pReadOnly As Boolean)
        Run(pIdKopfByRef, pReadOnly, False)
    End Sub

    Private Sub Run(ByRef pIdKopfByRef As Integer, pReadOnly As Boolean, pModal As Boolean)
        'Parameterübergabe an globale Form-Variablen
        IdKopf = pIdKopfByRef
        bolReadOnly = pReadOnly
        ' Resets isChange on every call, so RunModal reports only changes made during this
        ' showing.
        isChange = False
        ' A pIsNew of True is kept as it is; otherwise id 0 marks a new record. For example,
        ' RunMDI(42, …) gives False and RunModal(0, False) gives True.
        If Not isNewMode Then isNewMode = IdKopf = 0


        ' Ribbonleiste sprachabhängig initialisieren
        C_Loc.LoadFormStrings(Me, True)

        'MDI-Vorlage
        Dim cEudr As New C_FormAction(Me)
        cEudr.InitCustomActionMenu()

        'MDI-Vorschriften
        cEudr.CustomRibbonAction("EUDR", AddressOf GetSelectedIDs)

        'neue Function für rpgMails
        AddHandler cEudr.ActionAfterAddonExecuted, AddressOf mg

        'Kopfdaten zuweisen
        ucEudrKopf.IdKopf = IdKopf
        ' IdKopf is assigned to the header control before Init, so Init works with this record.
        ucEudrKopf.Init()

        'GMap initialisieren
        InitGMap()

        ' Each list control gets "EUDR", its type key, a FROM part from C_Gen.GetFrom and a filter
        ' on the link table's ID_EUDR_KOPF. The integer is appended directly, so IdKopf 42 gives
        ' "ADR_EUDR_KOPF.ID_EUDR_KOPF  =42" and a new record gives "… =0".
        ucDataAdr.Init("EUDR", "ADR", C_Gen.GetFrom(C_Gen.TypGen("ADR"), 467, ""), "ADR_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)
        ucDataVertrag.Init("EUDR", "HOLZVERTRAGE", C_Gen.GetFrom(C_Gen.TypGen("HOLZVERTRAGE"), 218, ""), "VERTRAG_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)
        ucDataBM.Init("EUDR", "BM", C_Gen.GetFrom(C_Gen.TypGen("BM"), 66, ""), "BM_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)
        ucDataHab.Init("EUDR", "HAB", C_Gen.GetFrom(C_Gen.TypGen("HAB"), 391, ""), "HAB_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)

        ucDataBririvoBM.Init("EUDR", "BER_MEL", C_Gen.GetFrom(C_Gen.TypGen("BER_MEL"), 71, ""), "BEREITSMELDUNG_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)
        ucDataBririvoALB.Init("EUDR", "ANLIEFERBESTAETIGUNG", C_Gen.GetFrom(C_Gen.TypGen("ANLIEFERBESTAETIGUNG"), 73, ""), "ANLIEFERBESTAETIGUNG_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)
        ucDataBririvoTA.Init("EUDR", "TRANS_AUF", C_Gen.GetFrom(C_Gen.TypGen("TRANS_AUF"), 84, ""), "TRANSPORTAUFTRAG_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)
        ucDataBririvoLI.Init("EUDR", "LIEFERSCHEIN", C_Gen.GetFrom(C_Gen.TypGen("LIEFERSCHEIN"), 97, ""), "LIEFERSCHEIN_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)
        ucDataBririvoAN.Init("EUDR", "ANNAHMESCHEIN", C_Gen.GetFrom(C_Gen.TypGen("ANNAHMESCHEIN"), 85, ""), "ANNAHMESCHEIN_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)
        ucDataAuftrag.Init("EUDR", "AUFTRAGE", C_Gen.GetFrom(C_Gen.TypGen(C_Gen.TypGen("AUFTRAGE")), 90, ""), "AUFTRAG_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)
        ucDataCIM.Init("EUDR", "CIM", C_Gen.GetFrom(C_Gen.TypGen(C_Gen.TypGen("CIM")), 180, ""), "CIM_KOPF_EUDR_KOPF.ID_EUDR_KOPF  =" & IdKopf)

        'Datenbankgebundene Felder (Checkboxen)
        RefreshData()

        RefreshProducent(0)

        'Steuerelemente sperren bzw. freigeben
        EnableButtons(True)

        'Reportvorlagen ermitteln und anzeigen
        InitReportsList()

        'Titelzeile neu laden
        RefreshCaption()

        'Formposition laden
        C_Position.LoadFormDX(Me, {gcProducent})

        'Custom-Addon: Open?
        ExecuteCustomAddon("OPEN")

        ' In the modal case the write-back below runs only after the dialog closes, so it returns
        ' the final IdKopf.
        If pModal Then
            'Modale Form als übergeordnet anzeigen
            Me.MinimizeBox = False
            Me.ShowDialog()
        Else
            'Die MDI-Form als kind zu fMain
            Me.Show()
        End If

        'Rückgabewert via ByRef overall
        pIdKopfByRef = IdKopf
    End Sub

    ''' <summary>
    ''' The Integer IdKopf is converted implicitly to the String result, so 42 becomes "42". Run
    ''' passes this method to CustomRibbonAction as a callback.
    ''' </summary>
    Function GetSelectedIDs() As String
        Return IdKopf
    End Function

    Private Function ExecuteCustomAddon(pAction As String) As Boolean
        Dim tmpView As GridView = Nothing
        ' When getGridControl returns Nothing, the add-on parameters are filled with a Nothing
        ' view.
        Dim tmpGridControl = getGridControl()
        If tmpGridControl IsNot Nothing Then tmpView = CType(tmpGridControl.MainView, GridView)

        Dim cAddon As New C_FormAction(Me)
        ' Run ignores the Boolean that comes back from the add-on.
        Return cAddon.ExecuteCustomAddOn(Me.Name, pAction, FormActionParameter.FillParamters("EUDR", IdKopf, tmpView))
    End Function

    ''' <summary>
    ''' Value True means browse mode and False means edit mode, so Save, Save and Close and Cancel
    ''' always take the opposite state. A checked locked box disables editing, release, completion,
    ''' POI and polygon regardless of Value. Printing, the status flags and the service buttons also
    ''' need IdKopf &gt; 0, so a new record with Value True can be edited but not printed.
    ''' </summary>
    Private Sub EnableButtons(Optional Value As Boolean = True)
        ucEudrKopf.EnableButtons(Value)
        bbiBearbeiten.Enabled = Value And bciGesperrt.Checked = False
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiInfo.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        bbiClose.Enabled = Value

        'Drucken
        bbiDruck.Enabled = Value And IdKopf > 0
        bsiRepTemplate.Enabled = bbiDruck.Enabled

        bciGesperrt.Enabled = Value And IdKopf > 0
        bciFreigaben.Enabled = Value And IdKopf > 0 And bciGesperrt.Checked = False
        bciAbgeschlossen.Enabled = Value And IdKopf > 0 And bciGesperrt.Checked = False
        bbiEudrServiceGetInfo.Enabled = Value And IdKopf > 0
        bbiEudrServiceGetStatment.Enabled = Value And IdKopf > 0
        bbiEudrServiceSubmit.Enabled = Value And IdKopf > 0

        ' The action and service groups are shown only while the header tab is selected.
        rpgAktionen.Visible = xtcMain.SelectedTabPage.Name = xtpKopf.Name
        rpgEudrService.Visible = xtcMain.SelectedTabPage.Name = xtpKopf.Name

        bbiListViewSpalten.Enabled = Value And IdKopf > 0
        ' The column button is hidden first, and the Select Case below makes it visible again only
        ' on the linked list tabs.
        bbiListViewSpalten.Visibility = BarItemVisibility.Never

        'Adresspositionen
        bbiAddPOI.Enabled = bciGesperrt.Checked = False
        ' The map buttons depend only on the locked flag, not on Value.
        bbiAddPolygon.Enabled = bciGesperrt.Checked = False
        xtpMap.PageEnabled = Value

        'Bearbeiten
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpADR.Name, xtpVertrag.Name, xtpBM.Name, xtpHAB.Name,
                 xtpAuftrag.Name, xtpCIM.Name, xtpBRIRIVO_ALB.Name, xtpBRIRIVO_BM.Name,
                 xtpBRIRIVO_TA.Name, xtpBRIRIVO_LN.Name, xtpBRIRIVO_AN.Name
                bbiListViewSpalten.Visibility = BarItemVisibility.Always
        End Select

        bciGesperrt.Visibility = If(xtcMain.SelectedTabPage.Name = xtpKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bciFreigaben.Visibility = If(xtcMain.SelectedTabPage.Name = xtpKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bciAbgeschlossen.Visibility = If(xtcMain.SelectedTabPage.Name = xtpKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        'Adresspositionen
        bbiAddPOI.Visibility = If(xtcMain.SelectedTabPage.Name = xtpMap.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiAddPolygon.Visibility = If(xtcMain.SelectedTabPage.Name = xtpMap.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        If Value And Not xtcMain.SelectedTabPage Is Nothing Then
            rcEUDR.Focus()
        End If

    End Sub
    Private ReadOnly Property MapControl As GMapControl
        Get

            Return ucMap.Map
        End Get
    End Property

#Region "eudr refresh"
    Private Sub RefreshData()
        Dim tmpDataRow As DataRow = ucEudrKopf.RefreshData()
        ' Each status checkbox is checked when its date column is not DBNull. For example, a set
        ' DATUM_GESPERRT checks bciGesperrt, which EnableButtons then uses to block editing.
        bciFreigaben.Checked = Not IsDBNull(tmpDataRow("DATUM_FREIGABE"))
        bciGesperrt.Checked = Not IsDBNull(tmpDataRow("DATUM_GESPERRT"))
        bciAbgeschlossen.Checked = Not IsDBNull(tmpDataRow("DATUM_ABGESCHLOSSEN"))

        RefreshCaption()
    End Sub

#End Region
    ''' <summary>
    ''' After a custom add-on has run, the header is reloaded (as F_EUDREdit's mk).
    ''' </summary>
    Private Sub mg(ByVal AddonID As Integer)
        ' Only the header row, the checkboxes and the caption are reloaded; EnableButtons is not
        ' called again here.
        RefreshData()
    End Sub
End Class
