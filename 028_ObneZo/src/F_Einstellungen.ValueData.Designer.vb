Partial Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode3 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode4 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        rgHabMengeRundungEinzel.Name = "rgHabMengeRundungEinzel"
        rgHabMengeRundungEinzel.Properties.Columns = 2
        rgHabMengeRundungEinzel.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "auf 2 Nachkommastellen$", True, CType(2, Short)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "auf 3 Nachkommastellen$", True, CType(3, Short))})
        rgHabMengeRundungEinzel.Size = New System.Drawing.Size(435, 25)
        rgHabMengeRundungEinzel.TabIndex = 0
        uccStklVerteilung.Location = New System.Drawing.Point(5, 105)
        uccStklVerteilung.Margin = New System.Windows.Forms.Padding(0)
        uccStklVerteilung.Name = "uccStklVerteilung"
        uccStklVerteilung.Size = New System.Drawing.Size(340, 20)
        uccStklVerteilung.TabIndex = 2
        uccStklVerteilung.ValueAlignRight = True
        uccStklVerteilung.ValueCaption = "Stärkeklessenverteilung der Mengen aus Höhenvermessung$"
        uchRepHabTemplate.Location = New System.Drawing.Point(10, 75)
        uchRepHabTemplate.Margin = New System.Windows.Forms.Padding(0)
        uchRepHabTemplate.Name = "uchRepHabTemplate"
        uchRepHabTemplate.Size = New System.Drawing.Size(340, 20)
        uchRepHabTemplate.TabIndex = 1
        uchRepHabTemplate.ValueCaption = "Standard Vorlage$"
        uchRepHabTemplate.valueDataTableSQL = Nothing
        uchRepHabTemplate.ValueModel = Nothing
        uchRepHabTemplate.ValueSizeLong = True
        gcSTKL_Rindenabzug.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcSTKL_Rindenabzug.Controls.Add(Me.rgSTKL_Rindenabzug)
        gcSTKL_Rindenabzug.Location = New System.Drawing.Point(5, 5)
        gcSTKL_Rindenabzug.Name = "gcSTKL_Rindenabzug"
        gcSTKL_Rindenabzug.Size = New System.Drawing.Size(580, 60)
        gcSTKL_Rindenabzug.TabIndex = 0
        gcSTKL_Rindenabzug.Text = "STKL-Berechnung$"
        rgSTKL_Rindenabzug.Location = New System.Drawing.Point(5, 30)
        rgSTKL_Rindenabzug.Name = "rgSTKL_Rindenabzug"
        rgSTKL_Rindenabzug.Properties.Columns = 2
        rgSTKL_Rindenabzug.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "nach Rindenabzug$"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "vor Rindenabzug$")})
        rgSTKL_Rindenabzug.Size = New System.Drawing.Size(440, 25)
        rgSTKL_Rindenabzug.TabIndex = 0
        '
        'xtpBM
        '
        xtpBM.Controls.Add(Me.gcBM)
        xtpBM.Name = "xtpBM"
        xtpBM.Size = New System.Drawing.Size(590, 845)
        xtpBM.Text = "Bereitstellungsmeldung$"
        '
        'gcBM
        '
        gcBM.Controls.Add(Me.lcBMcheckDruck)
        gcBM.Controls.Add(Me.uccBMcheckDruck)
        gcBM.Controls.Add(Me.uccBereitsVerrechnetesHolz)
        gcBM.Controls.Add(Me.gcMapSingle)
        gcBM.Controls.Add(Me.gcMapOverview)
        gcBM.Controls.Add(Me.gcBmPolterTooltip)
        gcBM.Controls.Add(Me.gcFormatBM)
        gcBM.Controls.Add(Me.tlpBM)
        gcBM.Controls.Add(Me.uchRepBMSpeditTemplate)
        gcBM.Controls.Add(Me.uchRepBMKauferTemplate)
        gcBM.Dock = System.Windows.Forms.DockStyle.Fill
        gcBM.Location = New System.Drawing.Point(0, 0)
        gcBM.Name = "gcBM"
        gcBM.ShowCaption = False
        gcBM.Size = New System.Drawing.Size(590, 845)
        gcBM.TabIndex = 24
        gcBM.Text = "GroupControl1"
        '
        'lcBMcheckDruck
        '
        lcBMcheckDruck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lcBMcheckDruck.AutoEllipsis = True
        lcBMcheckDruck.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        lcBMcheckDruck.Location = New System.Drawing.Point(25, 695)
        lcBMcheckDruck.Name = "lcBMcheckDruck"
        lcBMcheckDruck.Size = New System.Drawing.Size(558, 15)
        lcBMcheckDruck.TabIndex = 9
        lcBMcheckDruck.Text = "Bei Aktualisierung des BM-Drucks (Kunde/Spediteur) nachfragen, ob auch das andere " &
    "Dokument neu erstellt werden soll.$"
        '
        'uccBMcheckDruck
        '
        uccBMcheckDruck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        uccBMcheckDruck.Location = New System.Drawing.Point(5, 690)
        uccBMcheckDruck.Margin = New System.Windows.Forms.Padding(0)
        uccBMcheckDruck.Name = "uccBMcheckDruck"
        uccBMcheckDruck.Size = New System.Drawing.Size(20, 20)
        uccBMcheckDruck.TabIndex = 6
        uccBMcheckDruck.ValueAlignRight = True
        uccBMcheckDruck.ValueCaption = "Bei Aktualisierung des BM-Drucks (Kunde/Spediteur) nachfragen, ob auch das andere " &
    "Dokument neu erstellt werden soll.$"
        uccBMcheckDruck.ValueNoCaption = True
        '
        'uccBereitsVerrechnetesHolz
        '
        uccBereitsVerrechnetesHolz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        uccBereitsVerrechnetesHolz.Location = New System.Drawing.Point(5, 670)
        uccBereitsVerrechnetesHolz.Margin = New System.Windows.Forms.Padding(0)
        uccBereitsVerrechnetesHolz.Name = "uccBereitsVerrechnetesHolz"
        uccBereitsVerrechnetesHolz.Size = New System.Drawing.Size(340, 20)
        uccBereitsVerrechnetesHolz.TabIndex = 5
        uccBereitsVerrechnetesHolz.ValueAlignRight = True
        uccBereitsVerrechnetesHolz.ValueCaption = "Bereits verrechnetes Holz kann bereitgestellt werden$"
        '
        'gcMapSingle
        '
        gcMapSingle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcMapSingle.Controls.Add(Me.uchMapSingle)
        gcMapSingle.Controls.Add(Me.ucnMapZoom)
        gcMapSingle.Location = New System.Drawing.Point(6, 780)
        gcMapSingle.Name = "gcMapSingle"
        gcMapSingle.Size = New System.Drawing.Size(578, 60)
        gcMapSingle.TabIndex = 7
        gcMapSingle.Text = "Standard Einzelkarte$"
        '
        'uchMapSingle
        '
        uchMapSingle.Location = New System.Drawing.Point(5, 35)
        uchMapSingle.Margin = New System.Windows.Forms.Padding(0)
        uchMapSingle.Name = "uchMapSingle"
        uchMapSingle.Size = New System.Drawing.Size(250, 20)
        uchMapSingle.TabIndex = 0
        uchMapSingle.ValueCaption = "Einzelkarte$"
        uchMapSingle.ValueCaptionVisible = False
        uchMapSingle.valueDataTableSQL = Nothing
        uchMapSingle.ValueLongVisible = False
        uchMapSingle.ValueModel = Nothing
        uchMapSingle.ValueRequired = True
        uchMapSingle.ValueWidth = 250
        '
        'ucnMapZoom
        '
        ucnMapZoom.Location = New System.Drawing.Point(270, 35)
        ucnMapZoom.Margin = New System.Windows.Forms.Padding(0)
        ucnMapZoom.Name = "ucnMapZoom"
        ucnMapZoom.Size = New System.Drawing.Size(170, 20)
        ucnMapZoom.TabIndex = 1
        ucnMapZoom.ValueCaption = "standard Zoom$"
        ucnMapZoom.ValueLongVisible = False
        ucnMapZoom.ValueRequired = True
        ucnMapZoom.ValueSize = 2
        '
        'gcMapOverview
        '
        gcMapOverview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcMapOverview.Controls.Add(Me.uchMapOverview)
        gcMapOverview.Controls.Add(Me.ucnMapMaxZoom)
        gcMapOverview.Location = New System.Drawing.Point(5, 715)
        gcMapOverview.Name = "gcMapOverview"
        gcMapOverview.Size = New System.Drawing.Size(578, 60)
        gcMapOverview.TabIndex = 6
        gcMapOverview.Text = "Standard Übersichtskarte$"
        '
        'uchMapOverview
        '
        uchMapOverview.Location = New System.Drawing.Point(5, 35)
        uchMapOverview.Margin = New System.Windows.Forms.Padding(0)
        uchMapOverview.Name = "uchMapOverview"
        uchMapOverview.Size = New System.Drawing.Size(250, 20)
        uchMapOverview.TabIndex = 0
        uchMapOverview.ValueCaption = "Übersichtskarte$"
        uchMapOverview.ValueCaptionVisible = False
        uchMapOverview.valueDataTableSQL = Nothing
        uchMapOverview.ValueLongVisible = False
        uchMapOverview.ValueModel = Nothing
        uchMapOverview.ValueRequired = True
        uchMapOverview.ValueWidth = 250
        '
        'ucnMapMaxZoom
        '
        ucnMapMaxZoom.Location = New System.Drawing.Point(270, 35)
        ucnMapMaxZoom.Margin = New System.Windows.Forms.Padding(0)
        ucnMapMaxZoom.Name = "ucnMapMaxZoom"
        ucnMapMaxZoom.Size = New System.Drawing.Size(170, 20)
        ucnMapMaxZoom.TabIndex = 1
        ucnMapMaxZoom.ValueCaption = "maximal Zoom$"
        ucnMapMaxZoom.ValueLongVisible = False
        ucnMapMaxZoom.ValueRequired = True
        ucnMapMaxZoom.ValueSize = 2
        '
        'gcBmPolterTooltip
        '
        gcBmPolterTooltip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcBmPolterTooltip.Controls.Add(Me.listTooltipPolter)
        gcBmPolterTooltip.Location = New System.Drawing.Point(5, 55)
        gcBmPolterTooltip.Name = "gcBmPolterTooltip"
        gcBmPolterTooltip.Size = New System.Drawing.Size(578, 125)
        gcBmPolterTooltip.TabIndex = 2
        gcBmPolterTooltip.Text = "Beschreibung Polter$"
        '
        'listTooltipPolter
        '
        listTooltipPolter.CheckOnClick = True
        listTooltipPolter.Dock = System.Windows.Forms.DockStyle.Fill
        listTooltipPolter.Location = New System.Drawing.Point(2, 23)
        listTooltipPolter.Name = "listTooltipPolter"
        listTooltipPolter.Size = New System.Drawing.Size(574, 100)
        listTooltipPolter.TabIndex = 0
        '
        'gcFormatBM
        '
        gcFormatBM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode1.RelationName = "Level1"
        gcFormatBM.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        gcFormatBM.Location = New System.Drawing.Point(5, 185)
        gcFormatBM.MainView = gvFormatBM
        gcFormatBM.Name = "gcFormatBM"
        gcFormatBM.Size = New System.Drawing.Size(578, 360)
        gcFormatBM.TabIndex = 3
        gcFormatBM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvFormatBM})
        '
        'gvFormatBM
        '
        gvFormatBM.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvFormatBM.GridControl = gcFormatBM
        gvFormatBM.Name = "gvFormatBM"
        gvFormatBM.OptionsCustomization.AllowColumnMoving = False
        gvFormatBM.OptionsCustomization.AllowFilter = False
        gvFormatBM.OptionsCustomization.AllowSort = False
        gvFormatBM.OptionsSelection.EnableAppearanceFocusedRow = False
        gvFormatBM.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        gvFormatBM.OptionsView.ColumnAutoWidth = False
        gvFormatBM.OptionsView.ShowGroupPanel = False
        '
        'tlpBM
        '
        tlpBM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        tlpBM.ColumnCount = 1
        tlpBM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        tlpBM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        tlpBM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        tlpBM.Location = New System.Drawing.Point(5, 550)
        tlpBM.Name = "tlpBM"
        tlpBM.RowCount = 1
        tlpBM.RowStyles.Add(New System.Windows.Forms.RowStyle())
        tlpBM.Size = New System.Drawing.Size(578, 115)
        tlpBM.TabIndex = 4
        '
        'uchRepBMSpeditTemplate
        '
        uchRepBMSpeditTemplate.Location = New System.Drawing.Point(10, 30)
        uchRepBMSpeditTemplate.Margin = New System.Windows.Forms.Padding(0)
        uchRepBMSpeditTemplate.Name = "uchRepBMSpeditTemplate"
        uchRepBMSpeditTemplate.Size = New System.Drawing.Size(340, 20)
        uchRepBMSpeditTemplate.TabIndex = 1
        uchRepBMSpeditTemplate.ValueCaption = "Spediteur Vorlage$"
        uchRepBMSpeditTemplate.valueDataTableSQL = Nothing
        uchRepBMSpeditTemplate.ValueModel = Nothing
        uchRepBMSpeditTemplate.ValueSizeLong = True
        '
        'uchRepBMKauferTemplate
        '
        uchRepBMKauferTemplate.Location = New System.Drawing.Point(10, 10)
        uchRepBMKauferTemplate.Margin = New System.Windows.Forms.Padding(0)
        uchRepBMKauferTemplate.Name = "uchRepBMKauferTemplate"
        uchRepBMKauferTemplate.Size = New System.Drawing.Size(340, 20)
        uchRepBMKauferTemplate.TabIndex = 0
        uchRepBMKauferTemplate.ValueCaption = "Käufer Vorlage$"
        uchRepBMKauferTemplate.valueDataTableSQL = Nothing
        uchRepBMKauferTemplate.ValueModel = Nothing
        uchRepBMKauferTemplate.ValueSizeLong = True
        '
        'xtpLogistik
        '
        xtpLogistik.Controls.Add(Me.xtcBRIRIVO)
        xtpLogistik.Name = "xtpLogistik"
        xtpLogistik.Size = New System.Drawing.Size(590, 845)
        xtpLogistik.Text = "Logistik$"
        '
        'xtcBRIRIVO
        '
        xtcBRIRIVO.Dock = System.Windows.Forms.DockStyle.Fill
        xtcBRIRIVO.Location = New System.Drawing.Point(0, 0)
        xtcBRIRIVO.Name = "xtcBRIRIVO"
        xtcBRIRIVO.SelectedTabPage = xtpBRIRIVO_JALVEVIA
        xtcBRIRIVO.Size = New System.Drawing.Size(590, 845)
        xtcBRIRIVO.TabIndex = 0
        xtcBRIRIVO.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpBRIRIVO_JALVEVIA, xtpBririvoMail, xtpLogistikBM, xtpTransport, xtpAnlieferbestatigung, xtpLieferschein, xtpAnnahmeschein})
        '
        'xtpBRIRIVO_JALVEVIA
        '
        xtpBRIRIVO_JALVEVIA.Controls.Add(Me.gcBRIRIVO_JALVEVIA)
        xtpBRIRIVO_JALVEVIA.Name = "xtpBRIRIVO_JALVEVIA"
        xtpBRIRIVO_JALVEVIA.Size = New System.Drawing.Size(588, 820)
        xtpBRIRIVO_JALVEVIA.Text = "BRIRIVO JALVEVIA$ "
        '
        'gcBRIRIVO_JALVEVIA
        '
        gcBRIRIVO_JALVEVIA.Controls.Add(Me.gcCIMAbgleich)
        gcBRIRIVO_JALVEVIA.Controls.Add(Me.gcLieferscheinAbgleich)
        gcBRIRIVO_JALVEVIA.Controls.Add(Me.gcJALVEVIAAutoDel)
        gcBRIRIVO_JALVEVIA.Controls.Add(Me.gcJalveviaAbholAdr)
        gcBRIRIVO_JALVEVIA.Dock = System.Windows.Forms.DockStyle.Fill
        gcBRIRIVO_JALVEVIA.Location = New System.Drawing.Point(0, 0)
        gcBRIRIVO_JALVEVIA.Name = "gcBRIRIVO_JALVEVIA"
        gcBRIRIVO_JALVEVIA.ShowCaption = False
        gcBRIRIVO_JALVEVIA.Size = New System.Drawing.Size(588, 820)
        gcBRIRIVO_JALVEVIA.TabIndex = 0
        gcBRIRIVO_JALVEVIA.Text = "GroupControl1"
        '
        'gcCIMAbgleich
        '
        gcCIMAbgleich.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcCIMAbgleich.Controls.Add(Me.uccCIMAbgleichAuto)
        gcCIMAbgleich.Controls.Add(Me.uccCIMFreigabeAbgleich)
        gcCIMAbgleich.Location = New System.Drawing.Point(5, 235)
        gcCIMAbgleich.Name = "gcCIMAbgleich"
        gcCIMAbgleich.Size = New System.Drawing.Size(576, 80)
        gcCIMAbgleich.TabIndex = 23
        gcCIMAbgleich.Text = "CIM Freigabe fur Abgleich$"
        '
        'uccCIMAbgleichAuto
        '
        uccCIMAbgleichAuto.Location = New System.Drawing.Point(10, 50)
        uccCIMAbgleichAuto.Margin = New System.Windows.Forms.Padding(0)
        uccCIMAbgleichAuto.Name = "uccCIMAbgleichAuto"
        uccCIMAbgleichAuto.Size = New System.Drawing.Size(340, 20)
        uccCIMAbgleichAuto.TabIndex = 2
        uccCIMAbgleichAuto.ValueAlignRight = True
        uccCIMAbgleichAuto.ValueCaption = "CIM Lieferschein Abgleich immer setzen$"
        '
        'uccCIMFreigabeAbgleich
        '
        uccCIMFreigabeAbgleich.Location = New System.Drawing.Point(10, 30)
        uccCIMFreigabeAbgleich.Margin = New System.Windows.Forms.Padding(0)
        uccCIMFreigabeAbgleich.Name = "uccCIMFreigabeAbgleich"
        uccCIMFreigabeAbgleich.Size = New System.Drawing.Size(340, 20)
        uccCIMFreigabeAbgleich.TabIndex = 1
        uccCIMFreigabeAbgleich.ValueAlignRight = True
        uccCIMFreigabeAbgleich.ValueCaption = "CIM Freigabe fur Abgleich$"
        '
        'gcLieferscheinAbgleich
        '
        gcLieferscheinAbgleich.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcLieferscheinAbgleich.Controls.Add(Me.uccLieferscheinVermCheckDeactive)
        gcLieferscheinAbgleich.Controls.Add(Me.uccLieferscheinFreigabeAbgleich)
        gcLieferscheinAbgleich.Location = New System.Drawing.Point(5, 155)
        gcLieferscheinAbgleich.Name = "gcLieferscheinAbgleich"
        gcLieferscheinAbgleich.Size = New System.Drawing.Size(576, 75)
        gcLieferscheinAbgleich.TabIndex = 22
        gcLieferscheinAbgleich.Text = "Lieferschein Freigabe fur Abgleich$"
        '
        'uccLieferscheinVermCheckDeactive
        '
        uccLieferscheinVermCheckDeactive.Location = New System.Drawing.Point(10, 50)
        uccLieferscheinVermCheckDeactive.Margin = New System.Windows.Forms.Padding(0)
        uccLieferscheinVermCheckDeactive.Name = "uccLieferscheinVermCheckDeactive"
        uccLieferscheinVermCheckDeactive.Size = New System.Drawing.Size(340, 20)
        uccLieferscheinVermCheckDeactive.TabIndex = 2
        uccLieferscheinVermCheckDeactive.ValueAlignRight = True
        uccLieferscheinVermCheckDeactive.ValueCaption = "SI-LG-12 (Vermarktungsdaten werden gelöscht) deaktivieren$"
        '
        'uccLieferscheinFreigabeAbgleich
        '
        uccLieferscheinFreigabeAbgleich.Location = New System.Drawing.Point(10, 30)
        uccLieferscheinFreigabeAbgleich.Margin = New System.Windows.Forms.Padding(0)
        uccLieferscheinFreigabeAbgleich.Name = "uccLieferscheinFreigabeAbgleich"
        uccLieferscheinFreigabeAbgleich.Size = New System.Drawing.Size(340, 20)
        uccLieferscheinFreigabeAbgleich.TabIndex = 1
        uccLieferscheinFreigabeAbgleich.ValueAlignRight = True
        uccLieferscheinFreigabeAbgleich.ValueCaption = "Lieferschein Freigabe fur Abgleich$"
        '
        'gcJALVEVIAAutoDel
        '
        gcJALVEVIAAutoDel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcJALVEVIAAutoDel.Controls.Add(Me.ucnJALVEVIAAutoDelTage)
        gcJALVEVIAAutoDel.Controls.Add(Me.uccJALVEVIAAutoDel)
        gcJALVEVIAAutoDel.Location = New System.Drawing.Point(5, 75)
        gcJALVEVIAAutoDel.Name = "gcJALVEVIAAutoDel"
        gcJALVEVIAAutoDel.Size = New System.Drawing.Size(576, 75)
        gcJALVEVIAAutoDel.TabIndex = 21
        gcJALVEVIAAutoDel.Text = "JALVEVIA Daten bereinigen$"
        '
        'ucnJALVEVIAAutoDelTage
        '
        ucnJALVEVIAAutoDelTage.Location = New System.Drawing.Point(10, 50)
        ucnJALVEVIAAutoDelTage.Margin = New System.Windows.Forms.Padding(0)
        ucnJALVEVIAAutoDelTage.Name = "ucnJALVEVIAAutoDelTage"
        ucnJALVEVIAAutoDelTage.Size = New System.Drawing.Size(340, 20)
        ucnJALVEVIAAutoDelTage.TabIndex = 2
        ucnJALVEVIAAutoDelTage.ValueCaption = "Tage$"
        ucnJALVEVIAAutoDelTage.ValueSize = 3
        '
        'uccJALVEVIAAutoDel
        '
        uccJALVEVIAAutoDel.Location = New System.Drawing.Point(10, 30)
        uccJALVEVIAAutoDel.Margin = New System.Windows.Forms.Padding(0)
        uccJALVEVIAAutoDel.Name = "uccJALVEVIAAutoDel"
        uccJALVEVIAAutoDel.Size = New System.Drawing.Size(340, 20)
        uccJALVEVIAAutoDel.TabIndex = 1
        uccJALVEVIAAutoDel.ValueAlignRight = True
        uccJALVEVIAAutoDel.ValueCaption = "JALVEVIA Daten beim Starten löschen$"
        '
        'gcJalveviaAbholAdr
        '
        gcJalveviaAbholAdr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcJalveviaAbholAdr.Controls.Add(Me.uccAbholAdr_Sublieferant)
        gcJalveviaAbholAdr.Controls.Add(Me.uccAbholAdr_Lieferant)
        gcJalveviaAbholAdr.Location = New System.Drawing.Point(5, 10)
        gcJalveviaAbholAdr.Name = "gcJalveviaAbholAdr"
        gcJalveviaAbholAdr.Size = New System.Drawing.Size(576, 60)
        gcJalveviaAbholAdr.TabIndex = 20
        gcJalveviaAbholAdr.Text = "Abholadresse und KV-Adresse vorbelegen$"
        '
        'uccAbholAdr_Sublieferant
        '
        uccAbholAdr_Sublieferant.Location = New System.Drawing.Point(185, 35)
        uccAbholAdr_Sublieferant.Margin = New System.Windows.Forms.Padding(0)
        uccAbholAdr_Sublieferant.Name = "uccAbholAdr_Sublieferant"
        uccAbholAdr_Sublieferant.Size = New System.Drawing.Size(170, 20)
        uccAbholAdr_Sublieferant.TabIndex = 1
        uccAbholAdr_Sublieferant.ValueAlignRight = True
        uccAbholAdr_Sublieferant.ValueCaption = "Sublieferant$"
        uccAbholAdr_Sublieferant.ValueLongVisible = False
        uccAbholAdr_Sublieferant.ValueRadioGroupIndex = 0
        '
        'uccAbholAdr_Lieferant
        '
        uccAbholAdr_Lieferant.Location = New System.Drawing.Point(10, 35)
        uccAbholAdr_Lieferant.Margin = New System.Windows.Forms.Padding(0)
        uccAbholAdr_Lieferant.Name = "uccAbholAdr_Lieferant"
        uccAbholAdr_Lieferant.Size = New System.Drawing.Size(170, 20)
        uccAbholAdr_Lieferant.TabIndex = 0
        uccAbholAdr_Lieferant.ValueAlignRight = True
        uccAbholAdr_Lieferant.ValueCaption = "Lieferant$"
        uccAbholAdr_Lieferant.ValueLongVisible = False
        uccAbholAdr_Lieferant.ValueRadioGroupIndex = 0
        '
        'xtpBririvoMail
        '
        xtpBririvoMail.Controls.Add(Me.gcBririvoTabMail)
        xtpBririvoMail.Name = "xtpBririvoMail"
        xtpBririvoMail.Size = New System.Drawing.Size(588, 820)
        xtpBririvoMail.Text = "Mail$"
        '
        'gcBririvoTabMail
        '
        gcBririvoTabMail.Controls.Add(Me.gcFHPemail)
        gcBririvoTabMail.Dock = System.Windows.Forms.DockStyle.Fill
        gcBririvoTabMail.Location = New System.Drawing.Point(0, 0)
        gcBririvoTabMail.Name = "gcBririvoTabMail"
        gcBririvoTabMail.ShowCaption = False
        gcBririvoTabMail.Size = New System.Drawing.Size(588, 820)
        gcBririvoTabMail.TabIndex = 0
        gcBririvoTabMail.Text = "GroupControl1"
        '
        'gcFHPemail
        '
        gcFHPemail.Controls.Add(Me.gcJalveviaMailPost)
        gcFHPemail.Controls.Add(Me.gcJalveviaMailSend)
        gcFHPemail.Controls.Add(Me.lcMailInfoMssgJALVEVIA)
        gcFHPemail.Controls.Add(Me.uccMailInfoMssgJALVEVIA)
        gcFHPemail.Dock = System.Windows.Forms.DockStyle.Fill
        gcFHPemail.Location = New System.Drawing.Point(2, 2)
        gcFHPemail.Name = "gcFHPemail"
        gcFHPemail.ShowCaption = False
        gcFHPemail.Size = New System.Drawing.Size(584, 816)
        gcFHPemail.TabIndex = 19
        gcFHPemail.Text = "Email$"
        '
        'gcJalveviaMailPost
        '
        gcJalveviaMailPost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcJalveviaMailPost.Controls.Add(Me.gcJalveviaMailPostProtokol)
        gcJalveviaMailPost.Controls.Add(Me.uctPOP3HostJALVEVIA)
        gcJalveviaMailPost.Controls.Add(Me.uctMailboxJALVEVIA)
        gcJalveviaMailPost.Controls.Add(Me.uctPOP3PortJALVEVIA)
        gcJalveviaMailPost.Controls.Add(Me.uctInboxFolderJALVEVIA)
        gcJalveviaMailPost.Controls.Add(Me.uctPOP3UsernameJALVEVIA)
        gcJalveviaMailPost.Controls.Add(Me.uccPOP3OAuthJALVEVIA)
        gcJalveviaMailPost.Controls.Add(Me.uctPOP3PasswordJALVEVIA)
        gcJalveviaMailPost.Controls.Add(Me.uccPOP3lSSLFHP)
        gcJalveviaMailPost.Location = New System.Drawing.Point(5, 445)
        gcJalveviaMailPost.Name = "gcJalveviaMailPost"
        gcJalveviaMailPost.Size = New System.Drawing.Size(572, 235)
        gcJalveviaMailPost.TabIndex = 22
        gcJalveviaMailPost.Text = "Posteingang$"
        '
        'gcJalveviaMailPostProtokol
        '
        gcJalveviaMailPostProtokol.Controls.Add(Me.uccFHPprotokol_EWS)
        gcJalveviaMailPostProtokol.Controls.Add(Me.uccFHPprotokol_GraphApi)
        gcJalveviaMailPostProtokol.Controls.Add(Me.uccFHPprotokol_POP)
        gcJalveviaMailPostProtokol.Controls.Add(Me.uccFHPprotokol_Imap)
        gcJalveviaMailPostProtokol.Location = New System.Drawing.Point(5, 30)
        gcJalveviaMailPostProtokol.Name = "gcJalveviaMailPostProtokol"
        gcJalveviaMailPostProtokol.ShowCaption = False
        gcJalveviaMailPostProtokol.Size = New System.Drawing.Size(380, 50)
        gcJalveviaMailPostProtokol.TabIndex = 0
        gcJalveviaMailPostProtokol.Text = "GroupControl1"
        '
        'uccFHPprotokol_EWS
        '
        uccFHPprotokol_EWS.Location = New System.Drawing.Point(190, 25)
        uccFHPprotokol_EWS.Margin = New System.Windows.Forms.Padding(0)
        uccFHPprotokol_EWS.Name = "uccFHPprotokol_EWS"
        uccFHPprotokol_EWS.Size = New System.Drawing.Size(170, 20)
        uccFHPprotokol_EWS.TabIndex = 6
        uccFHPprotokol_EWS.ValueCaption = "Posteingang EWS"
        uccFHPprotokol_EWS.ValueLongVisible = False
        uccFHPprotokol_EWS.ValueRadioGroupIndex = 2
        '
        'uccFHPprotokol_GraphApi
        '
        uccFHPprotokol_GraphApi.Location = New System.Drawing.Point(10, 25)
        uccFHPprotokol_GraphApi.Margin = New System.Windows.Forms.Padding(0)
        uccFHPprotokol_GraphApi.Name = "uccFHPprotokol_GraphApi"
        uccFHPprotokol_GraphApi.Size = New System.Drawing.Size(170, 20)
        uccFHPprotokol_GraphApi.TabIndex = 5
        uccFHPprotokol_GraphApi.ValueCaption = "Posteingang GraphApi"
        uccFHPprotokol_GraphApi.ValueLongVisible = False
        uccFHPprotokol_GraphApi.ValueRadioGroupIndex = 2
        '
        'uccFHPprotokol_POP
        '
        uccFHPprotokol_POP.Location = New System.Drawing.Point(10, 5)
        uccFHPprotokol_POP.Margin = New System.Windows.Forms.Padding(0)
        uccFHPprotokol_POP.Name = "uccFHPprotokol_POP"
        uccFHPprotokol_POP.Size = New System.Drawing.Size(170, 20)
        uccFHPprotokol_POP.TabIndex = 3
        uccFHPprotokol_POP.ValueCaption = "Posteingang POP3"
        uccFHPprotokol_POP.ValueLongVisible = False
        uccFHPprotokol_POP.ValueRadioGroupIndex = 2
        '
        'uccFHPprotokol_Imap
        '
        uccFHPprotokol_Imap.Location = New System.Drawing.Point(190, 5)
        uccFHPprotokol_Imap.Margin = New System.Windows.Forms.Padding(0)
        uccFHPprotokol_Imap.Name = "uccFHPprotokol_Imap"
        uccFHPprotokol_Imap.Size = New System.Drawing.Size(170, 20)
        uccFHPprotokol_Imap.TabIndex = 4
        uccFHPprotokol_Imap.ValueCaption = "Posteingang IMAP"
        uccFHPprotokol_Imap.ValueLongVisible = False
        uccFHPprotokol_Imap.ValueRadioGroupIndex = 2
        '
        'uctPOP3HostJALVEVIA
        '
        uctPOP3HostJALVEVIA.Location = New System.Drawing.Point(10, 85)
        uctPOP3HostJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
        uctPOP3HostJALVEVIA.Name = "uctPOP3HostJALVEVIA"
        uctPOP3HostJALVEVIA.Size = New System.Drawing.Size(340, 20)
        uctPOP3HostJALVEVIA.TabIndex = 5
        uctPOP3HostJALVEVIA.ValueCaption = "POP3 Host$"
        uctPOP3HostJALVEVIA.ValueMaxLenght = 200
        uctPOP3HostJALVEVIA.ValueSizeLong = True
        '
        'uctMailboxJALVEVIA
        '
        uctMailboxJALVEVIA.Location = New System.Drawing.Point(10, 165)
        uctMailboxJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
        uctMailboxJALVEVIA.Name = "uctMailboxJALVEVIA"
        uctMailboxJALVEVIA.Size = New System.Drawing.Size(340, 20)
        uctMailboxJALVEVIA.TabIndex = 20
        uctMailboxJALVEVIA.ValueCaption = "Mailbox Name$"
        uctMailboxJALVEVIA.ValueMaxLenght = 75
        uctMailboxJALVEVIA.ValueSizeLong = True
        '
        'uctPOP3PortJALVEVIA
        '
        uctPOP3PortJALVEVIA.Location = New System.Drawing.Point(10, 105)
        uctPOP3PortJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
        uctPOP3PortJALVEVIA.Name = "uctPOP3PortJALVEVIA"
        uctPOP3PortJALVEVIA.Size = New System.Drawing.Size(340, 20)
        uctPOP3PortJALVEVIA.TabIndex = 6
        uctPOP3PortJALVEVIA.ValueCaption = "POP3 Port$"
        uctPOP3PortJALVEVIA.ValueMaxLenght = 200
        uctPOP3PortJALVEVIA.ValueSizeLong = True
        '
        'uctInboxFolderJALVEVIA
        '
        uctInboxFolderJALVEVIA.Location = New System.Drawing.Point(10, 185)
        uctInboxFolderJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
        uctInboxFolderJALVEVIA.Name = "uctInboxFolderJALVEVIA"
        uctInboxFolderJALVEVIA.Size = New System.Drawing.Size(340, 20)
        uctInboxFolderJALVEVIA.TabIndex = 19
        uctInboxFolderJALVEVIA.ValueCaption = "Ordner Name$"
        uctInboxFolderJALVEVIA.ValueMaxLenght = 75
        uctInboxFolderJALVEVIA.ValueSizeLong = True
        '
        'uctPOP3UsernameJALVEVIA
        '
        uctPOP3UsernameJALVEVIA.Location = New System.Drawing.Point(10, 125)
        uctPOP3UsernameJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
        uctPOP3UsernameJALVEVIA.Name = "uctPOP3UsernameJALVEVIA"
        uctPOP3UsernameJALVEVIA.Size = New System.Drawing.Size(340, 20)
        uctPOP3UsernameJALVEVIA.TabIndex = 7
        uctPOP3UsernameJALVEVIA.ValueCaption = "POP3 User Name$"
        uctPOP3UsernameJALVEVIA.ValueMaxLenght = 200
        uctPOP3UsernameJALVEVIA.ValueSizeLong = True
        '
        'uccPOP3OAuthJALVEVIA
        '
        uccPOP3OAuthJALVEVIA.Location = New System.Drawing.Point(190, 210)
        uccPOP3OAuthJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
        uccPOP3OAuthJALVEVIA.Name = "uccPOP3OAuthJALVEVIA"
        uccPOP3OAuthJALVEVIA.Size = New System.Drawing.Size(170, 20)
        uccPOP3OAuthJALVEVIA.TabIndex = 10
        uccPOP3OAuthJALVEVIA.ValueCaption = "POP3 OAuth verwenden$"
        uccPOP3OAuthJALVEVIA.ValueLongVisible = False
        '
        'uctPOP3PasswordJALVEVIA
        '
        uctPOP3PasswordJALVEVIA.Location = New System.Drawing.Point(10, 145)
        uctPOP3PasswordJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
        uctPOP3PasswordJALVEVIA.Name = "uctPOP3PasswordJALVEVIA"
        uctPOP3PasswordJALVEVIA.Size = New System.Drawing.Size(340, 20)
        uctPOP3PasswordJALVEVIA.TabIndex = 8
        uctPOP3PasswordJALVEVIA.ValueCaption = "POP3 Password$"
        uctPOP3PasswordJALVEVIA.ValueMaxLenght = 200
        uctPOP3PasswordJALVEVIA.ValueSizeLong = True
        '
        'uccPOP3lSSLFHP
        '
        uccPOP3lSSLFHP.Location = New System.Drawing.Point(10, 210)
        uccPOP3lSSLFHP.Margin = New System.Windows.Forms.Padding(0)
        uccPOP3lSSLFHP.Name = "uccPOP3lSSLFHP"
        uccPOP3lSSLFHP.Size = New System.Drawing.Size(170, 20)
        uccPOP3lSSLFHP.TabIndex = 9
        uccPOP3lSSLFHP.ValueCaption = "POP3 SSL/TLS$"
        uccPOP3lSSLFHP.ValueLongVisible = False
        '
        'gcJalveviaMailSend
        '
        gcJalveviaMailSend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcJalveviaMailSend.Controls.Add(Me.ucEmailJALVEVIA)
        gcJalveviaMailSend.Location = New System.Drawing.Point(5, 5)
        gcJalveviaMailSend.Name = "gcJalveviaMailSend"
        gcJalveviaMailSend.Size = New System.Drawing.Size(574, 435)
        gcJalveviaMailSend.TabIndex = 21
        gcJalveviaMailSend.Text = "Senden$"
        '
        'ucEmailJALVEVIA
        '
        ucEmailJALVEVIA.Location = New System.Drawing.Point(5, 25)
        ucEmailJALVEVIA.Name = "ucEmailJALVEVIA"
        ucEmailJALVEVIA.Size = New System.Drawing.Size(426, 405)
        ucEmailJALVEVIA.TabIndex = 18
        '
        'lcMailInfoMssgJALVEVIA
        '
        lcMailInfoMssgJALVEVIA.Location = New System.Drawing.Point(15, 685)
        lcMailInfoMssgJALVEVIA.Name = "lcMailInfoMssgJALVEVIA"
        lcMailInfoMssgJALVEVIA.Size = New System.Drawing.Size(129, 13)
        lcMailInfoMssgJALVEVIA.TabIndex = 17
        lcMailInfoMssgJALVEVIA.Text = "E-Mail Protokoll anfordern$"
        '
        'uccMailInfoMssgJALVEVIA
        '
        uccMailInfoMssgJALVEVIA.Location = New System.Drawing.Point(150, 680)
        uccMailInfoMssgJALVEVIA.Margin = New System.Windows.Forms.Padding(0)
        uccMailInfoMssgJALVEVIA.Name = "uccMailInfoMssgJALVEVIA"
        uccMailInfoMssgJALVEVIA.Size = New System.Drawing.Size(20, 20)
        uccMailInfoMssgJALVEVIA.TabIndex = 11
        uccMailInfoMssgJALVEVIA.ValueAlignRight = True
        uccMailInfoMssgJALVEVIA.ValueNoCaption = True
        '
        'xtpLogistikBM
        '
        xtpLogistikBM.Controls.Add(Me.gcLogistikBM)
        xtpLogistikBM.Name = "xtpLogistikBM"
        xtpLogistikBM.Size = New System.Drawing.Size(588, 820)
        xtpLogistikBM.Text = "JALVEVIA BM$"
        '
        'gcLogistikBM
        '
        gcLogistikBM.Controls.Add(Me.uctBririvoBMPoiSymbol)
        gcLogistikBM.Controls.Add(Me.uchBririvoBMDefTemplate)
        gcLogistikBM.Controls.Add(Me.gcFormatLogistikBM)
        gcLogistikBM.Controls.Add(Me.tlpLogistikBM)
        gcLogistikBM.Dock = System.Windows.Forms.DockStyle.Fill
        gcLogistikBM.Location = New System.Drawing.Point(0, 0)
        gcLogistikBM.Name = "gcLogistikBM"
        gcLogistikBM.ShowCaption = False
        gcLogistikBM.Size = New System.Drawing.Size(588, 820)
        gcLogistikBM.TabIndex = 21
        gcLogistikBM.Text = "GroupControl3"
        '
        'uctBririvoBMPoiSymbol
        '
        uctBririvoBMPoiSymbol.Location = New System.Drawing.Point(10, 30)
        uctBririvoBMPoiSymbol.Margin = New System.Windows.Forms.Padding(0)
        uctBririvoBMPoiSymbol.Name = "uctBririvoBMPoiSymbol"
        uctBririvoBMPoiSymbol.Size = New System.Drawing.Size(340, 20)
        uctBririvoBMPoiSymbol.TabIndex = 24
        uctBririvoBMPoiSymbol.ValueCaption = "Symbol$"
        uctBririvoBMPoiSymbol.ValueMaxLenght = 0
        uctBririvoBMPoiSymbol.ValueSizeLong = True
        '
        'uchBririvoBMDefTemplate
        '
        uchBririvoBMDefTemplate.Location = New System.Drawing.Point(10, 10)
        uchBririvoBMDefTemplate.Margin = New System.Windows.Forms.Padding(0)
        uchBririvoBMDefTemplate.Name = "uchBririvoBMDefTemplate"
        uchBririvoBMDefTemplate.Size = New System.Drawing.Size(340, 20)
        uchBririvoBMDefTemplate.TabIndex = 23
        uchBririvoBMDefTemplate.ValueCaption = "Standard-Vorlage$"
        uchBririvoBMDefTemplate.valueDataTableSQL = Nothing
        uchBririvoBMDefTemplate.ValueModel = Nothing
        uchBririvoBMDefTemplate.ValueSizeLong = True
        '
        'gcFormatLogistikBM
        '
        gcFormatLogistikBM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode2.RelationName = "Level1"
        gcFormatLogistikBM.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2})
        gcFormatLogistikBM.Location = New System.Drawing.Point(5, 110)
        gcFormatLogistikBM.MainView = gvFormatLogistikBM
        gcFormatLogistikBM.Name = "gcFormatLogistikBM"
        gcFormatLogistikBM.Size = New System.Drawing.Size(576, 416)
        gcFormatLogistikBM.TabIndex = 13
        gcFormatLogistikBM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvFormatLogistikBM})
        '
        'gvFormatLogistikBM
        '
        gvFormatLogistikBM.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvFormatLogistikBM.GridControl = gcFormatLogistikBM
        gvFormatLogistikBM.Name = "gvFormatLogistikBM"
        gvFormatLogistikBM.OptionsCustomization.AllowColumnMoving = False
        gvFormatLogistikBM.OptionsCustomization.AllowFilter = False
        gvFormatLogistikBM.OptionsCustomization.AllowSort = False
        gvFormatLogistikBM.OptionsSelection.EnableAppearanceFocusedRow = False
        gvFormatLogistikBM.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        gvFormatLogistikBM.OptionsView.ColumnAutoWidth = False
        gvFormatLogistikBM.OptionsView.ShowGroupPanel = False
        '
        'tlpLogistikBM
        '
        tlpLogistikBM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        tlpLogistikBM.ColumnCount = 1
        tlpLogistikBM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        tlpLogistikBM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        tlpLogistikBM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        tlpLogistikBM.Location = New System.Drawing.Point(5, 531)
        tlpLogistikBM.Name = "tlpLogistikBM"
        tlpLogistikBM.RowCount = 1
        tlpLogistikBM.RowStyles.Add(New System.Windows.Forms.RowStyle())
        tlpLogistikBM.Size = New System.Drawing.Size(576, 280)
        tlpLogistikBM.TabIndex = 20
        '
        'xtpTransport
        '
        xtpTransport.Controls.Add(Me.gcTransport)
        xtpTransport.Name = "xtpTransport"
        xtpTransport.Size = New System.Drawing.Size(588, 820)
        xtpTransport.Text = "JALVEVIA Transportauftrag$"
        '
        'gcTransport
        '
        gcTransport.Controls.Add(Me.uccBRIRIVOMengeIgnore)
        gcTransport.Controls.Add(Me.uchBririvoTADefTemplate)
        gcTransport.Controls.Add(Me.gcFormatTransport)
        gcTransport.Controls.Add(Me.tlpTransport)
        gcTransport.Dock = System.Windows.Forms.DockStyle.Fill
        gcTransport.Location = New System.Drawing.Point(0, 0)
        gcTransport.Name = "gcTransport"
        gcTransport.ShowCaption = False
        gcTransport.Size = New System.Drawing.Size(588, 820)
        gcTransport.TabIndex = 0
        gcTransport.Text = "GroupControl3"
        '
        'uccBRIRIVOMengeIgnore
        '
        uccBRIRIVOMengeIgnore.Location = New System.Drawing.Point(10, 30)
        uccBRIRIVOMengeIgnore.Margin = New System.Windows.Forms.Padding(0)
        uccBRIRIVOMengeIgnore.Name = "uccBRIRIVOMengeIgnore"
        uccBRIRIVOMengeIgnore.Size = New System.Drawing.Size(340, 20)
        uccBRIRIVOMengeIgnore.TabIndex = 25
        uccBRIRIVOMengeIgnore.ValueAlignRight = True
        uccBRIRIVOMengeIgnore.ValueCaption = "Zugeordnete Menge ignorieren$"
        '
        'uchBririvoTADefTemplate
        '
        uchBririvoTADefTemplate.Location = New System.Drawing.Point(10, 10)
        uchBririvoTADefTemplate.Margin = New System.Windows.Forms.Padding(0)
        uchBririvoTADefTemplate.Name = "uchBririvoTADefTemplate"
        uchBririvoTADefTemplate.Size = New System.Drawing.Size(340, 20)
        uchBririvoTADefTemplate.TabIndex = 24
        uchBririvoTADefTemplate.ValueCaption = "Standard-Vorlage$"
        uchBririvoTADefTemplate.valueDataTableSQL = Nothing
        uchBririvoTADefTemplate.ValueModel = Nothing
        uchBririvoTADefTemplate.ValueSizeLong = True
        '
        'gcFormatTransport
        '
        gcFormatTransport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode3.RelationName = "Level1"
        gcFormatTransport.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode3})
        gcFormatTransport.Location = New System.Drawing.Point(5, 65)
        gcFormatTransport.MainView = gvFormatTransport
        gcFormatTransport.Name = "gcFormatTransport"
        gcFormatTransport.Size = New System.Drawing.Size(576, 461)
        gcFormatTransport.TabIndex = 21
        gcFormatTransport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvFormatTransport})
        '
        'gvFormatTransport
        '
        gvFormatTransport.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvFormatTransport.GridControl = gcFormatTransport
        gvFormatTransport.Name = "gvFormatTransport"
        gvFormatTransport.OptionsCustomization.AllowColumnMoving = False
        gvFormatTransport.OptionsCustomization.AllowFilter = False
        gvFormatTransport.OptionsCustomization.AllowSort = False
        gvFormatTransport.OptionsSelection.EnableAppearanceFocusedRow = False
        gvFormatTransport.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        gvFormatTransport.OptionsView.ColumnAutoWidth = False
        gvFormatTransport.OptionsView.ShowGroupPanel = False
        '
        'tlpTransport
        '
        tlpTransport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        tlpTransport.ColumnCount = 1
        tlpTransport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        tlpTransport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        tlpTransport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        tlpTransport.Location = New System.Drawing.Point(5, 531)
        tlpTransport.Name = "tlpTransport"
        tlpTransport.RowCount = 1
        tlpTransport.RowStyles.Add(New System.Windows.Forms.RowStyle())
        tlpTransport.Size = New System.Drawing.Size(576, 282)
        tlpTransport.TabIndex = 22
        '
        'xtpAnlieferbestatigung
        '
        xtpAnlieferbestatigung.Controls.Add(Me.gcAnlieferung)
        xtpAnlieferbestatigung.Name = "xtpAnlieferbestatigung"
        xtpAnlieferbestatigung.Size = New System.Drawing.Size(588, 820)
        xtpAnlieferbestatigung.Text = "JALVEVIA Anlieferbestätigung$"
        '
        'gcAnlieferung
        '
        gcAnlieferung.Controls.Add(Me.uchBririvoANDefTemplate)
        gcAnlieferung.Controls.Add(Me.gcFormatAnlieferbestatigung)
        gcAnlieferung.Controls.Add(Me.tlpAnlieferbestatigung)
        gcAnlieferung.Dock = System.Windows.Forms.DockStyle.Fill
        gcAnlieferung.Location = New System.Drawing.Point(0, 0)
        gcAnlieferung.Name = "gcAnlieferung"
        gcAnlieferung.ShowCaption = False
        gcAnlieferung.Size = New System.Drawing.Size(588, 820)
        gcAnlieferung.TabIndex = 25
        gcAnlieferung.Text = "GroupControl1"
        '
        'uchBririvoANDefTemplate
        '
        uchBririvoANDefTemplate.Location = New System.Drawing.Point(10, 10)
        uchBririvoANDefTemplate.Margin = New System.Windows.Forms.Padding(0)
        uchBririvoANDefTemplate.Name = "uchBririvoANDefTemplate"
        uchBririvoANDefTemplate.Size = New System.Drawing.Size(340, 20)
        uchBririvoANDefTemplate.TabIndex = 25
        uchBririvoANDefTemplate.ValueCaption = "Standard-Vorlage$"
        uchBririvoANDefTemplate.valueDataTableSQL = Nothing
        uchBririvoANDefTemplate.ValueModel = Nothing
        uchBririvoANDefTemplate.ValueSizeLong = True
        '
        'gcFormatAnlieferbestatigung
        '
        gcFormatAnlieferbestatigung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode4.RelationName = "Level1"
        gcFormatAnlieferbestatigung.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode4})
        gcFormatAnlieferbestatigung.Location = New System.Drawing.Point(5, 40)
        gcFormatAnlieferbestatigung.MainView = gvFormatAnlieferbestatigung
        gcFormatAnlieferbestatigung.Name = "gcFormatAnlieferbestatigung"
        gcFormatAnlieferbestatigung.Size = New System.Drawing.Size(576, 486)
    End Sub

End Class
