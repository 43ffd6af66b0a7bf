<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_lv_Filter
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_lv_Filter))
        Me.cmsFilter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiSelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUnSelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.uccTDNStorno = New ObraBex.ucCheckbox()
        Me.uccTDNBlanko = New ObraBex.ucCheckbox()
        Me.uccTOZuladenFilter = New ObraBex.ucCheckbox()
        Me.uccTOAuftragEnde = New ObraBex.ucCheckbox()
        Me.uccTDNCalcRest = New ObraBex.ucCheckbox()
        Me.uccTDNKoordManuel = New ObraBex.ucCheckbox()
        Me.uccShowInfo = New ObraBex.ucCheckbox()
        Me.uccShowNews = New ObraBex.ucCheckbox()
        Me.uccTDNProjekt = New ObraBex.ucCheckbox()
        Me.uccKarteGeo = New ObraBex.ucCheckbox()
        Me.uccTOGalerie = New ObraBex.ucCheckbox()
        Me.uccTDNGalerie = New ObraBex.ucCheckbox()
        Me.uccSINGalerie = New ObraBex.ucCheckbox()
        Me.uccSinAssistent = New ObraBex.ucCheckbox()
        Me.lcFarbeBackground = New DevExpress.XtraEditors.LabelControl()
        Me.lcFarbeText = New DevExpress.XtraEditors.LabelControl()
        Me.lcFarbeHaupt = New DevExpress.XtraEditors.LabelControl()
        Me.uctLogoName = New ObraBex.ucText()
        Me.cpeFarbeBackground = New DevExpress.XtraEditors.ColorPickEdit()
        Me.cpeFarbeText = New DevExpress.XtraEditors.ColorPickEdit()
        Me.cpeFarbeHaupt = New DevExpress.XtraEditors.ColorPickEdit()
        Me.lcManuell = New DevExpress.XtraEditors.LabelControl()
        Me.lcStatusAktivieren = New DevExpress.XtraEditors.LabelControl()
        Me.uccAbgebrochenManuell = New ObraBex.ucCheckbox()
        Me.uccUnterbrochenManuell = New ObraBex.ucCheckbox()
        Me.uccAbgelehntManuell = New ObraBex.ucCheckbox()
        Me.uccAngenommenManuell = New ObraBex.ucCheckbox()
        Me.uccStorniertManuell = New ObraBex.ucCheckbox()
        Me.uccAuftragsendeManuell = New ObraBex.ucCheckbox()
        Me.uccAmLieferortAngekommenManuell = New ObraBex.ucCheckbox()
        Me.uccVerlasseRevierManuell = New ObraBex.ucCheckbox()
        Me.uccLfsErstellenManuell = New ObraBex.ucCheckbox()
        Me.uccFahreInsRevierManuell = New ObraBex.ucCheckbox()
        Me.uccUnterschriftManuell = New ObraBex.ucCheckbox()
        Me.uccAuftragsbeginnManuell = New ObraBex.ucCheckbox()
        Me.uccAbgebrochen = New ObraBex.ucCheckbox()
        Me.uccUnterbrochen = New ObraBex.ucCheckbox()
        Me.uccAbgelehnt = New ObraBex.ucCheckbox()
        Me.uccAngenommen = New ObraBex.ucCheckbox()
        Me.uccStorniert = New ObraBex.ucCheckbox()
        Me.uctTDNPrufFeld = New ObraBex.ucText()
        Me.uctTOScanFeld = New ObraBex.ucText()
        Me.uccLagerort = New ObraBex.ucCheckbox()
        Me.uccSinEdit = New ObraBex.ucCheckbox()
        Me.uccSinNew = New ObraBex.ucCheckbox()
        Me.uccToEdit = New ObraBex.ucCheckbox()
        Me.uccToNew = New ObraBex.ucCheckbox()
        Me.uccAuftragsende = New ObraBex.ucCheckbox()
        Me.uccAmLieferortAngekommen = New ObraBex.ucCheckbox()
        Me.uccVerlasseRevier = New ObraBex.ucCheckbox()
        Me.uccLfsErstellen = New ObraBex.ucCheckbox()
        Me.uccFahreInsRevier = New ObraBex.ucCheckbox()
        Me.uccUnterschrift = New ObraBex.ucCheckbox()
        Me.uccAuftragsbeginn = New ObraBex.ucCheckbox()
        Me.ucnFotoCount = New ObraBex.ucNumber()
        Me.uctFilePath = New ObraBex.ucText()
        Me.cmsFilter.SuspendLayout()
        CType(Me.cpeFarbeBackground.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cpeFarbeText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cpeFarbeHaupt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmsFilter
        '
        Me.cmsFilter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSelAll, Me.tsmiUnSelAll})
        Me.cmsFilter.Name = "cmsFilter"
        Me.cmsFilter.Size = New System.Drawing.Size(137, 48)
        '
        'tsmiSelAll
        '
        Me.tsmiSelAll.Name = "tsmiSelAll"
        Me.tsmiSelAll.Size = New System.Drawing.Size(136, 22)
        Me.tsmiSelAll.Text = "Select All"
        '
        'tsmiUnSelAll
        '
        Me.tsmiUnSelAll.Name = "tsmiUnSelAll"
        Me.tsmiUnSelAll.Size = New System.Drawing.Size(136, 22)
        Me.tsmiUnSelAll.Text = "Unselect All"
        '
        'uccTDNStorno
        '
        Me.uccTDNStorno.Location = New System.Drawing.Point(404, 152)
        Me.uccTDNStorno.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNStorno.Name = "uccTDNStorno"
        Me.uccTDNStorno.Size = New System.Drawing.Size(340, 20)
        Me.uccTDNStorno.TabIndex = 71
        Me.uccTDNStorno.ValueCaption = "TDN Storno$"
        '
        'uccTDNBlanko
        '
        Me.uccTDNBlanko.Location = New System.Drawing.Point(404, 132)
        Me.uccTDNBlanko.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNBlanko.Name = "uccTDNBlanko"
        Me.uccTDNBlanko.Size = New System.Drawing.Size(340, 20)
        Me.uccTDNBlanko.TabIndex = 70
        Me.uccTDNBlanko.ValueCaption = "TDN Blanko$"
        '
        'uccTOZuladenFilter
        '
        Me.uccTOZuladenFilter.Location = New System.Drawing.Point(404, 112)
        Me.uccTOZuladenFilter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOZuladenFilter.Name = "uccTOZuladenFilter"
        Me.uccTOZuladenFilter.Size = New System.Drawing.Size(340, 20)
        Me.uccTOZuladenFilter.TabIndex = 69
        Me.uccTOZuladenFilter.ValueCaption = "TO Zuladen Filter$"
        '
        'uccTOAuftragEnde
        '
        Me.uccTOAuftragEnde.Location = New System.Drawing.Point(404, 92)
        Me.uccTOAuftragEnde.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOAuftragEnde.Name = "uccTOAuftragEnde"
        Me.uccTOAuftragEnde.Size = New System.Drawing.Size(340, 20)
        Me.uccTOAuftragEnde.TabIndex = 68
        Me.uccTOAuftragEnde.ValueCaption = "TO Auftrag Ende$"
        '
        'uccTDNCalcRest
        '
        Me.uccTDNCalcRest.Location = New System.Drawing.Point(54, 372)
        Me.uccTDNCalcRest.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNCalcRest.Name = "uccTDNCalcRest"
        Me.uccTDNCalcRest.Size = New System.Drawing.Size(340, 20)
        Me.uccTDNCalcRest.TabIndex = 67
        Me.uccTDNCalcRest.ValueCaption = "Restmenge berechnen$"
        '
        'uccTDNKoordManuel
        '
        Me.uccTDNKoordManuel.Location = New System.Drawing.Point(54, 352)
        Me.uccTDNKoordManuel.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNKoordManuel.Name = "uccTDNKoordManuel"
        Me.uccTDNKoordManuel.Size = New System.Drawing.Size(340, 20)
        Me.uccTDNKoordManuel.TabIndex = 66
        Me.uccTDNKoordManuel.ValueCaption = "TDN Koor. manuell$"
        '
        'uccShowInfo
        '
        Me.uccShowInfo.Location = New System.Drawing.Point(54, 332)
        Me.uccShowInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.uccShowInfo.Name = "uccShowInfo"
        Me.uccShowInfo.Size = New System.Drawing.Size(340, 20)
        Me.uccShowInfo.TabIndex = 65
        Me.uccShowInfo.ValueCaption = "Info Anzeigen$"
        '
        'uccShowNews
        '
        Me.uccShowNews.Location = New System.Drawing.Point(54, 312)
        Me.uccShowNews.Margin = New System.Windows.Forms.Padding(0)
        Me.uccShowNews.Name = "uccShowNews"
        Me.uccShowNews.Size = New System.Drawing.Size(340, 20)
        Me.uccShowNews.TabIndex = 64
        Me.uccShowNews.ValueCaption = "News anzeigen$"
        '
        'uccTDNProjekt
        '
        Me.uccTDNProjekt.Location = New System.Drawing.Point(54, 292)
        Me.uccTDNProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNProjekt.Name = "uccTDNProjekt"
        Me.uccTDNProjekt.Size = New System.Drawing.Size(340, 20)
        Me.uccTDNProjekt.TabIndex = 63
        Me.uccTDNProjekt.ValueCaption = "TDNProjekt Edit$"
        '
        'uccKarteGeo
        '
        Me.uccKarteGeo.Location = New System.Drawing.Point(54, 272)
        Me.uccKarteGeo.Margin = New System.Windows.Forms.Padding(0)
        Me.uccKarteGeo.Name = "uccKarteGeo"
        Me.uccKarteGeo.Size = New System.Drawing.Size(340, 20)
        Me.uccKarteGeo.TabIndex = 62
        Me.uccKarteGeo.ValueCaption = "GeoObjekte$"
        '
        'uccTOGalerie
        '
        Me.uccTOGalerie.Location = New System.Drawing.Point(54, 232)
        Me.uccTOGalerie.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOGalerie.Name = "uccTOGalerie"
        Me.uccTOGalerie.Size = New System.Drawing.Size(340, 20)
        Me.uccTOGalerie.TabIndex = 60
        Me.uccTOGalerie.ValueCaption = "TO Galerie"
        '
        'uccTDNGalerie
        '
        Me.uccTDNGalerie.Location = New System.Drawing.Point(54, 252)
        Me.uccTDNGalerie.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNGalerie.Name = "uccTDNGalerie"
        Me.uccTDNGalerie.Size = New System.Drawing.Size(340, 20)
        Me.uccTDNGalerie.TabIndex = 61
        Me.uccTDNGalerie.ValueCaption = "TDN Galerie$"
        '
        'uccSINGalerie
        '
        Me.uccSINGalerie.Location = New System.Drawing.Point(54, 212)
        Me.uccSINGalerie.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSINGalerie.Name = "uccSINGalerie"
        Me.uccSINGalerie.Size = New System.Drawing.Size(340, 20)
        Me.uccSINGalerie.TabIndex = 59
        Me.uccSINGalerie.ValueCaption = "SIN Galerie$"
        '
        'uccSinAssistent
        '
        Me.uccSinAssistent.Location = New System.Drawing.Point(54, 172)
        Me.uccSinAssistent.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSinAssistent.Name = "uccSinAssistent"
        Me.uccSinAssistent.Size = New System.Drawing.Size(340, 20)
        Me.uccSinAssistent.TabIndex = 57
        Me.uccSinAssistent.ValueCaption = "SIN Assistent$"
        '
        'lcFarbeBackground
        '
        Me.lcFarbeBackground.Location = New System.Drawing.Point(404, 262)
        Me.lcFarbeBackground.Name = "lcFarbeBackground"
        Me.lcFarbeBackground.Size = New System.Drawing.Size(89, 13)
        Me.lcFarbeBackground.TabIndex = 96
        Me.lcFarbeBackground.Text = "Hintergrundfarbe$"
        '
        'lcFarbeText
        '
        Me.lcFarbeText.Location = New System.Drawing.Point(404, 242)
        Me.lcFarbeText.Name = "lcFarbeText"
        Me.lcFarbeText.Size = New System.Drawing.Size(54, 13)
        Me.lcFarbeText.TabIndex = 95
        Me.lcFarbeText.Text = "Textfarbe$"
        '
        'lcFarbeHaupt
        '
        Me.lcFarbeHaupt.Location = New System.Drawing.Point(404, 222)
        Me.lcFarbeHaupt.Name = "lcFarbeHaupt"
        Me.lcFarbeHaupt.Size = New System.Drawing.Size(61, 13)
        Me.lcFarbeHaupt.TabIndex = 92
        Me.lcFarbeHaupt.Text = "Hauptfarbe$"
        '
        'uctLogoName
        '
        Me.uctLogoName.Location = New System.Drawing.Point(404, 277)
        Me.uctLogoName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLogoName.Name = "uctLogoName"
        Me.uctLogoName.Size = New System.Drawing.Size(340, 20)
        Me.uctLogoName.TabIndex = 77
        Me.uctLogoName.ValueCaption = "Logoname$"
        Me.uctLogoName.ValueMaxLenght = 200
        Me.uctLogoName.ValueSizeLong = True
        '
        'cpeFarbeBackground
        '
        Me.cpeFarbeBackground.EditValue = System.Drawing.Color.Empty
        Me.cpeFarbeBackground.Location = New System.Drawing.Point(504, 257)
        Me.cpeFarbeBackground.Name = "cpeFarbeBackground"
        Me.cpeFarbeBackground.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.cpeFarbeBackground.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cpeFarbeBackground.Size = New System.Drawing.Size(100, 20)
        Me.cpeFarbeBackground.TabIndex = 76
        '
        'cpeFarbeText
        '
        Me.cpeFarbeText.EditValue = System.Drawing.Color.Empty
        Me.cpeFarbeText.Location = New System.Drawing.Point(504, 237)
        Me.cpeFarbeText.Name = "cpeFarbeText"
        Me.cpeFarbeText.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.cpeFarbeText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cpeFarbeText.Size = New System.Drawing.Size(100, 20)
        Me.cpeFarbeText.TabIndex = 75
        '
        'cpeFarbeHaupt
        '
        Me.cpeFarbeHaupt.EditValue = System.Drawing.Color.Empty
        Me.cpeFarbeHaupt.Location = New System.Drawing.Point(504, 217)
        Me.cpeFarbeHaupt.Name = "cpeFarbeHaupt"
        Me.cpeFarbeHaupt.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.cpeFarbeHaupt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cpeFarbeHaupt.Size = New System.Drawing.Size(100, 20)
        Me.cpeFarbeHaupt.TabIndex = 74
        '
        'lcManuell
        '
        Me.lcManuell.Location = New System.Drawing.Point(969, 27)
        Me.lcManuell.Name = "lcManuell"
        Me.lcManuell.Size = New System.Drawing.Size(42, 13)
        Me.lcManuell.TabIndex = 86
        Me.lcManuell.Text = "Manuell$"
        '
        'lcStatusAktivieren
        '
        Me.lcStatusAktivieren.Location = New System.Drawing.Point(859, 27)
        Me.lcStatusAktivieren.Name = "lcStatusAktivieren"
        Me.lcStatusAktivieren.Size = New System.Drawing.Size(87, 13)
        Me.lcStatusAktivieren.TabIndex = 85
        Me.lcStatusAktivieren.Text = "Status aktivieren$"
        '
        'uccAbgebrochenManuell
        '
        Me.uccAbgebrochenManuell.Location = New System.Drawing.Point(979, 147)
        Me.uccAbgebrochenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgebrochenManuell.Name = "uccAbgebrochenManuell"
        Me.uccAbgebrochenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAbgebrochenManuell.TabIndex = 91
        Me.uccAbgebrochenManuell.ValueAlignRight = True
        Me.uccAbgebrochenManuell.ValueCaption = "Abgebrochen$"
        Me.uccAbgebrochenManuell.ValueLongVisible = False
        Me.uccAbgebrochenManuell.ValueNoCaption = True
        '
        'uccUnterbrochenManuell
        '
        Me.uccUnterbrochenManuell.Location = New System.Drawing.Point(979, 127)
        Me.uccUnterbrochenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterbrochenManuell.Name = "uccUnterbrochenManuell"
        Me.uccUnterbrochenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterbrochenManuell.TabIndex = 89
        Me.uccUnterbrochenManuell.ValueAlignRight = True
        Me.uccUnterbrochenManuell.ValueCaption = "Unterbrochen$"
        Me.uccUnterbrochenManuell.ValueLongVisible = False
        Me.uccUnterbrochenManuell.ValueNoCaption = True
        '
        'uccAbgelehntManuell
        '
        Me.uccAbgelehntManuell.Location = New System.Drawing.Point(979, 87)
        Me.uccAbgelehntManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgelehntManuell.Name = "uccAbgelehntManuell"
        Me.uccAbgelehntManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAbgelehntManuell.TabIndex = 83
        Me.uccAbgelehntManuell.ValueAlignRight = True
        Me.uccAbgelehntManuell.ValueCaption = "Abgelehnt$"
        Me.uccAbgelehntManuell.ValueLongVisible = False
        Me.uccAbgelehntManuell.ValueNoCaption = True
        '
        'uccAngenommenManuell
        '
        Me.uccAngenommenManuell.Location = New System.Drawing.Point(979, 67)
        Me.uccAngenommenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAngenommenManuell.Name = "uccAngenommenManuell"
        Me.uccAngenommenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAngenommenManuell.TabIndex = 81
        Me.uccAngenommenManuell.ValueAlignRight = True
        Me.uccAngenommenManuell.ValueCaption = "Angenommen$"
        Me.uccAngenommenManuell.ValueLongVisible = False
        Me.uccAngenommenManuell.ValueNoCaption = True
        '
        'uccStorniertManuell
        '
        Me.uccStorniertManuell.Location = New System.Drawing.Point(979, 47)
        Me.uccStorniertManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStorniertManuell.Name = "uccStorniertManuell"
        Me.uccStorniertManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccStorniertManuell.TabIndex = 79
        Me.uccStorniertManuell.ValueAlignRight = True
        Me.uccStorniertManuell.ValueCaption = "Storniert$"
        Me.uccStorniertManuell.ValueLongVisible = False
        Me.uccStorniertManuell.ValueNoCaption = True
        '
        'uccAuftragsendeManuell
        '
        Me.uccAuftragsendeManuell.Location = New System.Drawing.Point(979, 267)
        Me.uccAuftragsendeManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsendeManuell.Name = "uccAuftragsendeManuell"
        Me.uccAuftragsendeManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsendeManuell.TabIndex = 106
        Me.uccAuftragsendeManuell.ValueAlignRight = True
        Me.uccAuftragsendeManuell.ValueCaption = "Auftragsende$"
        Me.uccAuftragsendeManuell.ValueLongVisible = False
        Me.uccAuftragsendeManuell.ValueNoCaption = True
        '
        'uccAmLieferortAngekommenManuell
        '
        Me.uccAmLieferortAngekommenManuell.Location = New System.Drawing.Point(979, 247)
        Me.uccAmLieferortAngekommenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAmLieferortAngekommenManuell.Name = "uccAmLieferortAngekommenManuell"
        Me.uccAmLieferortAngekommenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAmLieferortAngekommenManuell.TabIndex = 104
        Me.uccAmLieferortAngekommenManuell.ValueAlignRight = True
        Me.uccAmLieferortAngekommenManuell.ValueCaption = "Am Lieferort angekommen$"
        Me.uccAmLieferortAngekommenManuell.ValueLongVisible = False
        Me.uccAmLieferortAngekommenManuell.ValueNoCaption = True
        '
        'uccVerlasseRevierManuell
        '
        Me.uccVerlasseRevierManuell.Location = New System.Drawing.Point(979, 227)
        Me.uccVerlasseRevierManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVerlasseRevierManuell.Name = "uccVerlasseRevierManuell"
        Me.uccVerlasseRevierManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccVerlasseRevierManuell.TabIndex = 102
        Me.uccVerlasseRevierManuell.ValueAlignRight = True
        Me.uccVerlasseRevierManuell.ValueCaption = "VerlasseRevier$"
        Me.uccVerlasseRevierManuell.ValueLongVisible = False
        Me.uccVerlasseRevierManuell.ValueNoCaption = True
        '
        'uccLfsErstellenManuell
        '
        Me.uccLfsErstellenManuell.Location = New System.Drawing.Point(979, 187)
        Me.uccLfsErstellenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLfsErstellenManuell.Name = "uccLfsErstellenManuell"
        Me.uccLfsErstellenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccLfsErstellenManuell.TabIndex = 98
        Me.uccLfsErstellenManuell.ValueAlignRight = True
        Me.uccLfsErstellenManuell.ValueCaption = "Lfs Erstellen$"
        Me.uccLfsErstellenManuell.ValueLongVisible = False
        Me.uccLfsErstellenManuell.ValueNoCaption = True
        '
        'uccFahreInsRevierManuell
        '
        Me.uccFahreInsRevierManuell.Location = New System.Drawing.Point(979, 167)
        Me.uccFahreInsRevierManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFahreInsRevierManuell.Name = "uccFahreInsRevierManuell"
        Me.uccFahreInsRevierManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccFahreInsRevierManuell.TabIndex = 94
        Me.uccFahreInsRevierManuell.ValueAlignRight = True
        Me.uccFahreInsRevierManuell.ValueCaption = "Fahre ins Revier$"
        Me.uccFahreInsRevierManuell.ValueLongVisible = False
        Me.uccFahreInsRevierManuell.ValueNoCaption = True
        '
        'uccUnterschriftManuell
        '
        Me.uccUnterschriftManuell.Location = New System.Drawing.Point(979, 207)
        Me.uccUnterschriftManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterschriftManuell.Name = "uccUnterschriftManuell"
        Me.uccUnterschriftManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterschriftManuell.TabIndex = 100
        Me.uccUnterschriftManuell.ValueAlignRight = True
        Me.uccUnterschriftManuell.ValueCaption = "Unterschrift$"
        Me.uccUnterschriftManuell.ValueLongVisible = False
        Me.uccUnterschriftManuell.ValueNoCaption = True
        '
        'uccAuftragsbeginnManuell
        '
        Me.uccAuftragsbeginnManuell.Location = New System.Drawing.Point(979, 107)
        Me.uccAuftragsbeginnManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsbeginnManuell.Name = "uccAuftragsbeginnManuell"
        Me.uccAuftragsbeginnManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsbeginnManuell.TabIndex = 87
        Me.uccAuftragsbeginnManuell.ValueAlignRight = True
        Me.uccAuftragsbeginnManuell.ValueCaption = "Auftragsbeginn$"
        Me.uccAuftragsbeginnManuell.ValueLongVisible = False
        Me.uccAuftragsbeginnManuell.ValueNoCaption = True
        '
        'uccAbgebrochen
        '
        Me.uccAbgebrochen.Location = New System.Drawing.Point(789, 147)
        Me.uccAbgebrochen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgebrochen.Name = "uccAbgebrochen"
        Me.uccAbgebrochen.Size = New System.Drawing.Size(170, 20)
        Me.uccAbgebrochen.TabIndex = 90
        Me.uccAbgebrochen.ValueCaption = "Abgebrochen$"
        Me.uccAbgebrochen.ValueLongVisible = False
        '
        'uccUnterbrochen
        '
        Me.uccUnterbrochen.Location = New System.Drawing.Point(789, 127)
        Me.uccUnterbrochen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterbrochen.Name = "uccUnterbrochen"
        Me.uccUnterbrochen.Size = New System.Drawing.Size(170, 20)
        Me.uccUnterbrochen.TabIndex = 88
        Me.uccUnterbrochen.ValueCaption = "Unterbrochen$"
        Me.uccUnterbrochen.ValueLongVisible = False
        '
        'uccAbgelehnt
        '
        Me.uccAbgelehnt.Location = New System.Drawing.Point(789, 87)
        Me.uccAbgelehnt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgelehnt.Name = "uccAbgelehnt"
        Me.uccAbgelehnt.Size = New System.Drawing.Size(170, 20)
        Me.uccAbgelehnt.TabIndex = 82
        Me.uccAbgelehnt.ValueCaption = "Abgelehnt$"
        Me.uccAbgelehnt.ValueLongVisible = False
        '
        'uccAngenommen
        '
        Me.uccAngenommen.Location = New System.Drawing.Point(789, 67)
        Me.uccAngenommen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAngenommen.Name = "uccAngenommen"
        Me.uccAngenommen.Size = New System.Drawing.Size(170, 20)
        Me.uccAngenommen.TabIndex = 80
        Me.uccAngenommen.ValueCaption = "Angenommen$"
        Me.uccAngenommen.ValueLongVisible = False
        '
        'uccStorniert
        '
        Me.uccStorniert.Location = New System.Drawing.Point(789, 47)
        Me.uccStorniert.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStorniert.Name = "uccStorniert"
        Me.uccStorniert.Size = New System.Drawing.Size(170, 20)
        Me.uccStorniert.TabIndex = 78
        Me.uccStorniert.ValueCaption = "Storniert$"
        Me.uccStorniert.ValueLongVisible = False
        '
        'uctTDNPrufFeld
        '
        Me.uctTDNPrufFeld.Location = New System.Drawing.Point(404, 192)
        Me.uctTDNPrufFeld.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTDNPrufFeld.Name = "uctTDNPrufFeld"
        Me.uctTDNPrufFeld.Size = New System.Drawing.Size(340, 20)
        Me.uctTDNPrufFeld.TabIndex = 73
        Me.uctTDNPrufFeld.ValueCaption = "TDN Feld geprüft$"
        Me.uctTDNPrufFeld.ValueMaxLenght = 200
        Me.uctTDNPrufFeld.ValueSizeLong = True
        '
        'uctTOScanFeld
        '
        Me.uctTOScanFeld.Location = New System.Drawing.Point(404, 172)
        Me.uctTOScanFeld.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTOScanFeld.Name = "uctTOScanFeld"
        Me.uctTOScanFeld.Size = New System.Drawing.Size(340, 20)
        Me.uctTOScanFeld.TabIndex = 72
        Me.uctTOScanFeld.ValueCaption = "TO Scan Feld$"
        Me.uctTOScanFeld.ValueMaxLenght = 200
        Me.uctTOScanFeld.ValueSizeLong = True
        '
        'uccLagerort
        '
        Me.uccLagerort.Location = New System.Drawing.Point(54, 192)
        Me.uccLagerort.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLagerort.Name = "uccLagerort"
        Me.uccLagerort.Size = New System.Drawing.Size(340, 20)
        Me.uccLagerort.TabIndex = 58
        Me.uccLagerort.ValueCaption = "Lagerort erfassen$"
        '
        'uccSinEdit
        '
        Me.uccSinEdit.Location = New System.Drawing.Point(54, 152)
        Me.uccSinEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSinEdit.Name = "uccSinEdit"
        Me.uccSinEdit.Size = New System.Drawing.Size(340, 20)
        Me.uccSinEdit.TabIndex = 56
        Me.uccSinEdit.ValueCaption = "SIN Bearbeiten$"
        '
        'uccSinNew
        '
        Me.uccSinNew.Location = New System.Drawing.Point(54, 132)
        Me.uccSinNew.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSinNew.Name = "uccSinNew"
        Me.uccSinNew.Size = New System.Drawing.Size(340, 20)
        Me.uccSinNew.TabIndex = 55
        Me.uccSinNew.ValueCaption = "SIN Neu$"
        '
        'uccToEdit
        '
        Me.uccToEdit.Location = New System.Drawing.Point(54, 112)
        Me.uccToEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccToEdit.Name = "uccToEdit"
        Me.uccToEdit.Size = New System.Drawing.Size(340, 20)
        Me.uccToEdit.TabIndex = 54
        Me.uccToEdit.ValueCaption = "TO Bearbeiten$"
        '
        'uccToNew
        '
        Me.uccToNew.Location = New System.Drawing.Point(54, 92)
        Me.uccToNew.Margin = New System.Windows.Forms.Padding(0)
        Me.uccToNew.Name = "uccToNew"
        Me.uccToNew.Size = New System.Drawing.Size(340, 20)
        Me.uccToNew.TabIndex = 53
        Me.uccToNew.ValueCaption = "TO Neu$"
        '
        'uccAuftragsende
        '
        Me.uccAuftragsende.Location = New System.Drawing.Point(789, 267)
        Me.uccAuftragsende.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsende.Name = "uccAuftragsende"
        Me.uccAuftragsende.Size = New System.Drawing.Size(170, 20)
        Me.uccAuftragsende.TabIndex = 105
        Me.uccAuftragsende.ValueCaption = "Auftragsende$"
        Me.uccAuftragsende.ValueLongVisible = False
        '
        'uccAmLieferortAngekommen
        '
        Me.uccAmLieferortAngekommen.Location = New System.Drawing.Point(789, 247)
        Me.uccAmLieferortAngekommen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAmLieferortAngekommen.Name = "uccAmLieferortAngekommen"
        Me.uccAmLieferortAngekommen.Size = New System.Drawing.Size(170, 20)
        Me.uccAmLieferortAngekommen.TabIndex = 103
        Me.uccAmLieferortAngekommen.ValueCaption = "Am Lieferort angekommen$"
        Me.uccAmLieferortAngekommen.ValueLongVisible = False
        '
        'uccVerlasseRevier
        '
        Me.uccVerlasseRevier.Location = New System.Drawing.Point(789, 227)
        Me.uccVerlasseRevier.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVerlasseRevier.Name = "uccVerlasseRevier"
        Me.uccVerlasseRevier.Size = New System.Drawing.Size(170, 20)
        Me.uccVerlasseRevier.TabIndex = 101
        Me.uccVerlasseRevier.ValueCaption = "VerlasseRevier$"
        Me.uccVerlasseRevier.ValueLongVisible = False
        '
        'uccLfsErstellen
        '
        Me.uccLfsErstellen.Location = New System.Drawing.Point(789, 187)
        Me.uccLfsErstellen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLfsErstellen.Name = "uccLfsErstellen"
        Me.uccLfsErstellen.Size = New System.Drawing.Size(170, 20)
        Me.uccLfsErstellen.TabIndex = 97
        Me.uccLfsErstellen.ValueCaption = "Lfs Erstellen$"
        Me.uccLfsErstellen.ValueLongVisible = False
        '
        'uccFahreInsRevier
        '
        Me.uccFahreInsRevier.Location = New System.Drawing.Point(789, 167)
        Me.uccFahreInsRevier.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFahreInsRevier.Name = "uccFahreInsRevier"
        Me.uccFahreInsRevier.Size = New System.Drawing.Size(170, 20)
        Me.uccFahreInsRevier.TabIndex = 93
        Me.uccFahreInsRevier.ValueCaption = "Fahre ins Revier$"
        Me.uccFahreInsRevier.ValueLongVisible = False
        '
        'uccUnterschrift
        '
        Me.uccUnterschrift.Location = New System.Drawing.Point(789, 207)
        Me.uccUnterschrift.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterschrift.Name = "uccUnterschrift"
        Me.uccUnterschrift.Size = New System.Drawing.Size(170, 20)
        Me.uccUnterschrift.TabIndex = 99
        Me.uccUnterschrift.ValueCaption = "Unterschrift$"
        Me.uccUnterschrift.ValueLongVisible = False
        '
        'uccAuftragsbeginn
        '
        Me.uccAuftragsbeginn.Location = New System.Drawing.Point(789, 107)
        Me.uccAuftragsbeginn.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsbeginn.Name = "uccAuftragsbeginn"
        Me.uccAuftragsbeginn.Size = New System.Drawing.Size(170, 20)
        Me.uccAuftragsbeginn.TabIndex = 84
        Me.uccAuftragsbeginn.ValueCaption = "Auftragsbeginn$"
        Me.uccAuftragsbeginn.ValueLongVisible = False
        '
        'ucnFotoCount
        '
        Me.ucnFotoCount.Location = New System.Drawing.Point(54, 47)
        Me.ucnFotoCount.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFotoCount.Name = "ucnFotoCount"
        Me.ucnFotoCount.Size = New System.Drawing.Size(340, 20)
        Me.ucnFotoCount.TabIndex = 52
        Me.ucnFotoCount.ValueCaption = "Anzahl der Fotos$"
        Me.ucnFotoCount.ValueSize = 3
        '
        'uctFilePath
        '
        Me.uctFilePath.Location = New System.Drawing.Point(54, 27)
        Me.uctFilePath.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFilePath.Name = "uctFilePath"
        Me.uctFilePath.Size = New System.Drawing.Size(340, 20)
        Me.uctFilePath.TabIndex = 51
        Me.uctFilePath.ValueCaption = "Exportpfad$"
        Me.uctFilePath.ValueMaxLenght = 0
        Me.uctFilePath.ValueRequired = True
        Me.uctFilePath.ValueSizeLong = True
        '
        'F_lv_Filter
        '
        Me.ClientSize = New System.Drawing.Size(1064, 418)
        Me.ContextMenuStrip = Me.cmsFilter
        Me.Controls.Add(Me.uccTDNStorno)
        Me.Controls.Add(Me.uccTDNBlanko)
        Me.Controls.Add(Me.uccTOZuladenFilter)
        Me.Controls.Add(Me.uccTOAuftragEnde)
        Me.Controls.Add(Me.uccTDNCalcRest)
        Me.Controls.Add(Me.uccTDNKoordManuel)
        Me.Controls.Add(Me.uccShowInfo)
        Me.Controls.Add(Me.uccShowNews)
        Me.Controls.Add(Me.uccTDNProjekt)
        Me.Controls.Add(Me.uccKarteGeo)
        Me.Controls.Add(Me.uccTOGalerie)
        Me.Controls.Add(Me.uccTDNGalerie)
        Me.Controls.Add(Me.uccSINGalerie)
        Me.Controls.Add(Me.uccSinAssistent)
        Me.Controls.Add(Me.lcFarbeBackground)
        Me.Controls.Add(Me.lcFarbeText)
        Me.Controls.Add(Me.lcFarbeHaupt)
        Me.Controls.Add(Me.uctLogoName)
        Me.Controls.Add(Me.cpeFarbeBackground)
        Me.Controls.Add(Me.cpeFarbeText)
        Me.Controls.Add(Me.cpeFarbeHaupt)
        Me.Controls.Add(Me.lcManuell)
        Me.Controls.Add(Me.lcStatusAktivieren)
        Me.Controls.Add(Me.uccAbgebrochenManuell)
        Me.Controls.Add(Me.uccUnterbrochenManuell)
        Me.Controls.Add(Me.uccAbgelehntManuell)
        Me.Controls.Add(Me.uccAngenommenManuell)
        Me.Controls.Add(Me.uccStorniertManuell)
        Me.Controls.Add(Me.uccAuftragsendeManuell)
        Me.Controls.Add(Me.uccAmLieferortAngekommenManuell)
        Me.Controls.Add(Me.uccVerlasseRevierManuell)
        Me.Controls.Add(Me.uccLfsErstellenManuell)
        Me.Controls.Add(Me.uccFahreInsRevierManuell)
        Me.Controls.Add(Me.uccUnterschriftManuell)
        Me.Controls.Add(Me.uccAuftragsbeginnManuell)
        Me.Controls.Add(Me.uccAbgebrochen)
        Me.Controls.Add(Me.uccUnterbrochen)
        Me.Controls.Add(Me.uccAbgelehnt)
        Me.Controls.Add(Me.uccAngenommen)
        Me.Controls.Add(Me.uccStorniert)
        Me.Controls.Add(Me.uctTDNPrufFeld)
        Me.Controls.Add(Me.uctTOScanFeld)
        Me.Controls.Add(Me.uccLagerort)
        Me.Controls.Add(Me.uccSinEdit)
        Me.Controls.Add(Me.uccSinNew)
        Me.Controls.Add(Me.uccToEdit)
        Me.Controls.Add(Me.uccToNew)
        Me.Controls.Add(Me.uccAuftragsende)
        Me.Controls.Add(Me.uccAmLieferortAngekommen)
        Me.Controls.Add(Me.uccVerlasseRevier)
        Me.Controls.Add(Me.uccLfsErstellen)
        Me.Controls.Add(Me.uccFahreInsRevier)
        Me.Controls.Add(Me.uccUnterschrift)
        Me.Controls.Add(Me.uccAuftragsbeginn)
        Me.Controls.Add(Me.ucnFotoCount)
        Me.Controls.Add(Me.uctFilePath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_lv_Filter"
        Me.Padding = New System.Windows.Forms.Padding(3, 30, 3, 3)
        Me.Text = "Filter"
        Me.cmsFilter.ResumeLayout(False)
        CType(Me.cpeFarbeBackground.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cpeFarbeText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cpeFarbeHaupt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmsFilter As ContextMenuStrip
    Friend WithEvents tsmiSelAll As ToolStripMenuItem
    Friend WithEvents tsmiUnSelAll As ToolStripMenuItem
    Friend WithEvents uccTDNStorno As ObraBex.ucCheckbox
    Friend WithEvents uccTDNBlanko As ObraBex.ucCheckbox
    Friend WithEvents uccTOZuladenFilter As ObraBex.ucCheckbox
    Friend WithEvents uccTOAuftragEnde As ObraBex.ucCheckbox
    Friend WithEvents uccTDNCalcRest As ObraBex.ucCheckbox
    Friend WithEvents uccTDNKoordManuel As ObraBex.ucCheckbox
    Friend WithEvents uccShowInfo As ObraBex.ucCheckbox
    Friend WithEvents uccShowNews As ObraBex.ucCheckbox
    Friend WithEvents uccTDNProjekt As ObraBex.ucCheckbox
    Friend WithEvents uccKarteGeo As ObraBex.ucCheckbox
    Friend WithEvents uccTOGalerie As ObraBex.ucCheckbox
    Friend WithEvents uccTDNGalerie As ObraBex.ucCheckbox
    Friend WithEvents uccSINGalerie As ObraBex.ucCheckbox
    Friend WithEvents uccSinAssistent As ObraBex.ucCheckbox
    Friend WithEvents lcFarbeBackground As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcFarbeText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcFarbeHaupt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctLogoName As ObraBex.ucText
    Friend WithEvents cpeFarbeBackground As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents cpeFarbeText As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents cpeFarbeHaupt As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents lcManuell As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcStatusAktivieren As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccAbgebrochenManuell As ObraBex.ucCheckbox
    Friend WithEvents uccUnterbrochenManuell As ObraBex.ucCheckbox
    Friend WithEvents uccAbgelehntManuell As ObraBex.ucCheckbox
    Friend WithEvents uccAngenommenManuell As ObraBex.ucCheckbox
    Friend WithEvents uccStorniertManuell As ObraBex.ucCheckbox
    Friend WithEvents uccAuftragsendeManuell As ObraBex.ucCheckbox
    Friend WithEvents uccAmLieferortAngekommenManuell As ObraBex.ucCheckbox
    Friend WithEvents uccVerlasseRevierManuell As ObraBex.ucCheckbox
    Friend WithEvents uccLfsErstellenManuell As ObraBex.ucCheckbox
    Friend WithEvents uccFahreInsRevierManuell As ObraBex.ucCheckbox
    Friend WithEvents uccUnterschriftManuell As ObraBex.ucCheckbox
    Friend WithEvents uccAuftragsbeginnManuell As ObraBex.ucCheckbox
    Friend WithEvents uccAbgebrochen As ObraBex.ucCheckbox
    Friend WithEvents uccUnterbrochen As ObraBex.ucCheckbox
    Friend WithEvents uccAbgelehnt As ObraBex.ucCheckbox
    Friend WithEvents uccAngenommen As ObraBex.ucCheckbox
    Friend WithEvents uccStorniert As ObraBex.ucCheckbox
    Friend WithEvents uctTDNPrufFeld As ObraBex.ucText
    Friend WithEvents uctTOScanFeld As ObraBex.ucText
    Friend WithEvents uccLagerort As ObraBex.ucCheckbox
    Friend WithEvents uccSinEdit As ObraBex.ucCheckbox
    Friend WithEvents uccSinNew As ObraBex.ucCheckbox
    Friend WithEvents uccToEdit As ObraBex.ucCheckbox
    Friend WithEvents uccToNew As ObraBex.ucCheckbox
    Friend WithEvents uccAuftragsende As ObraBex.ucCheckbox
    Friend WithEvents uccAmLieferortAngekommen As ObraBex.ucCheckbox
    Friend WithEvents uccVerlasseRevier As ObraBex.ucCheckbox
    Friend WithEvents uccLfsErstellen As ObraBex.ucCheckbox
    Friend WithEvents uccFahreInsRevier As ObraBex.ucCheckbox
    Friend WithEvents uccUnterschrift As ObraBex.ucCheckbox
    Friend WithEvents uccAuftragsbeginn As ObraBex.ucCheckbox
    Friend WithEvents ucnFotoCount As ObraBex.ucNumber
    Friend WithEvents uctFilePath As ObraBex.ucText
End Class
