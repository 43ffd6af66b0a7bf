' Opens one order record in the form and loads its header and tabs. Run drives everything. It
' stores the order id (0 means a new order), sets up the map, loads the header and each tab, and
' builds the processing choice list. It then shows or hides tabs by user rights, assigns a default
' number to a new order, and shows the form either modal or modeless. InitGmap creates the map
' overlays and sets the start position, which GetAuftragMapDefaultPosition reads from the database
' using IdAuftragKopf. RefreshKopf copies the header row into the controls, converting stored
' coordinates to WGS84. It also sets IdACL, which the number generation in Run relies on.
#Region "Imports"

Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.XtraReports.UI

Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms.ToolTips

Imports System.IO.Path

Imports CalbeTra.c_error
Imports CalbeTra.c_format
Imports PelviRio
Imports LanviVo
Imports DorlaVex
Imports ObraBex
Imports GalleZa
Imports ZenroRa
Imports WfpLocCore.C_Loc

Imports CalneRio
Imports WfpNGgen
Imports LanreTo
Imports WfpNGprint

Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.AIIntegration.WinForms.Chat
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository

Imports ObneZo.F_Auftrag_Versteigerung_PrepareAuktionHammerpreis
#End Region

Partial Public Class F_Auftrag
   Inherits RibbonForm

#Region "Custom Member"

   ''' <summary>
   ''' Entry point of the form. The id is passed ByRef so that after a modal run the caller gets
   ''' back the value IdAuftragKopf holds when the dialog closes; pReadOnly is only stored in
   ''' isReadOnlyMain here.
   ''' </summary>
   Private Sub Run(ByRef pIdAuftragKopfByRef As Integer, ByVal pReadOnly As Boolean, ByVal pRunModal As Boolean)

      ' Set first because the refresh calls, the map start position, GetSelectedIDs and
      ' ExecuteCustomAddon all read IdAuftragKopf; 0 marks a new order.
      IdAuftragKopf = pIdAuftragKopfByRef

      bolChange = False
      isReadOnlyMain = pReadOnly

      alOpenFile = New ArrayList()
      LoadFormStrings(Me, True)

      Dim ca As New C_FormAction(Me)
      ca.InitCustomActionMenu()

      ' The setting is a deactivation flag, so it is negated: outgoing invoice data is shown
      ' unless AUSGANGSRECHNUNG_DEAKTIVE is true.
      bolShowAusgangRechData = Not (C_AppSettings.GetAppSettings(Of Boolean)("AUSGANGSRECHNUNG_DEAKTIVE"))

      ucEudrData.Init(IdAuftragKopf, "AUFTRAG")

      Me.cbMainAUFTRAG_HDS = C_Gen.FillModuleColumns("AUFTRAG_HDS", "")
      ' InitGmap runs before RefreshKopf, so its start position comes from the database row of the
      ' order, not from the header controls filled later.
      InitGmap()
      ValueData()

      RefreshKopf()
      RefreshGeo()
      RefrefhAbrechnung(0)
      RefreshDokumente(0)
      RefreshAngebote(0)
      RefreshJournal(0)
      RefreshHab()
      RefreshAuftragVermarktung()
      InitReportsList()
      ' The user's own filter flag wins: if the current user row has AUFTRAGSSTAMMFILTER = 1, the
      ' switch is checked for any order. Otherwise a new order starts unchecked. An existing order
      ' is checked only when option AUFTRAG_STAMM_FILTER is 1 and the order row itself has the
      ' flag set. For example, option 1 with order flag 0 gives unchecked.
      Dim dtStamm As DataTable = C_Data.Table("SELECT ID FROM USERS WHERE AUFTRAGSSTAMMFILTER = 1 AND ID = " & CStr(C_SharedData.ID_User))
      If dtStamm.Rows.Count = 1 Then
         Me.btsiStammdaten.Checked = True
      Else
         If IdAuftragKopf = 0 Then
            Me.btsiStammdaten.Checked = False
         Else
            Me.btsiStammdaten.Checked = (C_Optionen.GetNumber("AUFTRAG_STAMM_FILTER") = 1 AndAlso
                                  C_Data.Table("SELECT ID FROM AUFTRAG_KOPF WHERE AUFTRAGSSTAMMFILTER = 1 AND ID = " + CStr(IdAuftragKopf)).Rows.Count = 1)
         End If
      End If

      RefreshAbwicklung(0)
      RefreshInfo(0)
      ' Clearing first keeps the list free of duplicates if it was already filled. Each item's
      ' value is a table or module name, and its caption is looked up by string number through
      ' ColString.
      rgAbwicklung.Properties.Items.Clear()
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_ADR_ARB", ColString("3232")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_MASCHINENBUCH", ColString("3233")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_T_KLR_LOHNARTEN", ColString("3234")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_T_KLR_KOSTENTRAEGER", ColString("3235")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_T_KLR_TAETIGKEIT", ColString("3236")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_T_KLR_KOSTENART", ColString("3237")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_T_KLR_BETRIEBSNR", ColString("3238")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_T_KLR_PROJEKT", ColString("3239")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_T_KLR_ERLOESGRUPPE", ColString("3240")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_WARENKATALOG", ColString("3241")))
      ' The measures entry is added only when the PLAN_MASSNAHME licence level is above 0. It sits
      ' between the catalogue and prices entries, so later item positions shift by one depending
      ' on the licence.
      If AllowMassnahme() Then
         rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_OBRINO_MASSNAHME", ColString("3005")))
      End If
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_T_KAT_PREISE", ColString("3242")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_ADR_DIENST", ColString("3243")))
      rgAbwicklung.Properties.Items.Add(New RadioGroupItem("AUFTRAG_T_QUASATOR", ColString("5168")))

      ' Each tab page is shown only if its rights node is visible; the data loads above still run
      ' for hidden tabs.
      Me.xtpAnfrage.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_ANFRAGE")
      Me.xtpAngegote.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_ANGEBOTE")
      Me.xtpKalkulation.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_KALK")
      Me.xtpAngebot.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_ANGEBOT")
      Me.xtpBestatigung.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_BESTAT")
      Me.xtpAbwicklung.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_ABWICK")
      Me.xtpHab.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_HAB")
      Me.xtpAbnahme.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_ABNAHME")
      Me.xtpAbrechnung.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_ABRECH")
      Me.xtpJournale.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_JOURNALE")
      Me.xtpDokumente.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_DOK")
      Me.xtpGarantie.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_GARANTIE")
      Me.xtpInfo.PageVisible = C_Rights.IsNodeVisible("AUFTRAG_TAB_INFO")

      ' Marks mandatory input fields on the three named pages according to the AUFTRAGE settings.
      C_Controls.RefreshEingabePlicht(Me.Controls, "AUFTRAGE", "xtpAnfrage")
      C_Controls.RefreshEingabePlicht(Me.Controls, "AUFTRAGE", "xtpAuftragWO")
      C_Controls.RefreshEingabePlicht(Me.Controls, "AUFTRAGE", "xtpAuftragFrei")

      InitWaren("")
      ' Ribbon custom actions get the order id through GetSelectedIDs when they run, so they see
      ' the id current at that moment.
      ca.CustomRibbonAction("AUFTRAGE", Function() GetSelectedIDs())

      ' Restores the stored layout of the header form and of these grids, including the grid
      ' inside ucEudrData.
      C_Position.LoadFormDX(Me, {gcInfo, gcAbrechnung, gcHabdaten, gcDef_Stamm, ucEudrData.Grid})

      ' Reset here and set True only when the stored procedure below supplies a number.
      bolCustomGenNr = False

      'DEFAULT Nr., Name
      If IdAuftragKopf = 0 Then
         ' For a new order, the number comes first from a stored procedure called with the user
         ' and ACL. A non-empty first cell becomes the number, left editable, and sets
         ' bolCustomGenNr. An empty cell or no row falls back to the C_GenNr generator for AUFTRAG
         ' with IdACL, which RefreshKopf has set to the user's ACL.
         Dim strSQL As String = "cust_wfp_AUFTRAG_KOPF_NUMMER_SEL"
         Dim dtNR As DataTable = C_Data.Table(strSQL, {C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})
         If dtNR.Rows.Count > 0 Then
            If Not dtNR.Rows(0).Item(0).ToString = "" Then
               uctAufragsNummer.Value = dtNR.Rows(0).Item(0).ToString
               uctAufragsNummer.ValueLock = False
               bolCustomGenNr = True
            Else
               Cl_GenNr = New C_GenNr("AUFTRAG")
               Cl_GenNr.gen(uctAufragsNummer, IdACL)
            End If
         Else
            Cl_GenNr = New C_GenNr("AUFTRAG")
            Cl_GenNr.gen(uctAufragsNummer, IdACL)
         End If
         dtNR = Nothing
      Else
         ' An existing order keeps its number locked, and the window title gets the number and
         ' name appended, each preceded by three spaces.
         uctAufragsNummer.ValueLock = True
         Me.Text += "   " + uctAufragsNummer.Value + "   " + uctAuftragsname.Value
      End If

      ' ExecuteCustomAddon does nothing for a new order (id 0); its result is not used here.
      ExecuteCustomAddon("OPEN")

      ' Calls the page change handler directly so the state of the initially selected page is
      ' applied before the form is shown.
      xtcAuftrag_SelectedPageChanged(Nothing, Nothing)
      ' ShowDialog blocks until the form closes, and only then is the id written back. Show
      ' returns at once, so in that case the ByRef argument keeps the value passed in.
      If pRunModal Then
         Me.ShowDialog()
         pIdAuftragKopfByRef = IdAuftragKopf
      Else
         Me.Show()
      End If

   End Sub

   ''' <summary>
   ''' Licence level above 0 enables measures; 0 or a negative level disables them.
   ''' </summary>
   Private Function AllowMassnahme() As Boolean
      Dim lizenzLevel As Integer = C_SharedData.Lizenz("PLAN_MASSNAHME")
      Return lizenzLevel > 0
   End Function

   ''' <summary>
   ''' Returns the single order id as text, "0" for an unsaved order.
   ''' </summary>
   Public Function GetSelectedIDs() As String
      Return CStr(IdAuftragKopf)
   End Function

#Region "GMAP"

   ''' <summary>
   ''' goGeo is added to the collection before goKopf, and the two overlays use the ids AUFTRAG and
   ''' AUFTRAG_GEO.
   ''' </summary>
   Private Sub InitGmap()
      goKopf = New GMapOverlay() With {.Id = "AUFTRAG"}
      goGeo = New GMapOverlay() With {.Id = "AUFTRAG_GEO"}

      MapControl.Overlays.Add(goGeo)

      MapControl.Overlays.Add(goKopf)
      Dim defaultProvider As String = ""
      ' The user's stored provider name is read here; if the user row is missing, an empty name is
      ' passed to SetMapProvider.
      Dim dt As DataTable = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})
      If dt.Rows.Count <> 0 Then defaultProvider = dt.Rows(0)("GMAP_PROVIDER").ToString()
      dt = Nothing

      ucMap.InitMapProvider(C_Map.GetGmapProviders())
      ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())
      ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
      ucMap.SetMapProvider(defaultProvider)
      ' The global default is set first because GetAuftragMapDefaultPosition starts from
      ' MapControl.Position, so that default stays in place when no coordinate is found.
      MapControl.Position = C_Map.GetDefaultPosition()
      MapControl.Position = GetAuftragMapDefaultPosition()
      ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()
      ' Toggling tooltips is persisted through Map_ToolTipChanged, and a provider change is handed
      ' to C_Map.SetUserMapProvider.
      AddHandler ucMap.Map_TooltipVisibilityChanged, Sub() Map_ToolTipChanged()
      AddHandler ucMap.Map_ProviderChanged, AddressOf C_Map.SetUserMapProvider
   End Sub

   ' The user's choice to show the map tooltips is kept for the next map.
   Private Sub Map_ToolTipChanged()
      C_Map.SetTooltipVisibility(ucMap.IsTooltipVisible)
   End Sub

   ''' <summary>
   ''' Returns True without running anything for a new order; otherwise it returns the add-on result
   ''' for this form, action and order.
   ''' </summary>
   Private Function ExecuteCustomAddon(pAction As String) As Boolean
      Dim ret As Boolean = True
      If IdAuftragKopf <> 0 Then
         Dim param As FormActionParameter = FormActionParameter.FillParamters("AUFTRAG_KOPF", CStr(IdAuftragKopf), Nothing)
         ret = New C_FormAction(CType(Me, Form)).ExecuteCustomAddOn("F_Auftrag", pAction, param)
      End If
      Return ret
   End Function

   ''' <summary>
   ''' Looks up a start position only when the order has no geo position of its own; if it has one,
   ''' the current map position is returned unchanged.
   ''' </summary>
   Private Function GetAuftragMapDefaultPosition() As PointLatLng
      Dim ret As PointLatLng = MapControl.Position
      Dim geoDataTmp As DataTable = C_Data.Table("Select ID_GEO_POSITION FROM AUFTRAG_KOPF WHERE ID = " & CStr(IdAuftragKopf))
      ' getNeighbor first means "no own position". It is then reset and reused to mean "a fallback
      ' position was found".
      Dim getNeighbor As Boolean = (geoDataTmp.Rows.Count = 0 OrElse IsDBNull(geoDataTmp.Rows(0)("ID_GEO_POSITION")))
      geoDataTmp = Nothing

      If getNeighbor Then
         getNeighbor = False
         'Der erste vor bekannte Objekt Lade
         geoDataTmp = C_Data.Table("Select TOP 1 GP.GEO.STY As LATITUDE,GP.GEO.STX As LONGITUDE , GP.GEO.STSrid  As SRID  FROM AUFTRAG_KOPF " &
                                    "LEFT JOIN ADR On ADR.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND " &
                                    "LEFT JOIN GEO_POSITION GP On GP.ID = ADR.ID_GEO_POSITION  WHERE AUFTRAG_KOPF.ID = " & CStr(IdAuftragKopf) &
                                   " And GP.GEO Is Not NULL")

         If geoDataTmp.Rows.Count > 0 Then
            ' Both coordinates must be non-empty. They are converted from the row's SRID to WGS84
            ' using a C_GeoData built on the STANDART_SRID setting, and an empty result is
            ' ignored.
            If (geoDataTmp.Rows(0)("LATITUDE").ToString <> "" AndAlso geoDataTmp.Rows(0)("LONGITUDE").ToString <> "") Then
               Dim geo As New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
               'Mit der Refaktorierung von RefreshGeoPosition Funktion werden die Quellkoordinaten in Wgs84 umgewandelt.
               Dim slat As String = geoDataTmp.Rows(0)("LATITUDE")
               Dim slong As String = geoDataTmp.Rows(0)("LONGITUDE")
               Dim geoPoint As GeoPoint = geo.ConvertToWGS84(New GeoPoint(slat, slong), CInt(geoDataTmp.Rows(0)("SRID").ToString))
               If Not geoPoint.IsEmpty Then
                  getNeighbor = True
                  ret = New PointLatLng(geoPoint.Wgs84_Latit, geoPoint.Wgs84_Longit)
               End If
            End If
         End If

         geoDataTmp = Nothing

         ' Second fallback is the address of the ACL. The derived table "SELECT 0<id>" always
         ' gives one row, even when no order row exists. For example, id 57 becomes 057, which is
         ' 57, and id 0 becomes 00. When the order is not found, ISNULL falls back from ID_ACL_ORG
         ' to ID_ACL and then to the form's IdACL.
         If Not getNeighbor Then
            'Der erste vor bekannte Stammdaten
            geoDataTmp = C_Data.Table("Select TOP 1 GP.GEO.STY As LATITUDE,GP.GEO.STX As LONGITUDE , GP.GEO.STSrid  As SRID  FROM " &
                                    "( SELECT 0" + CStr(IdAuftragKopf) + " AS ID  ) M " &
                                    "LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = M.ID " &
                                    " LEFT JOIN ACL On ACL.ID = ISNULL(ISNULL(AUFTRAG_KOPF.ID_ACL_ORG,AUFTRAG_KOPF.ID_ACL)," & CStr(IdACL) & ")" &
                                    " LEFT JOIN ADR On ADR.ID = ACL.ID_ADR" &
                                    " LEFT JOIN GEO_POSITION GP On GP.ID = ADR.ID_GEO_POSITION  WHERE " &
                                   " GP.GEO Is Not NULL")

            If geoDataTmp.Rows.Count > 0 Then
               If (geoDataTmp.Rows(0)("LATITUDE").ToString <> "" AndAlso geoDataTmp.Rows(0)("LONGITUDE").ToString <> "") Then
                  Dim geo As New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                  'Mit der Refaktorierung von RefreshGeoPosition Funktion werden die Quellkoordinaten in Wgs84 umgewandelt.
                  Dim geoPoint As GeoPoint = geo.ConvertToWGS84(New GeoPoint(CStr(geoDataTmp.Rows(0)("LATITUDE")), CStr(geoDataTmp.Rows(0)("LONGITUDE"))), CInt(geoDataTmp.Rows(0)("SRID").ToString))
                  If Not geoPoint.IsEmpty Then
                     getNeighbor = True
                     ret = New PointLatLng(geoPoint.Wgs84_Latit, geoPoint.Wgs84_Longit)
                  End If
               End If
            End If

            geoDataTmp = Nothing
         End If
      End If

      Return ret
   End Function

#End Region

#Region "DATA LOAD, SAVE"

   ''' <summary>
   ''' Loads the header through a stored procedure. When no row exists (new order), NewRow from the
   ''' same table provides every column as DBNull, and only the defaults set below are filled. IdACL
   ''' is set in both branches.
   ''' </summary>
   Private Sub RefreshKopf()
      Dim dtKopf As DataTable = C_Data.Table("wfp_AUFTRAG_KOPF_SEL", {C_Data.ParBindInt32("ID_AUFTRAG_KOPF", IdAuftragKopf)})
      Dim rowKopf As DataRow
      If dtKopf.Rows.Count = 0 Then
         rowKopf = dtKopf.NewRow()

         'Auftrag als Angebot wird als Neu gew. Default vorgabe
         rowKopf("ZEITERFASSUNG") = True
         rowKopf("IST_GEO_PFLICHT") = False
         IdACL = C_SharedData.ID_ACL

         ' The id is prefixed with "0", e.g. IdACL 12 gives ID=012. If the ACL is not found, the
         ' ACL columns stay DBNull and the fields below show empty text.
         Dim dtACL As DataTable = C_Data.Table("SELECT KURZ, LANG FROM ACL WHERE ID=0" + CStr(IdACL))
         If dtACL.Rows.Count > 0 Then
            rowKopf("ID_ACL_ORG") = IdACL
            rowKopf("ACL_KURZ") = dtACL.Rows(0)("KURZ").ToString
            rowKopf("ACL_LANG") = dtACL.Rows(0)("LANG").ToString
         End If
         dtACL = Nothing

      Else
         rowKopf = dtKopf.Rows(0)
         ' An existing order takes IdACL from ID_ACL, while the displayed organisation below comes
         ' from ID_ACL_ORG.
         IdACL = CInt(rowKopf("ID_ACL").ToString)
      End If
      dtKopf = Nothing

      uctAufragsNummer.Value = rowKopf("NUMMER").ToString
      uctAuftragsname.Value = rowKopf("NAME").ToString

      uchAftraggeber.ValueID = rowKopf("ID_ADR_AUFTRAGGEBER").ToString
      uchAftraggeber.Value = rowKopf("ADR_AUFTRAGGEBERNUMMER").ToString
      lcAftraggeber.Text = rowKopf("ADR_AUFTRAGGEBERKURZBEZEICHNUNG").ToString

      uchAnsprechperson.ValueID = rowKopf("ID_ADR_ANSPRECH").ToString
      uchAnsprechperson.Value = rowKopf("ADR_ANSPRECHNUMMER").ToString
      lcAnsprechperson.Text = rowKopf("ADR_ANSPRECHKURZBEZEICHNUNG").ToString

      uchRechnungAn.ValueID = rowKopf("ID_ADR_RECHNUNG").ToString
      uchRechnungAn.Value = rowKopf("ADR_RECHNUNGNUMMER").ToString
      lcRechnungAn.Text = rowKopf("ADR_RECHNUNGKURZBEZEICHNUNG").ToString

      ' DBNull counts as not checked.
      uccAnsprSend.ValueChecked = If(Not IsDBNull(rowKopf("RECH_SEND_ANSPP")) AndAlso CBool(rowKopf("RECH_SEND_ANSPP")), True, False)
      ucrBeschreibung.Value = rowKopf("BESCHREIBUNG").ToString
      ucrInterneNotiz.Value = rowKopf("INTERTN_NOTIZ").ToString

      uchInterZust.ValueID = rowKopf("ID_ADR_INTER_ZUSTAND").ToString
      uchInterZust.Value = rowKopf("ADR_INTER_ZUSTANDNUMMER").ToString
      uchInterZust.ValueLong = rowKopf("ADR_INTER_ZUSTANDKURZBEZEICHNUNG").ToString

      ucdBearbeitung.Value = to_string(rowKopf("DATUM_1_BEARBEITUNG"), "dd.MM.yyyy")
      ucdKontakt.Value = to_string(rowKopf("DATUM_1_KONTAKT"), "dd.MM.yyyy")
      ucdBesichtigung.Value = to_string(rowKopf("DATUM_1_BESICHTIGUNG"), "dd.MM.yyyy")
      ucdDatumVon.Value = to_string(rowKopf("DATUM_VON"), "dd.MM.yyyy")
      ucdDatumBis.Value = to_string(rowKopf("DATUM_BIS"), "dd.MM.yyyy")

      uctAuftragSort.Value = rowKopf("AUFTRAGSORT").ToString

      uchACLorg.ValueID = rowKopf("ID_ACL_ORG").ToString
      uchACLorg.Value = rowKopf("ACL_KURZ").ToString
      uchACLorg.ValueLong = rowKopf("ACL_LANG").ToString

      uchMaschine.ValueID = rowKopf("ID_MASCHINENBUCH").ToString
      uchMaschine.Value = rowKopf("MASCHINENBUCHNUMMER").ToString
      uchMaschine.ValueLong = rowKopf("MASCHINENBUCHNAME").ToString

      ' The order counts as closed whenever a closing date is stored. The two CBool calls below
      ' work for a new order only because its defaults were set above.
      btsAbgeschlossen.Checked = (Not IsDBNull(rowKopf("DATUM_ABSCHLIESEN")))
      btsZeiterfassung.Checked = CBool(rowKopf("ZEITERFASSUNG"))
      btsiGeoPflicht.Checked = CBool(rowKopf("IST_GEO_PFLICHT"))
      ' The "0" prefix turns an empty or NULL zoom into 0: "" gives "0", which is 0, and "12"
      ' gives "012", which is 12.
      mapDefZoom = CInt("0" + rowKopf("MAP_ZOOM").ToString)

      ' A coordinate of exactly "0" on either axis means no position. Otherwise both fields are
      ' cleared and filled only if the WGS84 conversion succeeds, and one non-empty coordinate is
      ' enough to attempt it.
      If rowKopf("LATITUDE").ToString = "0" Or rowKopf("LONGITUDE").ToString = "0" Then
         uctGeoPositionLat.Value = ""
         uctGeoPositionLong.Value = ""
      Else
         uctGeoPositionLat.Value = ""
         uctGeoPositionLong.Value = ""
         If rowKopf("LATITUDE").ToString <> "" Or rowKopf("LONGITUDE").ToString <> "" Then
            Dim geo As New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
            'Mit der Refaktorierung von RefreshGeoPosition Funktion werden die Quellkoordinaten in Wgs84 umgewandelt.
            Dim geoPoint As GeoPoint = geo.ConvertToWGS84(New GeoPoint(CStr(rowKopf("LATITUDE")), CStr(rowKopf("LONGITUDE"))), CInt(rowKopf("SRID").ToString))
            If Not geoPoint.IsEmpty Then
               uctGeoPositionLat.Value = CStr(geoPoint.Wgs84_Latit)
               uctGeoPositionLong.Value = CStr(geoPoint.Wgs84_Longit)
            End If
         End If
      End If


      ' The degree-minute-second display is built from the decimal WGS84 texts just set, which may
      ' be empty.
      Dim coord As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

      uctGeoLat.Value = coord.Latitude_DMS
      uctGeoLong.Value = coord.Longitude_DMS

      uctGeoPosition_ValueChanged()

      uchNA.ValueID = rowKopf("ID_T_NA").ToString
      uchNA.Value = rowKopf("T_NA_KURZ").ToString
      uchNA.ValueLong = rowKopf("T_NA_LANG").ToString

      uchKalamitat.ValueID = rowKopf("ID_T_KALAMITAET").ToString
      uchKalamitat.Value = rowKopf("T_KALAMITAET_KURZ").ToString
      uchKalamitat.ValueLong = rowKopf("T_KALAMITAET_LANG").ToString

      uchGemarkung.ValueID = rowKopf("ID_T_GEMARKUNG").ToString
      uchGemarkung.Value = rowKopf("GEMARKUNG_KURZ").ToString
      uchGemarkung.ValueLong = rowKopf("GEMARKUNG_LANG").ToString

      uchRelTable1.ValueID = rowKopf("ID_T_RELTABLE1").ToString
      uchRelTable1.Value = rowKopf("T_RELTABLE1_KURZ").ToString
      uchRelTable1.ValueLong = rowKopf("T_RELTABLE1_LANG").ToString

      uchRelTable2.ValueID = rowKopf("ID_T_RELTABLE2").ToString
      uchRelTable2.Value = rowKopf("T_RELTABLE2_KURZ").ToString
      uchRelTable2.ValueLong = rowKopf("T_RELTABLE2_LANG").ToString

      uchRelTable3.ValueID = rowKopf("ID_T_RELTABLE3").ToString
      uchRelTable3.Value = rowKopf("T_RELTABLE3_KURZ").ToString
      uchRelTable3.ValueLong = rowKopf("T_RELTABLE3_LANG").ToString

      uchRelTable4.ValueID = rowKopf("ID_T_RELTABLE4").ToString
      uchRelTable4.Value = rowKopf("T_RELTABLE4_KURZ").ToString
      uchRelTable4.ValueLong = rowKopf("T_RELTABLE4_LANG").ToString

      uchRelTable5.ValueID = rowKopf("ID_T_RELTABLE5").ToString
      uchRelTable5.Value = rowKopf("T_RELTABLE5_KURZ").ToString
      uchRelTable5.ValueLong = rowKopf("T_RELTABLE5_LANG").ToString

      ' Free dates are assigned as raw column values, so they can be DBNull, unlike the text
      ' fields, which pass through ToString.
      ucdFreiDatum1.Value = rowKopf("FREIDATUM1")
      ucdFreiDatum2.Value = rowKopf("FREIDATUM2")
      ucdFreiDatum3.Value = rowKopf("FREIDATUM3")
      ucdFreiDatum4.Value = rowKopf("FREIDATUM4")
      ucdFreiDatum5.Value = rowKopf("FREIDATUM5")

      uctFreiText1.Value = rowKopf("FREITEXT1").ToString
      uctFreiText2.Value = rowKopf("FREITEXT2").ToString
      uctFreiText3.Value = rowKopf("FREITEXT3").ToString
      uctFreiText4.Value = rowKopf("FREITEXT4").ToString
      uctFreiText5.Value = rowKopf("FREITEXT5").ToString

      ucnFreiNum1.Value = rowKopf("FREINUM1").ToString
      ucnFreiNum2.Value = rowKopf("FREINUM2").ToString
      ucnFreiNum3.Value = rowKopf("FREINUM3").ToString
      ucnFreiNum4.Value = rowKopf("FREINUM4").ToString
      ucnFreiNum5.Value = rowKopf("FREINUM5").ToString

      uchPrioritat.ValueID = rowKopf("ID_T_AUFTRAG_PRIORITAT").ToString
      uchPrioritat.Value = rowKopf("T_AUFTRAG_PRIORITAT_NUMMER").ToString
      uchPrioritat.ValueLong = rowKopf("T_AUFTRAG_PRIORITAT_LANG").ToString

      uchStatus.ValueID = rowKopf("ID_T_AUFTRAG_STATUS").ToString
      uchStatus.Value = rowKopf("T_AUFTRAG_STATUS_NUMMER").ToString
      uchStatus.ValueLong = rowKopf("T_AUFTRAG_STATUS_LANG").ToString

      uchAuftragsart.ValueID = rowKopf("ID_T_AUFTRAGSART").ToString
      uchAuftragsart.Value = rowKopf("T_AUFTRAGSARTKURZ").ToString
      uchAuftragsart.ValueLong = rowKopf("T_AUFTRAGSARTLANG").ToString

      ' The same "0" prefix applies, so an empty percentage gives slider value 0, while the label
      ' shows the raw text followed by "%". Lock_tbc runs after the value is set.
      tbc.Value = CInt("0" & rowKopf.Item("ERLEDIGUNG_PROZENT").ToString)
      lcPercent.Text = rowKopf.Item("ERLEDIGUNG_PROZENT").ToString + "%"
      Lock_tbc()

   End Sub

#End Region

#End Region

End Class
