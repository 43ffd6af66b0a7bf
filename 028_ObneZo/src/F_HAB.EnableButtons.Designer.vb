Partial Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        '
        'uchLieferartVkLos
        '
        Me.uchLieferartVkLos.Margin = New Padding(0)
        Me.uchLieferartVkLos.Name = "uchLieferartVkLos"
        Me.uchLieferartVkLos.Size = New Size(340, 20)
        Me.uchLieferartVkLos.TabIndex = 6
        Me.uchLieferartVkLos.ValueCaption = "Lieferart-Verkauf$"
        Me.uchLieferartVkLos.valueDataTableSQL = Nothing
        Me.uchLieferartVkLos.ValueModel = Nothing
        '
        'uchWaldbesitzerLos
        '
        Me.uchWaldbesitzerLos.Location = New Point(5, 45)
        Me.uchWaldbesitzerLos.Margin = New Padding(0)
        Me.uchWaldbesitzerLos.Name = "uchWaldbesitzerLos"
        Me.uchWaldbesitzerLos.Size = New Size(340, 20)
        Me.uchWaldbesitzerLos.TabIndex = 2
        Me.uchWaldbesitzerLos.ValueCaption = "Waldbesitzer$"
        Me.uchWaldbesitzerLos.valueDataTableSQL = Nothing
        Me.uchWaldbesitzerLos.ValueModel = Nothing
        '
        'ucrBemerkungLos
        '
        Me.ucrBemerkungLos.Location = New Point(5, 85)
        Me.ucrBemerkungLos.Margin = New Padding(0)
        Me.ucrBemerkungLos.Name = "ucrBemerkungLos"
        Me.ucrBemerkungLos.Size = New Size(340, 97)
        Me.ucrBemerkungLos.TabIndex = 4
        Me.ucrBemerkungLos.ValueCaption = "Bemerkung$"
        Me.ucrBemerkungLos.ValueMaxLenght = 2000
        '
        'xtpLosFrei
        '
        Me.xtpLosFrei.Controls.Add(Me.gcLosFrei)
        Me.xtpLosFrei.Controls.Add(Me.gcLosRel)
        Me.xtpLosFrei.Name = "xtpLosFrei"
        Me.xtpLosFrei.Size = New Size(763, 366)
        Me.xtpLosFrei.Text = "Losdaten-Frei$"
        '
        'gcLosFrei
        '
        Me.gcLosFrei.Anchor = AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.gcLosFrei.Controls.Add(Me.uccFreiBit5Los)
        Me.gcLosFrei.Controls.Add(Me.uccFreiBit4Los)
        Me.gcLosFrei.Controls.Add(Me.uccFreiBit3Los)
        Me.gcLosFrei.Controls.Add(Me.uccFreiBit2Los)
        Me.gcLosFrei.Controls.Add(Me.uccFreiBit1Los)
        Me.gcLosFrei.Controls.Add(Me.ucnFreiNum5Los)
        Me.gcLosFrei.Controls.Add(Me.ucnFreiNum4Los)
        Me.gcLosFrei.Controls.Add(Me.ucnFreiNum3Los)
        Me.gcLosFrei.Controls.Add(Me.ucnFreiNum2Los)
        Me.gcLosFrei.Controls.Add(Me.ucnFreiNum1Los)
        Me.gcLosFrei.Controls.Add(Me.uctFreiText5Los)
        Me.gcLosFrei.Controls.Add(Me.uctFreiText4Los)
        Me.gcLosFrei.Controls.Add(Me.uctFreiText3Los)
        Me.gcLosFrei.Controls.Add(Me.uctFreiText2Los)
        Me.gcLosFrei.Controls.Add(Me.uctFreiText1Los)
        Me.gcLosFrei.Controls.Add(Me.ucdFreiDatum5Los)
        Me.gcLosFrei.Controls.Add(Me.ucdFreiDatum4Los)
        Me.gcLosFrei.Controls.Add(Me.ucdFreiDatum3Los)
        Me.gcLosFrei.Controls.Add(Me.ucdFreiDatum2Los)
        Me.gcLosFrei.Controls.Add(Me.ucdFreiDatum1Los)
        Me.gcLosFrei.Location = New Point(5, 80)
        Me.gcLosFrei.Name = "gcLosFrei"
        Me.gcLosFrei.ShowCaption = False
        Me.gcLosFrei.Size = New Size(755, 280)
        Me.gcLosFrei.TabIndex = 17
        Me.gcLosFrei.Text = "GroupControl1"
        '
        'uccFreiBit5Los
        '
        Me.uccFreiBit5Los.Location = New Point(350, 185)
        Me.uccFreiBit5Los.Margin = New Padding(0)
        Me.uccFreiBit5Los.Name = "uccFreiBit5Los"
        Me.uccFreiBit5Los.Size = New Size(170, 20)
        Me.uccFreiBit5Los.TabIndex = 52
        Me.uccFreiBit5Los.ValueCaption = "Freibit5$"
        Me.uccFreiBit5Los.ValueLongVisible = False
        '
        'uccFreiBit4Los
        '
        Me.uccFreiBit4Los.Location = New Point(350, 165)
        Me.uccFreiBit4Los.Margin = New Padding(0)
        Me.uccFreiBit4Los.Name = "uccFreiBit4Los"
        Me.uccFreiBit4Los.Size = New Size(170, 20)
        Me.uccFreiBit4Los.TabIndex = 51
        Me.uccFreiBit4Los.ValueCaption = "Freibit4$"
        Me.uccFreiBit4Los.ValueLongVisible = False
        '
        'uccFreiBit3Los
        '
        Me.uccFreiBit3Los.Location = New Point(350, 145)
        Me.uccFreiBit3Los.Margin = New Padding(0)
        Me.uccFreiBit3Los.Name = "uccFreiBit3Los"
        Me.uccFreiBit3Los.Size = New Size(170, 20)
        Me.uccFreiBit3Los.TabIndex = 50
        Me.uccFreiBit3Los.ValueCaption = "Freibit3$"
        Me.uccFreiBit3Los.ValueLongVisible = False
        '
        'uccFreiBit2Los
        '
        Me.uccFreiBit2Los.Location = New Point(350, 125)
        Me.uccFreiBit2Los.Margin = New Padding(0)
        Me.uccFreiBit2Los.Name = "uccFreiBit2Los"
        Me.uccFreiBit2Los.Size = New Size(170, 20)
        Me.uccFreiBit2Los.TabIndex = 49
        Me.uccFreiBit2Los.ValueCaption = "Freibit2$"
        Me.uccFreiBit2Los.ValueLongVisible = False
        '
        'uccFreiBit1Los
        '
        Me.uccFreiBit1Los.Location = New Point(350, 105)
        Me.uccFreiBit1Los.Margin = New Padding(0)
        Me.uccFreiBit1Los.Name = "uccFreiBit1Los"
        Me.uccFreiBit1Los.Size = New Size(170, 20)
        Me.uccFreiBit1Los.TabIndex = 48
        Me.uccFreiBit1Los.ValueCaption = "Freibit1$"
        Me.uccFreiBit1Los.ValueLongVisible = False
        '
        'ucnFreiNum5Los
        '
        Me.ucnFreiNum5Los.Location = New Point(350, 85)
        Me.ucnFreiNum5Los.Margin = New Padding(0)
        Me.ucnFreiNum5Los.Name = "ucnFreiNum5Los"
        Me.ucnFreiNum5Los.Size = New Size(340, 20)
        Me.ucnFreiNum5Los.TabIndex = 47
        Me.ucnFreiNum5Los.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5Los.ValueDecimal = 2
        Me.ucnFreiNum5Los.ValueMinus = True
        '
        'ucnFreiNum4Los
        '
        Me.ucnFreiNum4Los.Location = New Point(350, 65)
        Me.ucnFreiNum4Los.Margin = New Padding(0)
        Me.ucnFreiNum4Los.Name = "ucnFreiNum4Los"
        Me.ucnFreiNum4Los.Size = New Size(340, 20)
        Me.ucnFreiNum4Los.TabIndex = 46
        Me.ucnFreiNum4Los.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4Los.ValueDecimal = 2
        Me.ucnFreiNum4Los.ValueMinus = True
        '
        'ucnFreiNum3Los
        '
        Me.ucnFreiNum3Los.Location = New Point(350, 45)
        Me.ucnFreiNum3Los.Margin = New Padding(0)
        Me.ucnFreiNum3Los.Name = "ucnFreiNum3Los"
        Me.ucnFreiNum3Los.Size = New Size(340, 20)
        Me.ucnFreiNum3Los.TabIndex = 45
        Me.ucnFreiNum3Los.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3Los.ValueDecimal = 2
        Me.ucnFreiNum3Los.ValueMinus = True
        '
        'ucnFreiNum2Los
        '
        Me.ucnFreiNum2Los.Location = New Point(350, 25)
        Me.ucnFreiNum2Los.Margin = New Padding(0)
        Me.ucnFreiNum2Los.Name = "ucnFreiNum2Los"
        Me.ucnFreiNum2Los.Size = New Size(340, 20)
        Me.ucnFreiNum2Los.TabIndex = 44
        Me.ucnFreiNum2Los.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2Los.ValueDecimal = 2
        Me.ucnFreiNum2Los.ValueMinus = True
        '
        'ucnFreiNum1Los
        '
        Me.ucnFreiNum1Los.Location = New Point(350, 5)
        Me.ucnFreiNum1Los.Margin = New Padding(0)
        Me.ucnFreiNum1Los.Name = "ucnFreiNum1Los"
        Me.ucnFreiNum1Los.Size = New Size(340, 20)
        Me.ucnFreiNum1Los.TabIndex = 43
        Me.ucnFreiNum1Los.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1Los.ValueDecimal = 2
        Me.ucnFreiNum1Los.ValueMinus = True
        '
        'uctFreiText5Los
        '
        Me.uctFreiText5Los.Location = New Point(5, 185)
        Me.uctFreiText5Los.Margin = New Padding(0)
        Me.uctFreiText5Los.Name = "uctFreiText5Los"
        Me.uctFreiText5Los.Size = New Size(340, 20)
        Me.uctFreiText5Los.TabIndex = 42
        Me.uctFreiText5Los.ValueCaption = "Freitext5$"
        Me.uctFreiText5Los.ValueMaxLenght = 50
        Me.uctFreiText5Los.ValueSizeLong = True
        '
        'uctFreiText4Los
        '
        Me.uctFreiText4Los.Location = New Point(5, 165)
        Me.uctFreiText4Los.Margin = New Padding(0)
        Me.uctFreiText4Los.Name = "uctFreiText4Los"
        Me.uctFreiText4Los.Size = New Size(340, 20)
        Me.uctFreiText4Los.TabIndex = 41
        Me.uctFreiText4Los.ValueCaption = "Freitext4$"
        Me.uctFreiText4Los.ValueMaxLenght = 50
        Me.uctFreiText4Los.ValueSizeLong = True
        '
        'uctFreiText3Los
        '
        Me.uctFreiText3Los.Location = New Point(5, 145)
        Me.uctFreiText3Los.Margin = New Padding(0)
        Me.uctFreiText3Los.Name = "uctFreiText3Los"
        Me.uctFreiText3Los.Size = New Size(340, 20)
        Me.uctFreiText3Los.TabIndex = 40
        Me.uctFreiText3Los.ValueCaption = "Freitext3$"
        Me.uctFreiText3Los.ValueMaxLenght = 50
        Me.uctFreiText3Los.ValueSizeLong = True
        '
        'uctFreiText2Los
        '
        Me.uctFreiText2Los.Location = New Point(5, 125)
        Me.uctFreiText2Los.Margin = New Padding(0)
        Me.uctFreiText2Los.Name = "uctFreiText2Los"
        Me.uctFreiText2Los.Size = New Size(340, 20)
        Me.uctFreiText2Los.TabIndex = 39
        Me.uctFreiText2Los.ValueCaption = "Freitext2$"
        Me.uctFreiText2Los.ValueMaxLenght = 50
        Me.uctFreiText2Los.ValueSizeLong = True
        '
        'uctFreiText1Los
        '
        Me.uctFreiText1Los.Location = New Point(5, 105)
        Me.uctFreiText1Los.Margin = New Padding(0)
        Me.uctFreiText1Los.Name = "uctFreiText1Los"
        Me.uctFreiText1Los.Size = New Size(340, 20)
        Me.uctFreiText1Los.TabIndex = 38
        Me.uctFreiText1Los.ValueCaption = "Freitext1$"
        Me.uctFreiText1Los.ValueMaxLenght = 50
        Me.uctFreiText1Los.ValueSizeLong = True
        '
        'ucdFreiDatum5Los
        '
        Me.ucdFreiDatum5Los.Location = New Point(5, 85)
        Me.ucdFreiDatum5Los.Name = "ucdFreiDatum5Los"
        Me.ucdFreiDatum5Los.Size = New Size(340, 20)
        Me.ucdFreiDatum5Los.TabIndex = 37
        Me.ucdFreiDatum5Los.ValueCaption = "Freidatum5$"
        '
        'ucdFreiDatum4Los
        '
        Me.ucdFreiDatum4Los.Location = New Point(5, 65)
        Me.ucdFreiDatum4Los.Name = "ucdFreiDatum4Los"
        Me.ucdFreiDatum4Los.Size = New Size(340, 20)
        Me.ucdFreiDatum4Los.TabIndex = 36
        Me.ucdFreiDatum4Los.ValueCaption = "Freidatum4$"
        '
        'ucdFreiDatum3Los
        '
        Me.ucdFreiDatum3Los.Location = New Point(5, 45)
        Me.ucdFreiDatum3Los.Name = "ucdFreiDatum3Los"
        Me.ucdFreiDatum3Los.Size = New Size(340, 20)
        Me.ucdFreiDatum3Los.TabIndex = 35
        Me.ucdFreiDatum3Los.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2Los
        '
        Me.ucdFreiDatum2Los.Location = New Point(5, 25)
        Me.ucdFreiDatum2Los.Name = "ucdFreiDatum2Los"
        Me.ucdFreiDatum2Los.Size = New Size(340, 20)
        Me.ucdFreiDatum2Los.TabIndex = 34
        Me.ucdFreiDatum2Los.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1Los
        '
        Me.ucdFreiDatum1Los.Location = New Point(5, 5)
        Me.ucdFreiDatum1Los.Name = "ucdFreiDatum1Los"
        Me.ucdFreiDatum1Los.Size = New Size(340, 20)
        Me.ucdFreiDatum1Los.TabIndex = 33
        Me.ucdFreiDatum1Los.ValueCaption = "Freidatum1$"
        '
        'gcLosRel
        '
        Me.gcLosRel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.gcLosRel.Controls.Add(Me.uchRelTable5Los)
        Me.gcLosRel.Controls.Add(Me.uchRelTable4Los)
        Me.gcLosRel.Controls.Add(Me.uchRelTable3Los)
        Me.gcLosRel.Controls.Add(Me.uchRelTable2Los)
        Me.gcLosRel.Controls.Add(Me.uchRelTable1Los)
        Me.gcLosRel.Location = New Point(5, 5)
        Me.gcLosRel.Name = "gcLosRel"
        Me.gcLosRel.ShowCaption = False
        Me.gcLosRel.Size = New Size(755, 70)
        Me.gcLosRel.TabIndex = 16
        Me.gcLosRel.Text = "GroupControl1"
        '
        'uchRelTable5Los
        '
        Me.uchRelTable5Los.Location = New Point(350, 25)
        Me.uchRelTable5Los.Margin = New Padding(0)
        Me.uchRelTable5Los.Name = "uchRelTable5Los"
        Me.uchRelTable5Los.Size = New Size(340, 20)
        Me.uchRelTable5Los.TabIndex = 32
        Me.uchRelTable5Los.ValueCaption = "Reltable5$"
        Me.uchRelTable5Los.valueDataTableSQL = Nothing
        Me.uchRelTable5Los.ValueModel = Nothing
        '
        'uchRelTable4Los
        '
        Me.uchRelTable4Los.Location = New Point(350, 5)
        Me.uchRelTable4Los.Margin = New Padding(0)
        Me.uchRelTable4Los.Name = "uchRelTable4Los"
        Me.uchRelTable4Los.Size = New Size(340, 20)
        Me.uchRelTable4Los.TabIndex = 31
        Me.uchRelTable4Los.ValueCaption = "Reltable4$"
        Me.uchRelTable4Los.valueDataTableSQL = Nothing
        Me.uchRelTable4Los.ValueModel = Nothing
        '
        'uchRelTable3Los
        '
        Me.uchRelTable3Los.Location = New Point(5, 45)
        Me.uchRelTable3Los.Margin = New Padding(0)
        Me.uchRelTable3Los.Name = "uchRelTable3Los"
        Me.uchRelTable3Los.Size = New Size(340, 20)
        Me.uchRelTable3Los.TabIndex = 30
        Me.uchRelTable3Los.ValueCaption = "Reltable3$"
        Me.uchRelTable3Los.valueDataTableSQL = Nothing
        Me.uchRelTable3Los.ValueModel = Nothing
        '
        'uchRelTable2Los
        '
        Me.uchRelTable2Los.Location = New Point(5, 25)
        Me.uchRelTable2Los.Margin = New Padding(0)
        Me.uchRelTable2Los.Name = "uchRelTable2Los"
        Me.uchRelTable2Los.Size = New Size(340, 20)
        Me.uchRelTable2Los.TabIndex = 29
        Me.uchRelTable2Los.ValueCaption = "Reltable2$"
        Me.uchRelTable2Los.valueDataTableSQL = Nothing
        Me.uchRelTable2Los.ValueModel = Nothing
        '
        'uchRelTable1Los
        '
        Me.uchRelTable1Los.Location = New Point(5, 5)
        Me.uchRelTable1Los.Margin = New Padding(0)
        Me.uchRelTable1Los.Name = "uchRelTable1Los"
        Me.uchRelTable1Los.Size = New Size(340, 20)
        Me.uchRelTable1Los.TabIndex = 28
        Me.uchRelTable1Los.ValueCaption = "Reltable1$"
        Me.uchRelTable1Los.valueDataTableSQL = Nothing
        Me.uchRelTable1Los.ValueModel = Nothing
        '
        'xtpLosDoc
        '
        Me.xtpLosDoc.Controls.Add(Me.sccLosDoc)
        Me.xtpLosDoc.Name = "xtpLosDoc"
        Me.xtpLosDoc.Size = New Size(763, 366)
        Me.xtpLosDoc.Text = "Los-Anhang$"
        '
        'sccLosDoc
        '
        Me.sccLosDoc.Dock = DockStyle.Fill
        Me.sccLosDoc.Location = New Point(0, 0)
        Me.sccLosDoc.Name = "sccLosDoc"
        '
        'sccLosDoc.Panel1
        '
        Me.sccLosDoc.Panel1.Controls.Add(Me.gcLosDoc)
        Me.sccLosDoc.Panel1.Text = "Panel1"
        '
        'sccLosDoc.Panel2
        '
        Me.sccLosDoc.Panel2.Controls.Add(Me.peLosDoc)
        Me.sccLosDoc.Panel2.Text = "Panel2"
        Me.sccLosDoc.Size = New Size(763, 366)
        Me.sccLosDoc.SplitterPosition = 349
        Me.sccLosDoc.TabIndex = 4
        Me.sccLosDoc.Text = "SplitContainerControl1"
        '
        'gcLosDoc
        '
        Me.gcLosDoc.Dock = DockStyle.Fill
        '
        'gcLosDoc.EmbeddedNavigator
        '
        Me.gcLosDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcLosDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcLosDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcLosDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcLosDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcLosDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcLosDoc.Location = New Point(0, 0)
        Me.gcLosDoc.MainView = Me.gvLosDoc
        Me.gcLosDoc.Name = "gcLosDoc"
        Me.gcLosDoc.Size = New Size(349, 366)
        Me.gcLosDoc.TabIndex = 3
        Me.gcLosDoc.UseEmbeddedNavigator = True
        Me.gcLosDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLosDoc})
        '
        'gvLosDoc
        '
        Me.gvLosDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLosDoc.GridControl = Me.gcLosDoc
        Me.gvLosDoc.Name = "gvLosDoc"
        Me.gvLosDoc.OptionsBehavior.Editable = False
        Me.gvLosDoc.OptionsCustomization.AllowGroup = False
        Me.gvLosDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvLosDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLosDoc.OptionsView.ShowGroupPanel = False
        '
        'peLosDoc
        '
        Me.peLosDoc.Dock = DockStyle.Fill
        Me.peLosDoc.Location = New Point(0, 0)
        Me.peLosDoc.Name = "peLosDoc"
        Me.peLosDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peLosDoc.Properties.ReadOnly = True
        Me.peLosDoc.Properties.ShowScrollBars = True
        Me.peLosDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.peLosDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peLosDoc.Size = New Size(404, 366)
        Me.peLosDoc.TabIndex = 32
        '
        'gcLosdaten
        '
        Me.gcLosdaten.Anchor = AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        '
        'gcLosdaten.EmbeddedNavigator
        '
        Me.gcLosdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcLosdaten.Location = New Point(5, 5)
        Me.gcLosdaten.MainView = Me.gvLosdaten
        Me.gcLosdaten.Name = "gcLosdaten"
        Me.gcLosdaten.Size = New Size(765, 213)
        Me.gcLosdaten.TabIndex = 1
        Me.gcLosdaten.UseEmbeddedNavigator = True
        Me.gcLosdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLosdaten})
        '
        'gvLosdaten
        '
        Me.gvLosdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLosdaten.GridControl = Me.gcLosdaten
        Me.gvLosdaten.Name = "gvLosdaten"
        Me.gvLosdaten.OptionsBehavior.Editable = False
        Me.gvLosdaten.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvLosdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLosdaten.OptionsView.ShowGroupPanel = False
        '
        'xtpKopfdaten
        '
        Me.xtpKopfdaten.Controls.Add(Me.xtcKopfdaten)
        Me.xtpKopfdaten.Name = "xtpKopfdaten"
        Me.xtpKopfdaten.Size = New Size(781, 626)
        Me.xtpKopfdaten.Text = "&Kopfdaten$"
        '
        'xtcKopfdaten
        '
        Me.xtcKopfdaten.Dock = DockStyle.Fill
        Me.xtcKopfdaten.Location = New Point(0, 0)
        Me.xtcKopfdaten.Name = "xtcKopfdaten"
        Me.xtcKopfdaten.SelectedTabPage = Me.xtpKopf
        Me.xtcKopfdaten.Size = New Size(781, 626)
        Me.xtcKopfdaten.TabIndex = 0
        Me.xtcKopfdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopf, Me.xtpKopfDoc, Me.xtpVermZuord})
        '
        'xtpKopf
        '
        Me.xtpKopf.Controls.Add(Me.lcHabKopf)
        Me.xtpKopf.Name = "xtpKopf"
        Me.xtpKopf.Size = New Size(779, 601)
        Me.xtpKopf.Text = "Kopfdaten$"
        '
        'lcHabKopf
        '
        Me.lcHabKopf.AllowCustomization = False
        Me.lcHabKopf.Controls.Add(Me.ucHabKopfFree)
        Me.lcHabKopf.Controls.Add(Me.ucHabKopf)
        Me.lcHabKopf.Dock = DockStyle.Fill
        Me.lcHabKopf.Location = New Point(0, 0)
        Me.lcHabKopf.Name = "lcHabKopf"
        Me.lcHabKopf.OptionsFocus.AllowFocusGroups = False
        Me.lcHabKopf.OptionsFocus.EnableAutoTabOrder = False
        Me.lcHabKopf.Root = Me.lcHabKopfRoot
        Me.lcHabKopf.Size = New Size(779, 601)
        Me.lcHabKopf.TabIndex = 0
        Me.lcHabKopf.Text = "lcHabKopf"
        '
        'ucHabKopfFree
        '
        Me.ucHabKopfFree.Location = New Point(2, 506)
        Me.ucHabKopfFree.Margin = New Padding(5)
        Me.ucHabKopfFree.Name = "ucHabKopfFree"
        Me.ucHabKopfFree.Size = New Size(720, 300)
        Me.ucHabKopfFree.TabIndex = 5
        '
        'ucHabKopf
        '
        Me.ucHabKopf.Location = New Point(2, 2)
        Me.ucHabKopf.Margin = New Padding(5)
        Me.ucHabKopf.Name = "ucHabKopf"
        Me.ucHabKopf.Size = New Size(720, 500)
        Me.ucHabKopf.TabIndex = 4
        '
        'lcHabKopfRoot
        '
        Me.lcHabKopfRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.lcHabKopfRoot.GroupBordersVisible = False
        Me.lcHabKopfRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lcgHabKopf})
        Me.lcHabKopfRoot.Name = "Root"
        Me.lcHabKopfRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lcHabKopfRoot.Size = New Size(762, 808)
        Me.lcHabKopfRoot.TextVisible = False
        '
        'lcgHabKopf
        '
        Me.lcgHabKopf.GroupBordersVisible = False
        Me.lcgHabKopf.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciHabKopf, Me.lciHabKopfFree})
        Me.lcgHabKopf.LayoutMode = DevExpress.XtraLayout.Utils.LayoutMode.Flow
        Me.lcgHabKopf.Location = New Point(0, 0)
        Me.lcgHabKopf.Name = "lcgHabKopf"
        Me.lcgHabKopf.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lcgHabKopf.Size = New Size(762, 808)
        Me.lcgHabKopf.TextVisible = False
        '
        'lciHabKopf
        '
        Me.lciHabKopf.Control = Me.ucHabKopf
        Me.lciHabKopf.Location = New Point(0, 0)
        Me.lciHabKopf.Name = "lciHabKopf"
        Me.lciHabKopf.Size = New Size(724, 504)
        Me.lciHabKopf.TextVisible = False
        '
        'lciHabKopfFree
        '
        Me.lciHabKopfFree.Control = Me.ucHabKopfFree
        Me.lciHabKopfFree.Location = New Point(0, 504)
        Me.lciHabKopfFree.Name = "lciHabKopfFree"
        Me.lciHabKopfFree.Size = New Size(724, 304)
        Me.lciHabKopfFree.TextVisible = False
        '
        'xtpKopfDoc
        '
        Me.xtpKopfDoc.Controls.Add(Me.sccKopfDoc)
        Me.xtpKopfDoc.Name = "xtpKopfDoc"
        Me.xtpKopfDoc.Size = New Size(779, 601)
        Me.xtpKopfDoc.Text = "Kopf-Anhang$"
        '
        'sccKopfDoc
        '
        Me.sccKopfDoc.Dock = DockStyle.Fill
        Me.sccKopfDoc.Location = New Point(0, 0)
        Me.sccKopfDoc.Name = "sccKopfDoc"
        '
        'sccKopfDoc.Panel1
        '
        Me.sccKopfDoc.Panel1.Controls.Add(Me.gcKopfDoc)
        Me.sccKopfDoc.Panel1.Text = "Panel1"
        '
        'sccKopfDoc.Panel2
        '
        Me.sccKopfDoc.Panel2.Controls.Add(Me.peKopfDoc)
        Me.sccKopfDoc.Panel2.Text = "Panel2"
        Me.sccKopfDoc.Size = New Size(779, 601)
        Me.sccKopfDoc.SplitterPosition = 362
        Me.sccKopfDoc.TabIndex = 3
        Me.sccKopfDoc.Text = "SplitContainerControl1"
        '
        'gcKopfDoc
        '
        Me.gcKopfDoc.Dock = DockStyle.Fill
        '
        'gcKopfDoc.EmbeddedNavigator
        '
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcKopfDoc.Location = New Point(0, 0)
        Me.gcKopfDoc.MainView = Me.gvKopfDoc
        Me.gcKopfDoc.Name = "gcKopfDoc"
        Me.gcKopfDoc.Size = New Size(362, 601)
        Me.gcKopfDoc.TabIndex = 2
        Me.gcKopfDoc.UseEmbeddedNavigator = True
        Me.gcKopfDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvKopfDoc})
        '
        'gvKopfDoc
        '
        Me.gvKopfDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvKopfDoc.GridControl = Me.gcKopfDoc
        Me.gvKopfDoc.Name = "gvKopfDoc"
        Me.gvKopfDoc.OptionsBehavior.Editable = False
        Me.gvKopfDoc.OptionsCustomization.AllowGroup = False
        Me.gvKopfDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvKopfDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvKopfDoc.OptionsView.ShowGroupPanel = False
        '
        'peKopfDoc
        '
        Me.peKopfDoc.Dock = DockStyle.Fill
        Me.peKopfDoc.Location = New Point(0, 0)
        Me.peKopfDoc.Name = "peKopfDoc"
        Me.peKopfDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peKopfDoc.Properties.ReadOnly = True
        Me.peKopfDoc.Properties.ShowScrollBars = True
        Me.peKopfDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.peKopfDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peKopfDoc.Size = New Size(407, 601)
        Me.peKopfDoc.TabIndex = 31
        '
        'xtpVermZuord
        '
        Me.xtpVermZuord.Controls.Add(Me.gcVermZuord)
        Me.xtpVermZuord.Name = "xtpVermZuord"
        Me.xtpVermZuord.Size = New Size(779, 601)
        Me.xtpVermZuord.Text = "Vermarktungszuordnung$"
        '
        'gcVermZuord
        '
        Me.gcVermZuord.Anchor = AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        '
        'gcVermZuord.EmbeddedNavigator
        '
        Me.gcVermZuord.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcVermZuord.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcVermZuord.Location = New Point(5, 5)
        Me.gcVermZuord.MainView = Me.gvVermZuord
        Me.gcVermZuord.Name = "gcVermZuord"
        Me.gcVermZuord.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riteHabArt})
        Me.gcVermZuord.Size = New Size(765, 580)
        Me.gcVermZuord.TabIndex = 2
        Me.gcVermZuord.UseEmbeddedNavigator = True
        Me.gcVermZuord.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVermZuord})
        '
        'gvVermZuord
        '
        Me.gvVermZuord.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvVermZuord.GridControl = Me.gcVermZuord
        Me.gvVermZuord.Name = "gvVermZuord"
        Me.gvVermZuord.OptionsBehavior.Editable = False
        Me.gvVermZuord.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvVermZuord.OptionsView.ShowGroupPanel = False
        '
        'riteHabArt
        '
        Me.riteHabArt.AutoHeight = False
        Me.riteHabArt.MaxLength = 10
        Me.riteHabArt.Name = "riteHabArt"
        '
        'xtcHAB
        '
        Me.xtcHAB.Dock = DockStyle.Fill
        Me.xtcHAB.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        Me.xtcHAB.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.xtcHAB.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcHAB.Location = New Point(0, 158)
        Me.xtcHAB.Margin = New Padding(0)
        Me.xtcHAB.Name = "xtcHAB"
        Me.xtcHAB.SelectedTabPage = Me.xtpKopfdaten
        Me.xtcHAB.Size = New Size(860, 628)
        Me.xtcHAB.TabIndex = 0
        Me.xtcHAB.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopfdaten, Me.xtpLosdaten, Me.xtpPolterdaten, Me.xtpHabdaten, Me.xtpJALVEVIADaten})
        '
        'xtpJALVEVIADaten
        '
        Me.xtpJALVEVIADaten.Controls.Add(Me.xtcJALVEVIADaten)
        Me.xtpJALVEVIADaten.Name = "xtpJALVEVIADaten"
        Me.xtpJALVEVIADaten.Size = New Size(781, 626)
        Me.xtpJALVEVIADaten.Text = "JALVEVIA-Daten$"
        '
        'xtcJALVEVIADaten
        '
        Me.xtcJALVEVIADaten.Dock = DockStyle.Fill
        Me.xtcJALVEVIADaten.Location = New Point(0, 0)
        Me.xtcJALVEVIADaten.Name = "xtcJALVEVIADaten"
        Me.xtcJALVEVIADaten.SelectedTabPage = Me.xtpJALVEVIA_ESTPRO_POS
        Me.xtcJALVEVIADaten.Size = New Size(781, 626)
        Me.xtcJALVEVIADaten.TabIndex = 1
        Me.xtcJALVEVIADaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpJALVEVIA_ESTPRO_POS, Me.xtpJALVEVIA_SUPRO, Me.xtpJALVEVIA_KA, Me.xtpJALVEVIA_KKU, Me.xtpJALVEVIA_KLI, Me.xtpJALVEVIA_KFR})
        '
        'xtpJALVEVIA_ESTPRO_POS
        '
        Me.xtpJALVEVIA_ESTPRO_POS.Controls.Add(Me.gcJALVEVIA_ESTPRO_POS)
        Me.xtpJALVEVIA_ESTPRO_POS.Name = "xtpJALVEVIA_ESTPRO_POS"
        Me.xtpJALVEVIA_ESTPRO_POS.Size = New Size(779, 601)
        Me.xtpJALVEVIA_ESTPRO_POS.Text = "Einzelstammprotokol$"
        '
        'gcJALVEVIA_ESTPRO_POS
        '
        Me.gcJALVEVIA_ESTPRO_POS.Dock = DockStyle.Fill
        '
        'gcJALVEVIA_ESTPRO_POS.EmbeddedNavigator
        '
        Me.gcJALVEVIA_ESTPRO_POS.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcJALVEVIA_ESTPRO_POS.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcJALVEVIA_ESTPRO_POS.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcJALVEVIA_ESTPRO_POS.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcJALVEVIA_ESTPRO_POS.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcJALVEVIA_ESTPRO_POS.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcJALVEVIA_ESTPRO_POS.Location = New Point(0, 0)
        Me.gcJALVEVIA_ESTPRO_POS.MainView = Me.gvJALVEVIA_ESTPRO_POS
        Me.gcJALVEVIA_ESTPRO_POS.Name = "gcJALVEVIA_ESTPRO_POS"
        Me.gcJALVEVIA_ESTPRO_POS.Size = New Size(779, 601)
        Me.gcJALVEVIA_ESTPRO_POS.TabIndex = 2
        Me.gcJALVEVIA_ESTPRO_POS.UseEmbeddedNavigator = True
        Me.gcJALVEVIA_ESTPRO_POS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJALVEVIA_ESTPRO_POS})
        '
        'gvJALVEVIA_ESTPRO_POS
        '
        Me.gvJALVEVIA_ESTPRO_POS.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvJALVEVIA_ESTPRO_POS.GridControl = Me.gcJALVEVIA_ESTPRO_POS
        Me.gvJALVEVIA_ESTPRO_POS.Name = "gvJALVEVIA_ESTPRO_POS"
        Me.gvJALVEVIA_ESTPRO_POS.OptionsBehavior.Editable = False
        Me.gvJALVEVIA_ESTPRO_POS.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvJALVEVIA_ESTPRO_POS.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJALVEVIA_ESTPRO_POS.OptionsView.ShowGroupPanel = False
        '
        'xtpJALVEVIA_SUPRO
        '
        Me.xtpJALVEVIA_SUPRO.Controls.Add(Me.gcJALVEVIA_SUPRO)
        Me.xtpJALVEVIA_SUPRO.Name = "xtpJALVEVIA_SUPRO"
        Me.xtpJALVEVIA_SUPRO.Size = New Size(779, 601)
        Me.xtpJALVEVIA_SUPRO.Text = "Summenprotokol$"
        '
        'gcJALVEVIA_SUPRO
        '
        Me.gcJALVEVIA_SUPRO.Dock = DockStyle.Fill
        '
        'gcJALVEVIA_SUPRO.EmbeddedNavigator
        '
        Me.gcJALVEVIA_SUPRO.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcJALVEVIA_SUPRO.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcJALVEVIA_SUPRO.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcJALVEVIA_SUPRO.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcJALVEVIA_SUPRO.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcJALVEVIA_SUPRO.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcJALVEVIA_SUPRO.Location = New Point(0, 0)
        Me.gcJALVEVIA_SUPRO.MainView = Me.gvJALVEVIA_SUPRO
        Me.gcJALVEVIA_SUPRO.Name = "gcJALVEVIA_SUPRO"
        Me.gcJALVEVIA_SUPRO.Size = New Size(779, 601)
        Me.gcJALVEVIA_SUPRO.TabIndex = 3
        Me.gcJALVEVIA_SUPRO.UseEmbeddedNavigator = True
        Me.gcJALVEVIA_SUPRO.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJALVEVIA_SUPRO})
        '
        'gvJALVEVIA_SUPRO
        '
        Me.gvJALVEVIA_SUPRO.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvJALVEVIA_SUPRO.GridControl = Me.gcJALVEVIA_SUPRO
        Me.gvJALVEVIA_SUPRO.Name = "gvJALVEVIA_SUPRO"
        Me.gvJALVEVIA_SUPRO.OptionsBehavior.Editable = False
        Me.gvJALVEVIA_SUPRO.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvJALVEVIA_SUPRO.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJALVEVIA_SUPRO.OptionsView.ShowGroupPanel = False
        '
        'xtpJALVEVIA_KA
        '
        Me.xtpJALVEVIA_KA.Controls.Add(Me.gcJALVEVIA_KA)
        Me.xtpJALVEVIA_KA.Name = "xtpJALVEVIA_KA"
        Me.xtpJALVEVIA_KA.Size = New Size(779, 601)
        Me.xtpJALVEVIA_KA.Text = "Allgemein$"
        '
        'gcJALVEVIA_KA
        '
        Me.gcJALVEVIA_KA.Dock = DockStyle.Fill
        '
        'gcJALVEVIA_KA.EmbeddedNavigator
        '
        Me.gcJALVEVIA_KA.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcJALVEVIA_KA.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcJALVEVIA_KA.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcJALVEVIA_KA.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcJALVEVIA_KA.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcJALVEVIA_KA.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcJALVEVIA_KA.Location = New Point(0, 0)
        Me.gcJALVEVIA_KA.MainView = Me.gvJALVEVIA_KA
        Me.gcJALVEVIA_KA.Name = "gcJALVEVIA_KA"
        Me.gcJALVEVIA_KA.Size = New Size(779, 601)
        Me.gcJALVEVIA_KA.TabIndex = 3
        Me.gcJALVEVIA_KA.UseEmbeddedNavigator = True
        Me.gcJALVEVIA_KA.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJALVEVIA_KA})
        '
        'gvJALVEVIA_KA
        '
        Me.gvJALVEVIA_KA.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvJALVEVIA_KA.GridControl = Me.gcJALVEVIA_KA
        Me.gvJALVEVIA_KA.Name = "gvJALVEVIA_KA"
        Me.gvJALVEVIA_KA.OptionsBehavior.Editable = False
        Me.gvJALVEVIA_KA.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvJALVEVIA_KA.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJALVEVIA_KA.OptionsView.ShowGroupPanel = False
        '
        'xtpJALVEVIA_KKU
        '
        Me.xtpJALVEVIA_KKU.Controls.Add(Me.gcJALVEVIA_KKU)
        Me.xtpJALVEVIA_KKU.Name = "xtpJALVEVIA_KKU"
        Me.xtpJALVEVIA_KKU.Size = New Size(779, 601)
        Me.xtpJALVEVIA_KKU.Text = "Kundendaten$"
        '
        'gcJALVEVIA_KKU
        '
        Me.gcJALVEVIA_KKU.Dock = DockStyle.Fill
        '
        'gcJALVEVIA_KKU.EmbeddedNavigator
        '
        Me.gcJALVEVIA_KKU.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcJALVEVIA_KKU.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcJALVEVIA_KKU.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcJALVEVIA_KKU.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcJALVEVIA_KKU.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcJALVEVIA_KKU.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcJALVEVIA_KKU.Location = New Point(0, 0)
        Me.gcJALVEVIA_KKU.MainView = Me.gvJALVEVIA_KKU
        Me.gcJALVEVIA_KKU.Name = "gcJALVEVIA_KKU"
        Me.gcJALVEVIA_KKU.Size = New Size(779, 601)
        Me.gcJALVEVIA_KKU.TabIndex = 3
        Me.gcJALVEVIA_KKU.UseEmbeddedNavigator = True
        Me.gcJALVEVIA_KKU.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJALVEVIA_KKU})
        '
        'gvJALVEVIA_KKU
        '
        Me.gvJALVEVIA_KKU.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvJALVEVIA_KKU.GridControl = Me.gcJALVEVIA_KKU
        Me.gvJALVEVIA_KKU.Name = "gvJALVEVIA_KKU"
        Me.gvJALVEVIA_KKU.OptionsBehavior.Editable = False
        Me.gvJALVEVIA_KKU.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvJALVEVIA_KKU.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJALVEVIA_KKU.OptionsView.ShowGroupPanel = False
        '
        'xtpJALVEVIA_KLI
        '
        Me.xtpJALVEVIA_KLI.Controls.Add(Me.gcJALVEVIA_KLI)
        Me.xtpJALVEVIA_KLI.Name = "xtpJALVEVIA_KLI"
        Me.xtpJALVEVIA_KLI.Size = New Size(779, 601)
        Me.xtpJALVEVIA_KLI.Text = "Lieferantendaten$"
        '
        'gcJALVEVIA_KLI
        '
        Me.gcJALVEVIA_KLI.Dock = DockStyle.Fill
        '
        'gcJALVEVIA_KLI.EmbeddedNavigator
        '
        Me.gcJALVEVIA_KLI.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcJALVEVIA_KLI.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcJALVEVIA_KLI.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcJALVEVIA_KLI.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcJALVEVIA_KLI.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcJALVEVIA_KLI.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcJALVEVIA_KLI.Location = New Point(0, 0)
        Me.gcJALVEVIA_KLI.MainView = Me.gvJALVEVIA_KLI
        Me.gcJALVEVIA_KLI.Name = "gcJALVEVIA_KLI"
        Me.gcJALVEVIA_KLI.Size = New Size(779, 601)
        Me.gcJALVEVIA_KLI.TabIndex = 3
        Me.gcJALVEVIA_KLI.UseEmbeddedNavigator = True
        Me.gcJALVEVIA_KLI.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJALVEVIA_KLI})
        '
        'gvJALVEVIA_KLI
        '
        Me.gvJALVEVIA_KLI.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvJALVEVIA_KLI.GridControl = Me.gcJALVEVIA_KLI
        Me.gvJALVEVIA_KLI.Name = "gvJALVEVIA_KLI"
        Me.gvJALVEVIA_KLI.OptionsBehavior.Editable = False
        Me.gvJALVEVIA_KLI.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvJALVEVIA_KLI.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJALVEVIA_KLI.OptionsView.ShowGroupPanel = False
        '
        'xtpJALVEVIA_KFR
        '
        Me.xtpJALVEVIA_KFR.Controls.Add(Me.gcJALVEVIA_KFR)
        Me.xtpJALVEVIA_KFR.Name = "xtpJALVEVIA_KFR"
        Me.xtpJALVEVIA_KFR.Size = New Size(779, 601)
        Me.xtpJALVEVIA_KFR.Text = "Frächterdaten$"
        '
        'gcJALVEVIA_KFR
        '
        Me.gcJALVEVIA_KFR.Dock = DockStyle.Fill
        '
        'gcJALVEVIA_KFR.EmbeddedNavigator
        '
        Me.gcJALVEVIA_KFR.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcJALVEVIA_KFR.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcJALVEVIA_KFR.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcJALVEVIA_KFR.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcJALVEVIA_KFR.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcJALVEVIA_KFR.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcJALVEVIA_KFR.Location = New Point(0, 0)
        Me.gcJALVEVIA_KFR.MainView = Me.gvJALVEVIA_KFR
        Me.gcJALVEVIA_KFR.Name = "gcJALVEVIA_KFR"
        Me.gcJALVEVIA_KFR.Size = New Size(779, 601)
        Me.gcJALVEVIA_KFR.TabIndex = 3
        Me.gcJALVEVIA_KFR.UseEmbeddedNavigator = True
        Me.gcJALVEVIA_KFR.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJALVEVIA_KFR})
        '
        'gvJALVEVIA_KFR
        '
        Me.gvJALVEVIA_KFR.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvJALVEVIA_KFR.GridControl = Me.gcJALVEVIA_KFR
        Me.gvJALVEVIA_KFR.Name = "gvJALVEVIA_KFR"
    End Sub
End Class
