Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucGMap
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucGMap))
        Me.sbGMapZoomOut = New DevExpress.XtraEditors.SimpleButton()
        Me.sbGMapZoomIn = New DevExpress.XtraEditors.SimpleButton()
        Me.tbcGMapZoom = New DevExpress.XtraEditors.TrackBarControl()
        Me.sbGMapPopupShow = New DevExpress.XtraEditors.SimpleButton()
        Me.fpFind = New DevExpress.Utils.FlyoutPanel()
        Me.fpcFind = New DevExpress.Utils.FlyoutPanelControl()
        Me.sbGMapSerach = New DevExpress.XtraEditors.SimpleButton()
        Me.lbGMapSerach = New DevExpress.XtraEditors.LabelControl()
        Me.teGMapSearch = New DevExpress.XtraEditors.TextEdit()
        Me.gmcGMap = New GMap.NET.WindowsForms.GMapControl()
        Me.fpControls = New DevExpress.Utils.FlyoutPanel()
        Me.fpcControls = New DevExpress.Utils.FlyoutPanelControl()
        Me.xscMap = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.lcMapLayers = New DevExpress.XtraEditors.LabelControl()
        Me.lcGMapMapProvider = New DevExpress.XtraEditors.LabelControl()
        Me.ddbAction = New DevExpress.XtraEditors.DropDownButton()
        Me.popupAction = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.biGMapSearchPanel = New DevExpress.XtraBars.BarButtonItem()
        Me.biGMapClipboard = New DevExpress.XtraBars.BarButtonItem()
        Me.biGMapPrintMap = New DevExpress.XtraBars.BarButtonItem()
        Me.biGMapZoomAll = New DevExpress.XtraBars.BarButtonItem()
        Me.biGMapActPosition = New DevExpress.XtraBars.BarButtonItem()
        Me.bm = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ddbMapProvider = New DevExpress.XtraEditors.DropDownButton()
        Me.ccmbLayers = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ddbMapMode = New DevExpress.XtraEditors.DropDownButton()
        Me.lbGMapShowTooltip = New DevExpress.XtraEditors.LabelControl()
        Me.lbGMapAccessmode = New DevExpress.XtraEditors.LabelControl()
        Me.tsTooltip = New DevExpress.XtraEditors.ToggleSwitch()
        Me.sbGMapPopupHide = New DevExpress.XtraEditors.SimpleButton()
        Me.gcZoom = New DevExpress.XtraEditors.GroupControl()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        CType(Me.tbcGMapZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbcGMapZoom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpFind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fpFind.SuspendLayout()
        CType(Me.fpcFind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fpcFind.SuspendLayout()
        CType(Me.teGMapSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fpControls.SuspendLayout()
        CType(Me.fpcControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fpcControls.SuspendLayout()
        Me.xscMap.SuspendLayout()
        CType(Me.popupAction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccmbLayers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tsTooltip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcZoom.SuspendLayout()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'sbGMapZoomOut
        '
        Me.sbGMapZoomOut.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.sbGMapZoomOut.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sbGMapZoomOut.ImageOptions.Image = CType(resources.GetObject("sbGMapZoomOut.ImageOptions.Image"), System.Drawing.Image)
        Me.sbGMapZoomOut.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.sbGMapZoomOut.Location = New System.Drawing.Point(0, 416)
        Me.sbGMapZoomOut.Name = "sbGMapZoomOut"
        Me.sbGMapZoomOut.Size = New System.Drawing.Size(68, 45)
        Me.sbGMapZoomOut.TabIndex = 34
        '
        'sbGMapZoomIn
        '
        Me.sbGMapZoomIn.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.sbGMapZoomIn.Dock = System.Windows.Forms.DockStyle.Top
        Me.sbGMapZoomIn.ImageOptions.Image = CType(resources.GetObject("sbGMapZoomIn.ImageOptions.Image"), System.Drawing.Image)
        Me.sbGMapZoomIn.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.sbGMapZoomIn.Location = New System.Drawing.Point(0, 0)
        Me.sbGMapZoomIn.Name = "sbGMapZoomIn"
        Me.sbGMapZoomIn.Size = New System.Drawing.Size(68, 45)
        Me.sbGMapZoomIn.TabIndex = 33
        '
        'tbcGMapZoom
        '
        Me.tbcGMapZoom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcGMapZoom.EditValue = 14
        Me.tbcGMapZoom.Location = New System.Drawing.Point(0, 45)
        Me.tbcGMapZoom.Margin = New System.Windows.Forms.Padding(4)
        Me.tbcGMapZoom.Name = "tbcGMapZoom"
        Me.tbcGMapZoom.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcGMapZoom.Properties.Appearance.Options.UseFont = True
        Me.tbcGMapZoom.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcGMapZoom.Properties.AppearanceDisabled.Options.UseFont = True
        Me.tbcGMapZoom.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcGMapZoom.Properties.AppearanceFocused.Options.UseFont = True
        Me.tbcGMapZoom.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcGMapZoom.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.tbcGMapZoom.Properties.AutoSize = False
        Me.tbcGMapZoom.Properties.LabelAppearance.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.tbcGMapZoom.Properties.LabelAppearance.Options.UseFont = True
        Me.tbcGMapZoom.Properties.LabelAppearance.Options.UseTextOptions = True
        Me.tbcGMapZoom.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbcGMapZoom.Properties.Maximum = 20
        Me.tbcGMapZoom.Properties.Minimum = 1
        Me.tbcGMapZoom.Properties.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbcGMapZoom.Properties.ShowLabels = True
        Me.tbcGMapZoom.Size = New System.Drawing.Size(68, 371)
        Me.tbcGMapZoom.TabIndex = 32
        Me.tbcGMapZoom.Value = 14
        '
        'sbGMapPopupShow
        '
        Me.sbGMapPopupShow.ImageOptions.Image = CType(resources.GetObject("sbGMapPopupShow.ImageOptions.Image"), System.Drawing.Image)
        Me.sbGMapPopupShow.ImageOptions.Location = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.sbGMapPopupShow.Location = New System.Drawing.Point(10, 30)
        Me.sbGMapPopupShow.Name = "sbGMapPopupShow"
        Me.sbGMapPopupShow.Size = New System.Drawing.Size(60, 45)
        Me.sbGMapPopupShow.TabIndex = 36
        '
        'fpFind
        '
        Me.fpFind.Controls.Add(Me.fpcFind)
        Me.fpFind.Location = New System.Drawing.Point(170, 260)
        Me.fpFind.Name = "fpFind"
        Me.fpFind.Options.AnchorType = CType(6, DevExpress.Utils.Win.PopupToolWindowAnchor)
        Me.fpFind.Options.CloseOnOuterClick = True
        Me.fpFind.OwnerControl = Me.gmcGMap
        Me.fpFind.Size = New System.Drawing.Size(325, 65)
        Me.fpFind.TabIndex = 47
        '
        'fpcFind
        '
        Me.fpcFind.Controls.Add(Me.sbGMapSerach)
        Me.fpcFind.Controls.Add(Me.lbGMapSerach)
        Me.fpcFind.Controls.Add(Me.teGMapSearch)
        Me.fpcFind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fpcFind.FlyoutPanel = Me.fpFind
        Me.fpcFind.Location = New System.Drawing.Point(0, 0)
        Me.fpcFind.Name = "fpcFind"
        Me.fpcFind.Size = New System.Drawing.Size(325, 65)
        Me.fpcFind.TabIndex = 0
        '
        'sbGMapSerach
        '
        Me.sbGMapSerach.Location = New System.Drawing.Point(240, 30)
        Me.sbGMapSerach.Name = "sbGMapSerach"
        Me.sbGMapSerach.Size = New System.Drawing.Size(75, 23)
        Me.sbGMapSerach.TabIndex = 2
        Me.sbGMapSerach.Text = "Suche"
        '
        'lbGMapSerach
        '
        Me.lbGMapSerach.Location = New System.Drawing.Point(15, 15)
        Me.lbGMapSerach.Name = "lbGMapSerach"
        Me.lbGMapSerach.Size = New System.Drawing.Size(29, 13)
        Me.lbGMapSerach.TabIndex = 1
        Me.lbGMapSerach.Text = "Suche"
        '
        'teGMapSearch
        '
        Me.teGMapSearch.Location = New System.Drawing.Point(10, 30)
        Me.teGMapSearch.Name = "teGMapSearch"
        Me.teGMapSearch.Properties.AutoHeight = False
        Me.teGMapSearch.Size = New System.Drawing.Size(215, 25)
        Me.teGMapSearch.TabIndex = 0
        '
        'gmcGMap
        '
        Me.gmcGMap.Bearing = 0!
        Me.gmcGMap.CanDragMap = True
        Me.gmcGMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gmcGMap.EmptyTileColor = System.Drawing.Color.Navy
        Me.gmcGMap.GrayScaleMode = False
        Me.gmcGMap.HelperLineOption = GMap.NET.WindowsForms.HelperLineOptions.DontShowHelperLines
        Me.gmcGMap.LevelsKeepInMemmory = 5
        Me.gmcGMap.Location = New System.Drawing.Point(2, 2)
        Me.gmcGMap.MarkersEnabled = True
        Me.gmcGMap.MaxZoom = 2
        Me.gmcGMap.MinZoom = 2
        Me.gmcGMap.MouseWheelZoomEnabled = True
        Me.gmcGMap.MouseWheelZoomType = GMap.NET.MouseWheelZoomType.MousePositionAndCenter
        Me.gmcGMap.Name = "gmcGMap"
        Me.gmcGMap.NegativeMode = False
        Me.gmcGMap.Padding = New System.Windows.Forms.Padding(10)
        Me.gmcGMap.PolygonsEnabled = True
        Me.gmcGMap.RetryLoadTile = 0
        Me.gmcGMap.RoutesEnabled = True
        Me.gmcGMap.ScaleMode = GMap.NET.WindowsForms.ScaleModes.Integer
        Me.gmcGMap.SelectedAreaFillColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.gmcGMap.ShowCenter = True
        Me.gmcGMap.ShowTileGridLines = False
        Me.gmcGMap.Size = New System.Drawing.Size(613, 461)
        Me.gmcGMap.TabIndex = 0
        Me.gmcGMap.Zoom = 0R
        '
        'fpControls
        '
        Me.fpControls.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fpControls.Appearance.Options.UseBackColor = True
        Me.fpControls.Controls.Add(Me.fpcControls)
        Me.fpControls.Location = New System.Drawing.Point(10, 85)
        Me.fpControls.Name = "fpControls"
        Me.fpControls.OptionsBeakPanel.BackColor = System.Drawing.Color.Transparent
        Me.fpControls.OptionsButtonPanel.ButtonPanelLocation = CType(2, DevExpress.Utils.FlyoutPanelButtonPanelLocation)
        Me.fpControls.OptionsButtonPanel.Buttons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.Utils.PeekFormButton(), New DevExpress.Utils.PeekFormButton()})
        Me.fpControls.OwnerControl = Me.gmcGMap
        Me.fpControls.Size = New System.Drawing.Size(580, 120)
        Me.fpControls.TabIndex = 35
        '
        'fpcControls
        '
        Me.fpcControls.Controls.Add(Me.xscMap)
        Me.fpcControls.Controls.Add(Me.sbGMapPopupHide)
        Me.fpcControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fpcControls.FlyoutPanel = Me.fpControls
        Me.fpcControls.Location = New System.Drawing.Point(0, 0)
        Me.fpcControls.Name = "fpcControls"
        Me.fpcControls.Size = New System.Drawing.Size(580, 120)
        Me.fpcControls.TabIndex = 0
        '
        'xscMap
        '
        Me.xscMap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xscMap.AutoScrollMinSize = New System.Drawing.Size(485, 0)
        Me.xscMap.Controls.Add(Me.lcMapLayers)
        Me.xscMap.Controls.Add(Me.lcGMapMapProvider)
        Me.xscMap.Controls.Add(Me.ddbAction)
        Me.xscMap.Controls.Add(Me.ddbMapProvider)
        Me.xscMap.Controls.Add(Me.ccmbLayers)
        Me.xscMap.Controls.Add(Me.ddbMapMode)
        Me.xscMap.Controls.Add(Me.lbGMapShowTooltip)
        Me.xscMap.Controls.Add(Me.lbGMapAccessmode)
        Me.xscMap.Controls.Add(Me.tsTooltip)
        Me.xscMap.Location = New System.Drawing.Point(90, 5)
        Me.xscMap.Name = "xscMap"
        Me.xscMap.Size = New System.Drawing.Size(485, 110)
        Me.xscMap.TabIndex = 55
        '
        'lcMapLayers
        '
        Me.lcMapLayers.Location = New System.Drawing.Point(245, 15)
        Me.lcMapLayers.Name = "lcMapLayers"
        Me.lcMapLayers.Size = New System.Drawing.Size(75, 13)
        Me.lcMapLayers.TabIndex = 54
        Me.lcMapLayers.Text = "Karte Schichten"
        Me.lcMapLayers.Visible = False
        '
        'lcGMapMapProvider
        '
        Me.lcGMapMapProvider.Location = New System.Drawing.Point(10, 15)
        Me.lcGMapMapProvider.Name = "lcGMapMapProvider"
        Me.lcGMapMapProvider.Size = New System.Drawing.Size(26, 13)
        Me.lcGMapMapProvider.TabIndex = 47
        Me.lcGMapMapProvider.Text = "Karte"
        '
        'ddbAction
        '
        Me.ddbAction.DropDownArrowStyle = CType(3, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.ddbAction.DropDownControl = Me.popupAction
        Me.ddbAction.Location = New System.Drawing.Point(325, 35)
        Me.ddbAction.MenuManager = Me.bm
        Me.ddbAction.Name = "ddbAction"
        Me.ddbAction.Size = New System.Drawing.Size(155, 25)
        Me.ddbAction.TabIndex = 53
        Me.ddbAction.Text = "Aktionen"
        '
        'popupAction
        '
        Me.popupAction.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.biGMapSearchPanel), New DevExpress.XtraBars.LinkPersistInfo(Me.biGMapClipboard), New DevExpress.XtraBars.LinkPersistInfo(Me.biGMapPrintMap), New DevExpress.XtraBars.LinkPersistInfo(Me.biGMapZoomAll), New DevExpress.XtraBars.LinkPersistInfo(Me.biGMapActPosition)})
        Me.popupAction.Manager = Me.bm
        Me.popupAction.Name = "popupAction"
        '
        'biGMapSearchPanel
        '
        Me.biGMapSearchPanel.Caption = "Suche"
        Me.biGMapSearchPanel.Id = 0
        Me.biGMapSearchPanel.ImageOptions.Image = CType(resources.GetObject("biGMapSearchPanel.ImageOptions.Image"), System.Drawing.Image)
        Me.biGMapSearchPanel.Name = "biGMapSearchPanel"
        '
        'biGMapClipboard
        '
        Me.biGMapClipboard.Caption = "Zwischenablage"
        Me.biGMapClipboard.Id = 1
        Me.biGMapClipboard.ImageOptions.Image = CType(resources.GetObject("biGMapClipboard.ImageOptions.Image"), System.Drawing.Image)
        Me.biGMapClipboard.Name = "biGMapClipboard"
        '
        'biGMapPrintMap
        '
        Me.biGMapPrintMap.Caption = "Karte speichern"
        Me.biGMapPrintMap.Id = 2
        Me.biGMapPrintMap.ImageOptions.Image = CType(resources.GetObject("biGMapPrintMap.ImageOptions.Image"), System.Drawing.Image)
        Me.biGMapPrintMap.Name = "biGMapPrintMap"
        '
        'biGMapZoomAll
        '
        Me.biGMapZoomAll.Caption = "Alle Anzeigen"
        Me.biGMapZoomAll.Id = 4
        Me.biGMapZoomAll.ImageOptions.Image = CType(resources.GetObject("biGMapZoomAll.ImageOptions.Image"), System.Drawing.Image)
        Me.biGMapZoomAll.Name = "biGMapZoomAll"
        '
        'biGMapActPosition
        '
        Me.biGMapActPosition.Caption = "Aktuelle Position"
        Me.biGMapActPosition.Id = 3
        Me.biGMapActPosition.ImageOptions.Image = CType(resources.GetObject("biGMapActPosition.ImageOptions.Image"), System.Drawing.Image)
        Me.biGMapActPosition.Name = "biGMapActPosition"
        '
        'bm
        '
        Me.bm.DockControls.Add(Me.barDockControlTop)
        Me.bm.DockControls.Add(Me.barDockControlBottom)
        Me.bm.DockControls.Add(Me.barDockControlLeft)
        Me.bm.DockControls.Add(Me.barDockControlRight)
        Me.bm.Form = Me
        Me.bm.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.biGMapSearchPanel, Me.biGMapClipboard, Me.biGMapPrintMap, Me.biGMapActPosition, Me.biGMapZoomAll})
        Me.bm.MaxItemId = 5
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(2, 2)
        Me.barDockControlTop.Manager = Me.bm
        Me.barDockControlTop.Size = New System.Drawing.Size(681, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(2, 463)
        Me.barDockControlBottom.Manager = Me.bm
        Me.barDockControlBottom.Size = New System.Drawing.Size(681, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(2, 2)
        Me.barDockControlLeft.Manager = Me.bm
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 461)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(683, 2)
        Me.barDockControlRight.Manager = Me.bm
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 461)
        '
        'ddbMapProvider
        '
        Me.ddbMapProvider.DropDownArrowStyle = CType(3, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.ddbMapProvider.Location = New System.Drawing.Point(95, 5)
        Me.ddbMapProvider.Name = "ddbMapProvider"
        Me.ddbMapProvider.Size = New System.Drawing.Size(135, 25)
        Me.ddbMapProvider.TabIndex = 41
        Me.ddbMapProvider.Text = "MapService"
        '
        'ccmbLayers
        '
        Me.ccmbLayers.Location = New System.Drawing.Point(325, 5)
        Me.ccmbLayers.Name = "ccmbLayers"
        Me.ccmbLayers.Properties.AutoHeight = False
        Me.ccmbLayers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ccmbLayers.Properties.EditValueType = DevExpress.XtraEditors.Repository.EditValueTypeCollection.List
        Me.ccmbLayers.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing)})
        Me.ccmbLayers.Properties.ShowButtons = False
        Me.ccmbLayers.Properties.ShowPopupCloseButton = False
        Me.ccmbLayers.Size = New System.Drawing.Size(155, 25)
        Me.ccmbLayers.TabIndex = 52
        Me.ccmbLayers.Visible = False
        '
        'ddbMapMode
        '
        Me.ddbMapMode.DropDownArrowStyle = CType(3, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.ddbMapMode.Location = New System.Drawing.Point(95, 35)
        Me.ddbMapMode.Name = "ddbMapMode"
        Me.ddbMapMode.Size = New System.Drawing.Size(135, 25)
        Me.ddbMapMode.TabIndex = 45
        Me.ddbMapMode.Text = "AccessMode"
        '
        'lbGMapShowTooltip
        '
        Me.lbGMapShowTooltip.Location = New System.Drawing.Point(10, 70)
        Me.lbGMapShowTooltip.Name = "lbGMapShowTooltip"
        Me.lbGMapShowTooltip.Size = New System.Drawing.Size(66, 13)
        Me.lbGMapShowTooltip.TabIndex = 50
        Me.lbGMapShowTooltip.Text = "Tooltip zeigen"
        '
        'lbGMapAccessmode
        '
        Me.lbGMapAccessmode.Location = New System.Drawing.Point(10, 40)
        Me.lbGMapAccessmode.Name = "lbGMapAccessmode"
        Me.lbGMapAccessmode.Size = New System.Drawing.Size(68, 13)
        Me.lbGMapAccessmode.TabIndex = 48
        Me.lbGMapAccessmode.Text = "Zugriffsmodus"
        '
        'tsTooltip
        '
        Me.tsTooltip.Location = New System.Drawing.Point(160, 65)
        Me.tsTooltip.Name = "tsTooltip"
        Me.tsTooltip.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tsTooltip.Properties.OffText = ""
        Me.tsTooltip.Properties.OnText = "Ja"
        Me.tsTooltip.Size = New System.Drawing.Size(70, 18)
        Me.tsTooltip.TabIndex = 49
        '
        'sbGMapPopupHide
        '
        Me.sbGMapPopupHide.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.sbGMapPopupHide.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.sbGMapPopupHide.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.sbGMapPopupHide.Appearance.Options.UseBackColor = True
        Me.sbGMapPopupHide.Appearance.Options.UseBorderColor = True
        Me.sbGMapPopupHide.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.sbGMapPopupHide.ImageOptions.Image = CType(resources.GetObject("sbGMapPopupHide.ImageOptions.Image"), System.Drawing.Image)
        Me.sbGMapPopupHide.ImageOptions.Location = CType(4, DevExpress.XtraEditors.ImageLocation)
        Me.sbGMapPopupHide.Location = New System.Drawing.Point(10, 20)
        Me.sbGMapPopupHide.Name = "sbGMapPopupHide"
        Me.sbGMapPopupHide.Size = New System.Drawing.Size(75, 65)
        Me.sbGMapPopupHide.TabIndex = 37
        '
        'gcZoom
        '
        Me.gcZoom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcZoom.Controls.Add(Me.tbcGMapZoom)
        Me.gcZoom.Controls.Add(Me.sbGMapZoomIn)
        Me.gcZoom.Controls.Add(Me.sbGMapZoomOut)
        Me.gcZoom.Dock = System.Windows.Forms.DockStyle.Right
        Me.gcZoom.Location = New System.Drawing.Point(615, 2)
        Me.gcZoom.Name = "gcZoom"
        Me.gcZoom.ShowCaption = False
        Me.gcZoom.Size = New System.Drawing.Size(68, 461)
        Me.gcZoom.TabIndex = 52
        Me.gcZoom.Text = "GroupControl1"
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.fpFind)
        Me.gcForm.Controls.Add(Me.sbGMapPopupShow)
        Me.gcForm.Controls.Add(Me.fpControls)
        Me.gcForm.Controls.Add(Me.gmcGMap)
        Me.gcForm.Controls.Add(Me.gcZoom)
        Me.gcForm.Controls.Add(Me.barDockControlLeft)
        Me.gcForm.Controls.Add(Me.barDockControlRight)
        Me.gcForm.Controls.Add(Me.barDockControlBottom)
        Me.gcForm.Controls.Add(Me.barDockControlTop)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(685, 465)
        Me.gcForm.TabIndex = 8
        Me.gcForm.Text = "GroupControl1"
        '
        'ucGMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.Name = "ucGMap"
        Me.Size = New System.Drawing.Size(685, 465)
        CType(Me.tbcGMapZoom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbcGMapZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpFind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fpFind.ResumeLayout(False)
        CType(Me.fpcFind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fpcFind.ResumeLayout(False)
        Me.fpcFind.PerformLayout()
        CType(Me.teGMapSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fpControls.ResumeLayout(False)
        CType(Me.fpcControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fpcControls.ResumeLayout(False)
        Me.xscMap.ResumeLayout(False)
        Me.xscMap.PerformLayout()
        CType(Me.popupAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccmbLayers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tsTooltip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcZoom.ResumeLayout(False)
        Me.gcZoom.PerformLayout()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.gcForm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sbGMapZoomOut As SimpleButton
    Friend WithEvents sbGMapZoomIn As SimpleButton
    Friend WithEvents tbcGMapZoom As TrackBarControl
    Friend WithEvents fpControls As DevExpress.Utils.FlyoutPanel
    Friend WithEvents fpcControls As DevExpress.Utils.FlyoutPanelControl
    Friend WithEvents sbGMapPopupShow As SimpleButton
    Friend WithEvents sbGMapPopupHide As SimpleButton
    Friend WithEvents ddbMapMode As DropDownButton
    Friend WithEvents ddbMapProvider As DropDownButton
    Friend WithEvents fpFind As DevExpress.Utils.FlyoutPanel
    Friend WithEvents fpcFind As DevExpress.Utils.FlyoutPanelControl
    Friend WithEvents sbGMapSerach As SimpleButton
    Friend WithEvents lbGMapSerach As LabelControl
    Friend WithEvents teGMapSearch As TextEdit
    Friend WithEvents lbGMapAccessmode As LabelControl
    Friend WithEvents lcGMapMapProvider As LabelControl
    Friend WithEvents lbGMapShowTooltip As LabelControl
    Friend WithEvents tsTooltip As ToggleSwitch
    Friend WithEvents ccmbLayers As CheckedComboBoxEdit
    Friend WithEvents popupAction As DevExpress.XtraBars.PopupMenu
    Friend WithEvents biGMapSearchPanel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biGMapClipboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biGMapPrintMap As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bm As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents biGMapZoomAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents biGMapActPosition As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ddbAction As DropDownButton
    Friend WithEvents lcMapLayers As LabelControl
    Friend WithEvents gcForm As GroupControl
    Friend WithEvents gmcGMap As GMap.NET.WindowsForms.GMapControl
    Friend WithEvents gcZoom As GroupControl
    Friend WithEvents xscMap As XtraScrollableControl
End Class
