<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucControlsPolter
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
        Me.xtcPolterdaten = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpPolter = New DevExpress.XtraTab.XtraTabPage()
        Me.gcPolter = New DevExpress.XtraEditors.GroupControl()
        Me.uchAdrAnsprechWB = New ObraBex.ucHelp()
        Me.ucRTFBemPolExtern = New ObraBex.ucRTF()
        Me.uchGemeinde = New ObraBex.ucHelp()
        Me.ucrLagerPlatz = New ObraBex.ucRTF()
        Me.uctGeoSridLat = New ObraBex.ucText()
        Me.uctGeoSridLong = New ObraBex.ucText()
        Me.ucnNL_PID = New ObraBex.ucNumber()
        Me.uccHolzschutz = New ObraBex.ucCheckbox()
        Me.uchWegeZustand = New ObraBex.ucHelp()
        Me.ucdPolter = New ObraBex.ucDate()
        Me.ucRTFBemerkungPol = New ObraBex.ucRTF()
        Me.uchAbfuhrstatus = New ObraBex.ucHelp()
        Me.uctGeoLat = New ObraBex.ucText()
        Me.uctGeoLong = New ObraBex.ucText()
        Me.uctGeoPositionLong = New ObraBex.ucText()
        Me.uctGeoPositionLat = New ObraBex.ucText()
        Me.uctNummerPol = New ObraBex.ucText()
        Me.xtpPolterFree = New DevExpress.XtraTab.XtraTabPage()
        Me.gcPolterFree = New DevExpress.XtraEditors.GroupControl()
        Me.uchRelTable10Polter = New ObraBex.ucHelp()
        Me.uchRelTable9Polter = New ObraBex.ucHelp()
        Me.uchRelTable8Polter = New ObraBex.ucHelp()
        Me.uchRelTable7Polter = New ObraBex.ucHelp()
        Me.uchRelTable6Polter = New ObraBex.ucHelp()
        Me.uchRelTable5Polter = New ObraBex.ucHelp()
        Me.uchRelTable4Polter = New ObraBex.ucHelp()
        Me.uctFreiText5Polter = New ObraBex.ucText()
        Me.uctFreiText4Polter = New ObraBex.ucText()
        Me.ucdFreiDatum5Polter = New ObraBex.ucDate()
        Me.ucdFreiDatum4Polter = New ObraBex.ucDate()
        Me.ucnFreiNum5Polter = New ObraBex.ucNumber()
        Me.ucnFreiNum4Polter = New ObraBex.ucNumber()
        Me.uccFreiCheck5Polter = New ObraBex.ucCheckbox()
        Me.uccFreiCheck4Polter = New ObraBex.ucCheckbox()
        Me.uccFreiCheck3Polter = New ObraBex.ucCheckbox()
        Me.uccFreiCheck2Polter = New ObraBex.ucCheckbox()
        Me.uccFreiCheck1Polter = New ObraBex.ucCheckbox()
        Me.ucnFreiNum3Polter = New ObraBex.ucNumber()
        Me.ucnFreiNum2Polter = New ObraBex.ucNumber()
        Me.ucnFreiNum1Polter = New ObraBex.ucNumber()
        Me.uctFreiText3Polter = New ObraBex.ucText()
        Me.uctFreiText2Polter = New ObraBex.ucText()
        Me.uctFreiText1Polter = New ObraBex.ucText()
        Me.ucdFreiDatum3Polter = New ObraBex.ucDate()
        Me.ucdFreiDatum2Polter = New ObraBex.ucDate()
        Me.ucdFreiDatum1Polter = New ObraBex.ucDate()
        Me.uchRelTable3Polter = New ObraBex.ucHelp()
        Me.uchRelTable2Polter = New ObraBex.ucHelp()
        Me.uchRelTable1Polter = New ObraBex.ucHelp()
        Me.xtpPolterDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.sccPolterDoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcPolterDoc = New DevExpress.XtraGrid.GridControl()
        Me.gvPolterDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.pePolterDoc = New DevExpress.XtraEditors.PictureEdit()
        Me.xsc = New DevExpress.XtraEditors.XtraScrollableControl()
        CType(Me.xtcPolterdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcPolterdaten.SuspendLayout()
        Me.xtpPolter.SuspendLayout()
        CType(Me.gcPolter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPolter.SuspendLayout()
        Me.xtpPolterFree.SuspendLayout()
        CType(Me.gcPolterFree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPolterFree.SuspendLayout()
        Me.xtpPolterDoc.SuspendLayout()
        CType(Me.sccPolterDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccPolterDoc.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccPolterDoc.Panel1.SuspendLayout()
        CType(Me.sccPolterDoc.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccPolterDoc.Panel2.SuspendLayout()
        Me.sccPolterDoc.SuspendLayout()
        CType(Me.gcPolterDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPolterDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pePolterDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xsc.SuspendLayout()
        Me.SuspendLayout()
        '
        'xtcPolterdaten
        '
        Me.xtcPolterdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcPolterdaten.Location = New System.Drawing.Point(0, 0)
        Me.xtcPolterdaten.Name = "xtcPolterdaten"
        Me.xtcPolterdaten.SelectedTabPage = Me.xtpPolter
        Me.xtcPolterdaten.Size = New System.Drawing.Size(545, 460)
        Me.xtcPolterdaten.TabIndex = 2
        Me.xtcPolterdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpPolter, Me.xtpPolterFree, Me.xtpPolterDoc})
        '
        'xtpPolter
        '
        Me.xtpPolter.Controls.Add(Me.gcPolter)
        Me.xtpPolter.Name = "xtpPolter"
        Me.xtpPolter.Size = New System.Drawing.Size(543, 435)
        Me.xtpPolter.Text = "Polterdaten$"
        '
        'gcPolter
        '
        Me.gcPolter.AllowHtmlText = True
        Me.gcPolter.Controls.Add(Me.uchAdrAnsprechWB)
        Me.gcPolter.Controls.Add(Me.ucRTFBemPolExtern)
        Me.gcPolter.Controls.Add(Me.uchGemeinde)
        Me.gcPolter.Controls.Add(Me.ucrLagerPlatz)
        Me.gcPolter.Controls.Add(Me.uctGeoSridLat)
        Me.gcPolter.Controls.Add(Me.uctGeoSridLong)
        Me.gcPolter.Controls.Add(Me.ucnNL_PID)
        Me.gcPolter.Controls.Add(Me.uccHolzschutz)
        Me.gcPolter.Controls.Add(Me.uchWegeZustand)
        Me.gcPolter.Controls.Add(Me.ucdPolter)
        Me.gcPolter.Controls.Add(Me.ucRTFBemerkungPol)
        Me.gcPolter.Controls.Add(Me.uchAbfuhrstatus)
        Me.gcPolter.Controls.Add(Me.uctGeoLat)
        Me.gcPolter.Controls.Add(Me.uctGeoLong)
        Me.gcPolter.Controls.Add(Me.uctGeoPositionLong)
        Me.gcPolter.Controls.Add(Me.uctGeoPositionLat)
        Me.gcPolter.Controls.Add(Me.uctNummerPol)
        Me.gcPolter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPolter.Location = New System.Drawing.Point(0, 0)
        Me.gcPolter.Name = "gcPolter"
        Me.gcPolter.ShowCaption = False
        Me.gcPolter.Size = New System.Drawing.Size(543, 435)
        Me.gcPolter.TabIndex = 0
        '
        'uchAdrAnsprechWB
        '
        Me.uchAdrAnsprechWB.Location = New System.Drawing.Point(5, 250)
        Me.uchAdrAnsprechWB.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrAnsprechWB.Name = "uchAdrAnsprechWB"
        Me.uchAdrAnsprechWB.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrAnsprechWB.TabIndex = 19
        Me.uchAdrAnsprechWB.ValueCaption = "Holzkauf Anspp.$"
        Me.uchAdrAnsprechWB.valueDataTableSQL = Nothing
        Me.uchAdrAnsprechWB.ValueModel = Nothing
        '
        'ucRTFBemPolExtern
        '
        Me.ucRTFBemPolExtern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucRTFBemPolExtern.Location = New System.Drawing.Point(275, 275)
        Me.ucRTFBemPolExtern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucRTFBemPolExtern.Name = "ucRTFBemPolExtern"
        Me.ucRTFBemPolExtern.Size = New System.Drawing.Size(255, 154)
        Me.ucRTFBemPolExtern.TabIndex = 15
        Me.ucRTFBemPolExtern.ValueCaption = "Bemerkung$"
        Me.ucRTFBemPolExtern.ValueMaxLenght = 2000
        '
        'uchGemeinde
        '
        Me.uchGemeinde.Location = New System.Drawing.Point(5, 190)
        Me.uchGemeinde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGemeinde.Name = "uchGemeinde"
        Me.uchGemeinde.Size = New System.Drawing.Size(340, 20)
        Me.uchGemeinde.TabIndex = 11
        Me.uchGemeinde.ValueCaption = "Gemeinde$"
        Me.uchGemeinde.valueDataTableSQL = Nothing
        Me.uchGemeinde.ValueModel = Nothing
        '
        'ucrLagerPlatz
        '
        Me.ucrLagerPlatz.Location = New System.Drawing.Point(5, 45)
        Me.ucrLagerPlatz.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrLagerPlatz.Name = "ucrLagerPlatz"
        Me.ucrLagerPlatz.Size = New System.Drawing.Size(340, 59)
        Me.ucrLagerPlatz.TabIndex = 2
        Me.ucrLagerPlatz.ValueCaption = "Lagerplatz$"
        Me.ucrLagerPlatz.ValueMaxLenght = 150
        '
        'uctGeoSridLat
        '
        Me.uctGeoSridLat.Location = New System.Drawing.Point(255, 90)
        Me.uctGeoSridLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoSridLat.Name = "uctGeoSridLat"
        Me.uctGeoSridLat.Size = New System.Drawing.Size(70, 40)
        Me.uctGeoSridLat.TabIndex = 11
        Me.uctGeoSridLat.TabStop = False
        Me.uctGeoSridLat.ValueCaption = ""
        Me.uctGeoSridLat.ValueCaptionOnTop = True
        Me.uctGeoSridLat.ValueLock = True
        Me.uctGeoSridLat.ValueLongVisible = False
        Me.uctGeoSridLat.ValueMaxLenght = 2147483647
        Me.uctGeoSridLat.ValueWidth = 70
        '
        'uctGeoSridLong
        '
        Me.uctGeoSridLong.Location = New System.Drawing.Point(255, 110)
        Me.uctGeoSridLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoSridLong.Name = "uctGeoSridLong"
        Me.uctGeoSridLong.Size = New System.Drawing.Size(70, 40)
        Me.uctGeoSridLong.TabIndex = 8
        Me.uctGeoSridLong.TabStop = False
        Me.uctGeoSridLong.ValueCaption = ""
        Me.uctGeoSridLong.ValueCaptionOnTop = True
        Me.uctGeoSridLong.ValueLock = True
        Me.uctGeoSridLong.ValueLongVisible = False
        Me.uctGeoSridLong.ValueMaxLenght = 2147483647
        Me.uctGeoSridLong.ValueWidth = 70
        '
        'ucnNL_PID
        '
        Me.ucnNL_PID.Location = New System.Drawing.Point(5, 230)
        Me.ucnNL_PID.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNL_PID.Name = "ucnNL_PID"
        Me.ucnNL_PID.Size = New System.Drawing.Size(340, 20)
        Me.ucnNL_PID.TabIndex = 13
        Me.ucnNL_PID.TabStop = False
        Me.ucnNL_PID.ValueCaption = "PID NL$"
        Me.ucnNL_PID.ValueLock = True
        '
        'uccHolzschutz
        '
        Me.uccHolzschutz.Location = New System.Drawing.Point(5, 210)
        Me.uccHolzschutz.Margin = New System.Windows.Forms.Padding(0)
        Me.uccHolzschutz.Name = "uccHolzschutz"
        Me.uccHolzschutz.Size = New System.Drawing.Size(170, 20)
        Me.uccHolzschutz.TabIndex = 12
        Me.uccHolzschutz.ValueCaption = "Holzschutz$"
        Me.uccHolzschutz.ValueLongVisible = False
        '
        'uchWegeZustand
        '
        Me.uchWegeZustand.Location = New System.Drawing.Point(5, 170)
        Me.uchWegeZustand.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWegeZustand.Name = "uchWegeZustand"
        Me.uchWegeZustand.Size = New System.Drawing.Size(340, 20)
        Me.uchWegeZustand.TabIndex = 10
        Me.uchWegeZustand.ValueCaption = "Wegezustand$"
        Me.uchWegeZustand.valueDataTableSQL = Nothing
        Me.uchWegeZustand.ValueModel = Nothing
        '
        'ucdPolter
        '
        Me.ucdPolter.Location = New System.Drawing.Point(5, 25)
        Me.ucdPolter.Name = "ucdPolter"
        Me.ucdPolter.Size = New System.Drawing.Size(170, 20)
        Me.ucdPolter.TabIndex = 1
        Me.ucdPolter.Value = ""
        Me.ucdPolter.ValueCaption = "Polterdatum$"
        Me.ucdPolter.ValueLongVisible = False
        Me.ucdPolter.ValueRequired = True
        '
        'ucRTFBemerkungPol
        '
        Me.ucRTFBemerkungPol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucRTFBemerkungPol.Location = New System.Drawing.Point(5, 275)
        Me.ucRTFBemerkungPol.Margin = New System.Windows.Forms.Padding(0)
        Me.ucRTFBemerkungPol.Name = "ucRTFBemerkungPol"
        Me.ucRTFBemerkungPol.Size = New System.Drawing.Size(265, 154)
        Me.ucRTFBemerkungPol.TabIndex = 14
        Me.ucRTFBemerkungPol.ValueCaption = "Bemerkung$"
        Me.ucRTFBemerkungPol.ValueMaxLenght = 2000
        '
        'uchAbfuhrstatus
        '
        Me.uchAbfuhrstatus.Location = New System.Drawing.Point(5, 150)
        Me.uchAbfuhrstatus.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfuhrstatus.Name = "uchAbfuhrstatus"
        Me.uchAbfuhrstatus.Size = New System.Drawing.Size(340, 20)
        Me.uchAbfuhrstatus.TabIndex = 9
        Me.uchAbfuhrstatus.ValueCaption = "Abfuhrstatus$"
        Me.uchAbfuhrstatus.valueDataTableSQL = Nothing
        Me.uchAbfuhrstatus.ValueModel = Nothing
        '
        'uctGeoLat
        '
        Me.uctGeoLat.Location = New System.Drawing.Point(180, 90)
        Me.uctGeoLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLat.Name = "uctGeoLat"
        Me.uctGeoLat.Size = New System.Drawing.Size(70, 40)
        Me.uctGeoLat.TabIndex = 4
        Me.uctGeoLat.TabStop = False
        Me.uctGeoLat.ValueCaption = ""
        Me.uctGeoLat.ValueCaptionOnTop = True
        Me.uctGeoLat.ValueLock = True
        Me.uctGeoLat.ValueLongVisible = False
        Me.uctGeoLat.ValueMaxLenght = 2147483647
        Me.uctGeoLat.ValueWidth = 70
        '
        'uctGeoLong
        '
        Me.uctGeoLong.Location = New System.Drawing.Point(180, 110)
        Me.uctGeoLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLong.Name = "uctGeoLong"
        Me.uctGeoLong.Size = New System.Drawing.Size(70, 40)
        Me.uctGeoLong.TabIndex = 7
        Me.uctGeoLong.TabStop = False
        Me.uctGeoLong.ValueCaption = ""
        Me.uctGeoLong.ValueCaptionOnTop = True
        Me.uctGeoLong.ValueLock = True
        Me.uctGeoLong.ValueLongVisible = False
        Me.uctGeoLong.ValueMaxLenght = 2147483647
        Me.uctGeoLong.ValueWidth = 70
        '
        'uctGeoPositionLong
        '
        Me.uctGeoPositionLong.Location = New System.Drawing.Point(5, 130)
        Me.uctGeoPositionLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLong.Name = "uctGeoPositionLong"
        Me.uctGeoPositionLong.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLong.TabIndex = 6
        Me.uctGeoPositionLong.ValueCaption = "Geo-Longit(WGS-84)$"
        Me.uctGeoPositionLong.ValueLongVisible = False
        Me.uctGeoPositionLong.ValueMaxLenght = 2147483647
        '
        'uctGeoPositionLat
        '
        Me.uctGeoPositionLat.Location = New System.Drawing.Point(5, 110)
        Me.uctGeoPositionLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLat.Name = "uctGeoPositionLat"
        Me.uctGeoPositionLat.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLat.TabIndex = 3
        Me.uctGeoPositionLat.ValueCaption = "Geo-Latit(WGS-84)$"
        Me.uctGeoPositionLat.ValueLongVisible = False
        Me.uctGeoPositionLat.ValueMaxLenght = 2147483647
        '
        'uctNummerPol
        '
        Me.uctNummerPol.Location = New System.Drawing.Point(5, 5)
        Me.uctNummerPol.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummerPol.Name = "uctNummerPol"
        Me.uctNummerPol.Size = New System.Drawing.Size(340, 20)
        Me.uctNummerPol.TabIndex = 0
        Me.uctNummerPol.ValueCaption = "Nummer$"
        Me.uctNummerPol.ValueMaxLenght = 20
        Me.uctNummerPol.ValueRequired = True
        Me.uctNummerPol.ValueSizeLong = True
        '
        'xtpPolterFree
        '
        Me.xtpPolterFree.Controls.Add(Me.gcPolterFree)
        Me.xtpPolterFree.Name = "xtpPolterFree"
        Me.xtpPolterFree.Size = New System.Drawing.Size(543, 435)
        Me.xtpPolterFree.Text = "Frei$"
        '
        'gcPolterFree
        '
        Me.gcPolterFree.Controls.Add(Me.uchRelTable10Polter)
        Me.gcPolterFree.Controls.Add(Me.uchRelTable9Polter)
        Me.gcPolterFree.Controls.Add(Me.uchRelTable8Polter)
        Me.gcPolterFree.Controls.Add(Me.uchRelTable7Polter)
        Me.gcPolterFree.Controls.Add(Me.uchRelTable6Polter)
        Me.gcPolterFree.Controls.Add(Me.uchRelTable5Polter)
        Me.gcPolterFree.Controls.Add(Me.uchRelTable4Polter)
        Me.gcPolterFree.Controls.Add(Me.uctFreiText5Polter)
        Me.gcPolterFree.Controls.Add(Me.uctFreiText4Polter)
        Me.gcPolterFree.Controls.Add(Me.ucdFreiDatum5Polter)
        Me.gcPolterFree.Controls.Add(Me.ucdFreiDatum4Polter)
        Me.gcPolterFree.Controls.Add(Me.ucnFreiNum5Polter)
        Me.gcPolterFree.Controls.Add(Me.ucnFreiNum4Polter)
        Me.gcPolterFree.Controls.Add(Me.uccFreiCheck5Polter)
        Me.gcPolterFree.Controls.Add(Me.uccFreiCheck4Polter)
        Me.gcPolterFree.Controls.Add(Me.uccFreiCheck3Polter)
        Me.gcPolterFree.Controls.Add(Me.uccFreiCheck2Polter)
        Me.gcPolterFree.Controls.Add(Me.uccFreiCheck1Polter)
        Me.gcPolterFree.Controls.Add(Me.ucnFreiNum3Polter)
        Me.gcPolterFree.Controls.Add(Me.ucnFreiNum2Polter)
        Me.gcPolterFree.Controls.Add(Me.ucnFreiNum1Polter)
        Me.gcPolterFree.Controls.Add(Me.uctFreiText3Polter)
        Me.gcPolterFree.Controls.Add(Me.uctFreiText2Polter)
        Me.gcPolterFree.Controls.Add(Me.uctFreiText1Polter)
        Me.gcPolterFree.Controls.Add(Me.ucdFreiDatum3Polter)
        Me.gcPolterFree.Controls.Add(Me.ucdFreiDatum2Polter)
        Me.gcPolterFree.Controls.Add(Me.ucdFreiDatum1Polter)
        Me.gcPolterFree.Controls.Add(Me.uchRelTable3Polter)
        Me.gcPolterFree.Controls.Add(Me.uchRelTable2Polter)
        Me.gcPolterFree.Controls.Add(Me.uchRelTable1Polter)
        Me.gcPolterFree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPolterFree.Location = New System.Drawing.Point(0, 0)
        Me.gcPolterFree.Name = "gcPolterFree"
        Me.gcPolterFree.ShowCaption = False
        Me.gcPolterFree.Size = New System.Drawing.Size(543, 435)
        Me.gcPolterFree.TabIndex = 17
        Me.gcPolterFree.Text = "GroupControl1"
        '
        'uchRelTable10Polter
        '
        Me.uchRelTable10Polter.Location = New System.Drawing.Point(5, 185)
        Me.uchRelTable10Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable10Polter.Name = "uchRelTable10Polter"
        Me.uchRelTable10Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable10Polter.TabIndex = 9
        Me.uchRelTable10Polter.ValueCaption = "Reltable10$"
        Me.uchRelTable10Polter.valueDataTableSQL = Nothing
        Me.uchRelTable10Polter.ValueModel = Nothing
        '
        'uchRelTable9Polter
        '
        Me.uchRelTable9Polter.Location = New System.Drawing.Point(5, 165)
        Me.uchRelTable9Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable9Polter.Name = "uchRelTable9Polter"
        Me.uchRelTable9Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable9Polter.TabIndex = 8
        Me.uchRelTable9Polter.ValueCaption = "Reltable9$"
        Me.uchRelTable9Polter.valueDataTableSQL = Nothing
        Me.uchRelTable9Polter.ValueModel = Nothing
        '
        'uchRelTable8Polter
        '
        Me.uchRelTable8Polter.Location = New System.Drawing.Point(5, 145)
        Me.uchRelTable8Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable8Polter.Name = "uchRelTable8Polter"
        Me.uchRelTable8Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable8Polter.TabIndex = 7
        Me.uchRelTable8Polter.ValueCaption = "Reltable8$"
        Me.uchRelTable8Polter.valueDataTableSQL = Nothing
        Me.uchRelTable8Polter.ValueModel = Nothing
        '
        'uchRelTable7Polter
        '
        Me.uchRelTable7Polter.Location = New System.Drawing.Point(5, 125)
        Me.uchRelTable7Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable7Polter.Name = "uchRelTable7Polter"
        Me.uchRelTable7Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable7Polter.TabIndex = 6
        Me.uchRelTable7Polter.ValueCaption = "Reltable7$"
        Me.uchRelTable7Polter.valueDataTableSQL = Nothing
        Me.uchRelTable7Polter.ValueModel = Nothing
        '
        'uchRelTable6Polter
        '
        Me.uchRelTable6Polter.Location = New System.Drawing.Point(5, 105)
        Me.uchRelTable6Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable6Polter.Name = "uchRelTable6Polter"
        Me.uchRelTable6Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable6Polter.TabIndex = 5
        Me.uchRelTable6Polter.ValueCaption = "Reltable6$"
        Me.uchRelTable6Polter.valueDataTableSQL = Nothing
        Me.uchRelTable6Polter.ValueModel = Nothing
        '
        'uchRelTable5Polter
        '
        Me.uchRelTable5Polter.Location = New System.Drawing.Point(5, 85)
        Me.uchRelTable5Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5Polter.Name = "uchRelTable5Polter"
        Me.uchRelTable5Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5Polter.TabIndex = 4
        Me.uchRelTable5Polter.ValueCaption = "Reltable5$"
        Me.uchRelTable5Polter.valueDataTableSQL = Nothing
        Me.uchRelTable5Polter.ValueModel = Nothing
        '
        'uchRelTable4Polter
        '
        Me.uchRelTable4Polter.Location = New System.Drawing.Point(5, 65)
        Me.uchRelTable4Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4Polter.Name = "uchRelTable4Polter"
        Me.uchRelTable4Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4Polter.TabIndex = 3
        Me.uchRelTable4Polter.ValueCaption = "Reltable4$"
        Me.uchRelTable4Polter.valueDataTableSQL = Nothing
        Me.uchRelTable4Polter.ValueModel = Nothing
        '
        'uctFreiText5Polter
        '
        Me.uctFreiText5Polter.Location = New System.Drawing.Point(5, 295)
        Me.uctFreiText5Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5Polter.Name = "uctFreiText5Polter"
        Me.uctFreiText5Polter.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5Polter.TabIndex = 14
        Me.uctFreiText5Polter.ValueCaption = "Freitext5$"
        Me.uctFreiText5Polter.ValueMaxLenght = 50
        Me.uctFreiText5Polter.ValueSizeLong = True
        '
        'uctFreiText4Polter
        '
        Me.uctFreiText4Polter.Location = New System.Drawing.Point(5, 275)
        Me.uctFreiText4Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4Polter.Name = "uctFreiText4Polter"
        Me.uctFreiText4Polter.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4Polter.TabIndex = 13
        Me.uctFreiText4Polter.ValueCaption = "Freitext4$"
        Me.uctFreiText4Polter.ValueMaxLenght = 50
        Me.uctFreiText4Polter.ValueSizeLong = True
        '
        'ucdFreiDatum5Polter
        '
        Me.ucdFreiDatum5Polter.Location = New System.Drawing.Point(5, 400)
        Me.ucdFreiDatum5Polter.Name = "ucdFreiDatum5Polter"
        Me.ucdFreiDatum5Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum5Polter.TabIndex = 24
        Me.ucdFreiDatum5Polter.Value = ""
        Me.ucdFreiDatum5Polter.ValueCaption = "Freidatum5$"
        Me.ucdFreiDatum5Polter.ValueLongVisible = False
        '
        'ucdFreiDatum4Polter
        '
        Me.ucdFreiDatum4Polter.Location = New System.Drawing.Point(5, 380)
        Me.ucdFreiDatum4Polter.Name = "ucdFreiDatum4Polter"
        Me.ucdFreiDatum4Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum4Polter.TabIndex = 23
        Me.ucdFreiDatum4Polter.Value = ""
        Me.ucdFreiDatum4Polter.ValueCaption = "Freidatum4$"
        Me.ucdFreiDatum4Polter.ValueLongVisible = False
        '
        'ucnFreiNum5Polter
        '
        Me.ucnFreiNum5Polter.Location = New System.Drawing.Point(350, 295)
        Me.ucnFreiNum5Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5Polter.Name = "ucnFreiNum5Polter"
        Me.ucnFreiNum5Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum5Polter.TabIndex = 19
        Me.ucnFreiNum5Polter.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5Polter.ValueDecimal = 2
        Me.ucnFreiNum5Polter.ValueLongVisible = False
        Me.ucnFreiNum5Polter.ValueMinus = True
        '
        'ucnFreiNum4Polter
        '
        Me.ucnFreiNum4Polter.Location = New System.Drawing.Point(350, 275)
        Me.ucnFreiNum4Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4Polter.Name = "ucnFreiNum4Polter"
        Me.ucnFreiNum4Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum4Polter.TabIndex = 18
        Me.ucnFreiNum4Polter.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4Polter.ValueDecimal = 2
        Me.ucnFreiNum4Polter.ValueLongVisible = False
        Me.ucnFreiNum4Polter.ValueMinus = True
        '
        'uccFreiCheck5Polter
        '
        Me.uccFreiCheck5Polter.Location = New System.Drawing.Point(350, 400)
        Me.uccFreiCheck5Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck5Polter.Name = "uccFreiCheck5Polter"
        Me.uccFreiCheck5Polter.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiCheck5Polter.TabIndex = 29
        Me.uccFreiCheck5Polter.ValueCaption = "Freihäkchen5$"
        Me.uccFreiCheck5Polter.ValueLongVisible = False
        '
        'uccFreiCheck4Polter
        '
        Me.uccFreiCheck4Polter.Location = New System.Drawing.Point(350, 380)
        Me.uccFreiCheck4Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck4Polter.Name = "uccFreiCheck4Polter"
        Me.uccFreiCheck4Polter.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiCheck4Polter.TabIndex = 28
        Me.uccFreiCheck4Polter.ValueCaption = "Freihäkchen4$"
        Me.uccFreiCheck4Polter.ValueLongVisible = False
        '
        'uccFreiCheck3Polter
        '
        Me.uccFreiCheck3Polter.Location = New System.Drawing.Point(350, 360)
        Me.uccFreiCheck3Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck3Polter.Name = "uccFreiCheck3Polter"
        Me.uccFreiCheck3Polter.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiCheck3Polter.TabIndex = 27
        Me.uccFreiCheck3Polter.ValueCaption = "Freihäkchen3$"
        Me.uccFreiCheck3Polter.ValueLongVisible = False
        '
        'uccFreiCheck2Polter
        '
        Me.uccFreiCheck2Polter.Location = New System.Drawing.Point(350, 340)
        Me.uccFreiCheck2Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck2Polter.Name = "uccFreiCheck2Polter"
        Me.uccFreiCheck2Polter.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiCheck2Polter.TabIndex = 26
        Me.uccFreiCheck2Polter.ValueCaption = "Freihäkchen2$"
        Me.uccFreiCheck2Polter.ValueLongVisible = False
        '
        'uccFreiCheck1Polter
        '
        Me.uccFreiCheck1Polter.Location = New System.Drawing.Point(350, 320)
        Me.uccFreiCheck1Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck1Polter.Name = "uccFreiCheck1Polter"
        Me.uccFreiCheck1Polter.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiCheck1Polter.TabIndex = 25
        Me.uccFreiCheck1Polter.ValueCaption = "Freihäkchen1$"
        Me.uccFreiCheck1Polter.ValueLongVisible = False
        '
        'ucnFreiNum3Polter
        '
        Me.ucnFreiNum3Polter.Location = New System.Drawing.Point(350, 255)
        Me.ucnFreiNum3Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3Polter.Name = "ucnFreiNum3Polter"
        Me.ucnFreiNum3Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum3Polter.TabIndex = 17
        Me.ucnFreiNum3Polter.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3Polter.ValueDecimal = 2
        Me.ucnFreiNum3Polter.ValueLongVisible = False
        Me.ucnFreiNum3Polter.ValueMinus = True
        '
        'ucnFreiNum2Polter
        '
        Me.ucnFreiNum2Polter.Location = New System.Drawing.Point(350, 235)
        Me.ucnFreiNum2Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2Polter.Name = "ucnFreiNum2Polter"
        Me.ucnFreiNum2Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum2Polter.TabIndex = 16
        Me.ucnFreiNum2Polter.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2Polter.ValueDecimal = 2
        Me.ucnFreiNum2Polter.ValueLongVisible = False
        Me.ucnFreiNum2Polter.ValueMinus = True
        '
        'ucnFreiNum1Polter
        '
        Me.ucnFreiNum1Polter.Location = New System.Drawing.Point(350, 215)
        Me.ucnFreiNum1Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1Polter.Name = "ucnFreiNum1Polter"
        Me.ucnFreiNum1Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum1Polter.TabIndex = 15
        Me.ucnFreiNum1Polter.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1Polter.ValueDecimal = 2
        Me.ucnFreiNum1Polter.ValueLongVisible = False
        Me.ucnFreiNum1Polter.ValueMinus = True
        '
        'uctFreiText3Polter
        '
        Me.uctFreiText3Polter.Location = New System.Drawing.Point(5, 255)
        Me.uctFreiText3Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3Polter.Name = "uctFreiText3Polter"
        Me.uctFreiText3Polter.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3Polter.TabIndex = 12
        Me.uctFreiText3Polter.ValueCaption = "Freitext3$"
        Me.uctFreiText3Polter.ValueMaxLenght = 50
        Me.uctFreiText3Polter.ValueSizeLong = True
        '
        'uctFreiText2Polter
        '
        Me.uctFreiText2Polter.Location = New System.Drawing.Point(5, 235)
        Me.uctFreiText2Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2Polter.Name = "uctFreiText2Polter"
        Me.uctFreiText2Polter.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2Polter.TabIndex = 11
        Me.uctFreiText2Polter.ValueCaption = "Freitext2$"
        Me.uctFreiText2Polter.ValueMaxLenght = 50
        Me.uctFreiText2Polter.ValueSizeLong = True
        '
        'uctFreiText1Polter
        '
        Me.uctFreiText1Polter.Location = New System.Drawing.Point(5, 215)
        Me.uctFreiText1Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1Polter.Name = "uctFreiText1Polter"
        Me.uctFreiText1Polter.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1Polter.TabIndex = 10
        Me.uctFreiText1Polter.ValueCaption = "Freitext1$"
        Me.uctFreiText1Polter.ValueMaxLenght = 50
        Me.uctFreiText1Polter.ValueSizeLong = True
        '
        'ucdFreiDatum3Polter
        '
        Me.ucdFreiDatum3Polter.Location = New System.Drawing.Point(5, 360)
        Me.ucdFreiDatum3Polter.Name = "ucdFreiDatum3Polter"
        Me.ucdFreiDatum3Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum3Polter.TabIndex = 22
        Me.ucdFreiDatum3Polter.Value = ""
        Me.ucdFreiDatum3Polter.ValueCaption = "Freidatum3$"
        Me.ucdFreiDatum3Polter.ValueLongVisible = False
        '
        'ucdFreiDatum2Polter
        '
        Me.ucdFreiDatum2Polter.Location = New System.Drawing.Point(5, 340)
        Me.ucdFreiDatum2Polter.Name = "ucdFreiDatum2Polter"
        Me.ucdFreiDatum2Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2Polter.TabIndex = 21
        Me.ucdFreiDatum2Polter.Value = ""
        Me.ucdFreiDatum2Polter.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2Polter.ValueLongVisible = False
        '
        'ucdFreiDatum1Polter
        '
        Me.ucdFreiDatum1Polter.Location = New System.Drawing.Point(5, 320)
        Me.ucdFreiDatum1Polter.Name = "ucdFreiDatum1Polter"
        Me.ucdFreiDatum1Polter.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1Polter.TabIndex = 20
        Me.ucdFreiDatum1Polter.Value = ""
        Me.ucdFreiDatum1Polter.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1Polter.ValueLongVisible = False
        '
        'uchRelTable3Polter
        '
        Me.uchRelTable3Polter.Location = New System.Drawing.Point(5, 45)
        Me.uchRelTable3Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3Polter.Name = "uchRelTable3Polter"
        Me.uchRelTable3Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3Polter.TabIndex = 2
        Me.uchRelTable3Polter.ValueCaption = "Reltable3$"
        Me.uchRelTable3Polter.valueDataTableSQL = Nothing
        Me.uchRelTable3Polter.ValueModel = Nothing
        '
        'uchRelTable2Polter
        '
        Me.uchRelTable2Polter.Location = New System.Drawing.Point(5, 25)
        Me.uchRelTable2Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2Polter.Name = "uchRelTable2Polter"
        Me.uchRelTable2Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2Polter.TabIndex = 1
        Me.uchRelTable2Polter.ValueCaption = "Reltable2$"
        Me.uchRelTable2Polter.valueDataTableSQL = Nothing
        Me.uchRelTable2Polter.ValueModel = Nothing
        '
        'uchRelTable1Polter
        '
        Me.uchRelTable1Polter.Location = New System.Drawing.Point(5, 5)
        Me.uchRelTable1Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1Polter.Name = "uchRelTable1Polter"
        Me.uchRelTable1Polter.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1Polter.TabIndex = 0
        Me.uchRelTable1Polter.ValueCaption = "Reltable1$"
        Me.uchRelTable1Polter.valueDataTableSQL = Nothing
        Me.uchRelTable1Polter.ValueModel = Nothing
        '
        'xtpPolterDoc
        '
        Me.xtpPolterDoc.Controls.Add(Me.sccPolterDoc)
        Me.xtpPolterDoc.Name = "xtpPolterDoc"
        Me.xtpPolterDoc.Size = New System.Drawing.Size(543, 435)
        Me.xtpPolterDoc.Text = "Polter-Anhang$"
        '
        'sccPolterDoc
        '
        Me.sccPolterDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccPolterDoc.Location = New System.Drawing.Point(0, 0)
        Me.sccPolterDoc.Name = "sccPolterDoc"
        Me.sccPolterDoc.Padding = New System.Windows.Forms.Padding(2)
        '
        'sccPolterDoc.Panel1
        '
        Me.sccPolterDoc.Panel1.Controls.Add(Me.gcPolterDoc)
        Me.sccPolterDoc.Panel1.Text = "Panel1"
        '
        'sccPolterDoc.Panel2
        '
        Me.sccPolterDoc.Panel2.Controls.Add(Me.pePolterDoc)
        Me.sccPolterDoc.Panel2.Text = "Panel2"
        Me.sccPolterDoc.Size = New System.Drawing.Size(543, 435)
        Me.sccPolterDoc.SplitterPosition = 219
        Me.sccPolterDoc.TabIndex = 6
        Me.sccPolterDoc.Text = "SplitContainerControl1"
        '
        'gcPolterDoc
        '
        Me.gcPolterDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPolterDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcPolterDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcPolterDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcPolterDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcPolterDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcPolterDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcPolterDoc.Location = New System.Drawing.Point(0, 0)
        Me.gcPolterDoc.MainView = Me.gvPolterDoc
        Me.gcPolterDoc.Name = "gcPolterDoc"
        Me.gcPolterDoc.Size = New System.Drawing.Size(219, 431)
        Me.gcPolterDoc.TabIndex = 5
        Me.gcPolterDoc.UseEmbeddedNavigator = True
        Me.gcPolterDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPolterDoc})
        '
        'gvPolterDoc
        '
        Me.gvPolterDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvPolterDoc.GridControl = Me.gcPolterDoc
        Me.gvPolterDoc.Name = "gvPolterDoc"
        Me.gvPolterDoc.OptionsBehavior.Editable = False
        Me.gvPolterDoc.OptionsCustomization.AllowGroup = False
        Me.gvPolterDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvPolterDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvPolterDoc.OptionsView.ShowGroupPanel = False
        '
        'pePolterDoc
        '
        Me.pePolterDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pePolterDoc.Location = New System.Drawing.Point(0, 0)
        Me.pePolterDoc.Name = "pePolterDoc"
        Me.pePolterDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.pePolterDoc.Properties.ReadOnly = True
        Me.pePolterDoc.Properties.ShowScrollBars = True
        Me.pePolterDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.pePolterDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.pePolterDoc.Size = New System.Drawing.Size(310, 431)
        Me.pePolterDoc.TabIndex = 32
        '
        'xsc
        '
        Me.xsc.AutoScrollMinSize = New System.Drawing.Size(545, 460)
        Me.xsc.Controls.Add(Me.xtcPolterdaten)
        Me.xsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xsc.Location = New System.Drawing.Point(0, 0)
        Me.xsc.Name = "xsc"
        Me.xsc.Size = New System.Drawing.Size(540, 465)
        Me.xsc.TabIndex = 3
        '
        'ucControlsPolter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xsc)
        Me.Name = "ucControlsPolter"
        Me.Size = New System.Drawing.Size(540, 465)
        CType(Me.xtcPolterdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcPolterdaten.ResumeLayout(False)
        Me.xtpPolter.ResumeLayout(False)
        CType(Me.gcPolter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolter.ResumeLayout(False)
        Me.xtpPolterFree.ResumeLayout(False)
        CType(Me.gcPolterFree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolterFree.ResumeLayout(False)
        Me.xtpPolterDoc.ResumeLayout(False)
        CType(Me.sccPolterDoc.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccPolterDoc.Panel1.ResumeLayout(False)
        CType(Me.sccPolterDoc.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccPolterDoc.Panel2.ResumeLayout(False)
        CType(Me.sccPolterDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccPolterDoc.ResumeLayout(False)
        CType(Me.gcPolterDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPolterDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pePolterDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xsc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents xtcPolterdaten As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpPolter As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcPolter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchAdrAnsprechWB As ObraBex.ucHelp
    Friend WithEvents ucRTFBemPolExtern As ObraBex.ucRTF
    Friend WithEvents uchGemeinde As ObraBex.ucHelp
    Friend WithEvents ucrLagerPlatz As ObraBex.ucRTF
    Friend WithEvents uctGeoSridLat As ObraBex.ucText
    Friend WithEvents uctGeoSridLong As ObraBex.ucText
    Friend WithEvents ucnNL_PID As ObraBex.ucNumber
    Friend WithEvents uccHolzschutz As ObraBex.ucCheckbox
    Friend WithEvents uchWegeZustand As ObraBex.ucHelp
    Friend WithEvents ucdPolter As ObraBex.ucDate
    Friend WithEvents ucRTFBemerkungPol As ObraBex.ucRTF
    Friend WithEvents uchAbfuhrstatus As ObraBex.ucHelp
    Friend WithEvents uctGeoLat As ObraBex.ucText
    Friend WithEvents uctGeoLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLong As ObraBex.ucText
    Friend WithEvents uctGeoPositionLat As ObraBex.ucText
    Friend WithEvents uctNummerPol As ObraBex.ucText
    Friend WithEvents xtpPolterFree As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcPolterFree As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRelTable10Polter As ObraBex.ucHelp
    Friend WithEvents uchRelTable9Polter As ObraBex.ucHelp
    Friend WithEvents uchRelTable8Polter As ObraBex.ucHelp
    Friend WithEvents uchRelTable7Polter As ObraBex.ucHelp
    Friend WithEvents uchRelTable6Polter As ObraBex.ucHelp
    Friend WithEvents uchRelTable5Polter As ObraBex.ucHelp
    Friend WithEvents uchRelTable4Polter As ObraBex.ucHelp
    Friend WithEvents uctFreiText5Polter As ObraBex.ucText
    Friend WithEvents uctFreiText4Polter As ObraBex.ucText
    Friend WithEvents ucdFreiDatum5Polter As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum4Polter As ObraBex.ucDate
    Friend WithEvents ucnFreiNum5Polter As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum4Polter As ObraBex.ucNumber
    Friend WithEvents uccFreiCheck5Polter As ObraBex.ucCheckbox
    Friend WithEvents uccFreiCheck4Polter As ObraBex.ucCheckbox
    Friend WithEvents uccFreiCheck3Polter As ObraBex.ucCheckbox
    Friend WithEvents uccFreiCheck2Polter As ObraBex.ucCheckbox
    Friend WithEvents uccFreiCheck1Polter As ObraBex.ucCheckbox
    Friend WithEvents ucnFreiNum3Polter As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum2Polter As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum1Polter As ObraBex.ucNumber
    Friend WithEvents uctFreiText3Polter As ObraBex.ucText
    Friend WithEvents uctFreiText2Polter As ObraBex.ucText
    Friend WithEvents uctFreiText1Polter As ObraBex.ucText
    Friend WithEvents ucdFreiDatum3Polter As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum2Polter As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1Polter As ObraBex.ucDate
    Friend WithEvents uchRelTable3Polter As ObraBex.ucHelp
    Friend WithEvents uchRelTable2Polter As ObraBex.ucHelp
    Friend WithEvents uchRelTable1Polter As ObraBex.ucHelp
    Friend WithEvents xtpPolterDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents sccPolterDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcPolterDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPolterDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents pePolterDoc As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl
End Class
