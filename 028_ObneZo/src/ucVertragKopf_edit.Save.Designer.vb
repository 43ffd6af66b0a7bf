Partial Class ucVertragKopf_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'gcRechKopf_Rel
        '
        Me.gcRechKopf_Rel.Location = New System.Drawing.Point(5, 416)
        Me.gcRechKopf_Rel.Name = "gcRechKopf_Rel"
        Me.gcRechKopf_Rel.ShowCaption = False
        Me.gcRechKopf_Rel.Size = New System.Drawing.Size(1059, 111)
        Me.gcRechKopf_Rel.TabIndex = 3
        Me.gcRechKopf_Rel.Text = "GroupControl1"
        '
        'uccFreiBit5
        '
        Me.uccFreiBit5.Location = New System.Drawing.Point(345, 85)
        Me.uccFreiBit5.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit5.Name = "uccFreiBit5"
        Me.uccFreiBit5.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit5.TabIndex = 9
        Me.uccFreiBit5.ValueCaption = "Freibit5$"
        Me.uccFreiBit5.ValueLongVisible = False
        '
        'uccFreiBit4
        '
        Me.uccFreiBit4.Location = New System.Drawing.Point(345, 65)
        Me.uccFreiBit4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit4.TabIndex = 8
        Me.uccFreiBit4.ValueCaption = "Freibit4$"
        Me.uccFreiBit4.ValueLongVisible = False
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(345, 45)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3.TabIndex = 7
        Me.uccFreiBit3.ValueCaption = "Freibit3$"
        Me.uccFreiBit3.ValueLongVisible = False
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(345, 25)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2.TabIndex = 6
        Me.uccFreiBit2.ValueCaption = "Freibit2$"
        Me.uccFreiBit2.ValueLongVisible = False
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.Location = New System.Drawing.Point(345, 5)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1.TabIndex = 5
        Me.uccFreiBit1.ValueCaption = "Freibit1$"
        Me.uccFreiBit1.ValueLongVisible = False
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uchRelTable5.Location = New System.Drawing.Point(5, 85)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 4
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        Me.uchRelTable5.valueDataTableSQL = Nothing
        Me.uchRelTable5.ValueModel = Nothing
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uchRelTable4.Location = New System.Drawing.Point(5, 65)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 3
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        Me.uchRelTable4.valueDataTableSQL = Nothing
        Me.uchRelTable4.ValueModel = Nothing
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uchRelTable3.Location = New System.Drawing.Point(5, 45)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 2
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.valueDataTableSQL = Nothing
        Me.uchRelTable3.ValueModel = Nothing
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(5, 25)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 1
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        Me.uchRelTable2.valueDataTableSQL = Nothing
        Me.uchRelTable2.ValueModel = Nothing
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(5, 4)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 0
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        Me.uchRelTable1.valueDataTableSQL = Nothing
        Me.uchRelTable1.ValueModel = Nothing
        '
        'gcErfullungsort
        '
        Me.gcErfullungsort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcErfullungsort.Controls.Add(Me.uctNuts)
        Me.gcErfullungsort.Controls.Add(Me.uchBundeslandES)
        Me.gcErfullungsort.Controls.Add(Me.uchLagerplatzES)
        Me.gcErfullungsort.Controls.Add(Me.uchNationenES)
        Me.gcErfullungsort.Controls.Add(Me.uctORTES)
        Me.gcErfullungsort.Controls.Add(Me.uctPLZES)
        Me.gcErfullungsort.Controls.Add(Me.uchAdressES)
        Me.gcErfullungsort.Controls.Add(Me.uctGeoLatES)
        Me.gcErfullungsort.Controls.Add(Me.uctGeoLongES)
        Me.gcErfullungsort.Controls.Add(Me.uctGeoPositionLongES)
        Me.gcErfullungsort.Controls.Add(Me.uctGeoPositionLatES)
        Me.gcErfullungsort.Location = New System.Drawing.Point(5, 200)
        Me.gcErfullungsort.Name = "gcErfullungsort"
        Me.gcErfullungsort.Size = New System.Drawing.Size(1059, 95)
        Me.gcErfullungsort.TabIndex = 2
        Me.gcErfullungsort.Text = "Erfullungsort$"
        '
        'uctNuts
        '
        Me.uctNuts.Location = New System.Drawing.Point(685, 70)
        Me.uctNuts.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNuts.Name = "uctNuts"
        Me.uctNuts.Size = New System.Drawing.Size(340, 20)
        Me.uctNuts.TabIndex = 10
        Me.uctNuts.ValueCaption = "Nuts$"
        Me.uctNuts.ValueMaxLenght = 0
        Me.uctNuts.ValueSizeLong = True
        '
        'uchBundeslandES
        '
        Me.uchBundeslandES.Location = New System.Drawing.Point(345, 30)
        Me.uchBundeslandES.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBundeslandES.Name = "uchBundeslandES"
        Me.uchBundeslandES.Size = New System.Drawing.Size(340, 20)
        Me.uchBundeslandES.TabIndex = 3
        Me.uchBundeslandES.ValueCaption = "Bundesland$"
        Me.uchBundeslandES.valueDataTableSQL = Nothing
        Me.uchBundeslandES.ValueModel = Nothing
        '
        'uchLagerplatzES
        '
        Me.uchLagerplatzES.Location = New System.Drawing.Point(5, 50)
        Me.uchLagerplatzES.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLagerplatzES.Name = "uchLagerplatzES"
        Me.uchLagerplatzES.Size = New System.Drawing.Size(335, 20)
        Me.uchLagerplatzES.TabIndex = 1
        Me.uchLagerplatzES.ValueCaption = "Lagerplatz$"
        Me.uchLagerplatzES.valueDataTableSQL = Nothing
        Me.uchLagerplatzES.ValueLongVisible = False
        Me.uchLagerplatzES.ValueModel = Nothing
        Me.uchLagerplatzES.ValueSizeLong = True
        '
        'uchNationenES
        '
        Me.uchNationenES.Location = New System.Drawing.Point(5, 70)
        Me.uchNationenES.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNationenES.Name = "uchNationenES"
        Me.uchNationenES.Size = New System.Drawing.Size(340, 20)
        Me.uchNationenES.TabIndex = 2
        Me.uchNationenES.ValueCaption = "Nation$"
        Me.uchNationenES.valueDataTableSQL = Nothing
        Me.uchNationenES.ValueModel = Nothing
        '
        'uctORTES
        '
        Me.uctORTES.Location = New System.Drawing.Point(345, 70)
        Me.uctORTES.Margin = New System.Windows.Forms.Padding(0)
        Me.uctORTES.Name = "uctORTES"
        Me.uctORTES.Size = New System.Drawing.Size(340, 20)
        Me.uctORTES.TabIndex = 5
        Me.uctORTES.ValueCaption = "ORT$"
        Me.uctORTES.ValueMaxLenght = 70
        Me.uctORTES.ValueSizeLong = True
        '
        'uctPLZES
        '
        Me.uctPLZES.Location = New System.Drawing.Point(345, 50)
        Me.uctPLZES.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPLZES.Name = "uctPLZES"
        Me.uctPLZES.Size = New System.Drawing.Size(340, 20)
        Me.uctPLZES.TabIndex = 4
        Me.uctPLZES.ValueCaption = "PLZ$"
        Me.uctPLZES.ValueMaxLenght = 10
        '
        'uchAdressES
        '
        Me.uchAdressES.Location = New System.Drawing.Point(5, 30)
        Me.uchAdressES.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdressES.Name = "uchAdressES"
        Me.uchAdressES.Size = New System.Drawing.Size(340, 20)
        Me.uchAdressES.TabIndex = 0
        Me.uchAdressES.ValueCaption = "Adress$"
        Me.uchAdressES.valueDataTableSQL = Nothing
        Me.uchAdressES.ValueModel = Nothing
        '
        'uctGeoLatES
        '
        Me.uctGeoLatES.Location = New System.Drawing.Point(855, 30)
        Me.uctGeoLatES.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLatES.Name = "uctGeoLatES"
        Me.uctGeoLatES.Size = New System.Drawing.Size(70, 20)
        Me.uctGeoLatES.TabIndex = 7
        Me.uctGeoLatES.TabStop = False
        Me.uctGeoLatES.ValueCaption = ""
        Me.uctGeoLatES.ValueCaptionVisible = False
        Me.uctGeoLatES.ValueLock = True
        Me.uctGeoLatES.ValueLongVisible = False
        Me.uctGeoLatES.ValueMaxLenght = 2147483647
        Me.uctGeoLatES.ValueWidth = 70
        '
        'uctGeoLongES
        '
        Me.uctGeoLongES.Location = New System.Drawing.Point(855, 50)
        Me.uctGeoLongES.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLongES.Name = "uctGeoLongES"
        Me.uctGeoLongES.Size = New System.Drawing.Size(70, 20)
        Me.uctGeoLongES.TabIndex = 9
        Me.uctGeoLongES.TabStop = False
        Me.uctGeoLongES.ValueCaption = ""
        Me.uctGeoLongES.ValueCaptionVisible = False
        Me.uctGeoLongES.ValueLock = True
        Me.uctGeoLongES.ValueLongVisible = False
        Me.uctGeoLongES.ValueMaxLenght = 2147483647
        Me.uctGeoLongES.ValueWidth = 70
        '
        'uctGeoPositionLongES
        '
        Me.uctGeoPositionLongES.Location = New System.Drawing.Point(685, 50)
        Me.uctGeoPositionLongES.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLongES.Name = "uctGeoPositionLongES"
        Me.uctGeoPositionLongES.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLongES.TabIndex = 8
        Me.uctGeoPositionLongES.ValueCaption = "Geo-Longit(WGS-84)$"
        Me.uctGeoPositionLongES.ValueLongVisible = False
        Me.uctGeoPositionLongES.ValueMaxLenght = 2147483647
        '
        'uctGeoPositionLatES
        '
        Me.uctGeoPositionLatES.Location = New System.Drawing.Point(685, 30)
        Me.uctGeoPositionLatES.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLatES.Name = "uctGeoPositionLatES"
        Me.uctGeoPositionLatES.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLatES.TabIndex = 6
        Me.uctGeoPositionLatES.ValueCaption = "Geo-Latit(WGS-84)$"
        Me.uctGeoPositionLatES.ValueLongVisible = False
        Me.uctGeoPositionLatES.ValueMaxLenght = 2147483647
        '
        'gcRechKopf_Frei
        '
        Me.gcRechKopf_Frei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucnFreiNum5)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucnFreiNum4)
        Me.gcRechKopf_Frei.Controls.Add(Me.uctFreiText5)
        Me.gcRechKopf_Frei.Controls.Add(Me.uctFreiText4)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucdFreiDatum5)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucdFreiDatum4)
        Me.gcRechKopf_Frei.Controls.Add(Me.uctFreiText3)
        Me.gcRechKopf_Frei.Controls.Add(Me.uctFreiText2)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucnFreiNum3)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucnFreiNum2)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucnFreiNum1)
        Me.gcRechKopf_Frei.Controls.Add(Me.uctFreiText1)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucdFreiDatum3)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucdFreiDatum2)
        Me.gcRechKopf_Frei.Controls.Add(Me.ucdFreiDatum1)
        Me.gcRechKopf_Frei.Location = New System.Drawing.Point(5, 300)
        Me.gcRechKopf_Frei.Name = "gcRechKopf_Frei"
        Me.gcRechKopf_Frei.ShowCaption = False
        Me.gcRechKopf_Frei.Size = New System.Drawing.Size(1059, 111)
        Me.gcRechKopf_Frei.TabIndex = 2
        Me.gcRechKopf_Frei.Text = "GroupControl1"
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(685, 85)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum5.TabIndex = 14
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueDecimal = 2
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(685, 65)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum4.TabIndex = 13
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueDecimal = 2
        Me.ucnFreiNum4.ValueMinus = True
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(345, 85)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 9
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(345, 65)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 8
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(5, 85)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum5.TabIndex = 4
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(5, 65)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum4.TabIndex = 3
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(345, 45)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 7
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(345, 25)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 6
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(685, 45)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum3.TabIndex = 12
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(685, 25)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum2.TabIndex = 11
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(685, 5)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum1.TabIndex = 10
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueMinus = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(345, 5)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 5
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(5, 45)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum3.TabIndex = 2
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(5, 25)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum2.TabIndex = 1
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(5, 5)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum1.TabIndex = 0
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        '
        'xtpBahn
        '
        Me.xtpBahn.Controls.Add(Me.lcGrid)
        Me.xtpBahn.Name = "xtpBahn"
        Me.xtpBahn.Size = New System.Drawing.Size(1073, 694)
        Me.xtpBahn.Text = "Bahn$"
        '
        'lcGrid
        '
        Me.lcGrid.AllowCustomization = False
        Me.lcGrid.Controls.Add(Me.ucBahnEmpfangs)
        Me.lcGrid.Controls.Add(Me.ucBahnVia)
        Me.lcGrid.Controls.Add(Me.ucBahnVersand)
        Me.lcGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcGrid.Location = New System.Drawing.Point(0, 0)
        Me.lcGrid.Name = "lcGrid"
        Me.lcGrid.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(2222, 363, 767, 554)
        Me.lcGrid.Root = Me.Root
        Me.lcGrid.Size = New System.Drawing.Size(1073, 694)
        Me.lcGrid.TabIndex = 0
        Me.lcGrid.Text = "LayoutControl1"
        '
        'ucBahnEmpfangs
        '
        Me.ucBahnEmpfangs.Id_Kopf = 0
        Me.ucBahnEmpfangs.Location = New System.Drawing.Point(728, 7)
        Me.ucBahnEmpfangs.Name = "ucBahnEmpfangs"
        Me.ucBahnEmpfangs.Size = New System.Drawing.Size(338, 680)
        Me.ucBahnEmpfangs.TabIndex = 15
        '
        'ucBahnVia
        '
        Me.ucBahnVia.Id_Kopf = 0
        Me.ucBahnVia.Location = New System.Drawing.Point(370, 7)
        Me.ucBahnVia.Name = "ucBahnVia"
        Me.ucBahnVia.Size = New System.Drawing.Size(354, 680)
        Me.ucBahnVia.TabIndex = 14
        '
        'ucBahnVersand
        '
        Me.ucBahnVersand.Id_Kopf = 0
        Me.ucBahnVersand.Location = New System.Drawing.Point(7, 7)
        Me.ucBahnVersand.Name = "ucBahnVersand"
        Me.ucBahnVersand.Size = New System.Drawing.Size(359, 680)
        Me.ucBahnVersand.TabIndex = 13
        '
        'Root
        '
        Me.Root.AllowCustomizeChildren = False
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciBahnVersand, Me.lciBahnVia, Me.lciBahnEmpfangs})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.Root.Size = New System.Drawing.Size(1073, 694)
        Me.Root.TextVisible = False
        '
        'lciBahnVersand
        '
        Me.lciBahnVersand.Control = Me.ucBahnVersand
        Me.lciBahnVersand.Location = New System.Drawing.Point(0, 0)
        Me.lciBahnVersand.Name = "lciBahnVersand"
        Me.lciBahnVersand.Size = New System.Drawing.Size(363, 684)
        Me.lciBahnVersand.TextVisible = False
        '
        'lciBahnVia
        '
        Me.lciBahnVia.Control = Me.ucBahnVia
        Me.lciBahnVia.Location = New System.Drawing.Point(363, 0)
        Me.lciBahnVia.Name = "lciBahnVia"
        Me.lciBahnVia.Size = New System.Drawing.Size(358, 684)
        Me.lciBahnVia.TextVisible = False
        '
        'lciBahnEmpfangs
        '
        Me.lciBahnEmpfangs.Control = Me.ucBahnEmpfangs
        Me.lciBahnEmpfangs.Location = New System.Drawing.Point(721, 0)
        Me.lciBahnEmpfangs.Name = "lciBahnEmpfangs"
        Me.lciBahnEmpfangs.Size = New System.Drawing.Size(342, 684)
        Me.lciBahnEmpfangs.TextVisible = False
        '
        'ucVertragKopf_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.rcVertragKopf_edit)
        Me.Name = "ucVertragKopf_edit"
        Me.Size = New System.Drawing.Size(1150, 850)
        CType(Me.rcVertragKopf_edit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcKopfx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.xtpKopf.ResumeLayout(False)
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.gcMain.PerformLayout()
        CType(Me.gcSecondary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSecondary.ResumeLayout(False)
        CType(Me.xtcVertragData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcVertragData.ResumeLayout(False)
        Me.xtpBemerkung.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.xtpKopfDoc.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel1.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel2.ResumeLayout(False)
        CType(Me.sccKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.ResumeLayout(False)
        CType(Me.gcKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peKopfDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcRechKopf_Rel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcRechKopf_Rel.ResumeLayout(False)
        CType(Me.gcErfullungsort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcErfullungsort.ResumeLayout(False)
        CType(Me.gcRechKopf_Frei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcRechKopf_Frei.ResumeLayout(False)
        Me.xtpBahn.ResumeLayout(False)
        CType(Me.lcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcGrid.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciBahnVersand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciBahnVia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciBahnEmpfangs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
