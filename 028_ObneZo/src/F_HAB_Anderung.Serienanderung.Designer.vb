Partial Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        gcPolterFree.Controls.Add(uctFreiText2Polter)
        gcPolterFree.Controls.Add(uctFreiText1Polter)
        gcPolterFree.Controls.Add(ucdFreiDatum3Polter)
        gcPolterFree.Controls.Add(ucdFreiDatum2Polter)
        gcPolterFree.Controls.Add(ucdFreiDatum1Polter)
        gcPolterFree.Controls.Add(uchRelTable3Polter)
        gcPolterFree.Controls.Add(uchRelTable2Polter)
        gcPolterFree.Controls.Add(uchRelTable1Polter)
        gcPolterFree.Location = New Point(5, 5)
        gcPolterFree.Name = "gcPolterFree"
        gcPolterFree.ShowCaption = False
        gcPolterFree.Size = New Size(720, 481)
        gcPolterFree.TabIndex = 18
        gcPolterFree.Text = "GroupControl1"
        uccFreiCheck3Polter.Location = New Point(10, 305)
        uccFreiCheck3Polter.Margin = New Padding(0)
        uccFreiCheck3Polter.Name = "uccFreiCheck3Polter"
        uccFreiCheck3Polter.Size = New Size(170, 20)
        uccFreiCheck3Polter.TabIndex = 15
        uccFreiCheck3Polter.ValueCaption = "Freihäkchen3$"
        uccFreiCheck3Polter.ValueLongVisible = False
        uccFreiCheck2Polter.Location = New Point(10, 285)
        uccFreiCheck2Polter.Margin = New Padding(0)
        uccFreiCheck2Polter.Name = "uccFreiCheck2Polter"
        uccFreiCheck2Polter.Size = New Size(170, 20)
        uccFreiCheck2Polter.TabIndex = 14
        uccFreiCheck2Polter.ValueCaption = "Freihäkchen2$"
        uccFreiCheck2Polter.ValueLongVisible = False
        uccFreiCheck1Polter.Location = New Point(10, 265)
        uccFreiCheck1Polter.Margin = New Padding(0)
        uccFreiCheck1Polter.Name = "uccFreiCheck1Polter"
        uccFreiCheck1Polter.Size = New Size(170, 20)
        uccFreiCheck1Polter.TabIndex = 13
        uccFreiCheck1Polter.ValueCaption = "Freihäkchen1$"
        uccFreiCheck1Polter.ValueLongVisible = False
        ucnFreiNum3Polter.Location = New Point(5, 175)
        ucnFreiNum3Polter.Margin = New Padding(0)
        ucnFreiNum3Polter.Name = "ucnFreiNum3Polter"
        ucnFreiNum3Polter.Size = New Size(170, 20)
        ucnFreiNum3Polter.TabIndex = 9
        ucnFreiNum3Polter.ValueCaption = "Freinum3$"
        ucnFreiNum3Polter.ValueDecimal = 2
        ucnFreiNum3Polter.ValueLongVisible = False
        ucnFreiNum3Polter.ValueMinus = True
        ucnFreiNum2Polter.Location = New Point(5, 155)
        ucnFreiNum2Polter.Margin = New Padding(0)
        ucnFreiNum2Polter.Name = "ucnFreiNum2Polter"
        ucnFreiNum2Polter.Size = New Size(170, 20)
        ucnFreiNum2Polter.TabIndex = 8
        ucnFreiNum2Polter.ValueCaption = "Freinum2$"
        ucnFreiNum2Polter.ValueDecimal = 2
        ucnFreiNum2Polter.ValueLongVisible = False
        ucnFreiNum2Polter.ValueMinus = True
        ucnFreiNum1Polter.Location = New Point(5, 135)
        ucnFreiNum1Polter.Margin = New Padding(0)
        ucnFreiNum1Polter.Name = "ucnFreiNum1Polter"
        ucnFreiNum1Polter.Size = New Size(170, 20)
        ucnFreiNum1Polter.TabIndex = 7
        ucnFreiNum1Polter.ValueCaption = "Freinum1$"
        ucnFreiNum1Polter.ValueDecimal = 2
        ucnFreiNum1Polter.ValueLongVisible = False
        ucnFreiNum1Polter.ValueMinus = True
        uctFreiText3Polter.Location = New Point(5, 110)
        uctFreiText3Polter.Margin = New Padding(0)
        uctFreiText3Polter.Name = "uctFreiText3Polter"
        uctFreiText3Polter.Size = New Size(340, 20)
        uctFreiText3Polter.TabIndex = 6
        uctFreiText3Polter.ValueCaption = "Freitext3$"
        uctFreiText3Polter.ValueMaxLenght = 50
        uctFreiText3Polter.ValueSizeLong = True
        uctFreiText2Polter.Location = New Point(5, 90)
        uctFreiText2Polter.Margin = New Padding(0)
        uctFreiText2Polter.Name = "uctFreiText2Polter"
        uctFreiText2Polter.Size = New Size(340, 20)
        uctFreiText2Polter.TabIndex = 5
        uctFreiText2Polter.ValueCaption = "Freitext2$"
        uctFreiText2Polter.ValueMaxLenght = 50
        uctFreiText2Polter.ValueSizeLong = True
        uctFreiText1Polter.Location = New Point(5, 70)
        uctFreiText1Polter.Margin = New Padding(0)
        uctFreiText1Polter.Name = "uctFreiText1Polter"
        uctFreiText1Polter.Size = New Size(340, 20)
        uctFreiText1Polter.TabIndex = 4
        uctFreiText1Polter.ValueCaption = "Freitext1$"
        uctFreiText1Polter.ValueMaxLenght = 50
        uctFreiText1Polter.ValueSizeLong = True
        ucdFreiDatum3Polter.Location = New Point(5, 240)
        ucdFreiDatum3Polter.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum3Polter.Name = "ucdFreiDatum3Polter"
        ucdFreiDatum3Polter.Size = New Size(170, 20)
        ucdFreiDatum3Polter.TabIndex = 12
        ucdFreiDatum3Polter.Value = ""
        ucdFreiDatum3Polter.ValueCaption = "Freidatum3$"
        ucdFreiDatum3Polter.ValueLongVisible = False
        ucdFreiDatum2Polter.Location = New Point(5, 220)
        ucdFreiDatum2Polter.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum2Polter.Name = "ucdFreiDatum2Polter"
        ucdFreiDatum2Polter.Size = New Size(170, 20)
        ucdFreiDatum2Polter.TabIndex = 11
        ucdFreiDatum2Polter.Value = ""
        ucdFreiDatum2Polter.ValueCaption = "Freidatum2$"
        ucdFreiDatum2Polter.ValueLongVisible = False
        ucdFreiDatum1Polter.Location = New Point(5, 200)
        ucdFreiDatum1Polter.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum1Polter.Name = "ucdFreiDatum1Polter"
        ucdFreiDatum1Polter.Size = New Size(170, 20)
        ucdFreiDatum1Polter.TabIndex = 10
        ucdFreiDatum1Polter.Value = ""
        ucdFreiDatum1Polter.ValueCaption = "Freidatum1$"
        ucdFreiDatum1Polter.ValueLongVisible = False
        uchRelTable3Polter.Location = New Point(5, 45)
        uchRelTable3Polter.Margin = New Padding(0)
        uchRelTable3Polter.Name = "uchRelTable3Polter"
        uchRelTable3Polter.Size = New Size(340, 20)
        uchRelTable3Polter.TabIndex = 3
        uchRelTable3Polter.ValueCaption = "Reltable3$"
        uchRelTable3Polter.valueDataTableSQL = Nothing
        uchRelTable3Polter.ValueModel = Nothing
        uchRelTable2Polter.Location = New Point(5, 25)
        uchRelTable2Polter.Margin = New Padding(0)
        uchRelTable2Polter.Name = "uchRelTable2Polter"
        uchRelTable2Polter.Size = New Size(340, 20)
        uchRelTable2Polter.TabIndex = 2
        uchRelTable2Polter.ValueCaption = "Reltable2$"
        uchRelTable2Polter.valueDataTableSQL = Nothing
        uchRelTable2Polter.ValueModel = Nothing
        uchRelTable1Polter.Location = New Point(5, 5)
        uchRelTable1Polter.Margin = New Padding(0)
        uchRelTable1Polter.Name = "uchRelTable1Polter"
        uchRelTable1Polter.Size = New Size(340, 20)
        uchRelTable1Polter.TabIndex = 1
        uchRelTable1Polter.ValueCaption = "Reltable1$"
        uchRelTable1Polter.valueDataTableSQL = Nothing
        uchRelTable1Polter.ValueModel = Nothing
        xtpHabdaten.Controls.Add(xtcHabdaten)
        xtpHabdaten.Name = "xtpHabdaten"
        xtpHabdaten.Size = New Size(739, 651)
        xtpHabdaten.Text = "&Habdaten$"
        xtcHabdaten.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        xtcHabdaten.Location = New Point(5, 5)
        xtcHabdaten.Name = "xtcHabdaten"
        xtcHabdaten.SelectedTabPage = xtpHab
        xtcHabdaten.Size = New Size(718, 504)
        xtcHabdaten.TabIndex = 2
        xtcHabdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpHab, xtpHabFrei, xtpHabVerm})
        xtpHab.Controls.Add(gcHab)
        xtpHab.Name = "xtpHab"
        xtpHab.Size = New Size(716, 479)
        xtpHab.Text = "Habdaten$"
        gcHab.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        gcHab.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        gcHab.Controls.Add(uchMassnahme)
        gcHab.Controls.Add(uctAbfOrtNameHAB)
        gcHab.Controls.Add(ucRTFBemerkungHab)
        gcHab.Controls.Add(uchKostentrager)
        gcHab.Controls.Add(uchErlosgruppe)
        gcHab.Controls.Add(lcRindeProzent)
        gcHab.Controls.Add(tsRindeProzent)
        gcHab.Controls.Add(cbeRindeWert)
        gcHab.Controls.Add(cbeLaenge)
        gcHab.Controls.Add(cbeDM)
        gcHab.Controls.Add(ucnDm)
        gcHab.Controls.Add(ucnWasserGehalt)
        gcHab.Controls.Add(ucnTrocken)
        gcHab.Controls.Add(lcTrockenDivider)
        gcHab.Controls.Add(lcWasserGehaltPerc)
        gcHab.Controls.Add(lcTrocken)
        gcHab.Controls.Add(ucnStk)
        gcHab.Controls.Add(uchRindenkennz)
        gcHab.Controls.Add(ucnRindeWert)
        gcHab.Controls.Add(uchPolter)
        gcHab.Controls.Add(uchLosKopf)
        gcHab.Controls.Add(uchBetriebsNrHab)
        gcHab.Controls.Add(uchProjektHab)
        gcHab.Controls.Add(uchAuftrag_Kopf)
        gcHab.Controls.Add(ucnLaenge)
        gcHab.Controls.Add(uchGemarkung)
        gcHab.Controls.Add(uctErfassungsgruppe)
        gcHab.Controls.Add(uchQuasator)
        gcHab.Controls.Add(uchKalamitat)
        gcHab.Controls.Add(uchNA)
        gcHab.Controls.Add(uchHabart)
        gcHab.Controls.Add(uchFarbe)
        gcHab.Controls.Add(uchKlst)
        gcHab.Controls.Add(uchStkl)
        gcHab.Controls.Add(uchGkl)
        gcHab.Controls.Add(uchHolzsorte)
        gcHab.Controls.Add(uchHolzart)
        gcHab.Controls.Add(ucnStammNr)
        gcHab.Controls.Add(uchErfassungsart)
        gcHab.Location = New Point(5, 5)
        gcHab.Name = "gcHab"
        gcHab.ShowCaption = False
        gcHab.Size = New Size(706, 469)
        gcHab.TabIndex = 5
        uchMassnahme.Location = New Point(360, 205)
        uchMassnahme.Margin = New Padding(0)
        uchMassnahme.Name = "uchMassnahme"
        uchMassnahme.Size = New Size(340, 20)
        uchMassnahme.TabIndex = 126
        uchMassnahme.ValueCaption = "Massnahme$"
        uchMassnahme.valueDataTableSQL = Nothing
        uchMassnahme.ValueModel = Nothing
        uctAbfOrtNameHAB.Location = New Point(360, 145)
        uctAbfOrtNameHAB.Margin = New Padding(0)
        uctAbfOrtNameHAB.Name = "uctAbfOrtNameHAB"
        uctAbfOrtNameHAB.Size = New Size(340, 20)
        uctAbfOrtNameHAB.TabIndex = 30
        uctAbfOrtNameHAB.ValueCaption = "AbfOrtName$"
        uctAbfOrtNameHAB.ValueMaxLenght = 50
        ucRTFBemerkungHab.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        ucRTFBemerkungHab.Location = New Point(4, 398)
        ucRTFBemerkungHab.Margin = New Padding(0)
        ucRTFBemerkungHab.Name = "ucRTFBemerkungHab"
        ucRTFBemerkungHab.Size = New Size(675, 41)
        ucRTFBemerkungHab.TabIndex = 52
        ucRTFBemerkungHab.ValueCaption = "Bemerkung$"
        ucRTFBemerkungHab.ValueMaxLenght = 2000
        uchKostentrager.Location = New Point(360, 185)
        uchKostentrager.Margin = New Padding(0)
        uchKostentrager.Name = "uchKostentrager"
        uchKostentrager.Size = New Size(340, 20)
        uchKostentrager.TabIndex = 32
        uchKostentrager.ValueCaption = "Kostentrager$"
        uchKostentrager.valueDataTableSQL = Nothing
        uchKostentrager.ValueModel = Nothing
        uchErlosgruppe.Location = New Point(360, 165)
        uchErlosgruppe.Margin = New Padding(0)
        uchErlosgruppe.Name = "uchErlosgruppe"
        uchErlosgruppe.Size = New Size(340, 20)
        uchErlosgruppe.TabIndex = 31
        uchErlosgruppe.ValueCaption = "Erlosgruppe$"
        uchErlosgruppe.valueDataTableSQL = Nothing
        uchErlosgruppe.ValueModel = Nothing
        lcRindeProzent.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        lcRindeProzent.Location = New Point(5, 300)
        lcRindeProzent.Name = "lcRindeProzent"
        lcRindeProzent.Size = New Size(100, 13)
        lcRindeProzent.TabIndex = 49
        lcRindeProzent.Text = "Abzug in (0=cm; 1=%)$"
        tsRindeProzent.Location = New Point(105, 295)
        tsRindeProzent.Name = "tsRindeProzent"
        tsRindeProzent.Properties.AutoHeight = False
        tsRindeProzent.Properties.OffText = "cm"
        tsRindeProzent.Properties.OnText = "%"
        tsRindeProzent.Size = New Size(145, 20)
        tsRindeProzent.TabIndex = 15
        cbeRindeWert.Location = New Point(175, 275)
        cbeRindeWert.MenuManager = rcAdr
        cbeRindeWert.Name = "cbeRindeWert"
        cbeRindeWert.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cbeRindeWert.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        cbeRindeWert.Properties.UseCtrlScroll = True
        cbeRindeWert.Size = New Size(70, 20)
        cbeRindeWert.TabIndex = 14
        cbeLaenge.Location = New Point(175, 315)
        cbeLaenge.MenuManager = rcAdr
        cbeLaenge.Name = "cbeLaenge"
        cbeLaenge.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cbeLaenge.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        cbeLaenge.Properties.UseCtrlScroll = True
        cbeLaenge.Size = New Size(70, 20)
        cbeLaenge.TabIndex = 17
        cbeDM.Location = New Point(175, 335)
        cbeDM.MenuManager = rcAdr
        cbeDM.Name = "cbeDM"
        cbeDM.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cbeDM.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        cbeDM.Properties.UseCtrlScroll = True
        cbeDM.Size = New Size(70, 20)
        cbeDM.TabIndex = 19
        ucnDm.Location = New Point(5, 335)
        ucnDm.Margin = New Padding(0)
        ucnDm.Name = "ucnDm"
        ucnDm.Size = New Size(170, 20)
        ucnDm.TabIndex = 18
        ucnDm.ValueCaption = "DM$"
        ucnDm.ValueLongVisible = False
        ucnDm.ValueMinus = True
        ucnDm.ValueSize = 3
        ucnWasserGehalt.Location = New Point(175, 355)
        ucnWasserGehalt.Margin = New Padding(0)
        ucnWasserGehalt.Name = "ucnWasserGehalt"
        ucnWasserGehalt.Size = New Size(50, 20)
        ucnWasserGehalt.TabIndex = 21
        ucnWasserGehalt.ValueCaption = "Trocken/Wassergeh.$"
        ucnWasserGehalt.ValueCaptionVisible = False
        ucnWasserGehalt.ValueDecimal = 2
        ucnWasserGehalt.ValueLongVisible = False
        ucnWasserGehalt.ValueSize = 5
        ucnWasserGehalt.ValueWidth = 50
        ucnTrocken.Location = New Point(105, 355)
        ucnTrocken.Margin = New Padding(0)
        ucnTrocken.Name = "ucnTrocken"
        ucnTrocken.Size = New Size(50, 20)
        ucnTrocken.TabIndex = 20
        ucnTrocken.ValueCaption = "Trocken/Wassergeh.$"
        ucnTrocken.ValueCaptionVisible = False
        ucnTrocken.ValueDecimal = 2
        ucnTrocken.ValueLongVisible = False
        ucnTrocken.ValueSize = 5
        ucnTrocken.ValueWidth = 50
        lcTrockenDivider.Location = New Point(160, 360)
        lcTrockenDivider.Name = "lcTrockenDivider"
        lcTrockenDivider.Size = New Size(7, 13)
        lcTrockenDivider.TabIndex = 20
        lcTrockenDivider.Text = " /"
        lcWasserGehaltPerc.Location = New Point(230, 360)
        lcWasserGehaltPerc.Name = "lcWasserGehaltPerc"
        lcWasserGehaltPerc.Size = New Size(11, 13)
        lcWasserGehaltPerc.TabIndex = 18
        lcWasserGehaltPerc.Text = "%"
        lcTrocken.Location = New Point(5, 360)
        lcTrocken.Name = "lcTrocken"
        lcTrocken.Size = New Size(88, 13)
        lcTrocken.TabIndex = 48
        lcTrocken.Text = "Trocken/Wasser.$"
        ucnStk.Location = New Point(5, 375)
        ucnStk.Margin = New Padding(0)
        ucnStk.Name = "ucnStk"
        ucnStk.Size = New Size(170, 20)
        ucnStk.TabIndex = 22
        ucnStk.ValueCaption = "Stück$"
        ucnStk.ValueLongVisible = False
        ucnStk.ValueSize = 5
        uchRindenkennz.Location = New Point(5, 255)
        uchRindenkennz.Margin = New Padding(0)
        uchRindenkennz.Name = "uchRindenkennz"
        uchRindenkennz.Size = New Size(340, 20)
        uchRindenkennz.TabIndex = 12
        uchRindenkennz.ValueCaption = "Rindenkennzeichen$"
        uchRindenkennz.valueDataTableSQL = Nothing
        uchRindenkennz.ValueModel = Nothing
        ucnRindeWert.Location = New Point(5, 275)
        ucnRindeWert.Margin = New Padding(0)
        ucnRindeWert.Name = "ucnRindeWert"
        ucnRindeWert.Size = New Size(170, 20)
        ucnRindeWert.TabIndex = 13
        ucnRindeWert.ValueCaption = "Rindenabzug$"
        ucnRindeWert.ValueDecimal = 2
        ucnRindeWert.ValueLongVisible = False
        ucnRindeWert.ValueSize = 4
        uchPolter.Location = New Point(5, 85)
        uchPolter.Margin = New Padding(0)
        uchPolter.Name = "uchPolter"
        uchPolter.Size = New Size(340, 20)
        uchPolter.TabIndex = 4
        uchPolter.ValueCaption = "Polter$"
        uchPolter.ValueMaxLenght = 20
        uchLosKopf.Location = New Point(5, 65)
        uchLosKopf.Margin = New Padding(0)
        uchLosKopf.Name = "uchLosKopf"
        uchLosKopf.Size = New Size(340, 20)
        uchLosKopf.TabIndex = 3
        uchLosKopf.ValueCaption = "Los$"
        uchLosKopf.ValueMaxLenght = 20
        uchBetriebsNrHab.Location = New Point(360, 45)
        uchBetriebsNrHab.Margin = New Padding(0)
        uchBetriebsNrHab.Name = "uchBetriebsNrHab"
        uchBetriebsNrHab.Size = New Size(340, 20)
        uchBetriebsNrHab.TabIndex = 25
        uchBetriebsNrHab.ValueCaption = "Betriebsnummer$"
        uchBetriebsNrHab.valueDataTableSQL = Nothing
        uchBetriebsNrHab.ValueModel = Nothing
        uchProjektHab.Location = New Point(360, 25)
        uchProjektHab.Margin = New Padding(0)
        uchProjektHab.Name = "uchProjektHab"
        uchProjektHab.Size = New Size(340, 20)
        uchProjektHab.TabIndex = 24
        uchProjektHab.ValueCaption = "Projekt$"
        uchProjektHab.valueDataTableSQL = Nothing
        uchProjektHab.ValueModel = Nothing
        uchAuftrag_Kopf.Location = New Point(360, 5)
        uchAuftrag_Kopf.Margin = New Padding(0)
        uchAuftrag_Kopf.Name = "uchAuftrag_Kopf"
        uchAuftrag_Kopf.Size = New Size(340, 20)
        uchAuftrag_Kopf.TabIndex = 23
        uchAuftrag_Kopf.ValueCaption = "AuftragKopf$"
        uchAuftrag_Kopf.valueDataTableSQL = Nothing
        uchAuftrag_Kopf.ValueModel = Nothing
        ucnLaenge.Location = New Point(5, 315)
        ucnLaenge.Margin = New Padding(0)
        ucnLaenge.Name = "ucnLaenge"
        ucnLaenge.Size = New Size(170, 20)
        ucnLaenge.TabIndex = 16
        ucnLaenge.ValueCaption = "Länge$"
        ucnLaenge.ValueDecimal = 1
        ucnLaenge.ValueLongVisible = False
        ucnLaenge.ValueMinus = True
        ucnLaenge.ValueSize = 6
        uchGemarkung.Location = New Point(360, 125)
        uchGemarkung.Margin = New Padding(0)
        uchGemarkung.Name = "uchGemarkung"
        uchGemarkung.Size = New Size(340, 20)
        uchGemarkung.TabIndex = 29
        uchGemarkung.ValueCaption = "Gemarkung$"
        uchGemarkung.valueDataTableSQL = Nothing
        uchGemarkung.ValueModel = Nothing
        uctErfassungsgruppe.Location = New Point(5, 45)
        uctErfassungsgruppe.Margin = New Padding(0)
        uctErfassungsgruppe.Name = "uctErfassungsgruppe"
        uctErfassungsgruppe.Size = New Size(340, 20)
        uctErfassungsgruppe.TabIndex = 2
        uctErfassungsgruppe.ValueCaption = "Erfassungsgruppe$"
        uctErfassungsgruppe.ValueMaxLenght = 14
        uchQuasator.Location = New Point(360, 105)
        uchQuasator.Margin = New Padding(0)
        uchQuasator.Name = "uchQuasator"
        uchQuasator.Size = New Size(340, 20)
        uchQuasator.TabIndex = 28
        uchQuasator.ValueCaption = "Quasator$"
        uchQuasator.valueDataTableSQL = Nothing
        uchQuasator.ValueModel = Nothing
        uchKalamitat.Location = New Point(360, 85)
        uchKalamitat.Margin = New Padding(0)
        uchKalamitat.Name = "uchKalamitat"
        uchKalamitat.Size = New Size(340, 20)
        uchKalamitat.TabIndex = 27
        uchKalamitat.ValueCaption = "Kalamität$"
        uchKalamitat.valueDataTableSQL = Nothing
        uchKalamitat.ValueModel = Nothing
        uchNA.Location = New Point(360, 65)
        uchNA.Margin = New Padding(0)
        uchNA.Name = "uchNA"
        uchNA.Size = New Size(340, 20)
        uchNA.TabIndex = 26
        uchNA.ValueCaption = "Nutzungsart$"
        uchNA.valueDataTableSQL = Nothing
        uchNA.ValueModel = Nothing
        uchHabart.Location = New Point(5, 5)
        uchHabart.Margin = New Padding(0)
        uchHabart.Name = "uchHabart"
        uchHabart.Size = New Size(340, 20)
        uchHabart.TabIndex = 0
        uchHabart.ValueCaption = "HAB-Art$"
        uchHabart.valueDataTableSQL = Nothing
        uchHabart.ValueModel = Nothing
        uchHabart.ValueRequired = True
        uchFarbe.Location = New Point(5, 130)
        uchFarbe.Margin = New Padding(0)
        uchFarbe.Name = "uchFarbe"
        uchFarbe.Size = New Size(340, 20)
        uchFarbe.TabIndex = 6
        uchFarbe.ValueCaption = "Plättchenfarbe$"
        uchFarbe.valueDataTableSQL = Nothing
        uchFarbe.ValueModel = Nothing
        uchKlst.Location = New Point(5, 150)
        uchKlst.Margin = New Padding(0)
        uchKlst.Name = "uchKlst"
        uchKlst.Size = New Size(340, 20)
        uchKlst.TabIndex = 7
        uchKlst.ValueCaption = "Klammerstamm$"
        uchKlst.valueDataTableSQL = Nothing
        uchKlst.ValueModel = Nothing
        uchStkl.Location = New Point(5, 235)
        uchStkl.Margin = New Padding(0)
        uchStkl.Name = "uchStkl"
        uchStkl.Size = New Size(340, 20)
        uchStkl.TabIndex = 11
        uchStkl.ValueCaption = "Stärkeklasse$"
        uchStkl.valueDataTableSQL = Nothing
        uchStkl.ValueModel = Nothing
        uchGkl.Location = New Point(5, 215)
        uchGkl.Margin = New Padding(0)
        uchGkl.Name = "uchGkl"
        uchGkl.Size = New Size(340, 20)
        uchGkl.TabIndex = 10
        uchGkl.ValueCaption = "Güte$"
        uchGkl.valueDataTableSQL = Nothing
        uchGkl.ValueModel = Nothing
        uchHolzsorte.Location = New Point(5, 175)
        uchHolzsorte.Margin = New Padding(0)
        uchHolzsorte.Name = "uchHolzsorte"
        uchHolzsorte.Size = New Size(340, 20)
        uchHolzsorte.TabIndex = 8
        uchHolzsorte.ValueCaption = "Sorte$"
        uchHolzsorte.valueDataTableSQL = Nothing
        uchHolzsorte.ValueModel = Nothing
        uchHolzart.Location = New Point(5, 195)
        uchHolzart.Margin = New Padding(0)
        uchHolzart.Name = "uchHolzart"
        uchHolzart.Size = New Size(340, 20)
        uchHolzart.TabIndex = 9
        uchHolzart.ValueCaption = "Holzart$"
        uchHolzart.valueDataTableSQL = Nothing
        uchHolzart.ValueModel = Nothing
        ucnStammNr.Location = New Point(5, 110)
        ucnStammNr.Margin = New Padding(0)
        ucnStammNr.Name = "ucnStammNr"
        ucnStammNr.Size = New Size(340, 20)
        ucnStammNr.TabIndex = 5
        ucnStammNr.ValueCaption = "Stammnummer$"
        ucnStammNr.ValueRequired = True
        ucnStammNr.ValueSize = 12
        uchErfassungsart.Location = New Point(5, 25)
        uchErfassungsart.Margin = New Padding(0)
        uchErfassungsart.Name = "uchErfassungsart"
        uchErfassungsart.Size = New Size(340, 20)
        uchErfassungsart.TabIndex = 1
        uchErfassungsart.ValueCaption = "Erfassungsart$"
        uchErfassungsart.valueDataTableSQL = Nothing
        uchErfassungsart.ValueModel = Nothing
        uchErfassungsart.ValueRequired = True
        xtpHabFrei.Controls.Add(gcHabFrei)
        xtpHabFrei.Controls.Add(gcHabRel)
        xtpHabFrei.Name = "xtpHabFrei"
        xtpHabFrei.Size = New Size(716, 479)
        xtpHabFrei.Text = "Habdaten-Frei$"
        gcHabFrei.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        gcHabFrei.Controls.Add(uccFreiBit5Hab)
        gcHabFrei.Controls.Add(uccFreiBit4Hab)
        gcHabFrei.Controls.Add(uccFreiBit3Hab)
        gcHabFrei.Controls.Add(uccFreiBit2Hab)
        gcHabFrei.Controls.Add(uccFreiBit1Hab)
        gcHabFrei.Controls.Add(ucnFreiNum5Hab)
        gcHabFrei.Controls.Add(ucnFreiNum4Hab)
        gcHabFrei.Controls.Add(ucnFreiNum3Hab)
        gcHabFrei.Controls.Add(ucnFreiNum2Hab)
        gcHabFrei.Controls.Add(ucnFreiNum1Hab)
        gcHabFrei.Controls.Add(uctFreiText5Hab)
        gcHabFrei.Controls.Add(uctFreiText4Hab)
        gcHabFrei.Controls.Add(uctFreiText3Hab)
        gcHabFrei.Controls.Add(uctFreiText2Hab)
        gcHabFrei.Controls.Add(uctFreiText1Hab)
        gcHabFrei.Controls.Add(ucdFreiDatum5Hab)
        gcHabFrei.Controls.Add(ucdFreiDatum4Hab)
        gcHabFrei.Controls.Add(ucdFreiDatum3Hab)
        gcHabFrei.Controls.Add(ucdFreiDatum2Hab)
        gcHabFrei.Controls.Add(ucdFreiDatum1Hab)
        gcHabFrei.Location = New Point(5, 82)
        gcHabFrei.Name = "gcHabFrei"
        gcHabFrei.ShowCaption = False
        gcHabFrei.Size = New Size(713, 394)
        gcHabFrei.TabIndex = 18
        gcHabFrei.Text = "GroupControl1"
        uccFreiBit5Hab.Location = New Point(350, 185)
        uccFreiBit5Hab.Margin = New Padding(0)
        uccFreiBit5Hab.Name = "uccFreiBit5Hab"
        uccFreiBit5Hab.Size = New Size(170, 20)
        uccFreiBit5Hab.TabIndex = 57
        uccFreiBit5Hab.ValueCaption = "Freibit5$"
        uccFreiBit5Hab.ValueLongVisible = False
        uccFreiBit4Hab.Location = New Point(350, 165)
        uccFreiBit4Hab.Margin = New Padding(0)
        uccFreiBit4Hab.Name = "uccFreiBit4Hab"
        uccFreiBit4Hab.Size = New Size(170, 20)
        uccFreiBit4Hab.TabIndex = 56
        uccFreiBit4Hab.ValueCaption = "Freibit4$"
        uccFreiBit4Hab.ValueLongVisible = False
        uccFreiBit3Hab.Location = New Point(350, 145)
        uccFreiBit3Hab.Margin = New Padding(0)
        uccFreiBit3Hab.Name = "uccFreiBit3Hab"
        uccFreiBit3Hab.Size = New Size(170, 20)
        uccFreiBit3Hab.TabIndex = 55
        uccFreiBit3Hab.ValueCaption = "Freibit3$"
        uccFreiBit3Hab.ValueLongVisible = False
        uccFreiBit2Hab.Location = New Point(350, 125)
        uccFreiBit2Hab.Margin = New Padding(0)
        uccFreiBit2Hab.Name = "uccFreiBit2Hab"
        uccFreiBit2Hab.Size = New Size(170, 20)
        uccFreiBit2Hab.TabIndex = 54
        uccFreiBit2Hab.ValueCaption = "Freibit2$"
        uccFreiBit2Hab.ValueLongVisible = False
        uccFreiBit1Hab.Location = New Point(350, 105)
        uccFreiBit1Hab.Margin = New Padding(0)
        uccFreiBit1Hab.Name = "uccFreiBit1Hab"
        uccFreiBit1Hab.Size = New Size(170, 20)
        uccFreiBit1Hab.TabIndex = 53
        uccFreiBit1Hab.ValueCaption = "Freibit1$"
        uccFreiBit1Hab.ValueLongVisible = False
        ucnFreiNum5Hab.Location = New Point(350, 85)
        ucnFreiNum5Hab.Margin = New Padding(0)
        ucnFreiNum5Hab.Name = "ucnFreiNum5Hab"
        ucnFreiNum5Hab.Size = New Size(340, 20)
        ucnFreiNum5Hab.TabIndex = 47
        ucnFreiNum5Hab.ValueCaption = "Freinum5$"
        ucnFreiNum5Hab.ValueDecimal = 2
        ucnFreiNum5Hab.ValueMinus = True
        ucnFreiNum4Hab.Location = New Point(350, 65)
        ucnFreiNum4Hab.Margin = New Padding(0)
        ucnFreiNum4Hab.Name = "ucnFreiNum4Hab"
        ucnFreiNum4Hab.Size = New Size(340, 20)
        ucnFreiNum4Hab.TabIndex = 46
        ucnFreiNum4Hab.ValueCaption = "Freinum4$"
        ucnFreiNum4Hab.ValueDecimal = 2
        ucnFreiNum4Hab.ValueMinus = True
        ucnFreiNum3Hab.Location = New Point(350, 45)
        ucnFreiNum3Hab.Margin = New Padding(0)
        ucnFreiNum3Hab.Name = "ucnFreiNum3Hab"
        ucnFreiNum3Hab.Size = New Size(340, 20)
        ucnFreiNum3Hab.TabIndex = 45
        ucnFreiNum3Hab.ValueCaption = "Freinum3$"
        ucnFreiNum3Hab.ValueDecimal = 2
        ucnFreiNum3Hab.ValueMinus = True
        ucnFreiNum2Hab.Location = New Point(350, 25)
        ucnFreiNum2Hab.Margin = New Padding(0)
        ucnFreiNum2Hab.Name = "ucnFreiNum2Hab"
        ucnFreiNum2Hab.Size = New Size(340, 20)
        ucnFreiNum2Hab.TabIndex = 44
        ucnFreiNum2Hab.ValueCaption = "Freinum2$"
        ucnFreiNum2Hab.ValueDecimal = 2
        ucnFreiNum2Hab.ValueMinus = True
        ucnFreiNum1Hab.Location = New Point(350, 5)
        ucnFreiNum1Hab.Margin = New Padding(0)
        ucnFreiNum1Hab.Name = "ucnFreiNum1Hab"
        ucnFreiNum1Hab.Size = New Size(340, 20)
        ucnFreiNum1Hab.TabIndex = 43
        ucnFreiNum1Hab.ValueCaption = "Freinum1$"
        ucnFreiNum1Hab.ValueDecimal = 2
        ucnFreiNum1Hab.ValueMinus = True
        uctFreiText5Hab.Location = New Point(5, 185)
        uctFreiText5Hab.Margin = New Padding(0)
        uctFreiText5Hab.Name = "uctFreiText5Hab"
        uctFreiText5Hab.Size = New Size(340, 20)
        uctFreiText5Hab.TabIndex = 42
        uctFreiText5Hab.ValueCaption = "Freitext5$"
        uctFreiText5Hab.ValueMaxLenght = 50
        uctFreiText5Hab.ValueSizeLong = True
        uctFreiText4Hab.Location = New Point(5, 165)
        uctFreiText4Hab.Margin = New Padding(0)
        uctFreiText4Hab.Name = "uctFreiText4Hab"
        uctFreiText4Hab.Size = New Size(340, 20)
        uctFreiText4Hab.TabIndex = 41
        uctFreiText4Hab.ValueCaption = "Freitext4$"
        uctFreiText4Hab.ValueMaxLenght = 50
        uctFreiText4Hab.ValueSizeLong = True
        uctFreiText3Hab.Location = New Point(5, 145)
        uctFreiText3Hab.Margin = New Padding(0)
        uctFreiText3Hab.Name = "uctFreiText3Hab"
        uctFreiText3Hab.Size = New Size(340, 20)
        uctFreiText3Hab.TabIndex = 40
        uctFreiText3Hab.ValueCaption = "Freitext3$"
        uctFreiText3Hab.ValueMaxLenght = 50
        uctFreiText3Hab.ValueSizeLong = True
        uctFreiText2Hab.Location = New Point(5, 125)
        uctFreiText2Hab.Margin = New Padding(0)
        uctFreiText2Hab.Name = "uctFreiText2Hab"
        uctFreiText2Hab.Size = New Size(340, 20)
        uctFreiText2Hab.TabIndex = 39
        uctFreiText2Hab.ValueCaption = "Freitext2$"
        uctFreiText2Hab.ValueMaxLenght = 50
        uctFreiText2Hab.ValueSizeLong = True
        uctFreiText1Hab.Location = New Point(5, 105)
        uctFreiText1Hab.Margin = New Padding(0)
        uctFreiText1Hab.Name = "uctFreiText1Hab"
        uctFreiText1Hab.Size = New Size(340, 20)
        uctFreiText1Hab.TabIndex = 38
        uctFreiText1Hab.ValueCaption = "Freitext1$"
        uctFreiText1Hab.ValueMaxLenght = 50
        uctFreiText1Hab.ValueSizeLong = True
        ucdFreiDatum5Hab.Location = New Point(5, 85)
        ucdFreiDatum5Hab.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum5Hab.Name = "ucdFreiDatum5Hab"
        ucdFreiDatum5Hab.Size = New Size(340, 20)
        ucdFreiDatum5Hab.TabIndex = 37
        ucdFreiDatum5Hab.Value = ""
        ucdFreiDatum5Hab.ValueCaption = "Freidatum5$"
        ucdFreiDatum4Hab.Location = New Point(5, 65)
        ucdFreiDatum4Hab.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum4Hab.Name = "ucdFreiDatum4Hab"
        ucdFreiDatum4Hab.Size = New Size(340, 20)
        ucdFreiDatum4Hab.TabIndex = 36
        ucdFreiDatum4Hab.Value = ""
        ucdFreiDatum4Hab.ValueCaption = "Freidatum4$"
        ucdFreiDatum3Hab.Location = New Point(5, 45)
        ucdFreiDatum3Hab.Margin = New Padding(3, 4, 3, 4)
    End Sub

End Class
