Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.ucnLaenge.ValueCaption = "Länge$"
        Me.ucnLaenge.ValueDecimal = 1
        Me.ucnLaenge.ValueLongVisible = False
        Me.ucnLaenge.ValueSize = 6
        '
        'ucnRindeWert
        '
        Me.ucnRindeWert.Location = New System.Drawing.Point(5, 280)
        Me.ucnRindeWert.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnRindeWert.Name = "ucnRindeWert"
        Me.ucnRindeWert.Size = New System.Drawing.Size(170, 20)
        Me.ucnRindeWert.TabIndex = 13
        Me.ucnRindeWert.ValueCaption = "Rindenabzug$"
        Me.ucnRindeWert.ValueDecimal = 2
        Me.ucnRindeWert.ValueLongVisible = False
        Me.ucnRindeWert.ValueSize = 4
        '
        'uchStkl
        '
        Me.uchStkl.Location = New System.Drawing.Point(5, 235)
        Me.uchStkl.Margin = New System.Windows.Forms.Padding(0)
        Me.uchStkl.Name = "uchStkl"
        Me.uchStkl.Size = New System.Drawing.Size(340, 20)
        Me.uchStkl.TabIndex = 11
        Me.uchStkl.ValueCaption = "Stärkeklasse$"
        Me.uchStkl.valueDataTableSQL = Nothing
        Me.uchStkl.ValueModel = Nothing
        '
        'uchGkl
        '
        Me.uchGkl.Location = New System.Drawing.Point(5, 215)
        Me.uchGkl.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGkl.Name = "uchGkl"
        Me.uchGkl.Size = New System.Drawing.Size(340, 20)
        Me.uchGkl.TabIndex = 10
        Me.uchGkl.ValueCaption = "Güte$"
        Me.uchGkl.valueDataTableSQL = Nothing
        Me.uchGkl.ValueModel = Nothing
        '
        'uchHolzsorte
        '
        Me.uchHolzsorte.Location = New System.Drawing.Point(5, 175)
        Me.uchHolzsorte.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHolzsorte.Name = "uchHolzsorte"
        Me.uchHolzsorte.Size = New System.Drawing.Size(340, 20)
        Me.uchHolzsorte.TabIndex = 8
        Me.uchHolzsorte.ValueCaption = "Sorte$"
        Me.uchHolzsorte.valueDataTableSQL = Nothing
        Me.uchHolzsorte.ValueModel = Nothing
        '
        'uchHolzart
        '
        Me.uchHolzart.Location = New System.Drawing.Point(5, 195)
        Me.uchHolzart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHolzart.Name = "uchHolzart"
        Me.uchHolzart.Size = New System.Drawing.Size(340, 20)
        Me.uchHolzart.TabIndex = 9
        Me.uchHolzart.ValueCaption = "Holzart$"
        Me.uchHolzart.valueDataTableSQL = Nothing
        Me.uchHolzart.ValueModel = Nothing
        '
        'ucnStammNr
        '
        Me.ucnStammNr.Location = New System.Drawing.Point(5, 110)
        Me.ucnStammNr.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnStammNr.Name = "ucnStammNr"
        Me.ucnStammNr.Size = New System.Drawing.Size(170, 20)
        Me.ucnStammNr.TabIndex = 5
        Me.ucnStammNr.ValueCaption = "Stammnummer$"
        Me.ucnStammNr.ValueLongVisible = False
        Me.ucnStammNr.ValueRequired = True
        Me.ucnStammNr.ValueSize = 12
        '
        'uchErfassungsart
        '
        Me.uchErfassungsart.Location = New System.Drawing.Point(5, 25)
        Me.uchErfassungsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchErfassungsart.Name = "uchErfassungsart"
        Me.uchErfassungsart.Size = New System.Drawing.Size(340, 20)
        Me.uchErfassungsart.TabIndex = 1
        Me.uchErfassungsart.ValueCaption = "Erfassungsart$"
        Me.uchErfassungsart.valueDataTableSQL = Nothing
        Me.uchErfassungsart.ValueModel = Nothing
        Me.uchErfassungsart.ValueRequired = True
        '
        'xtpHabFrei
        '
        Me.xtpHabFrei.Controls.Add(Me.gcHabWerkseingang)
        Me.xtpHabFrei.Controls.Add(Me.gcHabFrei)
        Me.xtpHabFrei.Controls.Add(Me.gcHabRel)
        Me.xtpHabFrei.Name = "xtpHabFrei"
        Me.xtpHabFrei.Size = New System.Drawing.Size(763, 439)
        Me.xtpHabFrei.Text = "Habdaten-Frei$"
        '
        'gcHabWerkseingang
        '
        Me.gcHabWerkseingang.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHabWerkseingang.Controls.Add(Me.ucnSchale_Netto)
        Me.gcHabWerkseingang.Controls.Add(Me.ucnSchale_Brutto)
        Me.gcHabWerkseingang.Controls.Add(Me.ucnLKW_Tara)
        Me.gcHabWerkseingang.Controls.Add(Me.ucnLKW_Brutto)
        Me.gcHabWerkseingang.Location = New System.Drawing.Point(5, 295)
        Me.gcHabWerkseingang.Name = "gcHabWerkseingang"
        Me.gcHabWerkseingang.Size = New System.Drawing.Size(754, 75)
        Me.gcHabWerkseingang.TabIndex = 19
        Me.gcHabWerkseingang.Text = "Werkseingang Wierung$"
        '
        'ucnSchale_Netto
        '
        Me.ucnSchale_Netto.Location = New System.Drawing.Point(350, 50)
        Me.ucnSchale_Netto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSchale_Netto.Name = "ucnSchale_Netto"
        Me.ucnSchale_Netto.Size = New System.Drawing.Size(340, 20)
        Me.ucnSchale_Netto.TabIndex = 3
        Me.ucnSchale_Netto.ValueCaption = "Schale Netto (g)$"
        Me.ucnSchale_Netto.ValueSize = 5
        '
        'ucnSchale_Brutto
        '
        Me.ucnSchale_Brutto.Location = New System.Drawing.Point(350, 30)
        Me.ucnSchale_Brutto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSchale_Brutto.Name = "ucnSchale_Brutto"
        Me.ucnSchale_Brutto.Size = New System.Drawing.Size(340, 20)
        Me.ucnSchale_Brutto.TabIndex = 2
        Me.ucnSchale_Brutto.ValueCaption = "Schale Brutto (g)$"
        Me.ucnSchale_Brutto.ValueSize = 5
        '
        'ucnLKW_Tara
        '
        Me.ucnLKW_Tara.Location = New System.Drawing.Point(5, 50)
        Me.ucnLKW_Tara.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLKW_Tara.Name = "ucnLKW_Tara"
        Me.ucnLKW_Tara.Size = New System.Drawing.Size(340, 20)
        Me.ucnLKW_Tara.TabIndex = 1
        Me.ucnLKW_Tara.ValueCaption = "LKW Tara (to)$"
        Me.ucnLKW_Tara.ValueDecimal = 3
        Me.ucnLKW_Tara.ValueSize = 5
        '
        'ucnLKW_Brutto
        '
        Me.ucnLKW_Brutto.Location = New System.Drawing.Point(5, 30)
        Me.ucnLKW_Brutto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLKW_Brutto.Name = "ucnLKW_Brutto"
        Me.ucnLKW_Brutto.Size = New System.Drawing.Size(340, 20)
        Me.ucnLKW_Brutto.TabIndex = 0
        Me.ucnLKW_Brutto.ValueCaption = "LKW Brutto (to)$"
        Me.ucnLKW_Brutto.ValueDecimal = 3
        Me.ucnLKW_Brutto.ValueSize = 5
        '
        'gcHabFrei
        '
        Me.gcHabFrei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHabFrei.Controls.Add(Me.uccFreiBit5Hab)
        Me.gcHabFrei.Controls.Add(Me.uccFreiBit4Hab)
        Me.gcHabFrei.Controls.Add(Me.uccFreiBit3Hab)
        Me.gcHabFrei.Controls.Add(Me.uccFreiBit2Hab)
        Me.gcHabFrei.Controls.Add(Me.uccFreiBit1Hab)
        Me.gcHabFrei.Controls.Add(Me.ucnFreiNum5Hab)
        Me.gcHabFrei.Controls.Add(Me.ucnFreiNum4Hab)
        Me.gcHabFrei.Controls.Add(Me.ucnFreiNum3Hab)
        Me.gcHabFrei.Controls.Add(Me.ucnFreiNum2Hab)
        Me.gcHabFrei.Controls.Add(Me.ucnFreiNum1Hab)
        Me.gcHabFrei.Controls.Add(Me.uctFreiText5Hab)
        Me.gcHabFrei.Controls.Add(Me.uctFreiText4Hab)
        Me.gcHabFrei.Controls.Add(Me.uctFreiText3Hab)
        Me.gcHabFrei.Controls.Add(Me.uctFreiText2Hab)
        Me.gcHabFrei.Controls.Add(Me.uctFreiText1Hab)
        Me.gcHabFrei.Controls.Add(Me.ucdFreiDatum5Hab)
        Me.gcHabFrei.Controls.Add(Me.ucdFreiDatum4Hab)
        Me.gcHabFrei.Controls.Add(Me.ucdFreiDatum3Hab)
        Me.gcHabFrei.Controls.Add(Me.ucdFreiDatum2Hab)
        Me.gcHabFrei.Controls.Add(Me.ucdFreiDatum1Hab)
        Me.gcHabFrei.Location = New System.Drawing.Point(5, 82)
        Me.gcHabFrei.Name = "gcHabFrei"
        Me.gcHabFrei.ShowCaption = False
        Me.gcHabFrei.Size = New System.Drawing.Size(754, 208)
        Me.gcHabFrei.TabIndex = 18
        Me.gcHabFrei.Text = "GroupControl1"
        '
        'uccFreiBit5Hab
        '
        Me.uccFreiBit5Hab.Location = New System.Drawing.Point(350, 185)
        Me.uccFreiBit5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit5Hab.Name = "uccFreiBit5Hab"
        Me.uccFreiBit5Hab.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit5Hab.TabIndex = 52
        Me.uccFreiBit5Hab.ValueCaption = "Freibit5$"
        Me.uccFreiBit5Hab.ValueLongVisible = False
        '
        'uccFreiBit4Hab
        '
        Me.uccFreiBit4Hab.Location = New System.Drawing.Point(350, 165)
        Me.uccFreiBit4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4Hab.Name = "uccFreiBit4Hab"
        Me.uccFreiBit4Hab.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit4Hab.TabIndex = 51
        Me.uccFreiBit4Hab.ValueCaption = "Freibit4$"
        Me.uccFreiBit4Hab.ValueLongVisible = False
        '
        'uccFreiBit3Hab
        '
        Me.uccFreiBit3Hab.Location = New System.Drawing.Point(350, 145)
        Me.uccFreiBit3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3Hab.Name = "uccFreiBit3Hab"
        Me.uccFreiBit3Hab.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3Hab.TabIndex = 50
        Me.uccFreiBit3Hab.ValueCaption = "Freibit3$"
        Me.uccFreiBit3Hab.ValueLongVisible = False
        '
        'uccFreiBit2Hab
        '
        Me.uccFreiBit2Hab.Location = New System.Drawing.Point(350, 125)
        Me.uccFreiBit2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2Hab.Name = "uccFreiBit2Hab"
        Me.uccFreiBit2Hab.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2Hab.TabIndex = 49
        Me.uccFreiBit2Hab.ValueCaption = "Freibit2$"
        Me.uccFreiBit2Hab.ValueLongVisible = False
        '
        'uccFreiBit1Hab
        '
        Me.uccFreiBit1Hab.Location = New System.Drawing.Point(350, 105)
        Me.uccFreiBit1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1Hab.Name = "uccFreiBit1Hab"
        Me.uccFreiBit1Hab.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1Hab.TabIndex = 48
        Me.uccFreiBit1Hab.ValueCaption = "Freibit1$"
        Me.uccFreiBit1Hab.ValueLongVisible = False
        '
        'ucnFreiNum5Hab
        '
        Me.ucnFreiNum5Hab.Location = New System.Drawing.Point(350, 85)
        Me.ucnFreiNum5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5Hab.Name = "ucnFreiNum5Hab"
        Me.ucnFreiNum5Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum5Hab.TabIndex = 47
        Me.ucnFreiNum5Hab.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5Hab.ValueDecimal = 2
        Me.ucnFreiNum5Hab.ValueMinus = True
        '
        'ucnFreiNum4Hab
        '
        Me.ucnFreiNum4Hab.Location = New System.Drawing.Point(350, 65)
        Me.ucnFreiNum4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4Hab.Name = "ucnFreiNum4Hab"
        Me.ucnFreiNum4Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum4Hab.TabIndex = 46
        Me.ucnFreiNum4Hab.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4Hab.ValueDecimal = 2
        Me.ucnFreiNum4Hab.ValueMinus = True
        '
        'ucnFreiNum3Hab
        '
        Me.ucnFreiNum3Hab.Location = New System.Drawing.Point(350, 45)
        Me.ucnFreiNum3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3Hab.Name = "ucnFreiNum3Hab"
        Me.ucnFreiNum3Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum3Hab.TabIndex = 45
        Me.ucnFreiNum3Hab.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3Hab.ValueDecimal = 2
        Me.ucnFreiNum3Hab.ValueMinus = True
        '
        'ucnFreiNum2Hab
        '
        Me.ucnFreiNum2Hab.Location = New System.Drawing.Point(350, 25)
        Me.ucnFreiNum2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2Hab.Name = "ucnFreiNum2Hab"
        Me.ucnFreiNum2Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum2Hab.TabIndex = 44
        Me.ucnFreiNum2Hab.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2Hab.ValueDecimal = 2
        Me.ucnFreiNum2Hab.ValueMinus = True
        '
        'ucnFreiNum1Hab
        '
        Me.ucnFreiNum1Hab.Location = New System.Drawing.Point(350, 5)
        Me.ucnFreiNum1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1Hab.Name = "ucnFreiNum1Hab"
        Me.ucnFreiNum1Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum1Hab.TabIndex = 43
        Me.ucnFreiNum1Hab.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1Hab.ValueDecimal = 2
        Me.ucnFreiNum1Hab.ValueMinus = True
        '
        'uctFreiText5Hab
        '
        Me.uctFreiText5Hab.Location = New System.Drawing.Point(5, 185)
        Me.uctFreiText5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5Hab.Name = "uctFreiText5Hab"
        Me.uctFreiText5Hab.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5Hab.TabIndex = 42
        Me.uctFreiText5Hab.ValueCaption = "Freitext5$"
        Me.uctFreiText5Hab.ValueMaxLenght = 50
        Me.uctFreiText5Hab.ValueSizeLong = True
        '
        'uctFreiText4Hab
        '
        Me.uctFreiText4Hab.Location = New System.Drawing.Point(5, 165)
        Me.uctFreiText4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4Hab.Name = "uctFreiText4Hab"
        Me.uctFreiText4Hab.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4Hab.TabIndex = 41
        Me.uctFreiText4Hab.ValueCaption = "Freitext4$"
        Me.uctFreiText4Hab.ValueMaxLenght = 50
        Me.uctFreiText4Hab.ValueSizeLong = True
        '
        'uctFreiText3Hab
        '
        Me.uctFreiText3Hab.Location = New System.Drawing.Point(5, 145)
        Me.uctFreiText3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3Hab.Name = "uctFreiText3Hab"
        Me.uctFreiText3Hab.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3Hab.TabIndex = 40
        Me.uctFreiText3Hab.ValueCaption = "Freitext3$"
        Me.uctFreiText3Hab.ValueMaxLenght = 50
        Me.uctFreiText3Hab.ValueSizeLong = True
        '
        'uctFreiText2Hab
        '
        Me.uctFreiText2Hab.Location = New System.Drawing.Point(5, 125)
        Me.uctFreiText2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2Hab.Name = "uctFreiText2Hab"
        Me.uctFreiText2Hab.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2Hab.TabIndex = 39
        Me.uctFreiText2Hab.ValueCaption = "Freitext2$"
        Me.uctFreiText2Hab.ValueMaxLenght = 50
        Me.uctFreiText2Hab.ValueSizeLong = True
        '
        'uctFreiText1Hab
        '
        Me.uctFreiText1Hab.Location = New System.Drawing.Point(5, 105)
        Me.uctFreiText1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1Hab.Name = "uctFreiText1Hab"
        Me.uctFreiText1Hab.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1Hab.TabIndex = 38
        Me.uctFreiText1Hab.ValueCaption = "Freitext1$"
        Me.uctFreiText1Hab.ValueMaxLenght = 50
        Me.uctFreiText1Hab.ValueSizeLong = True
        '
        'ucdFreiDatum5Hab
        '
        Me.ucdFreiDatum5Hab.Location = New System.Drawing.Point(5, 85)
        Me.ucdFreiDatum5Hab.Name = "ucdFreiDatum5Hab"
        Me.ucdFreiDatum5Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum5Hab.TabIndex = 37
        Me.ucdFreiDatum5Hab.ValueCaption = "Freidatum5$"
        '
        'ucdFreiDatum4Hab
        '
        Me.ucdFreiDatum4Hab.Location = New System.Drawing.Point(5, 65)
        Me.ucdFreiDatum4Hab.Name = "ucdFreiDatum4Hab"
        Me.ucdFreiDatum4Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum4Hab.TabIndex = 36
        Me.ucdFreiDatum4Hab.ValueCaption = "Freidatum4$"
        '
        'ucdFreiDatum3Hab
        '
        Me.ucdFreiDatum3Hab.Location = New System.Drawing.Point(5, 45)
        Me.ucdFreiDatum3Hab.Name = "ucdFreiDatum3Hab"
        Me.ucdFreiDatum3Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum3Hab.TabIndex = 35
        Me.ucdFreiDatum3Hab.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2Hab
        '
        Me.ucdFreiDatum2Hab.Location = New System.Drawing.Point(5, 25)
        Me.ucdFreiDatum2Hab.Name = "ucdFreiDatum2Hab"
        Me.ucdFreiDatum2Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum2Hab.TabIndex = 34
        Me.ucdFreiDatum2Hab.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1Hab
        '
        Me.ucdFreiDatum1Hab.Location = New System.Drawing.Point(5, 5)
        Me.ucdFreiDatum1Hab.Name = "ucdFreiDatum1Hab"
        Me.ucdFreiDatum1Hab.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum1Hab.TabIndex = 33
        Me.ucdFreiDatum1Hab.ValueCaption = "Freidatum1$"
        '
        'gcHabRel
        '
        Me.gcHabRel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHabRel.Controls.Add(Me.uchRelTable5Hab)
        Me.gcHabRel.Controls.Add(Me.uchRelTable4Hab)
        Me.gcHabRel.Controls.Add(Me.uchRelTable3Hab)
        Me.gcHabRel.Controls.Add(Me.uchRelTable2Hab)
        Me.gcHabRel.Controls.Add(Me.uchRelTable1Hab)
        Me.gcHabRel.Location = New System.Drawing.Point(5, 5)
        Me.gcHabRel.Name = "gcHabRel"
        Me.gcHabRel.ShowCaption = False
        Me.gcHabRel.Size = New System.Drawing.Size(754, 70)
        Me.gcHabRel.TabIndex = 17
        Me.gcHabRel.Text = "GroupControl1"
        '
        'uchRelTable5Hab
        '
        Me.uchRelTable5Hab.Location = New System.Drawing.Point(350, 25)
        Me.uchRelTable5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5Hab.Name = "uchRelTable5Hab"
        Me.uchRelTable5Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5Hab.TabIndex = 32
        Me.uchRelTable5Hab.ValueCaption = "Reltable5$"
        Me.uchRelTable5Hab.valueDataTableSQL = Nothing
        Me.uchRelTable5Hab.ValueModel = Nothing
        '
        'uchRelTable4Hab
        '
        Me.uchRelTable4Hab.Location = New System.Drawing.Point(350, 5)
        Me.uchRelTable4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4Hab.Name = "uchRelTable4Hab"
        Me.uchRelTable4Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4Hab.TabIndex = 31
        Me.uchRelTable4Hab.ValueCaption = "Reltable4$"
        Me.uchRelTable4Hab.valueDataTableSQL = Nothing
        Me.uchRelTable4Hab.ValueModel = Nothing
        '
        'uchRelTable3Hab
        '
        Me.uchRelTable3Hab.Location = New System.Drawing.Point(5, 45)
        Me.uchRelTable3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3Hab.Name = "uchRelTable3Hab"
        Me.uchRelTable3Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3Hab.TabIndex = 30
        Me.uchRelTable3Hab.ValueCaption = "Reltable3$"
        Me.uchRelTable3Hab.valueDataTableSQL = Nothing
        Me.uchRelTable3Hab.ValueModel = Nothing
        '
        'uchRelTable2Hab
        '
        Me.uchRelTable2Hab.Location = New System.Drawing.Point(5, 25)
        Me.uchRelTable2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2Hab.Name = "uchRelTable2Hab"
        Me.uchRelTable2Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2Hab.TabIndex = 29
        Me.uchRelTable2Hab.ValueCaption = "Reltable2$"
        Me.uchRelTable2Hab.valueDataTableSQL = Nothing
        Me.uchRelTable2Hab.ValueModel = Nothing
        '
        'uchRelTable1Hab
        '
        Me.uchRelTable1Hab.Location = New System.Drawing.Point(5, 5)
        Me.uchRelTable1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1Hab.Name = "uchRelTable1Hab"
        Me.uchRelTable1Hab.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1Hab.TabIndex = 28
        Me.uchRelTable1Hab.ValueCaption = "Reltable1$"
        Me.uchRelTable1Hab.valueDataTableSQL = Nothing
        Me.uchRelTable1Hab.ValueModel = Nothing
        '
        'xtpHolzDoc
        '
        Me.xtpHolzDoc.Controls.Add(Me.sccHabDoc)
        Me.xtpHolzDoc.Name = "xtpHolzDoc"
        Me.xtpHolzDoc.Size = New System.Drawing.Size(763, 439)
        Me.xtpHolzDoc.Text = "Holz-Anhang$"
        '
        'sccHabDoc
        '
        Me.sccHabDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccHabDoc.Location = New System.Drawing.Point(0, 0)
        Me.sccHabDoc.Name = "sccHabDoc"
        '
        'sccHabDoc.Panel1
        '
        Me.sccHabDoc.Panel1.Controls.Add(Me.gcHabDoc)
        Me.sccHabDoc.Panel1.Text = "Panel1"
        '
        'sccHabDoc.Panel2
        '
        Me.sccHabDoc.Panel2.Controls.Add(Me.peHabDoc)
        Me.sccHabDoc.Panel2.Text = "Panel2"
        Me.sccHabDoc.Size = New System.Drawing.Size(763, 439)
        Me.sccHabDoc.SplitterPosition = 334
        Me.sccHabDoc.TabIndex = 5
        Me.sccHabDoc.Text = "SplitContainerControl1"
        '
        'gcHabDoc
        '
        Me.gcHabDoc.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.gcHabDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHabDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHabDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHabDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHabDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcHabDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcHabDoc.Location = New System.Drawing.Point(0, 0)
        Me.gcHabDoc.MainView = Me.gvHabDoc
        Me.gcHabDoc.Name = "gcHabDoc"
        Me.gcHabDoc.Size = New System.Drawing.Size(334, 439)
        Me.gcHabDoc.TabIndex = 4
        Me.gcHabDoc.UseEmbeddedNavigator = True
        Me.gcHabDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHabDoc})
        '
        'gvHabDoc
        '
        Me.gvHabDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHabDoc.GridControl = Me.gcHabDoc
        Me.gvHabDoc.Name = "gvHabDoc"
        Me.gvHabDoc.OptionsBehavior.Editable = False
        Me.gvHabDoc.OptionsCustomization.AllowGroup = False
        Me.gvHabDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvHabDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHabDoc.OptionsView.ShowGroupPanel = False
        '
        'peHabDoc
        '
        Me.peHabDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.peHabDoc.Location = New System.Drawing.Point(0, 0)
        Me.peHabDoc.Name = "peHabDoc"
        Me.peHabDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peHabDoc.Properties.ReadOnly = True
        Me.peHabDoc.Properties.ShowScrollBars = True
        Me.peHabDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.peHabDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peHabDoc.Size = New System.Drawing.Size(419, 439)
        Me.peHabDoc.TabIndex = 32
        '
        'xtpHabZert
        '
        Me.xtpHabZert.Controls.Add(Me.gcHabZertVK)
        Me.xtpHabZert.Controls.Add(Me.gcHabZertEK)
        Me.xtpHabZert.Name = "xtpHabZert"
        Me.xtpHabZert.Size = New System.Drawing.Size(763, 439)
        Me.xtpHabZert.Text = "Zertifizierung$"
        '
        'gcHabZertVK
        '
        Me.gcHabZertVK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.gcHabZertVK.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHabZertVK.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHabZertVK.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHabZertVK.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHabZertVK.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcHabZertVK.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcHabZertVK.Location = New System.Drawing.Point(4, 210)
        Me.gcHabZertVK.MainView = Me.gvHabZertVK
        Me.gcHabZertVK.Name = "gcHabZertVK"
        Me.gcHabZertVK.Size = New System.Drawing.Size(755, 220)
        Me.gcHabZertVK.TabIndex = 3
        Me.gcHabZertVK.UseEmbeddedNavigator = True
        Me.gcHabZertVK.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHabZertVK})
        '
        'gvHabZertVK
        '
        Me.gvHabZertVK.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHabZertVK.GridControl = Me.gcHabZertVK
        Me.gvHabZertVK.Name = "gvHabZertVK"
        Me.gvHabZertVK.OptionsBehavior.Editable = False
        Me.gvHabZertVK.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvHabZertVK.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHabZertVK.OptionsView.ColumnAutoWidth = False
        Me.gvHabZertVK.OptionsView.ShowFooter = True
        Me.gvHabZertVK.OptionsView.ShowGroupPanel = False
        Me.gvHabZertVK.OptionsView.ShowViewCaption = True
        Me.gvHabZertVK.ViewCaption = "HabZert VK$"
        '
        'gcHabZertEK
        '
        Me.gcHabZertEK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.gcHabZertEK.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHabZertEK.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHabZertEK.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHabZertEK.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHabZertEK.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcHabZertEK.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcHabZertEK.Location = New System.Drawing.Point(5, 5)
        Me.gcHabZertEK.MainView = Me.gvHabZertEK
        Me.gcHabZertEK.Name = "gcHabZertEK"
        Me.gcHabZertEK.Size = New System.Drawing.Size(754, 200)
        Me.gcHabZertEK.TabIndex = 2
        Me.gcHabZertEK.UseEmbeddedNavigator = True
        Me.gcHabZertEK.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHabZertEK})
        '
        'gvHabZertEK
        '
        Me.gvHabZertEK.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHabZertEK.GridControl = Me.gcHabZertEK
        Me.gvHabZertEK.Name = "gvHabZertEK"
        Me.gvHabZertEK.OptionsBehavior.Editable = False
        Me.gvHabZertEK.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvHabZertEK.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHabZertEK.OptionsView.ColumnAutoWidth = False
        Me.gvHabZertEK.OptionsView.ShowFooter = True
        Me.gvHabZertEK.OptionsView.ShowGroupPanel = False
        Me.gvHabZertEK.OptionsView.ShowViewCaption = True
        Me.gvHabZertEK.ViewCaption = "HabZert EK$"
        '
        'xtpEUDR
        '
        Me.xtpEUDR.Controls.Add(Me.gcEUDR_EK)
        Me.xtpEUDR.Name = "xtpEUDR"
        Me.xtpEUDR.Size = New System.Drawing.Size(763, 439)
        Me.xtpEUDR.Text = "EUDR$"
        '
        'gcEUDR_EK
        '
        Me.gcEUDR_EK.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcEUDR_EK.Controls.Add(Me.ucEudrDataEK)
        Me.gcEUDR_EK.Location = New System.Drawing.Point(5, 5)
        Me.gcEUDR_EK.Name = "gcEUDR_EK"
        Me.gcEUDR_EK.Size = New System.Drawing.Size(759, 430)
        Me.gcEUDR_EK.TabIndex = 0
        Me.gcEUDR_EK.Text = "EUDR EK$"
        '
        'ucEudrDataEK
        '
        Me.ucEudrDataEK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucEudrDataEK.Location = New System.Drawing.Point(2, 23)
        Me.ucEudrDataEK.Name = "ucEudrDataEK"
        Me.ucEudrDataEK.Size = New System.Drawing.Size(755, 405)
        Me.ucEudrDataEK.TabIndex = 0
        '
        'gcHabdaten
        '
        Me.gcHabdaten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcHabdaten.Location = New System.Drawing.Point(5, 5)
        Me.gcHabdaten.MainView = Me.gvHabdaten
        Me.gcHabdaten.Name = "gcHabdaten"
        Me.gcHabdaten.Size = New System.Drawing.Size(765, 143)
        Me.gcHabdaten.TabIndex = 1
        Me.gcHabdaten.UseEmbeddedNavigator = True
        Me.gcHabdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHabdaten})
        '
        'gvHabdaten
        '
        Me.gvHabdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHabdaten.GridControl = Me.gcHabdaten
        Me.gvHabdaten.Name = "gvHabdaten"
        Me.gvHabdaten.OptionsBehavior.Editable = False
        Me.gvHabdaten.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHabdaten.OptionsView.ShowFooter = True
        Me.gvHabdaten.OptionsView.ShowGroupPanel = False
        '
        'xtpPolterdaten
        '
        Me.xtpPolterdaten.Controls.Add(Me.ucTabPolter)
        Me.xtpPolterdaten.Name = "xtpPolterdaten"
        Me.xtpPolterdaten.Size = New System.Drawing.Size(781, 626)
        Me.xtpPolterdaten.Text = "&Polterdaten$"
        '
        'ucTabPolter
        '
        Me.ucTabPolter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTabPolter.Location = New System.Drawing.Point(0, 0)
        Me.ucTabPolter.Name = "ucTabPolter"
        Me.ucTabPolter.Size = New System.Drawing.Size(781, 626)
        Me.ucTabPolter.TabIndex = 0
        '
        'xtpLosdaten
        '
        Me.xtpLosdaten.Controls.Add(Me.xtcLosdaten)
        Me.xtpLosdaten.Controls.Add(Me.gcLosdaten)
        Me.xtpLosdaten.Name = "xtpLosdaten"
        Me.xtpLosdaten.Size = New System.Drawing.Size(781, 626)
        Me.xtpLosdaten.Text = "&Losdaten$"
        '
        'xtcLosdaten
        '
        Me.xtcLosdaten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtcLosdaten.Location = New System.Drawing.Point(5, 224)
        Me.xtcLosdaten.Name = "xtcLosdaten"
        Me.xtcLosdaten.SelectedTabPage = Me.xtpLos
        Me.xtcLosdaten.Size = New System.Drawing.Size(765, 391)
        Me.xtcLosdaten.TabIndex = 2
        Me.xtcLosdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpLos, Me.xtpLosFrei, Me.xtpLosDoc})
        '
        'xtpLos
        '
        Me.xtpLos.Controls.Add(Me.gcHABLos)
        Me.xtpLos.Name = "xtpLos"
        Me.xtpLos.Size = New System.Drawing.Size(763, 366)
        Me.xtpLos.Text = "Losdaten$"
        '
        'gcHABLos
        '
        Me.gcHABLos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHABLos.Controls.Add(Me.uchVertragLos)
        Me.gcHABLos.Controls.Add(Me.uctAbfOrtNameLos)
        Me.gcHABLos.Controls.Add(Me.ucdLos)
        Me.gcHABLos.Controls.Add(Me.ucdDatumGesperrtLos)
        Me.gcHABLos.Controls.Add(Me.uctGesperrtNameLos)
        Me.gcHABLos.Controls.Add(Me.uctFreigabeNameLos)
        Me.gcHABLos.Controls.Add(Me.ucdDatumFreigabeLos)
        Me.gcHABLos.Controls.Add(Me.uctLosNr)
        Me.gcHABLos.Controls.Add(Me.uchObjektLos)
        Me.gcHABLos.Controls.Add(Me.uchProjektLos)
        Me.gcHABLos.Controls.Add(Me.uctLagerortLos)
        Me.gcHABLos.Controls.Add(Me.uchLieferartEkLos)
        Me.gcHABLos.Controls.Add(Me.uchAbfuhrLos)
        Me.gcHABLos.Controls.Add(Me.uchRueckeartLos)
        Me.gcHABLos.Controls.Add(Me.uchEinschlagsartLos)
        Me.gcHABLos.Controls.Add(Me.uchZugangsartLos)
        Me.gcHABLos.Controls.Add(Me.uchLieferartVkLos)
        Me.gcHABLos.Controls.Add(Me.uchWaldbesitzerLos)
        Me.gcHABLos.Controls.Add(Me.ucrBemerkungLos)
        Me.gcHABLos.Location = New System.Drawing.Point(5, 5)
        Me.gcHABLos.Name = "gcHABLos"
        Me.gcHABLos.ShowCaption = False
        Me.gcHABLos.Size = New System.Drawing.Size(755, 355)
        Me.gcHABLos.TabIndex = 4
        '
        'uchVertragLos
        '
        Me.uchVertragLos.Location = New System.Drawing.Point(5, 65)
        Me.uchVertragLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertragLos.Name = "uchVertragLos"
        Me.uchVertragLos.Size = New System.Drawing.Size(335, 20)
        Me.uchVertragLos.TabIndex = 3
        Me.uchVertragLos.ValueCaption = "Vertrag$"
        Me.uchVertragLos.valueDataTableSQL = Nothing
        Me.uchVertragLos.ValueLongVisible = False
        Me.uchVertragLos.ValueModel = Nothing
        Me.uchVertragLos.ValueSizeLong = True
        '
        'uctAbfOrtNameLos
        '
        Me.uctAbfOrtNameLos.Location = New System.Drawing.Point(350, 65)
        Me.uctAbfOrtNameLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbfOrtNameLos.Name = "uctAbfOrtNameLos"
        Me.uctAbfOrtNameLos.Size = New System.Drawing.Size(335, 20)
        Me.uctAbfOrtNameLos.TabIndex = 14
        Me.uctAbfOrtNameLos.ValueCaption = "Abfr. Ort Name$"
        Me.uctAbfOrtNameLos.ValueLongVisible = False
        Me.uctAbfOrtNameLos.ValueMaxLenght = 50
        Me.uctAbfOrtNameLos.ValueSizeLong = True
        '
        'ucdLos
        '
        Me.ucdLos.Location = New System.Drawing.Point(5, 25)
        Me.ucdLos.Name = "ucdLos"
        Me.ucdLos.Size = New System.Drawing.Size(170, 20)
        Me.ucdLos.TabIndex = 1
        Me.ucdLos.ValueCaption = "Losdatum$"
        Me.ucdLos.ValueLongVisible = False
        Me.ucdLos.ValueRequired = True
        '
        'ucdDatumGesperrtLos
        '
        Me.ucdDatumGesperrtLos.Location = New System.Drawing.Point(350, 245)
        Me.ucdDatumGesperrtLos.Name = "ucdDatumGesperrtLos"
        Me.ucdDatumGesperrtLos.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumGesperrtLos.TabIndex = 17
        Me.ucdDatumGesperrtLos.TabStop = False
        Me.ucdDatumGesperrtLos.ValueCaption = "Sperr-datum$"
        Me.ucdDatumGesperrtLos.ValueLock = True
        Me.ucdDatumGesperrtLos.ValueLongVisible = False
        '
        'uctGesperrtNameLos
        '
        Me.uctGesperrtNameLos.Location = New System.Drawing.Point(350, 265)
        Me.uctGesperrtNameLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGesperrtNameLos.Name = "uctGesperrtNameLos"
        Me.uctGesperrtNameLos.Size = New System.Drawing.Size(340, 20)
        Me.uctGesperrtNameLos.TabIndex = 18
        Me.uctGesperrtNameLos.TabStop = False
        Me.uctGesperrtNameLos.ValueCaption = "Gesperrt von$"
        Me.uctGesperrtNameLos.ValueLock = True
        Me.uctGesperrtNameLos.ValueMaxLenght = 10
        Me.uctGesperrtNameLos.ValueSizeLong = True
        '
        'uctFreigabeNameLos
        '
        Me.uctFreigabeNameLos.Location = New System.Drawing.Point(350, 225)
        Me.uctFreigabeNameLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreigabeNameLos.Name = "uctFreigabeNameLos"
        Me.uctFreigabeNameLos.Size = New System.Drawing.Size(340, 20)
        Me.uctFreigabeNameLos.TabIndex = 16
        Me.uctFreigabeNameLos.TabStop = False
        Me.uctFreigabeNameLos.ValueCaption = "Freigegeben von$"
        Me.uctFreigabeNameLos.ValueLock = True
        Me.uctFreigabeNameLos.ValueMaxLenght = 10
        Me.uctFreigabeNameLos.ValueSizeLong = True
        '
        'ucdDatumFreigabeLos
        '
        Me.ucdDatumFreigabeLos.Location = New System.Drawing.Point(350, 205)
        Me.ucdDatumFreigabeLos.Name = "ucdDatumFreigabeLos"
        Me.ucdDatumFreigabeLos.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumFreigabeLos.TabIndex = 15
        Me.ucdDatumFreigabeLos.TabStop = False
        Me.ucdDatumFreigabeLos.ValueCaption = "Freigabedatum$"
        Me.ucdDatumFreigabeLos.ValueLock = True
        Me.ucdDatumFreigabeLos.ValueLongVisible = False
        '
        'uctLosNr
        '
        Me.uctLosNr.Location = New System.Drawing.Point(5, 5)
        Me.uctLosNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLosNr.Name = "uctLosNr"
        Me.uctLosNr.Size = New System.Drawing.Size(340, 20)
        Me.uctLosNr.TabIndex = 0
        Me.uctLosNr.ValueCaption = "Losnummer$"
        Me.uctLosNr.ValueMaxLenght = 20
        Me.uctLosNr.ValueRequired = True
        Me.uctLosNr.ValueSizeLong = True
        '
        'uchObjektLos
        '
        Me.uchObjektLos.Location = New System.Drawing.Point(350, 45)
        Me.uchObjektLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObjektLos.Name = "uchObjektLos"
        Me.uchObjektLos.Size = New System.Drawing.Size(340, 20)
        Me.uchObjektLos.TabIndex = 13
        Me.uchObjektLos.ValueCaption = "Objekt$"
        Me.uchObjektLos.valueDataTableSQL = Nothing
        Me.uchObjektLos.ValueModel = Nothing
        '
        'uchProjektLos
        '
        Me.uchProjektLos.Location = New System.Drawing.Point(350, 25)
        Me.uchProjektLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjektLos.Name = "uchProjektLos"
        Me.uchProjektLos.Size = New System.Drawing.Size(340, 20)
        Me.uchProjektLos.TabIndex = 12
        Me.uchProjektLos.ValueCaption = "Projekt$"
        Me.uchProjektLos.valueDataTableSQL = Nothing
        Me.uchProjektLos.ValueModel = Nothing
        '
        'uctLagerortLos
        '
        Me.uctLagerortLos.Location = New System.Drawing.Point(350, 5)
        Me.uctLagerortLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLagerortLos.Name = "uctLagerortLos"
        Me.uctLagerortLos.Size = New System.Drawing.Size(340, 20)
        Me.uctLagerortLos.TabIndex = 11
        Me.uctLagerortLos.ValueCaption = "Lagerort$"
        Me.uctLagerortLos.ValueMaxLenght = 50
        Me.uctLagerortLos.ValueSizeLong = True
        '
        'uchLieferartEkLos
        '
        Me.uchLieferartEkLos.Location = New System.Drawing.Point(5, 225)
        Me.uchLieferartEkLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferartEkLos.Name = "uchLieferartEkLos"
        Me.uchLieferartEkLos.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferartEkLos.TabIndex = 7
        Me.uchLieferartEkLos.ValueCaption = "Lieferart-Einkauf$"
        Me.uchLieferartEkLos.valueDataTableSQL = Nothing
        Me.uchLieferartEkLos.ValueModel = Nothing
        '
        'uchAbfuhrLos
        '
        Me.uchAbfuhrLos.Location = New System.Drawing.Point(5, 285)
        Me.uchAbfuhrLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfuhrLos.Name = "uchAbfuhrLos"
        Me.uchAbfuhrLos.Size = New System.Drawing.Size(340, 20)
        Me.uchAbfuhrLos.TabIndex = 10
        Me.uchAbfuhrLos.ValueCaption = "Abfuhr$"
        Me.uchAbfuhrLos.valueDataTableSQL = Nothing
        Me.uchAbfuhrLos.ValueModel = Nothing
        '
        'uchRueckeartLos
        '
        Me.uchRueckeartLos.Location = New System.Drawing.Point(5, 265)
        Me.uchRueckeartLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRueckeartLos.Name = "uchRueckeartLos"
        Me.uchRueckeartLos.Size = New System.Drawing.Size(340, 20)
        Me.uchRueckeartLos.TabIndex = 9
        Me.uchRueckeartLos.ValueCaption = "Rückeart$"
        Me.uchRueckeartLos.valueDataTableSQL = Nothing
        Me.uchRueckeartLos.ValueModel = Nothing
        '
        'uchEinschlagsartLos
        '
        Me.uchEinschlagsartLos.Location = New System.Drawing.Point(5, 245)
        Me.uchEinschlagsartLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinschlagsartLos.Name = "uchEinschlagsartLos"
        Me.uchEinschlagsartLos.Size = New System.Drawing.Size(340, 20)
        Me.uchEinschlagsartLos.TabIndex = 8
        Me.uchEinschlagsartLos.ValueCaption = "Einschlagsart$"
        Me.uchEinschlagsartLos.valueDataTableSQL = Nothing
        Me.uchEinschlagsartLos.ValueModel = Nothing
        '
        'uchZugangsartLos
        '
        Me.uchZugangsartLos.Location = New System.Drawing.Point(5, 185)
        Me.uchZugangsartLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchZugangsartLos.Name = "uchZugangsartLos"
        Me.uchZugangsartLos.Size = New System.Drawing.Size(340, 20)
        Me.uchZugangsartLos.TabIndex = 5
        Me.uchZugangsartLos.ValueCaption = "Zugangsart$"
        Me.uchZugangsartLos.valueDataTableSQL = Nothing
        Me.uchZugangsartLos.ValueModel = Nothing
        '
        'uchLieferartVkLos
        '
        Me.uchLieferartVkLos.Location = New System.Drawing.Point(5, 205)
    End Sub
End Class
