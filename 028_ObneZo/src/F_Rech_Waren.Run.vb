' Shows a modal ribbon dialog for editing the goods lines of one header record, chosen by a table
' name and an id passed to Run. Run reads that header from one of four tables (RECH_KOPF,
' ANGEBOT_KOPF, VERTRAG_KOPF, AUFTRAG_KOPF_WAREN) and uses it to set field locks, button
' visibility, the net/gross mode and an optional VAT preset, then loads data, grid and layout and
' opens the dialog. RefreshEingabePlicht has to run before any lock decision, because those
' decisions read the alFieldEingabePlicht list it builds. EnableButtons switches the ribbon
' between browsing the grid and editing a single line.
Imports C_Layout = JalviVia.C_Layout
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo
Imports CalneRio

Partial Public Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Calls the parameterless constructor first, so the string collections are loaded and the
    ''' components exist before isWizard is set. Run later reads isWizard to hide the rpgClose
    ''' group.
    ''' </summary>
    Public Sub New(pIsWizard As Boolean)
        Me.New()
        isWizard = pIsWizard
    End Sub
    Public Sub New()

        ' ColString is ReadOnly, so it is filled here, before InitializeComponent, with the keys the form reads.
        ColString = C_Loc.LoadColString(0, "214,315,327,344,610,685,686,687,688,689,690,691,692,724,725,786,823,824,1646,1651,1679,1737,1761,1817,1818,1819,1820,2682,2683,2684,2901,2902,3235,3236,5298", "")
        colString2 = C_Loc.LoadColString(2, "752", "")
        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Returns bolRun, which is reset to False just before ShowDialog, so it is True only if
    ''' something sets it while the dialog is open. _bolNew starts a new line at once, and a
    ''' non-empty addCaption swaps the Close button for the Weiter button.
    ''' </summary>
    Public Function Run(pStrTable As String, pIdKopf As Integer, pBolReadOnly As Boolean, _bolNew As Boolean, Optional addCaption As String = "") As Boolean
        strTable = pStrTable
        bolReadonly = pBolReadOnly
        IdKopf = pIdKopf
        bolNew = _bolNew
        ' Hidden by default. Only the RECH_KOPF and AUFTRAG_KOPF_WAREN branches below show it
        ' again.
        btsiEdit.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        ' Must come before the Select, because the IsLocked calls in it and after it look up
        ' fields in the list this builds.
        RefreshEingabePlicht()

        Select Case strTable
            Case "RECH_KOPF"
                btsiEdit.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                ' The literal "0" before the id keeps the SQL valid for any integer, e.g. IdKopf
                ' 42 gives "ID = 042". The header row must exist, or Rows(0) throws.
                Dim dt As DataTable = C_Data.Table("SELECT IST_NETTO, IST_ABSCHLAGSZAHLUNG, ID_ACL FROM RECH_KOPF WHERE ID = 0" & IdKopf)
                ' Index 0 means net-led and 1 means gross-led. Near the end of Run, this decides
                ' which unit price stays editable.
                rgNettoBrutto.SelectedIndex = If(dt.Rows(0)("IST_NETTO") = True, 0, 1)
                ' A DBNull flag counts as False. When the flag is set, the quantity is locked and
                ' the project assignment button is hidden.
                If IIf(IsDBNull(dt.Rows(0)("IST_ABSCHLAGSZAHLUNG")), False, dt.Rows(0)("IST_ABSCHLAGSZAHLUNG")) Then
                    ucnMenge.ValueLock = True
                    bbiAuftragProjekt.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Else
                    ucnMenge.ValueLock = False
                    bbiAuftragProjekt.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                End If
                IdACL = dt.Rows(0)("ID_ACL")
                dt = Nothing
                ' The button appears only if the FOERDERUNG license count is above zero.
                bbiForderung.Visibility = IIf(C_SharedData.Lizenz("FOERDERUNG") > 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
                uchKonto.ValueLock = C_Controls.IsLocked(alFieldEingabePlicht, uchKonto.Name)
            Case "ANGEBOT_KOPF"
                Dim dt As DataTable = C_Data.Table("SELECT IST_NETTO,ID_ACL FROM ANGEBOT_KOPF WHERE ID = 0" & IdKopf)
                rgNettoBrutto.SelectedIndex = If(dt.Rows(0)("IST_NETTO") = True, 0, 1)
                ucnMenge.ValueLock = False
                uchKonto.ValueLock = True
                IdACL = dt.Rows(0)("ID_ACL")
                dt = Nothing
            Case "VERTRAG_KOPF"
                Dim dt As DataTable = C_Data.Table("SELECT ID_ACL_ORG FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & IdKopf)
                ' Prefixing "0" turns a null ID_ACL_ORG into "0" rather than an empty string,
                ' while 17 becomes "017".
                IdACL = "0" & dt.Rows(0)("ID_ACL_ORG").ToString
                dt = Nothing
                rgNettoBrutto.SelectedIndex = 0
                ucnMenge.ValueLock = True
                uchKonto.ValueLock = True
            Case "AUFTRAG_KOPF_WAREN"
                btsiEdit.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                bbiAuftragProjekt.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiForderung.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                rgNettoBrutto.SelectedIndex = 0
                uchKonto.ValueLock = True

                Dim dtGet As DataTable
                dtGet = C_Data.Table("SELECT AUFTRAG_KOPF.ID_ACL_ORG FROM AUFTRAG_KOPF_WAREN " &
                                     " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID=AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF " &
                                     " WHERE AUFTRAG_KOPF_WAREN.ID = 0" & IdKopf)
                ' This is the only branch that checks for a missing row. If none is found, IdACL
                ' keeps its previous value.
                If dtGet.Rows.Count > 0 Then
                    IdACL = "0" & dtGet.Rows(0)("ID_ACL_ORG").ToString
                End If
                dtGet = Nothing
        End Select

        ' The mandatory-field list sets these locks first. The address category type can lock them
        ' further below, but never unlocks them.
        uchKunde.ValueLock = C_Controls.IsLocked(alFieldEingabePlicht, uchKunde.Name)
        uchLieferant.ValueLock = C_Controls.IsLocked(alFieldEingabePlicht, uchLieferant.Name)

        ' AUFTRAG_KOPF_WAREN is always treated as outgoing and not WB. The other tables read both
        ' flags from the T_KAT_ADRESS row referenced by the header.
        Select Case strTable
            Case "AUFTRAG_KOPF_WAREN"
                ist_Ausgang = True
                ist_WB = False
            Case Else
                Dim dt As DataTable = C_Data.Table("SELECT IST_AUSGANGSRECHNUNG,TYP,IST_WALDBESITZER FROM T_KAT_ADRESS WHERE ID = (" &
                                                   "SELECT ID_T_KAT_ADRESS FROM " & strTable & " WHERE ID = " & IdKopf & ")")
                ist_Ausgang = dt.Rows(0)("IST_AUSGANGSRECHNUNG")
                ist_WB = dt.Rows(0)("IST_WALDBESITZER")

                ' A TYP of "LIEFR" locks the supplier and "KUNDE" locks the customer. The check on
                ' ValueLock keeps a lock already set by the mandatory list from being cleared.
                If uchLieferant.ValueLock = False Then uchLieferant.ValueLock = dt.Rows(0)("TYP").ToString = "LIEFR"
                If uchKunde.ValueLock = False Then uchKunde.ValueLock = dt.Rows(0)("TYP").ToString = "KUNDE"

                dt = Nothing
        End Select

        rpgAuswahl.Text = ColString.Item("327")
        ' Taking items from a delivery note is offered only for RECH_KOPF with a LOGISTIK license.
        ' Enabled and Visibility use the same condition.
        bciArtikelAusLieferschein.Enabled = (C_SharedData.Lizenz("LOGISTIK") > 0) And strTable = "RECH_KOPF"
        bciArtikelAusLieferschein.Visibility = If(C_SharedData.Lizenz("LOGISTIK") > 0 And strTable = "RECH_KOPF", DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bciArtikelAusListen.Visibility = If(strTable = "RECH_KOPF", DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        ' Cleared for every table. It is refilled only for non-outgoing ANGEBOT_KOPF or RECH_KOPF
        ' headers below.
        uchMwstGutschrift.Value = ""
        Select Case strTable
            Case "ANGEBOT_KOPF", "RECH_KOPF"
                rpgAuswahl.Visible = True
                ' Counts the goods of the contract linked to this header. With zero, the catalog
                ' source is preselected and the contract option is disabled; otherwise the
                ' contract source is preselected.
                If C_Data.Table("SELECT COUNT(VERTRAG_WAREN.ID) From " & strTable & " INNER Join VERTRAG_WAREN ON " &
                                        "VERTRAG_WAREN.ID_VERTRAG_KOPF = " & strTable & ".ID_VERTRAG_KOPF WHERE " & strTable & ".ID = " & IdKopf).Rows(0)(0) = 0 Then
                    bciArtikelAusVertrag.Enabled = False
                    bciWarenkatalog.Checked = True
                    bciArtikelAusVertrag.Checked = False
                Else
                    bciArtikelAusVertrag.Enabled = True
                    bciWarenkatalog.Checked = False
                    bciArtikelAusVertrag.Checked = True
                End If

                If strTable = "RECH_KOPF" Then
                    Dim dt As DataTable = C_Data.Table("SELECT RECH_WAREN.ID FROM RECH_WAREN INNER JOIN HAB_WAREN_RECH_DATA ON HAB_WAREN_RECH_DATA.ID_RECH_WAREN = " &
                                                       "RECH_WAREN.ID WHERE RECH_WAREN.ID_RECH_KOPF = " & IdKopf)
                    ' Checked when at least one goods line of this record has HAB_WAREN_RECH_DATA
                    ' rows joined to it.
                    bciArtikelAusListen.Checked = (dt.Rows.Count <> 0)
                End If
                If Not ist_Ausgang Then
                    Dim dt As DataTable = C_Data.Table("SELECT T_MWST.ID, T_MWST.KURZ, T_MWST.LANG, T_MWST.PROZENT " & _
                                                       "FROM ADR INNER JOIN T_MWST ON T_MWST.ID = ADR.ID_T_MWST " & _
                                                       "WHERE ADR.ID IN (SELECT ID_ADR_KU FROM " & strTable & " WHERE ID = " & IdKopf & ")")
                    ' Presets the VAT only when the customer address yields exactly one rate. Tag
                    ' carries the percentage for later calculation.
                    If dt.Rows.Count = 1 Then
                        uchMwstGutschrift.ValueID = dt.Rows(0)("ID").ToString
                        uchMwstGutschrift.Value = dt.Rows(0)("KURZ").ToString
                        uchMwstGutschrift.ValueLong = dt.Rows(0)("LANG").ToString
                        uchMwstGutschrift.Tag = dt.Rows(0)("PROZENT")
                    End If
                    dt = Nothing
                End If
            Case "VERTRAG_KOPF", "AUFTRAG_KOPF_WAREN"
                rpgAuswahl.Visible = False
                bciWarenkatalog.Checked = True
                bciArtikelAusVertrag.Checked = False
        End Select

        C_Loc.LoadFormStrings(Me, True)
        Dim actionMan As New C_FormAction(Me)
        actionMan.InitCustomActionMenu()
        ' afb runs after a custom add-on action has executed.
        AddHandler actionMan.ActionAfterAddonExecuted, AddressOf afb

        ' Indents the three weight captions by four spaces.
        ucGewicht_Brutto.ValueCaption = "    " & ucGewicht_Brutto.ValueCaption
        ucGewicht_Netto.ValueCaption = "    " & ucGewicht_Netto.ValueCaption
        ucGewicht_Tara.ValueCaption = "    " & ucGewicht_Tara.ValueCaption

        ValueData()
        RefreshGrid(0)

        EnableButtons(True)

        'Spalten, Modelle
        InitModelle_Spalten(-1, 0)
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcRechWaren})

        rgNettoBrutto.Properties.Items(0).Description = ColString.Item("823")
        rgNettoBrutto.Properties.Items(1).Description = ColString.Item("824")

        ' Called once by hand, with no sender or arguments, so the state tied to the focused row
        ' matches the freshly loaded grid before any new line is started.
        gvRechWaren_FocusedRowChanged(Nothing, Nothing)

        If _bolNew Then bbiNeu.PerformClick()

        If addCaption = "" Then
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.Text = Me.Text & StrDup(10, " ") & addCaption
        End If
        rpgClose.Visible = Not isWizard

        'Einheit enablen ja nach dem was "Führend" ist 
        ucnEinhpreisNetto.ValueLock = rgNettoBrutto.SelectedIndex = 1
        ucnEinhpreisBrutto.ValueLock = rgNettoBrutto.SelectedIndex = 0
        CalcPreis()

        For iCol As Integer = 0 To gvRechWaren.Columns.Count - 1
            Dim colIsVisible As Boolean = gvRechWaren.Columns(iCol).Visible
            'Captions laden wenn nicht "versteckt"
            If ColumnGridCaption(gvRechWaren.Columns(iCol)) Then
                If colIsVisible = False Then gvRechWaren.Columns(iCol).Visible = False
            End If
        Next

        'modelle Laden
        loaddx(("0" & bsiModel_Spalten.Name), False)
        ' The custom ribbon action receives "rowId|IdKopf", with "0" as the row id when no row is
        ' focused, e.g. "0|42".
        actionMan.CustomRibbonAction(pStrTable, Function()
                                                    Dim id As String = "0"
                                                    If gvRechWaren.FocusedRowHandle >= 0 Then
                                                        id = gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID").ToString
                                                    End If
                                                    Return id & "|" & IdKopf
                                                End Function)

        ' Reset here, so the dialog's own handlers decide the return value.
        bolRun = False
        bolLoad = False
        ShowDialog()
        Return bolRun
    End Function
    ''' <summary>
    ''' Builds the list of mandatory, lockable fields for the current table. The key is a prefix
    ''' plus the address category TYP, e.g. "RECHFA_" and "KUNDE" give "RECHFA_KUNDE".
    ''' </summary>
    Private Sub RefreshEingabePlicht()
        alFieldEingabePlicht = New ArrayList
        Dim eingabePLichtSpeziell As String = ""
        Select Case strTable
            Case "RECH_KOPF"
                Dim dt As DataTable = C_Data.Table("SELECT TKA.TYP FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS TKA ON TKA.ID = RECH_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.ID=0" & IdKopf)
                ' Because of the LEFT JOIN, a header without an address category yields an empty
                ' TYP, so the key is just the prefix.
                If dt.Rows.Count > 0 Then eingabePLichtSpeziell = "RECHFA_" & dt.Rows(0)("TYP").ToString
                dt = Nothing

            Case "ANGEBOT_KOPF"
                Dim dt As DataTable = C_Data.Table("SELECT TKA.TYP FROM ANGEBOT_KOPF LEFT JOIN T_KAT_ADRESS TKA ON TKA.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS WHERE ANGEBOT_KOPF.ID=0" & IdKopf)
                If dt.Rows.Count > 0 Then eingabePLichtSpeziell = "ANGEBOTFA_" & dt.Rows(0)("TYP").ToString
                dt = Nothing

            Case "VERTRAG_KOPF"
                Dim dt As DataTable = C_Data.Table("SELECT TKA.TYP FROM VERTRAG_KOPF LEFT JOIN T_KAT_ADRESS TKA ON TKA.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE VERTRAG_KOPF.ID=0" & IdKopf)
                If dt.Rows.Count > 0 Then eingabePLichtSpeziell = "HOLZVERTRAGE_" & dt.Rows(0)("TYP").ToString
                dt = Nothing

            Case "AUFTRAG_KOPF_WAREN"
                eingabePLichtSpeziell = "AUFTRAGE"
        End Select

        ' Without a key, the list stays empty, so every IsLocked lookup in Run finds no entry. The
        ' search is limited to controls under "xtpWaren".
        If eingabePLichtSpeziell <> "" Then alFieldEingabePlicht = C_Controls.RefreshEingabePlicht(Me.Controls, eingabePLichtSpeziell, "xtpWaren")
    End Sub

    ''' <summary>
    ''' pValue True means browse mode: navigation and record commands are enabled, while save and
    ''' cancel are disabled and the detail fields in gcMain are locked. False reverses this.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)

        C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        ' Record commands need a writable form, browse mode and no active in-grid editing through
        ' btsiEdit.
        bbiNeu.Enabled = Not bolReadonly And pValue And Not btsiEdit.Checked
        bbiBearbeiten.Enabled = Not bolReadonly And pValue And gvRechWaren.FocusedRowHandle >= 0 And Not btsiEdit.Checked

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernNeu.Enabled = Not pValue
        bbiSpeichernKopie.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        bbiLoschen.Enabled = Not bolReadonly And pValue And gvRechWaren.FocusedRowHandle >= 0 And Not btsiEdit.Checked

        ' In-grid editing needs a focused row whose ID is not empty, so saved lines qualify and
        ' blank ones do not.
        btsiEdit.Enabled = Not bolReadonly And pValue And Convert.ToString(gvRechWaren.GetRowCellValue(gvRechWaren.FocusedRowHandle, "ID")) <> ""

        bbiUp.Enabled = Not bolReadonly And pValue And Convert.ToString(gvRechWaren.GetRowCellValue(gvRechWaren.FocusedRowHandle, "ID")) <> "" And Not btsiEdit.Checked
        bbiDown.Enabled = Not bolReadonly And pValue And Convert.ToString(gvRechWaren.GetRowCellValue(gvRechWaren.FocusedRowHandle, "ID")) <> "" And Not btsiEdit.Checked

        bbiAuftragProjekt.Enabled = Not bolReadonly And pValue And strTable = "RECH_KOPF" And Not btsiEdit.Checked
        bbiForderung.Enabled = Not bolReadonly And pValue And strTable = "RECH_KOPF" And Not btsiEdit.Checked

        bbiModelle.Enabled = pValue And Not btsiEdit.Checked
        bsiModel_Spalten.Enabled = pValue And Not btsiEdit.Checked
        bbiClose.Enabled = pValue And Not btsiEdit.Checked
        bbiWeiter.Enabled = pValue And Not btsiEdit.Checked

        bbiExport.Enabled = pValue And Not btsiEdit.Checked
        bbiPrintPreview.Enabled = pValue And Not btsiEdit.Checked

        ' The grid accepts direct input only while btsiEdit is checked; otherwise lines are edited
        ' through the detail fields.
        gvRechWaren.OptionsBehavior.Editable = btsiEdit.Checked
        gvRechWaren.OptionsSelection.EnableAppearanceFocusedCell = btsiEdit.Checked
        If pValue Then gvRechWaren.Focus()

    End Sub
End Class
