' Runs a modal dialog that edits many addresses at once, where the addresses are given as a
' comma-separated ID list and a category string. Run stores both in form fields (Adr_Categorie,
' SelIDs) and fills the lookup editors through ValueData. It then loads the category and group
' check lists with ID_ADR 0, so every allowed entry starts unchecked. It puts the form into browse
' state with EnableButtons(True), shows the dialog only if ShowFieldChooser agrees, and returns
' bolChange, which is set elsewhere. EnableButtons switches between browse (True) and edit (False)
' states and reads the selected tab, so a tab must be selected before it runs.
Imports CalbeTra
Imports DorlaVex
Imports LanviVo
Imports LanviVo.C_Comm
Imports WfpLocCore
Imports JalviVia
Imports ZenroRa
Imports ObraBex
Imports GalleZa
Imports CylaRa
Imports WfpNGgen
Imports JaldeRio
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run(ByVal pTyp As String, ByVal pSelIDs As String) As Boolean
        Adr_Categorie = pTyp
        SelIDs = pSelIDs
        ' The count comes from splitting SelIDs on commas, so "5,7,9" gives 3. An empty SelIDs
        ' still gives 1, because Split returns one empty element.
        bsiInfo.Caption = C_Loc.MeldungText("IN-AD-04{" & SelIDs.Split(",").Length & "}")
        C_Loc.LoadFormStrings(Me, True)
        Dim objFormAction As New C_FormAction(Me)
        objFormAction.InitCustomActionMenu()

        LoadBeitrageString()
        If C_SharedData.DemoClient = "NRW" Then
            xtpBeitrage.PageVisible = False
            xtpGebuhren.PageVisible = False
        End If

        cpeFarbeBackground.ToolTip = lcFarbeBackground.Text
        cpeFarbeText.ToolTip = lcFarbeText.Text

        ' The first tab is selected before EnableButtons runs, because that method decides buttons
        ' and focus from the selected tab page.
        xtcAdr.SelectedTabPage = xtcAdr.TabPages.Item(0)
        ValueData()
        Dim dt As DataTable

        clbcKategorie.Items.Clear()
        ' Rows flagged UNZULASSIG are skipped. The rest are added unchecked as MyList items that
        ' carry the text, ID and TYP, so the caller can read the chosen IDs back from the check
        ' list.
        dt = C_Data.Table("wfp_T_KAT_ADRESS_SEL", C_Data.ParBindInt32("ID_ADR", 0))
        For i = 0 To dt.Rows.Count - 1
            If dt.Rows(i).Item("UNZULASSIG") = False Then
                clbcKategorie.Items.Add(New MyList(dt.Rows(i).Item("LANG").ToString, CInt(dt.Rows(i).Item("ID")), CStr(dt.Rows(i).Item("TYP"))), False)
            End If
        Next
        dt = Nothing

        clbcAdrGruppe.Items.Clear()
        dt = C_Data.Table("wfp_T_GR_ADRESS_SEL", C_Data.ParBindInt32("ID_ADR", 0))
        For i = 0 To dt.Rows.Count - 1
            If dt.Rows(i).Item("UNZULASSIG") = False Then
                clbcAdrGruppe.Items.Add(New MyList(dt.Rows(i).Item("LANG").ToString, CInt(dt.Rows(i).Item("ID")), CStr(dt.Rows(i).Item("TYP"))), False)
            End If
        Next
        dt = Nothing

        ucnNettoTage.Tag = ""
        ucnNettoTageKreditor.Tag = ""
        ' The certificate, contribution and fee grids are refreshed with 0 rather than any single
        ' ID from SelIDs.
        RefreshZert(0)
        RefreshBeitrag(0)
        RefreshGebuhren(0)
        Dim dt3 As DataTable = C_Data.Table("SELECT VERSANDPROFIL FROM USERS WHERE ID =" & C_SharedData.ID_User)
        ' AndAlso stops before CBool when the user row is missing, so an unknown user hides the
        ' shipping button instead of failing. The button also needs a LOGISTIK licence above 0.
        If dt3.Rows.Count > 0 AndAlso CBool(dt3.Rows(0)("VERSANDPROFIL")) AndAlso
            C_SharedData.Lizenz("LOGISTIK") > 0 Then
            bbiJALVEVIAVersand.Visibility = BarItemVisibility.Always
        Else
            bbiJALVEVIAVersand.Visibility = BarItemVisibility.Never
        End If
        dt3 = Nothing
        EnableButtons(True)

        RefreshCaption()
        FillFields()
        LockFields(False)
        ' When ShowFieldChooser returns False, the dialog is never shown and Run returns bolChange
        ' unchanged.
        If ShowFieldChooser() Then
            C_Position.LoadFormDX(Me)
            ShowDialog()
        End If
        Return bolChange
    End Function

    ''' <summary>
    ''' pValue True is the browse state, in which navigation and row actions are allowed. False is
    ''' the edit state, in which only Save and Cancel work.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' These group boxes are enabled in both states, whatever pValue is.
        JalviVia.C_Layout.EnabledGroupBoxDX(True, gcAdresse1)
        JalviVia.C_Layout.EnabledGroupBoxDX(True, gcAdresse2)
        JalviVia.C_Layout.EnabledGroupBoxDX(True, gcAdresse3)
        JalviVia.C_Layout.EnabledGroupBoxDX(True, gcGruppe)
        JalviVia.C_Layout.EnabledGroupBoxDX(True, gcKategorie)
        JalviVia.C_Layout.EnabledGroupBoxDX(True, gcWaldb)

        ' The certificate, contribution and fee boxes are editable only in the edit state.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcZerti)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcBeitrages)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcGebuhr)

        ' New needs the certificate or contribution tab, with that tab's type lookup not
        ' value-locked. VB And/Or do not short-circuit, so every operand is evaluated.
        bbiNeu.Enabled = pValue And ((xtcAdr.SelectedTabPage.Name = xtpZert.Name And Not uchZertArt.ValueLock) Or ((xtcAdr.SelectedTabPage.Name = xtpBeitrage.Name And Not uchBeitragTyp.ValueLock)))


        ' Edit also needs a focused row handle of 0 or more, since negative handles mean no data
        ' row is focused.
        bbiBearbeiten.Enabled = pValue And ((xtcAdr.SelectedTabPage.Name = xtpZert.Name And gvZert.FocusedRowHandle >= 0 And Not uchZertArt.ValueLock) Or ((xtcAdr.SelectedTabPage.Name = xtpBeitrage.Name) And gvBeitrag.FocusedRowHandle >= 0 And Not uchBeitragTyp.ValueLock))


        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = pValue And ((xtcAdr.SelectedTabPage.Name = xtpZert.Name And gvZert.FocusedRowHandle >= 0 And Not uchZertArt.ValueLock) Or ((xtcAdr.SelectedTabPage.Name = xtpBeitrage.Name) And gvBeitrag.FocusedRowHandle >= 0 And Not uchBeitragTyp.ValueLock))
        bbiClose.Enabled = pValue
        ' The action ribbon group is shown only on the certificate and contribution tabs.
        rpgAktionen.Visible = CBool(IIf(xtcAdr.SelectedTabPage.Name = xtpBeitrage.Name Or xtcAdr.SelectedTabPage.Name = xtpZert.Name, True, False))

        For i As Integer = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            ' Each special action follows pValue, as the opposite of Save. Every link in this
            ' group is cast to BarButtonItemLink.
            CType(rpgSpecialAktionen.ItemLinks(i), BarButtonItemLink).Item.Enabled = Not bbiSpeichern.Enabled
        Next

        For i As Integer = 0 To xtcAdr.TabPages.Count - 1
            ' The selected tab is left enabled, so entering edit mode does not disable the page
            ' being edited, while all other tabs are disabled.
            If Not xtcAdr.SelectedTabPageIndex = i Then
                xtcAdr.TabPages(i).PageEnabled = pValue
            End If
        Next
        ' This overrides the loop. The Waldb tab is enabled only for category ADR_WALDB in browse
        ' state, even when it is the selected tab.
        xtpWaldb.PageEnabled = (Adr_Categorie = "ADR_WALDB") And pValue

        EnableGrid(gvZert, pValue)
        EnableGrid(gvBeitrag, pValue)
        ' Focus is set only in browse state, and it goes to the control that matches the selected
        ' tab.
        If pValue Then
            Select Case xtcAdr.SelectedTabPage.Name
                Case xtpAdresse1.Name, xtpAdresse2.Name
                    xtcAdr.Focus()
                Case xtpKategorie.Name
                    clbcKategorie.Focus()
                Case xtpZert.Name
                    gvZert.Focus()
                Case xtpBeitrage.Name
                    gvBeitrag.Focus()
                Case xtpGebuhren.Name
                    gvGebuhren.Focus()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Filtering, sorting, hiding, grouping and column moving are switched together, so a grid
    ''' cannot be rearranged while a row is being edited.
    ''' </summary>
    Private Sub EnableGrid(ByVal gv As GridView, ByVal value As Boolean)
        gv.OptionsCustomization.AllowFilter = value
        gv.OptionsCustomization.AllowSort = value
        gv.OptionsCustomization.AllowQuickHideColumns = value
        gv.OptionsCustomization.AllowGroup = value
        gv.OptionsCustomization.AllowColumnMoving = value
    End Sub

    Private Sub ValueData()
        ' Each lookup is bound through uchSQL to an ID, short code and long text query. Rows
        ' flagged UNZULASSIG are excluded, and rows are ordered by LDNR. Both nation lookups share
        ' the same query.
        uchSQL(uchNationen, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
        uchSQL(uchNationen_LI, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
        ' Debtor and creditor accounts come from the same table and are split by KONTOART, 1 for
        ' debtor and 2 for creditor.
        uchSQL(uchKontoDebitor, "SELECT T_KONTO.ID,T_KONTO.NUMMER,T_KONTO.LANG FROM T_KONTO WHERE T_KONTO.UNZULASSIG=0 AND KONTOART=1  ORDER BY T_KONTO.LDNR")
        uchSQL(uchKontoKreditor, "SELECT T_KONTO.ID,T_KONTO.NUMMER,T_KONTO.LANG FROM T_KONTO WHERE T_KONTO.UNZULASSIG=0 AND KONTOART=2  ORDER BY T_KONTO.LDNR")
        uchSQL(uchACLOrg, C_Uni.SQL_ACL_USER_ALL(False))
        uchSQL(uchWBmitgliedsart, "SELECT T_MITGLIEDSART.ID,T_MITGLIEDSART.KURZ,T_MITGLIEDSART.LANG FROM T_MITGLIEDSART WHERE T_MITGLIEDSART.UNZULASSIG=0 ORDER BY T_MITGLIEDSART.LDNR")
        uchSQL(uchWBeigentumsart, "SELECT T_EIGENTUMSART.ID,T_EIGENTUMSART.KURZ,T_EIGENTUMSART.LANG FROM T_EIGENTUMSART WHERE T_EIGENTUMSART.UNZULASSIG=0 ORDER BY T_EIGENTUMSART.LDNR")

        uchSQL(uchBeitragTyp, " SELECT T_BEITRAGTYP.ID , T_BEITRAGTYP.NUMMER, T_BEITRAGTYP.LANG " &
                " FROM T_BEITRAGTYP" &
                " WHERE T_BEITRAGTYP.UNZULASSIG = 0" &
                " ORDER BY T_BEITRAGTYP.LDNR")


        ' From here on, ISNULL(...,0)=0 keeps rows whose UNZULASSIG is NULL. The plain
        ' UNZULASSIG=0 used above drops them, because NULL=0 is not true in SQL.
        uchSQL(uchMWST, "SELECT T_MWST.ID ,T_MWST.KURZ, T_MWST.LANG FROM T_MWST WHERE ISNULL(T_MWST.UNZULASSIG,0)=0 ORDER BY T_MWST.LDNR")

        uchSQL(uchKatPreise, "SELECT T_KAT_PREISE.ID, T_KAT_PREISE.KURZ, T_KAT_PREISE.LANG FROM T_KAT_PREISE WHERE ISNULL (T_KAT_PREISE.UNZULASSIG,0) = 0 ORDER BY LDNR")
        ' Payment types are split by the FUR_AUSGANGSRECHNUNG and FUR_EINGANGSRECHNUNG flags, so
        ' one payment type can appear in both lookups.
        uchSQL(uchZahlartAusgang, "SELECT T_ZAHLART.ID ,T_ZAHLART.KURZ, T_ZAHLART.LANG FROM T_ZAHLART WHERE ISNULL(T_ZAHLART.UNZULASSIG,0)=0 AND FUR_AUSGANGSRECHNUNG = 1 ORDER BY T_ZAHLART.LDNR")
        uchSQL(uchZahlartEingang, "SELECT T_ZAHLART.ID ,T_ZAHLART.KURZ, T_ZAHLART.LANG FROM T_ZAHLART WHERE ISNULL(T_ZAHLART.UNZULASSIG,0)=0 AND FUR_EINGANGSRECHNUNG = 1 ORDER BY T_ZAHLART.LDNR")
        ' Each of the five relation lookups shows only the T_RELTABLE types that EINST_REL_POS
        ' assigns to module ADR at its position, 1 to 5. Positions 1 to 4 also return a _STANDART
        ' column, with NULL read as 0.
        uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                             " FROM T_RELTABLE" &
                             " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
                           " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP" &
                                                              " FROM EINST_REL_POS" &
                                                              " WHERE MODUL = 'ADR' AND POS = 1)" &
                             " ORDER BY T_RELTABLE.LDNR")

        uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                             " FROM T_RELTABLE" &
                             " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
                          " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP" &
                                                             " FROM EINST_REL_POS" &
                                                             " WHERE MODUL = 'ADR' AND POS = 2) " &
                             " ORDER BY T_RELTABLE.LDNR")

        uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                             " FROM T_RELTABLE" &
                             " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
                          " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP" &
                                                             " FROM EINST_REL_POS" &
                                                             " WHERE MODUL = 'ADR' AND POS = 3) " &
                             " ORDER BY T_RELTABLE.LDNR")

        uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                          " FROM T_RELTABLE" &
                          " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
                       " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP" &
                                                          " FROM EINST_REL_POS" &
                                                          " WHERE MODUL = 'ADR' AND POS = 4) " &
                          " ORDER BY T_RELTABLE.LDNR")

        ' Position 5 returns no _STANDART column, unlike positions 1 to 4.
        uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG" &
                          " FROM T_RELTABLE" &
                          " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
                       " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP" &
                                                          " FROM EINST_REL_POS" &
                                                          " WHERE MODUL = 'ADR' AND POS = 5) " &
                          " ORDER BY T_RELTABLE.LDNR")
    End Sub

End Class
