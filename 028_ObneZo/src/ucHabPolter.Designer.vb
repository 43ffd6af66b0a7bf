<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabPolter
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.xtcPolterdaten = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpPolter = New DevExpress.XtraTab.XtraTabPage()
        Me.gcPolter = New DevExpress.XtraEditors.GroupControl()
        Me.xscPolter = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.uccFreiCheck5Polter = New ObraBex.WfpCheckEdit()
        Me.uccFreiCheck4Polter = New ObraBex.WfpCheckEdit()
        Me.uccFreiCheck3Polter = New ObraBex.WfpCheckEdit()
        Me.uccFreiCheck2Polter = New ObraBex.WfpCheckEdit()
        Me.uccFreiCheck1Polter = New ObraBex.WfpCheckEdit()
        Me.uctFreiText5Polter = New ObraBex.MidetorTextEdit()
        Me.uctFreiText4Polter = New ObraBex.MidetorTextEdit()
        Me.uctFreiText3Polter = New ObraBex.MidetorTextEdit()
        Me.uctFreiText2Polter = New ObraBex.MidetorTextEdit()
        Me.uctFreiText1Polter = New ObraBex.MidetorTextEdit()
        Me.ucdFreiDatum5Polter = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum4Polter = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum3Polter = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum2Polter = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum1Polter = New ObraBex.MidetorDateEdit()
        Me.ucnFreiNum5Polter = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum4Polter = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum3Polter = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum2Polter = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum1Polter = New ObraBex.MidetorNumberEdit()
        Me.uchRelTable10Polter = New ObraBex.WfpHelpEdit()
        Me.uchRelTable9Polter = New ObraBex.WfpHelpEdit()
        Me.uchRelTable8Polter = New ObraBex.WfpHelpEdit()
        Me.uchRelTable7Polter = New ObraBex.WfpHelpEdit()
        Me.uchRelTable6Polter = New ObraBex.WfpHelpEdit()
        Me.uchRelTable5Polter = New ObraBex.WfpHelpEdit()
        Me.uchRelTable4Polter = New ObraBex.WfpHelpEdit()
        Me.uchRelTable3Polter = New ObraBex.WfpHelpEdit()
        Me.uchRelTable2Polter = New ObraBex.WfpHelpEdit()
        Me.uchRelTable1Polter = New ObraBex.WfpHelpEdit()
        Me.ucRTFBemPolExtern = New ObraBex.MidetorRtfEdit()
        Me.ucRTFBemerkungPol = New ObraBex.MidetorRtfEdit()
        Me.uchAdrAnsprechWB = New ObraBex.WfpHelpEdit()
        Me.uchGemeinde = New ObraBex.WfpHelpEdit()
        Me.ucrLagerPlatz = New ObraBex.MidetorRtfEdit()
        Me.uctGeoSridLat = New ObraBex.MidetorTextEdit()
        Me.uctGeoSridLong = New ObraBex.MidetorTextEdit()
        Me.ucnNL_PID = New ObraBex.MidetorNumberEdit()
        Me.uccHolzschutz = New ObraBex.WfpCheckEdit()
        Me.uchWegeZustand = New ObraBex.WfpHelpEdit()
        Me.ucdPolter = New ObraBex.MidetorDateEdit()
        Me.uchAbfuhrstatus = New ObraBex.WfpHelpEdit()
        Me.uctGeoLat = New ObraBex.MidetorTextEdit()
        Me.uctGeoLong = New ObraBex.MidetorTextEdit()
        Me.uctGeoPositionLong = New ObraBex.MidetorTextEdit()
        Me.uctGeoPositionLat = New ObraBex.MidetorTextEdit()
        Me.uctNummerPol = New ObraBex.MidetorTextEdit()
        Me.xtpPolterDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.ucDocPolter = New ObneZo.ucHabDokument()
        CType(Me.xtcPolterdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcPolterdaten.SuspendLayout()
        Me.xtpPolter.SuspendLayout()
        CType(Me.gcPolter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPolter.SuspendLayout()
        Me.xscPolter.SuspendLayout()
        Me.xtpPolterDoc.SuspendLayout()
        Me.SuspendLayout()
        '
        'xtcPolterdaten
        '
        Me.xtcPolterdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcPolterdaten.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcPolterdaten.Location = New System.Drawing.Point(0, 0)
        Me.xtcPolterdaten.Name = "xtcPolterdaten"
        Me.xtcPolterdaten.SelectedTabPage = Me.xtpPolter
        Me.xtcPolterdaten.Size = New System.Drawing.Size(740, 715)
        Me.xtcPolterdaten.TabIndex = 3
        Me.xtcPolterdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpPolter, Me.xtpPolterDoc})
        '
        'xtpPolter
        '
        Me.xtpPolter.Controls.Add(Me.gcPolter)
        Me.xtpPolter.Name = "xtpPolter"
        Me.xtpPolter.Size = New System.Drawing.Size(738, 690)
        Me.xtpPolter.Text = "Polterdaten$"
        '
        'gcPolter
        '
        Me.gcPolter.AllowHtmlText = True
        Me.gcPolter.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcPolter.Controls.Add(Me.xscPolter)
        Me.gcPolter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPolter.Location = New System.Drawing.Point(0, 0)
        Me.gcPolter.Name = "gcPolter"
        Me.gcPolter.ShowCaption = False
        Me.gcPolter.Size = New System.Drawing.Size(738, 690)
        Me.gcPolter.TabIndex = 0
        '
        'xscPolter
        '
        Me.xscPolter.AutoScrollMargin = New System.Drawing.Size(5, 5)
        Me.xscPolter.Controls.Add(Me.uccFreiCheck5Polter)
        Me.xscPolter.Controls.Add(Me.uccFreiCheck4Polter)
        Me.xscPolter.Controls.Add(Me.uccFreiCheck3Polter)
        Me.xscPolter.Controls.Add(Me.uccFreiCheck2Polter)
        Me.xscPolter.Controls.Add(Me.uccFreiCheck1Polter)
        Me.xscPolter.Controls.Add(Me.uctFreiText5Polter)
        Me.xscPolter.Controls.Add(Me.uctFreiText4Polter)
        Me.xscPolter.Controls.Add(Me.uctFreiText3Polter)
        Me.xscPolter.Controls.Add(Me.uctFreiText2Polter)
        Me.xscPolter.Controls.Add(Me.uctFreiText1Polter)
        Me.xscPolter.Controls.Add(Me.ucdFreiDatum5Polter)
        Me.xscPolter.Controls.Add(Me.ucdFreiDatum4Polter)
        Me.xscPolter.Controls.Add(Me.ucdFreiDatum3Polter)
        Me.xscPolter.Controls.Add(Me.ucdFreiDatum2Polter)
        Me.xscPolter.Controls.Add(Me.ucdFreiDatum1Polter)
        Me.xscPolter.Controls.Add(Me.ucnFreiNum5Polter)
        Me.xscPolter.Controls.Add(Me.ucnFreiNum4Polter)
        Me.xscPolter.Controls.Add(Me.ucnFreiNum3Polter)
        Me.xscPolter.Controls.Add(Me.ucnFreiNum2Polter)
        Me.xscPolter.Controls.Add(Me.ucnFreiNum1Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable10Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable9Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable8Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable7Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable6Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable5Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable4Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable3Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable2Polter)
        Me.xscPolter.Controls.Add(Me.uchRelTable1Polter)
        Me.xscPolter.Controls.Add(Me.ucRTFBemPolExtern)
        Me.xscPolter.Controls.Add(Me.ucRTFBemerkungPol)
        Me.xscPolter.Controls.Add(Me.uchAdrAnsprechWB)
        Me.xscPolter.Controls.Add(Me.uchGemeinde)
        Me.xscPolter.Controls.Add(Me.ucrLagerPlatz)
        Me.xscPolter.Controls.Add(Me.uctGeoSridLat)
        Me.xscPolter.Controls.Add(Me.uctGeoSridLong)
        Me.xscPolter.Controls.Add(Me.ucnNL_PID)
        Me.xscPolter.Controls.Add(Me.uccHolzschutz)
        Me.xscPolter.Controls.Add(Me.uchWegeZustand)
        Me.xscPolter.Controls.Add(Me.ucdPolter)
        Me.xscPolter.Controls.Add(Me.uchAbfuhrstatus)
        Me.xscPolter.Controls.Add(Me.uctGeoLat)
        Me.xscPolter.Controls.Add(Me.uctGeoLong)
        Me.xscPolter.Controls.Add(Me.uctGeoPositionLong)
        Me.xscPolter.Controls.Add(Me.uctGeoPositionLat)
        Me.xscPolter.Controls.Add(Me.uctNummerPol)
        Me.xscPolter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xscPolter.Location = New System.Drawing.Point(0, 0)
        Me.xscPolter.Name = "xscPolter"
        Me.xscPolter.Size = New System.Drawing.Size(738, 690)
        Me.xscPolter.TabIndex = 0
        '
        'uccFreiCheck5Polter
        '
        Me.uccFreiCheck5Polter.Location = New System.Drawing.Point(375, 620)
        Me.uccFreiCheck5Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck5Polter.Name = "uccFreiCheck5Polter"
        Me.uccFreiCheck5Polter.TabIndex = 40
        Me.uccFreiCheck5Polter.ValueCaption = "Freihäkchen5$"
        '
        'uccFreiCheck4Polter
        '
        Me.uccFreiCheck4Polter.Location = New System.Drawing.Point(185, 650)
        Me.uccFreiCheck4Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck4Polter.Name = "uccFreiCheck4Polter"
        Me.uccFreiCheck4Polter.TabIndex = 42
        Me.uccFreiCheck4Polter.ValueCaption = "Freihäkchen4$"
        '
        'uccFreiCheck3Polter
        '
        Me.uccFreiCheck3Polter.Location = New System.Drawing.Point(185, 620)
        Me.uccFreiCheck3Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck3Polter.Name = "uccFreiCheck3Polter"
        Me.uccFreiCheck3Polter.TabIndex = 39
        Me.uccFreiCheck3Polter.ValueCaption = "Freihäkchen3$"
        '
        'uccFreiCheck2Polter
        '
        Me.uccFreiCheck2Polter.Location = New System.Drawing.Point(5, 650)
        Me.uccFreiCheck2Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck2Polter.Name = "uccFreiCheck2Polter"
        Me.uccFreiCheck2Polter.TabIndex = 41
        Me.uccFreiCheck2Polter.ValueCaption = "Freihäkchen2$"
        '
        'uccFreiCheck1Polter
        '
        Me.uccFreiCheck1Polter.Location = New System.Drawing.Point(5, 620)
        Me.uccFreiCheck1Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiCheck1Polter.Name = "uccFreiCheck1Polter"
        Me.uccFreiCheck1Polter.TabIndex = 38
        Me.uccFreiCheck1Polter.ValueCaption = "Freihäkchen1$"
        '
        'uctFreiText5Polter
        '
        Me.uctFreiText5Polter.Location = New System.Drawing.Point(5, 585)
        Me.uctFreiText5Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5Polter.Name = "uctFreiText5Polter"
        Me.uctFreiText5Polter.TabIndex = 27
        Me.uctFreiText5Polter.ValueCaption = "Freitext5$"
        Me.uctFreiText5Polter.ValueMaxLenght = 50
        '
        'uctFreiText4Polter
        '
        Me.uctFreiText4Polter.Location = New System.Drawing.Point(5, 555)
        Me.uctFreiText4Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4Polter.Name = "uctFreiText4Polter"
        Me.uctFreiText4Polter.TabIndex = 26
        Me.uctFreiText4Polter.ValueCaption = "Freitext4$"
        Me.uctFreiText4Polter.ValueMaxLenght = 50
        '
        'uctFreiText3Polter
        '
        Me.uctFreiText3Polter.Location = New System.Drawing.Point(5, 525)
        Me.uctFreiText3Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3Polter.Name = "uctFreiText3Polter"
        Me.uctFreiText3Polter.TabIndex = 25
        Me.uctFreiText3Polter.ValueCaption = "Freitext3$"
        Me.uctFreiText3Polter.ValueMaxLenght = 50
        '
        'uctFreiText2Polter
        '
        Me.uctFreiText2Polter.Location = New System.Drawing.Point(5, 495)
        Me.uctFreiText2Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2Polter.Name = "uctFreiText2Polter"
        Me.uctFreiText2Polter.TabIndex = 24
        Me.uctFreiText2Polter.ValueCaption = "Freitext2$"
        Me.uctFreiText2Polter.ValueMaxLenght = 50
        '
        'uctFreiText1Polter
        '
        Me.uctFreiText1Polter.Location = New System.Drawing.Point(5, 465)
        Me.uctFreiText1Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1Polter.Name = "uctFreiText1Polter"
        Me.uctFreiText1Polter.TabIndex = 23
        Me.uctFreiText1Polter.ValueCaption = "Freitext1$"
        Me.uctFreiText1Polter.ValueMaxLenght = 50
        '
        'ucdFreiDatum5Polter
        '
        Me.ucdFreiDatum5Polter.Location = New System.Drawing.Point(555, 585)
        Me.ucdFreiDatum5Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum5Polter.Name = "ucdFreiDatum5Polter"
        Me.ucdFreiDatum5Polter.TabIndex = 37
        Me.ucdFreiDatum5Polter.Value = ""
        Me.ucdFreiDatum5Polter.ValueCaption = "Freidatum5$"
        '
        'ucdFreiDatum4Polter
        '
        Me.ucdFreiDatum4Polter.Location = New System.Drawing.Point(555, 555)
        Me.ucdFreiDatum4Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum4Polter.Name = "ucdFreiDatum4Polter"
        Me.ucdFreiDatum4Polter.TabIndex = 36
        Me.ucdFreiDatum4Polter.Value = ""
        Me.ucdFreiDatum4Polter.ValueCaption = "Freidatum4$"
        '
        'ucdFreiDatum3Polter
        '
        Me.ucdFreiDatum3Polter.Location = New System.Drawing.Point(555, 525)
        Me.ucdFreiDatum3Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum3Polter.Name = "ucdFreiDatum3Polter"
        Me.ucdFreiDatum3Polter.TabIndex = 35
        Me.ucdFreiDatum3Polter.Value = ""
        Me.ucdFreiDatum3Polter.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2Polter
        '
        Me.ucdFreiDatum2Polter.Location = New System.Drawing.Point(555, 495)
        Me.ucdFreiDatum2Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum2Polter.Name = "ucdFreiDatum2Polter"
        Me.ucdFreiDatum2Polter.TabIndex = 34
        Me.ucdFreiDatum2Polter.Value = ""
        Me.ucdFreiDatum2Polter.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1Polter
        '
        Me.ucdFreiDatum1Polter.Location = New System.Drawing.Point(555, 465)
        Me.ucdFreiDatum1Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum1Polter.Name = "ucdFreiDatum1Polter"
        Me.ucdFreiDatum1Polter.TabIndex = 33
        Me.ucdFreiDatum1Polter.Value = ""
        Me.ucdFreiDatum1Polter.ValueCaption = "Freidatum1$"
        '
        'ucnFreiNum5Polter
        '
        Me.ucnFreiNum5Polter.Location = New System.Drawing.Point(375, 585)
        Me.ucnFreiNum5Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5Polter.Name = "ucnFreiNum5Polter"
        Me.ucnFreiNum5Polter.TabIndex = 32
        Me.ucnFreiNum5Polter.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5Polter.ValueDecimal = 2
        Me.ucnFreiNum5Polter.ValueMinus = True
        '
        'ucnFreiNum4Polter
        '
        Me.ucnFreiNum4Polter.Location = New System.Drawing.Point(375, 555)
        Me.ucnFreiNum4Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4Polter.Name = "ucnFreiNum4Polter"
        Me.ucnFreiNum4Polter.TabIndex = 31
        Me.ucnFreiNum4Polter.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4Polter.ValueDecimal = 2
        Me.ucnFreiNum4Polter.ValueMinus = True
        '
        'ucnFreiNum3Polter
        '
        Me.ucnFreiNum3Polter.Location = New System.Drawing.Point(375, 525)
        Me.ucnFreiNum3Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3Polter.Name = "ucnFreiNum3Polter"
        Me.ucnFreiNum3Polter.TabIndex = 30
        Me.ucnFreiNum3Polter.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3Polter.ValueDecimal = 2
        Me.ucnFreiNum3Polter.ValueMinus = True
        '
        'ucnFreiNum2Polter
        '
        Me.ucnFreiNum2Polter.Location = New System.Drawing.Point(375, 495)
        Me.ucnFreiNum2Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2Polter.Name = "ucnFreiNum2Polter"
        Me.ucnFreiNum2Polter.TabIndex = 29
        Me.ucnFreiNum2Polter.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2Polter.ValueDecimal = 2
        Me.ucnFreiNum2Polter.ValueMinus = True
        '
        'ucnFreiNum1Polter
        '
        Me.ucnFreiNum1Polter.Location = New System.Drawing.Point(375, 465)
        Me.ucnFreiNum1Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1Polter.Name = "ucnFreiNum1Polter"
        Me.ucnFreiNum1Polter.TabIndex = 28
        Me.ucnFreiNum1Polter.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1Polter.ValueDecimal = 2
        Me.ucnFreiNum1Polter.ValueMinus = True
        '
        'uchRelTable10Polter
        '
        Me.uchRelTable10Polter.Location = New System.Drawing.Point(375, 430)
        Me.uchRelTable10Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable10Polter.Name = "uchRelTable10Polter"
        Me.uchRelTable10Polter.TabIndex = 22
        Me.uchRelTable10Polter.ValueCaption = "Reltable10$"
        Me.uchRelTable10Polter.ValueDataTableSQL = Nothing
        '
        'uchRelTable9Polter
        '
        Me.uchRelTable9Polter.Location = New System.Drawing.Point(375, 400)
        Me.uchRelTable9Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable9Polter.Name = "uchRelTable9Polter"
        Me.uchRelTable9Polter.TabIndex = 21
        Me.uchRelTable9Polter.ValueCaption = "Reltable9$"
        Me.uchRelTable9Polter.ValueDataTableSQL = Nothing
        '
        'uchRelTable8Polter
        '
        Me.uchRelTable8Polter.Location = New System.Drawing.Point(375, 370)
        Me.uchRelTable8Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable8Polter.Name = "uchRelTable8Polter"
        Me.uchRelTable8Polter.TabIndex = 20
        Me.uchRelTable8Polter.ValueCaption = "Reltable8$"
        Me.uchRelTable8Polter.ValueDataTableSQL = Nothing
        '
        'uchRelTable7Polter
        '
        Me.uchRelTable7Polter.Location = New System.Drawing.Point(375, 340)
        Me.uchRelTable7Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable7Polter.Name = "uchRelTable7Polter"
        Me.uchRelTable7Polter.TabIndex = 19
        Me.uchRelTable7Polter.ValueCaption = "Reltable7$"
        Me.uchRelTable7Polter.ValueDataTableSQL = Nothing
        '
        'uchRelTable6Polter
        '
        Me.uchRelTable6Polter.Location = New System.Drawing.Point(375, 310)
        Me.uchRelTable6Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable6Polter.Name = "uchRelTable6Polter"
        Me.uchRelTable6Polter.TabIndex = 18
        Me.uchRelTable6Polter.ValueCaption = "Reltable6$"
        Me.uchRelTable6Polter.ValueDataTableSQL = Nothing
        '
        'uchRelTable5Polter
        '
        Me.uchRelTable5Polter.Location = New System.Drawing.Point(5, 430)
        Me.uchRelTable5Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5Polter.Name = "uchRelTable5Polter"
        Me.uchRelTable5Polter.TabIndex = 17
        Me.uchRelTable5Polter.ValueCaption = "Reltable5$"
        Me.uchRelTable5Polter.ValueDataTableSQL = Nothing
        '
        'uchRelTable4Polter
        '
        Me.uchRelTable4Polter.Location = New System.Drawing.Point(5, 400)
        Me.uchRelTable4Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4Polter.Name = "uchRelTable4Polter"
        Me.uchRelTable4Polter.TabIndex = 16
        Me.uchRelTable4Polter.ValueCaption = "Reltable4$"
        Me.uchRelTable4Polter.ValueDataTableSQL = Nothing
        '
        'uchRelTable3Polter
        '
        Me.uchRelTable3Polter.Location = New System.Drawing.Point(5, 370)
        Me.uchRelTable3Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3Polter.Name = "uchRelTable3Polter"
        Me.uchRelTable3Polter.TabIndex = 15
        Me.uchRelTable3Polter.ValueCaption = "Reltable3$"
        Me.uchRelTable3Polter.ValueDataTableSQL = Nothing
        '
        'uchRelTable2Polter
        '
        Me.uchRelTable2Polter.Location = New System.Drawing.Point(5, 340)
        Me.uchRelTable2Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2Polter.Name = "uchRelTable2Polter"
        Me.uchRelTable2Polter.TabIndex = 14
        Me.uchRelTable2Polter.ValueCaption = "Reltable2$"
        Me.uchRelTable2Polter.ValueDataTableSQL = Nothing
        '
        'uchRelTable1Polter
        '
        Me.uchRelTable1Polter.Location = New System.Drawing.Point(5, 310)
        Me.uchRelTable1Polter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1Polter.Name = "uchRelTable1Polter"
        Me.uchRelTable1Polter.TabIndex = 13
        Me.uchRelTable1Polter.ValueCaption = "Reltable1$"
        Me.uchRelTable1Polter.ValueDataTableSQL = Nothing
        '
        'ucRTFBemPolExtern
        '
        Me.ucRTFBemPolExtern.Location = New System.Drawing.Point(365, 165)
        Me.ucRTFBemPolExtern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucRTFBemPolExtern.Name = "ucRTFBemPolExtern"
        Me.ucRTFBemPolExtern.Size = New System.Drawing.Size(365, 80)
        Me.ucRTFBemPolExtern.TabIndex = 12
        Me.ucRTFBemPolExtern.ValueCaption = "Bemerkung$"
        Me.ucRTFBemPolExtern.ValueMaxLenght = 2000
        '
        'ucRTFBemerkungPol
        '
        Me.ucRTFBemerkungPol.Location = New System.Drawing.Point(365, 85)
        Me.ucRTFBemerkungPol.Margin = New System.Windows.Forms.Padding(0)
        Me.ucRTFBemerkungPol.Name = "ucRTFBemerkungPol"
        Me.ucRTFBemerkungPol.Size = New System.Drawing.Size(365, 75)
        Me.ucRTFBemerkungPol.TabIndex = 11
        Me.ucRTFBemerkungPol.ValueCaption = "Bemerkung$"
        Me.ucRTFBemerkungPol.ValueMaxLenght = 2000
        '
        'uchAdrAnsprechWB
        '
        Me.uchAdrAnsprechWB.Location = New System.Drawing.Point(5, 155)
        Me.uchAdrAnsprechWB.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrAnsprechWB.Name = "uchAdrAnsprechWB"
        Me.uchAdrAnsprechWB.TabIndex = 5
        Me.uchAdrAnsprechWB.ValueCaption = "Holzkauf Anspp.$"
        Me.uchAdrAnsprechWB.ValueDataTableSQL = Nothing
        '
        'uchGemeinde
        '
        Me.uchGemeinde.Location = New System.Drawing.Point(5, 125)
        Me.uchGemeinde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGemeinde.Name = "uchGemeinde"
        Me.uchGemeinde.TabIndex = 4
        Me.uchGemeinde.ValueCaption = "Gemeinde$"
        Me.uchGemeinde.ValueDataTableSQL = Nothing
        '
        'ucrLagerPlatz
        '
        Me.ucrLagerPlatz.Location = New System.Drawing.Point(365, 5)
        Me.ucrLagerPlatz.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrLagerPlatz.Name = "ucrLagerPlatz"
        Me.ucrLagerPlatz.Size = New System.Drawing.Size(365, 75)
        Me.ucrLagerPlatz.TabIndex = 10
        Me.ucrLagerPlatz.ValueCaption = "Lagerplatz$"
        Me.ucrLagerPlatz.ValueMaxLenght = 150
        '
        'uctGeoSridLat
        '
        Me.uctGeoSridLat.Location = New System.Drawing.Point(275, 245)
        Me.uctGeoSridLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoSridLat.Name = "uctGeoSridLat"
        Me.uctGeoSridLat.TabIndex = 31
        Me.uctGeoSridLat.TabStop = False
        Me.uctGeoSridLat.ValueCaption = ""
        Me.uctGeoSridLat.ValueCaptionPosition = ObraBex.MidetorCaptionPosition.Top
        Me.uctGeoSridLat.ValueCustomWidth = 80
        Me.uctGeoSridLat.ValueEditorSize = ObraBex.MidetorEditorSize.Small
        Me.uctGeoSridLat.ValueLock = True
        Me.uctGeoSridLat.ValueMaxLenght = 0
        '
        'uctGeoSridLong
        '
        Me.uctGeoSridLong.Location = New System.Drawing.Point(275, 275)
        Me.uctGeoSridLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoSridLong.Name = "uctGeoSridLong"
        Me.uctGeoSridLong.TabIndex = 27
        Me.uctGeoSridLong.TabStop = False
        Me.uctGeoSridLong.ValueCaption = ""
        Me.uctGeoSridLong.ValueCaptionPosition = ObraBex.MidetorCaptionPosition.Top
        Me.uctGeoSridLong.ValueCustomWidth = 80
        Me.uctGeoSridLong.ValueEditorSize = ObraBex.MidetorEditorSize.Small
        Me.uctGeoSridLong.ValueLock = True
        Me.uctGeoSridLong.ValueMaxLenght = 0
        '
        'ucnNL_PID
        '
        Me.ucnNL_PID.Location = New System.Drawing.Point(5, 185)
        Me.ucnNL_PID.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNL_PID.Name = "ucnNL_PID"
        Me.ucnNL_PID.TabIndex = 6
        Me.ucnNL_PID.TabStop = False
        Me.ucnNL_PID.ValueCaption = "PID NL$"
        Me.ucnNL_PID.ValueLock = True
        '
        'uccHolzschutz
        '
        Me.uccHolzschutz.Location = New System.Drawing.Point(5, 215)
        Me.uccHolzschutz.Margin = New System.Windows.Forms.Padding(0)
        Me.uccHolzschutz.Name = "uccHolzschutz"
        Me.uccHolzschutz.TabIndex = 7
        Me.uccHolzschutz.ValueCaption = "Holzschutz$"
        '
        'uchWegeZustand
        '
        Me.uchWegeZustand.Location = New System.Drawing.Point(5, 95)
        Me.uchWegeZustand.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWegeZustand.Name = "uchWegeZustand"
        Me.uchWegeZustand.TabIndex = 3
        Me.uchWegeZustand.ValueCaption = "Wegezustand$"
        Me.uchWegeZustand.ValueDataTableSQL = Nothing
        '
        'ucdPolter
        '
        Me.ucdPolter.Location = New System.Drawing.Point(5, 35)
        Me.ucdPolter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdPolter.Name = "ucdPolter"
        Me.ucdPolter.TabIndex = 1
        Me.ucdPolter.Value = ""
        Me.ucdPolter.ValueCaption = "Polterdatum$"
        Me.ucdPolter.ValueRequired = True
        '
        'uchAbfuhrstatus
        '
        Me.uchAbfuhrstatus.Location = New System.Drawing.Point(5, 65)
        Me.uchAbfuhrstatus.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfuhrstatus.Name = "uchAbfuhrstatus"
        Me.uchAbfuhrstatus.TabIndex = 2
        Me.uchAbfuhrstatus.ValueCaption = "Abfuhrstatus$"
        Me.uchAbfuhrstatus.ValueDataTableSQL = Nothing
        '
        'uctGeoLat
        '
        Me.uctGeoLat.Location = New System.Drawing.Point(185, 245)
        Me.uctGeoLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLat.Name = "uctGeoLat"
        Me.uctGeoLat.TabIndex = 24
        Me.uctGeoLat.TabStop = False
        Me.uctGeoLat.ValueCaption = ""
        Me.uctGeoLat.ValueCaptionPosition = ObraBex.MidetorCaptionPosition.Top
        Me.uctGeoLat.ValueCustomWidth = 85
        Me.uctGeoLat.ValueEditorSize = ObraBex.MidetorEditorSize.Small
        Me.uctGeoLat.ValueLock = True
        Me.uctGeoLat.ValueMaxLenght = 2147483647
        '
        'uctGeoLong
        '
        Me.uctGeoLong.Location = New System.Drawing.Point(185, 275)
        Me.uctGeoLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLong.Name = "uctGeoLong"
        Me.uctGeoLong.TabIndex = 26
        Me.uctGeoLong.TabStop = False
        Me.uctGeoLong.ValueCaption = ""
        Me.uctGeoLong.ValueCaptionPosition = ObraBex.MidetorCaptionPosition.Top
        Me.uctGeoLong.ValueCustomWidth = 85
        Me.uctGeoLong.ValueEditorSize = ObraBex.MidetorEditorSize.Small
        Me.uctGeoLong.ValueLock = True
        Me.uctGeoLong.ValueMaxLenght = 0
        '
        'uctGeoPositionLong
        '
        Me.uctGeoPositionLong.Location = New System.Drawing.Point(5, 275)
        Me.uctGeoPositionLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLong.Name = "uctGeoPositionLong"
        Me.uctGeoPositionLong.TabIndex = 9
        Me.uctGeoPositionLong.ValueCaption = "Geo-Longit(WGS-84)$"
        Me.uctGeoPositionLong.ValueEditorSize = ObraBex.MidetorEditorSize.Large
        Me.uctGeoPositionLong.ValueMaxLenght = 2147483647
        '
        'uctGeoPositionLat
        '
        Me.uctGeoPositionLat.Location = New System.Drawing.Point(5, 245)
        Me.uctGeoPositionLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLat.Name = "uctGeoPositionLat"
        Me.uctGeoPositionLat.TabIndex = 8
        Me.uctGeoPositionLat.ValueCaption = "Geo-Latit(WGS-84)$"
        Me.uctGeoPositionLat.ValueEditorSize = ObraBex.MidetorEditorSize.Large
        Me.uctGeoPositionLat.ValueMaxLenght = 2147483647
        '
        'uctNummerPol
        '
        Me.uctNummerPol.Location = New System.Drawing.Point(5, 5)
        Me.uctNummerPol.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummerPol.Name = "uctNummerPol"
        Me.uctNummerPol.TabIndex = 0
        Me.uctNummerPol.ValueCaption = "Nummer$"
        Me.uctNummerPol.ValueMaxLenght = 20
        Me.uctNummerPol.ValueRequired = True
        '
        'xtpPolterDoc
        '
        Me.xtpPolterDoc.Controls.Add(Me.ucDocPolter)
        Me.xtpPolterDoc.Name = "xtpPolterDoc"
        Me.xtpPolterDoc.Size = New System.Drawing.Size(738, 690)
        Me.xtpPolterDoc.Text = "Polter-Anhang$"
        '
        'ucDocPolter
        '
        Me.ucDocPolter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDocPolter.HabTab = ""
        Me.ucDocPolter.IdHabKopf = 0
        Me.ucDocPolter.IsReadOnly = False
        Me.ucDocPolter.Location = New System.Drawing.Point(0, 0)
        Me.ucDocPolter.Name = "ucDocPolter"
        Me.ucDocPolter.Size = New System.Drawing.Size(738, 690)
        Me.ucDocPolter.TabIndex = 0
        '
        'ucHabPolter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xtcPolterdaten)
        Me.Name = "ucHabPolter"
        Me.Size = New System.Drawing.Size(740, 715)
        CType(Me.xtcPolterdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcPolterdaten.ResumeLayout(False)
        Me.xtpPolter.ResumeLayout(False)
        CType(Me.gcPolter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolter.ResumeLayout(False)
        Me.xscPolter.ResumeLayout(False)
        Me.xtpPolterDoc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents xtcPolterdaten As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpPolter As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcPolter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xscPolter As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents xtpPolterDoc As DevExpress.XtraTab.XtraTabPage

    Friend WithEvents uchAdrAnsprechWB As ObraBex.WfpHelpEdit
    Friend WithEvents uchGemeinde As ObraBex.WfpHelpEdit
    Friend WithEvents ucrLagerPlatz As ObraBex.MidetorRtfEdit

    Friend WithEvents uctGeoSridLat As ObraBex.MidetorTextEdit
    Friend WithEvents uctGeoSridLong As ObraBex.MidetorTextEdit
    Friend WithEvents ucnNL_PID As ObraBex.MidetorNumberEdit
    Friend WithEvents uccHolzschutz As ObraBex.WfpCheckEdit
    Friend WithEvents uchWegeZustand As ObraBex.WfpHelpEdit
    Friend WithEvents ucdPolter As ObraBex.MidetorDateEdit
    Friend WithEvents uchAbfuhrstatus As ObraBex.WfpHelpEdit
    Friend WithEvents uctGeoLat As ObraBex.MidetorTextEdit
    Friend WithEvents uctGeoLong As ObraBex.MidetorTextEdit
    Friend WithEvents uctGeoPositionLong As ObraBex.MidetorTextEdit
    Friend WithEvents uctGeoPositionLat As ObraBex.MidetorTextEdit
    Friend WithEvents uctNummerPol As ObraBex.MidetorTextEdit
    Friend WithEvents ucRTFBemerkungPol As ObraBex.MidetorRtfEdit
    Friend WithEvents ucRTFBemPolExtern As ObraBex.MidetorRtfEdit
    Friend WithEvents uchRelTable10Polter As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable9Polter As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable8Polter As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable7Polter As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable6Polter As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable5Polter As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable4Polter As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable3Polter As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable2Polter As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable1Polter As ObraBex.WfpHelpEdit
    Friend WithEvents ucnFreiNum5Polter As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum4Polter As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum3Polter As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum2Polter As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum1Polter As ObraBex.MidetorNumberEdit
    Friend WithEvents ucdFreiDatum5Polter As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum4Polter As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum3Polter As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum2Polter As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum1Polter As ObraBex.MidetorDateEdit
    Friend WithEvents uctFreiText5Polter As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText4Polter As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText3Polter As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText2Polter As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText1Polter As ObraBex.MidetorTextEdit
    Friend WithEvents uccFreiCheck2Polter As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiCheck1Polter As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiCheck5Polter As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiCheck4Polter As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiCheck3Polter As ObraBex.WfpCheckEdit
    Friend WithEvents ucDocPolter As ucHabDokument
End Class
