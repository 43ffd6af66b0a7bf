<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucEUDR
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        gcProdukt = New DevExpress.XtraGrid.GridControl()
        gvProdukt = New DevExpress.XtraGrid.Views.Grid.GridView()
        sccProdukt = New DevExpress.XtraEditors.SplitContainerControl()
        xtcProduktDetail = New DevExpress.XtraTab.XtraTabControl()
        xtpProducent = New DevExpress.XtraTab.XtraTabPage()
        gcProduktProducent = New DevExpress.XtraGrid.GridControl()
        gvProduktProducent = New DevExpress.XtraGrid.Views.Grid.GridView()
        xtpDetail = New DevExpress.XtraTab.XtraTabPage()
        gcProduktDetail = New DevExpress.XtraGrid.GridControl()
        gvProduktDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcControlsKopf = New DevExpress.XtraEditors.GroupControl()
        uchOperator = New ObraBex.ucHelp()
        ucdStatusDatum = New ObraBex.ucDate()
        uchStatus = New ObraBex.ucHelp()
        ucrBemerkung = New ObraBex.ucRTF()
        uchNationenEintrit = New ObraBex.ucHelp()
        uchNationenAktiv = New ObraBex.ucHelp()
        uchAktivitat = New ObraBex.ucHelp()
        uchAclOrg = New ObraBex.ucHelp()
        ucdDatumBis = New ObraBex.ucDate()
        ucdDatumVon = New ObraBex.ucDate()
        uctName = New ObraBex.ucText()
        uctUUID = New ObraBex.ucText()
        uctVerifikationsnummer = New ObraBex.ucText()
        uctReferenznummer = New ObraBex.ucText()
        gcControlsProdukte = New DevExpress.XtraEditors.GroupControl()
        pnlMedzera = New DevExpress.XtraEditors.PanelControl()
        CType(gcProdukt, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvProdukt, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccProdukt, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccProdukt.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccProdukt.Panel1.SuspendLayout()
        CType(sccProdukt.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccProdukt.Panel2.SuspendLayout()
        sccProdukt.SuspendLayout()
        CType(xtcProduktDetail, ComponentModel.ISupportInitialize).BeginInit()
        xtcProduktDetail.SuspendLayout()
        xtpProducent.SuspendLayout()
        CType(gcProduktProducent, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvProduktProducent, ComponentModel.ISupportInitialize).BeginInit()
        xtpDetail.SuspendLayout()
        CType(gcProduktDetail, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvProduktDetail, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcControlsKopf, ComponentModel.ISupportInitialize).BeginInit()
        gcControlsKopf.SuspendLayout()
        CType(gcControlsProdukte, ComponentModel.ISupportInitialize).BeginInit()
        gcControlsProdukte.SuspendLayout()
        CType(pnlMedzera, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' gcProdukt
        ' 
        gcProdukt.Dock = DockStyle.Fill
        gcProdukt.Location = New Point(0, 0)
        gcProdukt.MainView = gvProdukt
        gcProdukt.Name = "gcProdukt"
        gcProdukt.Size = New Size(726, 115)
        gcProdukt.TabIndex = 9
        gcProdukt.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvProdukt})
        ' 
        ' gvProdukt
        ' 
        gvProdukt.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvProdukt.GridControl = gcProdukt
        gvProdukt.Name = "gvProdukt"
        gvProdukt.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        gvProdukt.OptionsBehavior.Editable = False
        gvProdukt.OptionsBehavior.FocusLeaveOnTab = True
        gvProdukt.OptionsCustomization.AllowGroup = False
        gvProdukt.OptionsDetail.EnableMasterViewMode = False
        gvProdukt.OptionsMenu.EnableGroupPanelMenu = False
        gvProdukt.OptionsMenu.ShowSplitItem = False
        gvProdukt.OptionsNavigation.EnterMoveNextColumn = True
        gvProdukt.OptionsSelection.EnableAppearanceFocusedCell = False
        gvProdukt.OptionsView.ColumnAutoWidth = False
        gvProdukt.OptionsView.ShowFooter = True
        gvProdukt.OptionsView.ShowGroupExpandCollapseButtons = False
        gvProdukt.OptionsView.ShowGroupPanel = False
        ' 
        ' sccProdukt
        ' 
        sccProdukt.Dock = DockStyle.Fill
        sccProdukt.Horizontal = False
        sccProdukt.Location = New Point(2, 23)
        sccProdukt.Name = "sccProdukt"
        ' 
        ' sccProdukt.Panel1
        ' 
        sccProdukt.Panel1.Controls.Add(gcProdukt)
        sccProdukt.Panel1.MinSize = 100
        sccProdukt.Panel1.Padding = New Padding(0, 0, 0, 5)
        sccProdukt.Panel1.Text = "Panel1"
        ' 
        ' sccProdukt.Panel2
        ' 
        sccProdukt.Panel2.Controls.Add(xtcProduktDetail)
        sccProdukt.Panel2.MinSize = 100
        sccProdukt.Panel2.Padding = New Padding(0, 5, 0, 0)
        sccProdukt.Panel2.Text = "Panel2"
        sccProdukt.Size = New Size(726, 265)
        sccProdukt.SplitterPosition = 120
        sccProdukt.TabIndex = 0
        sccProdukt.Text = "SplitContainerControl1"
        ' 
        ' xtcProduktDetail
        ' 
        xtcProduktDetail.Dock = DockStyle.Fill
        xtcProduktDetail.Location = New Point(0, 5)
        xtcProduktDetail.Name = "xtcProduktDetail"
        xtcProduktDetail.SelectedTabPage = xtpProducent
        xtcProduktDetail.Size = New Size(726, 130)
        xtcProduktDetail.TabIndex = 0
        xtcProduktDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpProducent, xtpDetail})
        ' 
        ' xtpProducent
        ' 
        xtpProducent.Controls.Add(gcProduktProducent)
        xtpProducent.Name = "xtpProducent"
        xtpProducent.Size = New Size(724, 105)
        xtpProducent.Text = "Produzent$"
        ' 
        ' gcProduktProducent
        ' 
        gcProduktProducent.Dock = DockStyle.Fill
        gcProduktProducent.Location = New Point(0, 0)
        gcProduktProducent.MainView = gvProduktProducent
        gcProduktProducent.Name = "gcProduktProducent"
        gcProduktProducent.Size = New Size(724, 105)
        gcProduktProducent.TabIndex = 0
        gcProduktProducent.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvProduktProducent})
        ' 
        ' gvProduktProducent
        ' 
        gvProduktProducent.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvProduktProducent.GridControl = gcProduktProducent
        gvProduktProducent.Name = "gvProduktProducent"
        gvProduktProducent.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        gvProduktProducent.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        gvProduktProducent.OptionsBehavior.Editable = False
        gvProduktProducent.OptionsCustomization.AllowColumnMoving = False
        gvProduktProducent.OptionsCustomization.AllowGroup = False
        gvProduktProducent.OptionsCustomization.AllowQuickHideColumns = False
        gvProduktProducent.OptionsCustomization.AllowSort = False
        gvProduktProducent.OptionsNavigation.EnterMoveNextColumn = True
        gvProduktProducent.OptionsView.ColumnAutoWidth = False
        gvProduktProducent.OptionsView.ShowGroupPanel = False
        ' 
        ' xtpDetail
        ' 
        xtpDetail.Controls.Add(gcProduktDetail)
        xtpDetail.Name = "xtpDetail"
        xtpDetail.Size = New Size(724, 105)
        xtpDetail.Text = "Detail$"
        ' 
        ' gcProduktDetail
        ' 
        gcProduktDetail.Dock = DockStyle.Fill
        gcProduktDetail.Location = New Point(0, 0)
        gcProduktDetail.MainView = gvProduktDetail
        gcProduktDetail.Name = "gcProduktDetail"
        gcProduktDetail.Size = New Size(724, 105)
        gcProduktDetail.TabIndex = 0
        gcProduktDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvProduktDetail})
        ' 
        ' gvProduktDetail
        ' 
        gvProduktDetail.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvProduktDetail.GridControl = gcProduktDetail
        gvProduktDetail.Name = "gvProduktDetail"
        gvProduktDetail.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        gvProduktDetail.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        gvProduktDetail.OptionsBehavior.Editable = False
        gvProduktDetail.OptionsCustomization.AllowColumnMoving = False
        gvProduktDetail.OptionsCustomization.AllowGroup = False
        gvProduktDetail.OptionsCustomization.AllowQuickHideColumns = False
        gvProduktDetail.OptionsCustomization.AllowSort = False
        gvProduktDetail.OptionsNavigation.EnterMoveNextColumn = True
        gvProduktDetail.OptionsView.ColumnAutoWidth = False
        gvProduktDetail.OptionsView.ShowGroupPanel = False
        ' 
        ' gcControlsKopf
        ' 
        gcControlsKopf.Controls.Add(uchOperator)
        gcControlsKopf.Controls.Add(ucdStatusDatum)
        gcControlsKopf.Controls.Add(uchStatus)
        gcControlsKopf.Controls.Add(ucrBemerkung)
        gcControlsKopf.Controls.Add(uchNationenEintrit)
        gcControlsKopf.Controls.Add(uchNationenAktiv)
        gcControlsKopf.Controls.Add(uchAktivitat)
        gcControlsKopf.Controls.Add(uchAclOrg)
        gcControlsKopf.Controls.Add(ucdDatumBis)
        gcControlsKopf.Controls.Add(ucdDatumVon)
        gcControlsKopf.Controls.Add(uctName)
        gcControlsKopf.Controls.Add(uctUUID)
        gcControlsKopf.Controls.Add(uctVerifikationsnummer)
        gcControlsKopf.Controls.Add(uctReferenznummer)
        gcControlsKopf.Dock = DockStyle.Top
        gcControlsKopf.Location = New Point(5, 5)
        gcControlsKopf.Name = "gcControlsKopf"
        gcControlsKopf.ShowCaption = False
        gcControlsKopf.Size = New Size(730, 240)
        gcControlsKopf.TabIndex = 0
        gcControlsKopf.Text = "GroupControl1"
        ' 
        ' uchOperator
        ' 
        uchOperator.Location = New Point(355, 50)
        uchOperator.Margin = New Padding(0)
        uchOperator.Name = "uchOperator"
        uchOperator.Size = New Size(340, 20)
        uchOperator.TabIndex = 7
        uchOperator.ValueCaption = "Rolle$"
        uchOperator.ValueRequired = True
        ' 
        ' ucdStatusDatum
        ' 
        ucdStatusDatum.Location = New Point(355, 130)
        ucdStatusDatum.Name = "ucdStatusDatum"
        ucdStatusDatum.Size = New Size(340, 20)
        ucdStatusDatum.TabIndex = 13
        ucdStatusDatum.TabStop = False
        ucdStatusDatum.ValueCaption = "Status datum$"
        ucdStatusDatum.ValueLock = True
        ' 
        ' uchStatus
        ' 
        uchStatus.Location = New Point(10, 130)
        uchStatus.Margin = New Padding(0)
        uchStatus.Name = "uchStatus"
        uchStatus.Size = New Size(340, 20)
        uchStatus.TabIndex = 12
        uchStatus.TabStop = False
        uchStatus.ValueCaption = "Status$"
        uchStatus.ValueLock = True
        ' 
        ' ucrBemerkung
        ' 
        ucrBemerkung.Location = New Point(10, 155)
        ucrBemerkung.Margin = New Padding(0)
        ucrBemerkung.Name = "ucrBemerkung"
        ucrBemerkung.Size = New Size(685, 75)
        ucrBemerkung.TabIndex = 11
        ucrBemerkung.ValueCaption = "Bemerkung$"
        ' 
        ' uchNationenEintrit
        ' 
        uchNationenEintrit.Location = New Point(355, 110)
        uchNationenEintrit.Margin = New Padding(0)
        uchNationenEintrit.Name = "uchNationenEintrit"
        uchNationenEintrit.Size = New Size(340, 20)
        uchNationenEintrit.TabIndex = 10
        uchNationenEintrit.ValueCaption = "Nationen Eintritt$"
        ' 
        ' uchNationenAktiv
        ' 
        uchNationenAktiv.Location = New Point(355, 90)
        uchNationenAktiv.Margin = New Padding(0)
        uchNationenAktiv.Name = "uchNationenAktiv"
        uchNationenAktiv.Size = New Size(340, 20)
        uchNationenAktiv.TabIndex = 9
        uchNationenAktiv.ValueCaption = "Nationen Aktivität$"
        ' 
        ' uchAktivitat
        ' 
        uchAktivitat.Location = New Point(355, 70)
        uchAktivitat.Margin = New Padding(0)
        uchAktivitat.Name = "uchAktivitat"
        uchAktivitat.Size = New Size(340, 20)
        uchAktivitat.TabIndex = 8
        uchAktivitat.ValueCaption = "Aktivität$"
        ' 
        ' uchAclOrg
        ' 
        uchAclOrg.Location = New Point(10, 90)
        uchAclOrg.Margin = New Padding(0)
        uchAclOrg.Name = "uchAclOrg"
        uchAclOrg.Size = New Size(340, 20)
        uchAclOrg.TabIndex = 4
        uchAclOrg.ValueCaption = "AclOrg$"
        ' 
        ' ucdDatumBis
        ' 
        ucdDatumBis.Location = New Point(355, 30)
        ucdDatumBis.Name = "ucdDatumBis"
        ucdDatumBis.Size = New Size(340, 20)
        ucdDatumBis.TabIndex = 6
        ucdDatumBis.ValueCaption = "Gültig bis$"
        ' 
        ' ucdDatumVon
        ' 
        ucdDatumVon.Location = New Point(355, 10)
        ucdDatumVon.Name = "ucdDatumVon"
        ucdDatumVon.Size = New Size(340, 20)
        ucdDatumVon.TabIndex = 5
        ucdDatumVon.ValueCaption = "Gültig von$"
        ' 
        ' uctName
        ' 
        uctName.Location = New Point(10, 70)
        uctName.Margin = New Padding(0)
        uctName.Name = "uctName"
        uctName.Size = New Size(340, 20)
        uctName.TabIndex = 3
        uctName.ValueCaption = "Int. Referenznummer$"
        uctName.ValueMaxLenght = 0
        uctName.ValueSizeLong = True
        ' 
        ' uctUUID
        ' 
        uctUUID.Location = New Point(10, 50)
        uctUUID.Margin = New Padding(0)
        uctUUID.Name = "uctUUID"
        uctUUID.Size = New Size(340, 20)
        uctUUID.TabIndex = 2
        uctUUID.TabStop = False
        uctUUID.ValueCaption = "UUID$"
        uctUUID.ValueLock = True
        uctUUID.ValueMaxLenght = 0
        uctUUID.ValueSizeLong = True
        ' 
        ' uctVerifikationsnummer
        ' 
        uctVerifikationsnummer.Location = New Point(10, 30)
        uctVerifikationsnummer.Margin = New Padding(0)
        uctVerifikationsnummer.Name = "uctVerifikationsnummer"
        uctVerifikationsnummer.Size = New Size(340, 20)
        uctVerifikationsnummer.TabIndex = 1
        uctVerifikationsnummer.ValueCaption = "Verifikationsnummer$"
        uctVerifikationsnummer.ValueMaxLenght = 0
        uctVerifikationsnummer.ValueSizeLong = True
        ' 
        ' uctReferenznummer
        ' 
        uctReferenznummer.Location = New Point(10, 10)
        uctReferenznummer.Margin = New Padding(0)
        uctReferenznummer.Name = "uctReferenznummer"
        uctReferenznummer.Size = New Size(340, 20)
        uctReferenznummer.TabIndex = 0
        uctReferenznummer.ValueCaption = "Referenznummer$"
        uctReferenznummer.ValueMaxLenght = 0
        uctReferenznummer.ValueSizeLong = True
        ' 
        ' gcControlsProdukte
        ' 
        gcControlsProdukte.Controls.Add(sccProdukt)
        gcControlsProdukte.Dock = DockStyle.Fill
        gcControlsProdukte.Location = New Point(5, 250)
        gcControlsProdukte.Name = "gcControlsProdukte"
        gcControlsProdukte.Size = New Size(730, 290)
        gcControlsProdukte.TabIndex = 2
        gcControlsProdukte.Text = "Produkt$"
        ' 
        ' pnlMedzera
        ' 
        pnlMedzera.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        pnlMedzera.Dock = DockStyle.Top
        pnlMedzera.Location = New Point(5, 245)
        pnlMedzera.Name = "pnlMedzera"
        pnlMedzera.Size = New Size(730, 5)
        pnlMedzera.TabIndex = 1
        ' 
        ' ucEUDR
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(gcControlsProdukte)
        Controls.Add(pnlMedzera)
        Controls.Add(gcControlsKopf)
        Name = "ucEUDR"
        Padding = New Padding(5)
        Size = New Size(740, 545)
        CType(gcProdukt, ComponentModel.ISupportInitialize).EndInit()
        CType(gvProdukt, ComponentModel.ISupportInitialize).EndInit()
        CType(sccProdukt.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccProdukt.Panel1.ResumeLayout(False)
        CType(sccProdukt.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccProdukt.Panel2.ResumeLayout(False)
        CType(sccProdukt, ComponentModel.ISupportInitialize).EndInit()
        sccProdukt.ResumeLayout(False)
        CType(xtcProduktDetail, ComponentModel.ISupportInitialize).EndInit()
        xtcProduktDetail.ResumeLayout(False)
        xtpProducent.ResumeLayout(False)
        CType(gcProduktProducent, ComponentModel.ISupportInitialize).EndInit()
        CType(gvProduktProducent, ComponentModel.ISupportInitialize).EndInit()
        xtpDetail.ResumeLayout(False)
        CType(gcProduktDetail, ComponentModel.ISupportInitialize).EndInit()
        CType(gvProduktDetail, ComponentModel.ISupportInitialize).EndInit()
        CType(gcControlsKopf, ComponentModel.ISupportInitialize).EndInit()
        gcControlsKopf.ResumeLayout(False)
        CType(gcControlsProdukte, ComponentModel.ISupportInitialize).EndInit()
        gcControlsProdukte.ResumeLayout(False)
        CType(pnlMedzera, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents gcControlsKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdDatumBis As ObraBex.ucDate
    Friend WithEvents ucdDatumVon As ObraBex.ucDate
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents uctUUID As ObraBex.ucText
    Friend WithEvents uctVerifikationsnummer As ObraBex.ucText
    Friend WithEvents uctReferenznummer As ObraBex.ucText
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents uchNationenEintrit As ObraBex.ucHelp
    Friend WithEvents uchNationenAktiv As ObraBex.ucHelp
    Friend WithEvents uchAktivitat As ObraBex.ucHelp
    Friend WithEvents uchAclOrg As ObraBex.ucHelp
    Friend WithEvents gcProdukt As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvProduktProducent As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvProdukt As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvProduktDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucdStatusDatum As ObraBex.ucDate
    Friend WithEvents uchStatus As ObraBex.ucHelp
    Friend WithEvents uchOperator As ObraBex.ucHelp
    Friend WithEvents gcControlsProdukte As DevExpress.XtraEditors.GroupControl
    Friend WithEvents pnlMedzera As DevExpress.XtraEditors.PanelControl
    Friend WithEvents sccProdukt As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents xtcProduktDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpProducent As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcProduktProducent As DevExpress.XtraGrid.GridControl
    Friend WithEvents gcProduktDetail As DevExpress.XtraGrid.GridControl
End Class
