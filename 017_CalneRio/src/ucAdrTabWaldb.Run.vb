' Shows and edits the single forest-owner record (ADR_WB) of one address as a tab of the address
' form. Run sets up the texts, the custom action menu, the required fields, the reports and the
' lookup sources, then loads the record and puts the buttons in view state. EnableButtons switches
' between view state and edit state, and IsEditMode reads that state back from bbiSpeichern.
' ActionEdit enters edit state after the read-only and custom checks. ActionSave writes the fields
' and returns to view state once the custom check passes, while ActionEditCancel reloads from the
' database. Id_Adr_WB carries the record's ID from RefreshData to ActionSave, and 0 means the
' address has no row yet.
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports DorlaVex

Partial Public Class ucAdrTabWaldb
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' A save that stops early leaves bbiSpeichern enabled, and then the tab stays open.
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        ' The fields are reloaded before OnButtonCancelEditClick is raised, so handlers already
        ' see the stored values again.
        RaiseEvent OnButtonCancelEditClick()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' With no close handler attached, the hosting form is closed instead.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim lForm As New F_Alert
        ' Alerts are opened for the object type "ADR" with this address's ID, and the form is
        ' disposed as soon as RunInForm returns.
        lForm.RunInForm("ADR", IdAdr)
        lForm.Dispose()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' The forest-owner data is one record per address, so there is no grid row to pass.
        C_Adr.RunAdrInfo(IdAdr, AdrTab, Nothing)
    End Sub

    ''' <summary>
    ''' The associations (FBG) the owner can belong to, as F_ADR_Anderung lists them.
    ''' </summary>
    Private Sub uchWBadrWbFbg_ValueDataSource() Handles uchWBadrWbFbg.ValueDataSource
        Dim strBasicTable, strValueExpression As String
        ' MainFromWhere supplies the FROM source and the optional filter of the ADR_WBFBG_HELP
        ' selection under the current ACL, and the query below is built from the two strings.
        Call MidetorNGgen.C_Selection.MainFromWhere("ADR_WBFBG_HELP", strBasicTable, strValueExpression, C_SharedData.ID_ACL)
        ' An empty filter drops the WHERE clause entirely, and the list is ordered by number, then
        ' short name.
        C_Comm.uchSQL(uchWBadrWbFbg, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG, ADR.VORNAME, ADR.NAME, ADR.STRASSE, ADR.PLZ, ADR.ORT" &
                                     " FROM " & strBasicTable &
                                     IIf(strValueExpression = "", "", " WHERE " & strValueExpression) &
                                     " ORDER BY ADR.NUMMER,ADR.KURZBEZEICHNUNG")
    End Sub

    Private Sub uchWBadrWbFbg_ValuePressCtrl() Handles uchWBadrWbFbg.ValuePressCtrl
        Using frm As New F_Adresse_Suchen
            ' The search starts from the current ValueID, and the lookup is told to take the
            ' choice by "ID" only when the search returns True.
            If frm.Run(uchWBadrWbFbg.ValueID, "ADR_WBFBG_HELP", C_SharedData.ID_ACL) = True Then
                uchWBadrWbFbg.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The local association (ORTSVERBAND) the tab stores as text follows the association (FBG) chosen: its short name,
    ''' read as the address tabs read a chosen address; an emptied choice empties it.
    ''' </summary>
    Private Sub uchWBadrWbFbg_ValueChanged() Handles uchWBadrWbFbg.ValueChanged
        ' The one-row KOPF subselect joined LEFT to ADR always yields exactly one row, so Rows(0)
        ' exists even for an unknown ID. An empty ValueID becomes Val("0") = 0, and "17" becomes
        ' Val("017") = 17.
        Dim dt As DataTable = C_Data.Table("SELECT ADR.KURZBEZEICHNUNG FROM (SELECT @ID AS ID) KOPF LEFT JOIN ADR ON ADR.ID = KOPF.ID",
                                           C_Data.ParBindInt32("@ID", CLng(Val("0" & uchWBadrWbFbg.ValueID))))
        ' With no matching address, KURZBEZEICHNUNG is DBNull, whose ToString is an empty string,
        ' so the field is emptied.
        uctWBortsverband.Value = dt.Rows(0)("KURZBEZEICHNUNG").ToString
    End Sub

#Region "implements IAdrTabControls"
    Public Sub New(pfrmParameter As C_AdrFormParameter)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        frmParameter = pfrmParameter
        ' The rights of node ADR_TAB_WALDB set only the tab's own flag, and IsReadOnly adds the
        ' main form's flag on top.
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_WALDB")
    End Sub

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(value As Integer)
            _Id_Adr = value
        End Set
    End Property

    ''' <summary>The one ADR_WB row of the address (0 while it has none).</summary>
    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            Return Id_Adr_WB
        End Get
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The setter changes only _IsReadOnly, so a read-only main form keeps the tab
            ' read-only whatever is assigned.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' EnableButtons enables the save button exactly when the fields are editable, so its
            ' state is the edit state.
            Return bbiSpeichern.Enabled
        End Get
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property

    Public Sub Run() Implements IAdrTabControls.Run
        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucAdrTabWaldb", True)

        Dim WfpforAction = New C_FormAction(Me, "F_Adresse")
        WfpforAction.InitCustomActionMenu()
        ' A lambda is passed, so the address ID is read when an action runs, not when the menu is
        ' built.
        WfpforAction.CustomRibbonAction("ADR_TAB_WALDB", Function() IdAdr)
        ' After a custom addon has run, the record is reloaded from the database.
        AddHandler WfpforAction.ActionAfterAddonExecuted, Sub(pResultState As Integer)
                                                              RefreshData(0)
                                                          End Sub
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)
        ' The lookup sources are filled before the record is loaded, and the buttons are put in
        ' view state last.
        ValueData()
        RefreshData(0)
        EnableButtons(True)

        ' A new address opens this tab directly in edit state.
        If frmParameter.ActionName = "NEW" Then ActionEdit(True)
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' Nothing is stored on close, so the tab never refuses to close.
        Return True
    End Function

    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        ' The fields are editable only while the buttons are in edit state (pValue False).
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcWaldbControls)

        bbiBearbeiten.Enabled = pValue
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiInfo.Enabled = pValue
        bbiAlert.Enabled = pValue
        bbiAusdruck.Enabled = pValue
        bbiClose.Enabled = pValue
        ' bbiR_ADR01 is hidden in both states.
        bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' The special-actions group is shown only while bbiAlert's visibility is Always.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        ' Ribbon visibility is recomputed after each switch, and then the host is told through
        ' OnCustomAction with "ENABLEBUTTONS".
        Call C_Menu.SetRibbonObjectVisibility(rcAdr)
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData
        ' Each lookup lists only entries with UNZULASSIG = 0, ordered by LDNR.
        C_Comm.uchSQL(uchWBmitgliedsart, "SELECT T_MITGLIEDSART.ID,T_MITGLIEDSART.KURZ,T_MITGLIEDSART.LANG FROM T_MITGLIEDSART WHERE T_MITGLIEDSART.UNZULASSIG=0 ORDER BY T_MITGLIEDSART.LDNR")
        C_Comm.uchSQL(uchWBeigentumsart, "SELECT T_EIGENTUMSART.ID,T_EIGENTUMSART.KURZ,T_EIGENTUMSART.LANG FROM T_EIGENTUMSART WHERE T_EIGENTUMSART.UNZULASSIG=0 ORDER BY T_EIGENTUMSART.LDNR")
        C_Comm.uchSQL(uchOrtsverbandWBV, "SELECT T_ORTSVERBAND_WBV.ID,T_ORTSVERBAND_WBV.KURZ,T_ORTSVERBAND_WBV.LANG FROM T_ORTSVERBAND_WBV WHERE T_ORTSVERBAND_WBV.UNZULASSIG=0 ORDER BY T_ORTSVERBAND_WBV.LDNR")
    End Sub

    ''' <summary>Loads the address's forest-owner row into the fields (empty fields when it has none).</summary>
    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        ' The row is found by IdAdr through wfp_ADR_WB_SEL, and only the first row returned is
        ' read.
        Dim dt As DataTable = C_Data.Table("wfp_ADR_WB_SEL", {C_Data.ParBindInt32("ID_ADR", IdAdr)})
        ' Clearing the fields and resetting Id_Adr_WB first means an address without a row shows
        ' empty fields, and ActionSave then passes "0" as the ID.
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcWaldbControls)
        Id_Adr_WB = 0
        If dt.Rows.Count > 0 Then
            Dim r As DataRow = dt.Rows(0)
            ' The "0" prefix turns an empty ID into 0, and "42" into "042", which is 42.
            Id_Adr_WB = CInt("0" & r("ID").ToString)
            ' Dates are assigned as stored, DBNull included, and the text fields get ToString, so
            ' DBNull becomes "".
            ucdWBdatumEintritt.Value = r("DATUM_EINTRITT")
            ucdWBdatumAustritt.Value = r("DATUM_AUSTRITT")
            ucnWBfleacheWald.Value = r("FLAECHE_WALD").ToString
            ucnWBfleacheGesamt.Value = r("FLAECHE_GESAMT").ToString
            uctWBhausname.Value = r("HAUSNAME").ToString
            uctWBortsverband.Value = r("ORTSVERBAND").ToString
            uchWBmitgliedsart.ValueID = r("ID_T_MITGLIEDSART").ToString
            uchWBmitgliedsart.Value = r("T_MITGLIEDSARTKURZ").ToString
            uchOrtsverbandWBV.ValueID = r("ID_T_ORTSVERBAND_WBV").ToString
            uchOrtsverbandWBV.Value = r("T_ORTSVERBAND_WBV_KURZ").ToString
            uctWBaustrittsgrund.Value = r("AUSTRITTSGRUND").ToString
            uchWBeigentumsart.ValueID = r("ID_T_EIGENTUMSART").ToString
            uchWBeigentumsart.Value = r("T_EIGENTUMSARTKURZ").ToString
            uchWBadrWbFbg.ValueID = r("ID_ADR_WBFBG").ToString
            uchWBadrWbFbg.Value = r("ADR_WBFBGNR").ToString
            ucrWBbemerkung.Value = r("BEMERKUNG").ToString
            uctWBzusForstamt.Value = r("ZUS_FORSTAMT").ToString
            uctWBzusRevier.Value = r("ZUS_REVIER").ToString
            ' Check boxes go through IsTrue, so a NULL flag shows as unchecked.
            uccWBobmann.ValueChecked = IsTrue(r("OBMANN"))
            uccWBobmannStv.ValueChecked = IsTrue(r("OBMANN_STV"))
            uccWBvorstand.ValueChecked = IsTrue(r("VORSTAND"))
            uccWBverteiler1.ValueChecked = IsTrue(r("VERTEILER1"))
            uccWBverteiler2.ValueChecked = IsTrue(r("VERTEILER2"))
            uccWBverteiler3.ValueChecked = IsTrue(r("VERTEILER3"))
            uccForderfahig.ValueChecked = IsTrue(r("FOERDERFAEHIG"))
            uccIstBankeinBeitrag.ValueChecked = IsTrue(r("IST_BANKEINZUG_BEITRAG"))
            uccIstRechnungBeitrag.ValueChecked = IsTrue(r("IST_RECHNUNG_BEITRAG"))
        End If
        dt = Nothing
    End Sub

    Private Shared Function IsTrue(pValue As Object) As Boolean
        ' AndAlso keeps CBool from ever seeing DBNull. A NULL value gives False, and any other
        ' value is converted.
        Return Not IsDBNull(pValue) AndAlso CBool(pValue)
    End Function

    ''' <summary>Writes the fields to the address's ADR_WB row; the first save inserts it. Returns its ID, 0 when nothing was saved.</summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        ' Both checks run before anything is written. Returning 0 leaves the tab in edit state, so
        ' Save & Close keeps it open.
        If Not ValidateChildren() Then Return 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcWaldbControls) Then Return 0

        ' This is "0" while the address has no ADR_WB row.
        Dim pIdWB As String = CStr(Id_Adr_WB)
        ' Each pair names an ADR_WB column and its source, which is either a fixed value or the
        ' control whose value is written.
        Dim _Values(,) As Object = {{"ID_ADR", IdAdr},
                                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                    {"DATUM_ANDERUNG", "GETDATE()"},
                                    {"DATUM_EINTRITT", ucdWBdatumEintritt},
                                    {"DATUM_AUSTRITT", ucdWBdatumAustritt},
                                    {"FLAECHE_WALD", ucnWBfleacheWald},
                                    {"FLAECHE_GESAMT", ucnWBfleacheGesamt},
                                    {"HAUSNAME", uctWBhausname},
                                    {"ORTSVERBAND", uctWBortsverband},
                                    {"ID_T_MITGLIEDSART", uchWBmitgliedsart},
                                    {"ID_T_ORTSVERBAND_WBV", uchOrtsverbandWBV},
                                    {"AUSTRITTSGRUND", uctWBaustrittsgrund},
                                    {"ID_T_EIGENTUMSART", uchWBeigentumsart},
                                    {"ID_ADR_WBFBG", uchWBadrWbFbg},
                                    {"BEMERKUNG", ucrWBbemerkung},
                                    {"ZUS_FORSTAMT", uctWBzusForstamt},
                                    {"ZUS_REVIER", uctWBzusRevier},
                                    {"OBMANN", uccWBobmann},
                                    {"OBMANN_STV", uccWBobmannStv},
                                    {"VORSTAND", uccWBvorstand},
                                    {"VERTEILER1", uccWBverteiler1},
                                    {"VERTEILER2", uccWBverteiler2},
                                    {"VERTEILER3", uccWBverteiler3},
                                    {"FOERDERFAEHIG", uccForderfahig},
                                    {"IST_BANKEINZUG_BEITRAG", uccIstBankeinBeitrag},
                                    {"IST_RECHNUNG_BEITRAG", uccIstRechnungBeitrag}}
        LanviVo.C_Layout.ExecuteFormatSQL("ADR_WB", "ID", pIdWB, _Values)
        ' The ID is taken back from pIdWB after the call. The "0" prefix makes an empty string
        ' give 0.
        Id_Adr_WB = CInt("0" & pIdWB)

        ' The parent address's DATUM_ANDERUNG_SUBDATA is touched so the address records a change
        ' to its sub-data.
        C_Data.ExecuteSQL("UPDATE ADR SET DATUM_ANDERUNG_SUBDATA = GETDATE() WHERE ID = " & IdAdr)
        _IsChanged = True

        ' The row is already written at this point. A failing custom check returns 0 and leaves
        ' the buttons in edit state.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then Return 0

        EnableButtons(True)
        ' Reloading shows the values as stored and sets Id_Adr_WB from the database row.
        RefreshData(Id_Adr_WB)
        ' The SAVE addon runs after the reload, and then OnButtonSaveClick reports the row's ID.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", Nothing)
        RaiseEvent OnButtonSaveClick(Id_Adr_WB)
        Return Id_Adr_WB
    End Function

    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        If IsReadOnly Then
            ' A read-only tab shows warning FE-G1-25 and stays in view state.
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Warnung, "", "")
            Return False
        End If
        If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then Return False

        ' The EDIT addon runs before the fields are unlocked, and focus then goes to the entry
        ' date.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", Nothing)
        EnableButtons(False)
        ucdWBdatumEintritt.Focus()
        Return True
    End Function

    ''' <summary>The forest-owner row goes with the address; the tab deletes nothing.</summary>
    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        Return False
    End Function

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        ' Cancelling drops unsaved edits by reloading the stored row.
        RefreshData(Id_Adr_WB)
    End Sub
#End Region

End Class
