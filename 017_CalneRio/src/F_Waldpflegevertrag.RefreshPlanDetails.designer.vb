Partial Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Waldpflegevertrag))
        uchEinschlagsart.TabIndex = 2
        uchEinschlagsart.ValueCaption = "Einschlagsart$"
        ucnHektar.Location = New System.Drawing.Point(345, 10)
        ucnHektar.Margin = New System.Windows.Forms.Padding(0)
        ucnHektar.Name = "ucnHektar"
        ucnHektar.Size = New System.Drawing.Size(340, 20)
        ucnHektar.TabIndex = 8
        ucnHektar.ValueCaption = "Hektar$"
        ucnHektar.ValueDecimal = 4
        ucnHektar.ValueSize = 9
        uccJahrWiederkehr.Location = New System.Drawing.Point(345, 110)
        uccJahrWiederkehr.Margin = New System.Windows.Forms.Padding(0)
        uccJahrWiederkehr.Name = "uccJahrWiederkehr"
        uccJahrWiederkehr.Size = New System.Drawing.Size(340, 20)
        uccJahrWiederkehr.TabIndex = 13
        uccJahrWiederkehr.ValueCaption = "Jährlich wiederkehrend$"
        ucdDatumPlan.Location = New System.Drawing.Point(345, 70)
        ucdDatumPlan.Name = "ucdDatumPlan"
        ucdDatumPlan.Size = New System.Drawing.Size(340, 20)
        ucdDatumPlan.TabIndex = 11
        ucdDatumPlan.Value = ""
        ucdDatumPlan.ValueCaption = "Geplanter Starttermin$"
        uctBeschreibung.Location = New System.Drawing.Point(345, 130)
        uctBeschreibung.Margin = New System.Windows.Forms.Padding(0)
        uctBeschreibung.Name = "uctBeschreibung"
        uctBeschreibung.Size = New System.Drawing.Size(340, 20)
        uctBeschreibung.TabIndex = 14
        uctBeschreibung.ValueCaption = "Beschreibung$"
        uctBeschreibung.ValueMaxLenght = 255
        uctBeschreibung.ValueSizeLong = True
        uchMassnahme.Location = New System.Drawing.Point(5, 10)
        uchMassnahme.Margin = New System.Windows.Forms.Padding(0)
        uchMassnahme.Name = "uchMassnahme"
        uchMassnahme.Size = New System.Drawing.Size(340, 20)
        uchMassnahme.TabIndex = 0
        uchMassnahme.ValueCaption = "Massnahme$"
        uchMassnahme.ValueRequired = True
        uctAusfuehrung.Location = New System.Drawing.Point(345, 50)
        uctAusfuehrung.Margin = New System.Windows.Forms.Padding(0)
        uctAusfuehrung.Name = "uctAusfuehrung"
        uctAusfuehrung.Size = New System.Drawing.Size(340, 20)
        uctAusfuehrung.TabIndex = 10
        uctAusfuehrung.ValueCaption = "Ausführender$"
        uctAusfuehrung.ValueMaxLenght = 50
        uctAusfuehrung.ValueSizeLong = True
        ucdDatumErledigt.Location = New System.Drawing.Point(345, 90)
        ucdDatumErledigt.Name = "ucdDatumErledigt"
        ucdDatumErledigt.Size = New System.Drawing.Size(340, 20)
        ucdDatumErledigt.TabIndex = 12
        ucdDatumErledigt.Value = ""
        ucdDatumErledigt.ValueCaption = "Erledigt$"
        uctOrtname.Location = New System.Drawing.Point(345, 30)
        uctOrtname.Margin = New System.Windows.Forms.Padding(0)
        uctOrtname.Name = "uctOrtname"
        uctOrtname.Size = New System.Drawing.Size(340, 20)
        uctOrtname.TabIndex = 9
        uctOrtname.ValueCaption = "Ortname$"
        uctOrtname.ValueMaxLenght = 50
        uctOrtname.ValueSizeLong = True
        ucnMengeIst.Location = New System.Drawing.Point(5, 150)
        ucnMengeIst.Margin = New System.Windows.Forms.Padding(0)
        ucnMengeIst.Name = "ucnMengeIst"
        ucnMengeIst.Size = New System.Drawing.Size(340, 20)
        ucnMengeIst.TabIndex = 7
        ucnMengeIst.TabStop = False
        ucnMengeIst.ValueCaption = "Menge-Ist$"
        ucnMengeIst.ValueDecimal = 2
        ucnMengeIst.ValueLock = True
        ucnMengeIst.ValueSize = 12
        ucnMengePlan.Location = New System.Drawing.Point(5, 130)
        ucnMengePlan.Margin = New System.Windows.Forms.Padding(0)
        ucnMengePlan.Name = "ucnMengePlan"
        ucnMengePlan.Size = New System.Drawing.Size(340, 20)
        ucnMengePlan.TabIndex = 6
        ucnMengePlan.ValueCaption = "Menge-Plan$"
        ucnMengePlan.ValueDecimal = 2
        ucnMengePlan.ValueRequired = True
        ucnMengePlan.ValueSize = 7
        uchEinheit.Location = New System.Drawing.Point(5, 110)
        uchEinheit.Margin = New System.Windows.Forms.Padding(0)
        uchEinheit.Name = "uchEinheit"
        uchEinheit.Size = New System.Drawing.Size(340, 20)
        uchEinheit.TabIndex = 5
        uchEinheit.ValueCaption = "Einheit$"
        uchEinheit.ValueRequired = True
        uchHsGr.Location = New System.Drawing.Point(5, 90)
        uchHsGr.Margin = New System.Windows.Forms.Padding(0)
        uchHsGr.Name = "uchHsGr"
        uchHsGr.Size = New System.Drawing.Size(340, 20)
        uchHsGr.TabIndex = 4
        uchHsGr.ValueCaption = "HsGr$"
        uchHaGr.Location = New System.Drawing.Point(5, 70)
        uchHaGr.Margin = New System.Windows.Forms.Padding(0)
        uchHaGr.Name = "uchHaGr"
        uchHaGr.Size = New System.Drawing.Size(340, 20)
        uchHaGr.TabIndex = 3
        uchHaGr.ValueCaption = "HaGr$"
        uchNutzungsart.Location = New System.Drawing.Point(5, 30)
        uchNutzungsart.Margin = New System.Windows.Forms.Padding(0)
        uchNutzungsart.Name = "uchNutzungsart"
        uchNutzungsart.Size = New System.Drawing.Size(340, 20)
        uchNutzungsart.TabIndex = 1
        uchNutzungsart.ValueCaption = "Nutzungsart$"
        xtpWpvNachweis.Controls.Add(Me.xtcLNWTables)
        xtpWpvNachweis.Controls.Add(Me.gcLNW)
        xtpWpvNachweis.Controls.Add(Me.gcNachweis)
        xtpWpvNachweis.Name = "xtpWpvNachweis"
        xtpWpvNachweis.Size = New System.Drawing.Size(698, 616)
        xtpWpvNachweis.Text = "&Leistungsnachweis$"
        xtcLNWTables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        xtcLNWTables.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.True
        xtcLNWTables.Location = New System.Drawing.Point(5, 235)
        xtcLNWTables.Name = "xtcLNWTables"
        xtcLNWTables.SelectedTabPage = xtpLNWGem
        xtcLNWTables.Size = New System.Drawing.Size(685, 203)
        xtcLNWTables.TabIndex = 6
        xtcLNWTables.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpLNWGem, Me.xtpLNWWO})
        xtpLNWGem.Controls.Add(Me.gcGemNachweis)
        xtpLNWGem.Name = "xtpLNWGem"
        xtpLNWGem.Size = New System.Drawing.Size(683, 178)
        xtpLNWGem.Text = "Gemarkung$"
        gcGemNachweis.Dock = System.Windows.Forms.DockStyle.Fill
        gcGemNachweis.EmbeddedNavigator.Buttons.Append.Visible = False
        gcGemNachweis.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcGemNachweis.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcGemNachweis.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcGemNachweis.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcGemNachweis.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcGemNachweis.Location = New System.Drawing.Point(0, 0)
        gcGemNachweis.MainView = gvGemNachweis
        gcGemNachweis.Name = "gcGemNachweis"
        gcGemNachweis.Size = New System.Drawing.Size(683, 178)
        gcGemNachweis.TabIndex = 4
        gcGemNachweis.UseEmbeddedNavigator = True
        gcGemNachweis.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvGemNachweis})
        gvGemNachweis.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvGemNachweis.GridControl = gcGemNachweis
        gvGemNachweis.Name = "gvGemNachweis"
        gvGemNachweis.OptionsBehavior.Editable = False
        gvGemNachweis.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvGemNachweis.OptionsSelection.EnableAppearanceFocusedCell = False
        gvGemNachweis.OptionsView.ShowGroupPanel = False
        gvGemNachweis.ViewCaption = "Gemarkung$"
        xtpLNWWO.Controls.Add(Me.gcWaldNachweis)
        xtpLNWWO.Name = "xtpLNWWO"
        xtpLNWWO.Size = New System.Drawing.Size(683, 178)
        xtpLNWWO.Text = "Quasator$"
        gcWaldNachweis.Dock = System.Windows.Forms.DockStyle.Fill
        gcWaldNachweis.EmbeddedNavigator.Buttons.Append.Visible = False
        gcWaldNachweis.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcWaldNachweis.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcWaldNachweis.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcWaldNachweis.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcWaldNachweis.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcWaldNachweis.Location = New System.Drawing.Point(0, 0)
        gcWaldNachweis.MainView = gvWaldNachweis
        gcWaldNachweis.Name = "gcWaldNachweis"
        gcWaldNachweis.Size = New System.Drawing.Size(683, 178)
        gcWaldNachweis.TabIndex = 5
        gcWaldNachweis.UseEmbeddedNavigator = True
        gcWaldNachweis.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvWaldNachweis})
        gvWaldNachweis.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvWaldNachweis.GridControl = gcWaldNachweis
        gvWaldNachweis.Name = "gvWaldNachweis"
        gvWaldNachweis.OptionsBehavior.Editable = False
        gvWaldNachweis.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvWaldNachweis.OptionsSelection.EnableAppearanceFocusedCell = False
        gvWaldNachweis.OptionsView.ShowGroupPanel = False
        gvWaldNachweis.ViewCaption = "Quasator$"
        gcLNW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcLNW.Controls.Add(Me.ucnMenge)
        gcLNW.Controls.Add(Me.uchME_Nach)
        gcLNW.Controls.Add(Me.uchHsGr_Nach)
        gcLNW.Controls.Add(Me.uchHaGr_Nach)
        gcLNW.Controls.Add(Me.ucnAusGaben)
        gcLNW.Controls.Add(Me.ucnEinNahmen)
        gcLNW.Controls.Add(Me.ucRTFBemerkung)
        gcLNW.Controls.Add(Me.uchMass)
        gcLNW.Controls.Add(Me.ucdDatum_Leist)
        gcLNW.Controls.Add(Me.uctNummer_Rech)
        gcLNW.Controls.Add(Me.ucdDatum_Rech)
        gcLNW.Location = New System.Drawing.Point(5, 445)
        gcLNW.Name = "gcLNW"
        gcLNW.ShowCaption = False
        gcLNW.Size = New System.Drawing.Size(685, 159)
        gcLNW.TabIndex = 3
        ucnMenge.Location = New System.Drawing.Point(345, 5)
        ucnMenge.Margin = New System.Windows.Forms.Padding(0)
        ucnMenge.Name = "ucnMenge"
        ucnMenge.Size = New System.Drawing.Size(340, 20)
        ucnMenge.TabIndex = 9
        ucnMenge.ValueCaption = "Menge$"
        ucnMenge.ValueDecimal = 2
        ucnMenge.ValueSize = 7
        uchME_Nach.Location = New System.Drawing.Point(5, 125)
        uchME_Nach.Margin = New System.Windows.Forms.Padding(0)
        uchME_Nach.Name = "uchME_Nach"
        uchME_Nach.Size = New System.Drawing.Size(340, 20)
        uchME_Nach.TabIndex = 8
        uchME_Nach.ValueCaption = "Einheit$"
        uchHsGr_Nach.Location = New System.Drawing.Point(5, 105)
        uchHsGr_Nach.Margin = New System.Windows.Forms.Padding(0)
        uchHsGr_Nach.Name = "uchHsGr_Nach"
        uchHsGr_Nach.Size = New System.Drawing.Size(340, 20)
        uchHsGr_Nach.TabIndex = 7
        uchHsGr_Nach.ValueCaption = "HsGr$"
        uchHaGr_Nach.Location = New System.Drawing.Point(5, 85)
        uchHaGr_Nach.Margin = New System.Windows.Forms.Padding(0)
        uchHaGr_Nach.Name = "uchHaGr_Nach"
        uchHaGr_Nach.Size = New System.Drawing.Size(340, 20)
        uchHaGr_Nach.TabIndex = 6
        uchHaGr_Nach.ValueCaption = "HaGr$"
        ucnAusGaben.Location = New System.Drawing.Point(345, 45)
        ucnAusGaben.Margin = New System.Windows.Forms.Padding(0)
        ucnAusGaben.Name = "ucnAusGaben"
        ucnAusGaben.Size = New System.Drawing.Size(340, 20)
        ucnAusGaben.TabIndex = 11
        ucnAusGaben.ValueCaption = "AusGaben$"
        ucnAusGaben.ValueDecimal = 2
        ucnEinNahmen.Location = New System.Drawing.Point(345, 25)
        ucnEinNahmen.Margin = New System.Windows.Forms.Padding(0)
        ucnEinNahmen.Name = "ucnEinNahmen"
        ucnEinNahmen.Size = New System.Drawing.Size(340, 20)
        ucnEinNahmen.TabIndex = 10
        ucnEinNahmen.ValueCaption = "EinNahmen$"
        ucnEinNahmen.ValueDecimal = 2
        ucRTFBemerkung.Location = New System.Drawing.Point(345, 65)
        ucRTFBemerkung.Margin = New System.Windows.Forms.Padding(0)
        ucRTFBemerkung.Name = "ucRTFBemerkung"
        ucRTFBemerkung.Size = New System.Drawing.Size(330, 85)
        ucRTFBemerkung.TabIndex = 12
        ucRTFBemerkung.ValueCaption = "Bemerkung$"
        ucRTFBemerkung.ValueMaxLenght = 200
        uchMass.Location = New System.Drawing.Point(5, 65)
        uchMass.Margin = New System.Windows.Forms.Padding(0)
        uchMass.Name = "uchMass"
        uchMass.Size = New System.Drawing.Size(340, 20)
        uchMass.TabIndex = 5
        uchMass.ValueCaption = "Mass$"
        ucdDatum_Leist.Location = New System.Drawing.Point(5, 45)
        ucdDatum_Leist.Name = "ucdDatum_Leist"
        ucdDatum_Leist.Size = New System.Drawing.Size(340, 20)
        ucdDatum_Leist.TabIndex = 4
        ucdDatum_Leist.Value = ""
        ucdDatum_Leist.ValueCaption = "Datum_Leist$"
        ucdDatum_Leist.ValueRequired = True
        uctNummer_Rech.Location = New System.Drawing.Point(5, 25)
        uctNummer_Rech.Margin = New System.Windows.Forms.Padding(0)
        uctNummer_Rech.Name = "uctNummer_Rech"
        uctNummer_Rech.Size = New System.Drawing.Size(340, 20)
        uctNummer_Rech.TabIndex = 1
        uctNummer_Rech.ValueCaption = "Nummer_Rech$"
        uctNummer_Rech.ValueMaxLenght = 50
        uctNummer_Rech.ValueRequired = True
        uctNummer_Rech.ValueSizeLong = True
        ucdDatum_Rech.Location = New System.Drawing.Point(5, 5)
        ucdDatum_Rech.Name = "ucdDatum_Rech"
        ucdDatum_Rech.Size = New System.Drawing.Size(340, 20)
        ucdDatum_Rech.TabIndex = 0
        ucdDatum_Rech.Value = ""
        ucdDatum_Rech.ValueCaption = "Datum_Rech$"
        ucdDatum_Rech.ValueRequired = True
        gcNachweis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcNachweis.EmbeddedNavigator.Buttons.Append.Visible = False
        gcNachweis.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcNachweis.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcNachweis.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcNachweis.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcNachweis.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcNachweis.Location = New System.Drawing.Point(5, 5)
        gcNachweis.MainView = gvNachweis
        gcNachweis.Name = "gcNachweis"
        gcNachweis.Size = New System.Drawing.Size(685, 225)
        gcNachweis.TabIndex = 2
        gcNachweis.UseEmbeddedNavigator = True
        gcNachweis.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvNachweis})
        gvNachweis.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvNachweis.GridControl = gcNachweis
        gvNachweis.Name = "gvNachweis"
        gvNachweis.OptionsBehavior.Editable = False
        gvNachweis.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvNachweis.OptionsSelection.EnableAppearanceFocusedCell = False
        gvNachweis.OptionsView.ShowGroupPanel = False
        xtpWpvDokumente.Controls.Add(Me.gcDokumente)
        xtpWpvDokumente.Name = "xtpWpvDokumente"
        xtpWpvDokumente.Size = New System.Drawing.Size(698, 616)
        xtpWpvDokumente.Text = "Dokumente$"
        gcDokumente.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcDokumente.EmbeddedNavigator.Buttons.Append.Visible = False
        gcDokumente.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcDokumente.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcDokumente.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcDokumente.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcDokumente.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcDokumente.Location = New System.Drawing.Point(5, 5)
        gcDokumente.MainView = gvDokumente
        gcDokumente.Name = "gcDokumente"
        gcDokumente.Size = New System.Drawing.Size(685, 600)
        gcDokumente.TabIndex = 2
        gcDokumente.UseEmbeddedNavigator = True
        gcDokumente.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvDokumente})
        gvDokumente.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvDokumente.GridControl = gcDokumente
        gvDokumente.Name = "gvDokumente"
        gvDokumente.OptionsBehavior.Editable = False
        gvDokumente.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvDokumente.OptionsSelection.EnableAppearanceFocusedCell = False
        gvDokumente.OptionsView.ShowGroupPanel = False
        ofdDatei.FileName = "OpenFileDialog1"
        uccFreiBit3.Location = New System.Drawing.Point(690, 50)
        uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        uccFreiBit3.Name = "uccFreiBit3"
        uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        uccFreiBit3.TabIndex = 17
        uccFreiBit3.ValueCaption = "Freibit3$"
        uccFreiBit3.ValueLongVisible = False
        uccFreiBit2.Location = New System.Drawing.Point(690, 30)
        uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        uccFreiBit2.Name = "uccFreiBit2"
        uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        uccFreiBit2.TabIndex = 16
        uccFreiBit2.ValueCaption = "Freibit2$"
        uccFreiBit2.ValueLongVisible = False
        uccFreiBit1.Location = New System.Drawing.Point(690, 10)
        uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        uccFreiBit1.Name = "uccFreiBit1"
        uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        uccFreiBit1.TabIndex = 15
        uccFreiBit1.ValueCaption = "Freibit1$"
        uccFreiBit1.ValueLongVisible = False
        uctFreiText3.Location = New System.Drawing.Point(865, 50)
        uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        uctFreiText3.Name = "uctFreiText3"
        uctFreiText3.Size = New System.Drawing.Size(340, 20)
        uctFreiText3.TabIndex = 23
        uctFreiText3.ValueCaption = "Freitext3$"
        uctFreiText3.ValueMaxLenght = 50
        uctFreiText3.ValueSizeLong = True
        uctFreiText2.Location = New System.Drawing.Point(865, 30)
        uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        uctFreiText2.Name = "uctFreiText2"
        uctFreiText2.Size = New System.Drawing.Size(340, 20)
        uctFreiText2.TabIndex = 22
        uctFreiText2.ValueCaption = "Freitext2$"
        uctFreiText2.ValueMaxLenght = 50
        uctFreiText2.ValueSizeLong = True
        uctFreiText1.Location = New System.Drawing.Point(865, 10)
        uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        uctFreiText1.Name = "uctFreiText1"
        uctFreiText1.Size = New System.Drawing.Size(340, 20)
        uctFreiText1.TabIndex = 21
        uctFreiText1.ValueCaption = "Freitext1$"
        uctFreiText1.ValueMaxLenght = 50
        uctFreiText1.ValueSizeLong = True
        ucnFreiNum3.Location = New System.Drawing.Point(690, 110)
        ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        ucnFreiNum3.Name = "ucnFreiNum3"
        ucnFreiNum3.Size = New System.Drawing.Size(170, 20)
        ucnFreiNum3.TabIndex = 20
        ucnFreiNum3.ValueCaption = "Freinum3$"
        ucnFreiNum3.ValueDecimal = 2
        ucnFreiNum3.ValueLongVisible = False
        ucnFreiNum3.ValueMinus = True
        ucnFreiNum2.Location = New System.Drawing.Point(690, 90)
        ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        ucnFreiNum2.Name = "ucnFreiNum2"
        ucnFreiNum2.Size = New System.Drawing.Size(170, 20)
        ucnFreiNum2.TabIndex = 19
        ucnFreiNum2.ValueCaption = "Freinum2$"
        ucnFreiNum2.ValueDecimal = 2
        ucnFreiNum2.ValueLongVisible = False
        ucnFreiNum2.ValueMinus = True
        ucnFreiNum1.Location = New System.Drawing.Point(690, 70)
        ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        ucnFreiNum1.Name = "ucnFreiNum1"
        ucnFreiNum1.Size = New System.Drawing.Size(170, 20)
        ucnFreiNum1.TabIndex = 18
        ucnFreiNum1.ValueCaption = "Freinum1$"
        ucnFreiNum1.ValueDecimal = 2
        ucnFreiNum1.ValueLongVisible = False
        ucnFreiNum1.ValueMinus = True
        uchRelTable3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        uchRelTable3.Location = New System.Drawing.Point(865, 110)
        uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        uchRelTable3.Name = "uchRelTable3"
        uchRelTable3.Size = New System.Drawing.Size(340, 20)
        uchRelTable3.TabIndex = 26
        uchRelTable3.ValueCaption = "Reltable3$"
        uchRelTable3.valueDataTableSQL = Nothing
        uchRelTable3.ValueModel = Nothing
        uchRelTable2.Location = New System.Drawing.Point(865, 90)
        uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        uchRelTable2.Name = "uchRelTable2"
        uchRelTable2.Size = New System.Drawing.Size(340, 20)
        uchRelTable2.TabIndex = 25
        uchRelTable2.ValueCaption = "Reltable2$"
        uchRelTable2.valueDataTableSQL = Nothing
        uchRelTable2.ValueModel = Nothing
        uchRelTable1.Location = New System.Drawing.Point(865, 70)
        uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        uchRelTable1.Name = "uchRelTable1"
        uchRelTable1.Size = New System.Drawing.Size(340, 20)
        uchRelTable1.TabIndex = 24
        uchRelTable1.ValueCaption = "Reltable1$"
        uchRelTable1.valueDataTableSQL = Nothing
        uchRelTable1.ValueModel = Nothing
        AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(1338, 799)
        Controls.Add(Me.xtcWpv)
        Controls.Add(Me.rcWPV)
        Controls.Add(Me.RibbonStatusBar)
        IconOptions.Icon = CType(resources.GetObject("F_Waldpflegevertrag.IconOptions.Icon"), System.Drawing.Icon)
        MinimizeBox = False
        MinimumSize = New System.Drawing.Size(1340, 800)
        Name = "F_Waldpflegevertrag"
        Ribbon = rcWPV
        StartPosition = System.Windows.Forms.FormStartPosition.Manual
        StatusBar = RibbonStatusBar
        Text = "Waldpflegevertrag$"
        CType(rcWPV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(badcWPVDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pmReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(xtcWpv, System.ComponentModel.ISupportInitialize).EndInit()
        xtcWpv.ResumeLayout(False)
        xtpWpvKopf.ResumeLayout(False)
        CType(gcWpvKopf, System.ComponentModel.ISupportInitialize).EndInit()
        gcWpvKopf.ResumeLayout(False)
        xtpWpvPlanung.ResumeLayout(False)
        CType(xtcPlanungTables, System.ComponentModel.ISupportInitialize).EndInit()
        xtcPlanungTables.ResumeLayout(False)
        xtpPlanGem.ResumeLayout(False)
        CType(gcGem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvGem, System.ComponentModel.ISupportInitialize).EndInit()
        xtpPlanWO.ResumeLayout(False)
        CType(gcWald, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvWald, System.ComponentModel.ISupportInitialize).EndInit()
        xtpPlanSort.ResumeLayout(False)
        CType(gcSort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvSort, System.ComponentModel.ISupportInitialize).EndInit()
        xtpPlanMaterial.ResumeLayout(False)
        CType(gcMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcPlanung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvPlanung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcWpvPlan, System.ComponentModel.ISupportInitialize).EndInit()
        gcWpvPlan.ResumeLayout(False)
        xtpWpvNachweis.ResumeLayout(False)
        CType(xtcLNWTables, System.ComponentModel.ISupportInitialize).EndInit()
        xtcLNWTables.ResumeLayout(False)
        xtpLNWGem.ResumeLayout(False)
        CType(gcGemNachweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvGemNachweis, System.ComponentModel.ISupportInitialize).EndInit()
        xtpLNWWO.ResumeLayout(False)
        CType(gcWaldNachweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvWaldNachweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcLNW, System.ComponentModel.ISupportInitialize).EndInit()
        gcLNW.ResumeLayout(False)
        CType(gcNachweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvNachweis, System.ComponentModel.ISupportInitialize).EndInit()
        xtpWpvDokumente.ResumeLayout(False)
        CType(gcDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()

    End Sub

End Class
