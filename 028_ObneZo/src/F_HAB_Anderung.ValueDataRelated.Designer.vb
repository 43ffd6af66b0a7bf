Partial Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        uchRelTable2.Size = New Size(340, 20)
        uchRelTable2.TabIndex = 29
        uchRelTable2.ValueCaption = "Reltable2$"
        uchRelTable2.valueDataTableSQL = Nothing
        uchRelTable2.ValueModel = Nothing
        '
        'uchRelTable1
        '
        uchRelTable1.Location = New Point(5, 5)
        uchRelTable1.Margin = New Padding(0)
        uchRelTable1.Name = "uchRelTable1"
        uchRelTable1.Size = New Size(340, 20)
        uchRelTable1.TabIndex = 28
        uchRelTable1.ValueCaption = "Reltable1$"
        uchRelTable1.valueDataTableSQL = Nothing
        uchRelTable1.ValueModel = Nothing
        '
        'gcHABKopfDef
        '
        gcHABKopfDef.Controls.Add(uctAbfOrtName)
        gcHABKopfDef.Controls.Add(uchObjekt)
        gcHABKopfDef.Controls.Add(uchProjekt)
        gcHABKopfDef.Controls.Add(uctLagerort)
        gcHABKopfDef.Controls.Add(uchLieferartEk)
        gcHABKopfDef.Controls.Add(uchAbfuhr)
        gcHABKopfDef.Controls.Add(uchRueckeart)
        gcHABKopfDef.Controls.Add(uchEinschlagsart)
        gcHABKopfDef.Controls.Add(uchZugangsart)
        gcHABKopfDef.Controls.Add(uchLieferartVk)
        gcHABKopfDef.Controls.Add(uchWaldbesitzer)
        gcHABKopfDef.Controls.Add(ucrBemerkung)
        gcHABKopfDef.Location = New Point(5, 230)
        gcHABKopfDef.Name = "gcHABKopfDef"
        gcHABKopfDef.ShowCaption = False
        gcHABKopfDef.Size = New Size(693, 255)
        gcHABKopfDef.TabIndex = 13
        gcHABKopfDef.Text = "GroupControl1"
        '
        'uctAbfOrtName
        '
        uctAbfOrtName.Location = New Point(350, 65)
        uctAbfOrtName.Margin = New Padding(0)
        uctAbfOrtName.Name = "uctAbfOrtName"
        uctAbfOrtName.Size = New Size(335, 20)
        uctAbfOrtName.TabIndex = 28
        uctAbfOrtName.ValueCaption = "Abfr. Ort Name$"
        uctAbfOrtName.ValueLongVisible = False
        uctAbfOrtName.ValueMaxLenght = 50
        uctAbfOrtName.ValueSizeLong = True
        '
        'uchObjekt
        '
        uchObjekt.Location = New Point(350, 45)
        uchObjekt.Margin = New Padding(0)
        uchObjekt.Name = "uchObjekt"
        uchObjekt.Size = New Size(340, 20)
        uchObjekt.TabIndex = 27
        uchObjekt.ValueCaption = "Objekt$"
        uchObjekt.valueDataTableSQL = Nothing
        uchObjekt.ValueModel = Nothing
        '
        'uchProjekt
        '
        uchProjekt.Location = New Point(350, 25)
        uchProjekt.Margin = New Padding(0)
        uchProjekt.Name = "uchProjekt"
        uchProjekt.Size = New Size(340, 20)
        uchProjekt.TabIndex = 26
        uchProjekt.ValueCaption = "Projekt$"
        uchProjekt.valueDataTableSQL = Nothing
        uchProjekt.ValueModel = Nothing
        '
        'uctLagerort
        '
        uctLagerort.Location = New Point(350, 5)
        uctLagerort.Margin = New Padding(0)
        uctLagerort.Name = "uctLagerort"
        uctLagerort.Size = New Size(340, 20)
        uctLagerort.TabIndex = 25
        uctLagerort.ValueCaption = "Lagerort$"
        uctLagerort.ValueMaxLenght = 50
        uctLagerort.ValueSizeLong = True
        '
        'uchLieferartEk
        '
        uchLieferartEk.Location = New Point(5, 165)
        uchLieferartEk.Margin = New Padding(0)
        uchLieferartEk.Name = "uchLieferartEk"
        uchLieferartEk.Size = New Size(340, 20)
        uchLieferartEk.TabIndex = 21
        uchLieferartEk.ValueCaption = "Lieferart-Einkauf$"
        uchLieferartEk.valueDataTableSQL = Nothing
        uchLieferartEk.ValueModel = Nothing
        '
        'uchAbfuhr
        '
        uchAbfuhr.Location = New Point(5, 225)
        uchAbfuhr.Margin = New Padding(0)
        uchAbfuhr.Name = "uchAbfuhr"
        uchAbfuhr.Size = New Size(340, 20)
        uchAbfuhr.TabIndex = 24
        uchAbfuhr.ValueCaption = "Abfuhr$"
        uchAbfuhr.valueDataTableSQL = Nothing
        uchAbfuhr.ValueModel = Nothing
        '
        'uchRueckeart
        '
        uchRueckeart.Location = New Point(5, 205)
        uchRueckeart.Margin = New Padding(0)
        uchRueckeart.Name = "uchRueckeart"
        uchRueckeart.Size = New Size(340, 20)
        uchRueckeart.TabIndex = 23
        uchRueckeart.ValueCaption = "Rückeart$"
        uchRueckeart.valueDataTableSQL = Nothing
        uchRueckeart.ValueModel = Nothing
        '
        'uchEinschlagsart
        '
        uchEinschlagsart.Location = New Point(5, 185)
        uchEinschlagsart.Margin = New Padding(0)
        uchEinschlagsart.Name = "uchEinschlagsart"
        uchEinschlagsart.Size = New Size(340, 20)
        uchEinschlagsart.TabIndex = 22
        uchEinschlagsart.ValueCaption = "Einschlagsart$"
        uchEinschlagsart.valueDataTableSQL = Nothing
        uchEinschlagsart.ValueModel = Nothing
        '
        'uchZugangsart
        '
        uchZugangsart.Location = New Point(5, 125)
        uchZugangsart.Margin = New Padding(0)
        uchZugangsart.Name = "uchZugangsart"
        uchZugangsart.Size = New Size(340, 20)
        uchZugangsart.TabIndex = 19
        uchZugangsart.ValueCaption = "Zugangsart$"
        uchZugangsart.valueDataTableSQL = Nothing
        uchZugangsart.ValueModel = Nothing
        '
        'uchLieferartVk
        '
        uchLieferartVk.Location = New Point(5, 145)
        uchLieferartVk.Margin = New Padding(0)
        uchLieferartVk.Name = "uchLieferartVk"
        uchLieferartVk.Size = New Size(340, 20)
        uchLieferartVk.TabIndex = 20
        uchLieferartVk.ValueCaption = "Lieferart-Verkauf$"
        uchLieferartVk.valueDataTableSQL = Nothing
        uchLieferartVk.ValueModel = Nothing
        '
        'uchWaldbesitzer
        '
        uchWaldbesitzer.Location = New Point(5, 5)
        uchWaldbesitzer.Margin = New Padding(0)
        uchWaldbesitzer.Name = "uchWaldbesitzer"
        uchWaldbesitzer.Size = New Size(340, 20)
        uchWaldbesitzer.TabIndex = 17
        uchWaldbesitzer.ValueCaption = "Waldbesitzer$"
        uchWaldbesitzer.valueDataTableSQL = Nothing
        uchWaldbesitzer.ValueModel = Nothing
        '
        'ucrBemerkung
        '
        ucrBemerkung.Location = New Point(5, 25)
        ucrBemerkung.Margin = New Padding(0)
        ucrBemerkung.Name = "ucrBemerkung"
        ucrBemerkung.Size = New Size(340, 97)
        ucrBemerkung.TabIndex = 18
        ucrBemerkung.ValueCaption = "Bemerkung$"
        ucrBemerkung.ValueMaxLenght = 2000
        '
        'xtpKopfFrei
        '
        xtpKopfFrei.Name = "xtpKopfFrei"
        xtpKopfFrei.Size = New Size(737, 626)
        xtpKopfFrei.Text = "Kopfdaten-Frei$"
        '
        'xtpVermZuord
        '
        xtpVermZuord.Controls.Add(gcVermZuord)
        xtpVermZuord.Name = "xtpVermZuord"
        xtpVermZuord.Size = New Size(737, 626)
        xtpVermZuord.Text = "Vermarktungszuordnung$"
        '
        'gcVermZuord
        '
        gcVermZuord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'gcVermZuord.EmbeddedNavigator
        '
        gcVermZuord.EmbeddedNavigator.Buttons.Append.Visible = False
        gcVermZuord.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcVermZuord.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcVermZuord.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcVermZuord.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcVermZuord.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcVermZuord.Location = New Point(5, 5)
        gcVermZuord.MainView = gvVermZuord
        gcVermZuord.Name = "gcVermZuord"
        gcVermZuord.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {riteHabArt})
        gcVermZuord.Size = New Size(712, 481)
        gcVermZuord.TabIndex = 2
        gcVermZuord.UseEmbeddedNavigator = True
        gcVermZuord.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvVermZuord, GridView9})
        '
        'gvVermZuord
        '
        gvVermZuord.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvVermZuord.GridControl = gcVermZuord
        gvVermZuord.Name = "gvVermZuord"
        gvVermZuord.OptionsBehavior.Editable = False
        gvVermZuord.OptionsSelection.EnableAppearanceFocusedCell = False
        gvVermZuord.OptionsView.ShowGroupPanel = False
        '
        'riteHabArt
        '
        riteHabArt.AutoHeight = False
        riteHabArt.MaxLength = 10
        riteHabArt.Name = "riteHabArt"
        '
        'GridView9
        '
        GridView9.GridControl = gcVermZuord
        GridView9.Name = "GridView9"
        '
        'xtpLosdaten
        '
        xtpLosdaten.Controls.Add(xtcLosdaten)
        xtpLosdaten.Name = "xtpLosdaten"
        xtpLosdaten.Size = New Size(739, 651)
        xtpLosdaten.Text = "&Losdaten$"
        '
        'xtcLosdaten
        '
        xtcLosdaten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        xtcLosdaten.Location = New Point(5, 5)
        xtcLosdaten.Name = "xtcLosdaten"
        xtcLosdaten.SelectedTabPage = xtpLos
        xtcLosdaten.Size = New Size(719, 516)
        xtcLosdaten.TabIndex = 2
        xtcLosdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpLos, xtpLosFrei})
        '
        'xtpLos
        '
        xtpLos.Controls.Add(gcHABLos)
        xtpLos.Name = "xtpLos"
        xtpLos.Size = New Size(717, 491)
        xtpLos.Text = "Losdaten$"
        '
        'gcHABLos
        '
        gcHABLos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        gcHABLos.Controls.Add(uctAbfOrtNameLos)
        gcHABLos.Controls.Add(ucdLos)
        gcHABLos.Controls.Add(uctLosNr)
        gcHABLos.Controls.Add(uchObjektLos)
        gcHABLos.Controls.Add(uchProjektLos)
        gcHABLos.Controls.Add(uctLagerortLos)
        gcHABLos.Controls.Add(uchLieferartEkLos)
        gcHABLos.Controls.Add(uchAbfuhrLos)
        gcHABLos.Controls.Add(uchRueckeartLos)
        gcHABLos.Controls.Add(uchEinschlagsartLos)
        gcHABLos.Controls.Add(uchZugangsartLos)
        gcHABLos.Controls.Add(uchLieferartVkLos)
        gcHABLos.Controls.Add(uchWaldbesitzerLos)
        gcHABLos.Controls.Add(ucrBemerkungLos)
        gcHABLos.Location = New Point(5, 5)
        gcHABLos.Name = "gcHABLos"
        gcHABLos.ShowCaption = False
        gcHABLos.Size = New Size(705, 479)
        gcHABLos.TabIndex = 4
        '
        'uctAbfOrtNameLos
        '
        uctAbfOrtNameLos.Location = New Point(350, 65)
        uctAbfOrtNameLos.Margin = New Padding(0)
        uctAbfOrtNameLos.Name = "uctAbfOrtNameLos"
        uctAbfOrtNameLos.Size = New Size(335, 20)
        uctAbfOrtNameLos.TabIndex = 13
        uctAbfOrtNameLos.ValueCaption = "Abfr. Ort Name$"
        uctAbfOrtNameLos.ValueLongVisible = False
        uctAbfOrtNameLos.ValueMaxLenght = 50
        uctAbfOrtNameLos.ValueSizeLong = True
        '
        'ucdLos
        '
        ucdLos.Location = New Point(5, 25)
        ucdLos.Margin = New Padding(3, 4, 3, 4)
        ucdLos.Name = "ucdLos"
        ucdLos.Size = New Size(340, 20)
        ucdLos.TabIndex = 1
        ucdLos.Value = ""
        ucdLos.ValueCaption = "Losdatum$"
        ucdLos.ValueRequired = True
        '
        'uctLosNr
        '
        uctLosNr.Location = New Point(5, 5)
        uctLosNr.Margin = New Padding(0)
        uctLosNr.Name = "uctLosNr"
        uctLosNr.Size = New Size(340, 20)
        uctLosNr.TabIndex = 0
        uctLosNr.ValueCaption = "Losnummer$"
        uctLosNr.ValueMaxLenght = 20
        uctLosNr.ValueRequired = True
        uctLosNr.ValueSizeLong = True
        '
        'uchObjektLos
        '
        uchObjektLos.Location = New Point(350, 45)
        uchObjektLos.Margin = New Padding(0)
        uchObjektLos.Name = "uchObjektLos"
        uchObjektLos.Size = New Size(340, 20)
        uchObjektLos.TabIndex = 12
        uchObjektLos.ValueCaption = "Objekt$"
        uchObjektLos.valueDataTableSQL = Nothing
        uchObjektLos.ValueModel = Nothing
        '
        'uchProjektLos
        '
        uchProjektLos.Location = New Point(350, 25)
        uchProjektLos.Margin = New Padding(0)
        uchProjektLos.Name = "uchProjektLos"
        uchProjektLos.Size = New Size(340, 20)
        uchProjektLos.TabIndex = 11
        uchProjektLos.ValueCaption = "Projekt$"
        uchProjektLos.valueDataTableSQL = Nothing
        uchProjektLos.ValueModel = Nothing
        '
        'uctLagerortLos
        '
        uctLagerortLos.Location = New Point(350, 5)
        uctLagerortLos.Margin = New Padding(0)
        uctLagerortLos.Name = "uctLagerortLos"
        uctLagerortLos.Size = New Size(340, 20)
        uctLagerortLos.TabIndex = 10
        uctLagerortLos.ValueCaption = "Lagerort$"
        uctLagerortLos.ValueMaxLenght = 50
        uctLagerortLos.ValueSizeLong = True
        '
        'uchLieferartEkLos
        '
        uchLieferartEkLos.Location = New Point(5, 205)
        uchLieferartEkLos.Margin = New Padding(0)
        uchLieferartEkLos.Name = "uchLieferartEkLos"
        uchLieferartEkLos.Size = New Size(340, 20)
        uchLieferartEkLos.TabIndex = 6
        uchLieferartEkLos.ValueCaption = "Lieferart-Einkauf$"
        uchLieferartEkLos.valueDataTableSQL = Nothing
        uchLieferartEkLos.ValueModel = Nothing
        '
        'uchAbfuhrLos
        '
        uchAbfuhrLos.Location = New Point(5, 265)
        uchAbfuhrLos.Margin = New Padding(0)
        uchAbfuhrLos.Name = "uchAbfuhrLos"
        uchAbfuhrLos.Size = New Size(340, 20)
        uchAbfuhrLos.TabIndex = 9
        uchAbfuhrLos.ValueCaption = "Abfuhr$"
        uchAbfuhrLos.valueDataTableSQL = Nothing
        uchAbfuhrLos.ValueModel = Nothing
        '
        'uchRueckeartLos
        '
        uchRueckeartLos.Location = New Point(5, 245)
        uchRueckeartLos.Margin = New Padding(0)
        uchRueckeartLos.Name = "uchRueckeartLos"
        uchRueckeartLos.Size = New Size(340, 20)
        uchRueckeartLos.TabIndex = 8
        uchRueckeartLos.ValueCaption = "Rückeart$"
        uchRueckeartLos.valueDataTableSQL = Nothing
        uchRueckeartLos.ValueModel = Nothing
        '
        'uchEinschlagsartLos
        '
        uchEinschlagsartLos.Location = New Point(5, 225)
        uchEinschlagsartLos.Margin = New Padding(0)
        uchEinschlagsartLos.Name = "uchEinschlagsartLos"
        uchEinschlagsartLos.Size = New Size(340, 20)
        uchEinschlagsartLos.TabIndex = 7
        uchEinschlagsartLos.ValueCaption = "Einschlagsart$"
        uchEinschlagsartLos.valueDataTableSQL = Nothing
        uchEinschlagsartLos.ValueModel = Nothing
        '
        'uchZugangsartLos
        '
        uchZugangsartLos.Location = New Point(5, 165)
        uchZugangsartLos.Margin = New Padding(0)
        uchZugangsartLos.Name = "uchZugangsartLos"
        uchZugangsartLos.Size = New Size(340, 20)
        uchZugangsartLos.TabIndex = 4
        uchZugangsartLos.ValueCaption = "Zugangsart$"
        uchZugangsartLos.valueDataTableSQL = Nothing
        uchZugangsartLos.ValueModel = Nothing
        '
        'uchLieferartVkLos
        '
        uchLieferartVkLos.Location = New Point(5, 185)
        uchLieferartVkLos.Margin = New Padding(0)
        uchLieferartVkLos.Name = "uchLieferartVkLos"
        uchLieferartVkLos.Size = New Size(340, 20)
        uchLieferartVkLos.TabIndex = 5
        uchLieferartVkLos.ValueCaption = "Lieferart-Verkauf$"
        uchLieferartVkLos.valueDataTableSQL = Nothing
        uchLieferartVkLos.ValueModel = Nothing
        '
        'uchWaldbesitzerLos
        '
        uchWaldbesitzerLos.Location = New Point(5, 45)
        uchWaldbesitzerLos.Margin = New Padding(0)
        uchWaldbesitzerLos.Name = "uchWaldbesitzerLos"
        uchWaldbesitzerLos.Size = New Size(340, 20)
        uchWaldbesitzerLos.TabIndex = 2
        uchWaldbesitzerLos.ValueCaption = "Waldbesitzer$"
        uchWaldbesitzerLos.valueDataTableSQL = Nothing
        uchWaldbesitzerLos.ValueModel = Nothing
        '
        'ucrBemerkungLos
        '
        ucrBemerkungLos.Location = New Point(5, 65)
        ucrBemerkungLos.Margin = New Padding(0)
        ucrBemerkungLos.Name = "ucrBemerkungLos"
        ucrBemerkungLos.Size = New Size(340, 97)
        ucrBemerkungLos.TabIndex = 3
        ucrBemerkungLos.ValueCaption = "Bemerkung$"
        ucrBemerkungLos.ValueMaxLenght = 2000
        '
        'xtpLosFrei
        '
        xtpLosFrei.Controls.Add(gcLosFrei)
        xtpLosFrei.Controls.Add(gcLosRel)
        xtpLosFrei.Name = "xtpLosFrei"
        xtpLosFrei.Size = New Size(717, 491)
        xtpLosFrei.Text = "Losdaten-Frei$"
        '
        'gcLosFrei
        '
        gcLosFrei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        gcLosFrei.Controls.Add(uccFreiBit5Los)
        gcLosFrei.Controls.Add(uccFreiBit4Los)
        gcLosFrei.Controls.Add(uccFreiBit3Los)
        gcLosFrei.Controls.Add(uccFreiBit2Los)
        gcLosFrei.Controls.Add(uccFreiBit1Los)
        gcLosFrei.Controls.Add(ucnFreiNum5Los)
        gcLosFrei.Controls.Add(ucnFreiNum4Los)
        gcLosFrei.Controls.Add(ucnFreiNum3Los)
        gcLosFrei.Controls.Add(ucnFreiNum2Los)
        gcLosFrei.Controls.Add(ucnFreiNum1Los)
        gcLosFrei.Controls.Add(uctFreiText5Los)
        gcLosFrei.Controls.Add(uctFreiText4Los)
        gcLosFrei.Controls.Add(uctFreiText3Los)
        gcLosFrei.Controls.Add(uctFreiText2Los)
        gcLosFrei.Controls.Add(uctFreiText1Los)
        gcLosFrei.Controls.Add(ucdFreiDatum5Los)
        gcLosFrei.Controls.Add(ucdFreiDatum4Los)
        gcLosFrei.Controls.Add(ucdFreiDatum3Los)
        gcLosFrei.Controls.Add(ucdFreiDatum2Los)
        gcLosFrei.Controls.Add(ucdFreiDatum1Los)
        gcLosFrei.Location = New Point(5, 80)
        gcLosFrei.Name = "gcLosFrei"
        gcLosFrei.ShowCaption = False
        gcLosFrei.Size = New Size(715, 403)
        gcLosFrei.TabIndex = 17
        gcLosFrei.Text = "GroupControl1"
        '
        'uccFreiBit5Los
        '
        uccFreiBit5Los.Location = New Point(350, 185)
        uccFreiBit5Los.Margin = New Padding(0)
        uccFreiBit5Los.Name = "uccFreiBit5Los"
        uccFreiBit5Los.Size = New Size(170, 20)
        uccFreiBit5Los.TabIndex = 57
        uccFreiBit5Los.ValueCaption = "Freibit5$"
        uccFreiBit5Los.ValueLongVisible = False
        '
        'uccFreiBit4Los
        '
        uccFreiBit4Los.Location = New Point(350, 165)
        uccFreiBit4Los.Margin = New Padding(0)
        uccFreiBit4Los.Name = "uccFreiBit4Los"
        uccFreiBit4Los.Size = New Size(170, 20)
        uccFreiBit4Los.TabIndex = 56
        uccFreiBit4Los.ValueCaption = "Freibit4$"
        uccFreiBit4Los.ValueLongVisible = False
        '
        'uccFreiBit3Los
        '
        uccFreiBit3Los.Location = New Point(350, 145)
        uccFreiBit3Los.Margin = New Padding(0)
        uccFreiBit3Los.Name = "uccFreiBit3Los"
        uccFreiBit3Los.Size = New Size(170, 20)
        uccFreiBit3Los.TabIndex = 55
        uccFreiBit3Los.ValueCaption = "Freibit3$"
        uccFreiBit3Los.ValueLongVisible = False
        '
        'uccFreiBit2Los
        '
        uccFreiBit2Los.Location = New Point(350, 125)
        uccFreiBit2Los.Margin = New Padding(0)
        uccFreiBit2Los.Name = "uccFreiBit2Los"
        uccFreiBit2Los.Size = New Size(170, 20)
        uccFreiBit2Los.TabIndex = 54
        uccFreiBit2Los.ValueCaption = "Freibit2$"
        uccFreiBit2Los.ValueLongVisible = False
        '
        'uccFreiBit1Los
        '
        uccFreiBit1Los.Location = New Point(350, 105)
        uccFreiBit1Los.Margin = New Padding(0)
        uccFreiBit1Los.Name = "uccFreiBit1Los"
        uccFreiBit1Los.Size = New Size(170, 20)
        uccFreiBit1Los.TabIndex = 53
        uccFreiBit1Los.ValueCaption = "Freibit1$"
        uccFreiBit1Los.ValueLongVisible = False
        '
        'ucnFreiNum5Los
        '
        ucnFreiNum5Los.Location = New Point(350, 85)
        ucnFreiNum5Los.Margin = New Padding(0)
        ucnFreiNum5Los.Name = "ucnFreiNum5Los"
        ucnFreiNum5Los.Size = New Size(340, 20)
        ucnFreiNum5Los.TabIndex = 47
        ucnFreiNum5Los.ValueCaption = "Freinum5$"
        ucnFreiNum5Los.ValueDecimal = 2
        ucnFreiNum5Los.ValueMinus = True
        '
        'ucnFreiNum4Los
        '
        ucnFreiNum4Los.Location = New Point(350, 65)
        ucnFreiNum4Los.Margin = New Padding(0)
        ucnFreiNum4Los.Name = "ucnFreiNum4Los"
        ucnFreiNum4Los.Size = New Size(340, 20)
        ucnFreiNum4Los.TabIndex = 46
        ucnFreiNum4Los.ValueCaption = "Freinum4$"
        ucnFreiNum4Los.ValueDecimal = 2
        ucnFreiNum4Los.ValueMinus = True
        '
        'ucnFreiNum3Los
        '
        ucnFreiNum3Los.Location = New Point(350, 45)
        ucnFreiNum3Los.Margin = New Padding(0)
        ucnFreiNum3Los.Name = "ucnFreiNum3Los"
        ucnFreiNum3Los.Size = New Size(340, 20)
        ucnFreiNum3Los.TabIndex = 45
        ucnFreiNum3Los.ValueCaption = "Freinum3$"
        ucnFreiNum3Los.ValueDecimal = 2
        ucnFreiNum3Los.ValueMinus = True
        '
        'ucnFreiNum2Los
        '
        ucnFreiNum2Los.Location = New Point(350, 25)
        ucnFreiNum2Los.Margin = New Padding(0)
        ucnFreiNum2Los.Name = "ucnFreiNum2Los"
        ucnFreiNum2Los.Size = New Size(340, 20)
        ucnFreiNum2Los.TabIndex = 44
        ucnFreiNum2Los.ValueCaption = "Freinum2$"
        ucnFreiNum2Los.ValueDecimal = 2
        ucnFreiNum2Los.ValueMinus = True
        '
        'ucnFreiNum1Los
        '
        ucnFreiNum1Los.Location = New Point(350, 5)
        ucnFreiNum1Los.Margin = New Padding(0)
        ucnFreiNum1Los.Name = "ucnFreiNum1Los"
        ucnFreiNum1Los.Size = New Size(340, 20)
        ucnFreiNum1Los.TabIndex = 43
        ucnFreiNum1Los.ValueCaption = "Freinum1$"
        ucnFreiNum1Los.ValueDecimal = 2
        ucnFreiNum1Los.ValueMinus = True
        '
        'uctFreiText5Los
        '
        uctFreiText5Los.Location = New Point(5, 185)
        uctFreiText5Los.Margin = New Padding(0)
        uctFreiText5Los.Name = "uctFreiText5Los"
        uctFreiText5Los.Size = New Size(340, 20)
        uctFreiText5Los.TabIndex = 42
        uctFreiText5Los.ValueCaption = "Freitext5$"
        uctFreiText5Los.ValueMaxLenght = 50
        uctFreiText5Los.ValueSizeLong = True
        '
        'uctFreiText4Los
        '
        uctFreiText4Los.Location = New Point(5, 165)
        uctFreiText4Los.Margin = New Padding(0)
        uctFreiText4Los.Name = "uctFreiText4Los"
        uctFreiText4Los.Size = New Size(340, 20)
        uctFreiText4Los.TabIndex = 41
        uctFreiText4Los.ValueCaption = "Freitext4$"
        uctFreiText4Los.ValueMaxLenght = 50
        uctFreiText4Los.ValueSizeLong = True
        '
        'uctFreiText3Los
        '
        uctFreiText3Los.Location = New Point(5, 145)
        uctFreiText3Los.Margin = New Padding(0)
        uctFreiText3Los.Name = "uctFreiText3Los"
        uctFreiText3Los.Size = New Size(340, 20)
        uctFreiText3Los.TabIndex = 40
        uctFreiText3Los.ValueCaption = "Freitext3$"
        uctFreiText3Los.ValueMaxLenght = 50
        uctFreiText3Los.ValueSizeLong = True
        '
        'uctFreiText2Los
        '
        uctFreiText2Los.Location = New Point(5, 125)
        uctFreiText2Los.Margin = New Padding(0)
        uctFreiText2Los.Name = "uctFreiText2Los"
        uctFreiText2Los.Size = New Size(340, 20)
        uctFreiText2Los.TabIndex = 39
        uctFreiText2Los.ValueCaption = "Freitext2$"
        uctFreiText2Los.ValueMaxLenght = 50
        uctFreiText2Los.ValueSizeLong = True
        '
        'uctFreiText1Los
        '
        uctFreiText1Los.Location = New Point(5, 105)
        uctFreiText1Los.Margin = New Padding(0)
        uctFreiText1Los.Name = "uctFreiText1Los"
        uctFreiText1Los.Size = New Size(340, 20)
        uctFreiText1Los.TabIndex = 38
        uctFreiText1Los.ValueCaption = "Freitext1$"
        uctFreiText1Los.ValueMaxLenght = 50
        uctFreiText1Los.ValueSizeLong = True
        '
        'ucdFreiDatum5Los
        '
        ucdFreiDatum5Los.Location = New Point(5, 85)
        ucdFreiDatum5Los.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum5Los.Name = "ucdFreiDatum5Los"
        ucdFreiDatum5Los.Size = New Size(340, 20)
        ucdFreiDatum5Los.TabIndex = 37
        ucdFreiDatum5Los.Value = ""
        ucdFreiDatum5Los.ValueCaption = "Freidatum5$"
        '
        'ucdFreiDatum4Los
        '
        ucdFreiDatum4Los.Location = New Point(5, 65)
        ucdFreiDatum4Los.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum4Los.Name = "ucdFreiDatum4Los"
        ucdFreiDatum4Los.Size = New Size(340, 20)
        ucdFreiDatum4Los.TabIndex = 36
        ucdFreiDatum4Los.Value = ""
        ucdFreiDatum4Los.ValueCaption = "Freidatum4$"
        '
        'ucdFreiDatum3Los
        '
        ucdFreiDatum3Los.Location = New Point(5, 45)
        ucdFreiDatum3Los.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum3Los.Name = "ucdFreiDatum3Los"
        ucdFreiDatum3Los.Size = New Size(340, 20)
        ucdFreiDatum3Los.TabIndex = 35
        ucdFreiDatum3Los.Value = ""
        ucdFreiDatum3Los.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2Los
        '
        ucdFreiDatum2Los.Location = New Point(5, 25)
        ucdFreiDatum2Los.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum2Los.Name = "ucdFreiDatum2Los"
        ucdFreiDatum2Los.Size = New Size(340, 20)
        ucdFreiDatum2Los.TabIndex = 34
        ucdFreiDatum2Los.Value = ""
        ucdFreiDatum2Los.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1Los
        '
        ucdFreiDatum1Los.Location = New Point(5, 5)
        ucdFreiDatum1Los.Margin = New Padding(3, 4, 3, 4)
        ucdFreiDatum1Los.Name = "ucdFreiDatum1Los"
        ucdFreiDatum1Los.Size = New Size(340, 20)
        ucdFreiDatum1Los.TabIndex = 33
        ucdFreiDatum1Los.Value = ""
        ucdFreiDatum1Los.ValueCaption = "Freidatum1$"
        '
        'gcLosRel
        '
        gcLosRel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gcLosRel.Controls.Add(uchRelTable5Los)
        gcLosRel.Controls.Add(uchRelTable4Los)
        gcLosRel.Controls.Add(uchRelTable3Los)
        gcLosRel.Controls.Add(uchRelTable2Los)
        gcLosRel.Controls.Add(uchRelTable1Los)
        gcLosRel.Location = New Point(5, 5)
        gcLosRel.Name = "gcLosRel"
        gcLosRel.ShowCaption = False
        gcLosRel.Size = New Size(715, 70)
        gcLosRel.TabIndex = 16
        gcLosRel.Text = "GroupControl1"
        '
        'uchRelTable5Los
        '
        uchRelTable5Los.Location = New Point(350, 25)
        uchRelTable5Los.Margin = New Padding(0)
        uchRelTable5Los.Name = "uchRelTable5Los"
        uchRelTable5Los.Size = New Size(340, 20)
        uchRelTable5Los.TabIndex = 32
        uchRelTable5Los.ValueCaption = "Reltable5$"
        uchRelTable5Los.valueDataTableSQL = Nothing
        uchRelTable5Los.ValueModel = Nothing
        '
        'uchRelTable4Los
        '
        uchRelTable4Los.Location = New Point(350, 5)
        uchRelTable4Los.Margin = New Padding(0)
        uchRelTable4Los.Name = "uchRelTable4Los"
        uchRelTable4Los.Size = New Size(340, 20)
        uchRelTable4Los.TabIndex = 31
        uchRelTable4Los.ValueCaption = "Reltable4$"
        uchRelTable4Los.valueDataTableSQL = Nothing
        uchRelTable4Los.ValueModel = Nothing
        '
        'uchRelTable3Los
        '
        uchRelTable3Los.Location = New Point(5, 45)
        uchRelTable3Los.Margin = New Padding(0)
        uchRelTable3Los.Name = "uchRelTable3Los"
        uchRelTable3Los.Size = New Size(340, 20)
        uchRelTable3Los.TabIndex = 30
        uchRelTable3Los.ValueCaption = "Reltable3$"
        uchRelTable3Los.valueDataTableSQL = Nothing
        uchRelTable3Los.ValueModel = Nothing
        '
        'uchRelTable2Los
        '
        uchRelTable2Los.Location = New Point(5, 25)
        uchRelTable2Los.Margin = New Padding(0)
        uchRelTable2Los.Name = "uchRelTable2Los"
        uchRelTable2Los.Size = New Size(340, 20)
        uchRelTable2Los.TabIndex = 29
        uchRelTable2Los.ValueCaption = "Reltable2$"
        uchRelTable2Los.valueDataTableSQL = Nothing
        uchRelTable2Los.ValueModel = Nothing
        '
        'uchRelTable1Los
        '
        uchRelTable1Los.Location = New Point(5, 5)
        uchRelTable1Los.Margin = New Padding(0)
        uchRelTable1Los.Name = "uchRelTable1Los"
        uchRelTable1Los.Size = New Size(340, 20)
        uchRelTable1Los.TabIndex = 28
        uchRelTable1Los.ValueCaption = "Reltable1$"
        uchRelTable1Los.valueDataTableSQL = Nothing
        uchRelTable1Los.ValueModel = Nothing
        '
        'xtpPolterdaten
        '
        xtpPolterdaten.Controls.Add(xtcPolterdaten)
        xtpPolterdaten.Name = "xtpPolterdaten"
        xtpPolterdaten.Size = New Size(739, 651)
        xtpPolterdaten.Text = "&Polterdaten$"
        '
        'xtcPolterdaten
        '
        xtcPolterdaten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        xtcPolterdaten.Location = New Point(0, 5)
        xtcPolterdaten.Name = "xtcPolterdaten"
        xtcPolterdaten.SelectedTabPage = xtpPolter
        xtcPolterdaten.Size = New Size(723, 516)
        xtcPolterdaten.TabIndex = 3
        xtcPolterdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpPolter, xtpPolterFree})
        '
        'xtpPolter
        '
        xtpPolter.Controls.Add(gcPolter)
        xtpPolter.Name = "xtpPolter"
        xtpPolter.Size = New Size(721, 491)
        xtpPolter.Text = "Polterdaten$"
        '
        'gcPolter
        '
        gcPolter.AllowHtmlText = True
        gcPolter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        gcPolter.Controls.Add(uccHolzschutz)
        gcPolter.Controls.Add(uchWegeZustand)
        gcPolter.Controls.Add(ucrLagerPlatz)
        gcPolter.Controls.Add(ucdPolter)
        gcPolter.Controls.Add(lcLink)
        gcPolter.Controls.Add(ucRTFBemerkungPol)
        gcPolter.Controls.Add(uchAbfuhrstatus)
        gcPolter.Controls.Add(uctGeoPositionLong)
        gcPolter.Controls.Add(uctGeoPositionLat)
        gcPolter.Controls.Add(uctNummerPol)
        gcPolter.Location = New Point(5, 5)
        gcPolter.Name = "gcPolter"
        gcPolter.ShowCaption = False
        gcPolter.Size = New Size(713, 480)
        gcPolter.TabIndex = 0
        '
        'uccHolzschutz
        '
        uccHolzschutz.Location = New Point(5, 190)
        uccHolzschutz.Margin = New Padding(0)
        uccHolzschutz.Name = "uccHolzschutz"
        uccHolzschutz.Size = New Size(170, 20)
        uccHolzschutz.TabIndex = 8
        uccHolzschutz.ValueCaption = "Holzschutz$"
        uccHolzschutz.ValueLongVisible = False
        '
        'uchWegeZustand
        '
        uchWegeZustand.Location = New Point(5, 170)
        uchWegeZustand.Margin = New Padding(0)
        uchWegeZustand.Name = "uchWegeZustand"
        uchWegeZustand.Size = New Size(340, 20)
        uchWegeZustand.TabIndex = 7
        uchWegeZustand.ValueCaption = "Wegezustand$"
        uchWegeZustand.valueDataTableSQL = Nothing
        uchWegeZustand.ValueModel = Nothing
        '
        'ucrLagerPlatz
        '
        ucrLagerPlatz.Location = New Point(5, 45)
        ucrLagerPlatz.Margin = New Padding(0)
        ucrLagerPlatz.Name = "ucrLagerPlatz"
        ucrLagerPlatz.Size = New Size(340, 59)
        ucrLagerPlatz.TabIndex = 2
        ucrLagerPlatz.ValueCaption = "Lagerplatz$"
        ucrLagerPlatz.ValueMaxLenght = 150
        '
        'ucdPolter
        '
        ucdPolter.Location = New Point(5, 25)
        ucdPolter.Margin = New Padding(3, 4, 3, 4)
        ucdPolter.Name = "ucdPolter"
        ucdPolter.Size = New Size(340, 20)
        ucdPolter.TabIndex = 1
        ucdPolter.Value = ""
        ucdPolter.ValueCaption = "Polterdatum$"
        ucdPolter.ValueRequired = True
        '
        'lcLink
        '
        lcLink.AllowHtmlString = True
        lcLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lcLink.Cursor = Cursors.Hand
        lcLink.Location = New Point(583, 459)
        lcLink.Name = "lcLink"
        lcLink.Size = New Size(121, 13)
        lcLink.TabIndex = 8
        lcLink.Text = "<href=http://www.basemap.at>Datenquelle: basemap.at</href>"
        '
        'ucRTFBemerkungPol
        '
        ucRTFBemerkungPol.Location = New Point(5, 210)
        ucRTFBemerkungPol.Margin = New Padding(0)
        ucRTFBemerkungPol.Name = "ucRTFBemerkungPol"
        ucRTFBemerkungPol.Size = New Size(340, 70)
        ucRTFBemerkungPol.TabIndex = 9
        ucRTFBemerkungPol.ValueCaption = "Bemerkung$"
        ucRTFBemerkungPol.ValueMaxLenght = 2000
        '
        'uchAbfuhrstatus
        '
        uchAbfuhrstatus.Location = New Point(5, 150)
        uchAbfuhrstatus.Margin = New Padding(0)
        uchAbfuhrstatus.Name = "uchAbfuhrstatus"
        uchAbfuhrstatus.Size = New Size(340, 20)
        uchAbfuhrstatus.TabIndex = 6
        uchAbfuhrstatus.ValueCaption = "Abfuhrstatus$"
        uchAbfuhrstatus.valueDataTableSQL = Nothing
        uchAbfuhrstatus.ValueModel = Nothing
        '
        'uctGeoPositionLong
        '
        uctGeoPositionLong.Location = New Point(5, 130)
        uctGeoPositionLong.Margin = New Padding(0)
        uctGeoPositionLong.Name = "uctGeoPositionLong"
        uctGeoPositionLong.Size = New Size(340, 20)
        uctGeoPositionLong.TabIndex = 5
        uctGeoPositionLong.ValueCaption = "Geo-Longit(WGS-84)$"
        uctGeoPositionLong.ValueMaxLenght = Integer.MaxValue
        '
        'uctGeoPositionLat
        '
        uctGeoPositionLat.Location = New Point(5, 110)
        uctGeoPositionLat.Margin = New Padding(0)
        uctGeoPositionLat.Name = "uctGeoPositionLat"
        uctGeoPositionLat.Size = New Size(340, 20)
        uctGeoPositionLat.TabIndex = 3
        uctGeoPositionLat.ValueCaption = "Geo-Latit(WGS-84)$"
        uctGeoPositionLat.ValueMaxLenght = Integer.MaxValue
        '
        'uctNummerPol
        '
        uctNummerPol.Location = New Point(5, 5)
        uctNummerPol.Margin = New Padding(0)
        uctNummerPol.Name = "uctNummerPol"
        uctNummerPol.Size = New Size(340, 20)
        uctNummerPol.TabIndex = 0
        uctNummerPol.ValueCaption = "Nummer$"
        uctNummerPol.ValueMaxLenght = 20
        uctNummerPol.ValueRequired = True
        uctNummerPol.ValueSizeLong = True
        '
        'xtpPolterFree
        '
        xtpPolterFree.Controls.Add(gcPolterFree)
        xtpPolterFree.Name = "xtpPolterFree"
        xtpPolterFree.Size = New Size(721, 491)
        xtpPolterFree.Text = "PolterFree$"
        '
        'gcPolterFree
        '
        gcPolterFree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        gcPolterFree.Controls.Add(uccFreiCheck3Polter)
        gcPolterFree.Controls.Add(uccFreiCheck2Polter)
        gcPolterFree.Controls.Add(uccFreiCheck1Polter)
        gcPolterFree.Controls.Add(ucnFreiNum3Polter)
        gcPolterFree.Controls.Add(ucnFreiNum2Polter)
        gcPolterFree.Controls.Add(ucnFreiNum1Polter)
        gcPolterFree.Controls.Add(uctFreiText3Polter)
    End Sub

End Class
