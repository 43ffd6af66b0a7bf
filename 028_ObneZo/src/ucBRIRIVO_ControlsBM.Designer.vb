<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucBRIRIVO_ControlsBM
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.gcControls1 = New DevExpress.XtraEditors.GroupControl()
        Me.uctPoiSymbol = New ObraBex.ucText()
        Me.uctVertragNrExtKV = New ObraBex.ucText()
        Me.uchIncotermKunde = New ObraBex.ucHelp()
        Me.uchVertragKunde = New ObraBex.ucHelp()
        Me.teDatumBis = New DevExpress.XtraEditors.TimeEdit()
        Me.teDatumVon = New DevExpress.XtraEditors.TimeEdit()
        Me.uchACLOrg = New ObraBex.ucHelp()
        Me.uctVertragNrExt = New ObraBex.ucText()
        Me.uchIncoterm = New ObraBex.ucHelp()
        Me.uchVertragKV = New ObraBex.ucHelp()
        Me.ucdDatumBis = New ObraBex.ucDate()
        Me.uctProjekt = New ObraBex.ucText()
        Me.uctNummerExtern = New ObraBex.ucText()
        Me.ucdDatumVon = New ObraBex.ucDate()
        Me.uctNummer = New ObraBex.ucText()
        Me.gcControls2 = New DevExpress.XtraEditors.GroupControl()
        Me.ucnLange = New ObraBex.ucNumber()
        Me.uchSTKL = New ObraBex.ucHelp()
        Me.uctJALVEVIAAbholadresse = New ObraBex.ucText()
        Me.uchAbholadresse = New ObraBex.ucHelp()
        Me.uctJALVEVIALieferadresse = New ObraBex.ucText()
        Me.uctJALVEVIATransporteur = New ObraBex.ucText()
        Me.uctJALVEVIALogistikansprechpartner = New ObraBex.ucText()
        Me.uctJALVEVIALogistikoordinator = New ObraBex.ucText()
        Me.uctJALVEVIASublieferant = New ObraBex.ucText()
        Me.uctJALVEVIALieferant = New ObraBex.ucText()
        Me.uctJALVEVIAEinkaufer = New ObraBex.ucText()
        Me.uctJALVEVIAKunde = New ObraBex.ucText()
        Me.uchGKL = New ObraBex.ucHelp()
        Me.uchHolzart = New ObraBex.ucHelp()
        Me.uchAbfOrt = New ObraBex.ucHelp()
        Me.uchHolzsorte = New ObraBex.ucHelp()
        Me.ucnMengeFreigAbfracht = New ObraBex.ucNumber()
        Me.uctGeoPositionLat = New ObraBex.ucText()
        Me.ucnMaxProTagMenge = New ObraBex.ucNumber()
        Me.uchVorschlagFrachter = New ObraBex.ucHelp()
        Me.uccImmerBefahrbar = New ObraBex.ucCheckbox()
        Me.uctGeoPositionLong = New ObraBex.ucText()
        Me.uchME = New ObraBex.ucHelp()
        Me.uchTransportmittel = New ObraBex.ucHelp()
        Me.ucnGesamtMenge = New ObraBex.ucNumber()
        Me.uchVorschlagZieladresse = New ObraBex.ucHelp()
        Me.uchSublieferant = New ObraBex.ucHelp()
        Me.uchLogistikansprechpartner = New ObraBex.ucHelp()
        Me.uchLogistikoordinator = New ObraBex.ucHelp()
        Me.uchLieferant = New ObraBex.ucHelp()
        Me.uchEinkaufer = New ObraBex.ucHelp()
        Me.uchKunde = New ObraBex.ucHelp()
        Me.uctGeoLat = New ObraBex.ucText()
        Me.uctGeoLong = New ObraBex.ucText()
        Me.gcFormUC = New DevExpress.XtraEditors.GroupControl()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.ucBemDoc = New ObneZo.ucBRIRIVO_ControlsBemDoc()
        CType(Me.gcControls1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControls1.SuspendLayout()
        CType(Me.teDatumBis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teDatumVon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcControls2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControls2.SuspendLayout()
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFormUC.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcControls1
        '
        Me.gcControls1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControls1.Controls.Add(Me.uctPoiSymbol)
        Me.gcControls1.Controls.Add(Me.uctVertragNrExtKV)
        Me.gcControls1.Controls.Add(Me.uchIncotermKunde)
        Me.gcControls1.Controls.Add(Me.uchVertragKunde)
        Me.gcControls1.Controls.Add(Me.teDatumBis)
        Me.gcControls1.Controls.Add(Me.teDatumVon)
        Me.gcControls1.Controls.Add(Me.uchACLOrg)
        Me.gcControls1.Controls.Add(Me.uctVertragNrExt)
        Me.gcControls1.Controls.Add(Me.uchIncoterm)
        Me.gcControls1.Controls.Add(Me.uchVertragKV)
        Me.gcControls1.Controls.Add(Me.ucdDatumBis)
        Me.gcControls1.Controls.Add(Me.uctProjekt)
        Me.gcControls1.Controls.Add(Me.uctNummerExtern)
        Me.gcControls1.Controls.Add(Me.ucdDatumVon)
        Me.gcControls1.Controls.Add(Me.uctNummer)
        Me.gcControls1.Location = New System.Drawing.Point(5, 5)
        Me.gcControls1.Name = "gcControls1"
        Me.gcControls1.ShowCaption = False
        Me.gcControls1.Size = New System.Drawing.Size(928, 130)
        Me.gcControls1.TabIndex = 1
        '
        'uctPoiSymbol
        '
        Me.uctPoiSymbol.Location = New System.Drawing.Point(345, 85)
        Me.uctPoiSymbol.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPoiSymbol.Name = "uctPoiSymbol"
        Me.uctPoiSymbol.Size = New System.Drawing.Size(340, 20)
        Me.uctPoiSymbol.TabIndex = 18
        Me.uctPoiSymbol.ValueCaption = "Symbol$"
        Me.uctPoiSymbol.ValueMaxLenght = 0
        Me.uctPoiSymbol.ValueSizeLong = True
        '
        'uctVertragNrExtKV
        '
        Me.uctVertragNrExtKV.Location = New System.Drawing.Point(685, 5)
        Me.uctVertragNrExtKV.Margin = New System.Windows.Forms.Padding(0)
        Me.uctVertragNrExtKV.Name = "uctVertragNrExtKV"
        Me.uctVertragNrExtKV.Size = New System.Drawing.Size(235, 20)
        Me.uctVertragNrExtKV.TabIndex = 9
        Me.uctVertragNrExtKV.ValueCaption = "KV Nr. Bezeichnung$"
        Me.uctVertragNrExtKV.ValueCaptionVisible = False
        Me.uctVertragNrExtKV.ValueLongVisible = False
        Me.uctVertragNrExtKV.ValueMaxLenght = 50
        Me.uctVertragNrExtKV.ValueSizeLong = True
        Me.uctVertragNrExtKV.ValueWidth = 235
        '
        'uchIncotermKunde
        '
        Me.uchIncotermKunde.Location = New System.Drawing.Point(345, 65)
        Me.uchIncotermKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchIncotermKunde.Name = "uchIncotermKunde"
        Me.uchIncotermKunde.Size = New System.Drawing.Size(340, 20)
        Me.uchIncotermKunde.TabIndex = 17
        Me.uchIncotermKunde.TabStop = False
        Me.uchIncotermKunde.ValueCaption = "SB Incoterm$"
        Me.uchIncotermKunde.ValueLock = True
        '
        'uchVertragKunde
        '
        Me.uchVertragKunde.Location = New System.Drawing.Point(345, 45)
        Me.uchVertragKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertragKunde.Name = "uchVertragKunde"
        Me.uchVertragKunde.Size = New System.Drawing.Size(340, 20)
        Me.uchVertragKunde.TabIndex = 11
        Me.uchVertragKunde.ValueCaption = "SB-Nr.$"
        Me.uchVertragKunde.ValueSizeLong = True
        '
        'teDatumBis
        '
        Me.teDatumBis.EditValue = New Date(CType(0, Long))
        Me.teDatumBis.Location = New System.Drawing.Point(195, 85)
        Me.teDatumBis.Name = "teDatumBis"
        Me.teDatumBis.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.teDatumBis.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.teDatumBis.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teDatumBis.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teDatumBis.Properties.EditFormat.FormatString = "HH:mm"
        Me.teDatumBis.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teDatumBis.Properties.Mask.EditMask = "HH:mm"
        Me.teDatumBis.Size = New System.Drawing.Size(55, 20)
        Me.teDatumBis.TabIndex = 6
        '
        'teDatumVon
        '
        Me.teDatumVon.EditValue = New Date(CType(0, Long))
        Me.teDatumVon.Location = New System.Drawing.Point(195, 65)
        Me.teDatumVon.Name = "teDatumVon"
        Me.teDatumVon.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.teDatumVon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.teDatumVon.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teDatumVon.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teDatumVon.Properties.EditFormat.FormatString = "HH:mm"
        Me.teDatumVon.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teDatumVon.Properties.Mask.EditMask = "HH:mm"
        Me.teDatumVon.Size = New System.Drawing.Size(55, 20)
        Me.teDatumVon.TabIndex = 4
        '
        'uchACLOrg
        '
        Me.uchACLOrg.Location = New System.Drawing.Point(5, 105)
        Me.uchACLOrg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchACLOrg.Name = "uchACLOrg"
        Me.uchACLOrg.Size = New System.Drawing.Size(340, 20)
        Me.uchACLOrg.TabIndex = 7
        Me.uchACLOrg.ValueCaption = "Org. Einheit$"
        Me.uchACLOrg.ValueRequired = True
        '
        'uctVertragNrExt
        '
        Me.uctVertragNrExt.Location = New System.Drawing.Point(685, 45)
        Me.uctVertragNrExt.Margin = New System.Windows.Forms.Padding(0)
        Me.uctVertragNrExt.Name = "uctVertragNrExt"
        Me.uctVertragNrExt.Size = New System.Drawing.Size(235, 20)
        Me.uctVertragNrExt.TabIndex = 12
        Me.uctVertragNrExt.ValueCaption = "SB Nr. Bezeichnung$"
        Me.uctVertragNrExt.ValueCaptionVisible = False
        Me.uctVertragNrExt.ValueLongVisible = False
        Me.uctVertragNrExt.ValueMaxLenght = 50
        Me.uctVertragNrExt.ValueSizeLong = True
        Me.uctVertragNrExt.ValueWidth = 235
        '
        'uchIncoterm
        '
        Me.uchIncoterm.Location = New System.Drawing.Point(345, 25)
        Me.uchIncoterm.Margin = New System.Windows.Forms.Padding(0)
        Me.uchIncoterm.Name = "uchIncoterm"
        Me.uchIncoterm.Size = New System.Drawing.Size(340, 20)
        Me.uchIncoterm.TabIndex = 10
        Me.uchIncoterm.TabStop = False
        Me.uchIncoterm.ValueCaption = "KV Incoterm$"
        Me.uchIncoterm.ValueLock = True
        '
        'uchVertragKV
        '
        Me.uchVertragKV.Location = New System.Drawing.Point(345, 5)
        Me.uchVertragKV.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertragKV.Name = "uchVertragKV"
        Me.uchVertragKV.Size = New System.Drawing.Size(340, 20)
        Me.uchVertragKV.TabIndex = 8
        Me.uchVertragKV.ValueCaption = "KV-Nr.$"
        Me.uchVertragKV.ValueSizeLong = True
        '
        'ucdDatumBis
        '
        Me.ucdDatumBis.Location = New System.Drawing.Point(5, 85)
        Me.ucdDatumBis.Name = "ucdDatumBis"
        Me.ucdDatumBis.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumBis.TabIndex = 5
        Me.ucdDatumBis.Value = ""
        Me.ucdDatumBis.ValueCaption = "Bereitstellung Bis$"
        Me.ucdDatumBis.ValueLongVisible = False
        '
        'uctProjekt
        '
        Me.uctProjekt.Location = New System.Drawing.Point(5, 45)
        Me.uctProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uctProjekt.Name = "uctProjekt"
        Me.uctProjekt.Size = New System.Drawing.Size(335, 20)
        Me.uctProjekt.TabIndex = 2
        Me.uctProjekt.ValueCaption = "Projekt-Nr. extern$"
        Me.uctProjekt.ValueLongVisible = False
        Me.uctProjekt.ValueMaxLenght = 200
        Me.uctProjekt.ValueSizeLong = True
        '
        'uctNummerExtern
        '
        Me.uctNummerExtern.Location = New System.Drawing.Point(5, 25)
        Me.uctNummerExtern.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummerExtern.Name = "uctNummerExtern"
        Me.uctNummerExtern.Size = New System.Drawing.Size(335, 20)
        Me.uctNummerExtern.TabIndex = 1
        Me.uctNummerExtern.ValueCaption = "Bereitstellung-Nr. extern$"
        Me.uctNummerExtern.ValueLongVisible = False
        Me.uctNummerExtern.ValueMaxLenght = 50
        Me.uctNummerExtern.ValueSizeLong = True
        '
        'ucdDatumVon
        '
        Me.ucdDatumVon.Location = New System.Drawing.Point(5, 65)
        Me.ucdDatumVon.Name = "ucdDatumVon"
        Me.ucdDatumVon.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumVon.TabIndex = 3
        Me.ucdDatumVon.Value = ""
        Me.ucdDatumVon.ValueCaption = "Bereitstellung Von$"
        Me.ucdDatumVon.ValueLongVisible = False
        Me.ucdDatumVon.ValueRequired = True
        '
        'uctNummer
        '
        Me.uctNummer.Location = New System.Drawing.Point(5, 5)
        Me.uctNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummer.Name = "uctNummer"
        Me.uctNummer.Size = New System.Drawing.Size(335, 20)
        Me.uctNummer.TabIndex = 0
        Me.uctNummer.TabStop = False
        Me.uctNummer.Value = "~"
        Me.uctNummer.ValueCaption = "Bereitstellung-Nr.$"
        Me.uctNummer.ValueLock = True
        Me.uctNummer.ValueLongVisible = False
        Me.uctNummer.ValueMaxLenght = 50
        Me.uctNummer.ValueRequired = True
        Me.uctNummer.ValueSizeLong = True
        '
        'gcControls2
        '
        Me.gcControls2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControls2.Controls.Add(Me.ucnLange)
        Me.gcControls2.Controls.Add(Me.uchSTKL)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAAbholadresse)
        Me.gcControls2.Controls.Add(Me.uchAbholadresse)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIALieferadresse)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIATransporteur)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIALogistikansprechpartner)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIALogistikoordinator)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIASublieferant)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIALieferant)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAEinkaufer)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAKunde)
        Me.gcControls2.Controls.Add(Me.uchGKL)
        Me.gcControls2.Controls.Add(Me.uchHolzart)
        Me.gcControls2.Controls.Add(Me.uchAbfOrt)
        Me.gcControls2.Controls.Add(Me.uchHolzsorte)
        Me.gcControls2.Controls.Add(Me.ucnMengeFreigAbfracht)
        Me.gcControls2.Controls.Add(Me.uctGeoPositionLat)
        Me.gcControls2.Controls.Add(Me.ucnMaxProTagMenge)
        Me.gcControls2.Controls.Add(Me.uchVorschlagFrachter)
        Me.gcControls2.Controls.Add(Me.uccImmerBefahrbar)
        Me.gcControls2.Controls.Add(Me.uctGeoPositionLong)
        Me.gcControls2.Controls.Add(Me.uchME)
        Me.gcControls2.Controls.Add(Me.uchTransportmittel)
        Me.gcControls2.Controls.Add(Me.ucnGesamtMenge)
        Me.gcControls2.Controls.Add(Me.uchVorschlagZieladresse)
        Me.gcControls2.Controls.Add(Me.uchSublieferant)
        Me.gcControls2.Controls.Add(Me.uchLogistikansprechpartner)
        Me.gcControls2.Controls.Add(Me.uchLogistikoordinator)
        Me.gcControls2.Controls.Add(Me.uchLieferant)
        Me.gcControls2.Controls.Add(Me.uchEinkaufer)
        Me.gcControls2.Controls.Add(Me.uchKunde)
        Me.gcControls2.Controls.Add(Me.uctGeoLat)
        Me.gcControls2.Controls.Add(Me.uctGeoLong)
        Me.gcControls2.Location = New System.Drawing.Point(5, 140)
        Me.gcControls2.Name = "gcControls2"
        Me.gcControls2.ShowCaption = False
        Me.gcControls2.Size = New System.Drawing.Size(928, 250)
        Me.gcControls2.TabIndex = 2
        '
        'ucnLange
        '
        Me.ucnLange.Location = New System.Drawing.Point(585, 205)
        Me.ucnLange.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLange.Name = "ucnLange"
        Me.ucnLange.Size = New System.Drawing.Size(340, 20)
        Me.ucnLange.TabIndex = 22
        Me.ucnLange.ValueCaption = "Lange(n)$"
        Me.ucnLange.ValueDecimal = 1
        Me.ucnLange.ValueSize = 3
        '
        'uchSTKL
        '
        Me.uchSTKL.Location = New System.Drawing.Point(585, 185)
        Me.uchSTKL.Margin = New System.Windows.Forms.Padding(0)
        Me.uchSTKL.Name = "uchSTKL"
        Me.uchSTKL.Size = New System.Drawing.Size(340, 20)
        Me.uchSTKL.TabIndex = 21
        Me.uchSTKL.ValueCaption = "STKL$"
        '
        'uctJALVEVIAAbholadresse
        '
        Me.uctJALVEVIAAbholadresse.Location = New System.Drawing.Point(345, 145)
        Me.uctJALVEVIAAbholadresse.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAAbholadresse.Name = "uctJALVEVIAAbholadresse"
        Me.uctJALVEVIAAbholadresse.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAAbholadresse.TabIndex = 59
        Me.uctJALVEVIAAbholadresse.TabStop = False
        Me.uctJALVEVIAAbholadresse.ValueCaptionVisible = False
        Me.uctJALVEVIAAbholadresse.ValueLock = True
        Me.uctJALVEVIAAbholadresse.ValueLongVisible = False
        Me.uctJALVEVIAAbholadresse.ValueMaxLenght = 0
        Me.uctJALVEVIAAbholadresse.ValueWidth = 235
        '
        'uchAbholadresse
        '
        Me.uchAbholadresse.Location = New System.Drawing.Point(5, 145)
        Me.uchAbholadresse.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbholadresse.Name = "uchAbholadresse"
        Me.uchAbholadresse.Size = New System.Drawing.Size(340, 20)
        Me.uchAbholadresse.TabIndex = 7
        Me.uchAbholadresse.ValueCaption = "Abholadresse$"
        '
        'uctJALVEVIALieferadresse
        '
        Me.uctJALVEVIALieferadresse.Location = New System.Drawing.Point(345, 165)
        Me.uctJALVEVIALieferadresse.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIALieferadresse.Name = "uctJALVEVIALieferadresse"
        Me.uctJALVEVIALieferadresse.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIALieferadresse.TabIndex = 57
        Me.uctJALVEVIALieferadresse.TabStop = False
        Me.uctJALVEVIALieferadresse.ValueCaptionVisible = False
        Me.uctJALVEVIALieferadresse.ValueLock = True
        Me.uctJALVEVIALieferadresse.ValueLongVisible = False
        Me.uctJALVEVIALieferadresse.ValueMaxLenght = 0
        Me.uctJALVEVIALieferadresse.ValueWidth = 235
        '
        'uctJALVEVIATransporteur
        '
        Me.uctJALVEVIATransporteur.Location = New System.Drawing.Point(345, 125)
        Me.uctJALVEVIATransporteur.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIATransporteur.Name = "uctJALVEVIATransporteur"
        Me.uctJALVEVIATransporteur.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIATransporteur.TabIndex = 56
        Me.uctJALVEVIATransporteur.TabStop = False
        Me.uctJALVEVIATransporteur.ValueCaptionVisible = False
        Me.uctJALVEVIATransporteur.ValueLock = True
        Me.uctJALVEVIATransporteur.ValueLongVisible = False
        Me.uctJALVEVIATransporteur.ValueMaxLenght = 0
        Me.uctJALVEVIATransporteur.ValueWidth = 235
        '
        'uctJALVEVIALogistikansprechpartner
        '
        Me.uctJALVEVIALogistikansprechpartner.Location = New System.Drawing.Point(345, 105)
        Me.uctJALVEVIALogistikansprechpartner.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIALogistikansprechpartner.Name = "uctJALVEVIALogistikansprechpartner"
        Me.uctJALVEVIALogistikansprechpartner.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIALogistikansprechpartner.TabIndex = 55
        Me.uctJALVEVIALogistikansprechpartner.TabStop = False
        Me.uctJALVEVIALogistikansprechpartner.ValueCaptionVisible = False
        Me.uctJALVEVIALogistikansprechpartner.ValueLock = True
        Me.uctJALVEVIALogistikansprechpartner.ValueLongVisible = False
        Me.uctJALVEVIALogistikansprechpartner.ValueMaxLenght = 0
        Me.uctJALVEVIALogistikansprechpartner.ValueWidth = 235
        '
        'uctJALVEVIALogistikoordinator
        '
        Me.uctJALVEVIALogistikoordinator.Location = New System.Drawing.Point(345, 85)
        Me.uctJALVEVIALogistikoordinator.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIALogistikoordinator.Name = "uctJALVEVIALogistikoordinator"
        Me.uctJALVEVIALogistikoordinator.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIALogistikoordinator.TabIndex = 54
        Me.uctJALVEVIALogistikoordinator.TabStop = False
        Me.uctJALVEVIALogistikoordinator.ValueCaptionVisible = False
        Me.uctJALVEVIALogistikoordinator.ValueLock = True
        Me.uctJALVEVIALogistikoordinator.ValueLongVisible = False
        Me.uctJALVEVIALogistikoordinator.ValueMaxLenght = 0
        Me.uctJALVEVIALogistikoordinator.ValueWidth = 235
        '
        'uctJALVEVIASublieferant
        '
        Me.uctJALVEVIASublieferant.Location = New System.Drawing.Point(345, 65)
        Me.uctJALVEVIASublieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIASublieferant.Name = "uctJALVEVIASublieferant"
        Me.uctJALVEVIASublieferant.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIASublieferant.TabIndex = 50
        Me.uctJALVEVIASublieferant.TabStop = False
        Me.uctJALVEVIASublieferant.ValueCaptionVisible = False
        Me.uctJALVEVIASublieferant.ValueLock = True
        Me.uctJALVEVIASublieferant.ValueLongVisible = False
        Me.uctJALVEVIASublieferant.ValueMaxLenght = 0
        Me.uctJALVEVIASublieferant.ValueWidth = 235
        '
        'uctJALVEVIALieferant
        '
        Me.uctJALVEVIALieferant.Location = New System.Drawing.Point(345, 45)
        Me.uctJALVEVIALieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIALieferant.Name = "uctJALVEVIALieferant"
        Me.uctJALVEVIALieferant.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIALieferant.TabIndex = 49
        Me.uctJALVEVIALieferant.TabStop = False
        Me.uctJALVEVIALieferant.ValueCaptionVisible = False
        Me.uctJALVEVIALieferant.ValueLock = True
        Me.uctJALVEVIALieferant.ValueLongVisible = False
        Me.uctJALVEVIALieferant.ValueMaxLenght = 0
        Me.uctJALVEVIALieferant.ValueWidth = 235
        '
        'uctJALVEVIAEinkaufer
        '
        Me.uctJALVEVIAEinkaufer.Location = New System.Drawing.Point(345, 25)
        Me.uctJALVEVIAEinkaufer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAEinkaufer.Name = "uctJALVEVIAEinkaufer"
        Me.uctJALVEVIAEinkaufer.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAEinkaufer.TabIndex = 48
        Me.uctJALVEVIAEinkaufer.TabStop = False
        Me.uctJALVEVIAEinkaufer.ValueCaptionVisible = False
        Me.uctJALVEVIAEinkaufer.ValueLock = True
        Me.uctJALVEVIAEinkaufer.ValueLongVisible = False
        Me.uctJALVEVIAEinkaufer.ValueMaxLenght = 0
        Me.uctJALVEVIAEinkaufer.ValueWidth = 235
        '
        'uctJALVEVIAKunde
        '
        Me.uctJALVEVIAKunde.Location = New System.Drawing.Point(345, 5)
        Me.uctJALVEVIAKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAKunde.Name = "uctJALVEVIAKunde"
        Me.uctJALVEVIAKunde.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAKunde.TabIndex = 45
        Me.uctJALVEVIAKunde.TabStop = False
        Me.uctJALVEVIAKunde.ValueCaptionVisible = False
        Me.uctJALVEVIAKunde.ValueLock = True
        Me.uctJALVEVIAKunde.ValueLongVisible = False
        Me.uctJALVEVIAKunde.ValueMaxLenght = 0
        Me.uctJALVEVIAKunde.ValueWidth = 235
        '
        'uchGKL
        '
        Me.uchGKL.Location = New System.Drawing.Point(585, 165)
        Me.uchGKL.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGKL.Name = "uchGKL"
        Me.uchGKL.Size = New System.Drawing.Size(340, 20)
        Me.uchGKL.TabIndex = 20
        Me.uchGKL.ValueCaption = "Qualität$"
        '
        'uchHolzart
        '
        Me.uchHolzart.Location = New System.Drawing.Point(585, 145)
        Me.uchHolzart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHolzart.Name = "uchHolzart"
        Me.uchHolzart.Size = New System.Drawing.Size(340, 20)
        Me.uchHolzart.TabIndex = 19
        Me.uchHolzart.ValueCaption = "Holzart$"
        '
        'uchAbfOrt
        '
        Me.uchAbfOrt.Location = New System.Drawing.Point(5, 185)
        Me.uchAbfOrt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfOrt.Name = "uchAbfOrt"
        Me.uchAbfOrt.Size = New System.Drawing.Size(340, 20)
        Me.uchAbfOrt.TabIndex = 9
        Me.uchAbfOrt.ValueCaption = "Abfr. Ort$"
        Me.uchAbfOrt.ValueSizeLong = True
        '
        'uchHolzsorte
        '
        Me.uchHolzsorte.Location = New System.Drawing.Point(585, 125)
        Me.uchHolzsorte.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHolzsorte.Name = "uchHolzsorte"
        Me.uchHolzsorte.Size = New System.Drawing.Size(340, 20)
        Me.uchHolzsorte.TabIndex = 18
        Me.uchHolzsorte.ValueCaption = "Holzsorte$"
        '
        'ucnMengeFreigAbfracht
        '
        Me.ucnMengeFreigAbfracht.Location = New System.Drawing.Point(585, 65)
        Me.ucnMengeFreigAbfracht.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMengeFreigAbfracht.Name = "ucnMengeFreigAbfracht"
        Me.ucnMengeFreigAbfracht.Size = New System.Drawing.Size(340, 20)
        Me.ucnMengeFreigAbfracht.TabIndex = 15
        Me.ucnMengeFreigAbfracht.ValueCaption = "Freig. Abf. Menge"
        Me.ucnMengeFreigAbfracht.ValueDecimal = 3
        Me.ucnMengeFreigAbfracht.ValueSize = 15
        '
        'uctGeoPositionLat
        '
        Me.uctGeoPositionLat.Location = New System.Drawing.Point(5, 205)
        Me.uctGeoPositionLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLat.Name = "uctGeoPositionLat"
        Me.uctGeoPositionLat.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLat.TabIndex = 10
        Me.uctGeoPositionLat.ValueCaption = "Abfr.Ort-Latit(WGS-84)$"
        Me.uctGeoPositionLat.ValueLongVisible = False
        Me.uctGeoPositionLat.ValueMaxLenght = 2147483647
        '
        'ucnMaxProTagMenge
        '
        Me.ucnMaxProTagMenge.Location = New System.Drawing.Point(585, 85)
        Me.ucnMaxProTagMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMaxProTagMenge.Name = "ucnMaxProTagMenge"
        Me.ucnMaxProTagMenge.Size = New System.Drawing.Size(340, 20)
        Me.ucnMaxProTagMenge.TabIndex = 16
        Me.ucnMaxProTagMenge.ValueCaption = "Max-Pro-Tag-Menge$"
        Me.ucnMaxProTagMenge.ValueDecimal = 3
        Me.ucnMaxProTagMenge.ValueSize = 15
        '
        'uchVorschlagFrachter
        '
        Me.uchVorschlagFrachter.Location = New System.Drawing.Point(5, 125)
        Me.uchVorschlagFrachter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVorschlagFrachter.Name = "uchVorschlagFrachter"
        Me.uchVorschlagFrachter.Size = New System.Drawing.Size(340, 20)
        Me.uchVorschlagFrachter.TabIndex = 6
        Me.uchVorschlagFrachter.ValueCaption = "Vorschlag-Frächter$"
        '
        'uccImmerBefahrbar
        '
        Me.uccImmerBefahrbar.Location = New System.Drawing.Point(585, 5)
        Me.uccImmerBefahrbar.Margin = New System.Windows.Forms.Padding(0)
        Me.uccImmerBefahrbar.Name = "uccImmerBefahrbar"
        Me.uccImmerBefahrbar.Size = New System.Drawing.Size(340, 20)
        Me.uccImmerBefahrbar.TabIndex = 12
        Me.uccImmerBefahrbar.ValueCaption = "Immer befahrbar$"
        '
        'uctGeoPositionLong
        '
        Me.uctGeoPositionLong.Location = New System.Drawing.Point(5, 225)
        Me.uctGeoPositionLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLong.Name = "uctGeoPositionLong"
        Me.uctGeoPositionLong.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLong.TabIndex = 11
        Me.uctGeoPositionLong.ValueCaption = "Abfr.Ort-Longit(WGS-84)$"
        Me.uctGeoPositionLong.ValueLongVisible = False
        Me.uctGeoPositionLong.ValueMaxLenght = 2147483647
        '
        'uchME
        '
        Me.uchME.Location = New System.Drawing.Point(585, 105)
        Me.uchME.Margin = New System.Windows.Forms.Padding(0)
        Me.uchME.Name = "uchME"
        Me.uchME.Size = New System.Drawing.Size(340, 20)
        Me.uchME.TabIndex = 17
        Me.uchME.ValueCaption = "Einheit$"
        Me.uchME.ValueRequired = True
        '
        'uchTransportmittel
        '
        Me.uchTransportmittel.Location = New System.Drawing.Point(585, 25)
        Me.uchTransportmittel.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTransportmittel.Name = "uchTransportmittel"
        Me.uchTransportmittel.Size = New System.Drawing.Size(340, 20)
        Me.uchTransportmittel.TabIndex = 13
        Me.uchTransportmittel.ValueCaption = "Transportmittel$"
        '
        'ucnGesamtMenge
        '
        Me.ucnGesamtMenge.Location = New System.Drawing.Point(585, 45)
        Me.ucnGesamtMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnGesamtMenge.Name = "ucnGesamtMenge"
        Me.ucnGesamtMenge.Size = New System.Drawing.Size(340, 20)
        Me.ucnGesamtMenge.TabIndex = 14
        Me.ucnGesamtMenge.ValueCaption = "Gesamt-Menge$"
        Me.ucnGesamtMenge.ValueDecimal = 3
        Me.ucnGesamtMenge.ValueRequired = True
        Me.ucnGesamtMenge.ValueSize = 15
        '
        'uchVorschlagZieladresse
        '
        Me.uchVorschlagZieladresse.Location = New System.Drawing.Point(5, 165)
        Me.uchVorschlagZieladresse.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVorschlagZieladresse.Name = "uchVorschlagZieladresse"
        Me.uchVorschlagZieladresse.Size = New System.Drawing.Size(340, 20)
        Me.uchVorschlagZieladresse.TabIndex = 8
        Me.uchVorschlagZieladresse.ValueCaption = "Vorschlag-Zieladresse$"
        '
        'uchSublieferant
        '
        Me.uchSublieferant.Location = New System.Drawing.Point(5, 65)
        Me.uchSublieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uchSublieferant.Name = "uchSublieferant"
        Me.uchSublieferant.Size = New System.Drawing.Size(340, 20)
        Me.uchSublieferant.TabIndex = 3
        Me.uchSublieferant.ValueCaption = "Sublieferant$"
        '
        'uchLogistikansprechpartner
        '
        Me.uchLogistikansprechpartner.Location = New System.Drawing.Point(5, 105)
        Me.uchLogistikansprechpartner.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLogistikansprechpartner.Name = "uchLogistikansprechpartner"
        Me.uchLogistikansprechpartner.Size = New System.Drawing.Size(340, 20)
        Me.uchLogistikansprechpartner.TabIndex = 5
        Me.uchLogistikansprechpartner.ValueCaption = "Logistikansprechpartner$"
        '
        'uchLogistikoordinator
        '
        Me.uchLogistikoordinator.Location = New System.Drawing.Point(5, 85)
        Me.uchLogistikoordinator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLogistikoordinator.Name = "uchLogistikoordinator"
        Me.uchLogistikoordinator.Size = New System.Drawing.Size(340, 20)
        Me.uchLogistikoordinator.TabIndex = 4
        Me.uchLogistikoordinator.ValueCaption = "Logistikoordinator$"
        '
        'uchLieferant
        '
        Me.uchLieferant.Location = New System.Drawing.Point(5, 45)
        Me.uchLieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferant.Name = "uchLieferant"
        Me.uchLieferant.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferant.TabIndex = 2
        Me.uchLieferant.ValueCaption = "Lieferant$"
        '
        'uchEinkaufer
        '
        Me.uchEinkaufer.Location = New System.Drawing.Point(5, 25)
        Me.uchEinkaufer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinkaufer.Name = "uchEinkaufer"
        Me.uchEinkaufer.Size = New System.Drawing.Size(340, 20)
        Me.uchEinkaufer.TabIndex = 1
        Me.uchEinkaufer.ValueCaption = "Einkäufer$"
        '
        'uchKunde
        '
        Me.uchKunde.Location = New System.Drawing.Point(5, 5)
        Me.uchKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKunde.Name = "uchKunde"
        Me.uchKunde.Size = New System.Drawing.Size(340, 20)
        Me.uchKunde.TabIndex = 0
        Me.uchKunde.ValueCaption = "Kunde$"
        '
        'uctGeoLat
        '
        Me.uctGeoLat.Location = New System.Drawing.Point(185, 185)
        Me.uctGeoLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLat.Name = "uctGeoLat"
        Me.uctGeoLat.Size = New System.Drawing.Size(70, 40)
        Me.uctGeoLat.TabIndex = 32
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
        Me.uctGeoLong.Location = New System.Drawing.Point(185, 205)
        Me.uctGeoLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLong.Name = "uctGeoLong"
        Me.uctGeoLong.Size = New System.Drawing.Size(70, 40)
        Me.uctGeoLong.TabIndex = 33
        Me.uctGeoLong.TabStop = False
        Me.uctGeoLong.ValueCaption = ""
        Me.uctGeoLong.ValueCaptionOnTop = True
        Me.uctGeoLong.ValueLock = True
        Me.uctGeoLong.ValueLongVisible = False
        Me.uctGeoLong.ValueMaxLenght = 2147483647
        Me.uctGeoLong.ValueWidth = 70
        '
        'gcFormUC
        '
        Me.gcFormUC.Controls.Add(Me.XtraScrollableControl1)
        Me.gcFormUC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFormUC.Location = New System.Drawing.Point(0, 0)
        Me.gcFormUC.Name = "gcFormUC"
        Me.gcFormUC.ShowCaption = False
        Me.gcFormUC.Size = New System.Drawing.Size(960, 495)
        Me.gcFormUC.TabIndex = 3
        Me.gcFormUC.Text = "GroupControl1"
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.ucBemDoc)
        Me.XtraScrollableControl1.Controls.Add(Me.gcControls1)
        Me.XtraScrollableControl1.Controls.Add(Me.gcControls2)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(956, 491)
        Me.XtraScrollableControl1.TabIndex = 3
        '
        'ucBemDoc
        '
        Me.ucBemDoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucBemDoc.Id_Kopf = 0
        Me.ucBemDoc.Location = New System.Drawing.Point(5, 395)
        Me.ucBemDoc.Name = "ucBemDoc"
        Me.ucBemDoc.Size = New System.Drawing.Size(930, 260)
        Me.ucBemDoc.TabIndex = 3
        '
        'ucBRIRIVO_ControlsBM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcFormUC)
        Me.Name = "ucBRIRIVO_ControlsBM"
        Me.Size = New System.Drawing.Size(960, 495)
        CType(Me.gcControls1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControls1.ResumeLayout(False)
        CType(Me.teDatumBis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teDatumVon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcControls2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControls2.ResumeLayout(False)
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFormUC.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcControls1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchACLOrg As ObraBex.ucHelp
    Friend WithEvents uctVertragNrExt As ObraBex.ucText
    Friend WithEvents uchIncoterm As ObraBex.ucHelp
    Friend WithEvents uchVertragKV As ObraBex.ucHelp
    Friend WithEvents ucdDatumBis As ObraBex.ucDate
    Friend WithEvents uctProjekt As ObraBex.ucText
    Friend WithEvents uctNummerExtern As ObraBex.ucText
    Friend WithEvents ucdDatumVon As ObraBex.ucDate
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents gcControls2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctJALVEVIAAbholadresse As ObraBex.ucText
    Friend WithEvents uchAbholadresse As ObraBex.ucHelp
    Friend WithEvents uctJALVEVIALieferadresse As ObraBex.ucText
    Friend WithEvents uctJALVEVIATransporteur As ObraBex.ucText
    Friend WithEvents uctJALVEVIALogistikansprechpartner As ObraBex.ucText
    Friend WithEvents uctJALVEVIALogistikoordinator As ObraBex.ucText
    Friend WithEvents uctJALVEVIASublieferant As ObraBex.ucText
    Friend WithEvents uctJALVEVIALieferant As ObraBex.ucText
    Friend WithEvents uctJALVEVIAEinkaufer As ObraBex.ucText
    Friend WithEvents uctJALVEVIAKunde As ObraBex.ucText
    Friend WithEvents uchGKL As ObraBex.ucHelp
    Friend WithEvents uchHolzart As ObraBex.ucHelp
    Friend WithEvents uchAbfOrt As ObraBex.ucHelp
    Friend WithEvents uchHolzsorte As ObraBex.ucHelp
    Friend WithEvents ucnMengeFreigAbfracht As ObraBex.ucNumber
    Friend WithEvents uctGeoPositionLat As ObraBex.ucText
    Friend WithEvents ucnMaxProTagMenge As ObraBex.ucNumber
    Friend WithEvents uchVorschlagFrachter As ObraBex.ucHelp
    Friend WithEvents uccImmerBefahrbar As ObraBex.ucCheckbox
    Friend WithEvents uctGeoPositionLong As ObraBex.ucText
    Friend WithEvents uchME As ObraBex.ucHelp
    Friend WithEvents uchTransportmittel As ObraBex.ucHelp
    Friend WithEvents ucnGesamtMenge As ObraBex.ucNumber
    Friend WithEvents uchVorschlagZieladresse As ObraBex.ucHelp
    Friend WithEvents uchSublieferant As ObraBex.ucHelp
    Friend WithEvents uchLogistikansprechpartner As ObraBex.ucHelp
    Friend WithEvents uchLogistikoordinator As ObraBex.ucHelp
    Friend WithEvents uchLieferant As ObraBex.ucHelp
    Friend WithEvents uchEinkaufer As ObraBex.ucHelp
    Friend WithEvents uchKunde As ObraBex.ucHelp
    Friend WithEvents uctGeoLat As ObraBex.ucText
    Friend WithEvents uctGeoLong As ObraBex.ucText
    Friend WithEvents teDatumBis As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents teDatumVon As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents uctVertragNrExtKV As ObraBex.ucText
    Friend WithEvents uchIncotermKunde As ObraBex.ucHelp
    Friend WithEvents uchVertragKunde As ObraBex.ucHelp
    Friend WithEvents ucnLange As ObraBex.ucNumber
    Friend WithEvents uchSTKL As ObraBex.ucHelp
    Friend WithEvents gcFormUC As DevExpress.XtraEditors.GroupControl
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents ucBemDoc As ucBRIRIVO_ControlsBemDoc
    Friend WithEvents uctPoiSymbol As ObraBex.ucText
End Class
