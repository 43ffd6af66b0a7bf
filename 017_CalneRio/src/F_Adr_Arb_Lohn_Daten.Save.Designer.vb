Option Infer Off
Option Explicit On
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Serializing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ObraBex
Imports LanreTo

Partial Public Class F_Adr_Arb_Lohn_Daten
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponentPart4()

    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Adr_Arb_Lohn_Daten))

    Me.uccManuelleBuchungDienstal.ValueLock = True
    Me.uccManuelleBuchungDienstal.ValueLongVisible = False

    'GridControl 'gcDienstaltersgeschenk'
    Me.gcDienstaltersgeschenk.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcDienstaltersgeschenk.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcDienstaltersgeschenk.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcDienstaltersgeschenk.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcDienstaltersgeschenk.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcDienstaltersgeschenk.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcDienstaltersgeschenk.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcDienstaltersgeschenk.Location = New System.Drawing.Point(5, 5)
    Me.gcDienstaltersgeschenk.MainView = Me.gvDienstaltersgeschenk
    Me.gcDienstaltersgeschenk.Name = "gcDienstaltersgeschenk"
    Me.gcDienstaltersgeschenk.Size = New System.Drawing.Size(705, 280)
    Me.gcDienstaltersgeschenk.TabIndex = 51
    Me.gcDienstaltersgeschenk.UseEmbeddedNavigator = True
    Me.gcDienstaltersgeschenk.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDienstaltersgeschenk})

    'GridView 'gvDienstaltersgeschenk'
    Me.gvDienstaltersgeschenk.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvDienstaltersgeschenk.GridControl = Me.gcDienstaltersgeschenk
    Me.gvDienstaltersgeschenk.Name = "gvDienstaltersgeschenk"
    Me.gvDienstaltersgeschenk.OptionsBehavior.Editable = False
    Me.gvDienstaltersgeschenk.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvDienstaltersgeschenk.OptionsView.ShowGroupPanel = False

    'XtraTabPage 'xtpVonDatumFrei1'
    Me.xtpVonDatumFrei1.Controls.Add(Me.gcVonDatumFrei1Main)
    Me.xtpVonDatumFrei1.Controls.Add(Me.gcVonDatumFrei1)
    Me.xtpVonDatumFrei1.Name = "xtpVonDatumFrei1"
    Me.xtpVonDatumFrei1.Size = New System.Drawing.Size(720, 370)
    Me.xtpVonDatumFrei1.Text = "VonDatumFrei1$"

    'GroupControl 'gcVonDatumFrei1Main'
    Me.gcVonDatumFrei1Main.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcVonDatumFrei1Main.Controls.Add(Me.uccManuelleBuchungGuthabenFrei1)
    Me.gcVonDatumFrei1Main.Controls.Add(Me.ucrBemerkung_VonDatumFrei1)
    Me.gcVonDatumFrei1Main.Controls.Add(Me.ucnGuthabenFreiGut1)
    Me.gcVonDatumFrei1Main.Controls.Add(Me.ucdDatumFreiGut1)
    Me.gcVonDatumFrei1Main.Location = New System.Drawing.Point(5, 290)
    Me.gcVonDatumFrei1Main.Name = "gcVonDatumFrei1Main"
    Me.gcVonDatumFrei1Main.ShowCaption = False
    Me.gcVonDatumFrei1Main.Size = New System.Drawing.Size(705, 73)
    Me.gcVonDatumFrei1Main.TabIndex = 54
    Me.gcVonDatumFrei1Main.Text = "GroupControl1"

    'uccManuelleBuchungGuthabenFrei1
    Me.uccManuelleBuchungGuthabenFrei1.Location = New System.Drawing.Point(5, 45)
    Me.uccManuelleBuchungGuthabenFrei1.Margin = New System.Windows.Forms.Padding(0)
    Me.uccManuelleBuchungGuthabenFrei1.Name = "uccManuelleBuchungGuthabenFrei1"
    Me.uccManuelleBuchungGuthabenFrei1.Size = New System.Drawing.Size(170, 20)
    Me.uccManuelleBuchungGuthabenFrei1.TabIndex = 3
    Me.uccManuelleBuchungGuthabenFrei1.TabStop = False
    Me.uccManuelleBuchungGuthabenFrei1.ValueCaption = "Manuelle Buchung$"
    Me.uccManuelleBuchungGuthabenFrei1.ValueEnabled = False
    Me.uccManuelleBuchungGuthabenFrei1.ValueLock = True
    Me.uccManuelleBuchungGuthabenFrei1.ValueLongVisible = False

    'ucrBemerkung_VonDatumFrei1
    Me.ucrBemerkung_VonDatumFrei1.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_VonDatumFrei1.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_VonDatumFrei1.Name = "ucrBemerkung_VonDatumFrei1"
    Me.ucrBemerkung_VonDatumFrei1.Size = New System.Drawing.Size(350, 60)
    Me.ucrBemerkung_VonDatumFrei1.TabIndex = 2
    Me.ucrBemerkung_VonDatumFrei1.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_VonDatumFrei1.ValueEnabled = False
    Me.ucrBemerkung_VonDatumFrei1.ValueMaxLenght = 150

    'ucnGuthabenFreiGut1
    Me.ucnGuthabenFreiGut1.Location = New System.Drawing.Point(5, 25)
    Me.ucnGuthabenFreiGut1.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnGuthabenFreiGut1.Name = "ucnGuthabenFreiGut1"
    Me.ucnGuthabenFreiGut1.Size = New System.Drawing.Size(340, 20)
    Me.ucnGuthabenFreiGut1.TabIndex = 1
    Me.ucnGuthabenFreiGut1.ValueCaption = "Guthaben$"
    Me.ucnGuthabenFreiGut1.ValueDecimal = 2
    Me.ucnGuthabenFreiGut1.ValueMinus = True
    Me.ucnGuthabenFreiGut1.ValueRequired = True
    Me.ucnGuthabenFreiGut1.ValueSize = 6

    'ucdDatumFreiGut1
    Me.ucdDatumFreiGut1.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumFreiGut1.Name = "ucdDatumFreiGut1"
    Me.ucdDatumFreiGut1.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumFreiGut1.TabIndex = 0
    Me.ucdDatumFreiGut1.Value = ""
    Me.ucdDatumFreiGut1.ValueCaption = "Datum$"
    Me.ucdDatumFreiGut1.ValueRequired = True

    'GridControl 'gcVonDatumFrei1'
    Me.gcVonDatumFrei1.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcVonDatumFrei1.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcVonDatumFrei1.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcVonDatumFrei1.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcVonDatumFrei1.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcVonDatumFrei1.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcVonDatumFrei1.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcVonDatumFrei1.Location = New System.Drawing.Point(5, 5)
    Me.gcVonDatumFrei1.MainView = Me.gvVonDatumFrei1
    Me.gcVonDatumFrei1.Name = "gcVonDatumFrei1"
    Me.gcVonDatumFrei1.Size = New System.Drawing.Size(705, 280)
    Me.gcVonDatumFrei1.TabIndex = 51
    Me.gcVonDatumFrei1.UseEmbeddedNavigator = True
    Me.gcVonDatumFrei1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVonDatumFrei1})

    'GridView 'gvVonDatumFrei1'
    Me.gvVonDatumFrei1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvVonDatumFrei1.GridControl = Me.gcVonDatumFrei1
    Me.gvVonDatumFrei1.Name = "gvVonDatumFrei1"
    Me.gvVonDatumFrei1.OptionsBehavior.Editable = False
    Me.gvVonDatumFrei1.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvVonDatumFrei1.OptionsView.ShowGroupPanel = False

    'XtraTabPage 'xtpVonDatumFrei2'
    Me.xtpVonDatumFrei2.Controls.Add(Me.gcVonDatumFrei2Main)
    Me.xtpVonDatumFrei2.Controls.Add(Me.gcVonDatumFrei2)
    Me.xtpVonDatumFrei2.Name = "xtpVonDatumFrei2"
    Me.xtpVonDatumFrei2.Size = New System.Drawing.Size(720, 370)
    Me.xtpVonDatumFrei2.Text = "VonDatumFrei2$"

    'GroupControl 'gcVonDatumFrei2Main'
    Me.gcVonDatumFrei2Main.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcVonDatumFrei2Main.Controls.Add(Me.uccManuelleBuchungGuthabenFrei2)
    Me.gcVonDatumFrei2Main.Controls.Add(Me.ucrBemerkung_VonDatumFrei2)
    Me.gcVonDatumFrei2Main.Controls.Add(Me.ucnGuthabenFreiGut2)
    Me.gcVonDatumFrei2Main.Controls.Add(Me.ucdDatumFreiGut2)
    Me.gcVonDatumFrei2Main.Location = New System.Drawing.Point(5, 290)
    Me.gcVonDatumFrei2Main.Name = "gcVonDatumFrei2Main"
    Me.gcVonDatumFrei2Main.ShowCaption = False
    Me.gcVonDatumFrei2Main.Size = New System.Drawing.Size(705, 73)
    Me.gcVonDatumFrei2Main.TabIndex = 54
    Me.gcVonDatumFrei2Main.Text = "GroupControl1"

    'uccManuelleBuchungGuthabenFrei2
    Me.uccManuelleBuchungGuthabenFrei2.Location = New System.Drawing.Point(5, 45)
    Me.uccManuelleBuchungGuthabenFrei2.Margin = New System.Windows.Forms.Padding(0)
    Me.uccManuelleBuchungGuthabenFrei2.Name = "uccManuelleBuchungGuthabenFrei2"
    Me.uccManuelleBuchungGuthabenFrei2.Size = New System.Drawing.Size(170, 20)
    Me.uccManuelleBuchungGuthabenFrei2.TabIndex = 4
    Me.uccManuelleBuchungGuthabenFrei2.TabStop = False
    Me.uccManuelleBuchungGuthabenFrei2.ValueCaption = "Manuelle Buchung$"
    Me.uccManuelleBuchungGuthabenFrei2.ValueEnabled = False
    Me.uccManuelleBuchungGuthabenFrei2.ValueLock = True
    Me.uccManuelleBuchungGuthabenFrei2.ValueLongVisible = False

    'ucrBemerkung_VonDatumFrei2
    Me.ucrBemerkung_VonDatumFrei2.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_VonDatumFrei2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_VonDatumFrei2.Name = "ucrBemerkung_VonDatumFrei2"
    Me.ucrBemerkung_VonDatumFrei2.Size = New System.Drawing.Size(350, 60)
    Me.ucrBemerkung_VonDatumFrei2.TabIndex = 2
    Me.ucrBemerkung_VonDatumFrei2.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_VonDatumFrei2.ValueEnabled = False
    Me.ucrBemerkung_VonDatumFrei2.ValueMaxLenght = 150

    'ucnGuthabenFreiGut2
    Me.ucnGuthabenFreiGut2.Location = New System.Drawing.Point(5, 25)
    Me.ucnGuthabenFreiGut2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnGuthabenFreiGut2.Name = "ucnGuthabenFreiGut2"
    Me.ucnGuthabenFreiGut2.Size = New System.Drawing.Size(340, 20)
    Me.ucnGuthabenFreiGut2.TabIndex = 1
    Me.ucnGuthabenFreiGut2.ValueCaption = "Guthaben$"
    Me.ucnGuthabenFreiGut2.ValueDecimal = 2
    Me.ucnGuthabenFreiGut2.ValueMinus = True
    Me.ucnGuthabenFreiGut2.ValueRequired = True
    Me.ucnGuthabenFreiGut2.ValueSize = 6

    'ucdDatumFreiGut2
    Me.ucdDatumFreiGut2.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumFreiGut2.Name = "ucdDatumFreiGut2"
    Me.ucdDatumFreiGut2.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumFreiGut2.TabIndex = 0
    Me.ucdDatumFreiGut2.Value = ""
    Me.ucdDatumFreiGut2.ValueCaption = "Datum$"
    Me.ucdDatumFreiGut2.ValueRequired = True

    'GridControl 'gcVonDatumFrei2'
    Me.gcVonDatumFrei2.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcVonDatumFrei2.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcVonDatumFrei2.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcVonDatumFrei2.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcVonDatumFrei2.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcVonDatumFrei2.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcVonDatumFrei2.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcVonDatumFrei2.Location = New System.Drawing.Point(5, 5)
    Me.gcVonDatumFrei2.MainView = Me.gvVonDatumFrei2
    Me.gcVonDatumFrei2.Name = "gcVonDatumFrei2"
    Me.gcVonDatumFrei2.Size = New System.Drawing.Size(705, 280)
    Me.gcVonDatumFrei2.TabIndex = 51
    Me.gcVonDatumFrei2.UseEmbeddedNavigator = True
    Me.gcVonDatumFrei2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVonDatumFrei2})

    'GridView 'gvVonDatumFrei2'
    Me.gvVonDatumFrei2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvVonDatumFrei2.GridControl = Me.gcVonDatumFrei2
    Me.gvVonDatumFrei2.Name = "gvVonDatumFrei2"
    Me.gvVonDatumFrei2.OptionsBehavior.Editable = False
    Me.gvVonDatumFrei2.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvVonDatumFrei2.OptionsView.ShowGroupPanel = False

    'XtraTabPage 'xtpSollstundenfaktor'
    Me.xtpSollstundenfaktor.Controls.Add(Me.gcSollstundenfaktorMain)
    Me.xtpSollstundenfaktor.Controls.Add(Me.gcSollstundenfaktor)
    Me.xtpSollstundenfaktor.Name = "xtpSollstundenfaktor"
    Me.xtpSollstundenfaktor.Size = New System.Drawing.Size(720, 370)
    Me.xtpSollstundenfaktor.Text = "Sollstundenfaktor$"

    'GroupControl 'gcSollstundenfaktorMain'
    Me.gcSollstundenfaktorMain.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcSollstundenfaktorMain.Controls.Add(Me.ucrBemerkung_Sollstundenfaktor)
    Me.gcSollstundenfaktorMain.Controls.Add(Me.ucdDatumBisSollSt)
    Me.gcSollstundenfaktorMain.Controls.Add(Me.ucnFaktorSollSt)
    Me.gcSollstundenfaktorMain.Controls.Add(Me.ucdDatumVonSollSt)
    Me.gcSollstundenfaktorMain.Location = New System.Drawing.Point(5, 296)
    Me.gcSollstundenfaktorMain.Name = "gcSollstundenfaktorMain"
    Me.gcSollstundenfaktorMain.ShowCaption = False
    Me.gcSollstundenfaktorMain.Size = New System.Drawing.Size(705, 73)
    Me.gcSollstundenfaktorMain.TabIndex = 54
    Me.gcSollstundenfaktorMain.Text = "GroupControl1"

    'ucrBemerkung_Sollstundenfaktor
    Me.ucrBemerkung_Sollstundenfaktor.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_Sollstundenfaktor.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_Sollstundenfaktor.Name = "ucrBemerkung_Sollstundenfaktor"
    Me.ucrBemerkung_Sollstundenfaktor.Size = New System.Drawing.Size(350, 60)
    Me.ucrBemerkung_Sollstundenfaktor.TabIndex = 3
    Me.ucrBemerkung_Sollstundenfaktor.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_Sollstundenfaktor.ValueEnabled = False
    Me.ucrBemerkung_Sollstundenfaktor.ValueMaxLenght = 150

    'ucdDatumBisSollSt
    Me.ucdDatumBisSollSt.Location = New System.Drawing.Point(5, 25)
    Me.ucdDatumBisSollSt.Name = "ucdDatumBisSollSt"
    Me.ucdDatumBisSollSt.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumBisSollSt.TabIndex = 1
    Me.ucdDatumBisSollSt.Value = ""
    Me.ucdDatumBisSollSt.ValueCaption = "Datum bis$"
    Me.ucdDatumBisSollSt.ValueRequired = True

    'ucnFaktorSollSt
    Me.ucnFaktorSollSt.Location = New System.Drawing.Point(5, 45)
    Me.ucnFaktorSollSt.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFaktorSollSt.Name = "ucnFaktorSollSt"
    Me.ucnFaktorSollSt.Size = New System.Drawing.Size(340, 20)
    Me.ucnFaktorSollSt.TabIndex = 2
    Me.ucnFaktorSollSt.ValueCaption = "Faktor$"
    Me.ucnFaktorSollSt.ValueDecimal = 8
    Me.ucnFaktorSollSt.ValueRequired = True
    Me.ucnFaktorSollSt.ValueSize = 9

    'ucdDatumVonSollSt'
    Me.ucdDatumVonSollSt.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumVonSollSt.Name = "ucdDatumVonSollSt"
    Me.ucdDatumVonSollSt.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumVonSollSt.TabIndex = 0
    Me.ucdDatumVonSollSt.Value = ""
    Me.ucdDatumVonSollSt.ValueCaption = "Datum von$"
    Me.ucdDatumVonSollSt.ValueRequired = True

    'GridControl 'gcSollstundenfaktor'
    Me.gcSollstundenfaktor.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcSollstundenfaktor.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcSollstundenfaktor.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcSollstundenfaktor.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcSollstundenfaktor.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcSollstundenfaktor.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcSollstundenfaktor.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcSollstundenfaktor.Location = New System.Drawing.Point(5, 5)
    Me.gcSollstundenfaktor.MainView = Me.gvSollstundenfaktor
    Me.gcSollstundenfaktor.Name = "gcSollstundenfaktor"
    Me.gcSollstundenfaktor.Size = New System.Drawing.Size(705, 286)
    Me.gcSollstundenfaktor.TabIndex = 51
    Me.gcSollstundenfaktor.UseEmbeddedNavigator = True
    Me.gcSollstundenfaktor.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSollstundenfaktor})

    'GridView 'gvSollstundenfaktor'
    Me.gvSollstundenfaktor.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvSollstundenfaktor.GridControl = Me.gcSollstundenfaktor
    Me.gvSollstundenfaktor.Name = "gvSollstundenfaktor"
    Me.gvSollstundenfaktor.OptionsBehavior.Editable = False
    Me.gvSollstundenfaktor.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvSollstundenfaktor.OptionsView.ShowGroupPanel = False

    'XtraTabPage 'xtpLohngruppe'
    Me.xtpLohngruppe.Controls.Add(Me.gcLohngruppeMain)
    Me.xtpLohngruppe.Controls.Add(Me.gcLohngruppe)
    Me.xtpLohngruppe.Name = "xtpLohngruppe"
    Me.xtpLohngruppe.Size = New System.Drawing.Size(720, 376)
    Me.xtpLohngruppe.Text = "Lohngruppe$"

    'GroupControl 'gcLohngruppeMain'
    Me.gcLohngruppeMain.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcLohngruppeMain.Controls.Add(Me.ucrBemerkung_Lohngruppe)
    Me.gcLohngruppeMain.Controls.Add(Me.lcEur)
    Me.gcLohngruppeMain.Controls.Add(Me.ucnKostenSatz)
    Me.gcLohngruppeMain.Controls.Add(Me.uchArtikel)
    Me.gcLohngruppeMain.Controls.Add(Me.uchMitarbeitFunktLohnGr)
    Me.gcLohngruppeMain.Controls.Add(Me.ucdDatumBisLohnGr)
    Me.gcLohngruppeMain.Controls.Add(Me.ucdDatumVonLohnGr)
    Me.gcLohngruppeMain.Location = New System.Drawing.Point(5, 258)
    Me.gcLohngruppeMain.Name = "gcLohngruppeMain"
    Me.gcLohngruppeMain.ShowCaption = False
    Me.gcLohngruppeMain.Size = New System.Drawing.Size(705, 111)
    Me.gcLohngruppeMain.TabIndex = 55
    Me.gcLohngruppeMain.Text = "GroupControl1"

    'ucrBemerkung_Lohngruppe
    Me.ucrBemerkung_Lohngruppe.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_Lohngruppe.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_Lohngruppe.Name = "ucrBemerkung_Lohngruppe"
    Me.ucrBemerkung_Lohngruppe.Size = New System.Drawing.Size(350, 100)
    Me.ucrBemerkung_Lohngruppe.TabIndex = 6
    Me.ucrBemerkung_Lohngruppe.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_Lohngruppe.ValueEnabled = False
    Me.ucrBemerkung_Lohngruppe.ValueMaxLenght = 150

    'lc Eur
    Me.lcEur.Location = New System.Drawing.Point(175, 70)
    Me.lcEur.Name = "lcEur"
    Me.lcEur.Size = New System.Drawing.Size(26, 13)
    Me.lcEur.TabIndex = 9
    Me.lcEur.Text = "EUR$"

    'ucnKostenSatz'
    Me.ucnKostenSatz.Location = New System.Drawing.Point(5, 65)
    Me.ucnKostenSatz.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnKostenSatz.Name = "ucnKostenSatz"
    Me.ucnKostenSatz.Size = New System.Drawing.Size(170, 20)
    Me.ucnKostenSatz.TabIndex = 3
    Me.ucnKostenSatz.ValueCaption = "Kostensatz$"
    Me.ucnKostenSatz.ValueDecimal = 2
    Me.ucnKostenSatz.ValueLongVisible = False
    Me.ucnKostenSatz.ValueRequired = True
    Me.ucnKostenSatz.ValueSize = 5

    'uchArtikel
    Me.uchArtikel.Location = New System.Drawing.Point(5, 85)
    Me.uchArtikel.Margin = New System.Windows.Forms.Padding(0)
    Me.uchArtikel.Name = "uchArtikel"
    Me.uchArtikel.Size = New System.Drawing.Size(340, 20)
    Me.uchArtikel.TabIndex = 5
    Me.uchArtikel.ValueCaption = "Artikel$"
    Me.uchArtikel.valueDataTableSQL = Nothing
    Me.uchArtikel.ValueModel = Nothing


    'uchMitarbeitFunktLohnGr
    Me.uchMitarbeitFunktLohnGr.Location = New System.Drawing.Point(5, 45)
    Me.uchMitarbeitFunktLohnGr.Margin = New System.Windows.Forms.Padding(0)
    Me.uchMitarbeitFunktLohnGr.Name = "uchMitarbeitFunktLohnGr"
    Me.uchMitarbeitFunktLohnGr.Size = New System.Drawing.Size(340, 20)
    Me.uchMitarbeitFunktLohnGr.TabIndex = 2
    Me.uchMitarbeitFunktLohnGr.ValueCaption = "Mitarbeit.Funkt.$"
    Me.uchMitarbeitFunktLohnGr.valueDataTableSQL = Nothing
    Me.uchMitarbeitFunktLohnGr.ValueModel = Nothing
    Me.uchMitarbeitFunktLohnGr.ValueRequired = True

    'ucdDatumBisLohnGr'
    Me.ucdDatumBisLohnGr.Location = New System.Drawing.Point(5, 25)
    Me.ucdDatumBisLohnGr.Name = "ucdDatumBisLohnGr"
    Me.ucdDatumBisLohnGr.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumBisLohnGr.TabIndex = 1
    Me.ucdDatumBisLohnGr.Value = ""
    Me.ucdDatumBisLohnGr.ValueCaption = "Datum bis$"
    Me.ucdDatumBisLohnGr.ValueRequired = True

    'ucdDatumVonLohnGr
    Me.ucdDatumVonLohnGr.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumVonLohnGr.Name = "ucdDatumVonLohnGr"
    Me.ucdDatumVonLohnGr.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumVonLohnGr.TabIndex = 0
    Me.ucdDatumVonLohnGr.Value = ""
    Me.ucdDatumVonLohnGr.ValueCaption = "Datum von$"
    Me.ucdDatumVonLohnGr.ValueRequired = True

    'GridControl 'gcLohngruppe'
    Me.gcLohngruppe.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcLohngruppe.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcLohngruppe.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcLohngruppe.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcLohngruppe.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcLohngruppe.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcLohngruppe.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcLohngruppe.Location = New System.Drawing.Point(5, 5)
    Me.gcLohngruppe.MainView = Me.gvLohngruppe
    Me.gcLohngruppe.Name = "gcLohngruppe"
    Me.gcLohngruppe.Size = New System.Drawing.Size(705, 248)
    Me.gcLohngruppe.TabIndex = 51
    Me.gcLohngruppe.UseEmbeddedNavigator = True
    Me.gcLohngruppe.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLohngruppe})

    'GridView 'gvLohngruppe'
    Me.gvLohngruppe.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvLohngruppe.GridControl = Me.gcLohngruppe
    Me.gvLohngruppe.Name = "gvLohngruppe"
    Me.gvLohngruppe.OptionsBehavior.Editable = False
    Me.gvLohngruppe.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvLohngruppe.OptionsView.ShowGroupPanel = False

    'XtraTabPage 'xtpVonBisDatumFrei1'
    Me.xtpVonBisDatumFrei1.Controls.Add(Me.gcVonBisDatumFrei1Main)
    Me.xtpVonBisDatumFrei1.Controls.Add(Me.gcVonBisDatumFrei1)
    Me.xtpVonBisDatumFrei1.Name = "xtpVonBisDatumFrei1"
    Me.xtpVonBisDatumFrei1.Size = New System.Drawing.Size(720, 370)
    Me.xtpVonBisDatumFrei1.Text = "VonBisDatumFrei1$"

    'GroupControl 'gcVonBisDatumFrei1Main'
    Me.gcVonBisDatumFrei1Main.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcVonBisDatumFrei1Main.Controls.Add(Me.ucrBemerkung_VonBisDatumFrei1)
    Me.gcVonBisDatumFrei1Main.Controls.Add(Me.ucdDatumBisFreiWert1)
    Me.gcVonBisDatumFrei1Main.Controls.Add(Me.ucnWertFreiWert1)
    Me.gcVonBisDatumFrei1Main.Controls.Add(Me.ucdDatumVonFreiWert1)
    Me.gcVonBisDatumFrei1Main.Location = New System.Drawing.Point(5, 296)
    Me.gcVonBisDatumFrei1Main.Name = "gcVonBisDatumFrei1Main"
    Me.gcVonBisDatumFrei1Main.ShowCaption = False
    Me.gcVonBisDatumFrei1Main.Size = New System.Drawing.Size(705, 73)
    Me.gcVonBisDatumFrei1Main.TabIndex = 55
    Me.gcVonBisDatumFrei1Main.Text = "GroupControl1"

    'ucrBemerkung_VonBisDatumFrei1
    Me.ucrBemerkung_VonBisDatumFrei1.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_VonBisDatumFrei1.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_VonBisDatumFrei1.Name = "ucrBemerkung_VonBisDatumFrei1"
    Me.ucrBemerkung_VonBisDatumFrei1.Size = New System.Drawing.Size(350, 60)
    Me.ucrBemerkung_VonBisDatumFrei1.TabIndex = 3
    Me.ucrBemerkung_VonBisDatumFrei1.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_VonBisDatumFrei1.ValueEnabled = False
    Me.ucrBemerkung_VonBisDatumFrei1.ValueMaxLenght = 150

    'ucdDatumBisFreiWert1
    Me.ucdDatumBisFreiWert1.Location = New System.Drawing.Point(5, 25)
    Me.ucdDatumBisFreiWert1.Name = "ucdDatumBisFreiWert1"
    Me.ucdDatumBisFreiWert1.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumBisFreiWert1.TabIndex = 1
    Me.ucdDatumBisFreiWert1.Value = ""
    Me.ucdDatumBisFreiWert1.ValueCaption = "Datum bis$"
    Me.ucdDatumBisFreiWert1.ValueRequired = True

    'ucnWertFreiWert1
    Me.ucnWertFreiWert1.Location = New System.Drawing.Point(5, 45)
    Me.ucnWertFreiWert1.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnWertFreiWert1.Name = "ucnWertFreiWert1"
    Me.ucnWertFreiWert1.Size = New System.Drawing.Size(340, 20)
    Me.ucnWertFreiWert1.TabIndex = 2
    Me.ucnWertFreiWert1.ValueCaption = "Wert$"
    Me.ucnWertFreiWert1.ValueDecimal = 2
    Me.ucnWertFreiWert1.ValueMinus = True
    Me.ucnWertFreiWert1.ValueRequired = True
    Me.ucnWertFreiWert1.ValueSize = 6

    'ucdDatumVonFreiWert1
    Me.ucdDatumVonFreiWert1.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumVonFreiWert1.Name = "ucdDatumVonFreiWert1"
    Me.ucdDatumVonFreiWert1.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumVonFreiWert1.TabIndex = 0
    Me.ucdDatumVonFreiWert1.Value = ""
    Me.ucdDatumVonFreiWert1.ValueCaption = "Datum von$"
    Me.ucdDatumVonFreiWert1.ValueRequired = True

    'GridControl 'gcVonBisDatumFrei1'
    Me.gcVonBisDatumFrei1.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcVonBisDatumFrei1.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcVonBisDatumFrei1.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcVonBisDatumFrei1.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcVonBisDatumFrei1.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcVonBisDatumFrei1.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcVonBisDatumFrei1.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcVonBisDatumFrei1.Location = New System.Drawing.Point(5, 5)
    Me.gcVonBisDatumFrei1.MainView = Me.gvVonBisDatumFrei1
    Me.gcVonBisDatumFrei1.Name = "gcVonBisDatumFrei1"
    Me.gcVonBisDatumFrei1.Size = New System.Drawing.Size(705, 286)
    Me.gcVonBisDatumFrei1.TabIndex = 51
    Me.gcVonBisDatumFrei1.UseEmbeddedNavigator = True
    Me.gcVonBisDatumFrei1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVonBisDatumFrei1})

    'GridView 'gvVonBisDatumFrei1'
    Me.gvVonBisDatumFrei1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvVonBisDatumFrei1.GridControl = Me.gcVonBisDatumFrei1
    Me.gvVonBisDatumFrei1.Name = "gvVonBisDatumFrei1"
    Me.gvVonBisDatumFrei1.OptionsBehavior.Editable = False
    Me.gvVonBisDatumFrei1.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvVonBisDatumFrei1.OptionsView.ShowGroupPanel = False

    'XtraTabPage 'xtpVonBisDatumFrei2'
    Me.xtpVonBisDatumFrei2.Controls.Add(Me.gcVonBisDatumFrei2Main)
    Me.xtpVonBisDatumFrei2.Controls.Add(Me.gcVonBisDatumFrei2)
    Me.xtpVonBisDatumFrei2.Name = "xtpVonBisDatumFrei2"
    Me.xtpVonBisDatumFrei2.Size = New System.Drawing.Size(720, 370)
    Me.xtpVonBisDatumFrei2.Text = "VonBisDatumFrei2$"

    'GroupControl 'gcVonBisDatumFrei2Main'
    Me.gcVonBisDatumFrei2Main.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcVonBisDatumFrei2Main.Controls.Add(Me.ucrBemerkung_VonBisDatumFrei2)
    Me.gcVonBisDatumFrei2Main.Controls.Add(Me.ucdDatumBisFreiWert2)
    Me.gcVonBisDatumFrei2Main.Controls.Add(Me.ucnWertFreiWert2)
    Me.gcVonBisDatumFrei2Main.Controls.Add(Me.ucdDatumVonFreiWert2)
    Me.gcVonBisDatumFrei2Main.Location = New System.Drawing.Point(5, 296)
    Me.gcVonBisDatumFrei2Main.Name = "gcVonBisDatumFrei2Main"
    Me.gcVonBisDatumFrei2Main.ShowCaption = False
    Me.gcVonBisDatumFrei2Main.Size = New System.Drawing.Size(705, 73)
    Me.gcVonBisDatumFrei2Main.TabIndex = 55
    Me.gcVonBisDatumFrei2Main.Text = "GroupControl1"

    'ucrBemerkung_VonBisDatumFrei2
    Me.ucrBemerkung_VonBisDatumFrei2.Location = New System.Drawing.Point(350, 5)
    Me.ucrBemerkung_VonBisDatumFrei2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrBemerkung_VonBisDatumFrei2.Name = "ucrBemerkung_VonBisDatumFrei2"
    Me.ucrBemerkung_VonBisDatumFrei2.Size = New System.Drawing.Size(350, 60)
    Me.ucrBemerkung_VonBisDatumFrei2.TabIndex = 3
    Me.ucrBemerkung_VonBisDatumFrei2.ValueCaption = "Bemerkung$"
    Me.ucrBemerkung_VonBisDatumFrei2.ValueEnabled = False
    Me.ucrBemerkung_VonBisDatumFrei2.ValueMaxLenght = 150

    'ucdDatumBisFreiWert2
    Me.ucdDatumBisFreiWert2.Location = New System.Drawing.Point(5, 25)
    Me.ucdDatumBisFreiWert2.Name = "ucdDatumBisFreiWert2"
    Me.ucdDatumBisFreiWert2.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumBisFreiWert2.TabIndex = 1
    Me.ucdDatumBisFreiWert2.Value = ""
    Me.ucdDatumBisFreiWert2.ValueCaption = "Datum bis$"
    Me.ucdDatumBisFreiWert2.ValueRequired = True

    'ucnWertFreiWert2
    Me.ucnWertFreiWert2.Location = New System.Drawing.Point(5, 45)
    Me.ucnWertFreiWert2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnWertFreiWert2.Name = "ucnWertFreiWert2"
    Me.ucnWertFreiWert2.Size = New System.Drawing.Size(340, 20)
    Me.ucnWertFreiWert2.TabIndex = 2
    Me.ucnWertFreiWert2.ValueCaption = "Wert$"
    Me.ucnWertFreiWert2.ValueDecimal = 2
    Me.ucnWertFreiWert2.ValueMinus = True
    Me.ucnWertFreiWert2.ValueRequired = True
    Me.ucnWertFreiWert2.ValueSize = 6

    'ucdDatumVonFreiWert2
    Me.ucdDatumVonFreiWert2.Location = New System.Drawing.Point(5, 5)
    Me.ucdDatumVonFreiWert2.Name = "ucdDatumVonFreiWert2"
    Me.ucdDatumVonFreiWert2.Size = New System.Drawing.Size(340, 20)
    Me.ucdDatumVonFreiWert2.TabIndex = 0
    Me.ucdDatumVonFreiWert2.Value = ""
    Me.ucdDatumVonFreiWert2.ValueCaption = "Datum von$"
    Me.ucdDatumVonFreiWert2.ValueRequired = True


    'GridControl 'gcVonBisDatumFrei2'
    Me.gcVonBisDatumFrei2.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles))
    Me.gcVonBisDatumFrei2.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcVonBisDatumFrei2.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcVonBisDatumFrei2.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcVonBisDatumFrei2.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcVonBisDatumFrei2.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcVonBisDatumFrei2.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcVonBisDatumFrei2.Location = New System.Drawing.Point(5, 5)
    Me.gcVonBisDatumFrei2.MainView = Me.gvVonBisDatumFrei2
    Me.gcVonBisDatumFrei2.Name = "gcVonBisDatumFrei2"
    Me.gcVonBisDatumFrei2.Size = New System.Drawing.Size(705, 286)
    Me.gcVonBisDatumFrei2.TabIndex = 51
    Me.gcVonBisDatumFrei2.UseEmbeddedNavigator = True
    Me.gcVonBisDatumFrei2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVonBisDatumFrei2})

    'GridView 'gvVonBisDatumFrei2'
    Me.gvVonBisDatumFrei2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvVonBisDatumFrei2.GridControl = Me.gcVonBisDatumFrei2
    Me.gvVonBisDatumFrei2.Name = "gvVonBisDatumFrei2"
    Me.gvVonBisDatumFrei2.OptionsBehavior.Editable = False
    Me.gvVonBisDatumFrei2.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvVonBisDatumFrei2.OptionsView.ShowGroupPanel = False

    '
    'F_Adr_Arb_Lohn_Daten
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(845, 560)
    Me.Controls.Add(Me.xtcLohnDaten)
    Me.Controls.Add(Me.RibbonStatusBar)
    Me.Controls.Add(Me.rcLohnDaten)
    Me.IconOptions.Icon = CType(resources.GetObject("F_Adr_Arb_Lohn_Daten.IconOptions.Icon"), System.Drawing.Icon)
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(845, 560)
    Me.Name = "F_Adr_Arb_Lohn_Daten"
    Me.Ribbon = Me.rcLohnDaten
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.StatusBar = Me.RibbonStatusBar
    Me.Text = "Lohn Daten$"

    CType(Me.rcLohnDaten, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.badcWebUserDx, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.xtcLohnDaten, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtcLohnDaten.ResumeLayout(False)
    Me.xtpVonBisDatumFrei3.ResumeLayout(False)
    CType(Me.gcVonBisDatumFrei3Main, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcVonBisDatumFrei3Main.ResumeLayout(False)
    CType(Me.gcVonBisDatumFrei3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvVonBisDatumFrei3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpFerienguthaben.ResumeLayout(False)
    CType(Me.gcFerienguthabenMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcFerienguthabenMain.ResumeLayout(False)
    CType(Me.gcFerienguthaben, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvFerienguthaben, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpUberzeit.ResumeLayout(False)
    CType(Me.gcUberzeitMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcUberzeitMain.ResumeLayout(False)
    CType(Me.gcUberzeit, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvUberzeit, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpDienstaltersgeschenk.ResumeLayout(False)
    CType(Me.gcDienstaltersgeschenkMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcDienstaltersgeschenkMain.ResumeLayout(False)
    CType(Me.gcDienstaltersgeschenk, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvDienstaltersgeschenk, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpVonDatumFrei1.ResumeLayout(False)
    CType(Me.gcVonDatumFrei1Main, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcVonDatumFrei1Main.ResumeLayout(False)
    CType(Me.gcVonDatumFrei1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvVonDatumFrei1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpVonDatumFrei2.ResumeLayout(False)
    CType(Me.gcVonDatumFrei2Main, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcVonDatumFrei2Main.ResumeLayout(False)
    CType(Me.gcVonDatumFrei2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvVonDatumFrei2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpSollstundenfaktor.ResumeLayout(False)
    CType(Me.gcSollstundenfaktorMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcSollstundenfaktorMain.ResumeLayout(False)
    CType(Me.gcSollstundenfaktor, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvSollstundenfaktor, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpLohngruppe.ResumeLayout(False)
    CType(Me.gcLohngruppeMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcLohngruppeMain.ResumeLayout(False)
    Me.gcLohngruppeMain.PerformLayout()
    CType(Me.gcLohngruppe, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvLohngruppe, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpVonBisDatumFrei1.ResumeLayout(False)
    CType(Me.gcVonBisDatumFrei1Main, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcVonBisDatumFrei1Main.ResumeLayout(False)
    CType(Me.gcVonBisDatumFrei1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvVonBisDatumFrei1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpVonBisDatumFrei2.ResumeLayout(False)
    CType(Me.gcVonBisDatumFrei2Main, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcVonBisDatumFrei2Main.ResumeLayout(False)
    CType(Me.gcVonBisDatumFrei2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvVonBisDatumFrei2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
