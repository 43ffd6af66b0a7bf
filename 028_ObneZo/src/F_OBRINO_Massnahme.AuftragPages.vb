' Builds and drives the tab pages of the measure form: it fills the lookup editors from database
' queries and wraps three page controls (order, work order and execution), plus a plan control.
' Each page control is created on demand by its Init function the first time its tab is opened,
' then reused from the page's first child on later calls. The other wrappers call Init with False,
' so before a page has been opened they do nothing and return a neutral value. Ribbon buttons
' reach the map tools through the ActionFlache functions, which match the action string against
' button names.
Imports ObraBex.C_Control
Imports LanviVo.C_Comm
Imports CalneRio.C_Uni
Imports ValvaLia
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Partial Public Class F_OBRINO_Massnahme
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Values"
  ''' <summary>
  ''' Fills every lookup editor through uchSQL. Each query returns ID, KURZ, LANG and a default
  ''' flag, skips rows whose UNZULASSIG is set, and sorts by LDNR.
  ''' </summary>
  Private Sub ValueData()
    ' ********* Values Data from Database reading ******************************************************
    uchSQL(uchAclOrg, SQL_ACL_USER_ALL(False))
    ' ISNULL turns a missing STANDART into 0, so _STANDART is always a number and only rows stored
    ' with a non-zero value count as defaults.
    uchSQL(uchFWJ, "SELECT T_FWJ.ID, T_FWJ.KURZ,T_FWJ.LANG, ISNULL(T_FWJ.STANDART,0) _STANDART  " &
                    "FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 ORDER BY T_FWJ.LDNR")
    uchSQL(uchDringlichkeit, "SELECT T_OBRINO_DRINGLICHKEIT.ID, T_OBRINO_DRINGLICHKEIT.KURZ,T_OBRINO_DRINGLICHKEIT.LANG, " &
                    "ISNULL(T_OBRINO_DRINGLICHKEIT.STANDART,0) _STANDART  " &
                    "FROM T_OBRINO_DRINGLICHKEIT " &
                    "WHERE ISNULL(T_OBRINO_DRINGLICHKEIT.UNZULASSIG,0)=0 ORDER BY T_OBRINO_DRINGLICHKEIT.LDNR")
    ' Features and pests are restricted to the current Id_MassnahmeTyp, so their lists hold the
    ' values for whatever type was set when this ran. The "0" prefix keeps the SQL valid when the
    ' type is empty: empty gives 0 and 7 gives "07", which SQL reads as 7.
    uchSQL(uchMerkmal, "SELECT T_OBRINO_MERKMAL.ID, T_OBRINO_MERKMAL.KURZ,T_OBRINO_MERKMAL.LANG, ISNULL(T_OBRINO_MERKMAL.STANDART,0) _STANDART  " &
           "FROM T_OBRINO_MERKMAL " &
           " WHERE ISNULL(T_OBRINO_MERKMAL.UNZULASSIG,0)=0 " &
           " AND T_OBRINO_MERKMAL.ID_T_OBRINO_MASSNAHMEN = 0" & Id_MassnahmeTyp & " ORDER BY T_OBRINO_MERKMAL.LDNR")
    uchSQL(uchSchaedling, "SELECT T_OBRINO_SCHAEDLING.ID, T_OBRINO_SCHAEDLING.KURZ,T_OBRINO_SCHAEDLING.LANG, ISNULL(T_OBRINO_SCHAEDLING.STANDART,0) _STANDART  " &
           " FROM T_OBRINO_SCHAEDLING " &
           " WHERE ISNULL(T_OBRINO_SCHAEDLING.UNZULASSIG,0)=0 " &
           " AND T_OBRINO_SCHAEDLING.ID_T_OBRINO_MASSNAHMEN = 0" & Id_MassnahmeTyp & " ORDER BY T_OBRINO_SCHAEDLING.LDNR")
    ' Self-join on the selected measure type T lists every allowed measure whose five IST_ flags
    ' all equal T's. For type 0 or an unknown ID, the LEFT JOIN leaves T's columns NULL and no "="
    ' comparison holds, so the list is empty. A measure whose flag is stored as NULL is never
    ' listed either.
    uchSQL(uchMassnahme, "SELECT T_OBRINO_MASSNAHMEN.ID, T_OBRINO_MASSNAHMEN.KURZ,T_OBRINO_MASSNAHMEN.LANG, ISNULL(T_OBRINO_MASSNAHMEN.STANDART,0) _STANDART " &
                    " FROM T_OBRINO_MASSNAHMEN " &
                    " LEFT JOIN " &
                    " T_OBRINO_MASSNAHMEN T ON T.ID=" & " 0" & Id_MassnahmeTyp &
                    " WHERE ISNULL(T_OBRINO_MASSNAHMEN.UNZULASSIG,0)=0  " &
                    " AND T_OBRINO_MASSNAHMEN.IST_HOLZEINSCHLAG =T.IST_HOLZEINSCHLAG " &
                    " AND T_OBRINO_MASSNAHMEN.IST_KAEFER =T.IST_KAEFER " &
                    " AND T_OBRINO_MASSNAHMEN.IST_PFLANZUNG =T.IST_PFLANZUNG" &
                    " AND T_OBRINO_MASSNAHMEN.IST_PFLEGE =T.IST_PFLEGE " &
                    " AND T_OBRINO_MASSNAHMEN.IST_SONSTIGES =T.IST_SONSTIGES " &
                    " ORDER BY T_OBRINO_MASSNAHMEN.LDNR")
  End Sub
#End Region ' Values

#Region "Auftrag"
  ''' <summary>
  ''' Creates the order page control on first use with pIstInit True, or returns the existing one.
  ''' With False and no control yet it returns Nothing, which the wrappers below rely on to skip
  ''' their work.
  ''' </summary>
  Private Function Auftrag_Init(pIstInit As Boolean) As ucOBRINO_Auftrag
    ' The page hosts at most this one control, so an empty Controls collection means it has not
    ' been built yet.
    If xtpMainAuftrag.Controls.Count = 0 Then
      If pIstInit = False Then Return Nothing
      WaitCursor.Show(Me)

      Dim mAuftrag As New ucOBRINO_Auftrag With {
        .Id_ObrinoKopf = IdOBRINO_Kopf
      }
      xtpMainAuftrag.Controls.Add(mAuftrag)
      ' Dock and Run come after the control is added to the page, so it sets itself up already
      ' sized inside its host.
      mAuftrag.Dock = DockStyle.Fill
      mAuftrag.Run()
      WaitCursor.Close()
      Return mAuftrag
    Else
      ' On reuse, the form's current header ID is pushed in again, so the control follows a header
      ' record that changed after creation.
      Dim mAuftrag As ucOBRINO_Auftrag = xtpMainAuftrag.Controls(0)
      mAuftrag.Id_ObrinoKopf = IdOBRINO_Kopf
      Return mAuftrag
    End If
  End Function

  ''' <summary>
  ''' Starting an edit on a page that was never opened returns False instead of creating the
  ''' control.
  ''' </summary>
  Private Function Auftrag_StartEdit(pNew As Boolean) As Boolean
    Dim mAUF As ucOBRINO_Auftrag = Auftrag_Init(False)
    If mAUF Is Nothing Then Return False
    Return mAUF.StartEdit(pNew)
  End Function

  Private Function Auftrag_Delete() As Boolean
    Dim mAUF As ucOBRINO_Auftrag = Auftrag_Init(False)
    If mAUF Is Nothing Then Return False
    Return mAUF.Delete
  End Function

  Private Function Auftrag_Grid() As DevExpress.XtraGrid.GridControl
    Dim mAUF As ucOBRINO_Auftrag = Auftrag_Init(False)
    If mAUF Is Nothing Then Return Nothing
    Return mAUF.gcAuftrag
  End Function

  ''' <summary>
  ''' Only the add-order button is handled. Any other action is ignored but still returns True;
  ''' False means only that the page has not been created.
  ''' </summary>
  Private Function Auftrag_Action(pAction As String) As Boolean
    Dim mAUF As ucOBRINO_Auftrag = Auftrag_Init(False)
    If mAUF Is Nothing Then Return False
    Select Case pAction
      Case bbiAddAuftrag.Name : mAUF.AuswahlAuftrag()
    End Select
    Return True
  End Function

#End Region ' Auftrag

#Region "Arbeitsauftrag"
  ''' <summary>
  ''' Builds the work-order page like Auftrag_Init but also wires the map and event handlers. These
  ''' steps run only on first creation, so the handlers are attached once.
  ''' </summary>
  Private Function ArbeitsAuftrag_Init(pIstInit As Boolean) As ucOBRINO_Arbeitsauftrag
    If xtpMainArbeitsauftrag.Controls.Count = 0 Then
      If pIstInit = False Then Return Nothing
      WaitCursor.Show(Me)

      Dim mAuftrag As New ucOBRINO_Arbeitsauftrag With {
        .Id_ObrinoKopf = IdOBRINO_Kopf
      }
      xtpMainArbeitsauftrag.Controls.Add(mAuftrag)
      mAuftrag.Dock = DockStyle.Fill
      ' The three map toggles are copied before Run, so the map area starts out matching the
      ' ribbon switches. Later changes reach it through the GMAP_SHOW actions.
      mAuftrag.ucFlache.ShowMap = tgsShowMap.Checked
      mAuftrag.ucFlache.ShowWO = tgsShowWO.Checked
      mAuftrag.ucFlache.ShowGEM = tgsShowGem.Checked
      mAuftrag.Run()
      ' A tab click re-enables the form buttons and refreshes the caption only while Save is
      ' disabled. During an edit, the button state is left alone.
      AddHandler mAuftrag.OnXtraTabClick, Sub()
                                            If bbiSpeichern.Enabled = False Then
                                              Me.EnableButtons(True)
                                              Me.SetQuasatorGemarkungCaption()
                                            End If
                                          End Sub
      AddHandler mAuftrag.OnXtraTabFlacheClick, Sub()
                                                  If bbiSpeichern.Enabled = False Then Me.SetQuasatorGemarkungCaption()
                                                End Sub
      ' Every change of the focused work-order row redraws the form's map image, so the picture
      ' tracks the selected order.
      AddHandler mAuftrag.gvAuftrag.FocusedRowChanged, Sub(s As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
                                                         Me.RefreshMapImage()
                                                       End Sub


      WaitCursor.Close()
      Return mAuftrag
    Else
      Dim mAuftrag As ucOBRINO_Arbeitsauftrag = xtpMainArbeitsauftrag.Controls(0)
      mAuftrag.Id_ObrinoKopf = IdOBRINO_Kopf
      Return mAuftrag
    End If
  End Function

  Private Sub ArbeitsAuftrag_EnableButtons(pValue As Boolean)
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Exit Sub
    mAuftrag.EnableButtons(pValue)
  End Sub

  ''' <summary>
  ''' Form buttons are enabled before the reload, and pSelID is passed on to RefreshData.
  ''' </summary>
  Private Sub ArbeitsAuftrag_RefreshData(pSelID As Integer)
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Exit Sub
    Me.EnableButtons(True)
    mAuftrag.RefreshData(pSelID)
  End Sub

  ''' <summary>
  ''' After the edit is cancelled, the data is reloaded with 0 as the selection ID, so the discarded
  ''' changes are replaced from storage.
  ''' </summary>
  Private Sub ArbeitsAuftrag_CancelSave()
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Exit Sub
    mAuftrag.CancelEdit()
    mAuftrag.RefreshData(0)
  End Sub

  ''' <summary>
  ''' Returns -1 when the page was never opened; otherwise the result of the control's SaveData is
  ''' passed through.
  ''' </summary>
  Private Function ArbeitsAuftrag_SaveData() As Integer
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Return -1
    Return mAuftrag.SaveData()
  End Function

  Private Sub ArbeitsAuftrag_Close()
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Exit Sub
    mAuftrag.Close()
  End Sub

  ''' <summary>
  ''' Both the work-order tab and the implementation tab count as the header page.
  ''' </summary>
  Private Function ArbeitsAuftrag_IsPageKopf() As Boolean
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Return False
    Return mAuftrag.xtcAuftrag.SelectedTabPage.Name = mAuftrag.xtpArbeitsauftrag.Name Or mAuftrag.xtcAuftrag.SelectedTabPage.Name = mAuftrag.xtpUmsetzung.Name
  End Function
  Private Function ArbeitsAuftrag_IsPageFlache() As Boolean
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Return False
    Return mAuftrag.xtcAuftrag.SelectedTabPage.Name = mAuftrag.xtpFlache.Name
  End Function

  Private Function ArbeitsAuftrag_StartEdit(bolNew As Boolean) As Boolean
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Return False
    Return mAuftrag.StartEdit(bolNew)
  End Function

  Private Function ArbeitsAuftrag_Delete() As Boolean
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Return False
    Return mAuftrag.Delete()
  End Function

  ''' <summary>
  ''' Returns the area grid while the area tab is selected, and the order grid on any other tab, so
  ''' callers act on the grid the user sees.
  ''' </summary>
  Private Function ArbeitsAuftrag_Grid() As DevExpress.XtraGrid.GridControl
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Return Nothing
    If mAuftrag.xtcAuftrag.SelectedTabPage.Name = mAuftrag.xtpFlache.Name Then
      Return mAuftrag.ucFlache.gcFlache
    Else
      Return mAuftrag.gcAuftrag
    End If
  End Function

  ''' <summary>
  ''' Returns the ID of the focused work-order row, or 0 when no data row has focus (negative
  ''' handle). The "0" prefix lets an empty ID convert to 0 when the string is turned into the
  ''' Integer result: ID 42 gives "042", which becomes 42.
  ''' </summary>
  Private Function ArbeitsAuftrag_ItemID() As Integer
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Return 0
    If mAuftrag.gvAuftrag.FocusedRowHandle >= 0 Then
      Return "0" & mAuftrag.gvAuftrag.GetDataRow(mAuftrag.gvAuftrag.FocusedRowHandle)("ID").ToString()
    Else
      Return 0
    End If
  End Function
  Private Function ArbeitsAuftrag_FlacheIsPageQuasator() As Boolean
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Return False
    Return mAuftrag.ucFlache.xtcEinsatzflache.SelectedTabPage.Name = mAuftrag.ucFlache.xtpFlacheQuasator.Name
  End Function
  ''' <summary>
  ''' Sends a ribbon action to the work-order area control. Button names select the drawing, map
  ''' image, district and import tools, and fixed GMAP_ strings refresh or toggle map layers.
  ''' </summary>
  Private Function ArbeitsAuftrag_ActionFlache(pAction As String) As Boolean
    Dim mAuftrag As ucOBRINO_Arbeitsauftrag = ArbeitsAuftrag_Init(False)
    If mAuftrag Is Nothing Then Return False
    Select Case pAction
      Case bbiAddPOI.Name : mAuftrag.ucFlache.Geo_AddPoint()
      Case bbiAddLine.Name : mAuftrag.ucFlache.Geo_AddLine()
      Case bbiAddPolygon.Name : mAuftrag.ucFlache.Geo_AddPolygon()
      Case bbiAddSymbol.Name : mAuftrag.ucFlache.Geo_AddSymbol()
      Case bbiAddPicture.Name : mAuftrag.ucFlache.Geo_AddBild()
      Case bbiAddText.Name : mAuftrag.ucFlache.Geo_AddText()
      Case bbiMapImageSave.Name : mAuftrag.ucFlache.MapImage_Save
      Case bbiMapImage.Name : mAuftrag.ucFlache.MapImage_Show
      Case bbiAddWOGem.Name : mAuftrag.ucFlache.WOGem_Add
      Case bbiDelWOGem.Name : mAuftrag.ucFlache.WOGem_Del
      Case bbiSucheWOGemarkung.Name : mAuftrag.ucFlache.WOGem_Search
      Case bbiGeoBeschreibung.Name : mAuftrag.ucFlache.Geo_SetBeschreibungText()
      Case bbiGeoFromQuasator.Name : mAuftrag.ucFlache.CopyWOtoFlache()
      Case bbiImportGeo.Name : mAuftrag.ucFlache.ImportGeoFile()
      Case bbiDruckQuasator.Name : mAuftrag.ucFlache.DruckQuasator()
      ' A full refresh redraws the OBRINO layer, then Gemarkung and Quasator with False. The _WO and
      ' _GEM actions redraw a single layer with True.
      Case "GMAP_REFRESH"
        mAuftrag.ucFlache.RefreshGmap_OBRINO()
        mAuftrag.ucFlache.RefreshGmap_Gemarkung(False)
        mAuftrag.ucFlache.RefreshGmap_Quasator(False)
      Case "GMAP_REFRESH_WO" : mAuftrag.ucFlache.RefreshGmap_Quasator(True)
      Case "GMAP_REFRESH_GEM" : mAuftrag.ucFlache.RefreshGmap_Gemarkung(True)
      ' The GMAP_SHOW cases reread the current toggle state, so a toggle handler only needs to
      ' pass the matching string.
      Case "GMAP_SHOW" : mAuftrag.ucFlache.ShowMap = tgsShowMap.Checked
      Case "GMAP_SHOW_WO" : mAuftrag.ucFlache.ShowWO = tgsShowWO.Checked
      Case "GMAP_SHOW_GEM" : mAuftrag.ucFlache.ShowGEM = tgsShowGem.Checked
    End Select
    Return True
  End Function

#End Region ' Arbeitsauftrag

#Region "Vollzug"
  ''' <summary>
  ''' Creates the execution page on first use, in the same way as the work-order page. It sets
  ''' Id_Kopf rather than Id_ObrinoKopf and adds no row-change handler.
  ''' </summary>
  Private Function Vollzug_Init(pIstInit As Boolean) As ucOBRINO_Vollzug
    If xtpMainVollzug.Controls.Count = 0 Then
      If pIstInit = False Then Return Nothing
      WaitCursor.Show(Me)

      Dim mVollzug As New ucOBRINO_Vollzug With {
        .Id_Kopf = IdOBRINO_Kopf
      }
      xtpMainVollzug.Controls.Add(mVollzug)
      mVollzug.Dock = DockStyle.Fill
      mVollzug.ucFlache.ShowMap = tgsShowMap.Checked
      mVollzug.ucFlache.ShowWO = tgsShowWO.Checked
      mVollzug.ucFlache.ShowGEM = tgsShowGem.Checked
      mVollzug.Run()
      AddHandler mVollzug.OnXtraTabClick, Sub()
                                            If bbiSpeichern.Enabled = False Then
                                              Me.EnableButtons(True)
                                              Me.SetQuasatorGemarkungCaption()
                                            End If
                                          End Sub
      AddHandler mVollzug.OnXtraTabFlacheClick, Sub()
                                                  If bbiSpeichern.Enabled = False Then Me.SetQuasatorGemarkungCaption()
                                                End Sub
      ' Without a row-change handler on this page, the map image is refreshed once here after
      ' creation.
      RefreshMapImage()
      WaitCursor.Close()
      Return mVollzug
    Else
      Dim mVollzug As ucOBRINO_Vollzug = xtpMainVollzug.Controls(0)
      mVollzug.Id_Kopf = IdOBRINO_Kopf
      ' The organisation ID is set only when an existing control is reused, never on first
      ' creation. The "0" prefix turns an empty selection into 0.
      mVollzug.Id_AclOrg = "0" & uchAclOrg.ValueID
      Return mVollzug
    End If
  End Function

  Private Sub Vollzug_EnableButtons(pValue As Boolean)
    Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
    If mVollzug Is Nothing Then Exit Sub
    mVollzug.EnableButtons(pValue)
  End Sub

  Private Function Vollzug_StartEdit(pNew As Boolean) As Boolean
    Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
    If mVollzug Is Nothing Then Return False
    Return mVollzug.StartEdit(pNew)
  End Function

  ''' <summary>
  ''' Cancelling here does not reload the data, unlike the work-order page.
  ''' </summary>
  Private Sub Vollzug_CancelSave()
    Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
    If mVollzug Is Nothing Then Exit Sub
    mVollzug.CancelEdit()
  End Sub

  Private Function Vollzug_SaveData() As Integer
    Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
    If mVollzug Is Nothing Then Return -1
    Return mVollzug.SaveData()
  End Function

  Private Sub Vollzug_Close()
    Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
    If mVollzug Is Nothing Then Exit Sub
    mVollzug.Close()
  End Sub

  ''' <summary>
  ''' Maps the selected execution tab to "Plan", "Flache" or "Dokumente", or to an empty string for
  ''' any other tab.
  ''' </summary>
  Private Function Vollzug_IsPage() As String
    Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
    If mVollzug Is Nothing Then Return False
    Select Case mVollzug.xtcVollzug.SelectedTabPage.Name
      Case mVollzug.xtpPlan.Name : Return "Plan"
      Case mVollzug.xtpFlache.Name : Return "Flache"
      Case mVollzug.xtpDokumente.Name : Return "Dokumente"
    End Select
    Return ""
  End Function

  ''' <summary>
  ''' Only the area tab exposes a grid. Every other tab returns Nothing.
  ''' </summary>
  Private Function Vollzug_Grid() As DevExpress.XtraGrid.GridControl
    Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
    If mVollzug Is Nothing Then Return Nothing
    If mVollzug.xtcVollzug.SelectedTabPage.Name = mVollzug.xtpFlache.Name Then
      Return mVollzug.ucFlache.gcFlache
    Else
      Return Nothing
    End If
  End Function

  Private Function Vollzug_FlacheIsPageQuasator() As Boolean
    Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
    If mVollzug Is Nothing Then Return False
    Return mVollzug.ucFlache.xtcEinsatzflache.SelectedTabPage.Name = mVollzug.ucFlache.xtpFlacheQuasator.Name
  End Function

  ''' <summary>
  ''' Runs the same action set as ArbeitsAuftrag_ActionFlache against the execution page's area
  ''' control. The two lists must stay in step when a button is added.
  ''' </summary>
  Private Function Vollzug_ActionFlache(pAction As String) As Boolean
    Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
    If mVollzug Is Nothing Then Return False
    Select Case pAction
      Case bbiAddPOI.Name : mVollzug.ucFlache.Geo_AddPoint()
      Case bbiAddLine.Name : mVollzug.ucFlache.Geo_AddLine()
      Case bbiAddPolygon.Name : mVollzug.ucFlache.Geo_AddPolygon()
      Case bbiAddSymbol.Name : mVollzug.ucFlache.Geo_AddSymbol()
      Case bbiAddPicture.Name : mVollzug.ucFlache.Geo_AddBild()
      Case bbiAddText.Name : mVollzug.ucFlache.Geo_AddText()
      Case bbiMapImageSave.Name : mVollzug.ucFlache.MapImage_Save
      Case bbiMapImage.Name : mVollzug.ucFlache.MapImage_Show
      Case bbiAddWOGem.Name : mVollzug.ucFlache.WOGem_Add
      Case bbiDelWOGem.Name : mVollzug.ucFlache.WOGem_Del
      Case bbiSucheWOGemarkung.Name : mVollzug.ucFlache.WOGem_Search
      Case bbiGeoBeschreibung.Name : mVollzug.ucFlache.Geo_SetBeschreibungText()
      Case bbiImportGeo.Name : mVollzug.ucFlache.ImportGeoFile()
      Case bbiDruckQuasator.Name : mVollzug.ucFlache.DruckQuasator()
      Case bbiGeoFromQuasator.Name : mVollzug.ucFlache.CopyWOtoFlache()
      Case "GMAP_REFRESH"
        mVollzug.ucFlache.RefreshGmap_OBRINO()
        mVollzug.ucFlache.RefreshGmap_Gemarkung(False)
        mVollzug.ucFlache.RefreshGmap_Quasator(False)
      Case "GMAP_REFRESH_WO" : mVollzug.ucFlache.RefreshGmap_Quasator(True)
      Case "GMAP_REFRESH_GEM" : mVollzug.ucFlache.RefreshGmap_Gemarkung(True)
      Case "GMAP_SHOW" : mVollzug.ucFlache.ShowMap = tgsShowMap.Checked
      Case "GMAP_SHOW_WO" : mVollzug.ucFlache.ShowWO = tgsShowWO.Checked
      Case "GMAP_SHOW_GEM" : mVollzug.ucFlache.ShowGEM = tgsShowGem.Checked
    End Select
    Return True
  End Function

#End Region ' Vollzug

#Region "Plan"
  ''' <summary>
  ''' The plan wrappers use OBRINO_Plan_Init with False in the same way as the page wrappers, so
  ''' they are no-ops when it returns Nothing.
  ''' </summary>
  Private Sub OBRINO_Plan_EnableButtons(pValue As Boolean)
    Dim mPlan As ucOBRINO_PlanBase = OBRINO_Plan_Init(False)
    If mPlan Is Nothing Then Exit Sub
    mPlan.EnableButtons(pValue)
  End Sub
  Private Sub OBRINO_Plan_RefreshData()
    Dim mPlan As ucOBRINO_PlanBase = OBRINO_Plan_Init(False)
    If mPlan Is Nothing Then Exit Sub
    mPlan.RefreshData()
  End Sub

  ''' <summary>
  ''' With no plan control there is nothing to save, so this counts as success. Otherwise a non-zero
  ''' SaveData result means success.
  ''' </summary>
  Private Function OBRINO_Plan_SaveData() As Boolean
    Dim mPlan As ucOBRINO_PlanBase = OBRINO_Plan_Init(False)
    If mPlan Is Nothing Then Return True
    Return mPlan.SaveData <> 0
  End Function

  ''' <summary>
  ''' Passes the area to the plan that belongs to the active main tab: the measure tab uses its own
  ''' plan control, and the execution tab uses the plan hosted on its Plan page.
  ''' </summary>
  Private Sub OBRINO_Plan_SetFlache(pFlache As Decimal)
    Select Case getMainSelectedPage()
      Case xtpMainMassnahme.Name
        Dim mPlan As ucOBRINO_PlanBase = OBRINO_Plan_Init(False)
        If mPlan Is Nothing Then Exit Sub
        mPlan.SetFlache(pFlache)
      Case xtpMainVollzug.Name
        Dim mVollzug As ucOBRINO_Vollzug = Vollzug_Init(False)
        If mVollzug Is Nothing Then Exit Sub
        ' The plan is taken from the first child of the execution control's Plan page. Its
        ' SetFlache is skipped when that reference is Nothing.
        Dim mPlan As ucOBRINO_PlanBase = mVollzug.xtpPlan.Controls(0)
        If Not mPlan Is Nothing Then mPlan.SetFlache(pFlache)
    End Select
  End Sub

  ''' <summary>
  ''' Closes the plan control when one exists; otherwise nothing happens.
  ''' </summary>
  Private Sub OBRINO_Plan_Close()
    Dim mPlan As ucOBRINO_PlanBase = OBRINO_Plan_Init(False)
    If mPlan Is Nothing Then Exit Sub
    mPlan.Close
  End Sub

#End Region ' Plan


End Class
