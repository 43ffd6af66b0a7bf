<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_Arbeitsauftrag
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
        Me.gcArbeitsAuftrag = New DevExpress.XtraEditors.GroupControl()
        Me.xtcAuftrag = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpArbeitsauftrag = New DevExpress.XtraTab.XtraTabPage()
        Me.xscArbeits = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.gcMainArbeits = New DevExpress.XtraEditors.GroupControl()
        Me.scGridArbeit = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ucGridVerfahren = New ObneZo.ucOBRINO_GridVerfahren()
        Me.ucGridWerkzeug = New ObneZo.ucOBRINO_GridWerkzeug()
        Me.gcControlsKopf = New DevExpress.XtraEditors.GroupControl()
        Me.uchDienstleistungsart = New ObraBex.ucHelp()
        Me.ucnAufwandSoll = New ObraBex.ucNumber()
        Me.ucnFlacheSoll = New ObraBex.ucNumber()
        Me.ucnMasseSoll = New ObraBex.ucNumber()
        Me.uchAdrAuftragnehmer = New ObraBex.ucHelp()
        Me.ucdDatumGesperrt = New ObraBex.ucDate()
        Me.uctGesperrtName = New ObraBex.ucText()
        Me.uctFreigabeName = New ObraBex.ucText()
        Me.ucdDatumFreigabe = New ObraBex.ucDate()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.uctForderungNr = New ObraBex.ucText()
        Me.uccForderung = New ObraBex.ucCheckbox()
        Me.ucdDatumEnd = New ObraBex.ucDate()
        Me.ucdDatumBegin = New ObraBex.ucDate()
        Me.uchAdrEinsatzleiter = New ObraBex.ucHelp()
        Me.uchAdrAnspp = New ObraBex.ucHelp()
        Me.uchAdrKoordinator = New ObraBex.ucHelp()
        Me.ucdDatum = New ObraBex.ucDate()
        Me.uctAuftragName = New ObraBex.ucText()
        Me.gcControlsKopfFrei = New DevExpress.XtraEditors.GroupControl()
        Me.uccFreiBit3 = New ObraBex.ucCheckbox()
        Me.uccFreiBit2 = New ObraBex.ucCheckbox()
        Me.uccFreiBit1 = New ObraBex.ucCheckbox()
        Me.ucnFreiNum3 = New ObraBex.ucNumber()
        Me.ucnFreiNum2 = New ObraBex.ucNumber()
        Me.ucnFreiNum1 = New ObraBex.ucNumber()
        Me.uctFreiText3 = New ObraBex.ucText()
        Me.uctFreiText2 = New ObraBex.ucText()
        Me.uctFreiText1 = New ObraBex.ucText()
        Me.ucdFreiDatum3 = New ObraBex.ucDate()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        Me.xtpUmsetzung = New DevExpress.XtraTab.XtraTabPage()
        Me.xscUmsetzung = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.gcMainUmsetzung = New DevExpress.XtraEditors.GroupControl()
        Me.sccGridUmsetzung = New DevExpress.XtraEditors.SplitContainerControl()
        Me.sccGridUmsetzung2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ucGridGefahrdung = New ObneZo.ucOBRINO_GridGefahrdung()
        Me.ucGridSchutzobjekt = New ObneZo.ucOBRINO_GridSchutzobjekt()
        Me.gcControlsUmsetzung = New DevExpress.XtraEditors.GroupControl()
        Me.ucrRettungskette = New ObraBex.ucRTF()
        Me.ucrRettungspunkte = New ObraBex.ucRTF()
        Me.ucrSonstiges = New ObraBex.ucRTF()
        Me.ucrVerkehrssicherung = New ObraBex.ucRTF()
        Me.ucrDurchfuehrungshinweis = New ObraBex.ucRTF()
        Me.ucrAusfuehrung = New ObraBex.ucRTF()
        Me.xtpFlache = New DevExpress.XtraTab.XtraTabPage()
        Me.ucFlache = New ObneZo.ucOBRINO_Flache()
        Me.xtpDokumente = New DevExpress.XtraTab.XtraTabPage()
        Me.ucDokumente = New ObneZo.ucOBRINO_Dokumente()
        Me.gcAuftrag = New DevExpress.XtraGrid.GridControl()
        Me.gvAuftrag = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ucGridRettungspunkte = New ObneZo.ucOBRINO_GridRettungspunkte()
        CType(Me.gcArbeitsAuftrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcArbeitsAuftrag.SuspendLayout()
        CType(Me.xtcAuftrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcAuftrag.SuspendLayout()
        Me.xtpArbeitsauftrag.SuspendLayout()
        Me.xscArbeits.SuspendLayout()
        CType(Me.gcMainArbeits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMainArbeits.SuspendLayout()
        CType(Me.scGridArbeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scGridArbeit.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scGridArbeit.Panel1.SuspendLayout()
        CType(Me.scGridArbeit.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scGridArbeit.Panel2.SuspendLayout()
        Me.scGridArbeit.SuspendLayout()
        CType(Me.gcControlsKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsKopf.SuspendLayout()
        CType(Me.gcControlsKopfFrei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsKopfFrei.SuspendLayout()
        Me.xtpUmsetzung.SuspendLayout()
        Me.xscUmsetzung.SuspendLayout()
        CType(Me.gcMainUmsetzung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMainUmsetzung.SuspendLayout()
        CType(Me.sccGridUmsetzung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccGridUmsetzung.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccGridUmsetzung.Panel1.SuspendLayout()
        CType(Me.sccGridUmsetzung.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccGridUmsetzung.Panel2.SuspendLayout()
        Me.sccGridUmsetzung.SuspendLayout()
        CType(Me.sccGridUmsetzung2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccGridUmsetzung2.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccGridUmsetzung2.Panel1.SuspendLayout()
        CType(Me.sccGridUmsetzung2.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccGridUmsetzung2.Panel2.SuspendLayout()
        Me.sccGridUmsetzung2.SuspendLayout()
        CType(Me.gcControlsUmsetzung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControlsUmsetzung.SuspendLayout()
        Me.xtpFlache.SuspendLayout()
        Me.xtpDokumente.SuspendLayout()
        CType(Me.gcAuftrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAuftrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcArbeitsAuftrag
        '
        Me.gcArbeitsAuftrag.Controls.Add(Me.xtcAuftrag)
        Me.gcArbeitsAuftrag.Controls.Add(Me.gcAuftrag)
        Me.gcArbeitsAuftrag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArbeitsAuftrag.Location = New System.Drawing.Point(0, 0)
        Me.gcArbeitsAuftrag.Name = "gcArbeitsAuftrag"
        Me.gcArbeitsAuftrag.ShowCaption = False
        Me.gcArbeitsAuftrag.Size = New System.Drawing.Size(915, 700)
        Me.gcArbeitsAuftrag.TabIndex = 0
        Me.gcArbeitsAuftrag.Text = "GroupControl1"
        '
        'xtcAuftrag
        '
        Me.xtcAuftrag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xtcAuftrag.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[False]
        Me.xtcAuftrag.Location = New System.Drawing.Point(5, 175)
        Me.xtcAuftrag.Name = "xtcAuftrag"
        Me.xtcAuftrag.SelectedTabPage = Me.xtpArbeitsauftrag
        Me.xtcAuftrag.Size = New System.Drawing.Size(905, 520)
        Me.xtcAuftrag.TabIndex = 5
        Me.xtcAuftrag.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpArbeitsauftrag, Me.xtpUmsetzung, Me.xtpFlache, Me.xtpDokumente})
        '
        'xtpArbeitsauftrag
        '
        Me.xtpArbeitsauftrag.Controls.Add(Me.xscArbeits)
        Me.xtpArbeitsauftrag.Name = "xtpArbeitsauftrag"
        Me.xtpArbeitsauftrag.Size = New System.Drawing.Size(903, 491)
        Me.xtpArbeitsauftrag.Text = "Arbeitsauftrag$"
        '
        'xscArbeits
        '
        Me.xscArbeits.Controls.Add(Me.gcMainArbeits)
        Me.xscArbeits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xscArbeits.Location = New System.Drawing.Point(0, 0)
        Me.xscArbeits.Name = "xscArbeits"
        Me.xscArbeits.Size = New System.Drawing.Size(903, 491)
        Me.xscArbeits.TabIndex = 6
        '
        'gcMainArbeits
        '
        Me.gcMainArbeits.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcMainArbeits.Controls.Add(Me.scGridArbeit)
        Me.gcMainArbeits.Controls.Add(Me.gcControlsKopf)
        Me.gcMainArbeits.Controls.Add(Me.gcControlsKopfFrei)
        Me.gcMainArbeits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMainArbeits.Location = New System.Drawing.Point(0, 0)
        Me.gcMainArbeits.Name = "gcMainArbeits"
        Me.gcMainArbeits.ShowCaption = False
        Me.gcMainArbeits.Size = New System.Drawing.Size(903, 491)
        Me.gcMainArbeits.TabIndex = 5
        Me.gcMainArbeits.Text = "GroupControl1"
        '
        'scGridArbeit
        '
        Me.scGridArbeit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.scGridArbeit.IsSplitterFixed = True
        Me.scGridArbeit.Location = New System.Drawing.Point(3, 323)
        Me.scGridArbeit.Name = "scGridArbeit"
        '
        'scGridArbeit.Panel1
        '
        Me.scGridArbeit.Panel1.Controls.Add(Me.ucGridVerfahren)
        Me.scGridArbeit.Panel1.Text = "Panel1"
        '
        'scGridArbeit.Panel2
        '
        Me.scGridArbeit.Panel2.Controls.Add(Me.ucGridWerkzeug)
        Me.scGridArbeit.Panel2.Text = "Panel2"
        Me.scGridArbeit.Size = New System.Drawing.Size(897, 165)
        Me.scGridArbeit.SplitterPosition = 444
        Me.scGridArbeit.TabIndex = 3
        '
        'ucGridVerfahren
        '
        Me.ucGridVerfahren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridVerfahren.Id_Kopf = 0
        Me.ucGridVerfahren.Location = New System.Drawing.Point(0, 0)
        Me.ucGridVerfahren.Name = "ucGridVerfahren"
        Me.ucGridVerfahren.Size = New System.Drawing.Size(444, 165)
        Me.ucGridVerfahren.TabIndex = 3
        '
        'ucGridWerkzeug
        '
        Me.ucGridWerkzeug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridWerkzeug.Id_Kopf = 0
        Me.ucGridWerkzeug.Location = New System.Drawing.Point(0, 0)
        Me.ucGridWerkzeug.Name = "ucGridWerkzeug"
        Me.ucGridWerkzeug.Size = New System.Drawing.Size(443, 165)
        Me.ucGridWerkzeug.TabIndex = 4
        '
        'gcControlsKopf
        '
        Me.gcControlsKopf.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcControlsKopf.Controls.Add(Me.uchDienstleistungsart)
        Me.gcControlsKopf.Controls.Add(Me.ucnAufwandSoll)
        Me.gcControlsKopf.Controls.Add(Me.ucnFlacheSoll)
        Me.gcControlsKopf.Controls.Add(Me.ucnMasseSoll)
        Me.gcControlsKopf.Controls.Add(Me.uchAdrAuftragnehmer)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumGesperrt)
        Me.gcControlsKopf.Controls.Add(Me.uctGesperrtName)
        Me.gcControlsKopf.Controls.Add(Me.uctFreigabeName)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumFreigabe)
        Me.gcControlsKopf.Controls.Add(Me.ucrBemerkung)
        Me.gcControlsKopf.Controls.Add(Me.uctForderungNr)
        Me.gcControlsKopf.Controls.Add(Me.uccForderung)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumEnd)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatumBegin)
        Me.gcControlsKopf.Controls.Add(Me.uchAdrEinsatzleiter)
        Me.gcControlsKopf.Controls.Add(Me.uchAdrAnspp)
        Me.gcControlsKopf.Controls.Add(Me.uchAdrKoordinator)
        Me.gcControlsKopf.Controls.Add(Me.ucdDatum)
        Me.gcControlsKopf.Controls.Add(Me.uctAuftragName)
        Me.gcControlsKopf.Location = New System.Drawing.Point(3, 3)
        Me.gcControlsKopf.Name = "gcControlsKopf"
        Me.gcControlsKopf.ShowCaption = False
        Me.gcControlsKopf.Size = New System.Drawing.Size(897, 235)
        Me.gcControlsKopf.TabIndex = 1
        Me.gcControlsKopf.Text = "GroupControl1"
        '
        'uchDienstleistungsart
        '
        Me.uchDienstleistungsart.Location = New System.Drawing.Point(10, 70)
        Me.uchDienstleistungsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchDienstleistungsart.Name = "uchDienstleistungsart"
        Me.uchDienstleistungsart.Size = New System.Drawing.Size(340, 20)
        Me.uchDienstleistungsart.TabIndex = 3
        Me.uchDienstleistungsart.ValueCaption = "Dienstleistungsart$"
        '
        'ucnAufwandSoll
        '
        Me.ucnAufwandSoll.Location = New System.Drawing.Point(360, 50)
        Me.ucnAufwandSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnAufwandSoll.Name = "ucnAufwandSoll"
        Me.ucnAufwandSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnAufwandSoll.TabIndex = 11
        Me.ucnAufwandSoll.TabStop = False
        Me.ucnAufwandSoll.ValueCaption = "Aufwand Soll$"
        Me.ucnAufwandSoll.ValueDecimal = 2
        Me.ucnAufwandSoll.ValueLock = True
        Me.ucnAufwandSoll.ValueLongVisible = False
        Me.ucnAufwandSoll.ValueSize = 9
        '
        'ucnFlacheSoll
        '
        Me.ucnFlacheSoll.Location = New System.Drawing.Point(360, 30)
        Me.ucnFlacheSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFlacheSoll.Name = "ucnFlacheSoll"
        Me.ucnFlacheSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnFlacheSoll.TabIndex = 10
        Me.ucnFlacheSoll.TabStop = False
        Me.ucnFlacheSoll.ValueCaption = "Fläche Soll$"
        Me.ucnFlacheSoll.ValueDecimal = 4
        Me.ucnFlacheSoll.ValueLock = True
        Me.ucnFlacheSoll.ValueLongVisible = False
        Me.ucnFlacheSoll.ValueSize = 8
        '
        'ucnMasseSoll
        '
        Me.ucnMasseSoll.Location = New System.Drawing.Point(360, 10)
        Me.ucnMasseSoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMasseSoll.Name = "ucnMasseSoll"
        Me.ucnMasseSoll.Size = New System.Drawing.Size(170, 20)
        Me.ucnMasseSoll.TabIndex = 9
        Me.ucnMasseSoll.TabStop = False
        Me.ucnMasseSoll.ValueCaption = "Masse Soll$"
        Me.ucnMasseSoll.ValueDecimal = 2
        Me.ucnMasseSoll.ValueLock = True
        Me.ucnMasseSoll.ValueLongVisible = False
        Me.ucnMasseSoll.ValueSize = 9
        '
        'uchAdrAuftragnehmer
        '
        Me.uchAdrAuftragnehmer.Location = New System.Drawing.Point(10, 50)
        Me.uchAdrAuftragnehmer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrAuftragnehmer.Name = "uchAdrAuftragnehmer"
        Me.uchAdrAuftragnehmer.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrAuftragnehmer.TabIndex = 2
        Me.uchAdrAuftragnehmer.ValueCaption = "Auftragnehmer$"
        '
        'ucdDatumGesperrt
        '
        Me.ucdDatumGesperrt.Location = New System.Drawing.Point(360, 210)
        Me.ucdDatumGesperrt.Name = "ucdDatumGesperrt"
        Me.ucdDatumGesperrt.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumGesperrt.TabIndex = 17
        Me.ucdDatumGesperrt.TabStop = False
        Me.ucdDatumGesperrt.Value = ""
        Me.ucdDatumGesperrt.ValueCaption = "Gesperrtdatum$"
        Me.ucdDatumGesperrt.ValueLock = True
        Me.ucdDatumGesperrt.ValueLongVisible = False
        '
        'uctGesperrtName
        '
        Me.uctGesperrtName.Location = New System.Drawing.Point(540, 210)
        Me.uctGesperrtName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGesperrtName.Name = "uctGesperrtName"
        Me.uctGesperrtName.Size = New System.Drawing.Size(340, 20)
        Me.uctGesperrtName.TabIndex = 18
        Me.uctGesperrtName.TabStop = False
        Me.uctGesperrtName.ValueCaption = "Gesperrt von$"
        Me.uctGesperrtName.ValueLock = True
        Me.uctGesperrtName.ValueMaxLenght = 10
        Me.uctGesperrtName.ValueSizeLong = True
        '
        'uctFreigabeName
        '
        Me.uctFreigabeName.Location = New System.Drawing.Point(540, 190)
        Me.uctFreigabeName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreigabeName.Name = "uctFreigabeName"
        Me.uctFreigabeName.Size = New System.Drawing.Size(340, 20)
        Me.uctFreigabeName.TabIndex = 16
        Me.uctFreigabeName.TabStop = False
        Me.uctFreigabeName.ValueCaption = "Freigegeben von$"
        Me.uctFreigabeName.ValueLock = True
        Me.uctFreigabeName.ValueMaxLenght = 10
        Me.uctFreigabeName.ValueSizeLong = True
        '
        'ucdDatumFreigabe
        '
        Me.ucdDatumFreigabe.Location = New System.Drawing.Point(360, 190)
        Me.ucdDatumFreigabe.Name = "ucdDatumFreigabe"
        Me.ucdDatumFreigabe.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumFreigabe.TabIndex = 15
        Me.ucdDatumFreigabe.TabStop = False
        Me.ucdDatumFreigabe.Value = ""
        Me.ucdDatumFreigabe.ValueCaption = "Freigabedatum$"
        Me.ucdDatumFreigabe.ValueLock = True
        Me.ucdDatumFreigabe.ValueLongVisible = False
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(360, 115)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(515, 70)
        Me.ucrBemerkung.TabIndex = 14
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 500
        '
        'uctForderungNr
        '
        Me.uctForderungNr.Location = New System.Drawing.Point(360, 90)
        Me.uctForderungNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctForderungNr.Name = "uctForderungNr"
        Me.uctForderungNr.Size = New System.Drawing.Size(340, 20)
        Me.uctForderungNr.TabIndex = 13
        Me.uctForderungNr.ValueCaption = "Fördernummer$"
        Me.uctForderungNr.ValueMaxLenght = 50
        Me.uctForderungNr.ValueSizeLong = True
        '
        'uccForderung
        '
        Me.uccForderung.Location = New System.Drawing.Point(360, 70)
        Me.uccForderung.Margin = New System.Windows.Forms.Padding(0)
        Me.uccForderung.Name = "uccForderung"
        Me.uccForderung.Size = New System.Drawing.Size(340, 20)
        Me.uccForderung.TabIndex = 12
        Me.uccForderung.ValueCaption = "Förderung$"
        '
        'ucdDatumEnd
        '
        Me.ucdDatumEnd.Location = New System.Drawing.Point(10, 170)
        Me.ucdDatumEnd.Name = "ucdDatumEnd"
        Me.ucdDatumEnd.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatumEnd.TabIndex = 8
        Me.ucdDatumEnd.Value = ""
        Me.ucdDatumEnd.ValueCaption = "Ende$"
        '
        'ucdDatumBegin
        '
        Me.ucdDatumBegin.Location = New System.Drawing.Point(10, 150)
        Me.ucdDatumBegin.Name = "ucdDatumBegin"
        Me.ucdDatumBegin.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatumBegin.TabIndex = 7
        Me.ucdDatumBegin.Value = ""
        Me.ucdDatumBegin.ValueCaption = "Beginn$"
        '
        'uchAdrEinsatzleiter
        '
        Me.uchAdrEinsatzleiter.Location = New System.Drawing.Point(10, 110)
        Me.uchAdrEinsatzleiter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrEinsatzleiter.Name = "uchAdrEinsatzleiter"
        Me.uchAdrEinsatzleiter.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrEinsatzleiter.TabIndex = 5
        Me.uchAdrEinsatzleiter.ValueCaption = "Einsatzleiter$"
        '
        'uchAdrAnspp
        '
        Me.uchAdrAnspp.Location = New System.Drawing.Point(10, 90)
        Me.uchAdrAnspp.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrAnspp.Name = "uchAdrAnspp"
        Me.uchAdrAnspp.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrAnspp.TabIndex = 4
        Me.uchAdrAnspp.ValueCaption = "Ansprechpartner$"
        '
        'uchAdrKoordinator
        '
        Me.uchAdrKoordinator.Location = New System.Drawing.Point(10, 130)
        Me.uchAdrKoordinator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrKoordinator.Name = "uchAdrKoordinator"
        Me.uchAdrKoordinator.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrKoordinator.TabIndex = 6
        Me.uchAdrKoordinator.ValueCaption = "Koordinator$"
        '
        'ucdDatum
        '
        Me.ucdDatum.Location = New System.Drawing.Point(10, 30)
        Me.ucdDatum.Name = "ucdDatum"
        Me.ucdDatum.Size = New System.Drawing.Size(340, 20)
        Me.ucdDatum.TabIndex = 1
        Me.ucdDatum.TabStop = False
        Me.ucdDatum.Value = ""
        Me.ucdDatum.ValueCaption = "Erstellungsdatum$"
        Me.ucdDatum.ValueLock = True
        '
        'uctAuftragName
        '
        Me.uctAuftragName.Location = New System.Drawing.Point(10, 10)
        Me.uctAuftragName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAuftragName.Name = "uctAuftragName"
        Me.uctAuftragName.Size = New System.Drawing.Size(340, 20)
        Me.uctAuftragName.TabIndex = 0
        Me.uctAuftragName.ValueCaption = "Arb. AuftragsNr.$"
        Me.uctAuftragName.ValueMaxLenght = 20
        Me.uctAuftragName.ValueRequired = True
        Me.uctAuftragName.ValueSizeLong = True
        '
        'gcControlsKopfFrei
        '
        Me.gcControlsKopfFrei.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcControlsKopfFrei.Controls.Add(Me.uccFreiBit3)
        Me.gcControlsKopfFrei.Controls.Add(Me.uccFreiBit2)
        Me.gcControlsKopfFrei.Controls.Add(Me.uccFreiBit1)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucnFreiNum3)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucnFreiNum2)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucnFreiNum1)
        Me.gcControlsKopfFrei.Controls.Add(Me.uctFreiText3)
        Me.gcControlsKopfFrei.Controls.Add(Me.uctFreiText2)
        Me.gcControlsKopfFrei.Controls.Add(Me.uctFreiText1)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucdFreiDatum3)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucdFreiDatum2)
        Me.gcControlsKopfFrei.Controls.Add(Me.ucdFreiDatum1)
        Me.gcControlsKopfFrei.Location = New System.Drawing.Point(3, 243)
        Me.gcControlsKopfFrei.Name = "gcControlsKopfFrei"
        Me.gcControlsKopfFrei.ShowCaption = False
        Me.gcControlsKopfFrei.Size = New System.Drawing.Size(897, 75)
        Me.gcControlsKopfFrei.TabIndex = 2
        Me.gcControlsKopfFrei.Text = "GroupControl1"
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(715, 50)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3.TabIndex = 11
        Me.uccFreiBit3.ValueCaption = "Freibit3$"
        Me.uccFreiBit3.ValueLongVisible = False
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(715, 30)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2.TabIndex = 10
        Me.uccFreiBit2.ValueCaption = "Freibit2$"
        Me.uccFreiBit2.ValueLongVisible = False
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.Location = New System.Drawing.Point(715, 10)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1.TabIndex = 9
        Me.uccFreiBit1.ValueCaption = "Freibit1$"
        Me.uccFreiBit1.ValueLongVisible = False
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(535, 50)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum3.TabIndex = 8
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueLongVisible = False
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(535, 30)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum2.TabIndex = 7
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueLongVisible = False
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(535, 10)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum1.TabIndex = 6
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueLongVisible = False
        Me.ucnFreiNum1.ValueMinus = True
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(10, 50)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 2
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(10, 30)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 1
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(10, 10)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 0
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(355, 50)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum3.TabIndex = 5
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        Me.ucdFreiDatum3.ValueLongVisible = False
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(355, 30)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 4
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(355, 10)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 3
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'xtpUmsetzung
        '
        Me.xtpUmsetzung.Controls.Add(Me.xscUmsetzung)
        Me.xtpUmsetzung.Name = "xtpUmsetzung"
        Me.xtpUmsetzung.Size = New System.Drawing.Size(903, 491)
        Me.xtpUmsetzung.Text = "Umsetzung$"
        '
        'xscUmsetzung
        '
        Me.xscUmsetzung.Controls.Add(Me.gcMainUmsetzung)
        Me.xscUmsetzung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xscUmsetzung.Location = New System.Drawing.Point(0, 0)
        Me.xscUmsetzung.Name = "xscUmsetzung"
        Me.xscUmsetzung.Size = New System.Drawing.Size(903, 491)
        Me.xscUmsetzung.TabIndex = 4
        '
        'gcMainUmsetzung
        '
        Me.gcMainUmsetzung.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcMainUmsetzung.Controls.Add(Me.sccGridUmsetzung)
        Me.gcMainUmsetzung.Controls.Add(Me.gcControlsUmsetzung)
        Me.gcMainUmsetzung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMainUmsetzung.Location = New System.Drawing.Point(0, 0)
        Me.gcMainUmsetzung.Name = "gcMainUmsetzung"
        Me.gcMainUmsetzung.ShowCaption = False
        Me.gcMainUmsetzung.Size = New System.Drawing.Size(903, 491)
        Me.gcMainUmsetzung.TabIndex = 3
        Me.gcMainUmsetzung.Text = "GroupControl1"
        '
        'sccGridUmsetzung
        '
        Me.sccGridUmsetzung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.sccGridUmsetzung.Horizontal = False
        Me.sccGridUmsetzung.IsSplitterFixed = True
        Me.sccGridUmsetzung.Location = New System.Drawing.Point(8, 225)
        Me.sccGridUmsetzung.Name = "sccGridUmsetzung"
        '
        'sccGridUmsetzung.Panel1
        '
        Me.sccGridUmsetzung.Panel1.Controls.Add(Me.sccGridUmsetzung2)
        Me.sccGridUmsetzung.Panel1.Text = "Panel1"
        '
        'sccGridUmsetzung.Panel2
        '
        Me.sccGridUmsetzung.Panel2.Controls.Add(Me.ucGridSchutzobjekt)
        Me.sccGridUmsetzung.Panel2.Text = "Panel2"
        Me.sccGridUmsetzung.Size = New System.Drawing.Size(892, 263)
        Me.sccGridUmsetzung.SplitterPosition = 130
        Me.sccGridUmsetzung.TabIndex = 0
        '
        'sccGridUmsetzung2
        '
        Me.sccGridUmsetzung2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccGridUmsetzung2.IsSplitterFixed = True
        Me.sccGridUmsetzung2.Location = New System.Drawing.Point(0, 0)
        Me.sccGridUmsetzung2.Name = "sccGridUmsetzung2"
        '
        'sccGridUmsetzung2.Panel1
        '
        Me.sccGridUmsetzung2.Panel1.Controls.Add(Me.ucGridGefahrdung)
        Me.sccGridUmsetzung2.Panel1.Text = "Panel1"
        '
        'sccGridUmsetzung2.Panel2
        '
        Me.sccGridUmsetzung2.Panel2.Controls.Add(Me.ucGridRettungspunkte)
        Me.sccGridUmsetzung2.Panel2.Text = "Panel2"
        Me.sccGridUmsetzung2.Size = New System.Drawing.Size(892, 130)
        Me.sccGridUmsetzung2.SplitterPosition = 426
        Me.sccGridUmsetzung2.TabIndex = 2
        '
        'ucGridGefahrdung
        '
        Me.ucGridGefahrdung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridGefahrdung.Id_Kopf = 0
        Me.ucGridGefahrdung.Location = New System.Drawing.Point(0, 0)
        Me.ucGridGefahrdung.Name = "ucGridGefahrdung"
        Me.ucGridGefahrdung.Size = New System.Drawing.Size(426, 130)
        Me.ucGridGefahrdung.TabIndex = 1
        '
        'ucGridSchutzobjekt
        '
        Me.ucGridSchutzobjekt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridSchutzobjekt.Id_Kopf = 0
        Me.ucGridSchutzobjekt.Location = New System.Drawing.Point(0, 0)
        Me.ucGridSchutzobjekt.Name = "ucGridSchutzobjekt"
        Me.ucGridSchutzobjekt.Size = New System.Drawing.Size(892, 123)
        Me.ucGridSchutzobjekt.TabIndex = 2
        '
        'gcControlsUmsetzung
        '
        Me.gcControlsUmsetzung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcControlsUmsetzung.Controls.Add(Me.ucrRettungskette)
        Me.gcControlsUmsetzung.Controls.Add(Me.ucrRettungspunkte)
        Me.gcControlsUmsetzung.Controls.Add(Me.ucrSonstiges)
        Me.gcControlsUmsetzung.Controls.Add(Me.ucrVerkehrssicherung)
        Me.gcControlsUmsetzung.Controls.Add(Me.ucrDurchfuehrungshinweis)
        Me.gcControlsUmsetzung.Controls.Add(Me.ucrAusfuehrung)
        Me.gcControlsUmsetzung.Location = New System.Drawing.Point(3, 3)
        Me.gcControlsUmsetzung.Name = "gcControlsUmsetzung"
        Me.gcControlsUmsetzung.ShowCaption = False
        Me.gcControlsUmsetzung.Size = New System.Drawing.Size(897, 217)
        Me.gcControlsUmsetzung.TabIndex = 0
        Me.gcControlsUmsetzung.Text = "GroupControl1"
        '
        'ucrRettungskette
        '
        Me.ucrRettungskette.Location = New System.Drawing.Point(595, 110)
        Me.ucrRettungskette.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrRettungskette.Name = "ucrRettungskette"
        Me.ucrRettungskette.Size = New System.Drawing.Size(290, 100)
        Me.ucrRettungskette.TabIndex = 5
        Me.ucrRettungskette.ValueCaption = "Rettungskette$"
        Me.ucrRettungskette.ValueMaxLenght = 500
        '
        'ucrRettungspunkte
        '
        Me.ucrRettungspunkte.Location = New System.Drawing.Point(300, 110)
        Me.ucrRettungspunkte.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrRettungspunkte.Name = "ucrRettungspunkte"
        Me.ucrRettungspunkte.Size = New System.Drawing.Size(290, 100)
        Me.ucrRettungspunkte.TabIndex = 4
        Me.ucrRettungspunkte.ValueCaption = "Rettungspunkte$"
        Me.ucrRettungspunkte.ValueMaxLenght = 500
        '
        'ucrSonstiges
        '
        Me.ucrSonstiges.Location = New System.Drawing.Point(5, 110)
        Me.ucrSonstiges.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrSonstiges.Name = "ucrSonstiges"
        Me.ucrSonstiges.Size = New System.Drawing.Size(290, 100)
        Me.ucrSonstiges.TabIndex = 3
        Me.ucrSonstiges.ValueCaption = "Sonstiges$"
        Me.ucrSonstiges.ValueMaxLenght = 500
        '
        'ucrVerkehrssicherung
        '
        Me.ucrVerkehrssicherung.Location = New System.Drawing.Point(595, 5)
        Me.ucrVerkehrssicherung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrVerkehrssicherung.Name = "ucrVerkehrssicherung"
        Me.ucrVerkehrssicherung.Size = New System.Drawing.Size(290, 100)
        Me.ucrVerkehrssicherung.TabIndex = 2
        Me.ucrVerkehrssicherung.ValueCaption = "Verkehrssicherung$"
        Me.ucrVerkehrssicherung.ValueMaxLenght = 500
        '
        'ucrDurchfuehrungshinweis
        '
        Me.ucrDurchfuehrungshinweis.Location = New System.Drawing.Point(300, 5)
        Me.ucrDurchfuehrungshinweis.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrDurchfuehrungshinweis.Name = "ucrDurchfuehrungshinweis"
        Me.ucrDurchfuehrungshinweis.Size = New System.Drawing.Size(290, 100)
        Me.ucrDurchfuehrungshinweis.TabIndex = 1
        Me.ucrDurchfuehrungshinweis.ValueCaption = "Durchfuehrungshinweis$"
        Me.ucrDurchfuehrungshinweis.ValueMaxLenght = 500
        '
        'ucrAusfuehrung
        '
        Me.ucrAusfuehrung.Location = New System.Drawing.Point(5, 5)
        Me.ucrAusfuehrung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrAusfuehrung.Name = "ucrAusfuehrung"
        Me.ucrAusfuehrung.Size = New System.Drawing.Size(290, 100)
        Me.ucrAusfuehrung.TabIndex = 0
        Me.ucrAusfuehrung.ValueCaption = "Ausfuehrung$"
        Me.ucrAusfuehrung.ValueMaxLenght = 500
        '
        'xtpFlache
        '
        Me.xtpFlache.Controls.Add(Me.ucFlache)
        Me.xtpFlache.Name = "xtpFlache"
        Me.xtpFlache.Size = New System.Drawing.Size(903, 491)
        Me.xtpFlache.Text = "Flache$"
        '
        'ucFlache
        '
        Me.ucFlache.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucFlache.Id_AclOrg = 0
        Me.ucFlache.Id_Kopf = 0
        Me.ucFlache.Location = New System.Drawing.Point(0, 0)
        Me.ucFlache.Name = "ucFlache"
        Me.ucFlache.ShowGEM = False
        Me.ucFlache.ShowMap = False
        Me.ucFlache.ShowWO = False
        Me.ucFlache.Size = New System.Drawing.Size(903, 491)
        Me.ucFlache.TabIndex = 0
        '
        'xtpDokumente
        '
        Me.xtpDokumente.Controls.Add(Me.ucDokumente)
        Me.xtpDokumente.Name = "xtpDokumente"
        Me.xtpDokumente.Size = New System.Drawing.Size(903, 491)
        Me.xtpDokumente.Text = "Dokumente$"
        '
        'ucDokumente
        '
        Me.ucDokumente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDokumente.Id_Kopf = 0
        Me.ucDokumente.Location = New System.Drawing.Point(0, 0)
        Me.ucDokumente.Name = "ucDokumente"
        Me.ucDokumente.Size = New System.Drawing.Size(903, 491)
        Me.ucDokumente.TabIndex = 0
        '
        'gcAuftrag
        '
        Me.gcAuftrag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcAuftrag.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcAuftrag.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcAuftrag.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcAuftrag.Location = New System.Drawing.Point(5, 5)
        Me.gcAuftrag.MainView = Me.gvAuftrag
        Me.gcAuftrag.MinimumSize = New System.Drawing.Size(0, 140)
        Me.gcAuftrag.Name = "gcAuftrag"
        Me.gcAuftrag.Size = New System.Drawing.Size(907, 165)
        Me.gcAuftrag.TabIndex = 4
        Me.gcAuftrag.UseEmbeddedNavigator = True
        Me.gcAuftrag.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAuftrag})
        '
        'gvAuftrag
        '
        Me.gvAuftrag.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvAuftrag.GridControl = Me.gcAuftrag
        Me.gvAuftrag.Name = "gvAuftrag"
        Me.gvAuftrag.OptionsBehavior.Editable = False
        Me.gvAuftrag.OptionsCustomization.AllowFilter = False
        Me.gvAuftrag.OptionsCustomization.AllowGroup = False
        Me.gvAuftrag.OptionsCustomization.AllowSort = False
        Me.gvAuftrag.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvAuftrag.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAuftrag.OptionsView.ColumnAutoWidth = False
        Me.gvAuftrag.OptionsView.ShowFooter = True
        Me.gvAuftrag.OptionsView.ShowGroupPanel = False
        '
        'ucGridRettungspunkte
        '
        Me.ucGridRettungspunkte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGridRettungspunkte.Id_Kopf = 0
        Me.ucGridRettungspunkte.Location = New System.Drawing.Point(0, 0)
        Me.ucGridRettungspunkte.Name = "ucGridRettungspunkte"
        Me.ucGridRettungspunkte.Size = New System.Drawing.Size(456, 130)
        Me.ucGridRettungspunkte.TabIndex = 0
        '
        'ucOBRINO_Arbeitsauftrag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcArbeitsAuftrag)
        Me.Name = "ucOBRINO_Arbeitsauftrag"
        Me.Size = New System.Drawing.Size(915, 700)
        CType(Me.gcArbeitsAuftrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcArbeitsAuftrag.ResumeLayout(False)
        CType(Me.xtcAuftrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcAuftrag.ResumeLayout(False)
        Me.xtpArbeitsauftrag.ResumeLayout(False)
        Me.xscArbeits.ResumeLayout(False)
        CType(Me.gcMainArbeits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMainArbeits.ResumeLayout(False)
        CType(Me.scGridArbeit.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGridArbeit.Panel1.ResumeLayout(False)
        CType(Me.scGridArbeit.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGridArbeit.Panel2.ResumeLayout(False)
        CType(Me.scGridArbeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scGridArbeit.ResumeLayout(False)
        CType(Me.gcControlsKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsKopf.ResumeLayout(False)
        CType(Me.gcControlsKopfFrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsKopfFrei.ResumeLayout(False)
        Me.xtpUmsetzung.ResumeLayout(False)
        Me.xscUmsetzung.ResumeLayout(False)
        CType(Me.gcMainUmsetzung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMainUmsetzung.ResumeLayout(False)
        CType(Me.sccGridUmsetzung.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGridUmsetzung.Panel1.ResumeLayout(False)
        CType(Me.sccGridUmsetzung.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGridUmsetzung.Panel2.ResumeLayout(False)
        CType(Me.sccGridUmsetzung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGridUmsetzung.ResumeLayout(False)
        CType(Me.sccGridUmsetzung2.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGridUmsetzung2.Panel1.ResumeLayout(False)
        CType(Me.sccGridUmsetzung2.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGridUmsetzung2.Panel2.ResumeLayout(False)
        CType(Me.sccGridUmsetzung2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGridUmsetzung2.ResumeLayout(False)
        CType(Me.gcControlsUmsetzung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControlsUmsetzung.ResumeLayout(False)
        Me.xtpFlache.ResumeLayout(False)
        Me.xtpDokumente.ResumeLayout(False)
        CType(Me.gcAuftrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAuftrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcArbeitsAuftrag As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtcAuftrag As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpArbeitsauftrag As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpUmsetzung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpFlache As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcAuftrag As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAuftrag As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcControlsKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchAdrAuftragnehmer As ObraBex.ucHelp
    Friend WithEvents ucdDatumGesperrt As ObraBex.ucDate
    Friend WithEvents uctGesperrtName As ObraBex.ucText
    Friend WithEvents uctFreigabeName As ObraBex.ucText
    Friend WithEvents ucdDatumFreigabe As ObraBex.ucDate
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents uctForderungNr As ObraBex.ucText
    Friend WithEvents uccForderung As ObraBex.ucCheckbox
    Friend WithEvents ucdDatumEnd As ObraBex.ucDate
    Friend WithEvents ucdDatumBegin As ObraBex.ucDate
    Friend WithEvents uchAdrEinsatzleiter As ObraBex.ucHelp
    Friend WithEvents uchAdrAnspp As ObraBex.ucHelp
    Friend WithEvents uchAdrKoordinator As ObraBex.ucHelp
    Friend WithEvents ucdDatum As ObraBex.ucDate
    Friend WithEvents uctAuftragName As ObraBex.ucText
    Friend WithEvents ucnAufwandSoll As ObraBex.ucNumber
    Friend WithEvents ucnFlacheSoll As ObraBex.ucNumber
    Friend WithEvents ucnMasseSoll As ObraBex.ucNumber
    Friend WithEvents gcControlsKopfFrei As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccFreiBit3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit1 As ObraBex.ucCheckbox
    Friend WithEvents ucnFreiNum3 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum2 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum1 As ObraBex.ucNumber
    Friend WithEvents uctFreiText3 As ObraBex.ucText
    Friend WithEvents uctFreiText2 As ObraBex.ucText
    Friend WithEvents uctFreiText1 As ObraBex.ucText
    Friend WithEvents ucdFreiDatum3 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1 As ObraBex.ucDate
    Friend WithEvents gcControlsUmsetzung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrAusfuehrung As ObraBex.ucRTF
    Friend WithEvents ucrRettungskette As ObraBex.ucRTF
    Friend WithEvents ucrRettungspunkte As ObraBex.ucRTF
    Friend WithEvents ucrSonstiges As ObraBex.ucRTF
    Friend WithEvents ucrVerkehrssicherung As ObraBex.ucRTF
    Friend WithEvents ucrDurchfuehrungshinweis As ObraBex.ucRTF
    Friend WithEvents ucGridWerkzeug As ObneZo.ucOBRINO_GridWerkzeug
    Friend WithEvents ucGridVerfahren As ObneZo.ucOBRINO_GridVerfahren
    Friend WithEvents ucGridSchutzobjekt As ObneZo.ucOBRINO_GridSchutzobjekt
    Friend WithEvents ucGridGefahrdung As ObneZo.ucOBRINO_GridGefahrdung
    Friend WithEvents ucFlache As ObneZo.ucOBRINO_Flache
    Friend WithEvents xscArbeits As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents gcMainArbeits As DevExpress.XtraEditors.GroupControl
    Friend WithEvents scGridArbeit As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents xscUmsetzung As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents gcMainUmsetzung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sccGridUmsetzung As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents uchDienstleistungsart As ObraBex.ucHelp
    Friend WithEvents xtpDokumente As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucDokumente As ObneZo.ucOBRINO_Dokumente
    Friend WithEvents sccGridUmsetzung2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ucGridRettungspunkte As ObneZo.ucOBRINO_GridRettungspunkte

End Class
