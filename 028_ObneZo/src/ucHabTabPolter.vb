' Hosts a grid, a map and an editor control in a docking widget view and keeps them working on the
' same data table and the same selected item. Init must run first: it creates the three children,
' passes them the header id and read-only flag, lets the grid load the table and hands that table
' to the map and editor. After that, grid focus changes drive the editor content and map
' selection. Map clicks focus grid rows, and coordinate edits flow both ways between map and
' editor. Outer code drives new, edit, save and delete through the public action methods and
' receives grid and tab events through OnCustomAction.
Imports DevExpress.XtraGrid
Imports CalbeTra
Imports LanreTo
Imports LanviVo
Imports MidetorLocCore

Partial Public Class ucHabTabPolter
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The three child controls are created only in Init and stay Nothing until then, so setters
    ''' that touch them without a guard need Init to have run.
    ''' </summary>
    Private objGrid As ucGridPolter
    Private objMap As ucMapPolter
    Private objControls As ucControlsPolter
    ''' <summary>
    ''' Built in Init around wvPolter and later handed to the document settings dialog in
    ''' DocumentEinstellen.
    ''' </summary>
    Private clVW As C_WidgetView
    ''' <summary>
    ''' Table returned by the grid and shared by the map and editor; it is replaced on every
    ''' RefreshData.
    ''' </summary>
    Private _dtSource As DataTable
    Private _IdHabKopf As Integer
    Private _IdPolter As Integer
    Private _IsReadOnly As Boolean
    ''' <summary>
    ''' True while the buttons are disabled, because EnableButtons stores the inverse of its
    ''' argument.
    ''' </summary>
    Private _IsEditMode As Boolean
    Private _IsEditModeNew As Boolean

#Region "Events"
    Public Event OnCustomAction As DataAction
#End Region

#Region "Properties"
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property IdHabKopf As Integer
        Get
            Return _IdHabKopf
        End Get
        Set(value As Integer)
            _IdHabKopf = value
            ' Checking objGrid alone is enough, because Init creates all three children before it
            ' first assigns this property.
            If objGrid IsNot Nothing Then
                objGrid.IdHabKopf = _IdHabKopf
                objControls.IdHabKopf = _IdHabKopf
                objMap.IdHabKopf = _IdHabKopf
            End If
        End Set
    End Property

    ''' <summary>
    ''' Declared Integer but backed by a Boolean, so any nonzero value is stored as True and the
    ''' getter returns -1 for True and 0 for False.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property IsEditModeNew As Integer
        Get
            Return _IsEditModeNew
        End Get
        Set(value As Integer)
            _IsEditModeNew = value
            ' Entering new mode clears the current item id, and through the IdPolter setter the
            ' editor and map are cleared too.
            If _IsEditModeNew Then IdPolter = 0
        End Set
    End Property 'Property wird von aussen gesetzt für IsEditModeNew

    ''' <summary>
    ''' The setter has no Nothing check, so it may only be assigned once Init has created the
    ''' children.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property IsReadOnly As Boolean
        Get
            Return _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
            objGrid.IsReadOnly = _IsReadOnly
            objControls.IsReadOnly = _IsReadOnly
            objMap.IsReadOnly = _IsReadOnly
        End Set
    End Property 'Property wird vom Grid Control gesetzt für IsReadOnly

    ''' <summary>
    ''' Pushes the id to the editor and map only, because the grid's focused row is where the id
    ''' comes from.
    ''' </summary>
    Private Property IdPolter As Integer
        Get
            Return _IdPolter
        End Get
        Set(value As Integer)
            _IdPolter = value

            objControls.IdItem = _IdPolter
            objMap.IdItem = _IdPolter
        End Set
    End Property
#End Region

#Region "Public Sub"
    Public Sub Init(pIdKopf As Integer, pReadonly As Boolean)
        ' Loads the localized captions for the three documents, keyed by the ids used below.
        Dim cLoc = C_Loc.LoadColString(1, "567,2039,4664", "")

        objGrid = New ucGridPolter
        objMap = New ucMapPolter
        objControls = New ucControlsPolter

        docEDITOR.Caption = cLoc("567")
        docGRID.Caption = cLoc("4664")
        docMAP.Caption = cLoc("2039")

        ' The header id and read-only flag are set before objGrid.Init, so every child already has
        ' them when it initialises.
        IdHabKopf = pIdKopf
        IsReadOnly = pReadonly
        objGrid.Init()
        ' The grid's table is only available after its Init, so the map and editor receive it
        ' afterwards.
        Me._dtSource = objGrid.DataSource
        IdPolter = FocusedPolterID
        objMap.DataSource = _dtSource
        objMap.Init()
        objControls.DataSource = _dtSource
        objControls.Init()

        ' The map is shown only when the option text is exactly "1"; any other value, including a
        ' missing one, hides it.
        Dim allowMap = (C_Optionen.GetText("MAP_ALLOW") = "1")
        objMap.Visible = allowMap
        ' When the grid focus moves, the editor reloads for the new id and the map selects the
        ' matching object before the event is passed outward.
        AddHandler objGrid.OnCustomAction, Sub(pIdItem As Integer, pAction As String)
                                               Select Case pAction
                                                   Case "FOCUSED_ROW_CHANGED"
                                                       Me.IdPolter = pIdItem
                                                       objControls.RefreshData()
                                                       objMap.SelectGeoObject(pIdItem)
                                                       RaiseEvent OnCustomAction(pIdItem, "FOCUSED_ROW_CHANGED")
                                                   Case "GRID_DOUBLE_CLICK"
                                                       RaiseEvent OnCustomAction(pIdItem, "GRID_DOUBLE_CLICK")
                                               End Select
                                           End Sub
        AddHandler objMap.OnCustomAction, Sub(pIdItem As Integer, pAction As String)
                                              Select Case pAction
                                                  Case "FOCUS_GRID_ROW"
                                                      Me.FocusGridRowByID(pIdItem)
                                              End Select
                                          End Sub
        ' The id argument is ignored here; only the coordinates and SRID are written into the
        ' editor.
        AddHandler objMap.OnCoordinatesChanged, Sub(pID As Integer, pLatitude As Decimal, pLongitude As Decimal, pSRID As Integer)
                                                    objControls.FillCoordinate(pLatitude, pLongitude, pSRID)
                                                End Sub 'Daten von Map geändert und müssen nach Controls übertragen werden
        AddHandler objControls.OnCoordinatesChanged, Sub(pID As Integer, pLatitude As Decimal, pLongitude As Decimal, pSRID As Integer)
                                                         objMap.AddPointToPosition(pID, pLatitude, pLongitude, pSRID)
                                                     End Sub 'Daten von Controls geändert und müssen nach Map übertragen werden
        AddHandler objControls.OnCustomAction, Sub(pIdItem As Integer, pAction As String)
                                                   Select Case pAction
                                                       Case "TAB_CHANGED"
                                                           RaiseEvent OnCustomAction(pIdItem, "TAB_CHANGED")
                                                   End Select
                                               End Sub

        ' Reloads all three children with the row the grid focused during Init still selected.
        RefreshData(IdPolter)

        clVW = New C_WidgetView(wvPolter)
        clVW.LoadConfiguration(Me.Name)
        C_Position.LoadUctDX(Me)
        ' Layout is saved on closing only if the control already sits on a form at this point.
        If Me.ParentForm IsNot Nothing Then
            AddHandler Me.ParentForm.FormClosing, Sub()
                                                      C_Position.SaveUctDX(Me)
                                                  End Sub
        End If

    End Sub

    ' Properties to supply the contained grid control to the outer world:
    Public ReadOnly Property GridPolter() As GridControl
        Get
            ' Returns Nothing before Init.
            Return objGrid?.gcPolterdaten
        End Get
    End Property

    Public ReadOnly Property FocusedPolterID() As Integer
        Get
            ' Returns 0 before Init, because the null-conditional Nothing is converted to Integer
            ' 0.
            Return objGrid?.FocusedID
        End Get
    End Property

    Public ReadOnly Property PolterNummer() As String
        Get
            Return objControls?.uctNummerPol.Value
        End Get
    End Property

    ' Selektiertes Tabpage abfragen
    Public ReadOnly Property SelectedTabPageName() As String
        Get
            ' Nothing before Init or when no tab page is selected.
            Return objControls?.xtcPolterdaten.SelectedTabPage?.Name
        End Get
    End Property

    Public ReadOnly Property IsSelectedTabDocument As Boolean
        Get
            Return SelectedTabPageName = objControls?.xtpPolterDoc.Name
        End Get
    End Property

    Public ReadOnly Property IsSelectedTabPolter As Boolean
        Get
            Return SelectedTabPageName = objControls?.xtpPolter.Name
        End Get
    End Property

    Public ReadOnly Property IsSelectedTabFrei As Boolean
        Get
            Return SelectedTabPageName = objControls?.xtpPolterFree.Name
        End Get
    End Property

    Private Sub wvPolter_QueryControl(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles wvPolter.QueryControl
        ' The map document triggers ZOOM_ALL each time it asks for its control, so the map opens
        ' zoomed to all objects.
        Select Case e.Document.Tag
            Case "GRID"
                e.Control = objGrid
            Case "MAP"
                e.Control = objMap
                OnAction_Map("ZOOM_ALL")
            Case "EDITOR"
                e.Control = objControls
        End Select
    End Sub

    Public Sub InitGridColumn()
        objGrid.InitGridColumn()
    End Sub

    Public Function FocusGridRowByID(ByVal pIdItem As Integer) As Boolean
        Return objGrid.FocusGridRow(pIdItem)
    End Function
    Public Sub EnableButtons(ByVal pValue As Boolean)
        ' Passing True means buttons are enabled, i.e. browse mode; leaving edit mode also clears
        ' the new-item flag without touching IdPolter.
        _IsEditMode = Not pValue

        If Not _IsEditMode Then IsEditModeNew = 0

        objGrid.EnableButtons(pValue)
        objMap.EnableButtons(pValue)
        objControls.EnableButtons(pValue)
        ' Returns keyboard focus to the grid when browse mode is restored.
        If pValue Then objGrid.gcPolterdaten.Focus()
    End Sub

    Public Sub ValueData()
        objControls.ValueData()
    End Sub
#End Region

#Region "Document"
    Public Sub DocumentEinstellen()
        Using frmDoc As New F_WidgetView_Document With {.AllowRemoveDocument = False}
            ' The layout is stored only when the dialog run reports success.
            If frmDoc.Run(clVW) Then C_Position.SaveWidgetView(Me.Name, wvPolter)
        End Using
    End Sub
#End Region

#Region "Refresh"
    Public Sub RefreshData(ByVal pSelId As Integer)
        ' The grid reloads, keeps pSelId focused where possible and returns the new table, which
        ' must reach map and editor before they refresh.
        Me._dtSource = objGrid.RefreshData(pSelId)

        objMap.DataSource = Me._dtSource
        objControls.DataSource = Me._dtSource
        IdPolter = FocusedPolterID

        objMap.RefreshData()
        objControls.RefreshData()
    End Sub

    Public Sub RefreshPolter_Grid(ByVal pSelId As Integer)
        ' Refreshes the grid only; the map and editor keep the previous table.
        objGrid.RefreshData(pSelId)
    End Sub

    Public Sub RefreshPolter_Gmap()
        objMap.RefreshData()
    End Sub
#End Region

#Region "Actions"
    Public Function OnActionNew(Optional ByVal newPolterNrummer As String = "") As Boolean
        ' The backing field is set directly, so the property setter's reset of IdPolter does not
        ' run before the editor has prepared the new item.
        _IsEditModeNew = True
        Dim succ As Boolean = objControls.OnActionNew(newPolterNrummer)
        IdPolter = 0
        ' The map enters edit mode only if the editor accepted the new item.
        If succ Then objMap.OnActionEdit()
        Return succ
    End Function
    Public Function OnActionEdit() As Boolean
        Dim succ As Boolean = objControls.OnActionEdit()
        If succ Then objMap.OnActionEdit()
        Return succ
    End Function
    Public Function OnActionCancelEdit() As Boolean
        ' Restores the id of the focused grid row and reloads editor and map, discarding unsaved
        ' input; it always reports success.
        IdPolter = FocusedPolterID
        objControls.RefreshData()
        RefreshPolter_Gmap()
        Return True
    End Function
    Public Function OnActionSave() As Integer
        Return objControls.OnActionSave()
    End Function
    Public Function OnActionDelete() As Boolean
        Return objGrid.OnActionDelete()
    End Function
    Public Function OnAction_Map(ByVal pActionName As String) As Boolean
        Return objMap.OnAction_Map(pActionName)
    End Function
    Public Function OnActionPolterDocDelete() As Boolean
        Return objControls.OnActionPolterDocDelete()
    End Function
    Public Function OnActionPolterDocOpen() As Boolean
        Return objControls.OnActionPolterDocOpen()
    End Function
    Public Function OnActionPolterDocNew() As Boolean
        Return objControls.OnActionPolterDocNew()
    End Function
#End Region

#Region "Model"
    Public Function DxModelChanged(pIdModel As String) As Boolean
        ' CInt throws if pIdModel is not numeric.
        Return objGrid.ChangeDxModel(CInt(pIdModel))
    End Function
    Public Function DxModelLoad(pIdModel As String, pAllowRest As Boolean) As Boolean
        Return objGrid.LoadDxModel(CInt(pIdModel), pAllowRest)
    End Function
    Public Function DxModelSave() As System.IO.Stream
        Return objGrid.SaveDxModel()
    End Function
#End Region

    Private Sub wvPolter_PopupMenuShowing(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.PopupMenuShowingEventArgs) Handles wvPolter.PopupMenuShowing
        ' Cancelling suppresses the widget view's built-in context menu.
        e.Cancel = True
    End Sub
End Class
