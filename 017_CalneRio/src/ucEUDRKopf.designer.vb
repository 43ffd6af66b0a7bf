<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEUDRKopf
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gcControlsKopf = New DevExpress.XtraEditors.GroupControl()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.uchNationenEintrit = New ObraBex.ucHelp()
        Me.uchNationenAktiv = New ObraBex.ucHelp()
        Me.uchAktivitat = New ObraBex.ucHelp()
        Me.uchAclOrg = New ObraBex.ucHelp()
        Me.ucdDatumBis = New ObraBex.ucDate()
        Me.ucdDatumVon = New ObraBex.ucDate()
        Me.uctName = New ObraBex.ucText()
        Me.uctUUID = New ObraBex.ucText()
        Me.uctVerifikationsnummer = New ObraBex.ucText()
        Me.uctReferenznummer = New ObraBex.ucText()
        Me.xtcEUDR = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpProdukt = New DevExpress.XtraTab.XtraTabPage()
        Me.sccProdukte = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcProdukt = New DevExpress.XtraGrid.GridControl()
        Me.gvProdukt = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcProduktProducent = New DevExpress.XtraGrid.GridControl()
        Me.gvProduktProducent = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpEUDRRef = New DevExpress.XtraTab.XtraTabPage()
        CType(Me.gcControlsKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsKopf.SuspendLayout()
        CType(Me.xtcEUDR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcEUDR.SuspendLayout()
        Me.xtpProdukt.SuspendLayout()
        CType(Me.sccProdukte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccProdukte.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccProdukte.Panel1.SuspendLayout()
        CType(Me.sccProdukte.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccProdukte.Panel2.SuspendLayout()
        Me.sccProdukte.SuspendLayout()
        CType(Me.gcProdukt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvProdukt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcProduktProducent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvProduktProducent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcControlsKopf
        '
        Me.gcControlsKopf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControlsKopf.Controls.Add(Me.ucrBemerkung)
        Me.gcControlsKopf.Controls.Add(Me.uchNationenEintrit)
        Me.gcControlsKopf.Controls.Add(Me.uchNationenAktiv)
        Me.gcControlsKopf.Controls.Add(Me.uchAktivitat)
        Me.gcControlsKopf.Controls.Add(Me.uchAclOrg)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumBis)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumVon)
        Me.gcControlsKopf.Controls.Add(Me.uctName)
        Me.gcControlsKopf.Controls.Add(Me.uctUUID)
        Me.gcControlsKopf.Controls.Add(Me.uctVerifikationsnummer)
        Me.gcControlsKopf.Controls.Add(Me.uctReferenznummer)
        Me.gcControlsKopf.Location = New System.Drawing.Point(5, 5)
        Me.gcControlsKopf.Name = "gcControlsKopf"
        Me.gcControlsKopf.ShowCaption = False
        Me.gcControlsKopf.Size = New System.Drawing.Size(725, 195)
        Me.gcControlsKopf.TabIndex = 0
        Me.gcControlsKopf.Text = "GroupControl1"
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(10, 115)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(685, 75)
        Me.ucrBemerkung.TabIndex = 10
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        '
        'uchNationenEintrit
        '
        Me.uchNationenEintrit.Location = New System.Drawing.Point(355, 90)
        Me.uchNationenEintrit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNationenEintrit.Name = "uchNationenEintrit"
        Me.uchNationenEintrit.Size = New System.Drawing.Size(340, 20)
        Me.uchNationenEintrit.TabIndex = 9
        Me.uchNationenEintrit.ValueCaption = "Nationen Eintritt$"
        '
        'uchNationenAktiv
        '
        Me.uchNationenAktiv.Location = New System.Drawing.Point(355, 70)
        Me.uchNationenAktiv.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNationenAktiv.Name = "uchNationenAktiv"
        Me.uchNationenAktiv.Size = New System.Drawing.Size(340, 20)
        Me.uchNationenAktiv.TabIndex = 8
        Me.uchNationenAktiv.ValueCaption = "Nationen Aktivität$"
        '
        'uchAktivitat
        '
        Me.uchAktivitat.Location = New System.Drawing.Point(355, 50)
        Me.uchAktivitat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAktivitat.Name = "uchAktivitat"
        Me.uchAktivitat.Size = New System.Drawing.Size(340, 20)
        Me.uchAktivitat.TabIndex = 7
        Me.uchAktivitat.ValueCaption = "Aktivität$"
        '
        'uchAclOrg
        '
        Me.uchAclOrg.Location = New System.Drawing.Point(10, 90)
        Me.uchAclOrg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAclOrg.Name = "uchAclOrg"
        Me.uchAclOrg.Size = New System.Drawing.Size(340, 20)
        Me.uchAclOrg.TabIndex = 4
        Me.uchAclOrg.ValueCaption = "AclOrg$"
        '
        'ucdDatumBis
        '
        Me.ucdDatumBis.Location = New System.Drawing.Point(355, 30)
        Me.ucdDatumBis.Name = "ucdDatumBis"
        Me.ucdDatumBis.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatumBis.TabIndex = 6
        Me.ucdDatumBis.Value = ""
        Me.ucdDatumBis.ValueCaption = "Gültig bis$"
        '
        'ucdDatumVon
        '
        Me.ucdDatumVon.Location = New System.Drawing.Point(355, 10)
        Me.ucdDatumVon.Name = "ucdDatumVon"
        Me.ucdDatumVon.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatumVon.TabIndex = 5
        Me.ucdDatumVon.Value = ""
        Me.ucdDatumVon.ValueCaption = "Gültig von$"
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(10, 70)
        Me.uctName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctName.Name = "uctName"
        Me.uctName.Size = New System.Drawing.Size(340, 20)
        Me.uctName.TabIndex = 3
        Me.uctName.ValueCaption = "Int. Referenznummer$"
        Me.uctName.ValueMaxLenght = 0
        Me.uctName.ValueSizeLong = True
        '
        'uctUUID
        '
        Me.uctUUID.Location = New System.Drawing.Point(10, 50)
        Me.uctUUID.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUUID.Name = "uctUUID"
        Me.uctUUID.Size = New System.Drawing.Size(340, 20)
        Me.uctUUID.TabIndex = 2
        Me.uctUUID.ValueCaption = "UUID$"
        Me.uctUUID.ValueMaxLenght = 0
        Me.uctUUID.ValueSizeLong = True
        '
        'uctVerifikationsnummer
        '
        Me.uctVerifikationsnummer.Location = New System.Drawing.Point(10, 30)
        Me.uctVerifikationsnummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctVerifikationsnummer.Name = "uctVerifikationsnummer"
        Me.uctVerifikationsnummer.Size = New System.Drawing.Size(340, 20)
        Me.uctVerifikationsnummer.TabIndex = 1
        Me.uctVerifikationsnummer.ValueCaption = "Verifikationsnummer$"
        Me.uctVerifikationsnummer.ValueMaxLenght = 0
        Me.uctVerifikationsnummer.ValueSizeLong = True
        '
        'uctReferenznummer
        '
        Me.uctReferenznummer.Location = New System.Drawing.Point(10, 10)
        Me.uctReferenznummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctReferenznummer.Name = "uctReferenznummer"
        Me.uctReferenznummer.Size = New System.Drawing.Size(340, 20)
        Me.uctReferenznummer.TabIndex = 0
        Me.uctReferenznummer.ValueCaption = "Referenznummer$"
        Me.uctReferenznummer.ValueMaxLenght = 0
        Me.uctReferenznummer.ValueSizeLong = True
        '
        'xtcEUDR
        '
        Me.xtcEUDR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xtcEUDR.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcEUDR.Location = New System.Drawing.Point(5, 210)
        Me.xtcEUDR.Name = "xtcEUDR"
        Me.xtcEUDR.SelectedTabPage = Me.xtpProdukt
        Me.xtcEUDR.Size = New System.Drawing.Size(725, 325)
        Me.xtcEUDR.TabIndex = 1
        Me.xtcEUDR.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpProdukt, Me.xtpEUDRRef})
        '
        'xtpProdukt
        '
        Me.xtpProdukt.Controls.Add(Me.sccProdukte)
        Me.xtpProdukt.Name = "xtpProdukt"
        Me.xtpProdukt.Size = New System.Drawing.Size(723, 296)
        Me.xtpProdukt.Text = "Produkte$"
        '
        'sccProdukte
        '
        Me.sccProdukte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccProdukte.Horizontal = False
        Me.sccProdukte.Location = New System.Drawing.Point(0, 0)
        Me.sccProdukte.Name = "sccProdukte"
        '
        'sccProdukte.Panel1
        '
        Me.sccProdukte.Panel1.Controls.Add(Me.gcProdukt)
        Me.sccProdukte.Panel1.MinSize = 100
        Me.sccProdukte.Panel1.Text = "Panel1"
        '
        'sccProdukte.Panel2
        '
        Me.sccProdukte.Panel2.Controls.Add(Me.gcProduktProducent)
        Me.sccProdukte.Panel2.MinSize = 100
        Me.sccProdukte.Panel2.Text = "Panel2"
        Me.sccProdukte.Size = New System.Drawing.Size(723, 296)
        Me.sccProdukte.SplitterPosition = 151
        Me.sccProdukte.TabIndex = 0
        '
        'gcProdukt
        '
        Me.gcProdukt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcProdukt.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcProdukt.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcProdukt.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcProdukt.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcProdukt.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcProdukt.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcProdukt.Location = New System.Drawing.Point(5, 5)
        Me.gcProdukt.MainView = Me.gvProdukt
        Me.gcProdukt.Name = "gcProdukt"
        Me.gcProdukt.Size = New System.Drawing.Size(713, 139)
        Me.gcProdukt.TabIndex = 44
        Me.gcProdukt.UseEmbeddedNavigator = True
        Me.gcProdukt.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvProdukt})
        '
        'gvProdukt
        '
        Me.gvProdukt.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvProdukt.GridControl = Me.gcProdukt
        Me.gvProdukt.Name = "gvProdukt"
        Me.gvProdukt.OptionsBehavior.Editable = False
        Me.gvProdukt.OptionsCustomization.AllowGroup = False
        Me.gvProdukt.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvProdukt.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvProdukt.OptionsMenu.ShowFooterItem = True
        Me.gvProdukt.OptionsNavigation.AutoFocusNewRow = True
        Me.gvProdukt.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvProdukt.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvProdukt.OptionsView.ColumnAutoWidth = False
        Me.gvProdukt.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvProdukt.OptionsView.ShowGroupPanel = False
        '
        'gcProduktProducent
        '
        Me.gcProduktProducent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcProduktProducent.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcProduktProducent.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcProduktProducent.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcProduktProducent.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcProduktProducent.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcProduktProducent.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcProduktProducent.Location = New System.Drawing.Point(5, 8)
        Me.gcProduktProducent.MainView = Me.gvProduktProducent
        Me.gcProduktProducent.Name = "gcProduktProducent"
        Me.gcProduktProducent.Size = New System.Drawing.Size(713, 121)
        Me.gcProduktProducent.TabIndex = 45
        Me.gcProduktProducent.UseEmbeddedNavigator = True
        Me.gcProduktProducent.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvProduktProducent})
        '
        'gvProduktProducent
        '
        Me.gvProduktProducent.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvProduktProducent.GridControl = Me.gcProduktProducent
        Me.gvProduktProducent.Name = "gvProduktProducent"
        Me.gvProduktProducent.OptionsBehavior.Editable = False
        Me.gvProduktProducent.OptionsCustomization.AllowGroup = False
        Me.gvProduktProducent.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvProduktProducent.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvProduktProducent.OptionsMenu.ShowFooterItem = True
        Me.gvProduktProducent.OptionsNavigation.AutoFocusNewRow = True
        Me.gvProduktProducent.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvProduktProducent.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvProduktProducent.OptionsView.ColumnAutoWidth = False
        Me.gvProduktProducent.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        '
        'xtpEUDRRef
        '
        Me.xtpEUDRRef.Name = "xtpEUDRRef"
        Me.xtpEUDRRef.Size = New System.Drawing.Size(723, 296)
        Me.xtpEUDRRef.Text = "Referenziert Sorgfaltserklärungen$"
        '
        'ucEUDRKopf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xtcEUDR)
        Me.Controls.Add(Me.gcControlsKopf)
        Me.Name = "ucEUDRKopf"
        Me.Size = New System.Drawing.Size(740, 545)
        CType(Me.gcControlsKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsKopf.ResumeLayout(False)
        CType(Me.xtcEUDR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcEUDR.ResumeLayout(False)
        Me.xtpProdukt.ResumeLayout(False)
        CType(Me.sccProdukte.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccProdukte.Panel1.ResumeLayout(False)
        CType(Me.sccProdukte.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccProdukte.Panel2.ResumeLayout(False)
        CType(Me.sccProdukte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccProdukte.ResumeLayout(False)
        CType(Me.gcProdukt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvProdukt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcProduktProducent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvProduktProducent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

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
    Friend WithEvents xtcEUDR As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpProdukt As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpEUDRRef As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents sccProdukte As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcProdukt As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvProdukt As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcProduktProducent As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvProduktProducent As DevExpress.XtraGrid.Views.Grid.GridView
End Class
