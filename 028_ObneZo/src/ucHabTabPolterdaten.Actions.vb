' Hosts three child views of one Polter table in a tabbed widget view: a grid, a map and an
' editor. Run builds the children, sets ribbon visibility from options and licences, and rebuilds
' the report-template and column-model submenus. The grid's DataTable is then handed to the map
' and editor, and their events are wired so grid focus, map selection and coordinates stay in
' step. Edit, save, cancel and delete move the control between browse mode and edit mode through
' EnableButtons, where True means browse and False means edit.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Tabbed
Imports DevExpress.XtraBars.Ribbon.Customization
Imports DevExpress.XtraScheduler.Localization
Imports ValvaLia
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports ObneZo.ucHabTabTreeList
Imports DorlaVex.C_Data
Imports ObneZo.c_hab

Partial Public Class ucHabTabPolterdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

#Region "Run"

    Public Sub Run() Implements IHabTabControls.Run
        Dim pTbl As DataTable

        C_Loc.LoadFormStrings(Me, "ucHabTabPolterdaten", True)
        ' The keys loaded here are the ones read later in this file: 567, 4664 and 2039 for the
        ' document captions, 214 for the standard column-model entry and 1419 for the placeholder
        ' report entry.
        colString = C_Loc.LoadColString(1, "567,2039,4664,214,1419,581")

        objMap = New ucMapPolter
        objGrid = New ucGridPolter
        objPolter = New ucHabPolter(frmParameter.Clone)

        IdHabKopf = frmParameter.ID_HabKopf

        Dim objFormAction As New C_FormAction(Me, "F_HAB")

        objFormAction.InitCustomActionMenu()
        ' The lambda runs when the action fires, not now, so it sends the Polter and header that
        ' are current at that moment, e.g. "17|4" for Polter 17 in header 4.
        objFormAction.CustomRibbonAction("HAB_TAB_POLTER", Function()
                                                               Return $"{IdPolter}|{_Id_HabKopf}"
                                                           End Function)

        AddHandler objFormAction.ActionAfterAddonExecuted, AddressOf acf

        ' One click handler is attached per returned button, so the list built here must be the
        ' same list later refreshed and enabled by RefreshData and EnableButtons.
        lHabArt = HabForm_InitHabArtButtons(IdHabKopf, rpgHABArten)
        For i = 0 To lHabArt.Count - 1
            AddHandler lHabArt(i).ItemClick, AddressOf bciHabArt_ItemClick 'für alle Knöpfe klick Handler definieren
        Next

        bbiLosNeubildung.Visibility = IIf(C_Optionen.GetNumber("LOSVORGABE_VERWENDEN") = 0, BarItemVisibility.Never, BarItemVisibility.Always)  'Option mit true oder wert definieren

        bbiLieferschein.Visibility = If(C_SharedData.Lizenz("LOGISTIK") > 0, BarItemVisibility.Always, BarItemVisibility.Never)
        ' The CIM button copies the delivery-note button's visibility, so both depend only on the
        ' LOGISTIK licence.
        bbiCIM.Visibility = bbiLieferschein.Visibility

        bbiNatural.Visibility = IIf(C_Optionen.GetNumber("HAB_BTN_VISIBLE_NATURAL") = 0, BarItemVisibility.Never, BarItemVisibility.Always)

        'Die Reportliste muss vor dem InitModelle_Spalten ausgeführt werden, da die Aktion AusdruckRepTempleat_Changed ausgeführt wird und die Reportliste benötigt!!!
        ModifyReportsList()

        ' Passing -1 as the old model id makes InitModelle_Spalten look up the standard model for
        ' this grid instead of keeping a previous choice.
        InitModelle_Spalten(bsiModel_SpaltenPolter, -1, 0)

        ' The grid must be initialised first because its DataSource is the single table then
        ' shared with the map and the editor, and IdPolter is read from the grid's focused row.
        objGrid.Init()
        pTbl = objGrid.DataSource
        IdPolter = FocusedPolterID

        objMap.DataSource = pTbl
        objMap.Init()

        objPolter.DataSource = pTbl
        objPolter.Run()
        objPolter.RefreshData(IdPolter)

        docEDITOR.Caption = colString.Item("567")
        docGRID.Caption = colString.Item("4664")
        docMAP.Caption = colString.Item("2039")

        EnableButtons(True)

        ' A focus change in the grid drives the rest: the editor reloads the focused Polter, the
        ' map selects the object with the same id in string form, and the event is passed on to
        ' the host.
        AddHandler objGrid.OnCustomAction, Sub(pIdItem As Integer, pAction As String)
                                               Select Case pAction
                                                   Case "FOCUSED_ROW_CHANGED"
                                                       IdPolter = pIdItem
                                                       EnableButtons(True)
                                                       objPolter.RefreshData(IdPolter)
                                                       objMap.SelectGeoObject(CStr(pIdItem))
                                                       RaiseEvent OnCustomAction(pIdItem, "FOCUSED_ROW_CHANGED")
                                                   Case "GRID_DOUBLE_CLICK"
                                                       RaiseEvent OnCustomAction(pIdItem, "GRID_DOUBLE_CLICK")
                                               End Select
                                           End Sub

        ' Only the FOCUS_GRID_ROW action from the map is handled; its id is used to focus the
        ' matching grid row.
        AddHandler objMap.OnCustomAction, Sub(pIdItem As Integer, pAction As String)
                                              If pAction = "FOCUS_GRID_ROW" Then
                                                  FocusGridRowByID(pIdItem)
                                              End If
                                          End Sub

        ' Coordinates flow both ways: a position set on the map is written into the editor as
        ' strings, and a coordinate entered in the editor places a point on the map.
        AddHandler objMap.OnCoordinatesChanged, Sub(pID As Integer, pLatitude As Decimal, pLongitude As Decimal, pSRID As Integer)
                                                    objPolter.FillCoordinate(CStr(pLatitude), CStr(pLongitude), CStr(pSRID))
                                                End Sub

        AddHandler objPolter.OnCoordinatesChanged, Sub(pID As Integer, pLatitude As Decimal, pLongitude As Decimal, pSRID As Integer)
                                                       objMap.AddPointToPosition(pID, pLatitude, pLongitude, pSRID)
                                                   End Sub

        ' bbiSpeichern is enabled only in edit mode, so passing its negation re-applies the
        ' current mode, e.g. in edit mode Enabled is True and EnableButtons(False) keeps edit mode
        ' while refreshing the tab-dependent ribbon groups.
        AddHandler objPolter.OnCustomAction, Sub(pIdItem As Integer, pAction As String)
                                                 If pAction = "TAB_CHANGED" Then
                                                     EnableButtons(Not bbiSpeichern.Enabled)
                                                     RaiseEvent OnCustomAction(pIdItem, "TAB_CHANGED")
                                                 End If
                                             End Sub

        ' The widget view layout is stored and loaded under this control's Name.
        clVW = New C_WidgetView(wvPolter)
        clVW.LoadConfiguration(Me.Name)

        objGrid.SetDefaultColumn()

        C_Position.LoadUctDX(Me)
        objGrid.InitGridColumn()
        'ID_Model = 0 weil es gibt nur die Standardeinstellungen
        objGrid.LoadDxModel(CInt("0" & bsiModel_SpaltenPolter.Name), False)
        isLoad = False

        If frmParameter.ActionName <> "" Then
            Dim ActionPolter As String = ""
            ' ReDim Preserve guarantees two elements, so "EDIT_HDS" without a pipe yields an empty
            ' ActionPolter instead of an index error.
            Dim pAction() As String = frmParameter.ActionName.Split("|")
            ReDim Preserve pAction(1)
            _ActionName = If(String.IsNullOrEmpty(pAction(0)), "", pAction(0))
            ActionPolter = If(String.IsNullOrEmpty(pAction(1)), "", pAction(1))

            ' NEW_HDS opens the editor for a new Polter and passes the text after the pipe to it;
            ' EDIT_HDS edits the focused one.
            If _ActionName = "NEW_HDS" Then
                ActionEdit(True)
                objPolter.OnActionAdd(ActionPolter)

            ElseIf _ActionName = "EDIT_HDS" Then
                ActionEdit(False)

            End If

        End If

    End Sub

#End Region

#Region "RefreshData"

    ''' <summary>
    ''' Alle Daten wieder vom Server holen
    ''' </summary>
    Public Function RefreshData(pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData
        Dim pTbl As DataTable

        ' The grid reloads and gets pIdItem, then the new table goes to map and editor before
        ' IdPolter is read, so all three work on the same rows.
        pTbl = objGrid.RefreshData(pIdItem)

        objMap.DataSource = pTbl
        objPolter.DataSource = pTbl

        IdPolter = FocusedPolterID

        objMap.RefreshData()
        objPolter.RefreshData(IdPolter)

        HabForm_RefreshHabArtButtons(IdHabKopf, lHabArt)

        Return pTbl
    End Function

    ''' <summary>
    ''' Dateninhalt in DataBuffer von Text als Zahl setzen oder DataBuffer auslesen neu unterstützen
    ''' </summary>
    ''' <remarks>Wird nur in den Grid für den redingtten Inhalt benötigt</remarks>
    Public Sub ValueData() Implements IHabTabControls.ValueData
        objPolter.ValueData()
    End Sub

#End Region

#Region "Enable_Buttons"

    ''' <summary>
    ''' True means browse mode: navigation and tools are on while save, save-and-close and cancel
    ''' are off; False reverses that. Edit and delete also need IdPolter &gt; 0.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean) Implements IHabTabControls.EnableButtons

        bbiNeu.Enabled = Value
        bbiInfo.Enabled = Value
        bbiBearbeiten.Enabled = Value AndAlso IdPolter > 0
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = bbiBearbeiten.Enabled

        bbiClose.Enabled = Value

        objGrid.EnableButtons(Value)

        objMap.EnableButtons(Value)
        objPolter.EnableButtons(Value)
        For i = 0 To lHabArt.Count - 1
            lHabArt(i).Enabled = Value
        Next
        bbiInfo.Enabled = Value
        bbiAktualisieren.Enabled = Value
        bbiFensterEinstellen.Enabled = Value
        bbiRechDefault.Enabled = Value

        bbiPreiskalkulation.Enabled = Value
        bbiLosNeubildung.Enabled = Value
        bbiLieferschein.Enabled = Value
        bbiCIM.Enabled = Value
        bbiAuftrag.Enabled = Value
        bbiNatural.Enabled = Value

        ' Visibility of this button follows only whether a Polter is focused; the mode decides
        ' just its Enabled state.
        bbiAusfuhren.Visibility = If(FocusedPolterID > 0, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiAusfuhren.Enabled = Value

        rpgVersandmodul.Visible = C_VersandMail.IsModuleVisible
        bbiVersandMailDruck.Enabled = IdHabKopf > 0 And Value
        bbiVersandMailDruckBckg.Enabled = IdHabKopf > 0 And Value

        'Hab Polter
        bbiAllePolter.Enabled = bbiBearbeiten.Enabled

        bbiPolterPosition.Enabled = Not Value ' Solange man in edit mode ist, local Positionierung nicht aktivieren weil sonst die angezeigten Werte verändert werden
        ' The route button stays enabled in both modes.
        bbiGmapRoute.Enabled = True
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        bbiEmailHab.Enabled = Value

        bbiAusdruckEinfachHolz.Enabled = Value 'Based on FocusedRowHandle
        bbiDocNeu.Enabled = Value
        bbiDocOpen.Enabled = Value
        bbiDocLoschen.Enabled = Value
        bbiDocNeu.Enabled = Value
        bbiDocOpen.Enabled = Value
        bbiDocLoschen.Enabled = Value
        'Models
        bbiModellePolter.Enabled = Value
        bsiModel_SpaltenPolter.Enabled = Value

        ' The action and document groups swap depending on whether the selected tab is the
        ' document tab; TAB_CHANGED relies on this call to update them.
        rpgAktionen.Visible = Not IsSelectedTabDocument
        rpgDokumenten.Visible = IsSelectedTabDocument

        If Value Then
            objGrid.gcPolterdaten.Focus()
        End If

        ' Hosts are told after every mode change, using IdItem rather than IdPolter.
        RaiseEvent OnCustomAction(Me.IdItem, "ENABLEBUTTONS")

    End Sub


    ''' <summary>
    ''' Nach Update und nachher alles wieder coloriert
    ''' </summary>
    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        'Muss vor RefreshData ausgeführt werden, weil die Enabled für das Grid und den Hsv berechnet wird!!!!
        IdPolter = FocusedPolterID
        EnableButtons(True)
        objPolter.RefreshData(IdPolter)
        RefreshPolter_Gmap(0)
        RaiseEvent OnButtonCancelEditClick()

    End Sub

    ''' <summary>
    ''' Abfrage ob Closing des Formulares oder Steuerung erlaubt ist,  wenn nicht hier programmieren
    ''' </summary>
    ''' <returns></returns>
    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        ' Closing is never blocked by this control.
        Return True
    End Function

#End Region

#Region "SaveData"

    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave

        'Muss die erste Aktion sein!!!
        Dim id As Integer = objPolter.ActionSave

        If id > 0 Then
            ' Clearing the NEW tag and refreshing with the saved id makes the grid reload around
            ' the stored row and returns the control to browse mode.
            bbiNeu.Tag = ""
            _IsChanged = True
            'Focus setzen damit der Edit_Value verloren geht
            rcHAB.Focus()
            EnableButtons(True)
            RefreshData(id)

        End If

        Return id
    End Function

#End Region

#Region "Action"

    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit

        ' The NEW tag on bbiNeu marks a pending insert until a save succeeds; a new entry starts
        ' with IdPolter 0.
        bbiNeu.Tag = If(isNew, "NEW", "")
        If isNew Then
            IdPolter = 0
        End If

        Dim ret As Boolean = objPolter.ActionEdit(isNew)

        ' When the editor refuses to enter edit mode, the map and the buttons stay in browse mode
        ' and False is returned.
        If ret Then
            'nur für neu Poltern reagiert der Event. Das Event aktiviert das Editmode
            objMap.OnActionEdit()
            EnableButtons(False)
        End If

        Return ret

    End Function

#End Region

#Region "ActionDelete"

    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete

        ' Checks run in order: read-only, missing IdItem, then the custom LOSCHEN procedure; any
        ' failure returns False without deleting.
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25") 'Keine Schreibrechte für verzweigte Datensätze
            Return False

        Else

            If IdItem <= 0 Then
                C_MssgBox.Meldung("FE-GL-01")
                Return False

            Else
                If Not runCustProc("LOSCHEN", IdItem) Then
                    Return False
                End If

                ' The DELETE addon runs before the grid delete, so it runs even when the grid
                ' delete then returns False.
                ExecuteCustomAddon("DELETE")

                If objGrid.OnActionDelete Then
                    'Merkwürdigerweise muss ein Reset auf objMap Grid ausgeführt werden.
                    'F_Tree -> eintrag ablöschen bei dem man in einen Edit mode ist, nach dem DELETE ein Eintrag anklicken, in F_HauptMenu springen, zweimal andren Eintrag anklicken -> es wird alles schwarz
                    _IsChanged = True

                    ' After a delete the focus has moved to another row, so IdPolter is taken from
                    ' the new focus before refreshing.
                    IdPolter = FocusedPolterID
                    RefreshData(IdPolter)
                    EnableButtons(True)
                    Return True
                Else
                    Return False
                End If

            End If
        End If

    End Function

#End Region

#Region "wvPolter_QueryControl"

    Private Sub wvPolter_QueryControl(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles wvPolter.QueryControl

        ' The document's Tag picks which child control fills it; opening the map document also
        ' zooms to all objects.
        Select Case e.Document.Tag

            Case "GRID"
                e.Control = objGrid

            Case "MAP"
                e.Control = objMap
                OnAction_Map("ZOOM_ALL")

            Case "EDITOR"
                e.Control = objPolter

        End Select

    End Sub

    Private Sub wvPolter_PopupMenuShowing(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.PopupMenuShowingEventArgs) Handles wvPolter.PopupMenuShowing
        ' Cancelling suppresses the document context menu of the widget view.
        e.Cancel = True
    End Sub

#End Region

#Region "Druck und Preview"
    ''' <summary>
    ''' Rebuilds the report-template submenu from the print template folder and then selects its
    ''' first entry, which InitModelle_Spalten relies on.
    ''' </summary>
    Private Sub ModifyReportsList()

        Dim lFilesHAB As FileInfo()
        Dim lFilesCustHAB As FileInfo()
        Dim lFilesTotal As List(Of FileInfo)
        Dim pBars As List(Of DevExpress.XtraBars.BarItem)
        Dim lBar As BarItem
        Dim vorlagenPfad As String

        'Die Liste der Reports neu aufbauen
        CalneRio.C_Menu.DisposeItems(Me.bsiRepTemplate.ItemLinks, AddressOf ReportHabTemplate_Changed)

        Me.bsiRepTemplate.ItemLinks.Clear()

        vorlagenPfad = C_Optionen.GetText("PFAD_HAB_VORLAGEN")

        ' When the folder does not exist, the submenu stays empty, no template is selected and the
        ' submenu is hidden.
        If IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then

            With New DirectoryInfo(C_SharedData.PathPrintTempLates)
                lFilesHAB = .GetFiles("HAB_*.repx")
                lFilesCustHAB = .GetFiles("CUST_HAB_*.repx")
                lFilesTotal = lFilesHAB.Union(lFilesCustHAB).ToList

                'Wenn nicht dann das files die Liste Aufbauen
                pBars = New List(Of BarItem)

                ' An empty folder yields one placeholder entry with an empty Tag, so the print
                ' buttons get an empty path.
                If lFilesTotal.Count = 0 Then
                    lBar = New BarButtonItem(Me.rcHAB.Manager, Me.colString("1419"), 85)
                    lBar.Name = "bbiR_" & lBar.Caption
                    lBar.Tag = ""
                    AddHandler lBar.ItemClick, AddressOf ReportHabTemplate_Changed
                    pBars.Add(lBar)
                Else
                    For Each file As FileInfo In lFilesTotal
                        Dim fileName As String
                        fileName = IO.Path.GetFileNameWithoutExtension(file.FullName)
                        ' CUST_HAB_ is removed before HAB_, so "CUST_HAB_Standard" and
                        ' "HAB_Standard" both show as "Standard"; Replace removes every
                        ' occurrence, e.g. "HAB_A_HAB_B" becomes "A_B".
                        fileName = Replace(fileName, "CUST_HAB_", "")
                        fileName = Replace(fileName, "HAB_", "")

                        lBar = New BarButtonItem(Me.rcHAB.Manager, fileName, 85)
                        ' The Name keeps the full base name and the Tag keeps the full path, so
                        ' entries with the same caption still differ.
                        lBar.Name = "bbiR_" & IO.Path.GetFileNameWithoutExtension(file.FullName)
                        lBar.Tag = file.FullName

                        AddHandler lBar.ItemClick, AddressOf ReportHabTemplate_Changed
                        pBars.Add(lBar)
                    Next
                End If

                'Die Liste nach Namen sortiert
                pBars = pBars.OrderBy(Function(bar) bar.Caption).ToList
                bsiRepTemplate.AddItems(pBars.ToArray)

            End With
        End If

        'Die ersten Eintrag als aktivierte Report Vorlage auswählen und die zugehörigen Buttons setzen
        If Me.bsiRepTemplate.ItemLinks.Count > 0 Then
            ' Passing Nothing for e tells the handler to read the item from the sender link.
            ReportHabTemplate_Changed(Me.bsiRepTemplate.ItemLinks(0), Nothing)
        End If

        'Die Visibility der Liste anpassen
        Me.bsiRepTemplate.Visibility = If(Me.bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)

    End Sub

    ''' <summary>
    ''' Personall kann auswählen welche Vorlage er drucken möchte
    ''' </summary>
    ''' <param name="sender">Button oder nothing</param>
    Private Sub ReportHabTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        'Der aktuell ausgewählte Report als Report auswählen, der gedruckt / gepreviewt werden soll

        If e Is Nothing Then
            ' When called directly, sender is a BarItemLink and its Item is read late-bound; from
            ' a click, e.Item is used.
            Me.bsiRepTemplate.Caption = sender.Item.Caption
            Me.bsiRepTemplate.Tag = sender.Item.Tag
            Me.bsiRepTemplate.Name = sender.Item.Name
        Else
            Me.bsiRepTemplate.Caption = e.Item.Caption
            Me.bsiRepTemplate.Tag = e.Item.Tag
            Me.bsiRepTemplate.Name = e.Item.Name
        End If

        'Step1 = Der Report der Tags von der anderen BS
        'Dieser Tag wird für Preview gebraucht
        Me.bbiAusdruckEinfachHolz.Tag = Me.bsiRepTemplate.Tag
        Me.bbiEmailHab.Tag = Me.bsiRepTemplate.Tag


    End Sub

    'Muss nach dem ModifyReportsList() ausgeführt werden, weil es wird die Standardvorlage verwendet!!!
    'Alle Hab Modell Standard die am Server abgespeichert sind
    Private Sub InitModelle_Spalten(ByRef bsiModel_Spalten As DevExpress.XtraBars.BarSubItem, oldID_Model As Integer, ID_Model As Integer)
        'ID_Model:
        '0  = die Modell size von Bar Item setzen
        '-1 = nur die SubBarItem.Caption
        Dim pBtn As DevExpress.XtraBars.BarButtonItem
        Dim relation_Name As String
        Dim i As Integer

        relation_Name = "F_HAB_GCPOLTERDATEN"

        'Nur zurück setzen beim Laden der Form
        If oldID_Model = -1 Then
            ID_Model = 0
        End If

        'Aktionen mit ToolStripMenuItem um die Liste mit Refreshdata zu aktualisieren

        Dim pTable As DataTable

        ' Old items are disposed with their handler before clearing, as in ModifyReportsList.
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf ModelColumn_Changed)

        bsiModel_Spalten.ItemLinks.Clear()

        'Stand Spalten Modell eintragen wenn es kein anderen gibt (Tabelle MODELS has eine Eitnrag Standard für die Relation zu diesem Grid)
        pBtn = New BarButtonItem(Me.rcHAB.Manager, colString("214"))
        AddHandler pBtn.ItemClick, AddressOf ModelColumn_Changed
        pBtn.Tag = ""
        ' Name 0 becomes the string "0", which the search below compares with ID_Model 0.
        pBtn.Name = 0
        bsiModel_Spalten.AddItem(pBtn)

        Dim sqlString = "wfp_MODELS_REL_SEL"
        ' The stored procedure is filtered by the current user, ACL and the grid relation name.
        Dim sqlPar = {ParBindInt32("ID_USER", C_SharedData.ID_User),
                      ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                          ParBindNVarCh("RELATION", 70, relation_Name)}

        pTable = Table(sqlString, sqlPar)

        For i = 0 To pTable.Rows.Count - 1
            pBtn = New BarButtonItem(Me.rcHAB.Manager, pTable.Rows(i).Item("NAME").ToString)
            AddHandler pBtn.ItemClick, AddressOf ModelColumn_Changed
            pBtn.Tag = pTable.Rows(i).Item("MODEL").ToString
            pBtn.Name = pTable.Rows(i).Item("ID").ToString
            bsiModel_Spalten.AddItem(pBtn)
        Next

        pTable = Nothing

        'Aktuelle Spaletnmodel von ID_PLZ holen Standard Format Haupt-Modell
        Dim ht As DataTable
        If oldID_Model = -1 AndAlso ID_Model = 0 Then
            ht = Table(C_Uni.StandardModel(relation_Name))
            If ht.Rows.Count > 0 Then
                ' The "0" prefix turns an empty ID into 0, keeping the standard entry selected.
                ID_Model = CInt("0" & ht.Rows(0).Item("ID").ToString)
            End If
            ht = Nothing
        End If

        i = 0
        ' When no link matches, the For loop ends with i equal to Count, e.g. 3 links and no match
        ' leave i = 3 and the standard link 0 is selected.
        For i = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            If bsiModel_Spalten.ItemLinks(i).Item.Name.ToString = ID_Model.ToString Then Exit For
        Next
        ' On first load oldID_Model is -1 and ID_Model is 0 or more, so ModelColumn_Changed always
        ' runs then; otherwise only caption, Tag and Name are copied from the found link.
        If i = bsiModel_Spalten.ItemLinks.Count OrElse oldID_Model <> ID_Model Then
            ModelColumn_Changed(bsiModel_Spalten.ItemLinks(If(i = bsiModel_Spalten.ItemLinks.Count, 0, i)), Nothing)
        Else
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(i).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(i).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(i).Item.Name
        End If

    End Sub

#End Region

End Class
