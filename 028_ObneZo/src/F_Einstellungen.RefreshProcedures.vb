' Fills the settings form's controls from stored option values, read by key through GetNumber and
' GetText, with a few areas drawn from SQL queries, app settings or the licence object instead.
' Each Refresh routine fills one settings area on its own, and no routine depends on another
' having run. The two export-path routines check the numbering of their OPTIONEN rows, rewrite
' those rows when the numbering has gaps, and only then bind the grid, rerunning the same query so
' the grid shows the rewritten rows. The custom-query routine reads nothing stored: it builds its
' grid rows in memory with defaults.
Imports LanviVo.C_Optionen
Imports DorlaVex
Imports JalviVia

Partial Public Class F_Einstellungen
Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "REFRESH-Prozedure"
#Region "Refresh Haupateinstellungen"
''' <summary>
''' Fills the main settings page. Each radio group is set by finding the item whose Tag equals the
''' stored value, and the first match ends the search.
''' </summary>
Private Sub RefreshHab()
    ' A stored value of 1 selects item 1; any other value, including 0, selects item 0.
    rgSTKL_Rindenabzug.SelectedIndex = IIf(GetNumber("STKL_BERECHNUNG_RINDENABZUG") = 1, 1, 0)

    Dim fieldVal As Byte = GetNumber("HAB_MENGE_RUNDUNG_EINZEL")
    For i As Integer = 0 To rgHabMengeRundungEinzel.Properties.Items.Count - 1
      If rgHabMengeRundungEinzel.Properties.Items(i).Tag = fieldVal Then
        rgHabMengeRundungEinzel.SelectedIndex = i
        Exit For
      End If
    Next
    ' Item 1 is the fallback only while the group has no selection. A selection left over from an
    ' earlier refresh is kept when no Tag matches.
    If rgHabMengeRundungEinzel.SelectedIndex < 0 Then rgHabMengeRundungEinzel.SelectedIndex = 1

    For i As Integer = 0 To rgLaengeRundungEinzel.Properties.Items.Count - 1
      ' The length rounding comes from the application settings key LAENGE_DEC, not from the
      ' options table, and that setting is read again for every item checked.
      If rgLaengeRundungEinzel.Properties.Items(i).Tag = LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC") Then
        rgLaengeRundungEinzel.SelectedIndex = i
        Exit For
      End If
    Next
    If rgLaengeRundungEinzel.SelectedIndex < 0 Then rgLaengeRundungEinzel.SelectedIndex = 1

    ' This option is text, so it is compared as a string with each item Tag; item 0 is the
    ' fallback.
    Dim fieldValText As String = GetText("HAB_NAME_UNQ_OVER")
    For i As Integer = 0 To rgHabUnqName.Properties.Items.Count - 1
      If rgHabUnqName.Properties.Items(i).Tag = fieldValText Then
        rgHabUnqName.SelectedIndex = i
        Exit For
      End If
    Next
    If rgHabUnqName.SelectedIndex < 0 Then rgHabUnqName.SelectedIndex = 0

    fieldValText = GetText("AUTOM_IMP_SI_IE_01")
    ' Index 2 is preset as the default. The loop below has no Exit For, so when several Tags
    ' match, the last matching item wins.
    rgSI_IE_01.SelectedIndex = 2
    For i As Integer = 0 To rgSI_IE_01.Properties.Items.Count - 1
      If rgSI_IE_01.Properties.Items(i).Tag = fieldValText Then
        rgSI_IE_01.SelectedIndex = i
      End If
    Next

    ' Cleared first so a missing option or a file that no longer exists leaves the field empty.
    ' ValueID keeps the full path and Value shows only the file name part.
    uchRepHabTemplate.ValueID = ""
    uchRepHabTemplate.Value = ""
    Dim Path As String = GetText("PFAD_HAB_VORLAGEN")
    If Path <> "" Then
      Dim _fi As New IO.FileInfo(Path)
      If _fi.Exists Then
        uchRepHabTemplate.ValueID = Path
        uchRepHabTemplate.Value = _fi.Name
      End If
    End If

    ' Each flag is checked for any nonzero stored number, so 0 or an absent value unchecks it.
    uccStklVerteilung.ValueChecked = GetNumber("STKL_VERTEILUNG") <> 0 '1-te Parameter
    uccVertragPreise.ValueChecked = GetNumber("VERTRAGPREISE_AKTUALIS") <> 0 '2-te Parameter
    uccAufragUpd.ValueChecked = GetNumber("HAB_AKTUALIS_AUFTRAG") <> 0 '3-te Parameter
    uccAutragNewHab.ValueChecked = GetNumber("HAB_NEU_AUFTRAG_KOPIE") <> 0 '4-te Parameter
    uccQuasatorWBRequired.ValueChecked = GetNumber("PFLICHT_QUASATOR_ADR_WB") <> 0 '5-te Parameter
    uccQuasatorImport.ValueChecked = GetNumber("IMPORT_KEIN_QUASATOR") <> 0 '6-te Parameter
    uccLosvorgabe.ValueChecked = GetNumber("LOSVORGABE_VERWENDEN") <> 0 '7-te Parameter
    uccDisableHabImpCheck.ValueChecked = GetNumber("DISABLE_SI_HE_04") <> 0 '8-te Parameter

    uccLosAutoIns.ValueChecked = GetNumber("HAB_LOS_KOPF_AUTO_INS") <> 0 '9-te Parameter
    uccPolterAutoIns.ValueChecked = GetNumber("POLTER_AUTO_INS") <> 0
    uccHabBtnVisible_Natural.ValueChecked = GetNumber("HAB_BTN_VISIBLE_NATURAL") <> 0
    uccHabBtnVisible_NhHolz.ValueChecked = GetNumber("HAB_BTN_VISIBLE_NH_HOLZ") <> 0
  End Sub
#End Region

#Region "Prozedur Refresh DB Sicherung"
  ''' <summary>
  ''' Fills the database backup settings: backup count, target path and the two on-close switches.
  ''' </summary>
  Private Sub RefreshDBSicherung()
    ucnAnzahl.Value = GetNumber("SICHERUNG_DB_ANZAHL")
    ' A count of 0 is shown as an empty field rather than as zero.
    If ucnAnzahl.Value = 0 Then ucnAnzahl.Value = ""

    ucPathSicherungsPfad.Value = GetText("SICHERUNG_DB_PATH")

    tsDBBeendenSpeichern.IsOn = GetNumber("SICHERUNG_DB_AM_SCHLIESSEN") <> 0
    tsDBBeendenSpeichernFragen.IsOn = GetNumber("SICHERUNG_DB_AM_SCHLIESSEN_FRAGEN") <> 0
  End Sub
#End Region

#Region "Prozedur Refresh Lizenz"
  ''' <summary>
  ''' Fills the licence page. Lizenz writes the key, company, street, mail and location into the
  ''' label texts and the email variable, which is read right after the call.
  ''' </summary>
  Private Sub RefreshLizenz()
    Dim _lic As New LanviVo.C_Licence
    Dim email As String = ""
    _lic.Lizenz(lcFirma_KEY.Text, lcFirma_Name.Text, lcFirma_Strasse.Text, email, lcFirma_PLZORT.Text)
    ' The Tags keep the raw mail and location text, because the location label text is combined
    ' with the mail below.
    lcFirma_Strasse.Tag = email
    lcFirma_PLZORT.Tag = lcFirma_PLZORT.Text
    ' With a mail, the label shows the mail, then a space, then the location; when the location is
    ' empty, no space is added and only the mail is shown.
    If email <> "" Then lcFirma_PLZORT.Text = email & IIf(lcFirma_PLZORT.Text = "", "", " ") & lcFirma_PLZORT.Text

    ' Lizenz_Modul returns an SQL statement; its result lists the licensed modules in the grid.
    Dim sql As String = _lic.Lizenz_Modul()
    gcLicence.DataSource = C_Data.Table(sql)
    gcLicence.RefreshDataSource()
  End Sub
#End Region

#Region "Prozedur Refresh Sync WW-BRIRIVO-DATEN"
#Region "Prozedur Refresh Sync WW-BRIRIVO-DATEN > Adressen"
  ''' <summary>
  ''' Loads the address import path and the list of export paths. Export paths are stored as rows
  ''' named ADR_EXPORT_XML, ADR_EXPORT_XML1, ADR_EXPORT_XML2 and so on, read in name order.
  ''' </summary>
  Private Sub RefreshSyncAdrPath()
    ucPathSyncImport.Value = GetText("ADR_IMPORT_XML")

    Dim sql As String = " SELECT OPTIONEN.ID," & "OPTIONEN.PROPERTY_NAME, OPTIONEN.TEXT_VALUE " &
                        " FROM OPTIONEN " &
                        " WHERE OPTIONEN.PROPERTY_NAME LIKE 'ADR_EXPORT_XML%'" &
                        " ORDER BY OPTIONEN.PROPERTY_NAME, OPTIONEN.ID "

    ' Row 0 may carry the bare name; every other row i must be named with suffix i. Example: names
    ' ADR_EXPORT_XML, ADR_EXPORT_XML1, ADR_EXPORT_XML3 fail at i = 2, which expects
    ' ADR_EXPORT_XML2.
    Dim isTrue As Boolean = True
    Dim oData As DataTable = C_Data.Table(sql)
    For i As Integer = 0 To oData.Rows.Count - 1
      If Not (i = 0 AndAlso oData.Rows(i).Item("PROPERTY_NAME") = "ADR_EXPORT_XML") Then
        If oData.Rows(i).Item("PROPERTY_NAME") <> "ADR_EXPORT_XML" & i Then
          isTrue = False
          Exit For
        End If
      End If
    Next

    ' All export rows are deleted and written again from the copy already read into oData, in the
    ' same order: the first row gets the bare name and later rows get suffixes 1, 2, and so on,
    ' which closes the gaps.
    If isTrue = False Then
      C_Data.ExecuteSQL("DELETE " & " FROM OPTIONEN " & " WHERE OPTIONEN.PROPERTY_NAME LIKE 'ADR_EXPORT_XML%'")
      For i As Integer = 0 To oData.Rows.Count - 1
        SetText("ADR_EXPORT_XML" & If(i = 0, "", i), oData.Rows(i).Item("TEXT_VALUE").ToString)
      Next
    End If

    ' Queried again after any rewrite so the grid binds to the current rows and IDs.
    gcSyncPathAdr.DataSource = C_Data.Table(sql)

    ' Only the path column stays visible; ID and PROPERTY_NAME are hidden but stay in the bound
    ' data.
    With gvSyncPathAdr
      For i As Integer = 0 To .Columns.Count - 1
        Select Case .Columns(i).FieldName
          Case "TEXT_VALUE"
            .Columns(i).Caption = ColString("665") ' Pfade
          Case Else
            .Columns(i).Visible = False
        End Select
      Next
      .ClearGrouping()
    End With

    gcSyncPathAdr.ForceInitialize()
    gvSyncPathAdr.OptionsSelection.EnableAppearanceFocusedCell = False

  End Sub
#End Region
#Region "Prozedur Refresh Sync WW-BRIRIVO-DATEN > WPV"
  ''' <summary>
  ''' Same numbering check and rewrite as for the address paths, applied to the WPV_EXPORT_XML rows.
  ''' </summary>
  Private Sub RefreshSyncWPVPath()
    ucPathSyncWPVimp.Value = GetText("WPV_IMPORT_XML")

    Dim sql As String = " SELECT OPTIONEN.ID," & "OPTIONEN.PROPERTY_NAME, OPTIONEN.TEXT_VALUE " &
                        " FROM OPTIONEN " &
                        " WHERE OPTIONEN.PROPERTY_NAME LIKE 'WPV_EXPORT_XML%'" &
                        " ORDER BY OPTIONEN.PROPERTY_NAME, OPTIONEN.ID "

    Dim isTrue As Boolean = True
    Dim oData As DataTable = C_Data.Table(sql)
    For i As Integer = 0 To oData.Rows.Count - 1
      If Not (i = 0 AndAlso oData.Rows(i).Item("PROPERTY_NAME") = "WPV_EXPORT_XML") Then
        If oData.Rows(i).Item("PROPERTY_NAME") <> "WPV_EXPORT_XML" & i Then
          isTrue = False
          Exit For
        End If
      End If
    Next

    If isTrue = False Then
      C_Data.ExecuteSQL("DELETE " & " FROM OPTIONEN " & " WHERE OPTIONEN.PROPERTY_NAME LIKE 'WPV_EXPORT_XML%'")
      For i As Integer = 0 To oData.Rows.Count - 1
        SetText("WPV_EXPORT_XML" & If(i = 0, "", i), oData.Rows(i).Item("TEXT_VALUE").ToString)
      Next
    End If

    gcSyncPathWPV.DataSource = C_Data.Table(sql)

    ' Takes the focus off any row before the columns are adjusted for the newly bound data.
    gvSyncPathWPV.FocusInvalidRow()
    With gvSyncPathWPV
      For i As Integer = 0 To .Columns.Count - 1
        Select Case .Columns(i).FieldName
          Case "TEXT_VALUE"
            .Columns(i).Caption = ColString("665") ' Pfade
          Case Else
            .Columns(i).Visible = False
        End Select
      Next
      .ClearGrouping()
    End With

    gcSyncPathWPV.ForceInitialize()
    gvSyncPathWPV.OptionsSelection.EnableAppearanceFocusedCell = False

  End Sub
#End Region

#End Region

#Region "Prozedur Refresh Upgrade"
  ''' <summary>
  ''' Fills the upgrade settings: local path, version switch, FTP source and the admin user.
  ''' </summary>
  Private Sub RefreshUpgrade()
    ucpcUpgradePath.Value = GetText("UPGRADE_PATH")
    uccUpgrade.ValueChecked = (GetNumber("UPGRADE_VERSION") <> 0)

    ' Everything is reset first so values from an earlier load do not remain when the queries
    ' below return no rows.
    uctUpgradeFTP.Value = ""
    uccUpgradeFTP.ValueChecked = False
    uchUpgradeAdminUser.ValueID = ""
    uchUpgradeAdminUser.Value = ""
    uchUpgradeAdminUser.ValueLong = ""
    ' Only an entry that belongs to no user and has UNZULASSIG = 0 counts; if there are several,
    ' the first row is used.
    Dim dt = DorlaVex.C_Data.Table("SELECT URL_PATH " &
                                     " FROM EINST_FTP" &
                                     " WHERE ID_USERS IS NULL AND UNZULASSIG = 0 AND PROPERTY_NAME ='UPGRADE_VERSION'")
    If dt.Rows.Count > 0 Then
      uctUpgradeFTP.Value = dt.Rows(0)("URL_PATH").ToString
      uccUpgradeFTP.ValueChecked = True
    End If
    dt = Nothing

    ' The leading 0 is concatenated with the stored user ID, so 7 becomes ID=07, which SQL reads
    ' as the number 7; a missing option gives ID=00, which matches ID 0.
    dt = DorlaVex.C_Data.Table("SELECT ID ,KURZ, LANG FROM USERS WHERE ID=0" & GetNumber("UPGRADE_USERS_ID"))
    If dt.Rows.Count > 0 Then
      uchUpgradeAdminUser.ValueID = dt.Rows(0)("ID").ToString
      uchUpgradeAdminUser.Value = dt.Rows(0)("KURZ").ToString
      uchUpgradeAdminUser.ValueLong = dt.Rows(0)("LANG").ToString
    End If
    dt = Nothing

    ' The local path is locked whenever an FTP source was found.
    ucpcUpgradePath.ValueLock = uccUpgradeFTP.ValueChecked
  End Sub
#End Region

#Region "Prozedur Refesh Angepasste Abfragen"
  ''' <summary>
  ''' Builds the list of custom stored-procedure entries in memory and shows it in the grid. Only
  ''' the procedure name column is made editable.
  ''' </summary>
  Private Sub RefreshAngepassteAbfragen()

    Dim oData = New DataTable
    oData.Columns.Add("OPTIONEN_NAME", GetType(String))
    oData.Columns.Add("CAPTION", GetType(String))
    oData.Columns.Add("IS_MANUAL", GetType(Boolean))
    oData.Columns.Add("SP_NAME", GetType(String))
    oData.Columns.Add("SP_NAME_SYSTEM", GetType(String))

    ' Creates a row but does not add it. Each entry starts with IS_MANUAL False and SP_NAME equal
    ' to the system name, and SP_NAME_SYSTEM keeps that default.
    Dim rowAdd = Function(ByVal optName As String, ByVal caption As String, ByVal spNameSys As String) As DataRow
                   Dim row As DataRow = oData.NewRow
                   row.Item("OPTIONEN_NAME") = optName
                   row.Item("CAPTION") = caption
                   row.Item("IS_MANUAL") = False
                   row.Item("SP_NAME") = spNameSys
                   row.Item("SP_NAME_SYSTEM") = spNameSys
                   Return row
                 End Function

    oData.Rows.Add(rowAdd("SQLspAdrDokumente", ColString("660"), "wfp_ADR_WFP32_DOCUMENTE_SEL"))
    oData.Rows.Add(rowAdd("SQLspWPVleistung", ColString("2537"), "wfp_WPV_NACHWEIS_SEL"))
    oData.Rows.Add(rowAdd("SQLspWPVplan", ColString("2538"), "wfp_WPV_PLAN_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_SIN", ColString("2178"), "wfp_BRIRIVO_JALVEVIA_SUPPLY_INFORMATION_NOTE_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_DC", ColString("2541"), "wfp_BRIRIVO_JALVEVIA_DELIVERY_CONFIRMATION_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_TO", ColString("2179"), "wfp_BRIRIVO_JALVEVIA_TRANSPORT_ORDER_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_TDN", ColString("2559"), "wfp_BRIRIVO_JALVEVIA_TRANSPORT_DELIVERY_NOTE_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_AN", ColString("2704"), "wfp_BRIRIVO_JALVEVIA_ACCEPTANCE_NOTE_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_CONTRACT", ColString("5127"), "wfp_BRIRIVO_JALVEVIA_CONTRACT_DATA_SEL"))
    ' Mail variants reuse the caption of their base entry with the suffix -eMail.
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_SIN_MAIL", ColString("2178") & "-eMail", "wfp_BRIRIVO_JALVEVIA_SUPPLY_INFORMATION_NOTE_MAIL_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_DC_MAIL", ColString("2541") & "-eMail", "wfp_BRIRIVO_JALVEVIA_DELIVERY_CONFIRMATION_MAIL_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_TO_MAIL", ColString("2179") & "-eMail", "wfp_BRIRIVO_JALVEVIA_TRANSPORT_ORDER_MAIL_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_TDN_MAIL", ColString("2559") & "-eMail", "wfp_BRIRIVO_JALVEVIA_TRANSPORT_DELIVERY_NOTE_MAIL_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_AN_MAIL", ColString("2704") & "-eMail", "wfp_BRIRIVO_JALVEVIA_ACCEPTANCE_NOTE_MAIL_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_STATUS", ColString("4371"), "wfp_BRIRIVO_JALVEVIA_STATUS_SEL"))
    oData.Rows.Add(rowAdd("SQLspJALVEVIA_STATUS_DETAIL", ColString("4372"), "wfp_BRIRIVO_JALVEVIA_STATUS_DETAIL_SEL"))
    oData.Rows.Add(rowAdd("SQLspBRIRIVO_HAB_ZUORDNEN", ColString("3328"), "wfp_BRIRIVO_LIEFERSCHEIN_ABGLEICH_HAB_ZUORDNEN"))
    oData.Rows.Add(rowAdd("SQLspBRIRIVO_VERM_UPD", ColString("3959"), "wfp_BRIRIVO_LIEFERSCHEIN_VERMARKTUNG_UPD"))
    oData.Rows.Add(rowAdd("SQLspBRIRIVO_WB_VERTRAG_SEL", ColString("3960"), "wfp_BRIRIVO_LIEFERSCHEIN_WB_VERTRAG_SEL"))
    oData.Rows.Add(rowAdd("SQLspBRIRIVO_TA_ASSISTENT_DC_SEL", ColString("4248"), "wfp_BRIRIVO_TRANSPORTAUFTRAG_ASSISTENT_DC_SEL"))
    oData.Rows.Add(rowAdd("SQLspBRIRIVO_LIEFERSCHEIN_JALVEVIA", ColString("4977"), "wfp_BRIRIVO_LIEFERSCHEIN_AUS_JALVEVIA"))
    oData.Rows.Add(rowAdd("SQLspCIM_VERM_UPD", ColString("4168"), "wfp_CIM_VERMARKTUNG_UPD"))
    ' This caption is a fixed text, not a ColString lookup.
    oData.Rows.Add(rowAdd("SQLspAuftrag", "Auftrag$", "wfp_AUFTRAG_KOPF_INFO"))
    oData.Rows.Add(rowAdd("SQLspErloes", ColString("3326"), "wfp_RECH_ERLOES_CALC"))
    oData.Rows.Add(rowAdd("SQLspHAB_ZERT_FILL_EK", ColString("3522"), "wfp_HAB_ZERT_EK_FILL"))
    oData.Rows.Add(rowAdd("SQLspHAB_ZERT_FILL_VK", ColString("5419"), "wfp_HAB_ZERT_VK_FILL"))
    oData.Rows.Add(rowAdd("SQLspHAB_ZERT_SYNC", ColString("3523"), "wfp_HAB_ZERT_EK_VK_SYNC"))
    oData.Rows.Add(rowAdd("SQLspOBRINO_VOLLZUG_HOLZ", ColString("4376"), "wfp_OBRINO_VOLLZUG_HOLZLISTEN_SEL"))
    oData.Rows.Add(rowAdd("SQLspOBRINO_PlanSortimentUpd", ColString("4077"), "wfp_OBRINO_PLAN_SORTIMENT_BEZEICHNUNG_UPD"))
    oData.Rows.Add(rowAdd("SQLspRechELDAT", ColString("4696"), "wfp_RECH_KOPF_ELDAT_SEL"))
    oData.Rows.Add(rowAdd("SQLspRechXRECH", ColString("4728"), "wfp_RECH_XRECHNUNG_SEL"))
    oData.Rows.Add(rowAdd("SQLspBMEldatDoc", ColString("4745"), "wfp_BM_KOPF_ELDAT_EXPORT_DOKUMENT"))
    oData.Rows.Add(rowAdd("SQLspBMEldatAdr", ColString("4746"), "wfp_BM_KOPF_ELDAT_EXPORT_ADR"))
    oData.Rows.Add(rowAdd("SQLspBMEldatHolz", ColString("4747"), "wfp_BM_KOPF_ELDAT_EXPORT_HOLZ"))
    oData.Rows.Add(rowAdd("SQLspBMEldatEudr", ColString("5126"), "wfp_BM_KOPF_ELDAT_EXPORT_EUDR"))
    oData.Rows.Add(rowAdd("SQLspWEB_ZE_ASSISTENT_AUFTRAG_DEFINITON_SEL", ColString("4871"), "wfp_WEB_ZE_ASSISTENT_AUFTRAG_DEFINITON_SEL"))
    oData.Rows.Add(rowAdd("SQLspAUFTRAG_WEB_GRID_SEL", ColString("5059"), "wfp_AUFTRAG_WEB_GRID_SEL"))
    oData.Rows.Add(rowAdd("SQLspEUDRService_SEL", ColString("5072"), "wfp_EUDR_SERVICE_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspCIM_LFS_ABGLEICH_SEL", ColString("5106"), "wfp_CIM_LIEFERSCHEIN_ABGLEICH_DATA_SEL"))
    oData.Rows.Add(rowAdd("SQLspAUFTRAG_RECH_SEL", ColString("5107"), "wfp_AUFTRAG_RECH_SEL"))
    oData.Rows.Add(rowAdd("SQLspWEB_ADR_GRID_SEL", ColString("5108"), "wfp_WEB_ADR_GRID_SEL"))

    gcCustomSP.DataSource = oData
    ' Forces the grid to create its columns from the table now, so the loop below can find them by
    ' field name.
    gcCustomSP.ForceInitialize()

    gvCustomSP.OptionsSelection.EnableAppearanceFocusedCell = False
    With gvCustomSP
      For i As Integer = 0 To .Columns.Count - 1
        Select Case .Columns(i).FieldName
          Case "CAPTION"
            .Columns(i).Caption = ColString("3524") 'SP_Name
            ' The caption column is read-only. SP_NAME gets a text editor built by
            ' FormatColText(200), and the key and system-name columns are hidden, including from
            ' the customization form.
            C_GridDX.ColumnDisabled(.Columns(i))
          Case "IS_MANUAL"
            .Columns(i).Caption = ColString("2535") 'Manuell
          Case "SP_NAME"
            .Columns(i).Caption = ColString("3525") 'Stord Prozedute Name
            .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColText(200)
          Case Else
            .Columns(i).Visible = False
            .Columns(i).OptionsColumn.ShowInCustomizationForm = False
        End Select
      Next
    End With
    ' Column widths are fitted after the captions are set, so the new caption texts are measured.
    gvCustomSP.BestFitColumns()

  End Sub
#End Region
#End Region

End Class
