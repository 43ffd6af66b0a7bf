' Hosts the task list and swaps between a grid view and two Kanban views, all of which are fed
' from one loaded item list. LoadData caches the status and priority lookups, builds the filter
' drop-downs and the per-item context menu, and then loads the items. Each change to the data or
' the filter ends in ApplyFilter, which filters the cached items and passes the result to the
' current view. The views report opening, creating, dragging and context-menu requests back
' through events. Captions come from the language collection, so LoadStrings has to run before any
' menu or caption is built.
Option Strict On
Imports DevExpress.XtraBars.Navigation

Public Class ucAufgabeNGList


  ' ---------------------------------------------------------------------------
  ' Konstanten, Felder
  ' ---------------------------------------------------------------------------

  Private Const FILTER_GROUP_STATUS As Integer = 1
  Private Const FILTER_GROUP_PRIORITY As Integer = 2

  ' Alle geladenen (ungefilterten) Elemente
  Private _allItems As New List(Of AufgabeNGItem)

  ' Lookup-Cache
  Private _status As New List(Of AufgabeNGLookupItem)
  Private _priority As New List(Of AufgabeNGLookupItem)

  ' Aktueller Filter
  Private _owner As AufgabeNGOwnerFilter = AufgabeNGOwnerFilter.Alle
  ''' <summary>
  ''' Nothing means no status filter, which matches the "all" entry of the drop-down. The same holds
  ''' for _priorityId.
  ''' </summary>
  Private _statusId As Integer? = Nothing
  Private _priorityId As Integer? = Nothing


  ''' <summary>
  ''' The view currently placed in pnlView. It stays Nothing until the first SetView, and
  ''' ApplyFilter does nothing while it is Nothing.
  ''' </summary>
  Private _view As IAufgabeNGView


  ' ---------------------------------------------------------------------------
  ' Konstruktor
  ' ---------------------------------------------------------------------------

  Public Sub New()

    InitializeComponent()

    ' Die Captions kommen aus der Sprach-Tabelle (LoadStrings) -- hier werden
    ' nur die Tags zugewiesen.
    nbiAlle.Tag = AufgabeNGOwnerFilter.Alle
    ' The click handlers convert these tags back with CType, so every navigation item must carry a
    ' tag of the matching enum.
    nbiMine.Tag = AufgabeNGOwnerFilter.Personal
    nbiCreated.Tag = AufgabeNGOwnerFilter.Created
    nbiViewList.Tag = AufgabeNGViewType.List
    nbiViewStatus.Tag = AufgabeNGViewType.Status
    nbiViewPriority.Tag = AufgabeNGViewType.Priority

  End Sub


  ' ---------------------------------------------------------------------------
  ' Load
  ' ---------------------------------------------------------------------------

  Protected Overrides Sub OnLoad(e As EventArgs)

    MyBase.OnLoad(e)

    ' The language table and the images are only read at run time, so the designer can still
    ' render the control.
    If Not DesignMode Then
      LoadStrings()
      ' Icon fuer "Neue Aufgabe"
      btnNew.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("actions_add")
      lblCount.Appearance.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.DisabledText

      SetViewItemImage(nbiViewList, "actions_list")
      SetViewItemImage(nbiViewStatus, "3trafficlightsrimmed")
      SetViewItemImage(nbiViewPriority, "3flags")
      ' LoadStrings must run before this call, because SetView updates the filter captions, and
      ' those read colString.
      SetView(AufgabeNGViewType.List)
    End If

  End Sub

  ' ---------------------------------------------------------------------------
  ' Daten laden
  ' ---------------------------------------------------------------------------

  Private colString As Collection = Nothing

  ''' <summary>Captions aller Texte aus der Sprach-Tabelle holen bzw. bei Aenderung aktualisieren.</summary>
  Private Sub LoadStrings()

    ' The collection is kept in a field, because the menu builders and caption updaters read their
    ' texts from it by key later on.
    colString = MidetorLocCore.C_Loc.LoadColString(0, "8,11,4563,4806,4807,2010,5428,5429,1808", "")

    nbiMine.Text = CStr(colString("4806"))
    nbiCreated.Text = CStr(colString("4807"))
    nbiAlle.Text = CStr(colString("2010"))

    titleLabel.Text = CStr(colString("4563"))

    nbiViewList.Text = CStr(colString("4563"))
    nbiViewStatus.Text = CStr(colString("5428"))
    nbiViewPriority.Text = CStr(colString("5429"))

  End Sub


  ''' <summary>
  ''' Order matters here: the lookups and strings must be loaded before the menus are built from
  ''' them. The view receives the new lookups before RefreshData pushes data into it.
  ''' </summary>
  Public Sub LoadData()

    _status = C_AufgabeNG.LoadStatus()
    _priority = C_AufgabeNG.LoadPriority()
    LoadStrings()

    ' Rebuilding keeps the current filter id checked, because BuildFilterMenu reads _statusId and
    ' _priorityId.
    BuildFilterMenu(pmStatus, _status, FILTER_GROUP_STATUS)
    BuildFilterMenu(pmPriority, _priority, FILTER_GROUP_PRIORITY)
    UpdateFilterCaptions()

    BuildItemMenu()

    ' A view created before the first LoadData got no lookups from SetView, because the caches
    ' were still empty, so they are handed over here.
    If _view IsNot Nothing Then
      _view.SetLookups(_status, _priority)
    End If

    RefreshData()

  End Sub


  ''' <summary>
  ''' Reloads all items from the source and then reapplies the current owner, status and priority
  ''' filters.
  ''' </summary>
  Public Sub RefreshData()

    _allItems = C_AufgabeNG.LoadItems()
    ApplyFilter()

  End Sub


  ' ---------------------------------------------------------------------------
  ' Ansicht wechseln
  ' ---------------------------------------------------------------------------

  ' Aktuelle Ansicht (Standard: Liste).
  Private _viewType As AufgabeNGViewType? = Nothing


  ''' <summary>
  ''' Choosing a Kanban view disables the filter on the property it groups by, and a new view
  ''' control is then created for the chosen type.
  ''' </summary>
  Private Sub SetView(pViewType As AufgabeNGViewType)

    ' _viewType starts as Nothing, so the first call always builds a view. Clicking the view that
    ' is already active does not rebuild it.
    If _viewType.HasValue AndAlso _viewType.Value = pViewType Then
      Return
    End If


    _viewType = pViewType

    ' Bei Kanban-Ansichten waere ein Filter nach der gruppierenden Eigenschaft ohnehin wirkungslos.
    ddbStatus.Enabled = (pViewType <> AufgabeNGViewType.Status)
    ' The drop-down is disabled but the stored filter id stays, so it comes back into effect after
    ' switching back to the list view.
    ddbPriority.Enabled = (pViewType <> AufgabeNGViewType.Priority)
    ' The captions must be refreshed after _viewType is set, because they show the effective ids
    ' and not the stored ones.
    UpdateFilterCaptions()

    Select Case pViewType
      Case AufgabeNGViewType.Status, AufgabeNGViewType.Priority
        SetView(New ucAufgabeNGKanban(pViewType))
      Case Else
        SetView(New ucAufgabeNGGrid())
    End Select

  End Sub


  ' Fuer die Ansicht wirksamer Filterwert: in Kanban-Ansichten nach der
  ' gruppierenden Eigenschaft liegen die Spalten selbst vor, ein Filter waere
  ' wirkungslos und nicht abwaehlbar -- daher wird er dort ignoriert.
  Private ReadOnly Property EffectiveStatusId As Integer?
    Get
      ' In the status Kanban view this returns Nothing whatever _statusId holds, so all status
      ' columns get their items. In the other views the stored filter applies.
      Return If(_viewType = AufgabeNGViewType.Status, Nothing, _statusId)
    End Get
  End Property


  Private ReadOnly Property EffectivePriorityId As Integer?
    Get
      Return If(_viewType = AufgabeNGViewType.Priority, Nothing, _priorityId)
    End Get
  End Property


  ''' <summary>
  ''' Sets a 16x16 SVG image on a view navigation item. It is shared because it touches no instance
  ''' state.
  ''' </summary>
  Private Shared Sub SetViewItemImage(pItem As DevExpress.XtraBars.Navigation.NavigationBarItem, pSvgName As String)

    pItem.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage(pSvgName)
    pItem.ImageOptions.SvgImageSize = New Size(16, 16)

  End Sub


  ''' <summary>
  ''' The tag set in the constructor tells which view type was clicked.
  ''' </summary>
  Private Sub onbView_ItemClick(sender As Object, e As NavigationBarItemEventArgs) Handles onbView.ItemClick

    SetView(CType(e.Item.Tag, AufgabeNGViewType))

  End Sub


  ' Wechselt die Darstellung: entfernt den alten View und zeigt den neuen an.
  ' Filter und Daten werden gegen den neuen View angewandt.
  Private Sub SetView(pView As IAufgabeNGView)

    ' Handlers are detached before the old view is disposed, so it no longer holds a reference
    ' back to this control.
    If _view IsNot Nothing Then
      RemoveHandler _view.ItemOpen, AddressOf View_ItemOpen
      RemoveHandler _view.ItemContextMenu, AddressOf View_ItemContextMenu
      RemoveHandler _view.ItemModuleOpen, AddressOf View_ItemModuleOpen
      RemoveHandler _view.ItemGroupChange, AddressOf View_ItemGroupChange
      RemoveHandler _view.ItemNew, AddressOf View_ItemNew


      ' Alten View aus dem Panel entfernen und freigeben.
      Dim ctrl As Control = TryCast(_view, Control)
      ' TryCast together with ?. lets an old view that is not a Control pass through without an
      ' exception.
      pnlView.Controls.Remove(ctrl)
      ctrl?.Dispose()
    End If

    _view = pView

    ' Unlike the removal above, CType throws if the new view is not a Control. Every view passed
    ' in must derive from Control.
    Dim ctrlNew As Control = CType(pView, Control)
    ctrlNew.Dock = DockStyle.Fill
    pnlView.Controls.Add(ctrlNew)

    AddHandler _view.ItemOpen, AddressOf View_ItemOpen
    AddHandler _view.ItemContextMenu, AddressOf View_ItemContextMenu
    AddHandler _view.ItemModuleOpen, AddressOf View_ItemModuleOpen
    AddHandler _view.ItemGroupChange, AddressOf View_ItemGroupChange
    AddHandler _view.ItemNew, AddressOf View_ItemNew

    ' Empty caches mean LoadData has not run yet. LoadData hands the lookups over itself later.
    If _status.Count > 0 OrElse _priority.Count > 0 Then
      _view.SetLookups(_status, _priority)
    End If

    ' The new view starts empty, so the filtered data is pushed right away, using the effective
    ' ids of the new view type.
    ApplyFilter()

  End Sub


  Private Sub View_ItemOpen(sender As Object, pItem As AufgabeNGItem)

    OpenEdit(pItem)

  End Sub


  Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click

    OpenEdit(C_AufgabeNG.CreateNewItem(_status, _priority, Nothing, 0))

  End Sub


  Private Sub View_ItemNew(sender As Object, pGroupId As Integer)

    ' Neue Aufgabe in einer bestimmten Kanban-Spalte vorbelegen. Die Spalte ist
    ' die Eigenschaft, nach der gruppiert wird.
    Dim item As AufgabeNGItem = C_AufgabeNG.CreateNewItem(_status, _priority, Nothing, 0)
    ' In the priority view the column id is a priority id. In every other view, including the list
    ' view, it is taken as a status id.
    If _viewType = AufgabeNGViewType.Priority Then
      item.PriorityId = pGroupId
    Else
      item.StatusId = pGroupId
    End If

    OpenEdit(item)
  End Sub


  ''' <summary>
  ''' Handles a card dropped on another Kanban column. The column id is applied to the property the
  ''' current view groups by.
  ''' </summary>
  Private Sub View_ItemGroupChange(sender As Object, pItem As AufgabeNGItem, pGroupId As Integer)


    ' Kanban-Drag ueber die Spalten: verschiebt das Element in eine andere Gruppe.
    ' Es wird genau die Eigenschaft geaendert, nach der gruppiert wird.
    If _viewType = AufgabeNGViewType.Priority Then
      ChangePriority(pItem, pGroupId)
    Else
      ChangeStatus(pItem, pGroupId)
    End If
  End Sub


  ''' <summary>
  ''' Opens the edit dialog for an existing or a new item. The data is reloaded from the source only
  ''' when Run reports success.
  ''' </summary>
  Private Sub OpenEdit(pItem As AufgabeNGItem)

    ' Guards against a context-menu edit when no item is selected.
    If pItem Is Nothing Then Return
    Using f As New F_AufgabeNGEdit()
      If f.Run(pItem, _status, _priority) Then
        RefreshData()
      End If
    End Using

  End Sub


  ' ---------------------------------------------------------------------------
  ' Kontextmenue (pro Eintrag)
  ' ---------------------------------------------------------------------------

  Private _pmItem As DevExpress.XtraBars.PopupMenu


  ' Feste Eintraege des Kontextmenues; die Eintraege der Untermenues werden
  ' jedes Mal neu gebaut.
  Private _biEdit As DevExpress.XtraBars.BarButtonItem
  ''' <summary>
  ''' These fields stay Nothing until BuildItemMenu first runs, which is from LoadData.
  ''' </summary>
  Private _biDelete As DevExpress.XtraBars.BarButtonItem
  Private _bsiStatus As DevExpress.XtraBars.BarSubItem
  Private _bsiPriority As DevExpress.XtraBars.BarSubItem
  Private _biModule As DevExpress.XtraBars.BarButtonItem


  ' Eintrag, auf den das Kontextmenue aktuell gilt
  Private _menuItem As AufgabeNGItem


  ''' <summary>
  ''' The menu skeleton and its handlers are created once, so repeated LoadData calls do not stack
  ''' up duplicate handlers. Only the lookup submenus are rebuilt.
  ''' </summary>
  Private Sub BuildItemMenu()


    ' Das Geruest der Eintraege wird nur einmal angelegt, die Lookup-Untermenues
    ' werden immer neu aufgebaut (Lookup-Eintraege in Menge und Captions).
    If _pmItem Is Nothing Then
      ' Passing components ties the menu's lifetime to the control's component container.
      _pmItem = New DevExpress.XtraBars.PopupMenu(components)
      _pmItem.Manager = barManager

      ' The menu captions are read from colString, so LoadStrings must have run first.
      _biEdit = New DevExpress.XtraBars.BarButtonItem(barManager, CStr(colString("8")))
      _biEdit.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("actions_edit")
      AddHandler _biEdit.ItemClick, Sub(s, ev) OpenEdit(_menuItem)

      _biDelete = New DevExpress.XtraBars.BarButtonItem(barManager, CStr(colString("11")))
      _biDelete.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("actions_deletecircled")
      AddHandler _biDelete.ItemClick, AddressOf DeleteMenuItem_ItemClick

      _bsiStatus = New DevExpress.XtraBars.BarSubItem(barManager, CStr(colString("5428")))
      _bsiStatus.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("3trafficlightsrimmed")

      _bsiPriority = New DevExpress.XtraBars.BarSubItem(barManager, CStr(colString("5429")))
      _bsiPriority.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("3flags")

      _biModule = New DevExpress.XtraBars.BarButtonItem(barManager, CStr(colString("1808")))
      _biModule.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("open")
      AddHandler _biModule.ItemClick, AddressOf ModuleMenuItem_ItemClick

      _pmItem.ItemLinks.Add(_biEdit)
      _pmItem.ItemLinks.Add(_biDelete)
      _pmItem.ItemLinks.Add(_bsiStatus, True)
      _pmItem.ItemLinks.Add(_bsiPriority)
      _pmItem.ItemLinks.Add(_biModule, True)
    End If

    ' The submenus are rebuilt on every call so that they follow the newly loaded lookup lists.
    BuildLookupSubMenu(_bsiStatus, _status, AddressOf StatusMenuItem_ItemClick)
    BuildLookupSubMenu(_bsiPriority, _priority, AddressOf PriorityMenuItem_ItemClick)

  End Sub


  ''' <summary>
  ''' Fills a submenu with one check item for each permitted lookup entry. The entry id is stored in
  ''' Tag, and the caller's click handler is attached.
  ''' </summary>
  Private Sub BuildLookupSubMenu(pSubItem As DevExpress.XtraBars.BarSubItem,
                                pLookup As List(Of AufgabeNGLookupItem),
                                pHandler As DevExpress.XtraBars.ItemClickEventHandler)

    ' The previous entries, together with the handler they were wired to, are passed to
    ' C_Menu.DisposeItems before the links are cleared and rebuilt.
    CalneRio.C_Menu.DisposeItems(pSubItem.ItemLinks, pHandler)

    pSubItem.ItemLinks.Clear()
    ' Entries flagged Unzulassig are left out, so they cannot be chosen as a new value.
    For Each lookupItem In pLookup.Where(Function(x) Not x.Unzulassig)
      Dim mi As New DevExpress.XtraBars.BarCheckItem(barManager, False)
      mi.Caption = lookupItem.Caption
      mi.Tag = lookupItem.Id
      With mi
        .ImageOptions.SvgImage = C_AufgabeNGImages.GetLookupImage(lookupItem)
        .ImageOptions.SvgImageSize = New Size(16, 16)
      End With
      AddHandler mi.ItemClick, pHandler
      pSubItem.ItemLinks.Add(mi)
    Next
  End Sub


  Private Sub View_ItemContextMenu(sender As Object, pItem As AufgabeNGItem, pScreenPoint As Point)

    ' The context menu cannot be shown before LoadData has built it.
    If _pmItem Is Nothing Then Return
    ' The item is stored because the menu click handlers run later and take no item argument.
    _menuItem = pItem

    MarkCurrentValue(_bsiStatus, pItem.StatusId)
    MarkCurrentValue(_bsiPriority, pItem.PriorityId)

    ' Modulaufrufe sind nur verfuegbar, wenn es sich um ein Modul handelt.
    _biModule.Enabled = pItem.IsModule

    ' Before showing, the check marks are set to the item's current values, and the module entry
    ' is enabled only for module items.
    _pmItem.ShowPopup(pScreenPoint)

  End Sub


  Private Sub ModuleMenuItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

    OpenModule(_menuItem)
  End Sub


  Private Sub View_ItemModuleOpen(sender As Object, pItem As AufgabeNGItem)

    OpenModule(pItem)
  End Sub


  ''' <summary>
  ''' Used both by the context-menu entry and by the view's own module request. Items that are not
  ''' modules are ignored.
  ''' </summary>
  Private Sub OpenModule(pItem As AufgabeNGItem)

    If pItem Is Nothing OrElse Not pItem.IsModule Then
      Return
    End If

    ' After a successful module call only the cached list is refiltered. Nothing is reloaded from
    ' the source.
    If C_AufgabeNG.OpenModule(pItem) Then
      ApplyFilter()
    End If
  End Sub


  ' Setzt am Lookup-Untermenue den Haken beim aktuell zugeordneten Element.
  Private Shared Sub MarkCurrentValue(pSubItem As DevExpress.XtraBars.BarSubItem, pId As Integer?)

    ' Each check item carries its lookup id in Tag. With pId Nothing, every item ends up
    ' unchecked.
    For Each link As DevExpress.XtraBars.BarItemLink In pSubItem.ItemLinks
      Dim chk As DevExpress.XtraBars.BarCheckItem = TryCast(link.Item, DevExpress.XtraBars.BarCheckItem)
      If chk IsNot Nothing Then
        chk.Checked = (pId.HasValue AndAlso CInt(chk.Tag) = pId.Value)
      End If
    Next
  End Sub


  ''' <summary>
  ''' The tag of the clicked submenu entry is the new status id. The check marks are refreshed
  ''' afterwards, because the change may have failed and left StatusId as it was.
  ''' </summary>
  Private Sub StatusMenuItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

    If _menuItem Is Nothing Then Return
    ChangeStatus(_menuItem, CInt(e.Item.Tag))
    MarkCurrentValue(_bsiStatus, _menuItem.StatusId)
  End Sub


  Private Sub PriorityMenuItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

    If _menuItem Is Nothing Then Return
    ChangePriority(_menuItem, CInt(e.Item.Tag))
    MarkCurrentValue(_bsiPriority, _menuItem.PriorityId)
  End Sub


  ' Setzt einen neuen Status ueber die Workflow-Steuerung.
  Private Sub ChangeStatus(pItem As AufgabeNGItem, pStatusId As Integer)

    Dim err As String = ""
    ' C_AufgabeNG.ChangeStatus receives the old and new lookup entries, which FindLookup resolves
    ' by id. On success the list is refiltered, because the item may no longer match the active
    ' filter. A failure with an empty message shows nothing.
    If C_AufgabeNG.ChangeStatus(pItem, FindLookup(_status, pItem.StatusId), FindLookup(_status, pStatusId), err) Then
      ApplyFilter()
    ElseIf Not String.IsNullOrEmpty(err) Then
      ' Fehlermeldung ausgeben
      LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & err & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
    End If
  End Sub


  ''' <summary>
  ''' Works the same way as ChangeStatus, but for the priority lookup.
  ''' </summary>
  Private Sub ChangePriority(pItem As AufgabeNGItem, pPriorityId As Integer)

    Dim err As String = ""
    If C_AufgabeNG.ChangePriority(pItem, FindLookup(_priority, pItem.PriorityId), FindLookup(_priority, pPriorityId), err) Then
      ApplyFilter()
    ElseIf Not String.IsNullOrEmpty(err) Then
      ' Fehlermeldung ausgeben
      LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & err & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
    End If
  End Sub


  Private Sub DeleteMenuItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
    ' The context-menu target may already have been cleared by an earlier deletion.
    If _menuItem Is Nothing Then Return


    ' Sicherheitsabfrage vor dem Loeschen
    If LanviVo.C_MssgBox.Meldung("SI-GL-02", LanviVo.ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Return


    Dim err As String = ""
    ' On success the item is removed only from the cached list, without a reload, and the menu
    ' target is cleared so no later click acts on it.
    If C_AufgabeNG.Delete(_menuItem, err) Then
      _allItems.Remove(_menuItem)
      _menuItem = Nothing
      ApplyFilter()
    ElseIf Not String.IsNullOrEmpty(err) Then
      ' Fehlermeldung ausgeben
      LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & err & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
    End If
  End Sub


  ''' <summary>
  ''' Returns Nothing both for a null id and for an id that is not in the list.
  ''' </summary>
  Private Shared Function FindLookup(pLookup As List(Of AufgabeNGLookupItem), pId As Integer?) As AufgabeNGLookupItem
    Return If(pId.HasValue, pLookup.FirstOrDefault(Function(x) x.Id = pId.Value), Nothing)
  End Function


  ' ---------------------------------------------------------------------------
  ' Filter anwenden und Anzahl aktualisieren
  ' ---------------------------------------------------------------------------

  Private Sub ApplyFilter()


    ' Der aktuell gefilterte Satz wird an die Ansicht gegeben. Die Anzahl zeigt
    ' die gefilterten Eintraege im Verhaeltnis zur geladenen Liste.
    If _view IsNot Nothing Then
      ' The owner filter always applies. The status and priority filters go through the Effective
      ' properties, so the grouping property of a Kanban view is never filtered.
      Dim data As List(Of AufgabeNGItem) = C_AufgabeNG.FilterItems(_allItems, _owner, EffectiveStatusId, EffectivePriorityId)
      _view.SetData(data)
      UpdateCount(data.Count, _allItems.Count)
    End If
  End Sub

  ''' <summary>Zeigt die Anzahl der Einträge an. Ist der Filter aktiv, lautet die Ausgabe "gefiltert" / "Gesamtzahl"</summary>
  Private Sub UpdateCount(pFiltered As Integer, pAll As Integer)


    ' For example, 12 matches out of 40 gives "12 / 40". When no entry is filtered out, only "40"
    ' is shown.
    lblCount.Text = If(pFiltered = pAll,
                       pAll.ToString(),
                       String.Format("{0} / {1}", pFiltered, pAll))
  End Sub


  ' ---------------------------------------------------------------------------
  ' Navigation: Zugeordnet / Alle / Von mir erstellt
  ' ---------------------------------------------------------------------------

  Private Sub onbFilter_ItemClick(sender As Object, e As NavigationBarItemEventArgs) Handles onbFilter.ItemClick


    ' The tag set in the constructor selects the owner filter. The status and priority filters
    ' stay as they are.
    _owner = CType(e.Item.Tag, AufgabeNGOwnerFilter)
    ApplyFilter()
  End Sub


  ' ---------------------------------------------------------------------------
  ' Filtermenues
  ' ---------------------------------------------------------------------------

  Private Sub BuildFilterMenu(pMenu As DevExpress.XtraBars.PopupMenu, pLookup As List(Of AufgabeNGLookupItem), pGroupIndex As Integer)

    ' Rebuilt on every LoadData call. The old entries are passed to C_Menu.DisposeItems before the
    ' links are cleared.
    CalneRio.C_Menu.DisposeItems(pMenu.ItemLinks)
    pMenu.ItemLinks.Clear()
    ' The stored filter id is read here, not the effective one, so the selection survives a switch
    ' to a Kanban view.
    Dim currentId As Integer? = If(pGroupIndex = FILTER_GROUP_STATUS, _statusId, _priorityId)


    ' "Alle": alle Eintraege, ganz ohne Bedingung
    Dim miAlle As New DevExpress.XtraBars.BarCheckItem(barManager, Not currentId.HasValue)
    ' The "all" entry has a Nothing tag, which FilterItem_CheckedChanged turns into a Nothing
    ' filter id.
    miAlle.Caption = CStr(colString("2010"))
    miAlle.GroupIndex = pGroupIndex
    miAlle.Tag = Nothing
    AddHandler miAlle.CheckedChanged, AddressOf FilterItem_CheckedChanged
    pMenu.ItemLinks.Add(miAlle)


    ' Weitere Eintraege kommen aus dem Lookup
    Dim addSeparator As Boolean = True
    For Each li In pLookup.Where(Function(x) Not x.Unzulassig)
      ' Each entry is created already checked when it matches the stored filter id. All entries
      ' share pGroupIndex, which makes the menu behave as one choice group.
      Dim mi As New DevExpress.XtraBars.BarCheckItem(barManager, currentId.HasValue AndAlso currentId.Value = li.Id)
      mi.Caption = li.Caption
      mi.GroupIndex = pGroupIndex
      mi.Tag = li.Id
      With mi
        .ImageOptions.SvgImage = C_AufgabeNGImages.GetLookupImage(li)
        .ImageOptions.SvgImageSize = New Size(16, 16)
      End With
      AddHandler mi.CheckedChanged, AddressOf FilterItem_CheckedChanged
      ' Only the first lookup entry gets a separator, which sets the lookup entries apart from the
      ' "all" entry.
      pMenu.ItemLinks.Add(mi, addSeparator)
      addSeparator = False
    Next
  End Sub


  ''' <summary>
  ''' Switching the choice fires this handler for the entry being unchecked as well as for the one
  ''' being checked. Only the checked one is acted on.
  ''' </summary>
  Private Sub FilterItem_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

    Dim item As DevExpress.XtraBars.BarCheckItem = TryCast(e.Item, DevExpress.XtraBars.BarCheckItem)
    If item Is Nothing OrElse Not item.Checked Then
      Return
    End If

    ' For example, a status entry with Tag 3 sets _statusId to 3, while the "all" entry sets it to
    ' Nothing.
    Dim id As Integer? = If(item.Tag IsNot Nothing, New Integer?(CInt(item.Tag)), Nothing)
    If item.GroupIndex = FILTER_GROUP_STATUS Then
      _statusId = id
    Else
      _priorityId = id
    End If

    ' The caption is updated before filtering, so the button always shows the filter in force.
    UpdateFilterCaptions()
    ApplyFilter()
  End Sub


  ''' <summary>
  ''' Shows the effective value on each drop-down button. In a Kanban view, the button of the
  ''' grouping property reads as "all".
  ''' </summary>
  Private Sub UpdateFilterCaptions()

    UpdateFilterCaption(ddbStatus, CStr(colString("5428")), _status, EffectiveStatusId)
    UpdateFilterCaption(ddbPriority, CStr(colString("5429")), _priority, EffectivePriorityId)
  End Sub


  Private Sub UpdateFilterCaption(pButton As DevExpress.XtraEditors.DropDownButton,
                                 pCaption As String,
                                 pLookup As List(Of AufgabeNGLookupItem),
                                 pId As Integer?)

    ' An id that is missing from the lookup falls back to the "all" caption, in the same way as a
    ' Nothing id.
    Dim li As AufgabeNGLookupItem = If(pId.HasValue,
                                       pLookup.FirstOrDefault(Function(x) x.Id = pId.Value),
                                       Nothing)
    ' The button text pairs the property caption with the chosen entry's caption, and the image
    ' comes from the chosen lookup entry. GetLookupImage receives Nothing when no entry is chosen.
    pButton.Text = String.Format("{0}: {1}", pCaption, If(li Is Nothing, colString("2010"), li.Caption))
    pButton.ImageOptions.SvgImage = C_AufgabeNGImages.GetLookupImage(li)
    pButton.ImageOptions.SvgImageSize = New Size(16, 16)
  End Sub


End Class
