' Loads stored settings into the editors on several pages of the settings form, with one Refresh
' method per page. Each method reads option values through C_Optionen.GetText or GetNumber, and
' some also query tables through C_DATA.Table, then writes the results into the page's controls.
' Numeric flags become checkboxes, and radio groups select the item whose Tag equals the stored
' text. A template path is shown only when its file exists, with the full path kept as ValueID and
' the file name as Value. ValueData_LogistikJALVEVIA builds the template pick lists from the
' folder held in ucPathTemplates, which RefreshPath fills, and it clears the selections that
' RefreshLogistikJALVEVIA set.
Imports DevExpress.XtraBars
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Columns
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports ObraBex
Imports LanviVo
Imports WfpLocCore.C_Loc
Imports LanviVo.c_lib
Imports WfpLocCore
Imports DorlaVex
Imports JalviVia.C_GridDX
Imports CalbeTra
Imports CalbeTra.c_define
Imports LanreTo.c_ListClass
Imports CalneRio
Imports LanreTo

Partial Public Class F_Einstellungen
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Map"

  ''' <summary>
  ''' Fills the map page with the QGIS template path, the SRID and its description, the WGS84
  ''' display format, and the colours, transparency, border widths, marker icons and tooltip sizes
  ''' for normal and active polygons and POIs.
  ''' </summary>
  Private Sub RefreshMap()
    Dim TmpSql As String
    Dim TmpDt, TmpDt1 As DataTable

    uctGISPath.Value = C_Optionen.GetText("QGIS_TEMPLATE")

    Dim TmpSrid As Integer = C_Optionen.GetNumber("STANDART_SRID")
    ' A stored SRID of 0 is replaced by 4326 in both ValueID and Value. Any other number is used
    ' as it stands.
    uchMapSrid.ValueID = If(TmpSrid = 0, 4326, TmpSrid)
    uchMapSrid.Value = If(TmpSrid = 0, 4326, TmpSrid)
    ' The condition text is "NUMMER =0" followed by the ID, so an ID of 4326 gives "NUMMER
    ' =04326". Only the LANG column is read.
    TmpSql = "SELECT LANG " &
             " FROM T_GEO_SRID " &
             "WHERE NUMMER =0" & uchMapSrid.ValueID
    TmpDt = C_DATA.Table(TmpSql)
    ' When no row matches, ValueLong keeps whatever it held before.
    If TmpDt.Rows.Count > 0 Then
      uchMapSrid.ValueLong = TmpDt.Rows(0)(0).ToString
    End If
    TmpDt = Nothing

    Dim WGS84Format = C_Optionen.GetText("WGS84_FORMAT")
    TmpSql = "SELECT ID, KURZ, LANG " &
             " FROM T_GEO_WGS84_FORMAT " &
             "WHERE NUMMER ='" & Replace(WGS84Format, "'", "''") & "'"
    TmpDt1 = C_DATA.Table(TmpSql)
    ' Without a matching row, all three uchWgs84Format fields keep their earlier content.
    If TmpDt1.Rows.Count > 0 Then
      uchWgs84Format.ValueID = TmpDt1.Rows(0)("ID").ToString
      uchWgs84Format.Value = TmpDt1.Rows(0)("KURZ").ToString
      uchWgs84Format.ValueLong = TmpDt1.Rows(0)("LANG").ToString
    End If
    TmpDt1 = Nothing

    With C_AppSettings.Polygon
      ' Each colour is handed to its editor as the Int32 from ToArgb, so alpha, red, green and
      ' blue go in as one number.
      ceGeoPolygonBackground.EditValue = Convert.ToInt32(.BackgroundColor.ToArgb())
      ucnGeoPolygonBckgTransparent.Value = .IndexTransparent
      ceGeoPolygonBorder.EditValue = Convert.ToInt32(.BorderColor.ToArgb())
      ucnGeoPolygonBorderWidth.Value = .Border.Width
    End With
    With C_AppSettings.PolygonActive
      ceGeoPolygonActBackground.EditValue = Convert.ToInt32(.BackgroundColor.ToArgb())
      ucnGeoPolygonActBckgTransparent.Value = .IndexTransparent
      ceGeoPolygonActBorder.EditValue = Convert.ToInt32(.BorderColor.ToArgb())
      ucnGeoPolygonActBorderWidth.Value = .Border.Width
    End With
    With C_AppSettings.POI
      ' The marker icon name serves as both the ID and the displayed text. The same holds for the
      ' active POI marker below.
      uchGeoPOIMarker.ValueID = .MarkerIconName
      uchGeoPOIMarker.Value = .MarkerIconName
      ucnGeoPOIToolTipSize.Value = .ToolTipSize
    End With
    With C_AppSettings.POIActive
      uchGeoPOIActMarker.ValueID = .MarkerIconName
      uchGeoPOIActMarker.Value = .MarkerIconName
      ucnGeoPOIActToolTipSize.Value = .ToolTipSize
    End With

  End Sub

#End Region

#Region "Map - GMap"

  ''' <summary>
  ''' Fills the map provider grid, the licence text, the NavLog demo checkbox and the access mode
  ''' radio group.
  ''' </summary>
  Private Sub RefreshGMap()
    Dim TmpIdx As Integer 'hilfsindex
    Dim x As Boolean
    Dim TmpValue As String

    ' Columns are captioned by field name through ColString. LDNR also gets a "##0" number format.
    gcMapProvider.DataSource = C_DATA.Table("wfp_T_GMAP_PROVIDER_SEL")
    With gvMapProvider
      For i As Integer = 0 To .Columns.Count - 1
        Select Case .Columns(i).FieldName
          Case "LANG"
            .Columns(i).Caption = ColString.Item("1163")
          Case "AUSWAHL"
            .Columns(i).Caption = ColString.Item("1164")
          Case "LDNR"
            .Columns(i).Caption = ColString.Item("265")
            .Columns(i).ColumnEdit = FormatColNum("##0")
          Case Else
            ' Any column other than LANG, AUSWAHL or LDNR is hidden, so extra columns returned by
            ' the source stay out of view.
            .Columns(i).Visible = False
        End Select
      Next
    End With

    lcMapLicence.Text = MeldungText("IN-GM-01")

    ' Only the exact text "1" checks the box. Any other value leaves x at its default of False.
    If C_Optionen.GetText("GMAP_NAVLOG_LAT") = "1" Then
      x = True
    End If
    uccNavLogDemo.ValueChecked = x
    ' The handler is called directly after the checkbox is set, so its dependent logic runs with
    ' the loaded value.
    uccNavLogDemo_ValueChanged()

    TmpValue = C_Optionen.GetText("GMAP_ACCESS_MODE")
    ' The first item whose Tag equals the stored text is selected, and Exit For stops the search
    ' there.
    For TmpIdx = 0 To rgMapAccessMode.Properties.Items.Count - 1
      If rgMapAccessMode.Properties.Items.Item(TmpIdx).Tag = TmpValue Then
        rgMapAccessMode.SelectedIndex = TmpIdx
        Exit For
      End If
    Next
    ' If nothing matched, SelectedIndex keeps its previous value. It falls back to the first item
    ' only when it is still negative, for example on the first load with an empty option.
    If rgMapAccessMode.SelectedIndex < 0 Then rgMapAccessMode.SelectedIndex = 0
  End Sub

#End Region

#Region "Import Export"

  ''' <summary>
  ''' Fills the import/export page with the last export dates, the ADR and WPV run modes, and the
  ''' XLSX print flag.
  ''' </summary>
  Private Sub RefreshImpExp()
    Dim TmpStr As String
    Dim TmpArr() As String
    ucdDeleteTo.Enabled = False

    TmpStr = C_Optionen.GetText("LAST_ADR_EXPORT")
    If TmpStr <> "" Then
      ' Only the first 10 characters are used, split at dots in day.month.year order. Parts 2, 1
      ' and 0 become year, month and day for DateSerial.
      TmpArr = Mid(TmpStr, 1, 10).Split(".")
      ' Exactly three parts are required. Otherwise the date editor keeps its current value.
      If UBound(TmpArr) = 2 Then
        ucdLastAdrExp.Value = DateSerial(TmpArr(2), TmpArr(1), TmpArr(0))
      End If
    End If
    TmpStr = C_Optionen.GetText("LAST_WPV_EXPORT")
    If TmpStr <> "" Then
      TmpArr = Mid(TmpStr, 1, 10).Split(".")
      If UBound(TmpArr) = 2 Then
        ucdLastWPVExp.Value = DateSerial(TmpArr(2), TmpArr(1), TmpArr(0))
      End If
    End If

    ' Codes 1 to 3 map to fixed labels, and ValueID and Value both get the code. Any other stored
    ' value, including empty, clears all three fields.
    Select Case C_Optionen.GetText("EXP_IMP_ADR")
      Case "1"
        uchAdr.ValueID = "1"
        uchAdr.Value = "1"
        uchAdr.ValueLong = "Manuell"
      Case "2"
        uchAdr.ValueID = "2"
        uchAdr.Value = "2"
        uchAdr.ValueLong = "Beim Programmstart"
      Case "3"
        uchAdr.ValueID = "3"
        uchAdr.Value = "3"
        uchAdr.ValueLong = "Beim Modulverzeichnis"
      Case Else
        uchAdr.ValueID = ""
        uchAdr.Value = ""
        uchAdr.ValueLong = ""
    End Select

    Select Case C_Optionen.GetText("EXP_IMP_WPV")
      Case "1"
        uchWPV.ValueID = "1"
        uchWPV.Value = "1"
        uchWPV.ValueLong = "Manuell"
      Case "2"
        uchWPV.ValueID = "2"
        uchWPV.Value = "2"
        uchWPV.ValueLong = "Beim Programmstart"
      Case "3"
        uchWPV.ValueID = "3"
        uchWPV.Value = "3"
        uchWPV.ValueLong = "Beim Modulverzeichnis"
      Case Else
        uchWPV.ValueID = ""
        uchWPV.Value = ""
        uchWPV.ValueLong = ""
    End Select
    ' The WPV handler runs after the selection is set, so anything it derives reflects the loaded
    ' mode.
    uchWPV_ValueChanged()

    ' The box is checked only when PRINT_XLS is exactly 1.
    uccPrintXLSX.ValueChecked = (C_Optionen.GetNumber("PRINT_XLS") = 1)
  End Sub


#End Region

#Region "Pfade"

  ''' <summary>
  ''' Fills the path editors from their options, sets the document-in-filesystem checkboxes, and
  ''' loads the address-export FTP target.
  ''' </summary>
  Private Sub RefreshPath()
    Dim TmpDt As DataTable
    Dim TmpSql As String

    ucPathAusdruckeTemp.Value = C_Optionen.GetText("AUSDRUCK_TEMP")
    UcPathAdresseDokumenten.Value = C_Optionen.GetText("ADR_DOKUMENTEN")
    ucPathTemplates.Value = C_Optionen.GetText("PFAD_TEMPLATES")
    ucPathObneZoPortServices.Value = C_Optionen.GetText("WFPNGPORTAL_SERVICES_XML")
    ucPathNGgis.Value = C_Optionen.GetText("OBNEZO_GIS")
    ucPathSEPA.Value = C_Optionen.GetText("PFAD_SEPA")
    ucPathAuftragVorlagen.Value = C_Optionen.GetText("PFAD_AUFTRAG_VORLAGEN")
    ucPathGisImport.Value = C_Optionen.GetText("PFAD_GIS_IMP_FILE")
    ucPathCimImport.Value = C_Optionen.GetText("PFAD_CIM_IMP")
    ucPathADR_ExportCsv.Value = C_Optionen.GetText("ADR_EXPORT_CSV")
    ucPathReportExe.Value = C_Optionen.GetText("PFAD_OLD_DX_REPORT_EXE")

    ucPathDokRechInFilesystem.Value = C_Optionen.GetText("DOK_IN_FILESYSTEM_RECH")
    ' The checkbox is derived from whether a path is stored. An empty path gives an unchecked box
    ' and a locked path editor. The BM and Polter pairs below follow the same rule.
    uccDokRechInFilesystem.ValueChecked = (ucPathDokRechInFilesystem.Value <> "")
    ucPathDokRechInFilesystem.ValueLock = Not uccDokRechInFilesystem.ValueChecked

    ucPathDokBMInFilesystem.Value = C_Optionen.GetText("DOK_IN_FILESYSTEM_BM")
    uccDokBMInFilesystem.ValueChecked = (ucPathDokBMInFilesystem.Value <> "")
    ucPathDokBMInFilesystem.ValueLock = Not uccDokBMInFilesystem.ValueChecked

    ucPathPolterFotoInFilesystem.Value = C_Optionen.GetText("DOK_IN_FILESYSTEM_POLTER")
    uccDokPolterFotoInFilesystem.ValueChecked = (ucPathPolterFotoInFilesystem.Value <> "")
    ucPathPolterFotoInFilesystem.ValueLock = Not uccDokPolterFotoInFilesystem.ValueChecked

    'FTP
    ' Address Import Export
    TmpSql = " SELECT ID, URL_PATH FROM EINST_FTP " &
             "WHERE ID_USERS IS NULL" &
             "  AND ISNULL(UNZULASSIG,0) = 0 " &
             "AND PROPERTY_NAME ='ADR_EXPORT_CSV'"
    ' The query reads the shared entry (no ID_USERS) whose UNZULASSIG is 0 or null. Only the first
    ' returned row is used.
    TmpDt = C_DATA.Table(TmpSql)
    If TmpDt.Rows.Count > 0 Then
      uctFTP_ADR_ExportCsv.Value = TmpDt.Rows(0)("URL_PATH").ToString
      uccFTP_ADR_ExportCsv.ValueChecked = True
    Else
      uctFTP_ADR_ExportCsv.Value = ""
      uccFTP_ADR_ExportCsv.ValueChecked = False
    End If
    TmpDt = Nothing


  End Sub

#End Region

#Region "Logistik JALVEVIA"

  Private Sub RefreshLogistikJALVEVIA()
    ' Each entry pairs a control with a key, and the option name is built from the key. For
    ' example, "BRIRIVO_BM" reads "PFAD_BRIRIVO_BM_VORLAGEN". ValueData_LogistikJALVEVIA repeats this list, so
    ' the two lists must stay the same.
    Dim LstValue As New ArrayList

    LstValue.Add({uchBririvoLIDefTemplate, "BRIRIVO_LI"})
    LstValue.Add({uchBririvoTADefTemplate, "BRIRIVO_TA"})
    LstValue.Add({uchBririvoBMDefTemplate, "BRIRIVO_BM"})
    LstValue.Add({uchBririvoANDefTemplate, "BRIRIVO_AN"})
    LstValue.Add({uchBririvoANHDefTemplate, "BRIRIVO_ANH"})

    ' Each control is cleared first, so an empty option or a file that no longer exists leaves it
    ' blank.
    For i As Integer = 0 To LstValue.Count - 1
      Dim TmpUc As ucHelp = LstValue.Item(i)(0)
      TmpUc.ValueID = ""
      TmpUc.Value = ""
      Dim TmpTemplateAN As String = C_Optionen.GetText("PFAD_" & LstValue.Item(i)(1) & "_VORLAGEN")
      If TmpTemplateAN <> "" Then
        Dim TmpFi As New System.IO.FileInfo(TmpTemplateAN)
        ' ValueID keeps the full path and Value shows only the file name. For example,
        ' "C:\T\BRIRIVO_LI_a.repx" shows as "BRIRIVO_LI_a.repx".
        If TmpFi.Exists Then
          TmpUc.ValueID = TmpTemplateAN
          TmpUc.Value = TmpFi.Name
        End If
      End If
    Next

    uctBririvoBMPoiSymbol.Value = C_Optionen.GetText("BRIRIVO_BM_KARTE_SYMBOL")
    ' These two flags count as checked only when the number is exactly 1.
    uccLieferscheinVermCopyNull.ValueChecked = (C_Optionen.GetNumber("LIEFERSCHEIN_VERM_COPY_NULL") = 1)
    uccBRIRIVOMengeIgnore.ValueChecked = (C_Optionen.GetNumber("BRIRIVO_ZUGEORG_MENGE_IGNORE") = 1)
  End Sub

  ''' <summary>
  ''' Builds the pick list for each of the five template controls from the .repx files whose names
  ''' start with that control's key in the templates folder.
  ''' </summary>
  Private Sub ValueData_LogistikJALVEVIA()
    Dim LstValue As New ArrayList
    Dim TmpSql As String

    LstValue.Add({uchBririvoLIDefTemplate, "BRIRIVO_LI"})
    LstValue.Add({uchBririvoTADefTemplate, "BRIRIVO_TA"})
    LstValue.Add({uchBririvoBMDefTemplate, "BRIRIVO_BM"})
    LstValue.Add({uchBririvoANDefTemplate, "BRIRIVO_AN"})
    LstValue.Add({uchBririvoANHDefTemplate, "BRIRIVO_ANH"})

    For i As Integer = 0 To LstValue.Count - 1
      Dim TmpUc As ucHelp = LstValue.Item(i)(0)
      TmpUc.ValueID = ""
      TmpUc.Value = ""
      Dim TmpFiles() As System.IO.FileInfo = Array.Empty(Of System.IO.FileInfo)
      ' Environment variables in the folder path are expanded first. If the folder is missing,
      ' TmpFiles stays empty.
      If System.IO.Directory.Exists(C_format.PathEnviroVariables(ucPathTemplates.Value)) Then
        Dim TmpDi As New System.IO.DirectoryInfo(C_format.PathEnviroVariables(ucPathTemplates.Value))
        ' The pattern needs an underscore right after the key. So "BRIRIVO_AN_*.repx" does not match
        ' "BRIRIVO_ANH_x.repx", and the AN and ANH lists stay separate.
        TmpFiles = TmpDi.GetFiles(LstValue.Item(i)(1) & "_*.repx")
      End If
      TmpSql = ""
      For ii As Integer = 0 To TmpFiles.Length - 1
        ' "UNION ALL" goes between entries but not before the first, so two files give "SELECT …
        ' UNION ALL SELECT …". ID and LANG carry the full path, and KURZ carries the file name.
        TmpSql &= IIf(TmpSql = "", "", " UNION ALL ")
        TmpSql &= " SELECT '" & Replace(TmpFiles(ii).FullName, "'", "''") & "' AS ID, '" & Replace(TmpFiles(ii).Name, "'", "''") & "' AS KURZ, '" & Replace(TmpFiles(ii).FullName, "'", "''") & "' AS LANG "
      Next
      ' When no file matched, the SQL passed on is an empty string.
      C_Comm.uchSQL(TmpUc, TmpSql)
    Next

  End Sub

#End Region

#Region "Auftrag"

  ''' <summary>
  ''' Each order flag is checked only when its number is exactly 1.
  ''' </summary>
  Private Sub RefreshAuftrag()
    uccAuftragVermCopyNull.ValueChecked = (C_Optionen.GetNumber("AUFTRAG_VERM_COPY_NULL") = 1)
    uccAuftragsstammfilter.ValueChecked = (C_Optionen.GetNumber("AUFTRAG_STAMM_FILTER") = 1)
    uccAuftragNrProOrgEinh.ValueChecked = (C_Optionen.GetNumber("AUFTRAG_NR_ORG") = 1)
  End Sub

#End Region

#Region "Stehend"

  Private Sub RefreshStehend()
    Dim TmpValue As String
    Dim TmpIdx As Integer

    uccStehImpKubCalc.ValueChecked = (C_Optionen.GetNumber("STEH_IMP_KUB_CALC") = 1)

    ' UniqName
    TmpValue = C_Optionen.GetText("STEH_NR_UNQ_OVER")
    ' The stored text is matched against the radio item Tags in the same way as the map access
    ' mode.
    For TmpIdx = 0 To rgStehUnqName.Properties.Items.Count - 1
      If rgStehUnqName.Properties.Items.Item(TmpIdx).Tag = TmpValue Then
        rgStehUnqName.SelectedIndex = TmpIdx
        Exit For
      End If
    Next
    ' The first item is the fallback only when no index is selected yet.
    If rgStehUnqName.SelectedIndex < 0 Then rgStehUnqName.SelectedIndex = 0

  End Sub

#End Region

#Region "Allgemein"

  ''' <summary>
  ''' Fills the general page with the address, module, numbering, password and DPAPI options.
  ''' </summary>
  Private Sub RefreshAllgemein()
    uccADRAcl.ValueChecked = (C_Optionen.GetNumber("ADRNR_SICHTBARKEIT_DREHEN") = 1)
    uccADRUniq.ValueChecked = (C_Optionen.GetNumber("ADRNR_EINDEUTIG_ACL") = 1)

    uccADReVART.ValueChecked = (C_Optionen.GetNumber("WEBAPI_UID_CHECK") = 1)
    uctADReVARTUrl.Value = C_Optionen.GetText("WEBAPI_UID_URL")

    uccKLR_IZ_Refresh.ValueChecked = (C_Optionen.GetNumber("KLR_IZ_REFRESH") = 1)

    uccNgSettingsCheckOnStart.ValueChecked = (C_Optionen.GetNumber("CHECK_SETTINGS_ON_START") = 1)

    uccMessangerActive.ValueChecked = (C_Optionen.GetNumber("MODULE_MESSANGER") = 1)
    uccTaskActive.ValueChecked = (C_Optionen.GetNumber("MODULE_TASK") = 1)

    uccLoschenBMREGS.ValueChecked = (C_Optionen.GetNumber("LOSCHEN_BMREGS") = 1)

    ' "DB" and "ACL" each check one box. Any other value leaves both unchecked. The machine-number
    ' pair below works the same way.
    uccArtNrDatenbank.ValueChecked = (C_Optionen.GetText("ARTIKEL_NR_UNQ_OVER") = "DB")
    uccArtNrOrgEinheit.ValueChecked = (C_Optionen.GetText("ARTIKEL_NR_UNQ_OVER") = "ACL")

    uccMaschNrDatenbank.ValueChecked = (C_Optionen.GetText("MASCH_NR_UNQ_OVER") = "DB")
    uccMaschNrOrgEinheit.ValueChecked = (C_Optionen.GetText("MASCH_NR_UNQ_OVER") = "ACL")

    ucnPswMinimumLength.Value = C_Optionen.GetNumber("APP_PASSWORD_MIN_LENGTH")
    ucnPswValidDays.Value = C_Optionen.GetNumber("APP_PASSWORD_VALID_DAYS")

    ' The password check counts any non-zero value as on, while the rule flags below require
    ' exactly 1.
    uccPswCheck.ValueChecked = (C_Optionen.GetNumber("APP_PASSWORD_CHECK") <> 0)
    uccPswLowercase.ValueChecked = (C_Optionen.GetNumber("APP_PASSWORD_LOWERCASE") = 1)
    uccPswUppercase.ValueChecked = (C_Optionen.GetNumber("APP_PASSWORD_UPPERCASE") = 1)
    uccPswDigits.ValueChecked = (C_Optionen.GetNumber("APP_PASSWORD_DIGITS") = 1)
    uccPswSpecialCharact.ValueChecked = (C_Optionen.GetNumber("APP_PASSWORD_SPECIALCHAR") = 1)

    bciPasswordDPAPI.Checked = (C_Optionen.GetNumber("DPAPI_ENABLED") = 1)
  End Sub

#End Region

#Region "Bereitstellung"

  ''' <summary>
  ''' Fills the provision page with the forwarder and buyer templates, the Polter tooltip fields,
  ''' the two map providers and zoom levels, and two further flags.
  ''' </summary>
  Private Sub RefreshBereitstellung()
    Dim OverviewProvider As String
    Dim SingleProvider As String

    '--- Template für den Teilauftrag des Spediteurs ---
    uchRepBMSpeditTemplate.ValueID = ""
    uchRepBMSpeditTemplate.Value = ""
    ' The template is shown only if the stored file exists, with the full path as ValueID and the
    ' file name as Value. The buyer template below follows the same rule.
    Dim TmpTemplateAN = C_Optionen.GetText("PFAD_BM_SPEDITEUR_VORLAGEN")
    If TmpTemplateAN <> "" Then
      Dim TmpFi As New System.IO.FileInfo(TmpTemplateAN)

      If TmpFi.Exists Then
        uchRepBMSpeditTemplate.ValueID = TmpTemplateAN
        uchRepBMSpeditTemplate.Value = TmpFi.Name
      End If
    End If
    '--- Template für den Teilauftrag des Käufers   ---
    uchRepBMKauferTemplate.ValueID = ""
    uchRepBMKauferTemplate.Value = ""
    Dim TmpTemplateBM = C_Optionen.GetText("PFAD_BM_KAUFER_VORLAGEN")
    If TmpTemplateBM <> "" Then
      Dim TmpFi As New System.IO.FileInfo(TmpTemplateBM)

      If TmpFi.Exists Then
        uchRepBMKauferTemplate.ValueID = TmpTemplateBM
        uchRepBMKauferTemplate.Value = TmpFi.Name
      End If
    End If

    ' The list is emptied before refilling, so repeated refreshes do not duplicate the fields.
    listTooltipPolter.Items.Clear()
    Dim TmpItems = c_hab.GetTooltipFields
    For i As Integer = 0 To TmpItems.Count - 1
      listTooltipPolter.Items.Add(TmpItems(i))
    Next
    TmpItems = Nothing

    'MAP UcHelp
    OverviewProvider = C_Optionen.GetText("GMAP_OVERVIEW_MAP_PROVIDER")
    SingleProvider = C_Optionen.GetText("GMAP_SINGLE_MAP_PROVIDER")
    ' Each provider whose MapTag equals a stored tag sets that editor's ID and name. If several
    ' match, the last one wins. If none match, the editor keeps its earlier value.
    Dim TmpItemProvider = c_Map.GetGmapProviders
    For i As Integer = 0 To TmpItemProvider.Count - 1
      If TmpItemProvider(i).Map.MapTag = OverviewProvider Then
        uchMapOverview.ValueID = OverviewProvider
        uchMapOverview.Value = TmpItemProvider(i).MapName
      End If
      If TmpItemProvider(i).Map.MapTag = SingleProvider Then
        uchMapSingle.ValueID = SingleProvider
        uchMapSingle.Value = TmpItemProvider(i).MapName
      End If
    Next
    ucnMapMaxZoom.Value = C_Optionen.GetNumber("GMAP_OVERVIEW_MAP_MAXZOOM")
    ucnMapZoom.Value = C_Optionen.GetNumber("GMAP_SINGLE_MAP_ZOOM")

    ' Any non-zero value checks these two boxes.
    uccBereitsVerrechnetesHolz.ValueChecked = (C_Optionen.GetNumber("BEREITS_VERRECHNETES_HOLZ") <> 0)

    uccBMcheckDruck.ValueChecked = (C_Optionen.GetNumber("BM_DRUCK_PRUFUNG") <> 0)

  End Sub


#End Region

End Class
