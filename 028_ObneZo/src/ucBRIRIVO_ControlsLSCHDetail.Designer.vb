Partial Class ucBRIRIVO_ControlsLSCHDetail
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gcLieferdata = New DevExpress.XtraGrid.GridControl()
        Me.gvLieferdaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtcDetailData = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpDetailData = New DevExpress.XtraTab.XtraTabPage()
        Me.gcDetailControls = New DevExpress.XtraEditors.GroupControl()
        Me.uchDetailGkl = New ObraBex.ucHelp()
        Me.gcNL = New DevExpress.XtraEditors.GroupControl()
        Me.ucnNL_PolterID = New ObraBex.ucNumber()
        Me.uctNL_Los = New ObraBex.ucText()
        Me.uctNL_PolterNr = New ObraBex.ucText()
        Me.uchDetailAuftrag = New ObraBex.ucHelp()
        Me.uctDetailProjNr = New ObraBex.ucText()
        Me.ucnDetailLager = New ObraBex.ucNumber()
        Me.ucrDetailBemerkung = New ObraBex.ucRTF()
        Me.uctDetailLagerNr = New ObraBex.ucText()
        Me.ucnDetailStuck = New ObraBex.ucNumber()
        Me.ucnDetailOrder = New ObraBex.ucNumber()
        Me.uchDetailHolzsorte = New ObraBex.ucHelp()
        Me.ucnDetailMenge = New ObraBex.ucNumber()
        Me.uchDetailHolzart = New ObraBex.ucHelp()
        Me.uchDetailME = New ObraBex.ucHelp()
        Me.uctDetailTransportmittelNr = New ObraBex.ucText()
        Me.uchDetailTransportmittel = New ObraBex.ucHelp()
        Me.xtpDetailVermarktung = New DevExpress.XtraTab.XtraTabPage()
        Me.gcVermData = New DevExpress.XtraGrid.GridControl()
        Me.gvVermData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.riceKunde = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.riceVertrag = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.xtpDetailQuasator = New DevExpress.XtraTab.XtraTabPage()
        Me.gcDetailQuasator = New DevExpress.XtraEditors.GroupControl()
        Me.uchGemarkung = New ObraBex.ucHelp()
        Me.uchQuasator = New ObraBex.ucHelp()
        Me.uchKalamitat = New ObraBex.ucHelp()
        Me.uchNA = New ObraBex.ucHelp()
        Me.xtpDetailFreiControls = New DevExpress.XtraTab.XtraTabPage()
        Me.gcDetailFreiControls = New DevExpress.XtraEditors.GroupControl()
        Me.ucnFreiNum5 = New ObraBex.ucNumber()
        Me.ucnFreiNum4 = New ObraBex.ucNumber()
        Me.ucnFreiNum3 = New ObraBex.ucNumber()
        Me.ucnFreiNum2 = New ObraBex.ucNumber()
        Me.ucnFreiNum1 = New ObraBex.ucNumber()
        Me.uchRelTable5 = New ObraBex.ucHelp()
        Me.uctFreiText5 = New ObraBex.ucText()
        Me.uchRelTable4 = New ObraBex.ucHelp()
        Me.uctFreiText4 = New ObraBex.ucText()
        Me.uchRelTable3 = New ObraBex.ucHelp()
        Me.uctFreiText3 = New ObraBex.ucText()
        Me.ucdFreiDatum5 = New ObraBex.ucDate()
        Me.uctFreiText2 = New ObraBex.ucText()
        Me.uchRelTable1 = New ObraBex.ucHelp()
        Me.ucdFreiDatum4 = New ObraBex.ucDate()
        Me.uchRelTable2 = New ObraBex.ucHelp()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        Me.uctFreiText1 = New ObraBex.ucText()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucdFreiDatum3 = New ObraBex.ucDate()
        Me.gcFormUC = New DevExpress.XtraEditors.GroupControl()
        CType(Me.gcLieferdata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLieferdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtcDetailData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcDetailData.SuspendLayout()
        Me.xtpDetailData.SuspendLayout()
        CType(Me.gcDetailControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDetailControls.SuspendLayout()
        CType(Me.gcNL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcNL.SuspendLayout()
        Me.xtpDetailVermarktung.SuspendLayout()
        CType(Me.gcVermData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVermData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riceKunde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riceVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpDetailQuasator.SuspendLayout()
        CType(Me.gcDetailQuasator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDetailQuasator.SuspendLayout()
        Me.xtpDetailFreiControls.SuspendLayout()
        CType(Me.gcDetailFreiControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDetailFreiControls.SuspendLayout()
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFormUC.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcLieferdata
        '
        Me.gcLieferdata.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcLieferdata.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcLieferdata.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcLieferdata.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcLieferdata.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcLieferdata.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcLieferdata.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcLieferdata.Location = New System.Drawing.Point(5, 5)
        Me.gcLieferdata.MainView = Me.gvLieferdaten
        Me.gcLieferdata.Name = "gcLieferdata"
        Me.gcLieferdata.Size = New System.Drawing.Size(715, 135)
        Me.gcLieferdata.TabIndex = 3
        Me.gcLieferdata.UseEmbeddedNavigator = True
        Me.gcLieferdata.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLieferdaten})
        '
        'gvLieferdaten
        '
        Me.gvLieferdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLieferdaten.GridControl = Me.gcLieferdata
        Me.gvLieferdaten.Name = "gvLieferdaten"
        Me.gvLieferdaten.OptionsBehavior.Editable = False
        Me.gvLieferdaten.OptionsCustomization.AllowFilter = False
        Me.gvLieferdaten.OptionsCustomization.AllowGroup = False
        Me.gvLieferdaten.OptionsCustomization.AllowSort = False
        Me.gvLieferdaten.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvLieferdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLieferdaten.OptionsView.ShowFooter = True
        Me.gvLieferdaten.OptionsView.ShowGroupPanel = False
        '
        'xtcDetailData
        '
        Me.xtcDetailData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtcDetailData.Location = New System.Drawing.Point(5, 145)
        Me.xtcDetailData.Name = "xtcDetailData"
        Me.xtcDetailData.SelectedTabPage = Me.xtpDetailData
        Me.xtcDetailData.Size = New System.Drawing.Size(715, 335)
        Me.xtcDetailData.TabIndex = 5
        Me.xtcDetailData.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpDetailData, Me.xtpDetailVermarktung, Me.xtpDetailQuasator, Me.xtpDetailFreiControls})
        '
        'xtpDetailData
        '
        Me.xtpDetailData.Controls.Add(Me.gcDetailControls)
        Me.xtpDetailData.Name = "xtpDetailData"
        Me.xtpDetailData.Size = New System.Drawing.Size(713, 310)
        Me.xtpDetailData.Text = "Detail$"
        '
        'gcDetailControls
        '
        Me.gcDetailControls.Controls.Add(Me.uchDetailGkl)
        Me.gcDetailControls.Controls.Add(Me.gcNL)
        Me.gcDetailControls.Controls.Add(Me.uctDetailProjNr)
        Me.gcDetailControls.Controls.Add(Me.ucnDetailLager)
        Me.gcDetailControls.Controls.Add(Me.ucrDetailBemerkung)
        Me.gcDetailControls.Controls.Add(Me.uctDetailLagerNr)
        Me.gcDetailControls.Controls.Add(Me.ucnDetailStuck)
        Me.gcDetailControls.Controls.Add(Me.ucnDetailOrder)
        Me.gcDetailControls.Controls.Add(Me.uchDetailHolzsorte)
        Me.gcDetailControls.Controls.Add(Me.ucnDetailMenge)
        Me.gcDetailControls.Controls.Add(Me.uchDetailHolzart)
        Me.gcDetailControls.Controls.Add(Me.uchDetailME)
        Me.gcDetailControls.Controls.Add(Me.uctDetailTransportmittelNr)
        Me.gcDetailControls.Controls.Add(Me.uchDetailTransportmittel)
        Me.gcDetailControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDetailControls.Location = New System.Drawing.Point(0, 0)
        Me.gcDetailControls.Name = "gcDetailControls"
        Me.gcDetailControls.ShowCaption = False
        Me.gcDetailControls.Size = New System.Drawing.Size(713, 310)
        Me.gcDetailControls.TabIndex = 3
        Me.gcDetailControls.Text = "GroupControl1"
        '
        'uchDetailGkl
        '
        Me.uchDetailGkl.Location = New System.Drawing.Point(355, 110)
        Me.uchDetailGkl.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailGkl.Name = "uchDetailGkl"
        Me.uchDetailGkl.Size = New System.Drawing.Size(340, 20)
        Me.uchDetailGkl.TabIndex = 13
        Me.uchDetailGkl.ValueCaption = "Gkl$"
        '
        'gcNL
        '
        Me.gcNL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcNL.Controls.Add(Me.ucnNL_PolterID)
        Me.gcNL.Controls.Add(Me.uctNL_Los)
        Me.gcNL.Controls.Add(Me.uctNL_PolterNr)
        Me.gcNL.Controls.Add(Me.uchDetailAuftrag)
        Me.gcNL.Location = New System.Drawing.Point(5, 135)
        Me.gcNL.Name = "gcNL"
        Me.gcNL.Size = New System.Drawing.Size(704, 75)
        Me.gcNL.TabIndex = 11
        Me.gcNL.Text = "Felder die übernommen werden$"
        '
        'ucnNL_PolterID
        '
        Me.ucnNL_PolterID.Location = New System.Drawing.Point(350, 50)
        Me.ucnNL_PolterID.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNL_PolterID.Name = "ucnNL_PolterID"
        Me.ucnNL_PolterID.Size = New System.Drawing.Size(340, 20)
        Me.ucnNL_PolterID.TabIndex = 3
        Me.ucnNL_PolterID.ValueCaption = "NL_Polter_ID$"
        Me.ucnNL_PolterID.ValueSize = 8
        '
        'uctNL_Los
        '
        Me.uctNL_Los.Location = New System.Drawing.Point(5, 50)
        Me.uctNL_Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNL_Los.Name = "uctNL_Los"
        Me.uctNL_Los.Size = New System.Drawing.Size(340, 20)
        Me.uctNL_Los.TabIndex = 1
        Me.uctNL_Los.ValueCaption = "NL_Los$"
        Me.uctNL_Los.ValueMaxLenght = 20
        '
        'uctNL_PolterNr
        '
        Me.uctNL_PolterNr.Location = New System.Drawing.Point(350, 30)
        Me.uctNL_PolterNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNL_PolterNr.Name = "uctNL_PolterNr"
        Me.uctNL_PolterNr.Size = New System.Drawing.Size(340, 20)
        Me.uctNL_PolterNr.TabIndex = 2
        Me.uctNL_PolterNr.ValueCaption = "NL_Polter_Nr$"
        Me.uctNL_PolterNr.ValueMaxLenght = 20
        '
        'uchDetailAuftrag
        '
        Me.uchDetailAuftrag.Location = New System.Drawing.Point(5, 30)
        Me.uchDetailAuftrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailAuftrag.Name = "uchDetailAuftrag"
        Me.uchDetailAuftrag.Size = New System.Drawing.Size(340, 20)
        Me.uchDetailAuftrag.TabIndex = 0
        Me.uchDetailAuftrag.ValueCaption = "AuftragKopf$"
        '
        'uctDetailProjNr
        '
        Me.uctDetailProjNr.Location = New System.Drawing.Point(10, 30)
        Me.uctDetailProjNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctDetailProjNr.Name = "uctDetailProjNr"
        Me.uctDetailProjNr.Size = New System.Drawing.Size(335, 20)
        Me.uctDetailProjNr.TabIndex = 1
        Me.uctDetailProjNr.ValueCaption = "Projekt-Nr.$"
        Me.uctDetailProjNr.ValueLongVisible = False
        Me.uctDetailProjNr.ValueMaxLenght = 50
        Me.uctDetailProjNr.ValueRequired = True
        Me.uctDetailProjNr.ValueSizeLong = True
        '
        'ucnDetailLager
        '
        Me.ucnDetailLager.Location = New System.Drawing.Point(355, 70)
        Me.ucnDetailLager.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDetailLager.Name = "ucnDetailLager"
        Me.ucnDetailLager.Size = New System.Drawing.Size(340, 20)
        Me.ucnDetailLager.TabIndex = 9
        Me.ucnDetailLager.ValueCaption = "Zu-Abgang$"
        Me.ucnDetailLager.ValueSize = 1
        '
        'ucrDetailBemerkung
        '
        Me.ucrDetailBemerkung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrDetailBemerkung.Location = New System.Drawing.Point(5, 215)
        Me.ucrDetailBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrDetailBemerkung.Name = "ucrDetailBemerkung"
        Me.ucrDetailBemerkung.Size = New System.Drawing.Size(704, 89)
        Me.ucrDetailBemerkung.TabIndex = 12
        Me.ucrDetailBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrDetailBemerkung.ValueMaxLenght = 250
        '
        'uctDetailLagerNr
        '
        Me.uctDetailLagerNr.Location = New System.Drawing.Point(355, 90)
        Me.uctDetailLagerNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctDetailLagerNr.Name = "uctDetailLagerNr"
        Me.uctDetailLagerNr.Size = New System.Drawing.Size(335, 20)
        Me.uctDetailLagerNr.TabIndex = 10
        Me.uctDetailLagerNr.ValueCaption = "Lager$"
        Me.uctDetailLagerNr.ValueLongVisible = False
        Me.uctDetailLagerNr.ValueMaxLenght = 50
        Me.uctDetailLagerNr.ValueSizeLong = True
        '
        'ucnDetailStuck
        '
        Me.ucnDetailStuck.Location = New System.Drawing.Point(355, 50)
        Me.ucnDetailStuck.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDetailStuck.Name = "ucnDetailStuck"
        Me.ucnDetailStuck.Size = New System.Drawing.Size(340, 20)
        Me.ucnDetailStuck.TabIndex = 8
        Me.ucnDetailStuck.ValueCaption = "Stuck$"
        '
        'ucnDetailOrder
        '
        Me.ucnDetailOrder.Location = New System.Drawing.Point(10, 10)
        Me.ucnDetailOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDetailOrder.Name = "ucnDetailOrder"
        Me.ucnDetailOrder.Size = New System.Drawing.Size(340, 20)
        Me.ucnDetailOrder.TabIndex = 0
        Me.ucnDetailOrder.TabStop = False
        Me.ucnDetailOrder.ValueCaption = "Order$"
        Me.ucnDetailOrder.ValueLock = True
        '
        'uchDetailHolzsorte
        '
        Me.uchDetailHolzsorte.Location = New System.Drawing.Point(10, 90)
        Me.uchDetailHolzsorte.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailHolzsorte.Name = "uchDetailHolzsorte"
        Me.uchDetailHolzsorte.Size = New System.Drawing.Size(340, 20)
        Me.uchDetailHolzsorte.TabIndex = 4
        Me.uchDetailHolzsorte.ValueCaption = "Holzsorte$"
        '
        'ucnDetailMenge
        '
        Me.ucnDetailMenge.Location = New System.Drawing.Point(355, 10)
        Me.ucnDetailMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDetailMenge.Name = "ucnDetailMenge"
        Me.ucnDetailMenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnDetailMenge.TabIndex = 6
        Me.ucnDetailMenge.ValueCaption = "Menge$"
        Me.ucnDetailMenge.ValueDecimal = 3
        Me.ucnDetailMenge.ValueLongVisible = False
        Me.ucnDetailMenge.ValueRequired = True
        Me.ucnDetailMenge.ValueSize = 15
        '
        'uchDetailHolzart
        '
        Me.uchDetailHolzart.Location = New System.Drawing.Point(10, 110)
        Me.uchDetailHolzart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailHolzart.Name = "uchDetailHolzart"
        Me.uchDetailHolzart.Size = New System.Drawing.Size(340, 20)
        Me.uchDetailHolzart.TabIndex = 5
        Me.uchDetailHolzart.ValueCaption = "Holzart$"
        '
        'uchDetailME
        '
        Me.uchDetailME.Location = New System.Drawing.Point(355, 30)
        Me.uchDetailME.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailME.Name = "uchDetailME"
        Me.uchDetailME.Size = New System.Drawing.Size(170, 20)
        Me.uchDetailME.TabIndex = 7
        Me.uchDetailME.ValueCaption = "Einheit$"
        Me.uchDetailME.ValueLongVisible = False
        '
        'uctDetailTransportmittelNr
        '
        Me.uctDetailTransportmittelNr.Location = New System.Drawing.Point(10, 70)
        Me.uctDetailTransportmittelNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctDetailTransportmittelNr.Name = "uctDetailTransportmittelNr"
        Me.uctDetailTransportmittelNr.Size = New System.Drawing.Size(335, 20)
        Me.uctDetailTransportmittelNr.TabIndex = 3
        Me.uctDetailTransportmittelNr.ValueCaption = "Transportmittel-Nr.$"
        Me.uctDetailTransportmittelNr.ValueLongVisible = False
        Me.uctDetailTransportmittelNr.ValueMaxLenght = 50
        Me.uctDetailTransportmittelNr.ValueSizeLong = True
        '
        'uchDetailTransportmittel
        '
        Me.uchDetailTransportmittel.Location = New System.Drawing.Point(10, 50)
        Me.uchDetailTransportmittel.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDetailTransportmittel.Name = "uchDetailTransportmittel"
        Me.uchDetailTransportmittel.Size = New System.Drawing.Size(170, 20)
        Me.uchDetailTransportmittel.TabIndex = 2
        Me.uchDetailTransportmittel.ValueCaption = "Transportmittel$"
        Me.uchDetailTransportmittel.ValueLongVisible = False
        '
        'xtpDetailVermarktung
        '
        Me.xtpDetailVermarktung.Controls.Add(Me.gcVermData)
        Me.xtpDetailVermarktung.Name = "xtpDetailVermarktung"
        Me.xtpDetailVermarktung.Size = New System.Drawing.Size(713, 310)
        Me.xtpDetailVermarktung.Text = "Vermarktung$"
        '
        'gcVermData
        '
        Me.gcVermData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcVermData.Location = New System.Drawing.Point(0, 0)
        Me.gcVermData.MainView = Me.gvVermData
        Me.gcVermData.Name = "gcVermData"
        Me.gcVermData.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riceKunde, Me.riceVertrag})
        Me.gcVermData.Size = New System.Drawing.Size(713, 310)
        Me.gcVermData.TabIndex = 1404
        Me.gcVermData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVermData})
        '
        'gvVermData
        '
        Me.gvVermData.GridControl = Me.gcVermData
        Me.gvVermData.Name = "gvVermData"
        Me.gvVermData.OptionsCustomization.AllowColumnMoving = False
        Me.gvVermData.OptionsCustomization.AllowFilter = False
        Me.gvVermData.OptionsCustomization.AllowGroup = False
        Me.gvVermData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvVermData.OptionsCustomization.AllowSort = False
        Me.gvVermData.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvVermData.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvVermData.OptionsView.ColumnAutoWidth = False
        Me.gvVermData.OptionsView.ShowGroupPanel = False
        '
        'riceKunde
        '
        Me.riceKunde.AutoHeight = False
        Me.riceKunde.DisplayFormat.FormatString = "#####0"
        Me.riceKunde.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.riceKunde.Mask.EditMask = "#####0;"
        Me.riceKunde.Name = "riceKunde"
        '
        'riceVertrag
        '
        Me.riceVertrag.AutoHeight = False
        Me.riceVertrag.MaxLength = 20
        Me.riceVertrag.Name = "riceVertrag"
        '
        'xtpDetailQuasator
        '
        Me.xtpDetailQuasator.Controls.Add(Me.gcDetailQuasator)
        Me.xtpDetailQuasator.Name = "xtpDetailQuasator"
        Me.xtpDetailQuasator.Size = New System.Drawing.Size(713, 310)
        Me.xtpDetailQuasator.Text = "Quasator$"
        '
        'gcDetailQuasator
        '
        Me.gcDetailQuasator.Controls.Add(Me.uchGemarkung)
        Me.gcDetailQuasator.Controls.Add(Me.uchQuasator)
        Me.gcDetailQuasator.Controls.Add(Me.uchKalamitat)
        Me.gcDetailQuasator.Controls.Add(Me.uchNA)
        Me.gcDetailQuasator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDetailQuasator.Location = New System.Drawing.Point(0, 0)
        Me.gcDetailQuasator.Name = "gcDetailQuasator"
        Me.gcDetailQuasator.ShowCaption = False
        Me.gcDetailQuasator.Size = New System.Drawing.Size(713, 310)
        Me.gcDetailQuasator.TabIndex = 0
        Me.gcDetailQuasator.Text = "GroupControl1"
        '
        'uchGemarkung
        '
        Me.uchGemarkung.Location = New System.Drawing.Point(10, 70)
        Me.uchGemarkung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGemarkung.Name = "uchGemarkung"
        Me.uchGemarkung.Size = New System.Drawing.Size(340, 20)
        Me.uchGemarkung.TabIndex = 38
        Me.uchGemarkung.ValueCaption = "Gemarkung$"
        '
        'uchQuasator
        '
        Me.uchQuasator.Location = New System.Drawing.Point(10, 50)
        Me.uchQuasator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchQuasator.Name = "uchQuasator"
        Me.uchQuasator.Size = New System.Drawing.Size(340, 20)
        Me.uchQuasator.TabIndex = 37
        Me.uchQuasator.ValueCaption = "Quasator$"
        '
        'uchKalamitat
        '
        Me.uchKalamitat.Location = New System.Drawing.Point(10, 30)
        Me.uchKalamitat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKalamitat.Name = "uchKalamitat"
        Me.uchKalamitat.Size = New System.Drawing.Size(340, 20)
        Me.uchKalamitat.TabIndex = 36
        Me.uchKalamitat.ValueCaption = "Kalamität$"
        '
        'uchNA
        '
        Me.uchNA.Location = New System.Drawing.Point(10, 10)
        Me.uchNA.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNA.Name = "uchNA"
        Me.uchNA.Size = New System.Drawing.Size(340, 20)
        Me.uchNA.TabIndex = 35
        Me.uchNA.ValueCaption = "Nutzungsart$"
        '
        'xtpDetailFreiControls
        '
        Me.xtpDetailFreiControls.Controls.Add(Me.gcDetailFreiControls)
        Me.xtpDetailFreiControls.Name = "xtpDetailFreiControls"
        Me.xtpDetailFreiControls.Size = New System.Drawing.Size(713, 310)
        Me.xtpDetailFreiControls.Text = "Lieferschein Frei$"
        '
        'gcDetailFreiControls
        '
        Me.gcDetailFreiControls.Controls.Add(Me.ucnFreiNum5)
        Me.gcDetailFreiControls.Controls.Add(Me.ucnFreiNum4)
        Me.gcDetailFreiControls.Controls.Add(Me.ucnFreiNum3)
        Me.gcDetailFreiControls.Controls.Add(Me.ucnFreiNum2)
        Me.gcDetailFreiControls.Controls.Add(Me.ucnFreiNum1)
        Me.gcDetailFreiControls.Controls.Add(Me.uchRelTable5)
        Me.gcDetailFreiControls.Controls.Add(Me.uctFreiText5)
        Me.gcDetailFreiControls.Controls.Add(Me.uchRelTable4)
        Me.gcDetailFreiControls.Controls.Add(Me.uctFreiText4)
        Me.gcDetailFreiControls.Controls.Add(Me.uchRelTable3)
        Me.gcDetailFreiControls.Controls.Add(Me.uctFreiText3)
        Me.gcDetailFreiControls.Controls.Add(Me.ucdFreiDatum5)
        Me.gcDetailFreiControls.Controls.Add(Me.uctFreiText2)
        Me.gcDetailFreiControls.Controls.Add(Me.uchRelTable1)
        Me.gcDetailFreiControls.Controls.Add(Me.ucdFreiDatum4)
        Me.gcDetailFreiControls.Controls.Add(Me.uchRelTable2)
        Me.gcDetailFreiControls.Controls.Add(Me.ucdFreiDatum1)
        Me.gcDetailFreiControls.Controls.Add(Me.uctFreiText1)
        Me.gcDetailFreiControls.Controls.Add(Me.ucdFreiDatum2)
        Me.gcDetailFreiControls.Controls.Add(Me.ucdFreiDatum3)
        Me.gcDetailFreiControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDetailFreiControls.Location = New System.Drawing.Point(0, 0)
        Me.gcDetailFreiControls.Name = "gcDetailFreiControls"
        Me.gcDetailFreiControls.ShowCaption = False
        Me.gcDetailFreiControls.Size = New System.Drawing.Size(713, 310)
        Me.gcDetailFreiControls.TabIndex = 0
        Me.gcDetailFreiControls.Text = "GroupControl1"
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(10, 260)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum5.TabIndex = 19
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueDecimal = 2
        Me.ucnFreiNum5.ValueLongVisible = False
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(10, 240)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum4.TabIndex = 18
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueDecimal = 2
        Me.ucnFreiNum4.ValueLongVisible = False
        Me.ucnFreiNum4.ValueMinus = True
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(10, 220)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum3.TabIndex = 17
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueLongVisible = False
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(10, 200)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum2.TabIndex = 16
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueLongVisible = False
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(10, 180)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum1.TabIndex = 15
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueLongVisible = False
        Me.ucnFreiNum1.ValueMinus = True
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(355, 30)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 4
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(355, 155)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 14
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(355, 10)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 3
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(355, 135)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 13
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(10, 50)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 2
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(355, 115)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 12
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(10, 155)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum5.TabIndex = 9
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        Me.ucdFreiDatum5.ValueLongVisible = False
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(355, 95)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 11
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(10, 10)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 0
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(10, 135)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum4.TabIndex = 8
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        Me.ucdFreiDatum4.ValueLongVisible = False
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(10, 30)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 1
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(10, 75)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 5
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(355, 75)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 10
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(10, 95)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 6
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(10, 115)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum3.TabIndex = 7
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        Me.ucdFreiDatum3.ValueLongVisible = False
        '
        'gcFormUC
        '
        Me.gcFormUC.Controls.Add(Me.gcLieferdata)
        Me.gcFormUC.Controls.Add(Me.xtcDetailData)
        Me.gcFormUC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFormUC.Location = New System.Drawing.Point(0, 0)
        Me.gcFormUC.Name = "gcFormUC"
        Me.gcFormUC.ShowCaption = False
        Me.gcFormUC.Size = New System.Drawing.Size(725, 485)
        Me.gcFormUC.TabIndex = 6
        Me.gcFormUC.Text = "GroupControl1"
        '
        'ucBRIRIVO_ControlsLSCHDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcFormUC)
        Me.Name = "ucBRIRIVO_ControlsLSCHDetail"
        Me.Size = New System.Drawing.Size(725, 485)
        CType(Me.gcLieferdata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLieferdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcDetailData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcDetailData.ResumeLayout(False)
        Me.xtpDetailData.ResumeLayout(False)
        CType(Me.gcDetailControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDetailControls.ResumeLayout(False)
        CType(Me.gcNL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcNL.ResumeLayout(False)
        Me.xtpDetailVermarktung.ResumeLayout(False)
        CType(Me.gcVermData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVermData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceKunde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpDetailQuasator.ResumeLayout(False)
        CType(Me.gcDetailQuasator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDetailQuasator.ResumeLayout(False)
        Me.xtpDetailFreiControls.ResumeLayout(False)
        CType(Me.gcDetailFreiControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDetailFreiControls.ResumeLayout(False)
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFormUC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
